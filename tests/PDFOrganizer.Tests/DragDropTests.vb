Imports System.Reflection

Public Class DragDropTests
    Inherits ProgramTest

    ''' <summary>Raises the control's drag event, as Windows Forms does for a drag at that point.</summary>
    Private Sub Drag(ByVal target As Control, ByVal drag As String, ByVal files As String(), ByVal screenPoint As Point)
        ' The data carries the paths in FileDrop format, with key state 0, allowed effects All and
        ' effect Copy.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, screenPoint.X, screenPoint.Y, DragDropEffects.All, DragDropEffects.Copy)
        ' The On... handlers are protected, so reflection finds them. Invoke still runs the
        ' control's override, such as ExpTree.OnDragOver.
        GetType(Control).GetMethod("On" & drag, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    <Test>
    Public Sub AFileDroppedOnAFolderOfTheTreeMovesThere()
        Dim out As String = Path.Combine(root, "out")
        Directory.CreateDirectory(out)
        Dim a As String = MakeFile("a.pdf")
        StartProgram()
        ' docs and out both sit in root, and the tree starts on docs, so out is a sibling of the
        ' selected node.
        Dim node As TreeNode = Main.expFolders.SelectedNode.Parent.Nodes.Cast(Of TreeNode).Single(Function(folder) folder.Text = "out")
        ' The point is 5 pixels inside the node, turned into screen coordinates, because
        ' OnDragOver turns them back into the tree's.
        Dim over As Point = Main.expFolders.PointToScreen(New Point(node.Bounds.Left + 5, node.Bounds.Top + 5))
        Drag(Main.expFolders, "DragEnter", {a}, over)
        Drag(Main.expFolders, "DragOver", {a}, over)
        Assert.That(Main.expFolders.SelectedItem.Path, [Is].EqualTo(out))
        Drag(Main.expFolders, "DragDrop", {a}, over)
        Assert.That(Files(out), [Is].EqualTo({"a.pdf"}))
        Assert.That(Files(docs), [Is].Empty)
    End Sub

    <Test>
    Public Sub FilesDroppedOnTheListMoveIntoTheSelectedFolderAskingOnAClash()
        Dim outside As String = Path.Combine(root, "outside")
        Directory.CreateDirectory(outside)
        Dim dropped As String() = {MakeFile("a.txt", outside), MakeFile("x.txt", outside)}
        MakeFile("a.txt")
        StartProgram()
        ' OK with b renames the clashing a.txt to b.txt in the dialog. x.txt has no clash and
        ' moves without a question.
        Answer("OK", "b")
        Drag(Main.lstFiles, "DragDrop", dropped, Main.lstFiles.PointToScreen(New Point(50, 50)))
        Assert.That(answered, [Is].EqualTo({"frmFileDialog"}))
        Assert.That(Files(docs), [Is].EqualTo({"a.txt", "b.txt", "x.txt"}))
        Assert.That(Files(outside), [Is].Empty)
    End Sub
End Class
