' A dialog for browsing drives and folders, picking files or folders, and collecting their full
' paths in ListView1 before the form closes with OK or Cancel. On load, the drive combo is filled
' from the Scripting FileSystemObject, and C: is preferred when it exists. Choosing a folder in
' the tree points the file viewer at it. The add and double-click handlers build each path from
' folvwr.CurrentFolder plus the item text, adding a backslash only when the folder has no trailing
' one. Several handlers catch exceptions and show the message in StatusBar1.
Imports Scripting
Imports System.IO
Public Class FilePicker
    ''' <summary>
    ''' Holds the file viewer's previous path, so a failed folder change can put it back.
    ''' </summary>
    Private filepath As String
    Private Sub FilePicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        folvwr.RootPath = "c:\"
        filvwr.MultiSelect = True
        filvwr.View = View.Details
        fillDriveCombo()
        ListView1.Columns.Add("File or Folder Name", -1, HorizontalAlignment.Left)

    End Sub

    Private Sub folvwr_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles folvwr.AfterSelect
        ' The current path is saved before the assignment. Picking a folder the viewer can't open
        ' then leaves it showing the previous folder, with the error in the status bar.
        filepath = filvwr.Path

        Try
            filvwr.Path = folvwr.CurrentFolder
            StatusBar1.Text = ""

        Catch ex As Exception
            StatusBar1.Text = ex.Message
            filvwr.Path = filepath


        End Try


    End Sub

    Private Sub txtFilter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.Validated
        ' The old pattern is kept so that a filter the viewer rejects is undone and the listing
        ' stays as it was.
        Dim pattern As String = filvwr.Pattern
        Try
            filvwr.Pattern = txtFilter.Text
            StatusBar1.Text = ""
        Catch ex As Exception
            StatusBar1.Text = ex.Message
            filvwr.Pattern = pattern


        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' On a form shown modally, setting DialogResult closes it and hands Cancel back to the
        ' caller.
        DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Adds every drive as its letter plus a colon, for example "D:". It selects the first entry
    ''' and then moves to "C:" if that entry is present. The last line roots the folder tree at the
    ''' selected drive.
    ''' </summary>
    Private Sub fillDriveCombo()
        Dim fso As Scripting.FileSystemObject = New Scripting.FileSystemObject
        Dim d As Scripting.Drive
        For Each d In fso.Drives
            cboDrive.Items.Add(d.DriveLetter & ":")
        Next
        If cboDrive.Items.Count > 0 Then
            ' Changing SelectedIndex raises cboDrive_SelectedIndexChanged, so the tree root is
            ' also set there.
            cboDrive.SelectedIndex = 0
            For drv As Integer = 0 To cboDrive.Items.Count - 1
                If cboDrive.Items(drv) = "C:" Then
                    cboDrive.SelectedIndex = drv
                End If
            Next

        Else
            StatusBar1.Text = "No drives found"
        End If
        folvwr.RootPath = cboDrive.SelectedItem & "\"
    End Sub
    Private Sub cboDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrive.SelectedIndexChanged
        Try
            folvwr.RootPath = cboDrive.SelectedItem & "\"
            StatusBar1.Text = ""
        Catch ex As Exception
            ' The exception message isn't shown here. Every failure to set the root is reported as
            ' an empty drive.
            StatusBar1.Text = "no media in drive " & cboDrive.SelectedItem


        End Try
    End Sub

    ''' <summary>
    ''' With exactly one item selected, a folder is opened in the tree and a file is added to the
    ''' list. With several selected, every file is added, and every folder is added with the
    ''' "FOLDER:" prefix.
    ''' </summary>
    Private Sub filvwr_ItemDoubleClicked(ByVal sender As Object, ByVal fvea As VbPowerPack.FileViewerEventArgs) Handles filvwr.ItemDoubleClicked
        Dim i As Integer
        Dim sel As System.Windows.Forms.ListView.SelectedListViewItemCollection
        sel = filvwr.SelectedItems
        Dim Path As String

        If sel.Count = 1 Then
            If Strings.Right(folvwr.CurrentFolder, 1) = "\" Then
                ' i has not been assigned yet, so it is 0 and picks the only selected item. For
                ' example, "C:\" plus "temp" gives "C:\temp", while "C:\Windows" gets "\" inserted
                ' before "win.ini".
                Path = folvwr.CurrentFolder + sel.Item(i).Text
            Else
                Path = folvwr.CurrentFolder + "\" + sel.Item(i).Text
            End If


            If System.IO.Directory.Exists(Path) Then
                ' Searches the selected node's children for one whose text matches the clicked
                ' name, and selects and expands it. The status message is written for each child
                ' checked before the match and isn't cleared afterwards.
                For i = 0 To folvwr.SelectedNode.Nodes.Count - 1
                    folvwr.SelectedNode.Expand()

                    If folvwr.SelectedNode.Nodes(i).Text = sel.Item(0).Text Then
                        folvwr.SelectedNode = folvwr.SelectedNode.Nodes(i)
                        folvwr.SelectedNode.Expand()

                        Exit For
                    Else

                        StatusBar1.Text = "You clicked a folder unavailable in the folderviewer"
                    End If
                Next

            ElseIf System.IO.File.Exists(Path) Then
                ListView1.Items.Add(Path)
            Else
                StatusBar1.Text = "You clicked: " & Path & " and I don't know what that is"
            End If
        Else
            For i = 0 To sel.Count - 1
                If Strings.Right(folvwr.CurrentFolder, 1) = "\" Then
                    Path = folvwr.CurrentFolder + sel.Item(i).Text

                Else
                    Path = folvwr.CurrentFolder + "\" + sel.Item(i).Text
                End If


                If System.IO.File.Exists(Path) Then
                    ListView1.Items.Add(Path)

                End If
                If System.IO.Directory.Exists(Path) Then
                    ListView1.Items.Add("FOLDER:" + Path)
                End If

            Next
        End If
        ' A width of -1 resizes the column to fit its longest entry.
        ListView1.Columns.Item(0).Width = -1
    End Sub


    Private Sub btnUpADir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpADir.Click
        ' Going up stops when the viewer is already at the tree's root path.
        If filvwr.Path = folvwr.RootPath Then

            Exit Sub
        End If


        folvwr.SelectedNode.Collapse()
        ' Selecting the parent raises folvwr_AfterSelect, which points the file viewer at that
        ' folder.
        folvwr.SelectedNode = folvwr.SelectedNode.Parent

    End Sub

    ''' <summary>
    ''' Uses the same path building as a multi-item double-click. The "FOLDER:" prefix tells folder
    ''' entries apart from file entries in the result list.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim i As Integer
        Dim sel As System.Windows.Forms.ListView.SelectedListViewItemCollection
        sel = filvwr.SelectedItems
        Dim Path As String
        For i = 0 To sel.Count - 1
            If Strings.Right(folvwr.CurrentFolder, 1) = "\" Then
                Path = folvwr.CurrentFolder + sel.Item(i).Text

            Else
                Path = folvwr.CurrentFolder + "\" + sel.Item(i).Text
            End If


            If System.IO.File.Exists(Path) Then
                ListView1.Items.Add(Path)

            End If
            If System.IO.Directory.Exists(Path) Then
                ListView1.Items.Add("FOLDER:" + Path)
            End If

        Next

    End Sub

    Private Sub ListView1_Remove_Items(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click, ListView1.DoubleClick
        Dim i As Integer
        Dim sel As System.Windows.Forms.ListView.SelectedListViewItemCollection
        sel = Me.ListView1.SelectedItems
        ' Runs backwards because each removal shrinks the selection. Going forward would skip
        ' every item after a removed one.
        For i = sel.Count - 1 To 0 Step -1
            sel.Item(i).Remove()
        Next
    End Sub



    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub filvwr_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles filvwr.ColumnClick
        ' Maps the clicked column index to a sort key: 0 name, 1 type, 2 last modified, 3 size.
        ' Any other column turns sorting off.
        Select Case e.Column
            Case 0
                Me.filvwr.SortBy = VbPowerPack.FileViewerSortBy.fvwFileName
            Case 1
                Me.filvwr.SortBy = VbPowerPack.FileViewerSortBy.fvwFileType

            Case 2
                Me.filvwr.SortBy = VbPowerPack.FileViewerSortBy.fvwLastModified
            Case 3
                Me.filvwr.SortBy = VbPowerPack.FileViewerSortBy.fvwSize

            Case Else
                Me.filvwr.SortBy = VbPowerPack.FileViewerSortBy.fvwNone

        End Select

    End Sub

    ''' <summary>
    ''' One handler covers all four buttons and sets the view from whichever one is checked.
    ''' </summary>
    Private Sub RadioButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged, RadioButton3.CheckedChanged, RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            filvwr.View = View.LargeIcon
        End If

        If RadioButton2.Checked Then
            filvwr.View = View.SmallIcon
        End If


        If RadioButton3.Checked Then
            filvwr.View = View.Details
        End If
        If RadioButton4.Checked Then
            filvwr.View = View.List
        End If

    End Sub

    Private Sub StatusBar1_PanelClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles StatusBar1.PanelClick

    End Sub
End Class
