' Stand-in for ExpTreeLib (folder tree control): a TreeView of this machine's file-system folders.
Imports System.IO
Imports System.Windows.Forms

Namespace ExpTreeLib

    ''' <summary>
    ''' One folder of the tree.
    ''' </summary>
    Public Class CShItem
        Private ReadOnly m_Path As String

        ' The tree node that shows this folder; Nothing for items made by GetCShItem.
        Friend Node As TreeNode

        Friend Sub New(path As String)
            m_Path = path
        End Sub

        ''' <summary>
        ''' Full path of the folder without a trailing separator; a root such as "/" stays as it is.
        ''' </summary>
        Public ReadOnly Property Path As String
            Get
                Return m_Path
            End Get
        End Property

        ''' <summary>
        ''' Display name: the folder's name, or the path itself for a root.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim name As String = IO.Path.GetFileName(m_Path)
            If name = "" Then Return m_Path
            Return name
        End Function

        ''' <summary>
        ''' The item of an existing folder, or Nothing when there is no such folder.
        ''' </summary>
        Public Shared Function GetCShItem(path As String) As CShItem
            If String.IsNullOrEmpty(path) Then Return Nothing
            path = Normalize(path)
            If Not Directory.Exists(path) Then Return Nothing
            Return New CShItem(path)
        End Function

        ''' <summary>
        ''' Reads the sub-folders of this folder again, so the tree shows folders made, renamed or
        ''' deleted since; the selection and the opened sub-folders stay.
        ''' </summary>
        Public Sub UpdateRefresh(updateFiles As Boolean, updateFolders As Boolean)
            If Node IsNot Nothing Then ExpTree.FillNode(Node)
        End Sub

        ' Paths joined by the program may hold "\" (MONO_IOMAP resolves them for file access); the
        ' tree compares paths with the system's own separator and no doubled or trailing one.
        Friend Shared Function Normalize(path As String) As String
            Dim sep As Char = IO.Path.DirectorySeparatorChar
            If sep = "/"c Then
                path = path.Replace("\"c, "/"c)
                Do While path.Contains("//")
                    path = path.Replace("//", "/")
                Loop
            End If
            path = IO.Path.GetFullPath(path)
            If path <> IO.Path.GetPathRoot(path) Then path = path.TrimEnd(sep)
            Return path
        End Function
    End Class

    ''' <summary>
    ''' Folder tree: the root is the desktop folder or the drives; folders are read when opened.
    ''' </summary>
    Public Class ExpTree
        Inherits UserControl

        Public Enum StartDir
            Desktop
            MyComputer
        End Enum

        ''' <summary>
        ''' Raised when a folder is selected.
        ''' </summary>
        Public Event ExpTreeNodeSelected(SelPath As String, Item As CShItem)

        Private WithEvents Tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Private m_StartUpDirectory As StartDir = StartDir.Desktop

        Public Sub New()
            Controls.Add(Tree)
            LoadRoots()
        End Sub

        ''' <summary>
        ''' Desktop: the user's desktop folder (the home folder when there is none).
        ''' MyComputer: every drive root the system lists ("/" on Linux).
        ''' </summary>
        Public Property StartUpDirectory As StartDir
            Get
                Return m_StartUpDirectory
            End Get
            Set(value As StartDir)
                m_StartUpDirectory = value
                LoadRoots()
            End Set
        End Property

        Public Property ShowRootLines As Boolean
            Get
                Return Tree.ShowRootLines
            End Get
            Set(value As Boolean)
                Tree.ShowRootLines = value
            End Set
        End Property

        ''' <summary>
        ''' Kept only: the program sets it to False, and this tree has no rename.
        ''' </summary>
        Public Property AllowFolderRename As Boolean

        ''' <summary>
        ''' The selected folder, or Nothing when none is selected.
        ''' </summary>
        Public ReadOnly Property SelectedItem As CShItem
            Get
                If Tree.SelectedNode Is Nothing Then Return Nothing
                Return CType(Tree.SelectedNode.Tag, CShItem)
            End Get
        End Property

        ''' <summary>
        ''' Opens the tree down to the folder (and the folder itself) and selects it when
        ''' selectNode is True. A folder outside every root gets its drive root as a further root.
        ''' Returns False when the folder cannot be reached.
        ''' </summary>
        Public Function ExpandANode(item As CShItem, selectNode As Boolean) As Boolean
            If item Is Nothing Then Return False
            Dim sep As Char = Path.DirectorySeparatorChar

            ' The deepest root that holds the folder.
            Dim node As TreeNode = Nothing
            For Each root As TreeNode In Tree.Nodes
                Dim rootPath As String = CType(root.Tag, CShItem).Path
                If (item.Path = rootPath OrElse item.Path.StartsWith(rootPath.TrimEnd(sep) & sep, StringComparison.Ordinal)) AndAlso
                   (node Is Nothing OrElse rootPath.Length > CType(node.Tag, CShItem).Path.Length) Then
                    node = root
                End If
            Next
            If node Is Nothing Then
                node = NewNode(New CShItem(Path.GetPathRoot(item.Path)))
                Tree.Nodes.Add(node)
            End If

            ' Down folder by folder.
            Dim nodePath As String = CType(node.Tag, CShItem).Path
            For Each part As String In item.Path.Substring(nodePath.Length).Split(New Char() {sep}, StringSplitOptions.RemoveEmptyEntries)
                nodePath = Path.Combine(nodePath, part)
                FillNode(node)
                Dim child As TreeNode = Nothing
                For Each n As TreeNode In node.Nodes
                    If CType(n.Tag, CShItem).Path = nodePath Then child = n
                Next
                If child Is Nothing Then Return False
                node.Expand()
                node = child
            Next
            FillNode(node)
            node.Expand()
            node.EnsureVisible()
            If selectNode Then Tree.SelectedNode = node
            Return True
        End Function

        Private Sub LoadRoots()
            Tree.SelectedNode = Nothing
            Tree.Nodes.Clear()
            If m_StartUpDirectory = StartDir.Desktop Then
                Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                If Not Directory.Exists(desktop) Then desktop = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
                Tree.Nodes.Add(NewNode(New CShItem(CShItem.Normalize(desktop))))
            Else
                For Each drive As DriveInfo In DriveInfo.GetDrives()
                    Tree.Nodes.Add(NewNode(New CShItem(drive.Name)))
                Next
            End If
            FillNode(Tree.Nodes(0))
            Tree.Nodes(0).Expand()
        End Sub

        ' A node with one empty child, so it shows as openable until its folders are read.
        Private Shared Function NewNode(item As CShItem) As TreeNode
            Dim node As New TreeNode(item.ToString) With {.Tag = item}
            item.Node = node
            node.Nodes.Add(New TreeNode())
            Return node
        End Function

        ''' <summary>
        ''' Brings the node's children in line with the folder's sub-folders (sorted by name): nodes
        ''' of folders gone are removed, new folders are added, the other nodes stay as they are.
        ''' </summary>
        Friend Shared Sub FillNode(node As TreeNode)
            Dim folders As String()
            Try
                folders = Directory.GetDirectories(CType(node.Tag, CShItem).Path)
            Catch ex As Exception
                ' A folder that cannot be read shows no sub-folders.
                folders = New String() {}
            End Try
            For i As Integer = 0 To folders.Length - 1
                folders(i) = CShItem.Normalize(folders(i))
            Next
            Array.Sort(folders, StringComparer.OrdinalIgnoreCase)

            For i As Integer = node.Nodes.Count - 1 To 0 Step -1
                Dim child As TreeNode = node.Nodes(i)
                If child.Tag Is Nothing OrElse Array.IndexOf(folders, CType(child.Tag, CShItem).Path) < 0 Then child.Remove()
            Next
            For i As Integer = 0 To folders.Length - 1
                If i >= node.Nodes.Count OrElse CType(node.Nodes(i).Tag, CShItem).Path <> folders(i) Then
                    node.Nodes.Insert(i, NewNode(New CShItem(folders(i))))
                End If
            Next
        End Sub

        Private Sub Tree_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles Tree.BeforeExpand
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then FillNode(e.Node)
        End Sub

        Private Sub Tree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Tree.AfterSelect
            If e.Node Is Nothing OrElse e.Node.Tag Is Nothing Then Return
            Dim item As CShItem = CType(e.Node.Tag, CShItem)
            RaiseEvent ExpTreeNodeSelected(item.Path, item)
        End Sub
    End Class

End Namespace
