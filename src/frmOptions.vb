Public Class frmOptions

    ''' <summary>
    ''' Index of the program shown in the detail boxes, or -1 when none; list rows and programs
    ''' entries share indices.
    ''' </summary>
    Public currentProgramIndex As Integer

    Private Sub btnOptionsBrowseFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptionsBrowseFrom.Click

        ' The folder dialog is shared by three buttons, so each handler sets both options itself
        ' rather than keeping the last caller's.
        dlgOptionsFolderBrowse.ShowNewFolderButton = False
        dlgOptionsFolderBrowse.RootFolder = Environment.SpecialFolder.Desktop

        If dlgOptionsFolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtOptionsFrom.Text = dlgOptionsFolderBrowse.SelectedPath
        End If
    End Sub

    Private Sub btnOptionsBrowseTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptionsBrowseTo.Click
        dlgOptionsFolderBrowse.ShowNewFolderButton = True
        dlgOptionsFolderBrowse.RootFolder = Environment.SpecialFolder.Desktop

        If dlgOptionsFolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtOptionsTo.Text = dlgOptionsFolderBrowse.SelectedPath
        End If
    End Sub

    Private Sub btnOptionsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptionsCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOptionsOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptionsOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        currentProgramIndex = -1
        'open up the options form, with everything setup correctly
        'scan location
        txtOptionsTo.Text = frmMain.options.scansTo
        txtOptionsFrom.Text = frmMain.options.scansFrom
        chkOptionsIgnoreXST.Checked = frmMain.options.removeXST
        chkOptionsFilenamePrompt.Checked = frmMain.options.filenamePrompt

        'cache stuff
        chkOptionsShowThumbnails.Checked = frmMain.options.cache.showThumbnails
        ' Value throws if it lies outside Minimum..Maximum; Minimum is 1 and Maximum is left at
        ' its default of 100, so refresh must be 1 to 100.
        numOptionsRefreshTime.Value = frmMain.options.cache.refresh
        txtOptionsCacheLocation.Text = frmMain.options.cache.location

        'misc tab
        chkSystrayWarning.Checked = frmMain.options.misc.showSysTrayWarning
        chkAutoEdit.Checked = frmMain.options.misc.autoEditPDFs

        'programs tab
        lstLinkedPrograms.Items.Clear()
        ' populate the linked programs list box with the available programs
        If frmMain.options.programs IsNot Nothing Then
            For a As Integer = 0 To frmMain.options.programs.Length - 1
                ' A desc that was never set is Nothing, and VB compares Nothing equal to "", so the
                ' spare slot that Add leaves at the end gets no row. A program whose description was
                ' cleared keeps its row, as the other handlers use a list index directly as an index
                ' into programs.
                If frmMain.options.programs(a).desc <> "" OrElse a < frmMain.options.programs.Length - 1 Then
                    lstLinkedPrograms.Items.Add(frmMain.options.programs(a).desc)
                End If
            Next
        End If

        ' Always opens on the first tab, whichever was shown last.
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnOptionsBrowseLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptionsBrowseLocation.Click
        dlgOptionsFolderBrowse.ShowNewFolderButton = True
        dlgOptionsFolderBrowse.RootFolder = Environment.SpecialFolder.Desktop

        If dlgOptionsFolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtOptionsCacheLocation.Text = dlgOptionsFolderBrowse.SelectedPath
        End If
    End Sub


    Private Sub btnAddProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProgram.Click
        'dim a new program...
        If frmLinkedProgram.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim newIndex As Integer
            'add it to the list...
            newIndex = lstLinkedPrograms.Items.Add(frmLinkedProgram.txtDesc.Text)

            'resize the program array
            ReDim Preserve frmMain.options.programs(newIndex + 1)

            'copy details to program array
            With frmMain.options
                ' The ReDim above sets an upper bound of newIndex + 1, so the array keeps one
                ' spare slot past the new entry, with its desc unset. For example, with 2 listed
                ' programs newIndex is 2 and programs gets 4 slots.
                .programs(newIndex).desc = frmLinkedProgram.txtDesc.Text
                .programs(newIndex).cmd = frmLinkedProgram.txtCmd.Text
                ' Split does not trim, so "pdf, tif" gives "pdf" and " tif"; an empty box gives
                ' one empty string.
                .programs(newIndex).exts = Split(frmLinkedProgram.txtExts.Text, ",")
                .programs(newIndex).icon = frmLinkedProgram.iconName
                .programs(newIndex).iconImage = frmLinkedProgram.iconImage
            End With
        End If
    End Sub

    Private Sub lstLinkedPrograms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLinkedPrograms.SelectedIndexChanged
        'this activates every time a new ITEM is selected (when you select the item in the box, not if you just mousedown or change the text
        If lstLinkedPrograms.SelectedIndex >= 0 Then
            ' Text box edits go back into programs only here, when another item is chosen, and
            ' only desc, cmd and exts; the icon fields are set by Add alone.
            If currentProgramIndex >= 0 Then
                'ok, we have an item currently selected, before we move to the next, update all the info about the 
                'currently selected item - cos we'd better not forget about it!
                With frmMain.options
                    .programs(currentProgramIndex).desc = txtDesc.Text
                    .programs(currentProgramIndex).cmd = txtCmd.Text
                    .programs(currentProgramIndex).exts = Split(txtExts.Text, ",")
                    lstLinkedPrograms.Items(currentProgramIndex) = txtDesc.Text
                End With
            End If
            With frmMain.options
                'dim the icon...
                If picIcon.Image IsNot Nothing Then picIcon.Image.Dispose()
                txtDesc.Text = .programs(lstLinkedPrograms.SelectedIndex).desc
                txtCmd.Text = .programs(lstLinkedPrograms.SelectedIndex).cmd
                txtExts.Text = Join(.programs(lstLinkedPrograms.SelectedIndex).exts, ",")
                ' If no icon can be read, from the image, the program, an empty command or one
                ' without its closing quote, the app's own icon is shown.
                Try
                    If .programs(lstLinkedPrograms.SelectedIndex).iconImage Then
                        'load an actual icon from a file rather than dim'in from the app
                        picIcon.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(.programs(lstLinkedPrograms.SelectedIndex).icon)))
                    Else
                        Dim a As Integer
                        ' For a quoted command the executable is the text between the opening quote
                        ' and the next one, e.g. "C:\Tools\x.exe" %1 gives C:\Tools\x.exe.
                        If .programs(lstLinkedPrograms.SelectedIndex).cmd.Substring(0, 1) = Chr(34) Then
                            'look for the terminating quote mark (if we have one)
                            a = .programs(lstLinkedPrograms.SelectedIndex).cmd.IndexOf(Chr(34), 1)
                            'we need to grab the command out of the open string...
                            picIcon.Image = Icon.ExtractAssociatedIcon(.programs(lstLinkedPrograms.SelectedIndex).cmd.Substring(1, a - 1)).ToBitmap
                        Else
                            'we should grab the executable from a standard commandline
                            ' An unquoted command is taken up to its first space.
                            picIcon.Image = Icon.ExtractAssociatedIcon(Split(.programs(lstLinkedPrograms.SelectedIndex).cmd, " ")(0)).ToBitmap
                        End If
                    End If
                Catch
                    'something didnt exist, so we'll just assume that its not there, and set the icon to the app icon
                    picIcon.Image = Icon.ExtractAssociatedIcon(Application.ExecutablePath).ToBitmap()
                End Try
            End With

        End If
        ' Set even when nothing is selected, so -1 stops the next selection from writing the boxes
        ' over an entry.
        currentProgramIndex = lstLinkedPrograms.SelectedIndex
    End Sub

    Private Sub btnRemoveProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveProgram.Click
        'remove a current program
        Dim a As Integer
        a = lstLinkedPrograms.SelectedIndex
        If a < 0 Then Exit Sub
        'for each member from the one above the selection up....
        For a = a To lstLinkedPrograms.Items.Count - 2
            'move names (and values) up 1
            lstLinkedPrograms.Items(a) = lstLinkedPrograms.Items(a + 1)
            With frmMain.options
                .programs(a).cmd = frmMain.options.programs(a + 1).cmd
                .programs(a).desc = frmMain.options.programs(a + 1).desc
                .programs(a).exts = frmMain.options.programs(a + 1).exts
                .programs(a).icon = frmMain.options.programs(a + 1).icon
                .programs(a).iconImage = frmMain.options.programs(a + 1).iconImage
            End With
        Next
        ' Read again because the loop used a as its counter.
        a = lstLinkedPrograms.SelectedIndex
        ' With nothing selected the removed program's boxes are not written back over the row that
        ' takes its place, and selecting a row below reloads them.
        lstLinkedPrograms.SelectedIndex = -1
        'then remove the one at the end...
        lstLinkedPrograms.Items.RemoveAt(lstLinkedPrograms.Items.Count - 1)
        ' An upper bound of Count - 1 makes the array exactly as long as the list and drops any
        ' spare slot. Removing one of 3 leaves bound 1, which is two slots; an empty list gives
        ' bound -1, an empty array.
        ReDim Preserve frmMain.options.programs(lstLinkedPrograms.Items.Count - 1)

        'select another thang...
        If lstLinkedPrograms.Items.Count > 0 Then
            ' Removing the last entry selects the new last one instead.
            If a > lstLinkedPrograms.Items.Count - 1 Then a = lstLinkedPrograms.Items.Count - 1
            lstLinkedPrograms.SelectedIndex = a
        Else
            txtCmd.Text = ""
            txtDesc.Text = ""
            txtExts.Text = ""
            picIcon.Image = Nothing
        End If


    End Sub

    Private Sub btnProgramUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramUp.Click
        'move a program up the list (towards its beginning)
        Dim a As Integer
        Dim tempName As String
        Dim tempData As ProgramsType
        a = lstLinkedPrograms.SelectedIndex
        If a > 0 Then
            'move the selectedprogram up one list
            'move the name 
            tempName = lstLinkedPrograms.Items(a - 1)
            ' Name and record are swapped together so list positions keep matching array indices.
            lstLinkedPrograms.Items(a - 1) = lstLinkedPrograms.Items(a)
            lstLinkedPrograms.Items(a) = tempName
            'move the data
            tempData = frmMain.options.programs(a - 1)
            frmMain.options.programs(a - 1) = frmMain.options.programs(a)
            frmMain.options.programs(a) = tempData

            ' Selecting the moved row raises SelectedIndexChanged, which writes the detail boxes back
            ' and reloads them. They show the moved program, so they go back to its new row.
            currentProgramIndex = a - 1
            lstLinkedPrograms.SelectedIndex = a - 1
        End If

    End Sub

    Private Sub btnProgramDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramDown.Click
        'move the selected program down (another way of thinking about this is move it lower    
        Dim a As Integer
        Dim tempName As String
        Dim tempData As ProgramsType
        a = lstLinkedPrograms.SelectedIndex
        ' The last row cannot move lower, and -1 means nothing is selected.
        If a <> -1 And a < lstLinkedPrograms.Items.Count - 1 Then
            'move the selectedprogram down one list
            'move the name 
            tempName = lstLinkedPrograms.Items(a + 1)
            lstLinkedPrograms.Items(a + 1) = lstLinkedPrograms.Items(a)
            lstLinkedPrograms.Items(a) = tempName
            'move the data
            tempData = frmMain.options.programs(a + 1)
            frmMain.options.programs(a + 1) = frmMain.options.programs(a)
            frmMain.options.programs(a) = tempData

            currentProgramIndex = a + 1
            lstLinkedPrograms.SelectedIndex = a + 1
        End If
    End Sub
End Class
