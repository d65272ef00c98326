Imports System.IO
Imports ExpTreeLib
Imports System.Runtime.InteropServices.ComTypes
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form Events handlers"
    'tags: with the full path of the file

#Region "Drag File to listview"
    Private Sub lstFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragDrop
        Dim filenames() As String
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim count As Integer
                filenames = e.Data.GetData(DataFormats.FileDrop)
                For count = 0 To filenames.Length - 1
                    ' The target folder is always the folder selected in the tree.
                    If File.Exists(expFolders.SelectedItem.Path & "\" & Path.GetFileName(filenames(count))) Then
                        Dim newFile As String = ""
                        Me.Activate()
                        newFile = showFileDialog("A file already exists with that name.  What would you like to call this new file instead?", "Are you sure you want to cancel moving the file?", expFolders.SelectedItem.Path, Path.GetFileName(filenames(count)), filenames(count), True, True)
                        ' Numbering starts at 0, so a clash on "scan.pdf" gives "scan (0).pdf",
                        ' then "scan (1).pdf" if that also exists.
                        If newFile = CStr(DialogResult.Ignore) Then
                            Dim appendix As Integer = 0
                            Do While (File.Exists(expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(filenames(count)) & " (" & appendix & ")" & Path.GetExtension(filenames(count))) = True)
                                appendix += 1
                            Loop
                            newFile = expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(filenames(count)) & " (" & appendix & ")" & Path.GetExtension(filenames(count))
                        End If
                        ' On Cancel the dropped file is left where it is.
                        If newFile <> CStr(DialogResult.Cancel) Then
                            File.Move(filenames(count), newFile)
                        End If
                    Else
                        File.Move(filenames(count), expFolders.SelectedItem.Path & "\" & Path.GetFileName(filenames(count)))
                    End If
                Next
            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
                Dim files() As String
                Dim fileIndex As Integer = -1
                Dim strpos As Integer
                Dim b, b2 As Byte

                Try
                    'FileGroupDescriptor contains the names of all dragged items (one item can also mean a list of files)
                    Dim fgdStream As Stream = e.Data.GetData("FileGroupDescriptor")

                    'the first 4 Bytes contain an integer that is the number of files contained in FGD
                    'the next bytes contain the filenames that are delimited by several Chr(0)
                    b = CByte(fgdStream.ReadByte)


                    ' Reads exactly fgdStream.Length bytes in total, so ReadByte never returns -1,
                    ' which CByte would reject with an OverflowException. The last byte read is
                    ' never appended.
                    For strpos = 0 To fgdStream.Length - 2
                        'write into tmp variable
                        If b2 = 0 AndAlso b > 0 Then
                            If fileIndex = -1 Then
                                ' The first resize makes two slots, and later resizes keep the
                                ' upper bound at least equal to fileIndex after the increment.
                                ReDim Preserve files(fileIndex + 2)
                            Else
                                ReDim Preserve files(fileIndex + 1)
                            End If
                            'something was written before (filename) and now there is a Null Char
                            fileIndex += 1
                            files(fileIndex) = Convert.ToChar(b)
                        ElseIf b2 > 0 AndAlso b > 0 Then
                            'concatenate the chars to a String
                            files(fileIndex) &= Convert.ToChar(b)
                        End If
                        b2 = b
                        b = CByte(fgdStream.ReadByte)
                    Next
                    'close the stream
                    fgdStream.Close()

                    Dim contentStream As MemoryStream
                    Dim allBytes() As Byte
                    contentStream = e.Data.GetData("FileContents", True)
                    ReDim allBytes(contentStream.Length)
                    contentStream.Position = 0
                    contentStream.Read(allBytes, 0, contentStream.Length)

                    ' ----- Filecontents is the directory of an Outlook folder
                    'write all files into the memoryStream
                    'but a files can be a directory
                    '--> so the filendex is not equivalent to the index of the files

                    For fileIndex = 1 To files.Length - 1
                        'stream contains the content of one file of the drop

                        Dim newFile As String = ""
                        files(fileIndex) = Path.GetFileName(files(fileIndex))
                        If File.Exists(expFolders.SelectedItem.Path & "\" & files(fileIndex)) Then
                            Me.Activate()
                            newFile = showFileDialog("A file already exists with that name.  What would you like to call this new file instead?", "Are you sure you want to cancel moving this file?", expFolders.SelectedItem.Path, Path.GetFileName(files(fileIndex)), "", True, True)
                            If newFile = CStr(DialogResult.Ignore) Then
                                Dim appendix As Integer = 0
                                Do While (File.Exists(expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(files(fileIndex)) & " (" & appendix & ")" & Path.GetExtension(files(fileIndex))) = True)
                                    appendix += 1
                                Loop
                                newFile = expFolders.SelectedItem.Path & "\" & Path.GetFileNameWithoutExtension(files(fileIndex)) & " (" & appendix & ")" & Path.GetExtension(files(fileIndex))
                            End If
                        Else
                            newFile = expFolders.SelectedItem.Path & "\" & files(fileIndex)
                        End If
                        If newFile <> CStr(DialogResult.Cancel) Then
                            ' Requests file n through the COM interface, because the managed
                            ' GetData has no way to pass an item index.
                            contentStream = getDragDropOutlookFile(fileIndex - 1, e.Data)
                            ' Bytes go straight to BaseStream, so no text encoding is applied.
                            ' WriteTo copies the whole buffer whatever the stream's Position is.
                            Dim fileWriter As New StreamWriter(newFile)
                            contentStream.WriteTo(fileWriter.BaseStream)
                            fileWriter.Flush()
                            fileWriter.Close()
                        End If
                    Next
                Catch ioe As Exception
                    MsgBox(ioe.Message)
                    'One of the files for some reason cannot be moved

                End Try
            End If
        Catch
            MsgBox("Error")
        End Try
    End Sub

    Public Function getDragDropOutlookFile(ByVal Indx As Integer, ByVal dropData As System.Windows.Forms.IDataObject) As System.IO.MemoryStream
        Dim dropObject As System.Runtime.InteropServices.ComTypes.IDataObject = dropData
        Dim fmtetc As FORMATETC
        Dim enumFmtetc As IEnumFORMATETC
        Dim allBytes() As Byte
        Dim outputStream As New MemoryStream()

        ReDim allBytes(1024)

        ' Fill the format Etc with the format we want
        Dim contentsFormat As DataFormats.Format = DataFormats.GetFormat("FileContents")

        enumFmtetc = dropObject.EnumFormatEtc(DATADIR.DATADIR_GET)
        Dim numOfFormats As Integer = dropData.GetFormats().Length
        Dim rgelt(numOfFormats) As FORMATETC
        Dim pceltFetched(numOfFormats) As Integer
        enumFmtetc.Next(numOfFormats, rgelt, pceltFetched)

        ' Query IDataObject for all supported formats
        ' find the index of our format in the format array
        Dim formatIndex As Integer = Array.IndexOf(dropData.GetFormats(), contentsFormat.Name)

        ' obviously if formatIndex == -1 then it wasn't found either at
        ' the system level or as a CLR registered user defined type
        fmtetc = rgelt(formatIndex)
        ' lindex picks which dropped item's contents are returned.
        fmtetc.lindex = Indx

        Dim medium As STGMEDIUM
        dropObject.GetData(fmtetc, medium)

        ' Get the IStream from the returned medium, it's stored in the ptr member
        Dim dataStream As System.Runtime.InteropServices.ComTypes.IStream = System.Runtime.InteropServices.Marshal.GetObjectForIUnknown(medium.unionmember)

        ' Read out all the bytes into the memory stream
        ' IStream.Read requires you pass in an address of where to put the number
        ' of read bytes, so we need to allocate memory and in a try/finally 
        ' block ensure we also free the memory
        Dim bytesRead As ULong = 0
        ' IStream.Read writes a 32-bit count of bytes read here. Eight bytes leaves room for it.
        Dim ptr As IntPtr = Marshal.AllocHGlobal(8)

        ' We want to make sure that 'read' was initialized to 0 as IStream.Read expects it to be
        Marshal.StructureToPtr(bytesRead, ptr, True)

        Try
            Do
                ' Reads at most 1024 bytes per call into a 1025-byte buffer. The loop ends when a
                ' read returns 0 bytes.
                dataStream.Read(allBytes, 1024, ptr)
                bytesRead = Marshal.PtrToStructure(ptr, GetType(UInt32))
                If bytesRead <> 0 Then
                    outputStream.Write(allBytes, 0, bytesRead)
                End If
            Loop While bytesRead <> 0
        Finally
            Marshal.FreeHGlobal(ptr)
        End Try
        ' Position is left at the end after the writes.
        Return outputStream
    End Function

    Private Sub lstFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
                Exit Sub
            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
            MsgBox("Error")
        End Try
    End Sub
#End Region

    Private Sub lstFiles_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstFiles.ItemChecked
        ' Counts checked items, not selected ones.
        ListCheckedFilesLabel.Text = lstFiles.CheckedItems.Count & " Files Checked"
    End Sub
    Private Sub lstFiles_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstFiles.ItemDrag
        ' With no selection the upper bound is -1, which gives an empty array.
        Dim dropPaths(lstFiles.SelectedItems.Count - 1) As String
        For c = 0 To lstFiles.SelectedItems.Count - 1
            dropPaths(c) = lstFiles.SelectedItems.Item(c).Tag
        Next
        Dim dragDropObject As New DataObject(DataFormats.FileDrop, dropPaths)
        Me.DoDragDrop(dragDropObject, DragDropEffects.All)
    End Sub
    Private Sub lstFiles_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstFiles.ItemSelectionChanged
        If lstFiles.SelectedItems.Count >= 1 Then
            statModified.Text = "Modified: " & lstFiles.SelectedItems(0).SubItems("modified").Text
            statCreated.Text = "Created: " & lstFiles.SelectedItems(0).SubItems("created").Text
            ' A Long holds the byte count of a file of 2 GB or more.
            Dim lngSize As Long = lstFiles.SelectedItems(0).SubItems("size").Text
            Dim strSize As String
            If lngSize < 1000 Then
                strSize = lngSize & "B"
            ElseIf lngSize >= 1000 And lngSize < 1000000 Then
                ' Divides by 1024 and rounds to two decimals. For example, 1500 gives 146.48,
                ' which CInt turns into 146, shown as "1.46KB". Values from 1000 to 1023 show
                ' below 1KB, such as "0.98KB".
                strSize = (CInt(lngSize / (1024) * 100) / 100) & "KB"
            Else
                ' For example, 2,500,000 / 1,048,576 * 100 = 238.4, which becomes 238, shown as
                ' "2.38MB".
                strSize = (CInt(lngSize / (1024 * 1024) * 100) / 100) & "MB"
            End If
            statSize.Text = "Size: " & strSize
            statName.Text = lstFiles.SelectedItems(0).Text
        Else
            statModified.Text = ""
            statCreated.Text = ""
            statSize.Text = ""
            statName.Text = ""
        End If
    End Sub

    Private Sub FilenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilenameToolStripMenuItem.Click
        'attach the list view item sorter to the listFiles 
        lstFiles.ListViewItemSorter = lvwSubItemSorter
        sortFiles(0)
        ' Order is read after sortFiles has flipped or reset it, so the arrow shows the new
        ' direction. Each click loads the image again from the startup folder.
        If lvwSubItemSorter.Order = SortOrder.Ascending Then
            FilenameToolStripMenuItem.Image = Image.FromFile(Path.Combine(Application.StartupPath, "down.png"))
            LastModifiedToolStripMenuItem.Image = Nothing
        Else
            FilenameToolStripMenuItem.Image = Image.FromFile(Path.Combine(Application.StartupPath, "up.png"))
            LastModifiedToolStripMenuItem.Image = Nothing
        End If
    End Sub

    Private Sub LastModifiedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastModifiedToolStripMenuItem.Click
        'attach the list view item sorter to the listFiles 
        lstFiles.ListViewItemSorter = lvwSubItemSorter
        sortFiles(1)
        If lvwSubItemSorter.Order = SortOrder.Ascending Then
            LastModifiedToolStripMenuItem.Image = Image.FromFile(Path.Combine(Application.StartupPath, "down.png"))
            FilenameToolStripMenuItem.Image = Nothing
        Else
            LastModifiedToolStripMenuItem.Image = Image.FromFile(Path.Combine(Application.StartupPath, "up.png"))
            FilenameToolStripMenuItem.Image = Nothing
        End If
    End Sub

    Public Sub sortFiles(ByVal subIndex As Integer)
        ' Clicking the same column again flips the direction. A different column always starts
        ' Ascending.
        If subIndex = lvwSubItemSorter.SortColumn Then
            'if we clicked the same column, flip the ascending boolean
            If lvwSubItemSorter.Order = SortOrder.Ascending Then
                lvwSubItemSorter.Order = SortOrder.Descending
            Else
                lvwSubItemSorter.Order = SortOrder.Ascending
            End If
        Else
            'new column
            lvwSubItemSorter.SortColumn = subIndex
            lvwSubItemSorter.Order = SortOrder.Ascending
        End If

        'resort the items
        lstFiles.Sort()

    End Sub
#End Region

#Region "File system updates"
    Private Sub fsUpdates_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles fsUpdates.Created
        If Directory.Exists(e.FullPath) Then
            ' Detached so that RefreshTree does not run expFolders_ExpTreeNodeSelected. It is
            ' reattached right after.
            RemoveHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
            expFolders.RefreshTree(Nothing)
            AddHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
        Else
            Dim lstViewItem As ListViewItem
            ' Called before Items.Add, which uses e.FullPath as the image key.
            AddImages(e.FullPath)

            lstViewItem = lstFiles.Items.Add(e.Name, e.FullPath)
            ' Name and Text are kept equal, and Tag holds the full path that ItemDrag puts into
            ' the FileDrop data.
            lstViewItem.Name = lstViewItem.Text
            lstViewItem.Tag = e.FullPath
            ' These sub-item names are the keys read in lstFiles_ItemSelectionChanged. "size" is
            ' stored as a byte count.
            lstViewItem.SubItems.Add(File.GetLastWriteTime(e.FullPath).ToString()).Name = "modified"
            lstViewItem.SubItems.Add(File.GetCreationTime(e.FullPath).ToString()).Name = "created"
            lstViewItem.SubItems.Add(New FileInfo(e.FullPath).Length).Name = "size"
        End If
    End Sub

    Private Sub fsUpdates_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles fsUpdates.Deleted
        ' The item is found by its whole name, which is its key. No match is treated as a folder
        ' change, and the tree is refreshed instead.
        Dim lstViewItem As ListViewItem = lstFiles.Items(e.Name)
        If lstViewItem Is Nothing Then
            RemoveHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
            expFolders.RefreshTree(Nothing)
            AddHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
        Else
            lstFiles.AutoArrange = True
            lstViewItem.Remove()
            lstFiles.AutoArrange = False
        End If
    End Sub

    Private Sub fsUpdates_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles fsUpdates.Renamed
        Dim lstViewItem As ListViewItem = lstFiles.Items(e.OldName)
        If lstViewItem Is Nothing Then
            RemoveHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
            expFolders.RefreshTree(Nothing)
            AddHandler expFolders.ExpTreeNodeSelected, AddressOf expFolders_ExpTreeNodeSelected
        Else
            lstFiles.AutoArrange = True
            lstViewItem.Tag = e.FullPath
            ' SubItems(0) is the item's own text, so setting Text below leaves the display as
            ' e.Name.
            lstViewItem.SubItems(0).Text = e.FullPath
            lstViewItem.Name = e.Name
            lstViewItem.Text = e.Name
            lstFiles.AutoArrange = False
        End If
    End Sub

    Private Sub fsSelectedFolder_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles fsSelectedFolder.Deleted
        expFolders.RefreshTree(Nothing)
    End Sub

    Private Sub fsSelectedFolder_Renamed(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs) Handles fsSelectedFolder.Renamed
        expFolders.RefreshTree(Nothing)
    End Sub

    Function isFileInUse(ByVal sFileName As String) As Integer
        ' Macro to check whether a file is in use.  This macro 
        ' checks whether the file can be opened in ReadWrite 
        ' share-mode: if the file can be opended in this mode, then
        ' the file is not in use. 

        ' We are opening in Binary mode, so that the macro works for
        ' all files, including those containing binary data.
        On Error Resume Next

        Dim iFileNum As Integer = FreeFile()
        ' The file opens only if no other process holds it in a way that conflicts with ReadWrite
        ' access and LockRead sharing.
        FileOpen(iFileNum, sFileName, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockRead)
        FileClose(iFileNum)

        ' Only the IOException that another program's hold gives counts as in use: a denied access
        ' or a missing folder doesn't end by waiting. True converts to -1 for the Integer return.
        Return (Err.Number > 0 AndAlso Err.GetException().GetType() Is GetType(IOException))
    End Function
#End Region

#Region "File system watcher"
    Private Sub fsScans_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles fsScans.Created
        Me.Activate()
        Dim newFile As String = newScanFound(e.FullPath)
        ' Shows the scansTo folder so that the moved scan can be found in the list and selected.
        expFolders.ExpandANode(options.scansTo)
        lstFiles.SelectedItems.Clear()
        Dim lstViewItem As ListViewItem = lstFiles.Items(Path.GetFileName(newFile))
        If Not lstViewItem Is Nothing Then
            lstViewItem.Selected = True
            lstViewItem.EnsureVisible()
        End If
        Me.Focus()
        lstFiles.Focus()
    End Sub

    Public Function newScanFound(ByVal file As String) As String
        Dim appendix As Integer
        ' Without the filename prompt the scan keeps its name, numbered as on Automatic.
        Dim newFile As String = CStr(DialogResult.Ignore)
        ' isFileInUse returns -1 (True) while the file is in use, so this waits until the scan can
        ' be opened. DoEvents keeps the form responsive, and other events can run during the wait.
        ' A scan deleted or renamed meanwhile is not waited on, nor opened, which would make it
        ' again as an empty file, nor moved.
        Do While IO.File.Exists(file) AndAlso isFileInUse(file) <> 0
            Application.DoEvents()
        Loop
        If Not IO.File.Exists(file) Then Return ""
        ' .xst files are never moved. They are deleted only when removeXST is set, and the
        ' comparison ignores case.
        If Path.GetExtension(file).ToLower() = ".xst" Then
            If options.removeXST Then
                IO.File.Delete(file)
            End If
            Return ""
        Else
            If options.filenamePrompt Then
                ' Called before the dialog, which loads a thumbnail for this same path.
                modCache.removeCacheFile(file)
                newFile = showFileDialog("What would you like to name the new scan?", "Are you sure you want to cancel moving the new scan?", options.scansTo, Path.GetFileName(file), file, True, True)
            End If
            If newFile = CStr(DialogResult.Ignore) Then
                ' Ignore keeps the original name unless it clashes in scansTo. Only then does it use
                ' the "name (n).ext" numbering.
                If IO.File.Exists(options.scansTo & "\" & Path.GetFileName(file)) Then
                    appendix = 0
                    Do While IO.File.Exists(options.scansTo & "\" & Path.GetFileNameWithoutExtension(file) & " (" & appendix & ")" & Path.GetExtension(file))
                        appendix += 1
                    Loop
                    newFile = options.scansTo & "\" & Path.GetFileNameWithoutExtension(file) & " (" & appendix & ")" & Path.GetExtension(file)
                Else
                    newFile = options.scansTo & "\" & Path.GetFileName(file)
                End If
            End If
            If newFile <> CStr(DialogResult.Cancel) Then
                IO.File.Move(file, newFile)
                If options.misc.autoEditPDFs AndAlso Path.GetExtension(newFile).ToLower = ".pdf" Then
                    Dim info As New FileInfo(newFile)
                    info.IsReadOnly = False
                End If
                ' A minimized window is restored maximized and put back in the taskbar once a scan
                ' has been moved.
                If WindowState = FormWindowState.Minimized Then
                    Me.Show()
                    ShowInTaskbar = True
                    WindowState = FormWindowState.Maximized
                    lstFiles.Update()
                End If
            End If
            Return newFile
        End If
    End Function
#End Region

#Region "System tray"
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Set before closeProgram so the flag is already true while that call runs.
        Me.seriouslyExit = True
        closeProgram()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Me.Show()
        ShowInTaskbar = True
        Me.WindowState = FormWindowState.Maximized
        Me.lstFiles.Update()
    End Sub

    ''' <summary>
    ''' Fills the shared default instance of frmFileDialog, so every setting is written on each
    ''' call, because values from the previous call stay on the form. On OK it returns path &amp;
    ''' "\" &amp; name, which always has a backslash and so can never equal a DialogResult's number.
    ''' Any other result comes back as that number, which callers test as CStr(DialogResult.Cancel)
    ''' or CStr(DialogResult.Ignore).
    ''' </summary>
    Public Function showFileDialog(ByVal prompt As String, ByVal cancelWarning As String, ByVal path As String, ByVal file As String, Optional ByVal thumbnail As String = "", Optional ByVal validateFile As Boolean = False, Optional ByVal usePathToValidate As Boolean = False, Optional ByVal justConfirm As Boolean = False) As String
        My.Forms.frmFileDialog.lblFileDialogPrompt.Text = prompt
        My.Forms.frmFileDialog.lblFileDialogPath.Text = path
        My.Forms.frmFileDialog.txtFileDialogFile.Text = file
        Dim result As DialogResult
        If thumbnail = "" Then
            My.Forms.frmFileDialog.Size = New Size(322, 184)
        Else
            My.Forms.frmFileDialog.Size = New Size(464, 184)
            My.Forms.frmFileDialog.picFileDialogThumbnail.Image = modCache.getThumbnail(thumbnail, True)
            My.Forms.frmFileDialog.lblFileDialogPath.SendToBack()
            My.Forms.frmFileDialog.picFileDialogThumbnail.BringToFront()
        End If
        My.Forms.frmFileDialog.validateFilename = validateFile
        My.Forms.frmFileDialog.usePath = usePathToValidate
        My.Forms.frmFileDialog.cancelWarning = cancelWarning
        If justConfirm Then
            My.Forms.frmFileDialog.txtFileDialogFile.Visible = False
            My.Forms.frmFileDialog.chkFileDialogKeepExtention.Visible = False
            My.Forms.frmFileDialog.btnFileDialogAutomatic.Visible = False
        Else
            My.Forms.frmFileDialog.txtFileDialogFile.Visible = True
            My.Forms.frmFileDialog.chkFileDialogKeepExtention.Visible = True
            My.Forms.frmFileDialog.btnFileDialogAutomatic.Visible = True
        End If
        ' Runs after the justConfirm block, so this visibility for btnFileDialogAutomatic
        ' overrides the value set there.
        If cancelWarning = "" Then
            My.Forms.frmFileDialog.btnFileDialogAutomatic.Visible = False
        Else
            My.Forms.frmFileDialog.btnFileDialogAutomatic.Visible = True
        End If
        result = My.Forms.frmFileDialog.ShowDialog()
        If result = DialogResult.OK Then
            Return path & "\" & My.Forms.frmFileDialog.txtFileDialogFile.Text
        Else
            Return CStr(result)
        End If
    End Function

    Private Sub systray_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles systray.MouseDoubleClick
        Me.Show()
        ShowInTaskbar = True
        Me.WindowState = FormWindowState.Maximized
        Me.lstFiles.Update()
    End Sub

#End Region

#Region "Checking and selecting"
    Sub checkFiles(ByVal files As IEnumerable, ByVal check As Boolean)
        For Each flv As ListViewItem In files
            flv.Checked = check
        Next
    End Sub

    Private Sub CheckAllFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllFilesToolStripMenuItem.Click, CheckAllFilesToolStripMenuItem1.Click
        checkFiles(lstFiles.Items, True)
    End Sub

    Private Sub UncheckAllFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncheckAllFilesToolStripMenuItem.Click, UncheckAllFilesToolStripMenuItem1.Click, UncheckAllToolStripMenuItem.Click
        checkFiles(lstFiles.Items, False)
    End Sub

    Private Sub CheckAllSelectedFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllSelectedFilesToolStripMenuItem.Click, CheckAllSelectedFilesToolStripMenuItem1.Click
        checkFiles(lstFiles.SelectedItems, True)
    End Sub

    Private Sub UncheckSelectedFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncheckSelectedFilesToolStripMenuItem.Click, UncheckAllSelectedFilesToolStripMenuItem.Click
        checkFiles(lstFiles.SelectedItems, False)
    End Sub

    Private Sub SelectAndCheckAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAndCheckAllToolStripMenuItem.Click
        SelectAllToolStripMenuItem.PerformClick()
        checkFiles(lstFiles.Items, True)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        For Each flv As ListViewItem In lstFiles.Items
            flv.Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Lists the checked files in frmCheckedFiles, in the same order, and unchecks in the list each
    ''' file the user unchecked there.
    ''' </summary>
    Private Sub ListCheckedFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListCheckedFilesToolStripMenuItem.Click, ShowChekedFilesToolStripMenuItem.Click, CheckedDocumentsToolStripMenuItem.Click, ListCheckedFilesLabel.Click
        Dim checkedFiles(lstFiles.CheckedItems.Count - 1) As ListViewItem
        lstFiles.CheckedItems.CopyTo(checkedFiles, 0)
        If frmCheckedFiles.ShowDialog() = DialogResult.OK Then
            For intI As Integer = 0 To checkedFiles.Length - 1
                checkedFiles(intI).Checked = frmCheckedFiles.clstCheckedFiles.GetItemChecked(intI)
            Next
        End If
    End Sub
#End Region

#Region "Splitting and merging"
    ''' <summary>
    ''' Opens a PDF through Acrobat's automation object, which the caller closes.
    ''' </summary>
    Function openPDF(ByVal file As String) As Object
        Dim pdf As Object = CreateObject("AcroExch.PDDoc")
        If pdf.Open(file) = 0 Then Throw New FileNotFoundException("The file '" & file & "' could not be opened as a PDF.")
        Return pdf
    End Function

    ''' <summary>
    ''' Writes pageCount pages of the opened PDF, from firstPage (counted from 0) on, to a new PDF
    ''' beside the file, named "name (n).pdf" with the first free n.
    ''' </summary>
    Sub savePDFPart(ByVal source As Object, ByVal file As String, ByVal firstPage As Integer, ByVal pageCount As Integer)
        Dim part As Object = CreateObject("AcroExch.PDDoc")
        part.Create()
        part.InsertPages(-1, source, firstPage, pageCount, 0)
        part.Save(1, numberedName(file, Path.GetDirectoryName(file)))
        part.Close()
    End Sub

    ''' <summary>
    ''' Opens each selected PDF and hands it, with its page count, to the command's work. A PDF of
    ''' one page is only reported, under the command's title.
    ''' </summary>
    Sub eachSelectedPDF(ByVal title As String, ByVal work As Action(Of ListViewItem, Object, Integer))
        Try
            For Each flv As ListViewItem In lstFiles.SelectedItems
                If Path.GetExtension(flv.Tag).ToLower = ".pdf" Then
                    Dim pdf As Object = openPDF(flv.Tag)
                    Dim pageCount As Integer = pdf.GetNumPages
                    If pageCount = 1 Then
                        MsgBox("'" & flv.Text & "' has only one page.", MsgBoxStyle.Exclamation, title)
                    Else
                        work(flv, pdf, pageCount)
                    End If
                    pdf.Close()
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SplitDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitDocumentToolStripMenuItem.Click, SplitDocumentToolStripMenuItem1.Click, SplitDocumentToolStripMenuItem2.Click
        eachSelectedPDF("Split Document",
            Sub(flv, pdf, pageCount)
                For intI As Integer = 0 To pageCount - 1
                    savePDFPart(pdf, flv.Tag, intI, 1)
                Next
            End Sub)
    End Sub

    Private Sub ManuallySplitDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManuallySplitDocumentToolStripMenuItem.Click, ManuallySplitDocumentToolStripMenuItem1.Click, ManuallySplitToolStripMenuItem.Click
        If lstFiles.SelectedItems.Count = 0 OrElse Path.GetExtension(lstFiles.SelectedItems(0).Tag).ToLower <> ".pdf" Then Exit Sub
        Dim file As String = lstFiles.SelectedItems(0).Tag
        Dim strPages As String = InputBox("Start new documents at pages (e.g. 3,5):", "Manually Split Document")
        If strPages.Trim = "" Then Exit Sub
        Try
            Dim pdf As Object = openPDF(file)
            Dim pageCount As Integer = pdf.GetNumPages
            ' Each document runs from its first page to the page before the next one's.
            Dim starts As New List(Of Integer)
            starts.Add(1)
            For Each strPage As String In Split(strPages, ",")
                If Not IsNumeric(strPage) OrElse CInt(strPage) < 2 OrElse CInt(strPage) > pageCount Then
                    pdf.Close()
                    MsgBox("'" & strPage.Trim & "' is not a page from 2 to " & pageCount & ".", MsgBoxStyle.Exclamation, "Manually Split Document")
                    Exit Sub
                End If
                If Not starts.Contains(CInt(strPage)) Then starts.Add(CInt(strPage))
            Next
            starts.Sort()
            starts.Add(pageCount + 1)
            For intI As Integer = 0 To starts.Count - 2
                savePDFPart(pdf, file, starts(intI) - 1, starts(intI + 1) - starts(intI))
            Next
            pdf.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RemoveFirstPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFirstPageToolStripMenuItem.Click, RemoveFirstPageToolStripMenuItem1.Click, RemoveFirstPageToolStripMenuItem2.Click
        removePage(True)
    End Sub

    Private Sub RemoveLastPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveLastPageToolStripMenuItem.Click, RemoveLastPageToolStripMenuItem1.Click, RemoveLastPageToolStripMenuItem2.Click
        removePage(False)
    End Sub

    ''' <summary>
    ''' Removes the first or the last page of each selected PDF and saves it over the file.
    ''' </summary>
    Sub removePage(ByVal firstPage As Boolean)
        eachSelectedPDF("Remove Page",
            Sub(flv, pdf, pageCount)
                Dim intPage As Integer = If(firstPage, 0, pageCount - 1)
                pdf.DeletePages(intPage, intPage)
                pdf.Save(1, flv.Tag)
            End Sub)
    End Sub

    Private Sub MergeDocumentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeDocumentsToolStripMenuItem.Click, MergeDocumentsToolStripMenuItem1.Click, MergingToolStripMenuItem.Click
        Dim files As New List(Of String)
        For Each flv As ListViewItem In lstFiles.CheckedItems
            If Path.GetExtension(flv.Tag).ToLower = ".pdf" Then files.Add(flv.Tag)
        Next
        If files.Count < 2 Then
            MsgBox("Check at least two PDFs to merge.", MsgBoxStyle.Exclamation, "Merge Documents")
            Exit Sub
        End If
        Dim newFile As String = showFileDialog("What would you like to call the merged document?", "", expFolders.SelectedItem.Path, "Merged.pdf", "", True, True)
        If newFile = CStr(DialogResult.Cancel) Then Exit Sub
        Try
            Dim merged As Object = CreateObject("AcroExch.PDDoc")
            merged.Create()
            For Each file As String In files
                Dim pdf As Object = openPDF(file)
                merged.InsertPages(merged.GetNumPages - 1, pdf, 0, pdf.GetNumPages, 0)
                pdf.Close()
            Next
            merged.Save(1, newFile)
            merged.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Form listview context menu selections"
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, filesOpen.Click, lstFiles.MouseDoubleClick
        For Each flv As ListViewItem In lstFiles.SelectedItems
            ' Mono starts no associated program for a document, so there xdg-open opens it.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", Chr(34) & flv.Tag & Chr(34))
            Else
                Process.Start(CStr(flv.Tag))
            End If
        Next
    End Sub

    Private Sub filesDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filesDelete.Click
        Dim strFiles As String
        If lstFiles.SelectedItems.Count = 0 Then Exit Sub
        If lstFiles.SelectedItems.Count = 1 Then
            strFiles = "'" & lstFiles.SelectedItems(0).Text & "'"
        Else
            strFiles = "these " & lstFiles.SelectedItems.Count & " files"
        End If
        ' The folder watcher takes the deleted files out of the list.
        If MsgBox("Are you sure you want to delete " & strFiles & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete") = MsgBoxResult.Yes Then
            For Each flv As ListViewItem In lstFiles.SelectedItems
                File.Delete(flv.Tag)
            Next
        End If
    End Sub

    Private Sub filesDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filesDuplicate.Click
        If lstFiles.SelectedItems.Count = 0 Then Exit Sub
        Dim strFile As String = lstFiles.SelectedItems(0).Tag
        Dim newFile As String = showFileDialog("What would you like to call the copy?", "", expFolders.SelectedItem.Path, Path.GetFileName(strFile), "", True, True)
        If newFile <> CStr(DialogResult.Cancel) Then
            File.Copy(strFile, newFile)
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, filesCopy.Click
        Dim files As New Specialized.StringCollection
        For Each flv As ListViewItem In lstFiles.SelectedItems
            files.Add(flv.Tag)
        Next
        If files.Count > 0 Then Clipboard.SetFileDropList(files)
    End Sub

    ''' <summary>
    ''' Copies the clipboard's files into the selected folder, asking about a name that is already
    ''' there, as the drops onto the list do.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, filesPaste.Click
        If Not Clipboard.ContainsFileDropList() Then Exit Sub
        Try
            For Each strFile As String In Clipboard.GetFileDropList()
                Dim newFile As String = expFolders.SelectedItem.Path & "\" & Path.GetFileName(strFile)
                If File.Exists(newFile) Then
                    Me.Activate()
                    newFile = showFileDialog("A file already exists with that name.  What would you like to call this new file instead?", "Are you sure you want to cancel copying the file?", expFolders.SelectedItem.Path, Path.GetFileName(strFile), "", True, True)
                    If newFile = CStr(DialogResult.Ignore) Then newFile = numberedName(strFile, expFolders.SelectedItem.Path)
                End If
                If newFile <> CStr(DialogResult.Cancel) Then
                    File.Copy(strFile, newFile)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The file's name in the folder as "name (n).ext", with the first free n from 0.
    ''' </summary>
    Function numberedName(ByVal file As String, ByVal folder As String) As String
        Dim appendix As Integer = 0
        Do While (IO.File.Exists(folder & "\" & Path.GetFileNameWithoutExtension(file) & " (" & appendix & ")" & Path.GetExtension(file)) = True)
            appendix += 1
        Loop
        Return folder & "\" & Path.GetFileNameWithoutExtension(file) & " (" & appendix & ")" & Path.GetExtension(file)
    End Function

    Private Sub RefreshThumbnailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshThumbnailToolStripMenuItem.Click
        For Each flv As ListViewItem In lstFiles.SelectedItems
            modCache.removeCacheFile(flv.Tag)
            imgFileIconsL.Images.RemoveByKey(flv.Tag)
            AddImages(flv.Tag)
            flv.ImageKey = flv.Tag
        Next
    End Sub

    ''' <summary>
    ''' Editing a file is enabled by clearing its read-only attribute and disabled by setting it.
    ''' </summary>
    Private Sub EnableEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableEditingToolStripMenuItem.Click, DisableEditingToolStripMenuItem.Click
        For Each flv As ListViewItem In lstFiles.SelectedItems
            Dim info As New FileInfo(flv.Tag)
            info.IsReadOnly = (sender Is DisableEditingToolStripMenuItem)
        Next
    End Sub

    Private Sub ctxFiles_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxFiles.Opening
        filesStatus.Text = lstFiles.SelectedItems.Count & " Files Selected"
        filesCopy.Enabled = lstFiles.SelectedItems.Count > 0
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("PDF Organizer v1.0", MsgBoxStyle.Information, "About PDF Organizer")
    End Sub

    Private Sub filesRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filesRename.Click, RenameToolStripMenuItem.Click

        ' Item(0) throws when nothing is selected.
        lstFiles.SelectedItems.Item(0).BeginEdit()

    End Sub
#End Region
End Class
