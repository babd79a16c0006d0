' Stand-in for the host's KernelManageObject library: the base class of a plug-in's object data.
Namespace KernelManageObject

    Public Class CLMManageObject
    End Class

End Namespace
