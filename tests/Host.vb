<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Does the host's part as the example does: a kernel for a fresh web project folder, a page object,
''' an OBJFlash, its TabFlash (Init) shown in a main window beside a property grid. Also puts the
''' library beside the running program, where FormSelectFlash reads it, and drives open dialogs.
''' </summary>
Public Class Host
    Implements IDisposable

    Public ReadOnly ProjectFolder As String = Path.Combine(Path.GetTempPath(), "lmflash-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Kernel As New CLMKernel(ProjectFolder)
    Public ReadOnly Obj As New CLMObject(Kernel, "Flash1")
    Public ReadOnly Flash As New OBJFlash
    Public Tab As TabFlash
    Public ReadOnly Main As New Form With {.Text = "host"}

    Public Shared ReadOnly LibFolder As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Lib")

    Shared Sub New()
        If Directory.Exists(LibFolder) Then Exit Sub
        Directory.CreateDirectory(LibFolder)
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lib"))
            File.Copy(f, Path.Combine(LibFolder, Path.GetFileName(f)))
        Next
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Directory.Delete(LibFolder, True)
    End Sub

    ''' <summary>Builds the tab for Flash once the test has set its fields.</summary>
    Public Function Open() As TabFlash
        Tab = New TabFlash(Flash, Obj)
        Tab.Init()
        Tab.Dock = DockStyle.Fill
        Main.Controls.Add(Tab)
        Main.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Right, .SelectedObject = New FlashPropertyClass(Obj, Flash)})
        Main.Show()
        Application.DoEvents()
        Return Tab
    End Function

    Public Function Control(Of T As Control)(ByVal name As String) As T
        Return Find(Of T)(Tab, name)
    End Function

    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' From inside the modal loop that the next call opens: once an open form of type T satisfies
    ''' ready, runs action on it. After 20 s every modal form is closed, so a test whose dialog
    ''' misbehaves fails instead of hanging.
    ''' </summary>
    Public Shared Sub WhenOpen(Of T As Form)(ByVal ready As Func(Of T, Boolean), ByVal action As Action(Of T))
        Dim deadline As Date = Now.AddSeconds(20)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       Dim dlg As T = TryCast(f, T)
                                       If dlg IsNot Nothing AndAlso dlg.Visible AndAlso ready(dlg) Then
                                           timer.Dispose()
                                           action(dlg)
                                           Exit Sub
                                       End If
                                   Next
                                   If Now < deadline Then Exit Sub
                                   timer.Dispose()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Presses the button of that name or, in the framework's own dialogs, that text.</summary>
    Public Shared Sub Click(ByVal parent As Control, ByVal nameOrText As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso (c.Name = nameOrText OrElse c.Text = nameOrText) Then
                CType(c, Button).PerformClick()
                Exit Sub
            End If
            Click(c, nameOrText)
        Next
    End Sub

    ''' <summary>Hands a key down to control as the message loop does before dispatching it.</summary>
    Public Shared Sub Press(ByVal control As Control, ByVal key As Keys)
        Dim msg As Message = Message.Create(control.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        control.PreProcessMessage(msg)
    End Sub

    Private ReadOnly m_libFiles As New List(Of String)

    ''' <summary>Writes a library file beside the program for this test only.</summary>
    Public Function AddLib(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file As String = Path.Combine(LibFolder, name)
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
        m_libFiles.Add(file)
        Return file
    End Function

    ''' <summary>Opens the library dialog and runs action once it is active, which is when it loads its library.</summary>
    Public Sub WithLibrary(ByVal action As Action(Of FormSelectFlash))
        WhenOpen(Of FormSelectFlash)(Function(f) Form.ActiveForm Is f, action)
        Click(Tab, "btnSelFromLib")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Main.Dispose()
        For Each f As String In m_libFiles
            IO.File.Delete(f)
        Next
        If Directory.Exists(ProjectFolder) Then Directory.Delete(ProjectFolder, True)
    End Sub
End Class
