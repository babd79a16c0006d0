''' <summary>
''' The Flash object's data, which TabFlash shows and edits. m_quality, m_scale and m_wmode are the
''' indexes of the tab's Quality (0 to 2), Scale (0 to 3) and Window mode (0 to 2) lists.
''' </summary>
Public Class OBJFlash
    Inherits KernelManageObject.CLMManageObject

    Public m_filename As String = ""
    Public m_autostart As Boolean
    Public m_loop As Boolean
    Public m_controlbar As Boolean
    Public m_quality As Integer
    Public m_scale As Integer
    Public m_wmode As Integer
    Public m_overwritebggcolor As Boolean
    Public m_bgcolor As Color
End Class
