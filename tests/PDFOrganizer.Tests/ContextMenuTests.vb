''' <summary>
''' Tests the file commands behind the list's context menu. The editing items flip the read-only
''' attribute of the selected files only. When the menu opens, its status line and Copy item follow
''' the selection. The About box is titled with the program's name.
''' </summary>
Public Class ContextMenuTests
    Inherits ProgramTest

    <Test>
    Public Sub EnableAndDisableEditingSetTheReadOnlyAttribute()
        Dim a As String = MakeFile("a.pdf")
        Dim b As String = MakeFile("b.pdf")
        StartProgram()
        Item("a.pdf").Selected = True
        Main.DisableEditingToolStripMenuItem.PerformClick()
        Assert.That(New FileInfo(a).IsReadOnly)
        Assert.That(New FileInfo(b).IsReadOnly, [Is].False)
        Main.EnableEditingToolStripMenuItem.PerformClick()
        Assert.That(New FileInfo(a).IsReadOnly, [Is].False)
    End Sub

    <TestCase(True), TestCase(False)>
    Public Sub AReadOnlyScanIsMadeEditableWhenTheOptionIsSet(ByVal autoEdit As Boolean)
        ' The scan is made read-only in the scans folder. Starting moves it into docs, and the
        ' moved file stays read-only only when AutoEditPDFs is False.
        Dim scan As String = MakeFile("scan.pdf", scans)
        Dim info As New FileInfo(scan)
        info.IsReadOnly = True
        StartProgram("<Misc><AutoEditPDFs>" & autoEdit & "</AutoEditPDFs></Misc>")
        Assert.That(File.Exists(scan), [Is].False)
        Assert.That(New FileInfo(Path.Combine(docs, "scan.pdf")).IsReadOnly, [Is].EqualTo(Not autoEdit))
    End Sub

    <Test>
    Public Sub OpeningTheMenuShowsTheSelectionAndEnablesCopy()
        MakeFile("a.txt")
        MakeFile("b.txt")
        StartProgram()
        ' With nothing selected, the menu shows a zero count and Copy is off.
        Main.ctxFiles.Show(Main.lstFiles, New Point(5, 5))
        Assert.That(Main.filesStatus.Text, [Is].EqualTo("0 Files Selected"))
        Assert.That(Main.filesCopy.Enabled, [Is].False)
        Main.ctxFiles.Close()
        Item("a.txt").Selected = True
        Item("b.txt").Selected = True
        Main.ctxFiles.Show(Main.lstFiles, New Point(5, 5))
        Assert.That(Main.filesStatus.Text, [Is].EqualTo("2 Files Selected"))
        Assert.That(Main.filesCopy.Enabled)
        Main.ctxFiles.Close()
    End Sub

    <Test>
    Public Sub AboutNamesTheProgram()
        StartProgram()
        Answer("OK")
        Main.AboutToolStripMenuItem.PerformClick()
        Assert.That(answered, [Is].EqualTo({"About PDF Organizer"}))
    End Sub
End Class
