<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.txtOptionsFrom = New System.Windows.Forms.TextBox()
        Me.txtOptionsTo = New System.Windows.Forms.TextBox()
        Me.btnOptionsBrowseFrom = New System.Windows.Forms.Button()
        Me.btnOptionsBrowseTo = New System.Windows.Forms.Button()
        Me.dlgOptionsFolderBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnOptionsCancel = New System.Windows.Forms.Button()
        Me.btnOptionsOK = New System.Windows.Forms.Button()
        Me.chkOptionsIgnoreXST = New System.Windows.Forms.CheckBox()
        Me.chkOptionsFilenamePrompt = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkOptionsShowThumbnails = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numOptionsRefreshTime = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnOptionsBrowseLocation = New System.Windows.Forms.Button()
        Me.txtOptionsCacheLocation = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkSystrayWarning = New System.Windows.Forms.CheckBox()
        Me.chkAutoEdit = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnProgramDown = New System.Windows.Forms.Button()
        Me.btnProgramUp = New System.Windows.Forms.Button()
        Me.btnRemoveProgram = New System.Windows.Forms.Button()
        Me.btnAddProgram = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCmd = New System.Windows.Forms.TextBox()
        Me.btnBrowseIcon = New System.Windows.Forms.Button()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtExts = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstLinkedPrograms = New System.Windows.Forms.ListBox()
        Me.dlgLinkedProgramIcon = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.numOptionsRefreshTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtOptionsFrom
        '
        Me.txtOptionsFrom.Location = New System.Drawing.Point(6, 19)
        Me.txtOptionsFrom.Name = "txtOptionsFrom"
        Me.txtOptionsFrom.Size = New System.Drawing.Size(395, 20)
        Me.txtOptionsFrom.TabIndex = 0
        '
        'txtOptionsTo
        '
        Me.txtOptionsTo.Location = New System.Drawing.Point(6, 19)
        Me.txtOptionsTo.Name = "txtOptionsTo"
        Me.txtOptionsTo.Size = New System.Drawing.Size(395, 20)
        Me.txtOptionsTo.TabIndex = 3
        '
        'btnOptionsBrowseFrom
        '
        Me.btnOptionsBrowseFrom.Location = New System.Drawing.Point(407, 17)
        Me.btnOptionsBrowseFrom.Name = "btnOptionsBrowseFrom"
        Me.btnOptionsBrowseFrom.Size = New System.Drawing.Size(75, 23)
        Me.btnOptionsBrowseFrom.TabIndex = 1
        Me.btnOptionsBrowseFrom.Text = "Browse..."
        Me.btnOptionsBrowseFrom.UseVisualStyleBackColor = True
        '
        'btnOptionsBrowseTo
        '
        Me.btnOptionsBrowseTo.Location = New System.Drawing.Point(407, 17)
        Me.btnOptionsBrowseTo.Name = "btnOptionsBrowseTo"
        Me.btnOptionsBrowseTo.Size = New System.Drawing.Size(75, 23)
        Me.btnOptionsBrowseTo.TabIndex = 4
        Me.btnOptionsBrowseTo.Text = "Browse..."
        Me.btnOptionsBrowseTo.UseVisualStyleBackColor = True
        '
        'dlgOptionsFolderBrowse
        '
        Me.dlgOptionsFolderBrowse.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.dlgOptionsFolderBrowse.ShowNewFolderButton = False
        '
        'btnOptionsCancel
        '
        Me.btnOptionsCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOptionsCancel.Location = New System.Drawing.Point(445, 209)
        Me.btnOptionsCancel.Name = "btnOptionsCancel"
        Me.btnOptionsCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnOptionsCancel.TabIndex = 10
        Me.btnOptionsCancel.Text = "Cancel"
        Me.btnOptionsCancel.UseVisualStyleBackColor = True
        '
        'btnOptionsOK
        '
        Me.btnOptionsOK.Location = New System.Drawing.Point(364, 209)
        Me.btnOptionsOK.Name = "btnOptionsOK"
        Me.btnOptionsOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOptionsOK.TabIndex = 9
        Me.btnOptionsOK.Text = "OK"
        Me.btnOptionsOK.UseVisualStyleBackColor = True
        '
        'chkOptionsIgnoreXST
        '
        Me.chkOptionsIgnoreXST.AutoSize = True
        Me.chkOptionsIgnoreXST.Location = New System.Drawing.Point(6, 45)
        Me.chkOptionsIgnoreXST.Name = "chkOptionsIgnoreXST"
        Me.chkOptionsIgnoreXST.Size = New System.Drawing.Size(185, 17)
        Me.chkOptionsIgnoreXST.TabIndex = 2
        Me.chkOptionsIgnoreXST.Text = "Delete XST files (Xerox metadata)"
        Me.chkOptionsIgnoreXST.UseVisualStyleBackColor = True
        '
        'chkOptionsFilenamePrompt
        '
        Me.chkOptionsFilenamePrompt.AutoSize = True
        Me.chkOptionsFilenamePrompt.Location = New System.Drawing.Point(6, 45)
        Me.chkOptionsFilenamePrompt.Name = "chkOptionsFilenamePrompt"
        Me.chkOptionsFilenamePrompt.Size = New System.Drawing.Size(139, 17)
        Me.chkOptionsFilenamePrompt.TabIndex = 5
        Me.chkOptionsFilenamePrompt.Text = "Prompt for new filename"
        Me.chkOptionsFilenamePrompt.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(508, 191)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(500, 165)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Scan Location"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtOptionsTo)
        Me.GroupBox2.Controls.Add(Me.btnOptionsBrowseTo)
        Me.GroupBox2.Controls.Add(Me.chkOptionsFilenamePrompt)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(488, 71)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "And Move Them To..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOptionsFrom)
        Me.GroupBox1.Controls.Add(Me.btnOptionsBrowseFrom)
        Me.GroupBox1.Controls.Add(Me.chkOptionsIgnoreXST)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 71)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Retrieve Scans From..."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkOptionsShowThumbnails)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(500, 165)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Thumbnails"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkOptionsShowThumbnails
        '
        Me.chkOptionsShowThumbnails.AutoSize = True
        Me.chkOptionsShowThumbnails.Location = New System.Drawing.Point(6, 121)
        Me.chkOptionsShowThumbnails.Name = "chkOptionsShowThumbnails"
        Me.chkOptionsShowThumbnails.Size = New System.Drawing.Size(148, 17)
        Me.chkOptionsShowThumbnails.TabIndex = 3
        Me.chkOptionsShowThumbnails.Text = "Show thumbnails in file list"
        Me.chkOptionsShowThumbnails.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.numOptionsRefreshTime)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(488, 51)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cache Refresh"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number of days between refreshing the thumbnails:"
        '
        'numOptionsRefreshTime
        '
        Me.numOptionsRefreshTime.Location = New System.Drawing.Point(260, 23)
        Me.numOptionsRefreshTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numOptionsRefreshTime.Name = "numOptionsRefreshTime"
        Me.numOptionsRefreshTime.Size = New System.Drawing.Size(42, 20)
        Me.numOptionsRefreshTime.TabIndex = 2
        Me.numOptionsRefreshTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnOptionsBrowseLocation)
        Me.GroupBox3.Controls.Add(Me.txtOptionsCacheLocation)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(488, 52)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cache Location"
        '
        'btnOptionsBrowseLocation
        '
        Me.btnOptionsBrowseLocation.Location = New System.Drawing.Point(407, 17)
        Me.btnOptionsBrowseLocation.Name = "btnOptionsBrowseLocation"
        Me.btnOptionsBrowseLocation.Size = New System.Drawing.Size(75, 23)
        Me.btnOptionsBrowseLocation.TabIndex = 1
        Me.btnOptionsBrowseLocation.Text = "Browse..."
        Me.btnOptionsBrowseLocation.UseVisualStyleBackColor = True
        '
        'txtOptionsCacheLocation
        '
        Me.txtOptionsCacheLocation.Location = New System.Drawing.Point(6, 19)
        Me.txtOptionsCacheLocation.Name = "txtOptionsCacheLocation"
        Me.txtOptionsCacheLocation.Size = New System.Drawing.Size(395, 20)
        Me.txtOptionsCacheLocation.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkSystrayWarning)
        Me.TabPage3.Controls.Add(Me.chkAutoEdit)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(500, 165)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Misc"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chkSystrayWarning
        '
        Me.chkSystrayWarning.AutoSize = True
        Me.chkSystrayWarning.Location = New System.Drawing.Point(6, 29)
        Me.chkSystrayWarning.Name = "chkSystrayWarning"
        Me.chkSystrayWarning.Size = New System.Drawing.Size(266, 17)
        Me.chkSystrayWarning.TabIndex = 1
        Me.chkSystrayWarning.Text = "Show warning when user tries to close the program"
        Me.chkSystrayWarning.UseVisualStyleBackColor = True
        '
        'chkAutoEdit
        '
        Me.chkAutoEdit.AutoSize = True
        Me.chkAutoEdit.Location = New System.Drawing.Point(6, 6)
        Me.chkAutoEdit.Name = "chkAutoEdit"
        Me.chkAutoEdit.Size = New System.Drawing.Size(158, 17)
        Me.chkAutoEdit.TabIndex = 0
        Me.chkAutoEdit.Text = "Auto enable editing of PDFs"
        Me.chkAutoEdit.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnProgramDown)
        Me.TabPage4.Controls.Add(Me.btnProgramUp)
        Me.TabPage4.Controls.Add(Me.btnRemoveProgram)
        Me.TabPage4.Controls.Add(Me.btnAddProgram)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.lstLinkedPrograms)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(500, 165)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Programs"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnProgramDown
        '
        Me.btnProgramDown.Location = New System.Drawing.Point(150, 80)
        Me.btnProgramDown.Name = "btnProgramDown"
        Me.btnProgramDown.Size = New System.Drawing.Size(20, 23)
        Me.btnProgramDown.TabIndex = 2
        Me.btnProgramDown.Text = "-"
        Me.btnProgramDown.UseVisualStyleBackColor = True
        '
        'btnProgramUp
        '
        Me.btnProgramUp.Location = New System.Drawing.Point(150, 51)
        Me.btnProgramUp.Name = "btnProgramUp"
        Me.btnProgramUp.Size = New System.Drawing.Size(20, 23)
        Me.btnProgramUp.TabIndex = 1
        Me.btnProgramUp.Text = "+"
        Me.btnProgramUp.UseVisualStyleBackColor = True
        '
        'btnRemoveProgram
        '
        Me.btnRemoveProgram.Location = New System.Drawing.Point(84, 139)
        Me.btnRemoveProgram.Name = "btnRemoveProgram"
        Me.btnRemoveProgram.Size = New System.Drawing.Size(60, 23)
        Me.btnRemoveProgram.TabIndex = 4
        Me.btnRemoveProgram.Text = "Remove"
        Me.btnRemoveProgram.UseVisualStyleBackColor = True
        '
        'btnAddProgram
        '
        Me.btnAddProgram.Location = New System.Drawing.Point(3, 139)
        Me.btnAddProgram.Name = "btnAddProgram"
        Me.btnAddProgram.Size = New System.Drawing.Size(60, 23)
        Me.btnAddProgram.TabIndex = 3
        Me.btnAddProgram.Text = "Add..."
        Me.btnAddProgram.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.picIcon)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtCmd)
        Me.GroupBox5.Controls.Add(Me.btnBrowseIcon)
        Me.GroupBox5.Controls.Add(Me.txtDesc)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtExts)
        Me.GroupBox5.Location = New System.Drawing.Point(187, 9)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(310, 150)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Program Details"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Description"
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(72, 91)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.TabIndex = 4
        Me.picIcon.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Icon"
        '
        'txtCmd
        '
        Me.txtCmd.Location = New System.Drawing.Point(72, 39)
        Me.txtCmd.Name = "txtCmd"
        Me.txtCmd.Size = New System.Drawing.Size(232, 20)
        Me.txtCmd.TabIndex = 6
        '
        'btnBrowseIcon
        '
        Me.btnBrowseIcon.Location = New System.Drawing.Point(110, 91)
        Me.btnBrowseIcon.Name = "btnBrowseIcon"
        Me.btnBrowseIcon.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseIcon.TabIndex = 8
        Me.btnBrowseIcon.Text = "Browse..."
        Me.btnBrowseIcon.UseVisualStyleBackColor = True
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(72, 13)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(232, 20)
        Me.txtDesc.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "File Types"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Command"
        '
        'txtExts
        '
        Me.txtExts.Location = New System.Drawing.Point(72, 65)
        Me.txtExts.Name = "txtExts"
        Me.txtExts.Size = New System.Drawing.Size(232, 20)
        Me.txtExts.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Linked Programs List"
        '
        'lstLinkedPrograms
        '
        Me.lstLinkedPrograms.FormattingEnabled = True
        Me.lstLinkedPrograms.Location = New System.Drawing.Point(3, 25)
        Me.lstLinkedPrograms.Name = "lstLinkedPrograms"
        Me.lstLinkedPrograms.Size = New System.Drawing.Size(141, 108)
        Me.lstLinkedPrograms.TabIndex = 0
        '
        'dlgLinkedProgramIcon
        '
        Me.dlgLinkedProgramIcon.FileName = "OpenFileDialog1"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOptionsOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOptionsCancel
        Me.ClientSize = New System.Drawing.Size(532, 241)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOptionsOK)
        Me.Controls.Add(Me.btnOptionsCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOptions"
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.numOptionsRefreshTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOptionsFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtOptionsTo As System.Windows.Forms.TextBox
    Friend WithEvents btnOptionsBrowseFrom As System.Windows.Forms.Button
    Friend WithEvents btnOptionsBrowseTo As System.Windows.Forms.Button
    Friend WithEvents dlgOptionsFolderBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnOptionsCancel As System.Windows.Forms.Button
    Friend WithEvents btnOptionsOK As System.Windows.Forms.Button
    Friend WithEvents chkOptionsIgnoreXST As System.Windows.Forms.CheckBox
    Friend WithEvents chkOptionsFilenamePrompt As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents numOptionsRefreshTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOptionsBrowseLocation As System.Windows.Forms.Button
    Friend WithEvents txtOptionsCacheLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkOptionsShowThumbnails As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkSystrayWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoEdit As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnBrowseIcon As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtExts As System.Windows.Forms.TextBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtCmd As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstLinkedPrograms As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dlgLinkedProgramIcon As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnRemoveProgram As System.Windows.Forms.Button
    Friend WithEvents btnAddProgram As System.Windows.Forms.Button
    Friend WithEvents btnProgramDown As System.Windows.Forms.Button
    Friend WithEvents btnProgramUp As System.Windows.Forms.Button
End Class
