Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Public Class PdfCommandTests
    Inherits ProgramTest

    ''' <summary>The widths of the file's pages, in hundreds of points: the pages it holds.</summary>
    Private Function Pages(ByVal name As String) As Integer()
        Using pdf As PdfDocument = PdfReader.Open(Path.Combine(docs, name), PdfDocumentOpenMode.Import)
            Return pdf.Pages.Cast(Of PdfPage).Select(Function(page) CInt(page.Width.Point / 100)).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Selection has to follow StartProgram, whose pump fills the list; a name not in the list
    ''' makes Item return Nothing, and the assignment then throws.
    ''' </summary>
    Private Sub StartWithSelected(ByVal ParamArray names As String())
        StartProgram()
        For Each name As String In names
            Item(name).Selected = True
        Next
    End Sub

    <Test>
    Public Sub SplitDocumentWritesAPdfPerPage()
        MakePdf("doc.pdf", 3)
        MakeFile("notes.txt")
        StartWithSelected("doc.pdf", "notes.txt")
        Main.SplitDocumentToolStripMenuItem.PerformClick()
        ' The text file, though selected, gives no output; the pieces are numbered from 0 and the
        ' source stays whole.
        Assert.That(Files(docs), [Is].EqualTo({"doc (0).pdf", "doc (1).pdf", "doc (2).pdf", "doc.pdf", "notes.txt"}))
        Assert.That(Pages("doc (1).pdf"), [Is].EqualTo({2}))
        Assert.That(Pages("doc.pdf"), [Is].EqualTo({1, 2, 3}))
    End Sub

    <Test>
    Public Sub SplittingOrTrimmingAOnePagePdfOnlySaysSo()
        MakePdf("one.pdf", 1)
        StartWithSelected("one.pdf")
        ' Each Answer is queued before its click, because the modal dialog holds PerformClick
        ' until it closes; the timer answers from within that dialog's message loop.
        Answer("OK")
        Main.SplitDocumentToolStripMenuItem1.PerformClick()
        Answer("OK")
        Main.RemoveLastPageToolStripMenuItem1.PerformClick()
        Assert.That(answered, [Is].EqualTo({"Split Document", "Remove Page"}))
        Assert.That(Files(docs), [Is].EqualTo({"one.pdf"}))
        Assert.That(Pages("one.pdf"), [Is].EqualTo({1}))
    End Sub

    <Test>
    Public Sub ManuallySplitStartsDocumentsAtTheGivenPages()
        MakePdf("doc.pdf", 5)
        StartWithSelected("doc.pdf")
        ' The start pages come unsorted and with a space: 3 and 5 each open a new document, so 5
        ' pages become 1-2, 3-4 and 5.
        Answer("OK", "5, 3")
        Main.ManuallySplitToolStripMenuItem.PerformClick()
        Assert.That(Files(docs), [Is].EqualTo({"doc (0).pdf", "doc (1).pdf", "doc (2).pdf", "doc.pdf"}))
        Assert.That(Pages("doc (0).pdf"), [Is].EqualTo({1, 2}))
        Assert.That(Pages("doc (1).pdf"), [Is].EqualTo({3, 4}))
        Assert.That(Pages("doc (2).pdf"), [Is].EqualTo({5}))
    End Sub

    <Test>
    Public Sub ManuallySplitRefusesAPageOutsideTheDocument()
        MakePdf("doc.pdf", 3)
        StartWithSelected("doc.pdf")
        Answer("OK", "2,4")
        ' The first dialog takes the page list, so answered(1) is the caption of the message
        ' refusing page 4 of a 3-page file.
        Answer("OK")
        Main.ManuallySplitDocumentToolStripMenuItem1.PerformClick()
        Assert.That(answered(1), [Is].EqualTo("Manually Split Document"))
        Assert.That(Files(docs), [Is].EqualTo({"doc.pdf"}))
    End Sub

    <Test>
    Public Sub RemoveFirstAndLastPageSaveOverTheFile()
        MakePdf("doc.pdf", 4)
        StartWithSelected("doc.pdf")
        ' Both commands write back to doc.pdf, so the widths read after each show which source
        ' pages remain.
        Main.RemoveFirstPageToolStripMenuItem2.PerformClick()
        Assert.That(Pages("doc.pdf"), [Is].EqualTo({2, 3, 4}))
        Main.RemoveLastPageToolStripMenuItem.PerformClick()
        Assert.That(Pages("doc.pdf"), [Is].EqualTo({2, 3}))
    End Sub

    <Test>
    Public Sub MergeJoinsTheCheckedPdfsInTheListsOrder()
        MakePdf("a.pdf", 2)
        MakePdf("b.pdf", 1)
        MakeFile("c.txt")
        StartProgram()
        ' With nothing checked, merging only shows a message.
        Answer("OK")
        Main.MergeDocumentsToolStripMenuItem1.PerformClick()
        Assert.That(answered, [Is].EqualTo({"Merge Documents"}))
        For Each flv As ListViewItem In Main.lstFiles.Items
            flv.Checked = True
        Next
        ' All three items are checked, yet c.txt adds nothing: a's pages 1 and 2, then b's page 1,
        ' give {1, 2, 1}.
        Answer("OK", "joined.pdf")
        Main.MergingToolStripMenuItem.PerformClick()
        Assert.That(Pages("joined.pdf"), [Is].EqualTo({1, 2, 1}))
        Assert.That(Pages("a.pdf"), [Is].EqualTo({1, 2}))
    End Sub
End Class
