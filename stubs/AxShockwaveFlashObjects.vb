' Stand-in for the Flash player control (AxShockwaveFlashObjects): a renderer is not rebuilt, so the
' control shows the name of the movie it holds.
Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits Label

        Public Sub New()
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Property Movie As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property
    End Class

End Namespace
