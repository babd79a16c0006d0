Imports AxShockwaveFlashObjects

''' <summary>
''' Tests TabFlash through Host: each test sets OBJFlash fields, opens the tab, works its controls
''' or the dialogs they open, and checks the object, the controls and the kernel's undo and change
''' lists.
''' </summary>
Public Class TabFlashTests

    ''' <summary>
    ''' Filling the controls from an object, whether on opening or through Reset, must record no
    ''' undo entry. A web address hides the preview and disables Stop, and an empty file name
    ''' disables the settings panel.
    ''' </summary>
    <Fact> Public Sub OpeningTheTabShowsTheObjectWithoutUndoEntries()
        Using h As New Host
            h.Flash.m_filename = "Flashs\intro.swf"
            h.Flash.m_autostart = True
            h.Flash.m_controlbar = True
            h.Flash.m_quality = 2
            h.Flash.m_scale = 3
            h.Flash.m_wmode = 1
            h.Flash.m_overwritebggcolor = True
            h.Flash.m_bgcolor = Color.FromArgb(10, 20, 30)
            h.Open()
            Assert.Equal("Flashs\intro.swf", h.Control(Of TextBox)("txtFilename").Text)
            Assert.Equal({True, False, True, True}, {h.Control(Of CheckBox)("chkAutoStart").Checked, h.Control(Of CheckBox)("chkLoop").Checked, h.Control(Of CheckBox)("chkControlBar").Checked, h.Control(Of CheckBox)("chkBackground").Checked})
            Assert.Equal({2, 3, 1}, {h.Control(Of ComboBox)("ComboQuality").SelectedIndex, h.Control(Of ComboBox)("ComboScale").SelectedIndex, h.Control(Of ComboBox)("ComboWMode").SelectedIndex})
            ' Color.FromArgb with three values gives alpha 255, so the sample must show the opaque
            ' colour 10, 20, 30.
            Assert.Equal(Color.FromArgb(255, 10, 20, 30), h.Control(Of Panel)("PanelBgColorSample").BackColor)
            Assert.True(h.Control(Of Panel)("panPreview2").Visible And h.Control(Of Button)("butPlay").Enabled And h.Control(Of Panel)("PanelSetting").Enabled)

            ' Reset swaps a new object into the same tab; its web address must not be previewed.
            h.Tab.Reset(New OBJFlash With {.m_filename = "http://example.org/a.swf"}, h.Obj)
            Assert.False(h.Control(Of Panel)("panPreview2").Visible Or h.Control(Of Button)("butStop").Enabled)
            ' Reset must clear the checkboxes that the first object had set, not keep them.
            Assert.False(h.Control(Of CheckBox)("chkAutoStart").Checked)
            Assert.True(h.Control(Of Panel)("PanelSetting").Enabled)

            h.Tab.Reset(New OBJFlash, h.Obj)
            Assert.False(h.Control(Of Panel)("PanelSetting").Enabled)
            Assert.Empty(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' butFNSelUp opens the framework's Open dialog. Cancel keeps Flashs\old.swf; picking a file
    ''' copies it into the project's Flashs folder and stores Flashs\movie.swf.
    ''' </summary>
    <Fact> Public Sub BrowsingCopiesTheChosenMovieAndCancelKeepsTheName()
        Using h As New Host
            ' The source sits in a sibling folder outside the project, and that folder is deleted
            ' before the checks, so the file found at the end can only be the copy.
            Dim movie As String = Path.Combine(h.ProjectFolder & "-src", "movie.swf")
            Directory.CreateDirectory(Path.GetDirectoryName(movie))
            File.WriteAllText(movie, "swf")
            h.Flash.m_filename = "Flashs\old.swf"
            h.Open()
            Host.WhenOpen(Of Form)(Function(f) f.Text = "Open", Sub(f) Host.Click(f, "Cancel"))
            Host.Click(h.Tab, "butFNSelUp")
            Assert.Equal("Flashs\old.swf", h.Flash.m_filename)

            Host.WhenOpen(Of Form)(Function(f) f.Text = "Open", Sub(f)
                                                                   ' The empty ComboBox is taken to be the file name
                                                                   ' box; the full path is typed there and Open then
                                                                   ' picks the file.
                                                                   f.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = movie
                                                                   Host.Click(f, "Open")
                                                               End Sub)
            Host.Click(h.Tab, "butFNSelUp")
            Directory.Delete(Path.GetDirectoryName(movie), True)
            Assert.Equal("Flashs\movie.swf", h.Flash.m_filename)
            Assert.Equal("Flashs\movie.swf", h.Control(Of TextBox)("txtFilename").Text)
            Assert.True(File.Exists(Path.Combine(h.ProjectFolder, "Flashs", "movie.swf")))
            ' Two entries are expected after one cancelled pick and one completed pick.
            Assert.Equal(2, h.Kernel.UndoEntries.Count)
        End Using
    End Sub

    ''' <summary>Enters url in the URL dialog and returns what the dialog was prefilled with.</summary>
    Private Shared Function EnterUrl(ByVal h As Host, ByVal url As String) As String
        ' The prefilled text is captured before it is overwritten, so callers can check what the
        ' dialog opened with.
        Dim prefilled As String = Nothing
        Host.WhenOpen(Of FormURL)(Function(f) True, Sub(f)
                                                      Dim box As TextBox = Host.Find(Of TextBox)(f, "txtURL")
                                                      prefilled = box.Text
                                                      box.Text = url
                                                      Host.Click(f, "butOK")
                                                  End Sub)
        Host.Click(h.Tab, "butUrl")
        Return prefilled
    End Function

    ''' <summary>
    ''' A project file name is not offered for editing, so the dialog opens empty; entering an
    ''' address stores it, hides the preview and adds one undo entry.
    ''' </summary>
    <Fact> Public Sub EnteringAnAddressSetsTheNameAndHidesThePreview()
        Using h As New Host
            h.Flash.m_filename = "Flashs\intro.swf"
            h.Open()
            Assert.Equal("", EnterUrl(h, "http://example.org/a.swf"))
            Assert.Equal("http://example.org/a.swf", h.Flash.m_filename)
            Assert.False(h.Control(Of Panel)("panPreview2").Visible)
            Assert.Single(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' When the object already holds an address the dialog opens with it; entering the same
    ''' address, or nothing, must leave the name alone and record no undo entry.
    ''' </summary>
    <Fact> Public Sub AnEmptyOrUnchangedAddressChangesNothing()
        Using h As New Host
            h.Flash.m_filename = "http://example.org/a.swf"
            h.Open()
            Assert.Equal("http://example.org/a.swf", EnterUrl(h, "http://example.org/a.swf"))
            EnterUrl(h, "")
            Assert.Equal("http://example.org/a.swf", h.Flash.m_filename)
            Assert.Empty(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' Play must replace any player it made before and dispose the old one, so panPreview holds one
    ''' player; Stop, and opening the library dialog even when it is cancelled, must empty the
    ''' panel.
    ''' </summary>
    <Fact> Public Sub PlayShowsOnePlayerAndStopOrTheLibraryRemovesIt()
        Using h As New Host
            h.Flash.m_filename = "Flashs\intro.swf"
            h.Open()
            Dim preview As Panel = h.Control(Of Panel)("panPreview")
            Host.Click(h.Tab, "butPlay")
            Dim first As AxShockwaveFlash = preview.Controls.OfType(Of AxShockwaveFlash).Single()
            Host.Click(h.Tab, "butPlay")
            ' The player's Movie is the object's file name exactly as stored.
            Assert.Equal("Flashs\intro.swf", preview.Controls.OfType(Of AxShockwaveFlash).Single().Movie)
            Assert.True(first.IsDisposed)
            Host.Click(h.Tab, "butStop")
            Assert.Empty(preview.Controls)

            Host.Click(h.Tab, "butPlay")
            h.WithLibrary(Sub(f) Host.Click(f, "butCancel"))
            Assert.Empty(preview.Controls)
        End Using
    End Sub

    ''' <summary>
    ''' Six control changes must write their values into OBJFlash and add six undo entries, while
    ''' Flash1 appears only once in ChangedObjects.
    ''' </summary>
    <Fact> Public Sub PlaybackSettingsAreWrittenAfterOneUndoEntryEach()
        Using h As New Host
            h.Flash.m_filename = "Flashs\intro.swf"
            h.Open()
            h.Control(Of CheckBox)("chkAutoStart").Checked = True
            h.Control(Of CheckBox)("chkLoop").Checked = True
            h.Control(Of CheckBox)("chkControlBar").Checked = True
            h.Control(Of ComboBox)("ComboQuality").SelectedIndex = 1
            h.Control(Of ComboBox)("ComboScale").SelectedIndex = 2
            h.Control(Of ComboBox)("ComboWMode").SelectedIndex = 2
            Assert.True(h.Flash.m_autostart And h.Flash.m_loop And h.Flash.m_controlbar)
            Assert.Equal({1, 2, 2}, {h.Flash.m_quality, h.Flash.m_scale, h.Flash.m_wmode})
            Assert.Equal(6, h.Kernel.UndoEntries.Count)
            Assert.Equal({"Flash1"}, h.Kernel.ChangedObjects)
        End Using
    End Sub

    <Fact> Public Sub BackgroundColourOverrideAndPicker()
        Using h As New Host
            h.Flash.m_filename = "Flashs\intro.swf"
            h.Flash.m_bgcolor = Color.FromArgb(10, 20, 30)
            h.Open()
            h.Control(Of CheckBox)("chkBackground").Checked = True
            Assert.True(h.Flash.m_overwritebggcolor)
            Assert.Equal(Color.FromArgb(255, 10, 20, 30), h.Flash.m_bgcolor)

            Host.WhenOpen(Of Form)(Function(f) f.Text = "Color", Sub(f) Host.Click(f, "Cancel"))
            Host.Click(h.Tab, "butColFond")
            ' The checkbox and the cancelled colour dialog together left exactly one undo entry.
            Assert.Single(h.Kernel.UndoEntries)

            ' The red cell of the framework's colour dialog answers to Click.
            Host.WhenOpen(Of Form)(Function(f) f.Text = "Color", Sub(f)
                                                                    Dim red As Control = f.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "BaseColorControl").Controls.Cast(Of Control).First(Function(c) c.Location = New Point(0, 38))
                                                                    red.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(red, {EventArgs.Empty})
                                                                    Host.Click(f, "OK")
                                                                End Sub)
            Host.Click(h.Tab, "butColFond")
            ' The chosen red must be stored and shown in the sample, with one more undo entry and
            ' one more property change.
            Assert.Equal(Color.FromArgb(255, 255, 0, 0), h.Flash.m_bgcolor)
            Assert.Equal(Color.FromArgb(255, 255, 0, 0), h.Control(Of Panel)("PanelBgColorSample").BackColor)
            Assert.Equal(2, h.Kernel.UndoEntries.Count)
            Assert.Equal(2, h.Kernel.ChangedObjects.Count)
        End Using
    End Sub
End Class
