' Stand-in for the host's LMUtilRes11 library: its path box is a plain TextBox.
Namespace LMUtilRes11

    Public Class LMPathBox
        Inherits TextBox
    End Class

End Namespace
