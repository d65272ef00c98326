<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinkedProgram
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLinkedProgram))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtExts = New System.Windows.Forms.TextBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtCmd = New System.Windows.Forms.TextBox
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.btnBrowseIcon = New System.Windows.Forms.Button
        Me.dlgBrowse = New System.Windows.Forms.OpenFileDialog
        Me.btnBrowseCmd = New System.Windows.Forms.Button
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(143, 196)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(62, 196)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Description"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Allowed Extentions (.pdf,.doc,.wpd)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Program Icon"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Command"
        '
        'txtExts
        '
        Me.txtExts.Location = New System.Drawing.Point(15, 132)
        Me.txtExts.Name = "txtExts"
        Me.txtExts.Size = New System.Drawing.Size(201, 20)
        Me.txtExts.TabIndex = 3
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(15, 25)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(201, 20)
        Me.txtDesc.TabIndex = 0
        '
        'txtCmd
        '
        Me.txtCmd.Location = New System.Drawing.Point(15, 64)
        Me.txtCmd.Name = "txtCmd"
        Me.txtCmd.Size = New System.Drawing.Size(201, 20)
        Me.txtCmd.TabIndex = 1
        '
        'picIcon
        '
        Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picIcon.Location = New System.Drawing.Point(103, 158)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 9
        Me.picIcon.TabStop = False
        '
        'btnBrowseIcon
        '
        Me.btnBrowseIcon.Location = New System.Drawing.Point(141, 158)
        Me.btnBrowseIcon.Name = "btnBrowseIcon"
        Me.btnBrowseIcon.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseIcon.TabIndex = 4
        Me.btnBrowseIcon.Text = "Browse..."
        Me.btnBrowseIcon.UseVisualStyleBackColor = True
        '
        'dlgBrowse
        '
        Me.dlgBrowse.Filter = "Programs (*.exe)|*.exe|Images (.jpg, .bmp, .gif, .ico)|*.jpg;*.bmp;*.gif;*.ico|All" & _
            " Files (*.*)|*.*"
        Me.dlgBrowse.InitialDirectory = "c:\program files"
        '
        'btnBrowseCmd
        '
        Me.btnBrowseCmd.Location = New System.Drawing.Point(15, 90)
        Me.btnBrowseCmd.Name = "btnBrowseCmd"
        Me.btnBrowseCmd.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowseCmd.TabIndex = 2
        Me.btnBrowseCmd.Text = "Browse..."
        Me.btnBrowseCmd.UseVisualStyleBackColor = True
        '
        'frmLinkedProgram
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(228, 228)
        Me.Controls.Add(Me.btnBrowseCmd)
        Me.Controls.Add(Me.btnBrowseIcon)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.txtCmd)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.txtExts)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLinkedProgram"
        Me.Text = "New Linked Program"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtExts As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd As System.Windows.Forms.TextBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseIcon As System.Windows.Forms.Button
    Friend WithEvents dlgBrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrowseCmd As System.Windows.Forms.Button
End Class
