<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckedFiles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckedFiles))
        Me.btnCheckedFilesCancel = New System.Windows.Forms.Button
        Me.btnCheckedFilesOK = New System.Windows.Forms.Button
        Me.clstCheckedFiles = New System.Windows.Forms.CheckedListBox
        Me.SuspendLayout()
        '
        'btnCheckedFilesCancel
        '
        Me.btnCheckedFilesCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCheckedFilesCancel.Location = New System.Drawing.Point(205, 230)
        Me.btnCheckedFilesCancel.Name = "btnCheckedFilesCancel"
        Me.btnCheckedFilesCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCheckedFilesCancel.TabIndex = 2
        Me.btnCheckedFilesCancel.Text = "Cancel"
        Me.btnCheckedFilesCancel.UseVisualStyleBackColor = True
        '
        'btnCheckedFilesOK
        '
        Me.btnCheckedFilesOK.Location = New System.Drawing.Point(124, 230)
        Me.btnCheckedFilesOK.Name = "btnCheckedFilesOK"
        Me.btnCheckedFilesOK.Size = New System.Drawing.Size(75, 23)
        Me.btnCheckedFilesOK.TabIndex = 1
        Me.btnCheckedFilesOK.Text = "OK"
        Me.btnCheckedFilesOK.UseVisualStyleBackColor = True
        '
        'clstCheckedFiles
        '
        Me.clstCheckedFiles.CheckOnClick = True
        Me.clstCheckedFiles.FormattingEnabled = True
        Me.clstCheckedFiles.Location = New System.Drawing.Point(12, 10)
        Me.clstCheckedFiles.Name = "clstCheckedFiles"
        Me.clstCheckedFiles.Size = New System.Drawing.Size(268, 214)
        Me.clstCheckedFiles.TabIndex = 0
        '
        'frmCheckedFiles
        '
        Me.AcceptButton = Me.btnCheckedFilesOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCheckedFilesCancel
        Me.ClientSize = New System.Drawing.Size(292, 264)
        Me.Controls.Add(Me.clstCheckedFiles)
        Me.Controls.Add(Me.btnCheckedFilesOK)
        Me.Controls.Add(Me.btnCheckedFilesCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckedFiles"
        Me.Text = "Checked Files"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCheckedFilesCancel As System.Windows.Forms.Button
    Friend WithEvents btnCheckedFilesOK As System.Windows.Forms.Button
    Friend WithEvents clstCheckedFiles As System.Windows.Forms.CheckedListBox
End Class
