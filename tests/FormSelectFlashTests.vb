''' <summary>
''' Drives the library dialog, FormSelectFlash, through Host. Each test writes .lml library files
''' beside the program, opens the Flash tab, then opens the dialog with the tab's library button and
''' acts inside the dialog's modal loop through WhenOpen callbacks. The helpers read the category
''' list and the item labels, rename a label by in-place edit, and close the next message box while
''' recording its caption. The assertions then check the page object's file name, the copied movie,
''' the kernel's undo entries and the library files on disk. With no file added, the library folder
''' is expected to give only the "Flash movies" category, holding "Intro".
''' </summary>
Public Class FormSelectFlashTests

    ''' <summary>
    ''' Names come in list order; tests that add files sort them first, because only the content is
    ''' fixed there.
    ''' </summary>
    Private Shared Function Categories(ByVal f As FormSelectFlash) As String()
        Return Host.Find(Of ListBox)(f, "ListBoxCategories").Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' Labels come in ListView order, and an item can list with an empty label, as the NULL item in
    ''' Writable does.
    ''' </summary>
    Private Shared Function Items(ByVal f As FormSelectFlash) As String()
        Return Host.Find(Of ListView)(f, "ListView").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Opens the library dialog and returns the items listed under category.</summary>
    Private Shared Function ItemsOf(ByVal h As Host, ByVal category As String) As String()
        ' Filled inside the callback because WithLibrary only returns once the dialog's modal loop
        ' has ended.
        Dim listed As String() = Nothing
        h.WithLibrary(Sub(f)
                          ' Selecting a category is expected to refill the ListView with that
                          ' category's items before they are read.
                          Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = category
                          listed = Items(f)
                          ' Cancel ends the modal loop, so WithLibrary and this function can
                          ' return.
                          Host.Click(f, "butCancel")
                      End Sub)
        Return listed
    End Function

    Private Shared Sub Rename(ByVal f As FormSelectFlash, ByVal index As Integer, ByVal label As String)
        ' SendKeys types into the active window, so the dialog must be active before the label
        ' edit starts.
        f.Activate()
        Host.Find(Of ListView)(f, "ListView").Items(index).BeginEdit()
        ' Pending messages run here so the label edit is under way before the keys arrive; Enter
        ' then commits the typed label.
        Application.DoEvents()
        SendKeys.SendWait(label & "{ENTER}")
    End Sub

    ''' <summary>Registers a handler that closes the next message box and keeps its caption.</summary>
    Private Shared Sub CloseMessage(ByVal captions As List(Of String))
        ' WhenOpen disposes its timer at the first match, so this handler closes one box only and
        ' each expected message needs its own call.
        Host.WhenOpen(Of Form)(Function(m) m.GetType().Name = "MessageBoxForm", Sub(m)
                                                                                   captions.Add(m.Text)
                                                                                   m.Close()
                                                                               End Sub)
    End Sub

    ''' <summary>
    ''' A Read_Write library named Mine in the Flashs folder, holding two items that both point at
    ''' Lib\intro.swf: "One", and one labelled NULL that the dialog lists with an empty label. Its
    ''' blank lines and NULL label must come back unchanged after a save.
    ''' </summary>
    Private Shared ReadOnly Writable As String() = {"Description {", "Mine", "Flashs", "Read_Write", "}", "", "Flashs {", "One", "Lib\intro.swf", "", "NULL", "Lib\intro.swf", "", "}"}

    ''' <summary>
    ''' Choosing the only item of Alpha with Enter copies Lib\intro.swf into the project's Flashs
    ''' folder and stores the project path Flashs\intro.swf in the object and the file box, with one
    ''' undo entry.
    ''' </summary>
    <Fact> Public Sub PickingAMovieCopiesItIntoTheProject()
        Using h As New Host
            h.AddLib("a.lml", "Description {", "Alpha", "Flashs", "", "}", "Flashs {", "A", "Lib\intro.swf", "}")
            h.Open()
            Dim listed As String() = Nothing
            h.WithLibrary(Sub(f)
                              listed = Categories(f)
                              Dim list As ListView = Host.Find(Of ListView)(f, "ListView")
                              list.Items(0).Selected = True
                              ' Press hands the key to PreProcessMessage, the path that Enter
                              ' takes when it is treated as a dialog key.
                              Host.Press(list, Keys.Enter)
                          End Sub)
            ' This is the one test that checks category order: Flash movies must come before
            ' Alpha.
            Assert.Equal({"Flash movies", "Alpha"}, listed)
            Assert.Equal("Flashs\intro.swf", h.Flash.m_filename)
            Assert.Equal("Flashs\intro.swf", h.Control(Of TextBox)("txtFilename").Text)
            Assert.True(File.Exists(Path.Combine(h.ProjectFolder, "Flashs", "intro.swf")))
            Assert.Single(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' OK with both items selected and OK with none must each show a box captioned Error and leave
    ''' the dialog open; after Cancel the file name is still empty and no undo entry was made.
    ''' </summary>
    <Fact> Public Sub OkNeedsExactlyOneSelectedItemAndCancelChangesNothing()
        Using h As New Host
            h.AddLib("zz.lml", Writable)
            h.Open()
            Dim captions As New List(Of String)
            Dim stillOpen As New List(Of Boolean)
            h.WithLibrary(Sub(f)
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Mine"
                              Dim list As ListView = Host.Find(Of ListView)(f, "ListView")
                              list.Focus()
                              ' Ctrl+A selects every item; the first entry of stillOpen records
                              ' that both items of Mine were selected, not that the form is open.
                              SendKeys.SendWait("^a")
                              stillOpen.Add(list.SelectedItems.Count = 2)
                              ' Registered before each click, because the box opens during the
                              ' click.
                              CloseMessage(captions)
                              Host.Click(f, "butOK")
                              stillOpen.Add(f.Visible)
                              list.SelectedItems.Clear()
                              CloseMessage(captions)
                              Host.Click(f, "butOK")
                              stillOpen.Add(f.Visible)
                              Host.Click(f, "butCancel")
                          End Sub)
            Assert.Equal({"Error", "Error"}, captions)
            Assert.Equal({True, True, True}, stillOpen)
            Assert.Equal("", h.Flash.m_filename)
            Assert.Empty(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' The item's file, Lib\missing.swf, does not exist, so the copy fails. One message must
    ''' appear, the dialog must stay open with FlashSelect still Nothing, and neither the object nor
    ''' the undo list may change.
    ''' </summary>
    <Fact> Public Sub AFailedCopyKeepsTheDialogOpen()
        Using h As New Host
            h.AddLib("zz.lml", "Description {", "Broken", "Flashs", "", "}", "Flashs {", "Gone", "Lib\missing.swf", "}")
            h.Open()
            Dim captions As New List(Of String)
            Dim stillOpen As Boolean
            h.WithLibrary(Sub(f)
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Broken"
                              Host.Find(Of ListView)(f, "ListView").Items(0).Selected = True
                              CloseMessage(captions)
                              Host.Click(f, "butOK")
                              stillOpen = f.Visible And f.FlashSelect Is Nothing
                              Host.Click(f, "butCancel")
                          End Sub)
            Assert.Single(captions)
            Assert.True(stillOpen)
            Assert.Equal("", h.Flash.m_filename)
            Assert.Empty(h.Kernel.UndoEntries)
        End Using
    End Sub

    ''' <summary>
    ''' Escape, sent the way the message loop would send it, closes the dialog; opening it again in
    ''' the same run must show Mine selected and the 640 by 420 size.
    ''' </summary>
    <Fact> Public Sub TheDialogRemembersItsCategoryAndSizeAfterEscape()
        Using h As New Host
            h.AddLib("zz.lml", Writable)
            h.Open()
            h.WithLibrary(Sub(f)
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Mine"
                              f.Size = New Size(640, 420)
                              Host.Press(Host.Find(Of ListView)(f, "ListView"), Keys.Escape)
                          End Sub)
            Dim selected As String = Nothing
            Dim size As Size
            h.WithLibrary(Sub(f)
                              selected = Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem
                              size = f.Size
                              Host.Click(f, "butCancel")
                          End Sub)
            Assert.Equal("Mine", selected)
            Assert.Equal(New Size(640, 420), size)
        End Using
    End Sub

    ''' <summary>
    ''' Mine is Read_Write, Kept is Read_Write Removable and Fixed is Read_Only. A rename in Fixed
    ''' must leave its file exactly as written, a rename in Mine must be saved, and the access line
    ''' of Kept must stay as written.
    ''' </summary>
    <Fact> Public Sub RenamedLabelsAreSavedToWritableFilesOnlyAndReloaded()
        Using h As New Host
            Dim mine As String = h.AddLib("zz.lml", Writable)
            Dim removable As String = h.AddLib("zw.lml", "Description {", "Kept", "Flashs", "Read_Write Removable", "}", "Flashs {", "K", "Lib\intro.swf", "}")
            Dim fixedFile As String = h.AddLib("zy.lml", "Description {", "Fixed", "Flashs", "Read_Only", "}", "Flashs {", "F", "Lib\intro.swf", "}")
            Dim fixedText As String = File.ReadAllText(fixedFile)
            h.Open()
            h.WithLibrary(Sub(f)
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Fixed"
                              ' The rename in the read-only category is tried all the same; the
                              ' comparison of fixedText below shows that nothing was written.
                              Rename(f, 0, "Renamed")
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Mine"
                              Rename(f, 0, "Two")
                              Host.Click(f, "butCancel")
                          End Sub)
            Dim lines As String() = File.ReadAllLines(mine)
            Assert.Equal({"Description {", "Mine", "Flashs", "Read_Write"}, lines.Take(4))
            ' The saved file has one more line than Writable, at index 4 after the access line;
            ' that line is not checked, and from index 5 on everything must match Writable with
            ' One changed to Two.
            Assert.Equal({"}", "", "Flashs {", "Two", "Lib\intro.swf", "", "NULL", "Lib\intro.swf", "", "}"}, lines.Skip(5))
            Assert.Equal(fixedText, File.ReadAllText(fixedFile))
            Assert.Equal("Read_Write Removable", File.ReadAllLines(removable)(3))

            ' Reopening the dialog must read the saved label back: Two, then the NULL item's empty
            ' label.
            Assert.Equal({"Two", ""}, ItemsOf(h, "Mine"))
        End Using
    End Sub

    ''' <summary>
    ''' While the dialog is open, adding a library file must make it reload with the new category,
    ''' and the label just edited in Mine must survive that reload; deleting the file must reload it
    ''' again without the category.
    ''' </summary>
    <Fact> Public Sub AddingOrRemovingALibraryFileReloadsAndKeepsLabelEdits()
        Using h As New Host
            h.AddLib("zz.lml", Writable)
            h.Open()
            Dim seen As New List(Of String())
            h.WithLibrary(Sub(f)
                              Host.Find(Of ListBox)(f, "ListBoxCategories").SelectedItem = "Mine"
                              Rename(f, 0, "Two")
                              Dim added As String = h.AddLib("zx.lml", "Description {", "Added", "Flashs", "", "}", "Flashs {", "X", "Lib\intro.swf", "}")
                              ' The nested handlers match on the category list's content, so each
                              ' one waits for the expected reload instead of firing on the form as
                              ' it already was.
                              Host.WhenOpen(Of FormSelectFlash)(Function(g) Categories(g).Contains("Added"), Sub(g)
                                  seen.Add(Categories(g))
                                  Host.Find(Of ListBox)(g, "ListBoxCategories").SelectedItem = "Mine"
                                  seen.Add(Items(g))
                                  File.Delete(added)
                                  Host.WhenOpen(Of FormSelectFlash)(Function(k) Not Categories(k).Contains("Added"), Sub(k)
                                      seen.Add(Categories(k))
                                      Host.Click(k, "butCancel")
                                  End Sub)
                              End Sub)
                          End Sub)
            ' Sorted, because only the set of categories is fixed here, not its order.
            Assert.Equal({"Added", "Flash movies", "Mine"}, seen(0).OrderBy(Function(c) c))
            Assert.Equal({"Two", ""}, seen(1))
            Assert.Equal({"Flash movies", "Mine"}, seen(2).OrderBy(Function(c) c))
        End Using
    End Sub

    ''' <summary>
    ''' With the library folder moved away, the dialog must open with no categories at all, not even
    ''' Flash movies; Finally moves the folder back so that later tests still have their library.
    ''' </summary>
    <Fact> Public Sub AMissingLibraryFolderOpensAnEmptyDialog()
        Using h As New Host
            h.Open()
            Directory.Move(Host.LibFolder, Host.LibFolder & ".off")
            Dim listed As String() = Nothing
            Try
                h.WithLibrary(Sub(f)
                                  listed = Categories(f)
                                  Host.Click(f, "butCancel")
                              End Sub)
            Finally
                Directory.Move(Host.LibFolder & ".off", Host.LibFolder)
            End Try
            Assert.Equal(New String() {}, listed)
        End Using
    End Sub

    ''' <summary>
    ''' A fifth description line after the access word, Lib\thumb.png, is accepted, and a Flashs
    ''' block with no closing brace still yields both items, one of them pointing at a web address.
    ''' </summary>
    <Fact> Public Sub LoadFileAcceptsAThumbnailAndAMissingClosingBrace()
        Using h As New Host
            h.AddLib("zz.lml", "Description {", "Extra", "Flashs", "Removable", "Lib\thumb.png", "}", "Flashs {", "A", "Lib\a.swf", "", "B", "http://example.org/b.swf")
            h.Open()
            Assert.Equal({"A", "B"}, ItemsOf(h, "Extra"))
        End Using
    End Sub

    ''' <summary>
    ''' Each text is split at the bar into lines. A file with no description, with a folder other
    ''' than Flashs, with items outside a Flashs block, repeating the Flash movies category, or
    ''' empty must be ignored, so only Flash movies and Intro remain.
    ''' </summary>
    <Theory>
    <InlineData("Flashs {|A|Lib\a.swf|}")>
    <InlineData("Description {|Other|Images|}|Flashs {|A|Lib\a.swf|}")>
    <InlineData("Description {|Other|Flashs||}|A|Lib\a.swf")>
    <InlineData("Description {|Flash movies|Flashs||}|Flashs {|A|Lib\a.swf|}")>
    <InlineData("")>
    Public Sub LoadFileIgnoresFilesOutOfLayoutOrRepeatingACategory(ByVal text As String)
        Using h As New Host
            h.AddLib("zz.lml", text.Split("|"c))
            h.Open()
            Dim listed As String() = Nothing
            Dim items As String() = Nothing
            h.WithLibrary(Sub(f)
                              listed = Categories(f)
                              ' Qualified with the class name, because the local items hides the
                              ' shared Items function.
                              items = FormSelectFlashTests.Items(f)
                              Host.Click(f, "butCancel")
                          End Sub)
            Assert.Equal({"Flash movies"}, listed)
            Assert.Equal({"Intro"}, items)
        End Using
    End Sub
End Class
