''' <summary>
''' Tests the program's handling of files in the scans folder, placed there before or after
''' StartProgram. With the filename prompt on, a PDF is moved into docs under the typed name plus
''' its extension. On a name clash, Automatic numbers the scan, and Cancel, once confirmed, leaves
''' it in scans. An .xst file is deleted only when IgnoreXST is set, and a scan that is locked and
''' then deleted is not moved. Files already present are handled while the window opens, so their
''' dialogs must be answered before StartProgram.
''' </summary>
Public Class ScanTests
    Inherits ProgramTest

    Private Const Prompt As String = "<FilenamePrompt>True</FilenamePrompt>"

    <Test>
    Public Sub AScanArrivingIsMovedUnderTheNameTypedWithItsExtension()
        StartProgram(Prompt)
        Answer("OK", "letter")
        MakeFile("scan.pdf", scans)
        ' The watcher reports the new file asynchronously, so this polls for up to about five
        ' seconds.
        For i As Integer = 1 To 50
            If File.Exists(Path.Combine(docs, "letter.pdf")) Then Exit For
            Pump(100)
        Next
        Assert.That(answered, [Is].EqualTo({"frmFileDialog"}))
        Assert.That(Files(docs), [Is].EqualTo({"letter.pdf"}))
        Assert.That(Files(scans), [Is].Empty)
    End Sub

    <TestCase("Automatic", New String() {"scan (0).pdf", "scan.pdf"}, New String() {}),
     TestCase("Cancel", New String() {"scan.pdf"}, New String() {"scan.pdf"})>
    Public Sub AutomaticNumbersTheScanOnAClashAndACancelLeavesIt(ByVal button As String, ByVal inDocs As String(), ByVal inScans As String())
        MakeFile("scan.pdf")
        MakeFile("scan.pdf", scans)
        Answer(button)
        If button = "Cancel" Then Answer("Yes")
        StartProgram(Prompt)
        Assert.That(Files(docs), [Is].EqualTo(inDocs))
        Assert.That(Files(scans), [Is].EqualTo(inScans))
    End Sub

    <TestCase(True), TestCase(False)>
    Public Sub AnXstFileIsDeletedOnlyWhenTheOptionIsSet(ByVal removeXST As Boolean)
        MakeFile("scan.xst", scans)
        StartProgram(Prompt & "<IgnoreXST>" & removeXST & "</IgnoreXST>")
        Assert.That(File.Exists(Path.Combine(scans, "scan.xst")), [Is].EqualTo(Not removeXST))
        Assert.That(Files(docs), [Is].Empty)
        Assert.That(answered, [Is].Empty)
    End Sub

    <Test>
    Public Sub AScanDeletedWhileItIsInUseIsNotMoved()
        Dim scan As String = MakeFile("scan.pdf", scans)
        ' FileShare.None keeps the program out of the scan until the timer closes and deletes it.
        Dim held As New FileStream(scan, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        Dim timer As New Timer()
        timer.Interval = 300
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                held.Close()
                File.Delete(scan)
            End Sub
        timer.Start()
        StartProgram()
        Assert.That(Files(docs), [Is].Empty)
        Assert.That(Files(scans), [Is].Empty)
    End Sub
End Class
