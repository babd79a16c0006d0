' Stand-in for the host's LMWebCreatorKernelRes11 library: the property-grid base class, control
' texts, copying files into the web project, and the file and colour pickers.
Imports LMHypKernelWrp11

Namespace LMWebCreatorKernelRes11

    Public Class CLink
    End Class

    Public Class ClassBasePropertiesObject
        Protected m_object As CLMObject
        Public Property Link As New CLink
        Public Property ToolTip As String = ""
        Public Property RollOver As String = ""
        Public Property Event_Action As String = ""

        Public Sub SetObjectBase(ByVal obj As CLMObject)
            m_object = obj
        End Sub
    End Class

    Public Class VBHelpers
        ' The host translates control texts here; the stand-in keeps the texts the resources set.
        Public Shared Sub LMInitControls(ByVal controls As Control.ControlCollection, ByVal kernel As CLMKernel)
        End Sub

        ' Copies src into the project's folder of that name; dest gets the project path (Flashs\intro.swf).
        Public Function CopyFileSrcToDest(ByVal parent As Control, ByVal kernel As CLMKernel, ByVal folder As String, ByVal src As String, ByRef dest As String) As Boolean
            Dim name As String = src.Substring(src.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
            Try
                Dim dir As String = Path.Combine(kernel.ProjectFolder, folder)
                Directory.CreateDirectory(dir)
                File.Copy(src, Path.Combine(dir, name), True)
            Catch ex As Exception
                MessageBox.Show(parent, ex.Message, "Copy", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
            dest = folder & "\" & name
            Return True
        End Function
    End Class

    Public Class ClassOpenFile
        Public m_kernel As CLMKernel

        Public Function GetFlashFile(ByVal owner As IWin32Window, ByVal current As String, ByVal copy As Boolean) As String
            Dim dlg As New OpenFileDialog With {.Filter = "Flash movies (*.swf)|*.swf"}
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return current
            If Not copy Then Return dlg.FileName
            Dim dest As String = Nothing
            If New VBHelpers().CopyFileSrcToDest(Nothing, m_kernel, "Flashs", dlg.FileName, dest) Then Return dest
            Return current
        End Function
    End Class

    Public Class Util
        Public Function ChooseColor(ByVal kernel As CLMKernel, ByVal owner As IWin32Window, ByVal start As Color, ByRef col As Color) As Boolean
            Dim dlg As New ColorDialog With {.Color = start}
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return False
            col = dlg.Color
            Return True
        End Function
    End Class

End Namespace
