' Property tab for one flash object that edits its file name or URL, playback flags, quality,
' scale and window-mode indexes, and a background color override. Init copies the object's fields
' into the controls once. After that, each control handler pushes an undo snapshot through the
' kernel before writing the new value back to the OBJFlash. The background color is kept in
' m_R/m_G/m_B, which the color button, the background checkbox and the sample panel all share.
' Play creates an ActiveX Flash control for a preview, and Stop disposes it.
Option Strict Off
Option Explicit On
Imports LMHypKernelWrp11
Imports LMWebCreatorKernelRes11
Public Class TabFlash

    Public m_objwrp As CLMObject
    Public m_flash As OBJFlash
    Public m_kernel As CLMKernel
    ''' <summary>
    ''' Working copy of the background color. FillFlashTab loads it from m_bgcolor, the color
    ''' chooser replaces it, and it is written back to m_bgcolor when a color is picked or the
    ''' checkbox changes.
    ''' </summary>
    Public m_R As Byte
    Public m_G As Byte
    Public m_B As Byte
    Public lang, slang As String

    Public Sub New(ByVal objmanage As OBJFlash, ByVal obj As CLMObject)
        MyBase.New()
        m_flash = objmanage
        m_objwrp = obj
        m_objwrp.GetKernel(m_kernel)
        Dim smultlanguage As String
        m_kernel.GetAppliactionLanguage(smultlanguage)
        ' The language string must contain a hyphen, or reading index 1 throws. For example,
        ' "en-US" gives lang "en" and slang "US".
        Dim sTabLanguage() As String = smultlanguage.Split("-")
        lang = sTabLanguage(0)
        slang = sTabLanguage(1)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        VBHelpers.LMInitControls(Me.Controls, m_kernel)
    End Sub

    ''' <summary>
    ''' While False, the change handlers return early, so filling the controls in FillFlashTab
    ''' records no undo entries and writes nothing back.
    ''' </summary>
    Private m_blnInitDone As Boolean = False
    Dim OpenFile As New LMWebCreatorKernelRes11.ClassOpenFile
    Private Sub ChangeFilenameInForm(ByVal strName As String)

        txtFilename.Text = strName
        ' An empty name disables the playback settings panel.
        If strName.Length > 0 Then
            PanelSetting.Enabled = True
        Else
            PanelSetting.Enabled = False
        End If

        If strName.Length > 0 And Not (strName.IndexOf("\") = -1) Then
            panPreview2.Visible = True
            butPlay.Enabled = True
            butStop.Enabled = True
        Else
            panPreview2.Visible = False
            butPlay.Enabled = False
            butStop.Enabled = False
        End If

    End Sub
    Private Sub btnSelFromLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFromLib.Click
        ' Any running preview is released before the file can change.
        butStop_Click(Nothing, Nothing)
        ' First select and send flash to kernel
        Dim formdlg As New FormSelectFlash(m_kernel)
        Dim FormParent As Form = Application.OpenForms.Item(0)
        Dim result As DialogResult = formdlg.ShowDialog(FormParent)
        formdlg.Dispose()
        ' A cancelled dialog or an empty selection returns before the undo push, so the object and
        ' the undo history stay unchanged.
        If result <> DialogResult.OK Then Exit Sub
        If formdlg.FlashSelect Is Nothing Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)

        ' Load FLash in LMTabFlash
        m_flash.m_filename = formdlg.FlashSelect.Filename
        ChangeFilenameInForm(m_flash.m_filename)
    End Sub

    Private Sub butFNSelUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFNSelUp.Click
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        ' The current text box value is passed to the file dialog as its starting point.
        m_flash.m_filename = OpenFile.GetFlashFile(Me, txtFilename.Text, True)
        ChangeFilenameInForm(m_flash.m_filename)

    End Sub

    Public Sub Init()
        ' Later calls do nothing until Reset clears the flag.
        If m_blnInitDone Then Exit Sub
        ' The kernel is fetched again because Reset may have switched to another object.
        m_objwrp.GetKernel(m_kernel)
        OpenFile.m_kernel = m_kernel
        FillFlashTab()
        UpdatePanelBackground()
        ' The flag is set last so the events raised by FillFlashTab are ignored.
        m_blnInitDone = True
    End Sub
    Public Sub Reset(ByVal objmanage As OBJFlash, ByVal obj As CLMObject)
        ' Clearing the flag makes Init refill every control from the new object.
        m_blnInitDone = False
        m_flash = objmanage
        m_objwrp = obj
        Init()
    End Sub
    Private Sub UpdatePanelBackground()
        PanelBgColorSample.BackColor = Color.FromArgb(255, m_R, m_G, m_B)
    End Sub
    Private Sub FillFlashTab()
        ' Fill Flash Name and set defaults to play Flash

        ChangeFilenameInForm(m_flash.m_filename)
        chkAutoStart.Checked = m_flash.m_autostart
        chkLoop.Checked = m_flash.m_loop
        chkControlBar.Checked = m_flash.m_controlbar
        ' Stored values are used directly as combo indexes, so the item order in each combo must
        ' match the stored numbering.
        ComboQuality.SelectedIndex = m_flash.m_quality
        ComboScale.SelectedIndex = m_flash.m_scale
        ComboWMode.SelectedIndex = m_flash.m_wmode
        chkBackground.Checked = m_flash.m_overwritebggcolor

        m_R = m_flash.m_bgcolor.R
        m_G = m_flash.m_bgcolor.G
        m_B = m_flash.m_bgcolor.B
    End Sub
    Private Sub butPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPlay.Click
        ' Only one preview control exists at a time; the previous one is disposed before a new one
        ' is created.
        butStop_Click(Nothing, Nothing)
        ' Insert flash file in preview
        Flash = New AxShockwaveFlashObjects.AxShockwaveFlash
        panPreview.Controls.Add(Flash)
        Flash.Dock = DockStyle.Fill
        Flash.Visible = True
        Flash.Movie = txtFilename.Text
    End Sub
    ''' <summary>
    ''' Holds Nothing whenever no preview is playing.
    ''' </summary>
    Dim Flash As AxShockwaveFlashObjects.AxShockwaveFlash = Nothing
    Private Sub butStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStop.Click
        If Flash Is Nothing Then Exit Sub
        Flash.Dispose()
        Flash = Nothing
    End Sub

    Private Sub butUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUrl.Click
        Using dlgURL As New FormURL(m_kernel)
            ' The URL box is prefilled only when the current name is not a local path.
            If txtFilename.Text.IndexOf("\") = -1 Then dlgURL.txtURL.Text = txtFilename.Text
            Dim FormParent As Form = Application.OpenForms.Item(0)
            dlgURL.ShowDialog(FormParent)
            If dlgURL.DialogResult = DialogResult.OK Then
                Dim newurl As String = dlgURL.txtURL.Text

                ' An empty or unchanged URL returns before the undo push, so nothing is recorded.
                If newurl = "" Then Exit Sub
                If newurl = txtFilename.Text Then Exit Sub
                m_kernel.PushUndoModifyObject(m_objwrp, False)
                m_flash.m_filename = newurl
                ChangeFilenameInForm(m_flash.m_filename)
            End If
        End Using

    End Sub

    Private Sub chkAutoStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoStart.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_autostart = chkAutoStart.Checked
    End Sub

    Private Sub chkLoop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoop.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_loop = chkLoop.Checked
    End Sub

    Private Sub chkControlBar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkControlBar.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_controlbar = chkControlBar.Checked
    End Sub

    Private Sub ComboQuality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboQuality.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_quality = ComboQuality.SelectedIndex
    End Sub

    Private Sub ComboScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboScale.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_scale = ComboScale.SelectedIndex
    End Sub

    Private Sub ComboWMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboWMode.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_wmode = ComboWMode.SelectedIndex
        ' Window-mode changes are also reported to the kernel through ReflectPropertyChange.
        m_kernel.ReflectPropertyChange(m_objwrp.objectname) 'For the new container 
    End Sub

    Private Sub chkBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBackground.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_overwritebggcolor = chkBackground.Checked
        ' The stored color is written together with the flag, so turning the override on applies
        ' the last chosen color.
        m_flash.m_bgcolor = Color.FromArgb(255, m_R, m_G, m_B)
        m_kernel.ReflectPropertyChange(m_objwrp.objectname) ''For the new container 
    End Sub
    Dim KernelUtil As New LMWebCreatorKernelRes11.Util
    Private Sub butColFond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butColFond.Click
        Dim col As New Color
        Dim FormParent As Form = Application.OpenForms.Item(0)
        ' If the chooser returns False, the method exits before touching the color, the undo
        ' history or the panel.
        If Not KernelUtil.ChooseColor(m_kernel, FormParent, Color.FromArgb(255, m_R, m_G, m_B), col) Then Exit Sub
        m_R = col.R
        m_G = col.G
        m_B = col.B

        ' The undo snapshot is pushed after the new color has been read but before m_bgcolor is
        ' overwritten, so undo restores the previous color.
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_flash.m_bgcolor = Color.FromArgb(255, m_R, m_G, m_B)
        UpdatePanelBackground()
        m_kernel.ReflectPropertyChange(m_objwrp.objectname) 'For the new container 
    End Sub
End Class
