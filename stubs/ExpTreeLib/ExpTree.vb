Imports System.IO

' Stand-in for ExpTreeLib's ExpTree, an Explorer-style folder tree built on the Windows shell.
' Here it is a TreeView of the real file system's folders, loaded as nodes are expanded, with
' only the members PDF Organizer uses.
Public Class ExpTree
    Inherits TreeView

    Public Enum StartDir
        Desktop = 0
    End Enum

    Public Event ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As CShItem)

    Private startDirectory As StartDir = StartDir.Desktop

    Public Sub New()
        LoadRoots()
    End Sub

    ''' <summary>
    ''' Desktop: the tree's top is the file system's root(s).
    ''' </summary>
    Public Property StartUpDirectory() As StartDir
        Get
            Return startDirectory
        End Get
        Set(ByVal value As StartDir)
            startDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' The selected folder; its Path is Nothing while no folder is selected.
    ''' </summary>
    Public ReadOnly Property SelectedItem() As CShItem
        Get
            If SelectedNode Is Nothing Then Return New CShItem(Nothing)
            Return New CShItem(CStr(SelectedNode.Tag))
        End Get
    End Property

    Private Sub LoadRoots()
        Nodes.Clear()
        Dim roots As String() = Directory.GetLogicalDrives()
        If Path.DirectorySeparatorChar = "/"c Then roots = New String() {"/"}
        For Each root As String In roots
            Nodes.Add(NewFolderNode(root, root))
        Next
    End Sub

    Private Function NewFolderNode(ByVal text As String, ByVal folder As String) As TreeNode
        Dim node As New TreeNode(text)
        node.Tag = folder
        ' A placeholder child makes the node expandable until its folders are read.
        node.Nodes.Add(New TreeNode())
        Return node
    End Function

    Private Sub LoadChildren(ByVal node As TreeNode)
        If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Exit Sub
        node.Nodes.Clear()
        Try
            Dim folders As String() = Directory.GetDirectories(CStr(node.Tag))
            Array.Sort(folders, StringComparer.OrdinalIgnoreCase)
            For Each folder As String In folders
                node.Nodes.Add(NewFolderNode(Path.GetFileName(folder), folder))
            Next
        Catch ex As Exception
            ' A folder that can't be read shows no subfolders.
        End Try
    End Sub

    Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
        LoadChildren(e.Node)
        MyBase.OnBeforeExpand(e)
    End Sub

    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        MyBase.OnAfterSelect(e)
        RaiseEvent ExpTreeNodeSelected(CStr(e.Node.Tag), SelectedItem)
    End Sub

    ''' <summary>
    ''' While files are dragged over the tree, the folder under the pointer becomes the selected
    ''' folder, as for a click, so a drop goes into it. The event's X and Y are screen coordinates.
    ''' </summary>
    Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
        Dim node As TreeNode = GetNodeAt(PointToClient(New Point(e.X, e.Y)))
        If node IsNot Nothing AndAlso node IsNot SelectedNode Then SelectedNode = node
        MyBase.OnDragOver(e)
    End Sub

    ''' <summary>
    ''' Expands the tree down to the folder and selects it. An empty or missing path does nothing.
    ''' </summary>
    Public Sub ExpandANode(ByVal folder As String)
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Exit Sub
        Dim target As String = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        Dim found As TreeNode = Nothing
        Dim level As TreeNodeCollection = Nodes
        Do
            Dim nextNode As TreeNode = Nothing
            For Each node As TreeNode In level
                Dim nodePath As String = CStr(node.Tag).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
                If String.Equals(nodePath, target, StringComparison.OrdinalIgnoreCase) Then
                    found = node
                    Exit Do
                ElseIf nodePath = "" OrElse target.StartsWith(nodePath & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                    nextNode = node
                End If
            Next
            If nextNode Is Nothing Then Exit Sub
            LoadChildren(nextNode)
            nextNode.Expand()
            level = nextNode.Nodes
        Loop
        SelectedNode = found
        found.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Reads the folders again, keeping the selected folder, or its nearest existing parent,
    ''' selected.
    ''' </summary>
    Public Sub RefreshTree(ByVal root As Object)
        Dim selected As String = SelectedItem.Path
        LoadRoots()
        Do While selected IsNot Nothing AndAlso Not Directory.Exists(selected)
            selected = Path.GetDirectoryName(selected)
        Loop
        ExpandANode(selected)
    End Sub
End Class
