Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAndCheckAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncheckAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckedDocumentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastModifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplittingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitDocumentToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuallySplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFirstPageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLastPageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MergingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.conMain = New System.Windows.Forms.SplitContainer()
        Me.expFolders = New ExpTreeLib.ExpTree()
        Me.toolbar = New System.Windows.Forms.ToolStrip()
        Me.ListCheckedFilesLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CheckAllFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncheckAllFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckAllSelectedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncheckSelectedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListCheckedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SplitDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuallySplitDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFirstPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLastPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MergeDocumentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstFiles = New System.Windows.Forms.ListView()
        Me.ctxFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.filesStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshThumbnailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesCheckboxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckAllFilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncheckAllFilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckAllSelectedFilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UncheckAllSelectedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowChekedFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.filesOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.filesSplitMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitDocumentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManuallySplitDocumentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFirstPageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLastPageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MergeDocumentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesEditing = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.filesCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.filesPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgFileIconsL = New System.Windows.Forms.ImageList(Me.components)
        Me.statInfo = New System.Windows.Forms.StatusStrip()
        Me.statProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.statName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statModified = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statCreated = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.fsUpdates = New System.IO.FileSystemWatcher()
        Me.fsSelectedFolder = New System.IO.FileSystemWatcher()
        Me.fsScans = New System.IO.FileSystemWatcher()
        Me.systray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctxSystray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.conMain.Panel1.SuspendLayout()
        Me.conMain.Panel2.SuspendLayout()
        Me.conMain.SuspendLayout()
        Me.toolbar.SuspendLayout()
        Me.ctxFiles.SuspendLayout()
        Me.statInfo.SuspendLayout()
        CType(Me.fsUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fsSelectedFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fsScans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxSystray.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(696, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.ToolStripSeparator15, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+O"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+T"
        Me.PropertiesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.PropertiesToolStripMenuItem.Text = "Proper&ties..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(170, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "Alt+F4"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAndCheckAllToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.UncheckAllToolStripMenuItem, Me.ToolStripSeparator16, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator13, Me.RenameToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'SelectAndCheckAllToolStripMenuItem
        '
        Me.SelectAndCheckAllToolStripMenuItem.Name = "SelectAndCheckAllToolStripMenuItem"
        Me.SelectAndCheckAllToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+A"
        Me.SelectAndCheckAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAndCheckAllToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SelectAndCheckAllToolStripMenuItem.Text = "Select and Check &All"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SelectAllToolStripMenuItem.Text = "&Select All"
        '
        'UncheckAllToolStripMenuItem
        '
        Me.UncheckAllToolStripMenuItem.Name = "UncheckAllToolStripMenuItem"
        Me.UncheckAllToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.UncheckAllToolStripMenuItem.Text = "&Uncheck All"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(206, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+V"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(206, 6)
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+R"
        Me.RenameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.RenameToolStripMenuItem.Text = "Rena&me"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeyDisplayString = "Del"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckedDocumentsToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'CheckedDocumentsToolStripMenuItem
        '
        Me.CheckedDocumentsToolStripMenuItem.Name = "CheckedDocumentsToolStripMenuItem"
        Me.CheckedDocumentsToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+E"
        Me.CheckedDocumentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CheckedDocumentsToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.CheckedDocumentsToolStripMenuItem.Text = "Checked Documents..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilenameToolStripMenuItem, Me.LastModifiedToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem1.Text = "Sort"
        '
        'FilenameToolStripMenuItem
        '
        Me.FilenameToolStripMenuItem.CheckOnClick = True
        Me.FilenameToolStripMenuItem.Image = CType(resources.GetObject("FilenameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FilenameToolStripMenuItem.Name = "FilenameToolStripMenuItem"
        Me.FilenameToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.FilenameToolStripMenuItem.Text = "Filename"
        '
        'LastModifiedToolStripMenuItem
        '
        Me.LastModifiedToolStripMenuItem.CheckOnClick = True
        Me.LastModifiedToolStripMenuItem.Name = "LastModifiedToolStripMenuItem"
        Me.LastModifiedToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.LastModifiedToolStripMenuItem.Text = "Last modified"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplittingToolStripMenuItem, Me.MergingToolStripMenuItem, Me.ToolStripSeparator18, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'SplittingToolStripMenuItem
        '
        Me.SplittingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplitDocumentToolStripMenuItem2, Me.ManuallySplitToolStripMenuItem, Me.ToolStripSeparator17, Me.RemoveFirstPageToolStripMenuItem2, Me.RemoveLastPageToolStripMenuItem2})
        Me.SplittingToolStripMenuItem.Name = "SplittingToolStripMenuItem"
        Me.SplittingToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SplittingToolStripMenuItem.Text = "Splitting"
        '
        'SplitDocumentToolStripMenuItem2
        '
        Me.SplitDocumentToolStripMenuItem2.Name = "SplitDocumentToolStripMenuItem2"
        Me.SplitDocumentToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.SplitDocumentToolStripMenuItem2.Text = "Split Document"
        '
        'ManuallySplitToolStripMenuItem
        '
        Me.ManuallySplitToolStripMenuItem.Name = "ManuallySplitToolStripMenuItem"
        Me.ManuallySplitToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ManuallySplitToolStripMenuItem.Text = "Manually Split..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(161, 6)
        '
        'RemoveFirstPageToolStripMenuItem2
        '
        Me.RemoveFirstPageToolStripMenuItem2.Name = "RemoveFirstPageToolStripMenuItem2"
        Me.RemoveFirstPageToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.RemoveFirstPageToolStripMenuItem2.Text = "Remove First Page"
        '
        'RemoveLastPageToolStripMenuItem2
        '
        Me.RemoveLastPageToolStripMenuItem2.Name = "RemoveLastPageToolStripMenuItem2"
        Me.RemoveLastPageToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.RemoveLastPageToolStripMenuItem2.Text = "Remove Last Page"
        '
        'MergingToolStripMenuItem
        '
        Me.MergingToolStripMenuItem.Name = "MergingToolStripMenuItem"
        Me.MergingToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.MergingToolStripMenuItem.Text = "Merge Documents..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(169, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.AboutToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'conMain
        '
        Me.conMain.BackColor = System.Drawing.SystemColors.Control
        Me.conMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.conMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.conMain.Location = New System.Drawing.Point(0, 24)
        Me.conMain.Name = "conMain"
        '
        'conMain.Panel1
        '
        Me.conMain.Panel1.Controls.Add(Me.expFolders)
        '
        'conMain.Panel2
        '
        Me.conMain.Panel2.Controls.Add(Me.toolbar)
        Me.conMain.Panel2.Controls.Add(Me.lstFiles)
        Me.conMain.Size = New System.Drawing.Size(696, 470)
        Me.conMain.SplitterDistance = 157
        Me.conMain.SplitterWidth = 3
        Me.conMain.TabIndex = 1
        '
        'expFolders
        '
        Me.expFolders.AllowDrop = True
        Me.expFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.expFolders.Location = New System.Drawing.Point(3, 3)
        Me.expFolders.Name = "expFolders"
        Me.expFolders.ShowRootLines = False
        Me.expFolders.Size = New System.Drawing.Size(147, 435)
        Me.expFolders.StartUpDirectory = ExpTreeLib.ExpTree.StartDir.Desktop
        Me.expFolders.TabIndex = 0
        '
        'toolbar
        '
        Me.toolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListCheckedFilesLabel, Me.ToolStripDropDownButton1, Me.ToolStripSplitButton1})
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(532, 39)
        Me.toolbar.TabIndex = 2
        Me.toolbar.Text = "ToolStrip1"
        '
        'ListCheckedFilesLabel
        '
        Me.ListCheckedFilesLabel.IsLink = True
        Me.ListCheckedFilesLabel.Name = "ListCheckedFilesLabel"
        Me.ListCheckedFilesLabel.Size = New System.Drawing.Size(81, 36)
        Me.ListCheckedFilesLabel.Text = "0 Files Checked"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAllFilesToolStripMenuItem, Me.UncheckAllFilesToolStripMenuItem, Me.ToolStripSeparator4, Me.CheckAllSelectedFilesToolStripMenuItem, Me.UncheckSelectedFilesToolStripMenuItem, Me.ToolStripSeparator3, Me.ListCheckedFilesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton1.Text = "Checked Files"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CheckAllFilesToolStripMenuItem
        '
        Me.CheckAllFilesToolStripMenuItem.Name = "CheckAllFilesToolStripMenuItem"
        Me.CheckAllFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CheckAllFilesToolStripMenuItem.Text = "Check All Files"
        '
        'UncheckAllFilesToolStripMenuItem
        '
        Me.UncheckAllFilesToolStripMenuItem.Name = "UncheckAllFilesToolStripMenuItem"
        Me.UncheckAllFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UncheckAllFilesToolStripMenuItem.Text = "Uncheck All Files"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(179, 6)
        '
        'CheckAllSelectedFilesToolStripMenuItem
        '
        Me.CheckAllSelectedFilesToolStripMenuItem.Name = "CheckAllSelectedFilesToolStripMenuItem"
        Me.CheckAllSelectedFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CheckAllSelectedFilesToolStripMenuItem.Text = "Check Selected Files"
        '
        'UncheckSelectedFilesToolStripMenuItem
        '
        Me.UncheckSelectedFilesToolStripMenuItem.Name = "UncheckSelectedFilesToolStripMenuItem"
        Me.UncheckSelectedFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UncheckSelectedFilesToolStripMenuItem.Text = "Uncheck Selected Files"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(179, 6)
        '
        'ListCheckedFilesToolStripMenuItem
        '
        Me.ListCheckedFilesToolStripMenuItem.Name = "ListCheckedFilesToolStripMenuItem"
        Me.ListCheckedFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ListCheckedFilesToolStripMenuItem.Text = "List Checked Files"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplitDocumentToolStripMenuItem, Me.ManuallySplitDocumentToolStripMenuItem, Me.ToolStripSeparator6, Me.RemoveFirstPageToolStripMenuItem, Me.RemoveLastPageToolStripMenuItem, Me.ToolStripSeparator5, Me.MergeDocumentsToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(48, 36)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'SplitDocumentToolStripMenuItem
        '
        Me.SplitDocumentToolStripMenuItem.Name = "SplitDocumentToolStripMenuItem"
        Me.SplitDocumentToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SplitDocumentToolStripMenuItem.Text = "Split Document"
        '
        'ManuallySplitDocumentToolStripMenuItem
        '
        Me.ManuallySplitDocumentToolStripMenuItem.Name = "ManuallySplitDocumentToolStripMenuItem"
        Me.ManuallySplitDocumentToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ManuallySplitDocumentToolStripMenuItem.Text = "Manually Split Document..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(199, 6)
        '
        'RemoveFirstPageToolStripMenuItem
        '
        Me.RemoveFirstPageToolStripMenuItem.Name = "RemoveFirstPageToolStripMenuItem"
        Me.RemoveFirstPageToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RemoveFirstPageToolStripMenuItem.Text = "Remove First Page"
        '
        'RemoveLastPageToolStripMenuItem
        '
        Me.RemoveLastPageToolStripMenuItem.Name = "RemoveLastPageToolStripMenuItem"
        Me.RemoveLastPageToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RemoveLastPageToolStripMenuItem.Text = "Remove Last Page"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(199, 6)
        '
        'MergeDocumentsToolStripMenuItem
        '
        Me.MergeDocumentsToolStripMenuItem.Name = "MergeDocumentsToolStripMenuItem"
        Me.MergeDocumentsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MergeDocumentsToolStripMenuItem.Text = "Merge Documents..."
        '
        'lstFiles
        '
        Me.lstFiles.AllowDrop = True
        Me.lstFiles.CheckBoxes = True
        Me.lstFiles.ContextMenuStrip = Me.ctxFiles
        Me.lstFiles.LabelEdit = True
        Me.lstFiles.LargeImageList = Me.imgFileIconsL
        Me.lstFiles.Location = New System.Drawing.Point(3, 42)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(526, 396)
        Me.lstFiles.TabIndex = 1
        Me.lstFiles.UseCompatibleStateImageBehavior = False
        '
        'ctxFiles
        '
        Me.ctxFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.filesStatus, Me.ToolStripSeparator12, Me.RefreshThumbnailToolStripMenuItem, Me.filesCheckboxes, Me.ToolStripSeparator1, Me.filesOpen, Me.filesDuplicate, Me.filesRename, Me.filesDelete, Me.ToolStripSeparator7, Me.filesSplitMerge, Me.filesEditing, Me.ToolStripSeparator2, Me.filesCopy, Me.filesPaste})
        Me.ctxFiles.Name = "ctxFiles"
        Me.ctxFiles.Size = New System.Drawing.Size(171, 270)
        '
        'filesStatus
        '
        Me.filesStatus.Name = "filesStatus"
        Me.filesStatus.Size = New System.Drawing.Size(170, 22)
        Me.filesStatus.Text = "ToolStripMenuItem4"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(167, 6)
        '
        'RefreshThumbnailToolStripMenuItem
        '
        Me.RefreshThumbnailToolStripMenuItem.Name = "RefreshThumbnailToolStripMenuItem"
        Me.RefreshThumbnailToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RefreshThumbnailToolStripMenuItem.Text = "Refresh Thumbnail"
        '
        'filesCheckboxes
        '
        Me.filesCheckboxes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAllFilesToolStripMenuItem1, Me.UncheckAllFilesToolStripMenuItem1, Me.ToolStripSeparator8, Me.CheckAllSelectedFilesToolStripMenuItem1, Me.UncheckAllSelectedFilesToolStripMenuItem, Me.ToolStripSeparator9, Me.ShowChekedFilesToolStripMenuItem})
        Me.filesCheckboxes.Name = "filesCheckboxes"
        Me.filesCheckboxes.Size = New System.Drawing.Size(170, 22)
        Me.filesCheckboxes.Text = "Checkboxes"
        '
        'CheckAllFilesToolStripMenuItem1
        '
        Me.CheckAllFilesToolStripMenuItem1.Name = "CheckAllFilesToolStripMenuItem1"
        Me.CheckAllFilesToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.CheckAllFilesToolStripMenuItem1.Text = "Check All Files"
        '
        'UncheckAllFilesToolStripMenuItem1
        '
        Me.UncheckAllFilesToolStripMenuItem1.Name = "UncheckAllFilesToolStripMenuItem1"
        Me.UncheckAllFilesToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.UncheckAllFilesToolStripMenuItem1.Text = "Uncheck All Files"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(179, 6)
        '
        'CheckAllSelectedFilesToolStripMenuItem1
        '
        Me.CheckAllSelectedFilesToolStripMenuItem1.Name = "CheckAllSelectedFilesToolStripMenuItem1"
        Me.CheckAllSelectedFilesToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.CheckAllSelectedFilesToolStripMenuItem1.Text = "Check Selected Files"
        '
        'UncheckAllSelectedFilesToolStripMenuItem
        '
        Me.UncheckAllSelectedFilesToolStripMenuItem.Name = "UncheckAllSelectedFilesToolStripMenuItem"
        Me.UncheckAllSelectedFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UncheckAllSelectedFilesToolStripMenuItem.Text = "Uncheck Selected Files"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(179, 6)
        '
        'ShowChekedFilesToolStripMenuItem
        '
        Me.ShowChekedFilesToolStripMenuItem.Name = "ShowChekedFilesToolStripMenuItem"
        Me.ShowChekedFilesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ShowChekedFilesToolStripMenuItem.Text = "List Checked Files"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'filesOpen
        '
        Me.filesOpen.Name = "filesOpen"
        Me.filesOpen.Size = New System.Drawing.Size(170, 22)
        Me.filesOpen.Text = "Open..."
        '
        'filesDuplicate
        '
        Me.filesDuplicate.Name = "filesDuplicate"
        Me.filesDuplicate.Size = New System.Drawing.Size(170, 22)
        Me.filesDuplicate.Text = "Duplicate..."
        '
        'filesRename
        '
        Me.filesRename.Name = "filesRename"
        Me.filesRename.Size = New System.Drawing.Size(170, 22)
        Me.filesRename.Text = "Rename..."
        '
        'filesDelete
        '
        Me.filesDelete.Name = "filesDelete"
        Me.filesDelete.Size = New System.Drawing.Size(170, 22)
        Me.filesDelete.Text = "Delete..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(167, 6)
        '
        'filesSplitMerge
        '
        Me.filesSplitMerge.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplitDocumentToolStripMenuItem1, Me.ManuallySplitDocumentToolStripMenuItem1, Me.ToolStripSeparator10, Me.RemoveFirstPageToolStripMenuItem1, Me.RemoveLastPageToolStripMenuItem1, Me.ToolStripSeparator11, Me.MergeDocumentsToolStripMenuItem1})
        Me.filesSplitMerge.Name = "filesSplitMerge"
        Me.filesSplitMerge.Size = New System.Drawing.Size(170, 22)
        Me.filesSplitMerge.Text = "Split/Merge"
        '
        'SplitDocumentToolStripMenuItem1
        '
        Me.SplitDocumentToolStripMenuItem1.Name = "SplitDocumentToolStripMenuItem1"
        Me.SplitDocumentToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.SplitDocumentToolStripMenuItem1.Text = "Split Document"
        '
        'ManuallySplitDocumentToolStripMenuItem1
        '
        Me.ManuallySplitDocumentToolStripMenuItem1.Name = "ManuallySplitDocumentToolStripMenuItem1"
        Me.ManuallySplitDocumentToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.ManuallySplitDocumentToolStripMenuItem1.Text = "Manually Split Document..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(199, 6)
        '
        'RemoveFirstPageToolStripMenuItem1
        '
        Me.RemoveFirstPageToolStripMenuItem1.Name = "RemoveFirstPageToolStripMenuItem1"
        Me.RemoveFirstPageToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.RemoveFirstPageToolStripMenuItem1.Text = "Remove First Page"
        '
        'RemoveLastPageToolStripMenuItem1
        '
        Me.RemoveLastPageToolStripMenuItem1.Name = "RemoveLastPageToolStripMenuItem1"
        Me.RemoveLastPageToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.RemoveLastPageToolStripMenuItem1.Text = "Remove Last Page"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(199, 6)
        '
        'MergeDocumentsToolStripMenuItem1
        '
        Me.MergeDocumentsToolStripMenuItem1.Name = "MergeDocumentsToolStripMenuItem1"
        Me.MergeDocumentsToolStripMenuItem1.Size = New System.Drawing.Size(202, 22)
        Me.MergeDocumentsToolStripMenuItem1.Text = "Merge Documents..."
        '
        'filesEditing
        '
        Me.filesEditing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableEditingToolStripMenuItem, Me.DisableEditingToolStripMenuItem})
        Me.filesEditing.Name = "filesEditing"
        Me.filesEditing.Size = New System.Drawing.Size(170, 22)
        Me.filesEditing.Text = "Editing"
        '
        'EnableEditingToolStripMenuItem
        '
        Me.EnableEditingToolStripMenuItem.Name = "EnableEditingToolStripMenuItem"
        Me.EnableEditingToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.EnableEditingToolStripMenuItem.Text = "Enable Editing"
        '
        'DisableEditingToolStripMenuItem
        '
        Me.DisableEditingToolStripMenuItem.Name = "DisableEditingToolStripMenuItem"
        Me.DisableEditingToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.DisableEditingToolStripMenuItem.Text = "Disable Editing"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'filesCopy
        '
        Me.filesCopy.Enabled = False
        Me.filesCopy.Name = "filesCopy"
        Me.filesCopy.Size = New System.Drawing.Size(170, 22)
        Me.filesCopy.Text = "Copy"
        '
        'filesPaste
        '
        Me.filesPaste.Name = "filesPaste"
        Me.filesPaste.Size = New System.Drawing.Size(170, 22)
        Me.filesPaste.Text = "Paste"
        '
        'imgFileIconsL
        '
        Me.imgFileIconsL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgFileIconsL.ImageSize = New System.Drawing.Size(128, 128)
        Me.imgFileIconsL.TransparentColor = System.Drawing.Color.Transparent
        '
        'statInfo
        '
        Me.statInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statProgress, Me.statName, Me.statModified, Me.statCreated, Me.statSize})
        Me.statInfo.Location = New System.Drawing.Point(0, 472)
        Me.statInfo.Name = "statInfo"
        Me.statInfo.Size = New System.Drawing.Size(696, 22)
        Me.statInfo.TabIndex = 2
        Me.statInfo.Text = "StatusStrip1"
        '
        'statProgress
        '
        Me.statProgress.Name = "statProgress"
        Me.statProgress.Size = New System.Drawing.Size(100, 16)
        '
        'statName
        '
        Me.statName.Name = "statName"
        Me.statName.Size = New System.Drawing.Size(111, 17)
        Me.statName.Text = "ToolStripStatusLabel1"
        '
        'statModified
        '
        Me.statModified.Name = "statModified"
        Me.statModified.Size = New System.Drawing.Size(111, 17)
        Me.statModified.Text = "ToolStripStatusLabel1"
        '
        'statCreated
        '
        Me.statCreated.Name = "statCreated"
        Me.statCreated.Size = New System.Drawing.Size(111, 17)
        Me.statCreated.Text = "ToolStripStatusLabel2"
        '
        'statSize
        '
        Me.statSize.Name = "statSize"
        Me.statSize.Size = New System.Drawing.Size(111, 17)
        Me.statSize.Text = "ToolStripStatusLabel3"
        '
        'fsUpdates
        '
        Me.fsUpdates.EnableRaisingEvents = True
        Me.fsUpdates.SynchronizingObject = Me
        '
        'fsSelectedFolder
        '
        Me.fsSelectedFolder.EnableRaisingEvents = True
        Me.fsSelectedFolder.SynchronizingObject = Me
        '
        'fsScans
        '
        Me.fsScans.EnableRaisingEvents = True
        Me.fsScans.NotifyFilter = System.IO.NotifyFilters.FileName
        Me.fsScans.SynchronizingObject = Me
        '
        'systray
        '
        Me.systray.ContextMenuStrip = Me.ctxSystray
        Me.systray.Icon = CType(resources.GetObject("systray.Icon"), System.Drawing.Icon)
        Me.systray.Text = "PDF Organizer"
        Me.systray.Visible = True
        '
        'ctxSystray
        '
        Me.ctxSystray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem2})
        Me.ctxSystray.Name = "ctxSystray"
        Me.ctxSystray.Size = New System.Drawing.Size(173, 48)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem3.Text = "Show PDF Organizer"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem2.Text = "Exit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 494)
        Me.Controls.Add(Me.statInfo)
        Me.Controls.Add(Me.conMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.Text = "PDF Organizer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.conMain.Panel1.ResumeLayout(False)
        Me.conMain.Panel2.ResumeLayout(False)
        Me.conMain.Panel2.PerformLayout()
        Me.conMain.ResumeLayout(False)
        Me.toolbar.ResumeLayout(False)
        Me.toolbar.PerformLayout()
        Me.ctxFiles.ResumeLayout(False)
        Me.statInfo.ResumeLayout(False)
        Me.statInfo.PerformLayout()
        CType(Me.fsUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fsSelectedFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fsScans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxSystray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
