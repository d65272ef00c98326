''' <summary>
''' Drives the options dialog from inside, through WhenShown handlers set up before the menu click
''' that opens it, and checks what the main window keeps afterwards. Programs pairs the dialog's
''' list with the descriptions the main window holds, skipping empty ones, so each step shows
''' whether both moved together. ButtonTips skips the three fixed toolbar items and reads the
''' program buttons' tooltips, which carry the descriptions.
''' </summary>
Public Class OptionsTests
    Inherits ProgramTest

    ''' <summary>
    ''' Two programs with the same command and extension, differing only in description.
    ''' </summary>
    Private Const TwoPrograms As String = "<LinkedPrograms><count>2</count>" &
        "<description0>A</description0><command0>viewer %1</command0><extentions0>pdf</extentions0>" &
        "<description1>B</description1><command1>viewer %1</command1><extentions1>pdf</extentions1></LinkedPrograms>"

    Private ReadOnly Property Dialog As frmOptions
        Get
            Return PDF_Organizer.My.MyProject.Forms.frmOptions
        End Get
    End Property

    ''' <summary>The dialog's list and the programs' descriptions, as "list = programs".</summary>
    Private Function Programs() As String
        Return Join(Dialog.lstLinkedPrograms.Items.Cast(Of String).ToArray(), ",") & " = " &
            Join(Main.options.programs.Select(Function(program) program.desc).Where(Function(desc) desc <> "").ToArray(), ",")
    End Function

    Private Function ButtonTips() As String()
        Return Main.toolbar.Items.Cast(Of ToolStripItem).Skip(3).Select(Function(button) button.ToolTipText).ToArray()
    End Function

    <Test>
    Public Sub OKTakesTheFieldsAndRebuildsTheProgramButtons()
        Dim other As String = Path.Combine(root, "other")
        StartProgram(TwoPrograms)
        Dim steps As New List(Of String)
        ' The frmLinkedProgram handler is set up inside the options handler, before the Add click
        ' that opens it. The Yes answer goes to the Program Icon question.
        WhenShown(Dialog,
            Sub()
                Dialog.txtOptionsTo.Text = other
                Dialog.chkOptionsFilenamePrompt.Checked = True
                Dialog.numOptionsRefreshTime.Value = 7
                Dialog.TabControl1.SelectedIndex = 3
                Dim program As frmLinkedProgram = PDF_Organizer.My.MyProject.Forms.frmLinkedProgram
                WhenShown(program,
                    Sub()
                        program.txtDesc.Text = "C"
                        program.txtCmd.Text = "viewer %1"
                        program.txtExts.Text = "pdf"
                        program.btnOK.PerformClick()
                    End Sub)
                Answer("Yes")
                Dialog.btnAddProgram.PerformClick()
                steps.Add(Programs())
                ' Trace: Add gives A,B,C. Moving row 0 down gives B,A,C. A is now row 1, and Up
                ' gives A,B,C back. Removing row 1 (B) leaves A,C with C's description shown.
                Dialog.lstLinkedPrograms.SelectedIndex = 0
                Dialog.btnProgramDown.PerformClick()
                steps.Add(Programs())
                Dialog.btnProgramUp.PerformClick()
                steps.Add(Programs())
                Dialog.lstLinkedPrograms.SelectedIndex = 1
                Dialog.btnRemoveProgram.PerformClick()
                steps.Add(Programs() & " " & Dialog.txtDesc.Text)
                Dialog.btnOptionsOK.PerformClick()
            End Sub)
        Main.OptionsToolStripMenuItem.PerformClick()
        Assert.That(steps, [Is].EqualTo({"A,B,C = A,B,C", "B,A,C = B,A,C", "A,B,C = A,B,C", "A,C = A,C C"}))
        Assert.That(answered, [Is].EqualTo({"Program Icon"}))
        ' OK keeps the edited fields and rebuilds the buttons from A and C.
        Assert.That(Main.options.scansTo, [Is].EqualTo(other))
        Assert.That(Main.options.filenamePrompt)
        Assert.That(Main.options.cache.refresh, [Is].EqualTo(7))
        Assert.That(ButtonTips(), [Is].EqualTo({"A", "C"}))
    End Sub

    <Test>
    Public Sub EachProgramHasItsRowWhoseSelectionShowsItWhateverItsCommand()
        ' Four programs that each lack something: a command whose program is missing, an empty
        ' description, an unmatched quote, and an empty command. Each still has a row, shows its
        ' description and gets an icon.
        StartProgram("<Misc><ShowSystrayWarning>False</ShowSystrayWarning></Misc><LinkedPrograms><count>4</count>" &
            "<description0>A</description0><command0>""" & Path.Combine(root, "gone") & """ %1</command0>" &
            "<description1></description1><command1>viewer %1</command1>" &
            "<description2>C</description2><command2>""viewer %1</command2>" &
            "<description3>D</description3><command3></command3></LinkedPrograms>")
        Dim shown As New List(Of String)
        WhenShown(Dialog,
            Sub()
                For row As Integer = 0 To Dialog.lstLinkedPrograms.Items.Count - 1
                    Dialog.lstLinkedPrograms.SelectedIndex = row
                    shown.Add(Dialog.txtDesc.Text & ":" & (Dialog.picIcon.Image IsNot Nothing))
                Next
                Dialog.btnOptionsCancel.PerformClick()
            End Sub)
        Main.OptionsToolStripMenuItem.PerformClick()
        Assert.That(shown, [Is].EqualTo({"A:True", ":True", "C:True", "D:True"}))
    End Sub

    <Test>
    Public Sub CancelChangesNothing()
        StartProgram(TwoPrograms)
        WhenShown(Dialog,
            Sub()
                Dialog.txtOptionsTo.Text = root
                Dialog.chkOptionsFilenamePrompt.Checked = True
                Dialog.btnOptionsCancel.PerformClick()
            End Sub)
        Main.OptionsToolStripMenuItem.PerformClick()
        ' Cancel drops the edits to the scans folder and the prompt option, and leaves the buttons
        ' A and B.
        Assert.That(Main.options.scansTo, [Is].EqualTo(docs))
        Assert.That(Main.options.filenamePrompt, [Is].False)
        Assert.That(ButtonTips(), [Is].EqualTo({"A", "B"}))
    End Sub
End Class
