' A dialog that lists Flash files, grouped by category, from the .lml files in the program's Lib
' folder, and hands the chosen one back in FlashSelect after the kernel helper has copied it. On
' first activation the dialog sets apppath, and LoadLibFiles rebuilds Categories from disk.
' UpdateListCategories fills the list box, and choosing a category fills the ListView through
' UpdateListView. Renamed items change the shared LibFlash objects, and SaveLibFiles writes these
' back to the writable files when the dialog closes. Timer1 watches the number of .lml files and
' reloads when it changes. The window size and the chosen category are kept in kernel application
' data.
Imports System.Windows.Forms
Imports System.IO
Imports System.Text
Imports LMWebCreatorCommon.PathUtilities

Public Class FormSelectFlash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OnActivated runs on every activation; this flag limits the file loading to the first one.
    ''' </summary>
    Private m_blnInitDone As Boolean = False
    ''' <summary>
    ''' Holds the UBound of the last Lib\*.lml listing, which is the file count minus one, or -1
    ''' when there are no files or the folder can't be read.
    ''' </summary>
    Private NbLML As Integer
    Private m_kernel As LMHypKernelWrp11.CLMKernel

    Public Sub New(ByVal kern As LMHypKernelWrp11.CLMKernel)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        '------- Init
        m_kernel = kern

        LoadWindowState()

        '------ Initialisation des textes
        LMWebCreatorKernelRes11.VBHelpers.LMInitControls(Me.Controls, m_kernel)
    End Sub

#Region " Properties "
    ''' <summary>
    ''' A one-based Collection keyed by category name. Its order matches the list box, so item N of
    ''' the list box is Categories(N + 1).
    ''' </summary>
    Public Categories As Collection

    Public Class LibFlash
        Public Description As String
        Public Filename As String
    End Class

    ''' <summary>
    ''' One .lml file. ListObjects holds its LibFlash items in file order.
    ''' </summary>
    Public Class Categorie
        Public name As String
        Public read_only As Boolean
        Public removable As Boolean
        Public LibFilename As String
        Public Filename As String
        Public Thumbnail As String
        Public ListObjects As Collection = New Collection
    End Class

    ' selection d'un objet de la liste Flash
    Public FlashSelect As LibFlash
#End Region 'Properties

    ''' <summary>
    ''' The program folder with a trailing backslash. It stays empty until the first activation, and
    ''' Timer1_Tick waits for it.
    ''' </summary>
    Private apppath As String

#Region " Load / Save Fichiers "
    Private m_ResMan As New Resources.ResourceManager("LMFlash.strings", Me.GetType.Assembly)
    Private m_loadingReg As Boolean = False

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        If (m_blnInitDone) Then
            Exit Sub
        End If

        Dim app As New System.IO.FileInfo(Application.ExecutablePath)
        ' For an executable in folder X this gives "X\", so "Lib\" can be appended directly.
        apppath = app.Directory.FullName & "\"

        LoadLibFiles()
        UpdateListCategories()

        m_blnInitDone = True

    End Sub

    Private Sub RefreshDlg()
        LoadLibFiles()
        UpdateListCategories()
        UpdateListView()
    End Sub

    ''' <summary>
    ''' Items are cleared and refilled, then the category name stored under LMLDescription is
    ''' reselected. If no item matches that name, SelectedIndex stays -1 and the first category is
    ''' chosen instead. The selection change is what fills the ListView.
    ''' </summary>
    Private Sub UpdateListCategories()
        Dim cat As Categorie
        ListBoxCategories.Items.Clear()
        ListBoxCategories.BeginUpdate()
        For Each cat In Me.Categories
            ListBoxCategories.Items.Add(cat.name)
        Next
        ListBoxCategories.EndUpdate()
        Dim sselected As String
        m_kernel.GetApplicationData("LMLDescription", sselected)
        ListBoxCategories.SelectedItem = sselected
        If ListBoxCategories.Items.Count > 0 And ListBoxCategories.SelectedIndex < 0 Then
            ListBoxCategories.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Each item's Tag is the LibFlash object itself, so later edits and the OK button work on the
    ''' data in Categories that SaveLibFiles writes.
    ''' </summary>
    Private Sub UpdateListView()
        Dim Item As ListViewItem
        Dim i As Integer
        Dim [Lib] As LibFlash
        ListView.Items.Clear()


        If Me.ListBoxCategories.SelectedIndex < 0 Then Exit Sub
        Dim cat As Categorie
        cat = CType(Me.Categories(Me.ListBoxCategories.SelectedIndex + 1), Categorie)
        ListView.BeginUpdate()
        For i = 1 To cat.ListObjects.Count
            [Lib] = CType(cat.ListObjects.Item(i), LibFlash)
            Item = ListView.Items.Add([Lib].Description)
            Item.Tag = [Lib]
            Item.ImageIndex = 0
        Next
        ListView.EndUpdate()
    End Sub

    ''' <summary>
    ''' The expected layout is "Description {", the category name, a line containing "Flashs", a
    ''' flags line, a thumbnail line or "}", any lines up to "Flashs {", then description and path
    ''' pairs, each followed by one separator line, until "}". For example, "Read_Write Removable"
    ''' as the flags line gives read_only False and removable True. Any other layout adds nothing.
    ''' </summary>
    Private Sub LoadFile(ByVal libfilename As String)
        Dim r As StreamReader = Nothing
        Dim libelt As LibFlash
        Dim s As String
        Try
            r = New StreamReader(libfilename, System.Text.Encoding.UTF8)
            s = r.ReadLine.Trim
            If s <> "Description {" Then
                r.Close()
                Exit Sub
            End If
            s = r.ReadLine.Trim
            Dim desc As String = s
            s = r.ReadLine.Trim
            If InStr(s, "Flashs") <= 0 Then
                r.Close()
                Exit Sub
            End If

            Dim read_only As Boolean
            Dim removable As Boolean
            read_only = True
            removable = False

            s = r.ReadLine.Trim
            If InStr(s, "Read_Write") Then
                read_only = False
            End If
            If InStr(s, "Removable") Then
                removable = True
            End If

            Dim thumbnail As String

            thumbnail = r.ReadLine.Trim
            ' A "}" here means the file gives no thumbnail. The placeholder "NULL" is still passed
            ' to FileToAbsolutePath.
            If thumbnail = "}" Then thumbnail = "NULL"
            thumbnail = FileToAbsolutePath(apppath, thumbnail)
            While Not r.EndOfStream
                s = r.ReadLine.Trim
                If s = "Flashs {" Then Exit While
            End While
            ' This also drops a file whose "Flashs {" line is its very last line.
            If r.EndOfStream Then
                r.Close()
                Exit Sub
            End If

            Dim cat As Categorie
            cat = New Categorie
            cat.name = desc
            cat.read_only = read_only
            cat.removable = removable
            cat.Filename = libfilename
            cat.Thumbnail = thumbnail
            cat.ListObjects = New Collection

            ' A second file with the same description makes the keyed Add throw. The outer Catch
            ' then skips that file.
            Me.Categories.Add(cat, desc)
            While Not r.EndOfStream
                libelt = New LibFlash
                s = r.ReadLine.Trim
                If s = "}" Then Exit While
                libelt.Description = s
                If libelt.Description = "NULL" Then libelt.Description = ""
                libelt.Filename = FileToAbsolutePath(apppath, r.ReadLine.Trim)
                cat.ListObjects.Add(libelt)
                ' This reads the separator line. At end of file ReadLine gives Nothing and Trim
                ' throws, which ends the list here.
                Try
                    s = r.ReadLine.Trim
                    If s = "}" Then Exit While
                Catch ex As Exception
                    Exit While
                End Try
            End While

        Catch ex As Exception
        End Try
        If Not r Is Nothing Then r.Close()

    End Sub

    ''' <summary>
    ''' Replaces Categories as a whole. default.lml is loaded first, so it heads the list.
    ''' </summary>
    Private Sub LoadLibFiles()
        Dim fic As String

        'd'abord on met default-lib.txt
        Me.Categories = New Collection

        LoadFile(apppath & "Lib\default.lml")

        Dim tabfiles() As String = New String() {}
        Try
            ' A missing Lib folder leaves tabfiles empty, and NbLML becomes -1.
            tabfiles = Directory.GetFiles(apppath & "Lib\", "*.lml")
            For Each fic In tabfiles
                If Not fic.ToLower.EndsWith("default.lml") Then
                    LoadFile(fic)
                End If
            Next
        Catch
        End Try

        Me.NbLML = UBound(tabfiles)

    End Sub

    ''' <summary>
    ''' Rewrites each writable category file whole, in the layout LoadFile reads, with item paths
    ''' made relative to the program folder. A file deleted since it was loaded is not written again.
    ''' </summary>
    Private Sub SaveLibFiles()
        ' Categories is Nothing if the dialog closed before its first activation.
        If (Categories Is Nothing) Then
            Exit Sub
        End If
        Dim i, u As Integer
        Dim temp As String
        Dim libelt As LibFlash
        Dim cat As Categorie
        For Each cat In Me.Categories
            If Not cat.read_only And File.Exists(cat.Filename) Then
                Dim w As StreamWriter = New StreamWriter(cat.Filename, False, System.Text.Encoding.UTF8)
                w.Write("Description {" & vbCrLf)
                w.Write(cat.name & vbCrLf)
                w.Write("Flashs" & vbCrLf)
                w.Write("Read_Write" & If(cat.removable, " Removable", "") & vbCrLf)
                ' The thumbnail is written exactly as held after loading, while item paths are
                ' made relative.
                w.Write(cat.Thumbnail & vbCrLf)
                w.Write("}" & vbCrLf & vbCrLf)
                w.Write("Flashs {" & vbCrLf)
                u = cat.ListObjects.Count
                For i = 1 To u
                    libelt = CType(cat.ListObjects.Item(i), LibFlash)
                    If libelt.Description = "" Then
                        w.Write("NULL" & vbCrLf)
                    Else
                        w.Write(libelt.Description & vbCrLf)
                    End If
                    temp = FileToRelatifPath(Me.apppath, libelt.Filename)
                    w.Write(temp & vbCrLf)
                    ' LoadFile reads this blank line as the separator and discards it.
                    w.Write(vbCrLf)
                Next
                w.Write("}" & vbCrLf)
                w.Close()
            End If
        Next
    End Sub

#End Region 'Load / Save Fichiers

#Region "Boutons"

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        SaveWindowState()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Dim copied As Boolean

        Dim itm As ListViewItem
        Dim [Lib] As LibFlash
        ' Ctrl+A can select several items, but only exactly one is accepted.
        If Me.ListView.SelectedIndices.Count <> 1 Then
            MsgBox(m_ResMan.GetString("RES_MUST_SINGLE_SEL"), MsgBoxStyle.Exclamation, m_ResMan.GetString("RES_ERROR"))
            Exit Sub
        End If
        SaveWindowState()
        itm = Me.ListView.SelectedItems(0)
        If Not itm Is Nothing Then
            [Lib] = CType(itm.Tag, LibFlash)

            Dim destfic As String
            Dim oHelpers As New LMWebCreatorKernelRes11.VBHelpers
            ' The code relies on the helper filling destfic with the copied file's path.
            copied = oHelpers.CopyFileSrcToDest(Me.Parent, Me.m_kernel, "Flashs", [Lib].Filename, destfic)
            ' When the copy fails the dialog stays open and FlashSelect is cleared.
            If copied = False Then
                FlashSelect = Nothing
                Exit Sub
            End If
            FlashSelect = New LibFlash
            FlashSelect.Filename = destfic
            FlashSelect.Description = [Lib].Description
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The timer is stopped first so no reload runs during the save. Label edits are saved whether
    ''' the dialog closed by OK or by Cancel.
    ''' </summary>
    Private Sub FormSelectFlash_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        Me.Timer1.Stop()
        SaveLibFiles()
    End Sub
#End Region 'Boutons

#Region "Action"

    Private Sub ListBoxCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ListBoxCategories.SelectedIndexChanged
        UpdateListView()
    End Sub

    Private Sub ListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged
        If Me.ListView.SelectedItems.Count = 0 Then Exit Sub

    End Sub

    Private Sub ListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView.DoubleClick
        butOK_Click(Nothing, Nothing)
    End Sub

    Private Sub ListView_AfterLabelEdit(ByVal sender As Object, ByVal e As LabelEditEventArgs) Handles ListView.AfterLabelEdit
        ' A cancelled edit gives a Nothing label, and the description is left unchanged.
        If e.Label Is Nothing Then Exit Sub
        Dim lib_elt As LibFlash
        lib_elt = CType(Me.ListView.Items.Item(e.Item).Tag, LibFlash)
        ' Mono's label editor keeps the line break of the Enter that ends the edit; a description is
        ' one line of the .lml file.
        lib_elt.Description = e.Label.Trim()
    End Sub

    Private Sub ListView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListView.KeyDown
        Select Case e.KeyCode
            Case Keys.A
                If e.Control Then
                    ' Select all files.
                    Dim n As ListViewItem
                    For Each n In Me.ListView.Items
                        n.Selected = True
                    Next
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Escape and Enter are taken here before any control sees them, so Enter always tries OK with
    ''' the current selection.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            butCancel_Click(Nothing, Nothing)
            Return (True)
        ElseIf keyData = Keys.Enter Then
            butOK_Click(Nothing, Nothing)
            Return (True)
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

#End Region 'Action

#Region "changement fenetre"

    Private Sub FormSelectFlash_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MyBase.SizeChanged
        SaveWindowState()
    End Sub

    ''' <summary>
    ''' Gives the dialog back the size stored by SaveWindowState.
    ''' </summary>
    Private Sub LoadWindowState()
        Dim swidth, sheight As String
        m_kernel.GetApplicationData("FormSelectFlashWidth", swidth)
        m_kernel.GetApplicationData("FormSelectFlashHeight", sheight)
        ' Both values must be present; otherwise the designer size stays.
        If swidth <> "" And sheight <> "" Then Me.Size = New Size(CInt(swidth), CInt(sheight))
    End Sub

    ''' <summary>
    ''' Stores the size and the selected category. SizeChanged calls it before m_kernel is set and
    ''' before any category is loaded, so the stored category is only replaced by a selected one.
    ''' </summary>
    Private Sub SaveWindowState()
        If m_kernel Is Nothing Then Exit Sub
        m_kernel.SetApplicationData("FormSelectFlashWidth", CStr(Me.Width))
        m_kernel.SetApplicationData("FormSelectFlashHeight", CStr(Me.Height))
        If ListBoxCategories.SelectedIndex >= 0 Then m_kernel.SetApplicationData("LMLDescription", ListBoxCategories.SelectedItem)
    End Sub

#End Region '"changement fenetre"

    ''' <summary>
    ''' Polls the Lib folder and compares only the file count. Swapping one file for another with a
    ''' different name keeps the count, so no reload happens.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim tabfiles() As String = New String() {}

        If m_kernel Is Nothing Then Exit Sub
        If Me.apppath = "" Then Exit Sub
        Try
            tabfiles = Directory.GetFiles(Me.apppath & "Lib\", "*.lml")
        Catch
        End Try
        If Me.NbLML = UBound(tabfiles) Then Exit Sub
        Me.NbLML = UBound(tabfiles)
        ' Saving first keeps label edits, because RefreshDlg rebuilds Categories from disk.
        SaveLibFiles()
        RefreshDlg()
    End Sub
End Class
