Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Structure paddingType
        Dim foldersW As Integer
        Dim foldersH As Integer
        Dim filesH As Integer
        Dim filesW As Integer
    End Structure

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        seriouslyExit = True
        closeProgram()
    End Sub
    ''' <summary>
    ''' Options are saved only on a real exit. Hiding to the tray keeps the process and its watchers
    ''' running.
    ''' </summary>
    Sub closeProgram()
        ' Under Mono, Application.Exit raises FormClosing again, and so calls this again.
        Static exiting As Boolean
        If exiting Then Exit Sub
        If seriouslyExit = True Then
            exiting = True
            saveOptions()
            Application.Exit()
        Else
            If options.misc.showSysTrayWarning = True Then
                frmSystrayWarning.ShowDialog()
            End If
            Me.ShowInTaskbar = False
            Me.Hide()
        End If

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        'Show the options form and set the options based on the values the user selected
        If frmOptions.ShowDialog() = DialogResult.OK Then
            options.scansFrom = frmOptions.txtOptionsFrom.Text
            options.scansTo = frmOptions.txtOptionsTo.Text
            options.removeXST = frmOptions.chkOptionsIgnoreXST.Checked
            options.filenamePrompt = frmOptions.chkOptionsFilenamePrompt.Checked
            options.cache.location = frmOptions.txtOptionsCacheLocation.Text
            options.cache.refresh = frmOptions.numOptionsRefreshTime.Value
            options.cache.showThumbnails = frmOptions.chkOptionsShowThumbnails.Checked
            options.misc.autoEditPDFs = frmOptions.chkAutoEdit.Checked
            options.misc.showSysTrayWarning = frmOptions.chkSystrayWarning.Checked
            'clear toolbar buttons
            Dim intI As Integer
            ' Remove from the end back to index 3 so the indices still to be removed don't shift.
            ' The first three toolbar items stay; the rest are rebuilt from options.programs.
            For intI = toolbar.Items.Count - 1 To 3 Step -1
                toolbar.Items.RemoveAt(intI)
            Next
            'load toolbar buttons
            Dim toolButton As ToolStripItem
            For intI = 0 To options.programs.Length - 1
                If options.programs(intI).desc <> "" Then
                    ' Only programs with a description get a button. Tag holds the index into
                    ' options.programs, not the button's position on the toolbar.
                    toolButton = toolbar.Items.Add("", Nothing, AddressOf toolbarClicked)
                    toolButton.Tag = intI
                    toolButton.ToolTipText = options.programs(intI).desc
                    ' If no icon can be read, from the image, the program, an empty command or one
                    ' without its closing quote, the button shows this program's own icon.
                    Try
                        If options.programs(intI).iconImage = True Then
                            toolButton.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(options.programs(intI).icon)))
                        Else
                            ' A quoted command takes its path from between the first and second quote.
                            ' For "C:\a b\x.exe" /p the closing quote is at 12, so Substring(1, 11)
                            ' gives C:\a b\x.exe.
                            If options.programs(intI).cmd.Chars(0) = Chr(34) Then
                                toolButton.Image = Icon.ExtractAssociatedIcon(options.programs(intI).cmd.Substring(1, options.programs(intI).cmd.IndexOf(Chr(34), 1) - 1)).ToBitmap
                            Else
                                ' An unquoted command uses the text before the first space.
                                toolButton.Image = Icon.ExtractAssociatedIcon(Split(options.programs(intI).cmd, " ")(0)).ToBitmap
                            End If
                        End If
                    Catch
                        toolButton.Image = Icon.ExtractAssociatedIcon(Application.ExecutablePath).ToBitmap
                    End Try
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs the linked program whose index is the button's Tag once for each checked file, or each
    ''' selected file when none is checked, whose extension is in the program's list. The quoted
    ''' path replaces %1 in the command, or is appended where the command has no %1.
    ''' </summary>
    Private Sub toolbarClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim program As ProgramsType = options.programs(sender.Tag)
        Dim files As IList = lstFiles.CheckedItems
        If files.Count = 0 Then files = lstFiles.SelectedItems
        Dim exts As String = ""
        If program.exts IsNot Nothing Then exts = "," & Join(program.exts, ",").Replace(" ", "").Replace(".", "").ToLower & ","
        Dim strCmd, strExe, strArgs As String
        Dim intRun As Integer = 0
        For Each flv As ListViewItem In files
            If exts.Replace(",", "") = "" OrElse exts.Contains("," & Path.GetExtension(flv.Tag).TrimStart("."c).ToLower & ",") Then
                If program.cmd.Contains("%1") Then
                    strCmd = program.cmd.Replace("%1", Chr(34) & flv.Tag & Chr(34))
                Else
                    strCmd = program.cmd & " " & Chr(34) & flv.Tag & Chr(34)
                End If
                ' As for the button's icon, a quoted command's program is the text between the
                ' first two quotes, and an unquoted one's is the text before the first space.
                If strCmd.Chars(0) = Chr(34) Then
                    strExe = strCmd.Substring(1, strCmd.IndexOf(Chr(34), 1) - 1)
                    strArgs = strCmd.Substring(strCmd.IndexOf(Chr(34), 1) + 1)
                Else
                    strExe = Split(strCmd, " ")(0)
                    strArgs = strCmd.Substring(strExe.Length)
                End If
                Dim info As New ProcessStartInfo(strExe, strArgs.Trim())
                info.UseShellExecute = False
                Process.Start(info)
                intRun += 1
            End If
        Next
        If intRun = 0 Then
            MsgBox("None of the checked or selected files can be opened with " & program.desc & ".", MsgBoxStyle.Exclamation, "Linked Program")
        End If
    End Sub
    ''' <summary>
    ''' Closing the window is cancelled unless Exit was chosen from the menu or Windows is shutting
    ''' down. closeProgram then hides the form to the tray.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown Then seriouslyExit = True
        If seriouslyExit = True Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
        closeProgram()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Under Mono, Me.Show() below raises Load again before this call has returned.
        Static loading As Boolean
        If loading Then Exit Sub
        loading = True
        'Disable AutoArrange on the listview
        lstFiles.AutoArrange = False

        'Initialization
        paddings.foldersW = 10
        paddings.foldersH = 10
        ' These paddings are subtracted from the split panels' sizes in resizeControls. The file
        ' list loses 67 pixels of height.
        paddings.filesH = 67
        paddings.filesW = 10
        readOptions()

        ' fsUpdates starts on scansTo and is moved to whichever folder is selected later.
        fsUpdates.Path = options.scansTo
        expFolders.ExpandANode(options.scansTo)
        If options.scansTo <> "" Then
            fsUpdates.NotifyFilter = IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName
            fsSelectedFolder.NotifyFilter = IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName
        End If
        If Directory.Exists(options.scansFrom) Then
            fsScans.Path = options.scansFrom

            fsScans.NotifyFilter = IO.NotifyFilters.FileName
        End If

        ' Files already in scansFrom at startup are passed to newScanFound, not only the ones the
        ' watcher reports later. This needs scansTo set and scansFrom there.
        If options.scansTo <> "" AndAlso Directory.Exists(options.scansFrom) Then
            For Each newFile As String In Directory.GetFiles(options.scansFrom)
                newScanFound(newFile)
            Next
        End If

        Me.statModified.Text = ""
        Me.statCreated.Text = ""
        Me.statSize.Text = ""
        Me.statName.Text = ""

        ' The cache folder is created before any thumbnails are requested.
        If Directory.Exists(options.cache.location) = False Then
            MkDir(options.cache.location)
        End If

        'load toolbar buttons
        Dim toolButton As ToolStripItem
        For intI As Integer = 0 To options.programs.Length - 1
            If options.programs(intI).desc <> "" Then
                toolButton = toolbar.Items.Add("", Nothing, AddressOf toolbarClicked)
                toolButton.Tag = intI
                toolButton.ToolTipText = options.programs(intI).desc
                Try
                    If options.programs(intI).iconImage = True Then
                        toolButton.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(options.programs(intI).icon)))
                    Else
                        If options.programs(intI).cmd.Chars(0) = Chr(34) Then
                            toolButton.Image = Icon.ExtractAssociatedIcon(options.programs(intI).cmd.Substring(1, options.programs(intI).cmd.IndexOf(Chr(34), 1) - 1)).ToBitmap
                        Else
                            toolButton.Image = Icon.ExtractAssociatedIcon(Split(options.programs(intI).cmd, " ")(0)).ToBitmap
                        End If
                    End If
                Catch
                    toolButton.Image = Icon.ExtractAssociatedIcon(Application.ExecutablePath).ToBitmap
                End Try
            End If
        Next
        'hide if the program is loaded from startup
        If Environment.GetCommandLineArgs.Length > 1 Then
            If Environment.GetCommandLineArgs(1).ToLower <> "hide" Then
                Me.Show()
                Me.ShowInTaskbar = True
                Me.WindowState = FormWindowState.Maximized
                lstFiles.Update()
            End If
        Else
            Me.Show()
            Me.ShowInTaskbar = True
            Me.WindowState = FormWindowState.Maximized
            lstFiles.Update()
        End If
        ' The sorter is attached only after loading, and files start out sorted on column 0.
        lstFiles.ListViewItemSorter = lvwSubItemSorter
        sortFiles(0)
        ' Without a window manager the maximize above may not resize the window, so the panels'
        ' controls are fitted to the sizes they have now.
        resizeControls()

    End Sub
    Private Sub conMain_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMain.SizeChanged
        resizeControls()
    End Sub

    Private Sub conMain_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles conMain.SplitterMoved
        resizeControls()
    End Sub
    Sub resizeControls()
        expFolders.Height = conMain.Panel1.Height - paddings.foldersH
        expFolders.Width = conMain.Panel1.Width - paddings.foldersW
        lstFiles.Height = conMain.Panel2.Height - paddings.filesH
        lstFiles.Width = conMain.Panel2.Width - paddings.filesW
    End Sub

    Private Sub expFolders_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles expFolders.DragDrop
        'Code taken from: http://www.codeproject.com/KB/dotnet/DragAndDropTopic1.aspx
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Transfer the filenames to a string array
                Dim files As String()
                files = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
                Dim intI As Integer
                For intI = 0 To files.Length - 1
                    'read user response on evil duplicate overwriting
                    If File.Exists(expFolders.SelectedItem.Path & "\" & Path.GetFileName(files(intI))) Then
                        Dim strResult As String = ""
                        Me.Activate()
                        strResult = showFileDialog("A file already exists with that name.  What would you like to call this new file instead?", "Are you sure you want to cancel moving the file?", expFolders.SelectedItem.Path, Path.GetFileName(files(intI)), files(intI), True, True, False)
                        If strResult = CStr(DialogResult.Ignore) Then
                            ' Numbering starts at 0 and takes the first free suffix. With scan.pdf
                            ' and scan (0).pdf present, the file becomes scan (1).pdf.
                            Dim appendix As Integer = 0
                            While File.Exists(expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(files(intI)) & " (" & appendix & ")" & Path.GetExtension(files(intI)))
                                appendix = appendix + 1
                            End While
                            strResult = expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(files(intI)) & " (" & appendix & ")" & Path.GetExtension(files(intI))
                        End If
                        If strResult <> CStr(DialogResult.Cancel) Then
                            File.Move(files(intI), strResult)
                        End If
                    Else
                        File.Move(files(intI), expFolders.SelectedItem.Path & "\" & Path.GetFileName(files(intI)))
                    End If
                Next
            End If
        Catch
            MsgBox("Error")
        End Try
    End Sub

    Private Sub expFolders_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles expFolders.DragEnter
        'Code taken from: http://www.codeproject.com/KB/dotnet/DragAndDropTopic1.aspx
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Any file drop is accepted. The drop handler moves the files rather than copying
                ' them.
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
            MsgBox("Error")
        End Try
    End Sub

    'On Folder Selection...show files and subfolders from the selected folder
    Private Sub expFolders_ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As ExpTreeLib.CShItem) Handles expFolders.ExpTreeNodeSelected
        lstFiles.Items.Clear()
        imgFileIconsL.Images.Clear()
        Me.Cursor = Cursors.WaitCursor
        ' The form is disabled while the list is filled, so nothing can be clicked mid-load.
        Me.Enabled = False
        showFiles()
        Me.Enabled = True
        statModified.Text = ""
        statCreated.Text = ""
        statSize.Text = ""
        If Directory.Exists(expFolders.SelectedItem.Path) Then
            fsUpdates.Path = expFolders.SelectedItem.Path
            ' The parent folder is watched with a filter equal to the selected folder's name, so
            ' changes to the folder itself are seen.
            fsSelectedFolder.Path = Path.Combine(expFolders.SelectedItem.Path, "..")
            fsSelectedFolder.Filter = Path.GetFileName(expFolders.SelectedItem.Path)
        End If
    End Sub
    Private Sub AddImages(ByVal strFileName As String)
        'add images!
        Dim imgIcon As Bitmap
        ' The extension check ignores case. PDFs get a thumbnail, or an icon if thumbnails are
        ' off. JPG, BMP and GIF files are loaded as their own image, from a copy in memory, so the
        ' file is not held.
        If Path.GetExtension(strFileName).ToLower = ".pdf" Then
            imgIcon = getThumbnail(strFileName, options.cache.showThumbnails)
        ElseIf Path.GetExtension(strFileName).ToLower = ".jpg" Then
            imgIcon = Image.FromStream(New MemoryStream(File.ReadAllBytes(strFileName)))
        ElseIf Path.GetExtension(strFileName).ToLower = ".bmp" Then
            imgIcon = Image.FromStream(New MemoryStream(File.ReadAllBytes(strFileName)))
        ElseIf Path.GetExtension(strFileName).ToLower = ".gif" Then
            imgIcon = Image.FromStream(New MemoryStream(File.ReadAllBytes(strFileName)))
        Else
            imgIcon = Icon.ExtractAssociatedIcon(strFileName).ToBitmap
        End If
        ' When no image was produced, the file's associated shell icon is used instead.
        If imgIcon Is Nothing Then
            imgIcon = Icon.ExtractAssociatedIcon(strFileName).ToBitmap
        End If
        ' Images are keyed by full path, so two folders never share an entry. Choosing a folder
        ' clears them.
        imgFileIconsL.Images.Add(strFileName, imgIcon)

    End Sub
    Sub showFiles()
        Dim strFiles As String()
        Dim strFolder As String = expFolders.SelectedItem.Path
        If strFolder IsNot Nothing Then
            If Directory.Exists(strFolder) Then
                Dim strFile As String
                Dim flv As ListViewItem
                Dim intCount As Integer = 0
                Try
                    strFiles = Directory.GetFiles(strFolder)
                    ' The image list is detached while items are added with image index -1. It is
                    ' attached again afterwards, and keys are assigned in one pass.
                    lstFiles.LargeImageList = Nothing
                    For Each strFile In strFiles
                        intCount = intCount + 1
                        'Adds a new item in the list view width the general icon
                        flv = lstFiles.Items.Add(Path.GetFileName(strFile), -1)
                        flv.Name = flv.Text
                        flv.Tag = strFile
                        flv.SubItems.Add(File.GetLastWriteTime(strFile).ToString).Name = "modified"
                        flv.SubItems.Add(File.GetCreationTime(strFile).ToString).Name = "created"
                        flv.SubItems.Add(New FileInfo(strFile).Length).Name = "size"

                        ' Progress is a percentage of files handled, capped at 100. For 3 of 4
                        ' files it is 75.
                        If (intCount / strFiles.Length) * 100 > 100 Then statProgress.Value = 100 Else statProgress.Value = (intCount / strFiles.Length) * 100
                        'add actual icon
                        AddImages(strFile)

                    Next
                    lstFiles.LargeImageList = imgFileIconsL
                    For Each flv In lstFiles.Items
                        ' ImageKey is the full path kept in Tag, which is the key AddImages stores
                        ' the image under.
                        flv.ImageKey = flv.Tag
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            End If
        End If
        strFiles = Nothing
        statProgress.Value = 0
        lstFiles.Update()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub lstFiles_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstFiles.AfterLabelEdit
        ' e.Label is Nothing when the edit was cancelled, and the file is then left alone.
        If e.Label IsNot Nothing Then
            ' Under Mono, Enter in the edit box leaves a line break at the end of the label.
            Dim strLabel As String = e.Label.TrimEnd(ControlChars.Cr, ControlChars.Lf)
            ' The edited item's text still holds the old name here, so it gives the source path.
            ' The new path is then stored back in Tag.
            File.Move(expFolders.SelectedItem.Path & "\" & lstFiles.Items(e.Item).Text, expFolders.SelectedItem.Path & "\" & strLabel)
            lstFiles.Items.Item(e.Item).Tag = expFolders.SelectedItem.Path & "\" & strLabel
            ' The folder watcher's events update the list, and they find the item by its old name.
            e.CancelEdit = True
        End If
    End Sub
End Class
