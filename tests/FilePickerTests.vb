' Tests of FilePicker's drive list, folder tree folvwr, file list filvwr, filter and selection
' list ListView1, on a tree that each test makes and Dispose deletes. They run where the system
' has no drive letters: DriveInfo's root "/" appears as drive "C", and FolderViewer writes the
' root "C:\" as "/.". Protected handlers are raised by name to act like clicks, validation and
' column clicks.
Imports VbPowerPack
''' <summary>
''' The file picker's jobs, on a folder tree that each test makes.
''' </summary>
Public Class FilePickerTests
    Implements IDisposable

    Private ReadOnly picker As New FilePicker()
    Private ReadOnly tree As String = MakeTree()

    Sub New()
        picker.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        picker.Dispose()
        Directory.Delete(tree, True)
    End Sub

    Private Sub SelectListed(ByVal ParamArray names As String())
        For Each item As ListViewItem In picker.filvwr.Items
            ' Sets Selected on every item, so any item whose text isn't named becomes unselected.
            item.Selected = names.Contains(item.Text)
        Next
    End Sub

    <Fact>
    Sub OpensOnTheDriveRootWithItsFilesListedAndEnterable()
        ' FileSystemObject turns the root "/" into drive "C", which the combo lists as "C:".
        Assert.Contains("C:", picker.cboDrive.Items.Cast(Of String)())
        Assert.Equal("/.", picker.folvwr.CurrentFolder)
        ' "/." lists the same entries as "/"; both sides are sorted because the view's order need
        ' not match the file system's.
        Assert.Equal(Directory.GetFileSystemEntries("/").Select(Function(entry) Path.GetFileName(entry)).OrderBy(Function(name) name), Texts(picker.filvwr).OrderBy(Function(name) name))
        SelectListed("tmp")
        ' FileViewer raises ItemDoubleClicked only while an item is selected, so tmp is selected
        ' first.
        Raise(picker.filvwr, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("tmp", Path.GetFileName(picker.folvwr.CurrentFolder))
    End Sub

    <Fact>
    Sub SelectingAFolderListsIt()
        picker.folvwr.RootPath = tree
        Assert.Equal({"a.wav", "b.txt", "music"}, Texts(picker.filvwr))
        ' Nodes(0) is the tree's root node, and its only subfolder, music, is its first child.
        Dim music As TreeNode = picker.folvwr.Nodes(0).Nodes(0)
        picker.folvwr.SelectedNode = music
        Assert.Equal({"c.wav", "sub"}, Texts(picker.filvwr))

        ' The node for sub was built before the folder was deleted, so selecting it now fails to
        ' list.
        Directory.Delete(Path.Combine(tree, "music", "sub"), True)
        picker.folvwr.SelectedNode = music.Nodes(0)
        Assert.Contains("sub", picker.StatusBar1.Text)
        ' The Path setter throws before it stores the new folder, so filvwr keeps showing music.
        Assert.Equal(music.Tag, picker.filvwr.Path)
        Assert.Equal({"c.wav"}, Texts(picker.filvwr))
    End Sub

    <Fact>
    Sub TheFilterAppliesItsPatternOrShowsWhyNot()
        picker.folvwr.RootPath = tree
        picker.txtFilter.Text = "*.wav"
        ' Raising OnValidated applies the filter, as leaving the box would.
        Raise(picker.txtFilter, "OnValidated", EventArgs.Empty)
        ' The pattern filters only files; every subfolder is still listed.
        Assert.Equal({"a.wav", "music"}, Texts(picker.filvwr))

        ' A pattern that GetFiles rejects; the Pattern setter throws before it stores the value,
        ' so the old pattern and its listing remain.
        picker.txtFilter.Text = "/x"
        Raise(picker.txtFilter, "OnValidated", EventArgs.Empty)
        Assert.NotEqual("", picker.StatusBar1.Text)
        Assert.Equal("*.wav", picker.filvwr.Pattern)
        Assert.Equal({"a.wav", "music"}, Texts(picker.filvwr))
    End Sub

    <Fact>
    Sub ChoosingADriveRootsTheTreeThere()
        picker.folvwr.RootPath = tree
        ' Q: is added to the list even though no such drive exists.
        picker.cboDrive.Items.Add("Q:")
        picker.cboDrive.SelectedItem = "Q:"
        Assert.Equal("no media in drive Q:", picker.StatusBar1.Text)
        ' The RootPath setter throws while reading the folder, before it touches root or the
        ' nodes, so the tree stays on the earlier folder.
        Assert.Equal(tree, picker.folvwr.RootPath)

        picker.cboDrive.SelectedItem = "C:"
        Assert.Equal("", picker.StatusBar1.Text)
        ' C:'s root comes back as the tree's "/." form.
        Assert.Equal("/.", picker.folvwr.RootPath)
    End Sub

    <Fact>
    Sub DoubleClickingEntersAFolderOrAddsFiles()
        picker.folvwr.RootPath = tree
        SelectListed("music")
        Raise(picker.filvwr, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(Path.Combine(tree, "music"), picker.folvwr.CurrentFolder)

        SelectListed("c.wav")
        ' The first double-click adds c.wav; the second adds c.wav again, so duplicates are kept,
        ' and adds sub as a "FOLDER:" entry.
        Raise(picker.filvwr, "OnDoubleClick", EventArgs.Empty)
        SelectListed("c.wav", "sub")
        Raise(picker.filvwr, "OnDoubleClick", EventArgs.Empty)
        Dim music As String = Path.Combine(tree, "music") & "\"
        Assert.Equal({music & "c.wav", music & "c.wav", "FOLDER:" & music & "sub"}, Texts(picker.ListView1))
    End Sub

    <Fact>
    Sub UpGoesToTheParentFolderButNotAboveTheRoot()
        picker.folvwr.RootPath = tree
        ' Up at the tree's root leaves the folder where it is.
        picker.btnUpADir.PerformClick()
        Assert.Equal(tree, picker.folvwr.CurrentFolder)

        picker.folvwr.SelectedNode = picker.folvwr.Nodes(0).Nodes(0)
        ' From music, Up returns to the tree and lists it again.
        picker.btnUpADir.PerformClick()
        Assert.Equal(tree, picker.folvwr.CurrentFolder)
        Assert.Equal({"a.wav", "b.txt", "music"}, Texts(picker.filvwr))
    End Sub

    <Fact>
    Sub AddAndRemoveChangeTheSelectionList()
        picker.folvwr.RootPath = tree
        SelectListed("a.wav", "music")
        picker.btnAdd.PerformClick()
        Assert.Equal({tree & "\a.wav", "FOLDER:" & tree & "\music"}, Texts(picker.ListView1))

        picker.ListView1.Items(0).Selected = True
        picker.btnRemove.PerformClick()
        picker.ListView1.Items(0).Selected = True
        ' Double-clicking in the selection list removes the entry as Remove does.
        Raise(picker.ListView1, "OnDoubleClick", EventArgs.Empty)
        Assert.Empty(picker.ListView1.Items)
    End Sub

    <Fact>
    Sub ColumnHeadersSortByNameTypeModifiedAndSize()
        picker.folvwr.RootPath = tree
        File.SetLastWriteTime(Path.Combine(tree, "a.wav"), #1/1/2020#)
        File.SetLastWriteTime(Path.Combine(tree, "b.txt"), #1/1/2010#)
        Directory.SetLastWriteTime(Path.Combine(tree, "music"), #1/1/2015#)
        ' Listing the folder again takes in the new times, because each item keeps the
        ' FileSystemInfo read when it was listed.
        picker.filvwr.Path = tree
        ' expected(c) is the order for column c. Column 1 sorts "File Folder" < "TXT File" < "WAV
        ' File", column 2 sorts 2010 < 2015 < 2020, and column 3 puts the folder first, because it
        ' counts as size -1, then a.wav, the smaller file.
        Dim expected As String()() = {New String() {"a.wav", "b.txt", "music"}, New String() {"music", "b.txt", "a.wav"},
                                      New String() {"b.txt", "music", "a.wav"}, New String() {"music", "a.wav", "b.txt"}}
        ' Clicks go from Size down to Name, so every click picks a different column than the one
        ' before.
        For column As Integer = 3 To 0 Step -1
            Raise(picker.filvwr, "OnColumnClick", New ColumnClickEventArgs(column))
            Assert.Equal(expected(column), Texts(picker.filvwr))
        Next
    End Sub

    <Fact>
    Sub ViewButtonsSwitchTheView()
        picker.RadioButton4.PerformClick()
        Assert.Equal(View.List, picker.filvwr.View)
        picker.RadioButton1.PerformClick()
        Assert.Equal(View.LargeIcon, picker.filvwr.View)
        picker.RadioButton2.PerformClick()
        Assert.Equal(View.SmallIcon, picker.filvwr.View)
        picker.RadioButton3.PerformClick()
        Assert.Equal(View.Details, picker.filvwr.View)
    End Sub

    <Fact>
    Sub OkAndCancelCloseTheDialogWithThatResult()
        For Each answer As String In {"OK", "Cancel"}
            Dim result As DialogResult
            Using dialog As New FilePicker()
                ' ShowDialog blocks until the dialog closes, so the reply is sent while it is
                ' open; the result's enum name must equal the button that was pressed.
                Answering(Sub() result = dialog.ShowDialog(), Sub(window) Reply(window, answer))
            End Using
            Assert.Equal(answer, result.ToString())
        Next
    End Sub
End Class
