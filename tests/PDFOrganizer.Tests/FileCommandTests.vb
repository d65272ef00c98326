''' <summary>
''' Runs the file commands from the main window's menus on files made in docs. It checks the folder
''' contents, the list, and the questions asked, which are recorded in answered. Answer queues the
''' replies before each command that asks. MakeFile writes the file's own name as its content, so a
''' copy can be told by what it holds.
''' </summary>
Public Class FileCommandTests
    Inherits ProgramTest

    <Test>
    Public Sub OpenStartsTheSystemsProgramForEachSelectedFile()
        Dim bin As String = Path.Combine(root, "bin")
        Dim calls As String = Path.Combine(root, "opened.txt")
        Directory.CreateDirectory(bin)
        ' A script named xdg-open, put first on PATH, appends its arguments to opened.txt as one
        ' line per call, so the test sees what Open starts. chmod and the colon in PATH need a
        ' Unix-like system.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & calls & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim a As String = MakeFile("a.txt")
        MakeFile("b.txt")
        StartProgram()
        Item("a.txt").Selected = True
        Main.OpenToolStripMenuItem.PerformClick()
        ' The file is opened by another process, so the test polls up to 50 times, pumping between
        ' checks, until the record appears.
        For i As Integer = 1 To 50
            If File.Exists(calls) Then Exit For
            Pump(100)
        Next
        Assert.That(File.ReadAllLines(calls), [Is].EqualTo({a}))
    End Sub

    <Test>
    Public Sub EditRenameStartsTheLabelEdit()
        MakeFile("a.txt")
        StartProgram()
        Item("a.txt").Selected = True
        Main.RenameToolStripMenuItem.PerformClick()
        Pump()
        Dim active As Control = Main.ActiveControl
        ' The edit box can sit inside nested container controls, so the loop descends through
        ' ActiveControl until it reaches a control that holds no others.
        Do While TypeOf active Is ContainerControl
            active = CType(active, ContainerControl).ActiveControl
        Loop
        Assert.That(active, [Is].InstanceOf(Of TextBox))
        Assert.That(active.Text, [Is].EqualTo("a.txt"))
    End Sub

    <Test>
    Public Sub DeleteAsksOnceAndDeletesOnlyOnYes()
        MakeFile("a.txt")
        MakeFile("b.txt")
        MakeFile("c.txt")
        StartProgram()
        Item("a.txt").Selected = True
        Item("b.txt").Selected = True
        Answer("No")
        Main.filesDelete.PerformClick()
        Assert.That(Files(docs), [Is].EqualTo({"a.txt", "b.txt", "c.txt"}))
        Answer("Yes")
        Main.filesDelete.PerformClick()
        Pump()
        ' Delete asks one question per click, not per file: the No click and the Yes click each
        ' asked once for two files.
        Assert.That(answered, [Is].EqualTo({"Delete", "Delete"}))
        Assert.That(Files(docs), [Is].EqualTo({"c.txt"}))
        Assert.That(Main.lstFiles.Items.Cast(Of ListViewItem).Select(Function(flv) flv.Text), [Is].EqualTo({"c.txt"}))
    End Sub

    <Test>
    Public Sub DuplicateCopiesTheFileUnderTheNameGiven()
        MakeFile("a.txt")
        StartProgram()
        Item("a.txt").Selected = True
        Answer("Cancel")
        Main.filesDuplicate.PerformClick()
        Assert.That(Files(docs), [Is].EqualTo({"a.txt"}))
        Answer("OK", "copy.txt")
        Main.filesDuplicate.PerformClick()
        Assert.That(Files(docs), [Is].EqualTo({"a.txt", "copy.txt"}))
        Assert.That(File.ReadAllText(Path.Combine(docs, "copy.txt")), [Is].EqualTo("a.txt"))
    End Sub

    <Test>
    Public Sub CopyThenPasteCopiesTheFilesIntoTheSelectedFolder()
        Dim other As String = Path.Combine(root, "other")
        Directory.CreateDirectory(other)
        MakeFile("a.txt", other)
        MakeFile("a.txt")
        MakeFile("b.txt")
        StartProgram()
        Item("a.txt").Selected = True
        Item("b.txt").Selected = True
        Main.CopyToolStripMenuItem.PerformClick()
        Main.expFolders.ExpandANode(other)
        ' The Automatic answer to the clash keeps the a.txt already in other and names the pasted
        ' one a (0).txt. docs keeps both files, because Paste copies.
        Answer("Automatic")
        Main.filesPaste.PerformClick()
        Assert.That(Files(other), [Is].EqualTo({"a (0).txt", "a.txt", "b.txt"}))
        Assert.That(File.ReadAllText(Path.Combine(other, "a (0).txt")), [Is].EqualTo("a.txt"))
        Assert.That(Files(docs), [Is].EqualTo({"a.txt", "b.txt"}))
    End Sub

    <Test>
    Public Sub PasteWithoutFilesOnTheClipboardDoesNothing()
        ' Listing the PDF tries its thumbnail, which goes through the clipboard.
        MakePdf("a.pdf", 1)
        StartProgram()
        ' The clipboard holds the thumbnail's image rather than a file list, so Paste finds
        ' nothing to paste.
        Main.PasteToolStripMenuItem.PerformClick()
        Assert.That(Files(docs), [Is].EqualTo({"a.pdf"}))
    End Sub
End Class
