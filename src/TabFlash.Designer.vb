Partial Class TabFlash
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelFromLib As System.Windows.Forms.Button
    Friend WithEvents butFNSelUp As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFilename As LMUtilRes11.LMPathBox
    Friend WithEvents PanelSetting As System.Windows.Forms.Panel
    Friend WithEvents chkBackground As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkLoop As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents PanelBgColorSample As System.Windows.Forms.Panel
    Friend WithEvents panPreview As System.Windows.Forms.Panel
    Friend WithEvents butColFond As System.Windows.Forms.Button
    Friend WithEvents butPlay As System.Windows.Forms.Button
    Friend WithEvents butStop As System.Windows.Forms.Button
    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Friend WithEvents ComboWMode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboQuality As System.Windows.Forms.ComboBox
    Friend WithEvents ComboScale As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents butUrl As System.Windows.Forms.Button
    Friend WithEvents panPreview2 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabFlash))
        Me.panPreview2 = New System.Windows.Forms.Panel
        Me.panPreview = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butStop = New System.Windows.Forms.Button
        Me.ImageUtilList = New System.Windows.Forms.ImageList(Me.components)
        Me.butPlay = New System.Windows.Forms.Button
        Me.butUrl = New System.Windows.Forms.Button
        Me.txtFilename = New LMUtilRes11.LMPathBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.btnSelFromLib = New System.Windows.Forms.Button
        Me.butFNSelUp = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.PanelSetting = New System.Windows.Forms.Panel
        Me.ComboScale = New System.Windows.Forms.ComboBox
        Me.ComboQuality = New System.Windows.Forms.ComboBox
        Me.ComboWMode = New System.Windows.Forms.ComboBox
        Me.butColFond = New System.Windows.Forms.Button
        Me.PanelBgColorSample = New System.Windows.Forms.Panel
        Me.chkBackground = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLoop = New System.Windows.Forms.CheckBox
        Me.chkControlBar = New System.Windows.Forms.CheckBox
        Me.chkAutoStart = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panPreview2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.PanelSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'panPreview2
        '
        Me.panPreview2.AccessibleDescription = Nothing
        Me.panPreview2.AccessibleName = Nothing
        resources.ApplyResources(Me.panPreview2, "panPreview2")
        Me.panPreview2.BackgroundImage = Nothing
        Me.panPreview2.Controls.Add(Me.panPreview)
        Me.panPreview2.Controls.Add(Me.Label40)
        Me.panPreview2.Controls.Add(Me.GroupBox13)
        Me.panPreview2.Controls.Add(Me.butStop)
        Me.panPreview2.Controls.Add(Me.butPlay)
        Me.panPreview2.Font = Nothing
        Me.panPreview2.Name = "panPreview2"
        Me.ToolTip1.SetToolTip(Me.panPreview2, resources.GetString("panPreview2.ToolTip"))
        '
        'panPreview
        '
        Me.panPreview.AccessibleDescription = Nothing
        Me.panPreview.AccessibleName = Nothing
        resources.ApplyResources(Me.panPreview, "panPreview")
        Me.panPreview.BackgroundImage = Nothing
        Me.panPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panPreview.Font = Nothing
        Me.panPreview.Name = "panPreview"
        Me.ToolTip1.SetToolTip(Me.panPreview, resources.GetString("panPreview.ToolTip"))
        '
        'Label40
        '
        Me.Label40.AccessibleDescription = Nothing
        Me.Label40.AccessibleName = Nothing
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Font = Nothing
        Me.Label40.Name = "Label40"
        Me.ToolTip1.SetToolTip(Me.Label40, resources.GetString("Label40.ToolTip"))
        '
        'GroupBox13
        '
        Me.GroupBox13.AccessibleDescription = Nothing
        Me.GroupBox13.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.BackgroundImage = Nothing
        Me.GroupBox13.Controls.Add(Me.GroupBox5)
        Me.GroupBox13.Controls.Add(Me.GroupBox3)
        Me.GroupBox13.Controls.Add(Me.GroupBox1)
        Me.GroupBox13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox13.Font = Nothing
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox13, resources.GetString("GroupBox13.ToolTip"))
        '
        'GroupBox5
        '
        Me.GroupBox5.AccessibleDescription = Nothing
        Me.GroupBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.BackgroundImage = Nothing
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Font = Nothing
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox5, resources.GetString("GroupBox5.ToolTip"))
        '
        'GroupBox6
        '
        Me.GroupBox6.AccessibleDescription = Nothing
        Me.GroupBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.BackgroundImage = Nothing
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Font = Nothing
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox6, resources.GetString("GroupBox6.ToolTip"))
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'butStop
        '
        Me.butStop.AccessibleDescription = Nothing
        Me.butStop.AccessibleName = Nothing
        resources.ApplyResources(Me.butStop, "butStop")
        Me.butStop.BackgroundImage = Nothing
        Me.butStop.Font = Nothing
        Me.butStop.ForeColor = System.Drawing.SystemColors.Control
        Me.butStop.ImageList = Me.ImageUtilList
        Me.butStop.Name = "butStop"
        Me.ToolTip1.SetToolTip(Me.butStop, resources.GetString("butStop.ToolTip"))
        '
        'ImageUtilList
        '
        Me.ImageUtilList.ImageStream = CType(resources.GetObject("ImageUtilList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageUtilList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageUtilList.Images.SetKeyName(0, "")
        Me.ImageUtilList.Images.SetKeyName(1, "")
        Me.ImageUtilList.Images.SetKeyName(2, "")
        Me.ImageUtilList.Images.SetKeyName(3, "")
        Me.ImageUtilList.Images.SetKeyName(4, "")
        Me.ImageUtilList.Images.SetKeyName(5, "")
        '
        'butPlay
        '
        Me.butPlay.AccessibleDescription = Nothing
        Me.butPlay.AccessibleName = Nothing
        resources.ApplyResources(Me.butPlay, "butPlay")
        Me.butPlay.BackgroundImage = Nothing
        Me.butPlay.Font = Nothing
        Me.butPlay.ForeColor = System.Drawing.SystemColors.Control
        Me.butPlay.ImageList = Me.ImageUtilList
        Me.butPlay.Name = "butPlay"
        Me.ToolTip1.SetToolTip(Me.butPlay, resources.GetString("butPlay.ToolTip"))
        '
        'butUrl
        '
        Me.butUrl.AccessibleDescription = Nothing
        Me.butUrl.AccessibleName = Nothing
        resources.ApplyResources(Me.butUrl, "butUrl")
        Me.butUrl.BackgroundImage = Nothing
        Me.butUrl.Font = Nothing
        Me.butUrl.ForeColor = System.Drawing.SystemColors.Control
        Me.butUrl.ImageList = Me.ImageUtilList
        Me.butUrl.Name = "butUrl"
        Me.ToolTip1.SetToolTip(Me.butUrl, resources.GetString("butUrl.ToolTip"))
        '
        'txtFilename
        '
        Me.txtFilename.AccessibleDescription = Nothing
        Me.txtFilename.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFilename, "txtFilename")
        Me.txtFilename.BackgroundImage = Nothing
        Me.txtFilename.Font = Nothing
        Me.txtFilename.Name = "txtFilename"
        Me.ToolTip1.SetToolTip(Me.txtFilename, resources.GetString("txtFilename.ToolTip"))
        '
        'Label35
        '
        Me.Label35.AccessibleDescription = Nothing
        Me.Label35.AccessibleName = Nothing
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Font = Nothing
        Me.Label35.Name = "Label35"
        Me.ToolTip1.SetToolTip(Me.Label35, resources.GetString("Label35.ToolTip"))
        '
        'btnSelFromLib
        '
        Me.btnSelFromLib.AccessibleDescription = Nothing
        Me.btnSelFromLib.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSelFromLib, "btnSelFromLib")
        Me.btnSelFromLib.BackgroundImage = Nothing
        Me.btnSelFromLib.Font = Nothing
        Me.btnSelFromLib.ForeColor = System.Drawing.SystemColors.Control
        Me.btnSelFromLib.ImageList = Me.ImageUtilList
        Me.btnSelFromLib.Name = "btnSelFromLib"
        Me.ToolTip1.SetToolTip(Me.btnSelFromLib, resources.GetString("btnSelFromLib.ToolTip"))
        '
        'butFNSelUp
        '
        Me.butFNSelUp.AccessibleDescription = Nothing
        Me.butFNSelUp.AccessibleName = Nothing
        resources.ApplyResources(Me.butFNSelUp, "butFNSelUp")
        Me.butFNSelUp.BackgroundImage = Nothing
        Me.butFNSelUp.Font = Nothing
        Me.butFNSelUp.ForeColor = System.Drawing.SystemColors.Control
        Me.butFNSelUp.ImageList = Me.ImageUtilList
        Me.butFNSelUp.Name = "butFNSelUp"
        Me.ToolTip1.SetToolTip(Me.butFNSelUp, resources.GetString("butFNSelUp.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'GroupBox7
        '
        Me.GroupBox7.AccessibleDescription = Nothing
        Me.GroupBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.BackgroundImage = Nothing
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Font = Nothing
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox7, resources.GetString("GroupBox7.ToolTip"))
        '
        'GroupBox8
        '
        Me.GroupBox8.AccessibleDescription = Nothing
        Me.GroupBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.BackgroundImage = Nothing
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Font = Nothing
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox8, resources.GetString("GroupBox8.ToolTip"))
        '
        'PanelSetting
        '
        Me.PanelSetting.AccessibleDescription = Nothing
        Me.PanelSetting.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelSetting, "PanelSetting")
        Me.PanelSetting.BackgroundImage = Nothing
        Me.PanelSetting.Controls.Add(Me.ComboScale)
        Me.PanelSetting.Controls.Add(Me.ComboQuality)
        Me.PanelSetting.Controls.Add(Me.ComboWMode)
        Me.PanelSetting.Controls.Add(Me.butColFond)
        Me.PanelSetting.Controls.Add(Me.PanelBgColorSample)
        Me.PanelSetting.Controls.Add(Me.chkBackground)
        Me.PanelSetting.Controls.Add(Me.Label18)
        Me.PanelSetting.Controls.Add(Me.Label5)
        Me.PanelSetting.Controls.Add(Me.Label3)
        Me.PanelSetting.Controls.Add(Me.Label2)
        Me.PanelSetting.Controls.Add(Me.chkLoop)
        Me.PanelSetting.Controls.Add(Me.chkControlBar)
        Me.PanelSetting.Controls.Add(Me.chkAutoStart)
        Me.PanelSetting.Font = Nothing
        Me.PanelSetting.Name = "PanelSetting"
        Me.ToolTip1.SetToolTip(Me.PanelSetting, resources.GetString("PanelSetting.ToolTip"))
        '
        'ComboScale
        '
        Me.ComboScale.AccessibleDescription = Nothing
        Me.ComboScale.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboScale, "ComboScale")
        Me.ComboScale.BackgroundImage = Nothing
        Me.ComboScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboScale.Font = Nothing
        Me.ComboScale.Items.AddRange(New Object() {resources.GetString("ComboScale.Items"), resources.GetString("ComboScale.Items1"), resources.GetString("ComboScale.Items2"), resources.GetString("ComboScale.Items3")})
        Me.ComboScale.Name = "ComboScale"
        Me.ComboScale.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ComboScale, resources.GetString("ComboScale.ToolTip"))
        '
        'ComboQuality
        '
        Me.ComboQuality.AccessibleDescription = Nothing
        Me.ComboQuality.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboQuality, "ComboQuality")
        Me.ComboQuality.BackgroundImage = Nothing
        Me.ComboQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboQuality.Font = Nothing
        Me.ComboQuality.Items.AddRange(New Object() {resources.GetString("ComboQuality.Items"), resources.GetString("ComboQuality.Items1"), resources.GetString("ComboQuality.Items2")})
        Me.ComboQuality.Name = "ComboQuality"
        Me.ToolTip1.SetToolTip(Me.ComboQuality, resources.GetString("ComboQuality.ToolTip"))
        '
        'ComboWMode
        '
        Me.ComboWMode.AccessibleDescription = Nothing
        Me.ComboWMode.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboWMode, "ComboWMode")
        Me.ComboWMode.BackgroundImage = Nothing
        Me.ComboWMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWMode.Font = Nothing
        Me.ComboWMode.Items.AddRange(New Object() {resources.GetString("ComboWMode.Items"), resources.GetString("ComboWMode.Items1"), resources.GetString("ComboWMode.Items2")})
        Me.ComboWMode.Name = "ComboWMode"
        Me.ToolTip1.SetToolTip(Me.ComboWMode, resources.GetString("ComboWMode.ToolTip"))
        '
        'butColFond
        '
        Me.butColFond.AccessibleDescription = Nothing
        Me.butColFond.AccessibleName = Nothing
        resources.ApplyResources(Me.butColFond, "butColFond")
        Me.butColFond.BackgroundImage = Nothing
        Me.butColFond.Font = Nothing
        Me.butColFond.ForeColor = System.Drawing.SystemColors.Control
        Me.butColFond.ImageList = Me.ImageUtilList
        Me.butColFond.Name = "butColFond"
        Me.ToolTip1.SetToolTip(Me.butColFond, resources.GetString("butColFond.ToolTip"))
        '
        'PanelBgColorSample
        '
        Me.PanelBgColorSample.AccessibleDescription = Nothing
        Me.PanelBgColorSample.AccessibleName = Nothing
        resources.ApplyResources(Me.PanelBgColorSample, "PanelBgColorSample")
        Me.PanelBgColorSample.BackColor = System.Drawing.SystemColors.Control
        Me.PanelBgColorSample.BackgroundImage = Nothing
        Me.PanelBgColorSample.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBgColorSample.Font = Nothing
        Me.PanelBgColorSample.Name = "PanelBgColorSample"
        Me.ToolTip1.SetToolTip(Me.PanelBgColorSample, resources.GetString("PanelBgColorSample.ToolTip"))
        '
        'chkBackground
        '
        Me.chkBackground.AccessibleDescription = Nothing
        Me.chkBackground.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBackground, "chkBackground")
        Me.chkBackground.BackgroundImage = Nothing
        Me.chkBackground.Font = Nothing
        Me.chkBackground.Name = "chkBackground"
        Me.ToolTip1.SetToolTip(Me.chkBackground, resources.GetString("chkBackground.ToolTip"))
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = Nothing
        Me.Label18.AccessibleName = Nothing
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Font = Nothing
        Me.Label18.Name = "Label18"
        Me.ToolTip1.SetToolTip(Me.Label18, resources.GetString("Label18.ToolTip"))
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'chkLoop
        '
        Me.chkLoop.AccessibleDescription = Nothing
        Me.chkLoop.AccessibleName = Nothing
        resources.ApplyResources(Me.chkLoop, "chkLoop")
        Me.chkLoop.BackgroundImage = Nothing
        Me.chkLoop.Font = Nothing
        Me.chkLoop.Name = "chkLoop"
        Me.ToolTip1.SetToolTip(Me.chkLoop, resources.GetString("chkLoop.ToolTip"))
        '
        'chkControlBar
        '
        Me.chkControlBar.AccessibleDescription = Nothing
        Me.chkControlBar.AccessibleName = Nothing
        resources.ApplyResources(Me.chkControlBar, "chkControlBar")
        Me.chkControlBar.BackgroundImage = Nothing
        Me.chkControlBar.Font = Nothing
        Me.chkControlBar.Name = "chkControlBar"
        Me.ToolTip1.SetToolTip(Me.chkControlBar, resources.GetString("chkControlBar.ToolTip"))
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AccessibleDescription = Nothing
        Me.chkAutoStart.AccessibleName = Nothing
        resources.ApplyResources(Me.chkAutoStart, "chkAutoStart")
        Me.chkAutoStart.BackgroundImage = Nothing
        Me.chkAutoStart.Font = Nothing
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.ToolTip1.SetToolTip(Me.chkAutoStart, resources.GetString("chkAutoStart.ToolTip"))
        '
        'TabFlash
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.panPreview2)
        Me.Controls.Add(Me.butUrl)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.PanelSetting)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.btnSelFromLib)
        Me.Controls.Add(Me.butFNSelUp)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TabFlash"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.panPreview2.ResumeLayout(False)
        Me.panPreview2.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.PanelSetting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
