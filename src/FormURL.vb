Public Class FormURL
    Inherits System.Windows.Forms.Form

    Private m_kernel As LMHypKernelWrp11.CLMKernel

    Public Sub New(ByVal kern As LMHypKernelWrp11.CLMKernel)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        m_kernel = kern

        LMWebCreatorKernelRes11.VBHelpers.LMInitControls(Me.Controls, m_kernel)
    End Sub
End Class
