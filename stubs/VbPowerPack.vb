' Stand-in for the VbPowerPack controls FolderViewer and FileViewer (not to be had here), with only
' what FilePicker and its designer use, working on the real file system.
Namespace VbPowerPack
    ''' <summary>
    ''' A tree of the folders under RootPath; each node's Tag is its folder's path.
    ''' </summary>
    Public Class FolderViewer
        Inherits TreeView

        Private root As String = ""

        ''' <summary>
        ''' Setting it shows that folder as the tree's root and selects it; it throws when the folder
        ''' doesn't exist or can't be read. Where the system has no drive letters, "c:\" is the root,
        ''' written "/." so that FilePicker's joins ("\" and a name) give paths that Mono reads.
        ''' </summary>
        Public Property RootPath() As String
            Get
                Return root
            End Get
            Set(ByVal value As String)
                If Path.DirectorySeparatorChar = "/"c AndAlso value.ToUpper().StartsWith("C:\") Then value = ("/." & value.Substring(2)).TrimEnd("\"c)
                Dim node As New TreeNode(value)
                node.Tag = value
                AddSubfolders(node)
                root = value
                Nodes.Clear()
                Nodes.Add(node)
                node.Expand()
                SelectedNode = node
            End Set
        End Property

        Public ReadOnly Property CurrentFolder() As String
            Get
                Return SelectedNode.Tag
            End Get
        End Property

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            Fill(e.Node)
            FillChildren(e.Node)
            MyBase.OnAfterSelect(e)
        End Sub

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            FillChildren(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        ' Adds a node for each subfolder of the node's folder; throws when it can't be read.
        Private Shared Sub AddSubfolders(ByVal node As TreeNode)
            For Each folder As String In Directory.GetDirectories(node.Tag)
                Dim child As New TreeNode(Path.GetFileName(folder))
                child.Tag = folder
                node.Nodes.Add(child)
            Next
        End Sub

        ' Adds the subfolders of a node that has none yet; a folder that can't be read stays empty.
        Private Shared Sub Fill(ByVal node As TreeNode)
            If node.Nodes.Count > 0 Then Exit Sub
            Try
                AddSubfolders(node)
            Catch ex As Exception
            End Try
        End Sub

        ' Children are filled ahead, so that those with subfolders can be expanded.
        Private Shared Sub FillChildren(ByVal node As TreeNode)
            For Each child As TreeNode In node.Nodes
                Fill(child)
            Next
        End Sub
    End Class

    Public Enum FileViewerSortBy
        fvwNone
        fvwFileName
        fvwFileType
        fvwLastModified
        fvwSize
    End Enum

    Public Class FileViewerEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' A list of one folder's subfolders and files over the columns Name, Type, Modified and Size;
    ''' each item's Tag is its FileSystemInfo.
    ''' </summary>
    Public Class FileViewer
        Inherits ListView
        Implements System.Collections.IComparer

        Private folder As String = ""
        Private filter As String = "*"
        Private sortKey As FileViewerSortBy = FileViewerSortBy.fvwFileName

        Public Event ItemDoubleClicked(ByVal sender As Object, ByVal fvea As FileViewerEventArgs)

        Sub New()
            Columns.Add("Name", 200, HorizontalAlignment.Left)
            Columns.Add("Type", 80, HorizontalAlignment.Left)
            Columns.Add("Modified", 130, HorizontalAlignment.Left)
            Columns.Add("Size", 80, HorizontalAlignment.Right)
        End Sub

        ''' <summary>
        ''' Setting it lists that folder, and throws when it can't be read; anything that isn't a
        ''' path, such as "My Computer", lists nothing.
        ''' </summary>
        Public Property Path() As String
            Get
                Return folder
            End Get
            Set(ByVal value As String)
                ShowFolder(value, filter)
                folder = value
            End Set
        End Property

        ''' <summary>
        ''' The files listed; setting a pattern that can't be used throws.
        ''' </summary>
        Public Property Pattern() As String
            Get
                Return filter
            End Get
            Set(ByVal value As String)
                ShowFolder(folder, value)
                filter = value
            End Set
        End Property

        Public Property SortBy() As FileViewerSortBy
            Get
                Return sortKey
            End Get
            Set(ByVal value As FileViewerSortBy)
                sortKey = value
                If value = FileViewerSortBy.fvwNone Then
                    ListViewItemSorter = Nothing
                Else
                    ListViewItemSorter = Me
                    Sort()
                End If
            End Set
        End Property

        Private Sub ShowFolder(ByVal folderPath As String, ByVal filePattern As String)
            Dim entries As New List(Of FileSystemInfo)
            If IO.Path.IsPathRooted(folderPath) Then
                Dim info As New DirectoryInfo(folderPath)
                entries.AddRange(info.GetDirectories())
                entries.AddRange(info.GetFiles(filePattern))
            End If
            BeginUpdate()
            Items.Clear()
            For Each entry As FileSystemInfo In entries
                Dim item As New ListViewItem(entry.Name)
                item.Tag = entry
                If TypeOf entry Is FileInfo Then
                    item.SubItems.Add(entry.Extension.TrimStart("."c).ToUpper() & " File")
                    item.SubItems.Add(entry.LastWriteTime.ToString())
                    item.SubItems.Add(CType(entry, FileInfo).Length)
                Else
                    item.SubItems.Add("File Folder")
                    item.SubItems.Add(entry.LastWriteTime.ToString())
                End If
                Items.Add(item)
            Next
            EndUpdate()
        End Sub

        ' Orders items by SortBy, then by name; folders count as the smallest.
        Private Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim a As Object = x.Tag, b As Object = y.Tag
            Dim result As Integer
            Select Case sortKey
                Case FileViewerSortBy.fvwFileType
                    result = String.Compare(x.SubItems(1).Text, y.SubItems(1).Text)
                Case FileViewerSortBy.fvwLastModified
                    result = a.LastWriteTime.CompareTo(b.LastWriteTime)
                Case FileViewerSortBy.fvwSize
                    result = If(TypeOf a Is FileInfo, a.Length, -1L).CompareTo(If(TypeOf b Is FileInfo, b.Length, -1L))
            End Select
            If result = 0 Then result = String.Compare(a.Name, b.Name, True)
            Return result
        End Function

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If SelectedItems.Count > 0 Then RaiseEvent ItemDoubleClicked(Me, New FileViewerEventArgs())
        End Sub
    End Class
End Namespace
