<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFileDialog))
        Me.lblFileDialogPrompt = New System.Windows.Forms.Label
        Me.txtFileDialogFile = New System.Windows.Forms.TextBox
        Me.picFileDialogThumbnail = New System.Windows.Forms.PictureBox
        Me.btnFileDialogCancel = New System.Windows.Forms.Button
        Me.btnFileDialogOK = New System.Windows.Forms.Button
        Me.lblFileDialogPath = New System.Windows.Forms.Label
        Me.chkFileDialogKeepExtention = New System.Windows.Forms.CheckBox
        Me.btnFileDialogAutomatic = New System.Windows.Forms.Button
        CType(Me.picFileDialogThumbnail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFileDialogPrompt
        '
        Me.lblFileDialogPrompt.AutoSize = True
        Me.lblFileDialogPrompt.Location = New System.Drawing.Point(12, 9)
        Me.lblFileDialogPrompt.Name = "lblFileDialogPrompt"
        Me.lblFileDialogPrompt.Size = New System.Drawing.Size(39, 13)
        Me.lblFileDialogPrompt.TabIndex = 0
        Me.lblFileDialogPrompt.Text = "Label1"
        '
        'txtFileDialogFile
        '
        Me.txtFileDialogFile.Location = New System.Drawing.Point(12, 65)
        Me.txtFileDialogFile.Name = "txtFileDialogFile"
        Me.txtFileDialogFile.Size = New System.Drawing.Size(295, 20)
        Me.txtFileDialogFile.TabIndex = 0
        '
        'picFileDialogThumbnail
        '
        Me.picFileDialogThumbnail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFileDialogThumbnail.Location = New System.Drawing.Point(316, 9)
        Me.picFileDialogThumbnail.Name = "picFileDialogThumbnail"
        Me.picFileDialogThumbnail.Size = New System.Drawing.Size(128, 128)
        Me.picFileDialogThumbnail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFileDialogThumbnail.TabIndex = 2
        Me.picFileDialogThumbnail.TabStop = False
        '
        'btnFileDialogCancel
        '
        Me.btnFileDialogCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFileDialogCancel.Location = New System.Drawing.Point(235, 114)
        Me.btnFileDialogCancel.Name = "btnFileDialogCancel"
        Me.btnFileDialogCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnFileDialogCancel.TabIndex = 4
        Me.btnFileDialogCancel.Text = "Cancel"
        Me.btnFileDialogCancel.UseVisualStyleBackColor = True
        '
        'btnFileDialogOK
        '
        Me.btnFileDialogOK.Location = New System.Drawing.Point(154, 114)
        Me.btnFileDialogOK.Name = "btnFileDialogOK"
        Me.btnFileDialogOK.Size = New System.Drawing.Size(75, 23)
        Me.btnFileDialogOK.TabIndex = 3
        Me.btnFileDialogOK.Text = "OK"
        Me.btnFileDialogOK.UseVisualStyleBackColor = True
        '
        'lblFileDialogPath
        '
        Me.lblFileDialogPath.AutoEllipsis = True
        Me.lblFileDialogPath.Location = New System.Drawing.Point(12, 49)
        Me.lblFileDialogPath.Name = "lblFileDialogPath"
        Me.lblFileDialogPath.Size = New System.Drawing.Size(295, 13)
        Me.lblFileDialogPath.TabIndex = 5
        Me.lblFileDialogPath.Text = "Label2"
        '
        'chkFileDialogKeepExtention
        '
        Me.chkFileDialogKeepExtention.AutoSize = True
        Me.chkFileDialogKeepExtention.Checked = True
        Me.chkFileDialogKeepExtention.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFileDialogKeepExtention.Location = New System.Drawing.Point(15, 91)
        Me.chkFileDialogKeepExtention.Name = "chkFileDialogKeepExtention"
        Me.chkFileDialogKeepExtention.Size = New System.Drawing.Size(166, 17)
        Me.chkFileDialogKeepExtention.TabIndex = 1
        Me.chkFileDialogKeepExtention.Text = "Preserve original file extention"
        Me.chkFileDialogKeepExtention.UseVisualStyleBackColor = True
        '
        'btnFileDialogAutomatic
        '
        Me.btnFileDialogAutomatic.Location = New System.Drawing.Point(73, 114)
        Me.btnFileDialogAutomatic.Name = "btnFileDialogAutomatic"
        Me.btnFileDialogAutomatic.Size = New System.Drawing.Size(75, 23)
        Me.btnFileDialogAutomatic.TabIndex = 2
        Me.btnFileDialogAutomatic.Text = "Automatic"
        Me.btnFileDialogAutomatic.UseVisualStyleBackColor = True
        '
        'frmFileDialog
        '
        Me.AcceptButton = Me.btnFileDialogOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnFileDialogCancel
        Me.ClientSize = New System.Drawing.Size(456, 147)
        Me.Controls.Add(Me.btnFileDialogAutomatic)
        Me.Controls.Add(Me.chkFileDialogKeepExtention)
        Me.Controls.Add(Me.lblFileDialogPath)
        Me.Controls.Add(Me.btnFileDialogOK)
        Me.Controls.Add(Me.btnFileDialogCancel)
        Me.Controls.Add(Me.picFileDialogThumbnail)
        Me.Controls.Add(Me.txtFileDialogFile)
        Me.Controls.Add(Me.lblFileDialogPrompt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFileDialog"
        Me.Text = "frmFileDialog"
        CType(Me.picFileDialogThumbnail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFileDialogPrompt As System.Windows.Forms.Label
    Friend WithEvents txtFileDialogFile As System.Windows.Forms.TextBox
    Friend WithEvents picFileDialogThumbnail As System.Windows.Forms.PictureBox
    Friend WithEvents btnFileDialogCancel As System.Windows.Forms.Button
    Friend WithEvents btnFileDialogOK As System.Windows.Forms.Button
    Friend WithEvents lblFileDialogPath As System.Windows.Forms.Label
    Friend WithEvents chkFileDialogKeepExtention As System.Windows.Forms.CheckBox
    Friend WithEvents btnFileDialogAutomatic As System.Windows.Forms.Button
End Class
