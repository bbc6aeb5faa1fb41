Imports System.IO
Imports System.Threading
Imports vbAccelerator.Components.ImapiWrapper
Imports System.Runtime.InteropServices.Marshal


Public Class frmVerify
    ''' <summary>
    ''' Column i holds one file: row 0 is its CRC as eight uppercase hex digits, row 1 is its full
    ''' original path.
    ''' </summary>
    Public originalFileTable(,) As String
    Public discMaster As vbAccelerator.Components.ImapiWrapper.DiscMaster

    Dim pwd As String = Application.StartupPath
    Dim isVerifying = False
    Dim t As New Thread(New ThreadStart(AddressOf VerifyFilesAfterBurn))

    Sub New()
        InitializeComponent()
    End Sub

    Sub showOriginalFilesCRC()
        Try
            'add a column: CRC
            ListView1.Columns.Add("CRC", -1, HorizontalAlignment.Left)
            'add a column: name
            ListView1.Columns.Add("Name", -1, HorizontalAlignment.Left)
            'So that the underlying OS treats ListView1 as a Details box.
            ListView1.View = View.Details

            Dim i As Integer
            ' Dimension 1 counts the files, so an empty table gives an upper bound of -1 and adds
            ' no rows.
            For i = 0 To originalFileTable.GetUpperBound(1)
                'Make a new item 
                Dim lvl As New ListViewItem(originalFileTable(0, i))
                '1st item is the CRC, the second is the file path
                lvl.SubItems.Add(originalFileTable(1, i))
                ListView1.Items.Add(lvl)
            Next

            'size by content
            ListView1.Columns(0).Width = -1
            ListView1.Columns(1).Width = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        If isVerifying Then Exit Sub
        ' A thread object can only be started once, so a used one is replaced before starting
        ' again.
        If t.ThreadState <> ThreadState.Unstarted Then t = New Thread(New ThreadStart(AddressOf VerifyFilesAfterBurn))
        isVerifying = True 'set the the currently-verifying flag
        t.Start()
    End Sub

    Private Sub VerifyFilesAfterBurn()


        Dim crc As New CRC32()
        Dim discCRC As Integer = 0, hashAsString As String
        Dim crcFile As FileStream = Nothing
        Dim fails As Integer, i As Integer
        Dim originalCRC As String, originalPath As String
        Dim passes As Integer
        ' Maximum is the last index, so the bar is full when the last file is checked; an empty
        ' table leaves it at 0. The controls are set on the window's own thread.
        Invoke(New MethodInvoker(Sub() ProgressBar1.Maximum = Math.Max(originalFileTable.GetUpperBound(1), 0)))
        For i = 0 To originalFileTable.GetUpperBound(1)
            Invoke(New MethodInvoker(Sub()
                                         ProgressBar1.Value = i
                                         ProgressBar1.Update()
                                     End Sub))
            originalPath = originalFileTable(1, i)
            originalCRC = originalFileTable(0, i)
            ' Files no longer present locally are skipped and counted as neither pass nor fail.
            If File.Exists(originalPath) Then
                ' Drops the 3-character drive root so the disc drive letter can go in front, e.g.
                ' "C:\music\a.wav" becomes "music\a.wav".
                Dim path As String = Strings.Right(originalPath, originalPath.Length - 3)

                Try
                    path = discMaster.DiscRecorders.ActiveDiscRecorder.DriveLetter & path
                    crcFile = New FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)

                    discCRC = crc.GetCrc32(crcFile)

                Catch ex As Exception
                    Invoke(New MethodInvoker(Sub() TextBox1.Text &= path & " Could not open:" & vbCrLf & ex.Message & vbCrLf))
                    ' A file that could not be read fails, and shows no earlier file's CRC.
                    discCRC = 0
                    originalCRC = Nothing
                Finally
                    If crcFile IsNot Nothing Then crcFile.Close()
                End Try

                'Format the CRC the same as in the original file list:
                hashAsString = String.Format("{0:X8}", discCRC)

                ' The comparison is case-sensitive, so this relies on the stored CRC also being
                ' uppercase X8, e.g. 255 as "000000FF".
                If hashAsString = originalCRC Then
                    Invoke(New MethodInvoker(Sub() TextBox1.Text &= path & "   " & hashAsString & "   OK" & vbCrLf))
                    passes = passes + 1
                Else
                    Invoke(New MethodInvoker(Sub() TextBox1.Text &= path & "   " & hashAsString & "   FAIL!!!" & vbCrLf))
                    fails = fails + 1
                End If
            End If
            Invoke(New MethodInvoker(Sub()
                                         lblPasses.Text = passes
                                         lblFails.Text = fails
                                         TextBox1.Update()
                                         lblFails.Update()
                                         lblPasses.Update()
                                     End Sub))

        Next
        isVerifying = False


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If isVerifying Then
            t.Abort()
            Thread.Sleep(1000) 'then wait a while for it to die
            ' An aborted thread cannot be restarted, so a fresh one is made for the next verify.
            t = New Thread(New ThreadStart(AddressOf VerifyFilesAfterBurn)) 'then reinitialize the thread variable so you can test it again
            isVerifying = False
            MsgBox("verify cancelled") 'tell the user that the verify process has been aborted
        End If

    End Sub

    ' The verify sets the controls through this window, so a verify still running ends with it.
    Private Sub frmVerify_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If isVerifying Then
            t.Abort()
            ' Its last updates wait on this window's messages, so they are let through meanwhile.
            Do Until t.Join(20)
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If isVerifying Then
            MsgBox("Cancel verify first")
        Else
            Me.Close()
        End If
    End Sub
End Class
