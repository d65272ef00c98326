''' <summary>
''' Starts the main window on the test folders and checks the start-up, closing and exit paths and a
''' linked program's run. Options go in through StartProgram's XML fragments and come out in
''' OptionsFile, where the version string marks a written file. Exit and a system shutdown write
''' that file; a plain close does not. The toolbar holds three fixed items, and each linked program
''' adds a button after them, so index 3 is the first program's button.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    <Test>
    Public Sub LoadsTheOptionsSelectsTheDocumentsFolderAndListsItsFiles()
        MakeFile("a.txt")
        MakeFile("b.txt")
        StartProgram()
        Assert.That(Main.expFolders.SelectedItem.Path, [Is].EqualTo(docs))
        Assert.That(Main.lstFiles.Items.Cast(Of ListViewItem).Select(Function(flv) CStr(flv.Tag)),
                    [Is].EquivalentTo({Path.Combine(docs, "a.txt"), Path.Combine(docs, "b.txt")}))
    End Sub

    <Test>
    Public Sub FirstStartWithoutOptionsLoads()
        ' Without an options file, Show is called directly instead of StartProgram, so the program
        ' starts as it would the first time.
        File.Delete(OptionsFile)
        Main.Show()
        Pump()
        Assert.That(Main.Visible)
        Assert.That(Main.options.programs, [Is].Empty)
        Assert.That(Main.toolbar.Items.Count, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub StartsWithoutTheScansFolderOrALinkedProgramsFile()
        ' Without the tray warning, a start that fails closes the window at once.
        StartProgram("<Misc><ShowSystrayWarning>False</ShowSystrayWarning></Misc>" &
                     "<ScansFrom>" & Path.Combine(root, "unplugged") & "</ScansFrom><LinkedPrograms><count>1</count>" &
                     "<description0>Gone</description0><command0>""" & Path.Combine(root, "gone") & """ %1</command0></LinkedPrograms>")
        ' Neither the missing scans folder nor the missing program stops the start, and the
        ' program's button still gets an image.
        Assert.That(Main.Visible)
        Assert.That(Main.toolbar.Items(3).Image, [Is].Not.Null)
    End Sub

    <Test>
    Public Sub ClosingTheWindowWarnsAndHidesToTheTrayWhoseShowBringsItBack()
        StartProgram()
        Answer("OK")
        ' A user's close answers the tray warning, titled PDF Organizer, and hides the window
        ' without writing the options.
        Main.Close()
        Assert.That(answered, [Is].EqualTo({"PDF Organizer"}))
        Assert.That(Main.Visible, [Is].False)
        Assert.That(File.ReadAllText(OptionsFile), [Is].Not.Contains("PDF Organizer v1.0"))
        Main.ToolStripMenuItem3.PerformClick()
        Assert.That(Main.Visible)
        Assert.That(Main.ShowInTaskbar)
    End Sub

    <Test>
    Public Sub FileExitWritesTheOptions()
        StartProgram("<LinkedPrograms><count>1</count><description0>Viewer</description0><command0>viewer %1</command0></LinkedPrograms>")
        Main.ExitToolStripMenuItem.PerformClick()
        Dim saved As String = File.ReadAllText(OptionsFile)
        Assert.That(saved, [Does].Contain("PDF Organizer v1.0"))
        Assert.That(saved, [Does].Contain("<ScansTo>" & docs & "</ScansTo>"))
        Assert.That(saved, [Does].Contain("<count>1</count>"))
        Assert.That(saved, [Does].Contain("<description0>Viewer</description0>"))
    End Sub

    <Test>
    Public Sub AShutdownExitsAndWritesTheOptions()
        StartProgram("<Misc><ShowSystrayWarning>False</ShowSystrayWarning></Misc>")
        Dim closing As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        ' OnFormClosing is protected. With the reason WindowsShutDown, the close is not cancelled
        ' and the options are written.
        GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {closing})
        Assert.That(closing.Cancel, [Is].False)
        Assert.That(File.ReadAllText(OptionsFile), [Does].Contain("PDF Organizer v1.0"))
    End Sub

    <Test>
    Public Sub ALinkedProgramRunsOnTheCheckedFilesItsExtensionsAccept()
        Dim script As String = Path.Combine(root, "record.sh")
        Dim calls As String = Path.Combine(root, "calls.txt")
        ' The script appends its arguments to calls.txt, one line per call.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" >> """ & calls & """" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim pdf As String = MakeFile("a b.pdf")
        MakeFile("c.txt")
        StartProgram("<LinkedPrograms><count>1</count><description0>Record</description0><command0>""" & script & """ %1 --done</command0>" &
                     "<extentions0>PDF</extentions0><icon0></icon0><iconImage0>False</iconImage0></LinkedPrograms>")
        Assert.That(Main.toolbar.Items.Count, [Is].EqualTo(4))
        ' Only a b.pdf has an extension in the program's list, so c.txt is passed over. The result
        ' is one line: the path, a space, and --done.
        Item("a b.pdf").Checked = True
        Item("c.txt").Checked = True
        Main.toolbar.Items(3).PerformClick()
        For i As Integer = 1 To 50
            If File.Exists(calls) Then Exit For
            Pump(100)
        Next
        Pump()
        Assert.That(File.ReadAllLines(calls), [Is].EqualTo({pdf & " --done"}))

        Item("a b.pdf").Checked = False
        ' With no checked file of its extensions, the program doesn't run and a message titled
        ' Linked Program is answered instead, so calls.txt still has one line.
        Answer("OK")
        Main.toolbar.Items(3).PerformClick()
        Assert.That(answered, [Is].EqualTo({"Linked Program"}))
        Pump()
        Assert.That(File.ReadAllLines(calls).Length, [Is].EqualTo(1))
    End Sub
End Class
