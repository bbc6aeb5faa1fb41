' The main window of a CD burner: it gathers files and folders into ListView1, burns them, and can
' erase or read the disc. Folders are kept as "FOLDER:" entries and are expanded only at burn
' time. CreateCD reads each file's CRC into originalFileTable, stages the files on discMaster, and
' starts RecordDisc on a pool thread through the burnCD delegate. The burn's completion callback,
' its Progress events and the erase's callback all run off the window's thread, so they reach
' controls through Invoke. When verify is asked for, frmVerify opens on the window's thread and
' shares the table and discMaster. FolderBrowserDialog2 keeps the audio directory that Read CD,
' open and clean all use.
Imports System.IO
Imports vbAccelerator.Components.ImapiWrapper
Partial Class FrmMain
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents chkEject As System.Windows.Forms.CheckBox

    Private WithEvents discMaster As New DiscMaster()
    ''' <summary>
    ''' Calling BeginInvoke on this delegate runs RecordDisc on a pool thread; EndInvoke then
    ''' rethrows anything that call threw.
    ''' </summary>
    Private burnCD As CreateCDDelegate = AddressOf discMaster.RecordDisc
    ''' <summary>
    ''' Bound once, when the form is built, to the recorder that ActiveDiscRecorder returns at that
    ''' moment.
    ''' </summary>
    Private eraseCD As EraseCDDelegate = AddressOf discMaster.DiscRecorders.ActiveDiscRecorder.EraseDisc
    ''' <summary>
    ''' Column i holds one file of the last burn: row 0 is its CRC as frmVerify compares it, row 1
    ''' its path.
    ''' </summary>
    Private originalFileTable(,) As String

    Shared Sub Main()
        Application.Run(New FrmMain())
    End Sub

    Private Sub cmdBurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBurn.Click, CreateCDToolStripMenuItem.Click
        ' True makes BurnComplete open frmVerify once the burn ends.
        CreateCD(True)
    End Sub

    Private Sub CreateCDDirectlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateCDDirectlyToolStripMenuItem.Click
        CreateCD(False)
    End Sub

    ''' <summary>
    ''' Takes each file of the list with its CRC into originalFileTable, stages it on the disc at its
    ''' path less the drive root, as frmVerify finds it, and starts the burn; frmVerify opens when
    ''' it ends if verify is set.
    ''' </summary>
    Private Sub CreateCD(ByVal verify As Boolean)
        If ListView1.Items.Count = 0 Then
            MsgBox("Add files to the list first")
            Exit Sub
        End If
        Try
            Dim files As New List(Of String)
            For Each item As ListViewItem In ListView1.Items
                ' "FOLDER:" is seven characters long, so Substring(7) is the folder's path; every
                ' file under it at any depth is taken now, and an empty folder adds nothing.
                If item.Text.StartsWith("FOLDER:") Then
                    files.AddRange(Directory.GetFiles(item.Text.Substring(7), "*", SearchOption.AllDirectories))
                Else
                    files.Add(item.Text)
                End If
            Next
            Dim crc As New CRC32()
            ' Two rows and one column per file; with no files the upper bound is -1, which makes
            ' an empty table that verifies to nothing.
            ReDim originalFileTable(1, files.Count - 1)
            For i As Integer = 0 To files.Count - 1
                ' A file that can't be opened, such as a missing one, throws into the Catch and
                ' shows its message before anything is staged.
                Using crcFile As New FileStream(files(i), FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
                    ' X8 prints the Integer's 32 bits as eight uppercase hex digits, so -873187034
                    ' becomes "CBF43926".
                    originalFileTable(0, i) = String.Format("{0:X8}", crc.GetCrc32(crcFile))
                End Using
                originalFileTable(1, i) = files(i)
            Next
            ' Staged only once every file is read, so that a failed read stages nothing.
            For Each burnFile As String In files
                ' Right with Length - 3 drops the first three characters, the drive root:
                ' "C:\music\a.wav" is staged as "music\a.wav".
                discMaster.AddFile(Strings.Right(burnFile, burnFile.Length - 3), burnFile)
            Next
            ' The arguments are simulate False, eject as checked, and overwrite True, so a second
            ' burn of the same files replaces them; verify travels as the state that BurnComplete
            ' reads back through AsyncState.
            burnCD.BeginInvoke(False, chkEject.Checked, True, AddressOf BurnComplete, verify)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the burn's pool thread, not on the window's.
    ''' </summary>
    Private Sub BurnComplete(ByVal result As IAsyncResult)
        Try
            ' Rethrows any failure of RecordDisc here, where the Catch reports it through Say.
            burnCD.EndInvoke(result)
            ' Invoke creates frmVerify on the window's thread, which owns it.
            If result.AsyncState Then Invoke(New MethodInvoker(AddressOf ShowVerify))
        Catch ex As Exception
            Say(ex.Message)
        End Try
    End Sub

    Private Sub ShowVerify()
        Dim verify As New frmVerify()
        ' The verify window gets this same table and disc, so the CRCs it checks are the ones
        ' taken before the burn.
        verify.originalFileTable = originalFileTable
        verify.discMaster = discMaster
        verify.showOriginalFilesCRC()
        verify.Show()
    End Sub

    ''' <summary>
    ''' Raised on the burn thread after each file is written; Maximum is set before Value so that
    ''' Value stays within range.
    ''' </summary>
    Private Sub discMaster_Progress(ByVal filesDone As Integer, ByVal filesTotal As Integer) Handles discMaster.Progress
        Invoke(New MethodInvoker(Sub()
                                     pgbCD.Maximum = filesTotal
                                     pgbCD.Value = filesDone
                                 End Sub))
    End Sub

    Private Sub EraseCDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseCDToolStripMenuItem.Click
        Dim answer As MsgBoxResult = MsgBox("Full erase? No makes a quick one.", MsgBoxStyle.YesNoCancel)
        ' Yes asks for a full erase, No for a quick one, and Cancel starts nothing.
        If answer <> MsgBoxResult.Cancel Then eraseCD.BeginInvoke(answer = MsgBoxResult.Yes, AddressOf EraseComplete, Nothing)
    End Sub

    Private Sub EraseComplete(ByVal result As IAsyncResult)
        Try
            eraseCD.EndInvoke(result)
            Say("The disc is erased")
        Catch ex As Exception
            Say(ex.Message)
        End Try
    End Sub

    ' Shows a message box on the window's own thread, for the burn's and the erase's threads.
    Private Sub Say(ByVal text As String)
        ' Invoke waits until the message box closes on the window's thread.
        Invoke(New MethodInvoker(Sub() MsgBox(text)))
    End Sub

    ''' <summary>
    ''' Copies every file of the disc into the chosen folder, keeping its subfolders.
    ''' </summary>
    Private Sub cmdReadCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCD.Click
        If FolderBrowserDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim disc As String = discMaster.DiscRecorders.ActiveDiscRecorder.DriveLetter
        Dim discFiles As String() = Directory.GetFiles(disc, "*", SearchOption.AllDirectories)
        For Each discFile As String In discFiles
            ' DriveLetter ends with a separator, so cutting its length leaves the relative path:
            ' "<disc>\music\a.wav" gives "music\a.wav" under the chosen folder.
            Dim copy As String = Path.Combine(FolderBrowserDialog2.SelectedPath, discFile.Substring(disc.Length))
            ' Recreates the disc's subfolders; this also makes the chosen folder when it doesn't
            ' exist yet.
            Directory.CreateDirectory(Path.GetDirectoryName(copy))
            File.Copy(discFile, copy, True)
        Next
        MsgBox(discFiles.Length & " files copied to " & FolderBrowserDialog2.SelectedPath)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim picker As New FilePicker()
        If picker.ShowDialog() = DialogResult.OK Then
            For Each item As ListViewItem In picker.ListView1.Items
                ' Only the text is copied, so "FOLDER:" entries from the picker stay folder
                ' markers.
                ListView1.Items.Add(item.Text)
            Next
        End If
    End Sub

    Private Sub AddFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFilesToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each fileName As String In OpenFileDialog1.FileNames
                ListView1.Items.Add(fileName)
            Next
        End If
    End Sub

    Private Sub BrowseFolderToAddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFolderToAddToolStripMenuItem.Click
        Dim browser As New FolderBrowserDialog()
        If browser.ShowDialog() = DialogResult.OK Then ListView1.Items.Add("FOLDER:" & browser.SelectedPath)
    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragEnter
        ' If the effect is left at None, anything other than dropped files is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragDrop
        For Each dropped As String In e.Data.GetData(DataFormats.FileDrop)
            ' Directories are stored as markers, so their contents are read when the burn starts.
            If Directory.Exists(dropped) Then ListView1.Items.Add("FOLDER:" & dropped) Else ListView1.Items.Add(dropped)
        Next
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        ' Goes backwards because each Remove shrinks SelectedItems.
        For i As Integer = ListView1.SelectedItems.Count - 1 To 0 Step -1
            ListView1.SelectedItems(i).Remove()
        Next
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ListView1.Items.Clear()
        pgbCD.Value = 0
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Select an entry of the list first")
        Else
            ' Strips the folder marker; "/select," opens the parent folder with the entry
            ' highlighted.
            Process.Start("explorer.exe", "/select,""" & ListView1.SelectedItems(0).Text.Replace("FOLDER:", "") & """")
        End If
    End Sub

    Private Sub ShowProgramFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowProgramFolderToolStripMenuItem.Click
        Process.Start("explorer.exe", """" & Application.StartupPath & """")
    End Sub

    ''' <summary>
    ''' FolderBrowserDialog2's folder is the audio directory, the one that Read CD fills.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        FolderBrowserDialog2.ShowDialog()
    End Sub

    Private Sub OpenInWindowsExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInWindowsExplorerToolStripMenuItem.Click
        ' An empty path means no audio directory has been chosen yet.
        If FolderBrowserDialog2.SelectedPath = "" Then
            MsgBox("Choose the audio directory in Edit > Settings first")
        Else
            Process.Start("explorer.exe", """" & FolderBrowserDialog2.SelectedPath & """")
        End If
    End Sub

    Private Sub CleanAudioDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanAudioDirectoryToolStripMenuItem.Click
        If FolderBrowserDialog2.SelectedPath = "" Then
            MsgBox("Choose the audio directory in Edit > Settings first")
        ElseIf MsgBox("Delete the files in " & FolderBrowserDialog2.SelectedPath & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes files at every depth but leaves the subfolders in place.
            For Each audioFile As String In Directory.GetFiles(FolderBrowserDialog2.SelectedPath, "*", SearchOption.AllDirectories)
                File.Delete(audioFile)
            Next
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(Text & " " & Application.ProductVersion)
    End Sub
End Class
