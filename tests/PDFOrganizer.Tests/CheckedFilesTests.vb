''' <summary>
''' Drives the main window's check, uncheck and select commands on a folder of three files, and
''' compares the checked names and the count label after each step. Checked collects the texts of
''' the list's checked items sorted by name, so the asserts hold whatever order the list shows.
''' StartWithFiles makes the files before StartProgram, so they are listed from the start. In the
''' dialog test, WhenShown sets up what the dialog does before the menu click that opens it.
''' </summary>
Public Class CheckedFilesTests
    Inherits ProgramTest

    Private Function Checked() As String()
        Return Main.lstFiles.CheckedItems.Cast(Of ListViewItem).Select(Function(flv) flv.Text).OrderBy(Function(name) name).ToArray()
    End Function

    Private Sub StartWithFiles()
        MakeFile("a.txt")
        MakeFile("b.txt")
        MakeFile("c.txt")
        StartProgram()
    End Sub

    <Test>
    Public Sub CheckAndUncheckAllOrTheSelectedFiles()
        StartWithFiles()
        Main.CheckAllFilesToolStripMenuItem.PerformClick()
        Assert.That(Checked(), [Is].EqualTo({"a.txt", "b.txt", "c.txt"}))
        Assert.That(Main.ListCheckedFilesLabel.Text, [Is].EqualTo("3 Files Checked"))
        Item("b.txt").Selected = True
        Main.UncheckAllSelectedFilesToolStripMenuItem.PerformClick()
        Assert.That(Checked(), [Is].EqualTo({"a.txt", "c.txt"}))
        Main.UncheckAllToolStripMenuItem.PerformClick()
        Assert.That(Checked(), [Is].Empty)
        Assert.That(Main.ListCheckedFilesLabel.Text, [Is].EqualTo("0 Files Checked"))
        ' b.txt is still selected from before, so checking the selected files checks both b.txt
        ' and c.txt.
        Item("c.txt").Selected = True
        Main.CheckAllSelectedFilesToolStripMenuItem1.PerformClick()
        Assert.That(Checked(), [Is].EqualTo({"b.txt", "c.txt"}))
        Assert.That(Main.ListCheckedFilesLabel.Text, [Is].EqualTo("2 Files Checked"))
    End Sub

    <Test>
    Public Sub SelectAllAndSelectAndCheckAll()
        StartWithFiles()
        Main.SelectAllToolStripMenuItem.PerformClick()
        Assert.That(Main.lstFiles.SelectedItems.Count, [Is].EqualTo(3))
        Assert.That(Checked(), [Is].Empty)
        Main.lstFiles.SelectedItems.Clear()
        Main.SelectAndCheckAllToolStripMenuItem.PerformClick()
        Assert.That(Main.lstFiles.SelectedItems.Count, [Is].EqualTo(3))
        Assert.That(Checked(), [Is].EqualTo({"a.txt", "b.txt", "c.txt"}))
    End Sub

    <Test>
    Public Sub TheCheckedFilesDialogUnchecksWhatIsUncheckedThereOnOKOnly()
        StartWithFiles()
        Item("a.txt").Checked = True
        Item("c.txt").Checked = True
        ' The Cancel answer closes what the label click brings up, and the checks are left as they
        ' were.
        Answer("Cancel")
        Main.ListCheckedFilesLabel.PerformClick()
        Assert.That(Checked(), [Is].EqualTo({"a.txt", "c.txt"}))
        Dim dialog As frmCheckedFiles = PDF_Organizer.My.MyProject.Forms.frmCheckedFiles
        WhenShown(dialog,
            Sub()
                ' Only a file unchecked in the dialog and confirmed with OK is unchecked in the
                ' list, so a.txt stays checked.
                dialog.clstCheckedFiles.SetItemChecked(dialog.clstCheckedFiles.Items.IndexOf("c.txt"), False)
                dialog.btnCheckedFilesOK.PerformClick()
            End Sub)
        Main.CheckedDocumentsToolStripMenuItem.PerformClick()
        Assert.That(Checked(), [Is].EqualTo({"a.txt"}))
        Assert.That(Main.ListCheckedFilesLabel.Text, [Is].EqualTo("1 Files Checked"))
    End Sub
End Class
