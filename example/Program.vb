' The example host: does the web-page editor's part for the plug-in and no more. It opens the Flash
' tab for one page object beside a property grid showing the object's FlashPropertyClass.
Module Program
    Sub Main(ByVal args() As String)
        Dim kernel As New CLMKernel(If(args.Length > 0, args(0), Environment.CurrentDirectory))
        Dim obj As New CLMObject(kernel, "Flash1")
        Dim flash As New OBJFlash
        Dim tab As New TabFlash(flash, obj)
        tab.Init()
        tab.Dock = DockStyle.Fill
        Dim grid As New PropertyGrid With {.Dock = DockStyle.Right, .Width = 220, .SelectedObject = New FlashPropertyClass(obj, flash)}
        Dim main As New Form With {.Text = "LMFlash example", .ClientSize = New System.Drawing.Size(700, 350)}
        main.Controls.Add(tab)
        main.Controls.Add(grid)
        Application.Run(main)
    End Sub
End Module
