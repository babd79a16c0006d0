' Stand-in for the host editor's kernel library (LMHypKernelWrp11): the kernel of one web project
' folder and its page objects. Application data lives in memory; undo entries and property changes
' are kept in lists and printed, one line each.
Namespace LMHypKernelWrp11

    Public Class CLMKernel
        Public ReadOnly ProjectFolder As String
        Public Language As String = "en-US"
        Public ReadOnly UndoEntries As New List(Of String)
        Public ReadOnly ChangedObjects As New List(Of String)
        Private ReadOnly m_data As New Dictionary(Of String, String)

        Public Sub New(ByVal projectFolder As String)
            Me.ProjectFolder = projectFolder
        End Sub

        Public Sub GetApplicationData(ByVal name As String, ByRef value As String)
            m_data.TryGetValue(name, value)
        End Sub

        Public Sub SetApplicationData(ByVal name As String, ByVal value As String)
            m_data(name) = value
        End Sub

        Public Sub GetAppliactionLanguage(ByRef lang As String)
            lang = Language
        End Sub

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, ByVal flag As Boolean)
            UndoEntries.Add(obj.objectname)
            Console.WriteLine("undo entry: " & obj.objectname)
        End Sub

        Public Sub ReflectPropertyChange(ByVal name As String)
            ChangedObjects.Add(name)
            Console.WriteLine("property change: " & name)
        End Sub
    End Class

    Public Class CLMObject
        Public objectname As String
        Private ReadOnly m_kernel As CLMKernel

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String)
            m_kernel = kernel
            objectname = name
        End Sub

        Public Sub GetKernel(ByRef kernel As CLMKernel)
            kernel = m_kernel
        End Sub
    End Class

End Namespace
