' Tests that drive FrmMain and frmVerify through their controls. Each test has its own tree from
' MakeTree and a disc folder beside it, named through IMAPI_DISC_FOLDER before the form and its
' DiscRecorder are built. Burns, erases and verifies run on other threads, so the tests wait on
' visible state before they assert. Dispose closes every open window and deletes both folders.
Imports vbAccelerator.Components.ImapiWrapper
''' <summary>
''' Burning, verifying, erasing and reading the disc, which the stand-in keeps in a folder of each
''' test's own.
''' </summary>
Public Class BurnTests
    Implements IDisposable

    Private ReadOnly tree As String = MakeTree()
    ''' <summary>
    ''' A sibling of the tree rather than a folder inside it, so a burn never copies the disc into
    ''' itself.
    ''' </summary>
    Private ReadOnly disc As String = tree & ".disc"
    Private ReadOnly main As FrmMain

    Sub New()
        ' Has to come before New FrmMain, because DiscRecorder reads the variable when the form's
        ' DiscMaster is created.
        Environment.SetEnvironmentVariable("IMAPI_DISC_FOLDER", disc)
        ' A control touched from another thread than its window's then throws, and ends the run.
        Control.CheckForIllegalCrossThreadCalls = True
        main = New FrmMain()
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Control.CheckForIllegalCrossThreadCalls = False
        ' ToArray takes a copy because disposing a form removes it from OpenForms during the loop.
        For Each window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            window.Dispose()
        Next
        Directory.Delete(tree, True)
        Directory.Delete(disc, True)
    End Sub

    ' Where the burn puts a file of the tree: its path less the first three characters.
    Private Function OnDisc(ByVal name As String) As String
        ' Follows CreateCD, which drops the first three characters of each path before staging it.
        Return Path.Combine(disc, tree.Substring(3), name)
    End Function

    Private Sub AddTree()
        main.ListView1.Items.Add(tree & "\a.wav")
        main.ListView1.Items.Add(tree & "\b.txt")
        ' Two files plus a folder whose contents, c.wav and sub\d.wav, bring the burn to four
        ' files.
        main.ListView1.Items.Add("FOLDER:" & tree & "\music")
    End Sub

    <Fact>
    Sub CreateCdBurnsTheListThenVerifiesIt()
        Assert.Equal("Add files to the list first", Said(Sub() main.cmdBurn.PerformClick()))

        AddTree()
        main.cmdBurn.PerformClick()
        ' The burn runs on a pool thread, so the test waits for the verify window instead of
        ' asserting right away.
        WaitFor(Function() Application.OpenForms.OfType(Of frmVerify)().Any())
        Dim verify As frmVerify = Application.OpenForms.OfType(Of frmVerify)().Single()
        Assert.Equal(4, main.pgbCD.Value)
        ' a.wav is first in the list; its CRC is the one the CRC32 class gives for "123456789".
        Assert.Equal("CBF43926", verify.ListView1.Items(0).Text)
        Assert.Equal(tree & "\a.wav", verify.ListView1.Items(0).SubItems(1).Text)
        Assert.Equal(4, verify.ListView1.Items.Count)
        Assert.Equal("dd", File.ReadAllText(OnDisc("music/sub/d.wav")))

        verify.btnVerify.PerformClick()
        WaitFor(Function() verify.lblPasses.Text = "4")
        Assert.Equal("0", verify.lblFails.Text)

        File.WriteAllText(OnDisc("b.txt"), "changed")
        ' Clearing the log leaves only the second run's lines to search.
        verify.TextBox1.Text = ""
        verify.btnVerify.PerformClick()
        WaitFor(Function() verify.lblFails.Text = "1")
        Assert.Contains("FAIL!!!", verify.TextBox1.Lines.Single(Function(line) line.Contains("b.txt")))

        ' A folder with no files burns an empty list, which verifies to nothing.
        main.ListView1.Items.Clear()
        main.ListView1.Items.Add("FOLDER:" & tree & "\music\sub")
        ' With d.wav gone, the folder holds no files, and the burn records an empty table.
        File.Delete(Path.Combine(tree, "music", "sub", "d.wav"))
        main.cmdBurn.PerformClick()
        ' The first verify window is still open, so the new one is the second.
        WaitFor(Function() Application.OpenForms.OfType(Of frmVerify)().Count = 2)
        verify = Application.OpenForms.OfType(Of frmVerify)().Last()
        verify.btnVerify.PerformClick()
        WaitFor(Function() verify.ProgressBar1.Maximum = 0)
        Answering(Sub() verify.btnClose.PerformClick())
        Assert.True(verify.IsDisposed)
    End Sub

    <Fact>
    Sub CreateCdDirectlyBurnsWithoutVerifyingOrSaysWhyNot()
        main.ListView1.Items.Add(tree & "\missing.wav")
        ' Opening the missing file fails inside CreateCD, whose message box names the file.
        Assert.Contains("missing.wav", Said(Sub() main.CreateCDDirectlyToolStripMenuItem.PerformClick()))

        main.ListView1.Items.Clear()
        AddTree()
        main.CreateCDDirectlyToolStripMenuItem.PerformClick()
        ' Without verify no window opens, so the progress bar reaching 4 marks the end of the
        ' burn.
        WaitFor(Function() main.pgbCD.Value = 4)
        ' Exactly four files: the failed attempt staged nothing, because staging comes only after
        ' every CRC is read.
        Assert.Equal(4, Directory.GetFiles(disc, "*", SearchOption.AllDirectories).Length)
        Assert.Empty(Application.OpenForms.OfType(Of frmVerify)())
    End Sub

    <Fact>
    Sub EraseEmptiesTheDiscUnlessCancelled()
        Directory.CreateDirectory(Path.Combine(disc, "music"))
        File.WriteAllText(Path.Combine(disc, "music", "a.wav"), "a")
        ' Cancel starts no erase, so the file is still there.
        Answering(Sub() main.EraseCDToolStripMenuItem.PerformClick(), Sub(box) Reply(box, "Cancel"))
        Assert.True(File.Exists(Path.Combine(disc, "music", "a.wav")))

        Assert.Equal("The disc is erased", Said(Sub() main.EraseCDToolStripMenuItem.PerformClick(), Sub(box) Reply(box, "Yes")))
        ' EraseDisc removes the subfolders as well as the files.
        Assert.Empty(Directory.GetFileSystemEntries(disc))
    End Sub

    <Fact>
    Sub ReadCdCopiesTheDiscIntoTheChosenFolder()
        Directory.CreateDirectory(Path.Combine(disc, "music"))
        File.WriteAllText(Path.Combine(disc, "music", "a.wav"), "a")
        File.WriteAllText(Path.Combine(disc, "b.txt"), "b")
        Dim images As String = Path.Combine(tree, "images")
        ' The chosen folder doesn't exist yet; Read CD creates it and reports the two files it
        ' copied.
        Assert.Equal("2 files copied to " & images, Said(Sub() main.cmdReadCD.PerformClick(), Sub(browser) ChooseFolder(browser, images)))
        Assert.Equal("a", File.ReadAllText(Path.Combine(images, "music", "a.wav")))
        Assert.Equal("b", File.ReadAllText(Path.Combine(images, "b.txt")))
    End Sub

    <Fact>
    Sub CancelStopsARunningVerifyAndOnlyThenCloseCloses()
        Dim big As String = Path.Combine(tree, "big.bin")
        For Each copy As String In {big, OnDisc("big.bin")}
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            Using stream As New FileStream(copy, FileMode.Create)
                ' Four billion bytes, on the tree and on the disc, keep the verify running while
                ' Close and Cancel are clicked.
                stream.SetLength(4000000000L)
            End Using
        Next
        Dim verify As New frmVerify()
        ' One column built by hand, with a CRC that the file need not match; the run is cancelled
        ' before any result.
        verify.originalFileTable = New String(,) {{"00000000"}, {big}}
        verify.discMaster = New DiscMaster()
        verify.Show()
        verify.btnVerify.PerformClick()

        ' Close is refused while a verify is running.
        Assert.Equal("Cancel verify first", Said(Sub() verify.btnClose.PerformClick()))
        Assert.Equal("verify cancelled", Said(Sub() verify.btnCancel.PerformClick()))
        ' A cancelled run counts neither a pass nor a fail.
        Assert.Equal("", verify.lblPasses.Text & verify.lblFails.Text)
        Answering(Sub() verify.btnClose.PerformClick())
        Assert.True(verify.IsDisposed)
    End Sub
End Class
