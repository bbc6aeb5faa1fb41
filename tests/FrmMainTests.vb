''' <summary>
''' The main window's icons, its burn list and its menus.
''' </summary>
Public Class FrmMainTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder tree and main window are built for each test instance, so no entries, paths
    ''' or files carry over from one test to another.
    ''' </summary>
    Private ReadOnly tree As String = MakeTree()
    Private ReadOnly main As New FrmMain()

    Sub New()
        ' The window must be visible before any test runs, so that Answering counts it as already
        ' known and never hands it to an answer as a newly opened window.
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        ' The recursive delete also removes the recorder script and its .args file that Explored
        ' may have left inside the tree.
        Directory.Delete(tree, True)
    End Sub

    ''' <summary>
    ''' What Windows Explorer was asked to open by the action, through a recording explorer.exe put
    ''' first on PATH.
    ''' </summary>
    Private Function Explored(ByVal action As Action) As String
        Dim recorder As String = Path.Combine(tree, "explorer.exe")
        ' The recorder is a shell script that writes its first argument, followed by a newline, to
        ' a file beside itself, so it needs /bin/sh and the chmod on the next line.
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" > """ & recorder & ".args""" & vbLf)
        Process.Start("chmod", "+x " & recorder).WaitForExit()
        ' The tree is prepended with ':' as the separator, so a lookup of explorer.exe finds the
        ' recorder before any other copy; this change lasts for the rest of the process.
        Environment.SetEnvironmentVariable("PATH", tree & ":" & Environment.GetEnvironmentVariable("PATH"))
        action()
        ' The wait lasts until the trailing newline from printf is present, so that a partly
        ' written file is never read.
        WaitFor(Function() File.Exists(recorder & ".args") AndAlso File.ReadAllText(recorder & ".args").EndsWith(vbLf))
        Return File.ReadAllText(recorder & ".args").TrimEnd()
    End Function

    <Fact>
    Sub EachWindowOpensWithItsIcon()
        ' Each form's icon is compared by size with the "$this.Icon" resource stored for that
        ' form's type.
        For Each window As Form In {main, New FilePicker(), New frmVerify()}
            window.Show()
            Dim icon As System.Drawing.Icon = New System.ComponentModel.ComponentResourceManager(window.GetType()).GetObject("$this.Icon")
            Assert.Equal(icon.Size, window.Icon.Size)
            window.Close()
        Next
    End Sub

    <Fact>
    Sub AddAppendsWhatThePickerSelected()
        ' The picker's list gets tree\OK on the OK pass and tree\Cancel on the Cancel pass; only
        ' the first may reach the main list.
        For Each answer As String In {"OK", "Cancel"}
            Answering(Sub() main.cmdAdd.PerformClick(),
                      Sub(window)
                          CType(window, FilePicker).ListView1.Items.Add(tree & "\" & answer)
                          Reply(window, answer)
                      End Sub)
        Next
        Assert.Equal({tree & "\OK"}, Texts(main.ListView1))
    End Sub

    <Fact>
    Sub BrowseFilesAppendsTheChosenFiles()
        main.OpenFileDialog1.InitialDirectory = tree
        Answering(Sub() main.AddFilesToolStripMenuItem.PerformClick(),
                  Sub(window)
                      ' The dialog's editable combo box is its file-name box, and two quoted names
                      ' select both files inside InitialDirectory.
                      Find(Of ComboBox)(window, Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = """a.wav"" ""b.txt"""
                      Reply(window, "Open")
                  End Sub)
        Assert.Equal({Path.Combine(tree, "a.wav"), Path.Combine(tree, "b.txt")}, Texts(main.ListView1))
    End Sub

    <Fact>
    Sub BrowseFolderAppendsTheChosenFolder()
        Answering(Sub() main.BrowseFolderToAddToolStripMenuItem.PerformClick(), Sub(window) ChooseFolder(window, tree))
        ' A chosen folder is listed with the "FOLDER:" prefix in front of its path.
        Assert.Equal({"FOLDER:" & tree}, Texts(main.ListView1))
    End Sub

    <Fact>
    Sub DroppingAppendsFilesAndFolders()
        Dim dropped As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(tree, "a.wav"), Path.Combine(tree, "music")})
        ' The same event arguments are reused for the drop, so the Effect that DragEnter sets is
        ' still on them when OnDragDrop runs.
        Dim drag As New DragEventArgs(dropped, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(main.ListView1, "OnDragEnter", drag)
        Assert.Equal(DragDropEffects.Copy, drag.Effect)
        Raise(main.ListView1, "OnDragDrop", drag)
        ' The file a.wav stays a plain path, while the music directory gains the "FOLDER:" prefix.
        Assert.Equal({Path.Combine(tree, "a.wav"), "FOLDER:" & Path.Combine(tree, "music")}, Texts(main.ListView1))
    End Sub

    <Fact>
    Sub RemoveTakesOutTheSelectedEntries()
        main.ListView1.Items.AddRange({New ListViewItem("a"), New ListViewItem("b"), New ListViewItem("c")})
        main.ListView1.Items(0).Selected = True
        main.ListView1.Items(2).Selected = True
        main.cmdRemove.PerformClick()
        ' Items 0 and 2 are selected, which leaves only "b".
        Assert.Equal({"b"}, Texts(main.ListView1))
    End Sub

    <Fact>
    Sub NewEmptiesTheListAndTheProgressBar()
        main.ListView1.Items.Add("a")
        main.pgbCD.Value = 50
        main.NewToolStripMenuItem.PerformClick()
        Assert.Empty(Texts(main.ListView1))
        Assert.Equal(0, main.pgbCD.Value)
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        main.ExitToolStripMenuItem.PerformClick()
        ' A form opened with Show is disposed when it closes, and the later Dispose call on it is
        ' harmless.
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Sub OpenFileLocationShowsTheSelectedEntryInExplorer()
        ' With nothing selected, a message box is expected instead of a call to Explorer.
        Assert.Equal("Select an entry of the list first", Said(Sub() main.cmdOpen.PerformClick()))

        main.ListView1.Items.Add("FOLDER:" & tree & "\music").Selected = True
        ' Explorer receives "/select," followed by the path without its "FOLDER:" prefix.
        Assert.Equal("/select," & tree & "\music", Explored(Sub() main.cmdOpen.PerformClick()))
    End Sub

    <Fact>
    Sub ShowProgramFolderOpensItInExplorer()
        Assert.Equal(Application.StartupPath, Explored(Sub() main.ShowProgramFolderToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Sub SettingsChoosesTheAudioDirectory()
        Answering(Sub() main.SettingsToolStripMenuItem.PerformClick(), Sub(browser) ChooseFolder(browser, tree))
        Assert.Equal(tree, main.FolderBrowserDialog2.SelectedPath)
    End Sub

    <Fact>
    Sub OpenInExplorerShowsTheAudioDirectoryOnceChosen()
        Assert.Equal("Choose the audio directory in Edit > Settings first", Said(Sub() main.OpenInWindowsExplorerToolStripMenuItem.PerformClick()))

        main.FolderBrowserDialog2.SelectedPath = tree
        Assert.Equal(tree, Explored(Sub() main.OpenInWindowsExplorerToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Sub CleanAudioDirectoryDeletesItsFilesWhenConfirmed()
        Assert.Equal("Choose the audio directory in Edit > Settings first", Said(Sub() main.CleanAudioDirectoryToolStripMenuItem.PerformClick()))

        main.FolderBrowserDialog2.SelectedPath = tree
        Answering(Sub() main.CleanAudioDirectoryToolStripMenuItem.PerformClick(), Sub(box) Reply(box, "No"))
        ' After "No", all four files from MakeTree remain: a.wav, b.txt, music\c.wav and
        ' music\sub\d.wav.
        Assert.Equal(4, Directory.GetFiles(tree, "*", SearchOption.AllDirectories).Length)
        Answering(Sub() main.CleanAudioDirectoryToolStripMenuItem.PerformClick(), Sub(box) Reply(box, "Yes"))
        ' After "Yes", files in subfolders are gone too, though the folders themselves may remain.
        Assert.Empty(Directory.GetFiles(tree, "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub AboutGivesTheProgramsNameAndVersion()
        Assert.Equal("Dalrevex WaveBurner 1.0.0", Said(Sub() main.AboutToolStripMenuItem.PerformClick()))
    End Sub
End Class
