<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystrayWarning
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSystrayWarning = New System.Windows.Forms.Label
        Me.btnSystrayWarningOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSystrayWarning
        '
        Me.lblSystrayWarning.Location = New System.Drawing.Point(12, 9)
        Me.lblSystrayWarning.Name = "lblSystrayWarning"
        Me.lblSystrayWarning.Size = New System.Drawing.Size(268, 60)
        Me.lblSystrayWarning.TabIndex = 0
        Me.lblSystrayWarning.Text = "PDF Organizer keeps running in the system tray and goes on watching for new scans." & _
            "  Choose File > Exit, or Exit on the tray icon's menu, to end it."
        '
        'btnSystrayWarningOK
        '
        Me.btnSystrayWarningOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSystrayWarningOK.Location = New System.Drawing.Point(205, 75)
        Me.btnSystrayWarningOK.Name = "btnSystrayWarningOK"
        Me.btnSystrayWarningOK.Size = New System.Drawing.Size(75, 23)
        Me.btnSystrayWarningOK.TabIndex = 1
        Me.btnSystrayWarningOK.Text = "OK"
        Me.btnSystrayWarningOK.UseVisualStyleBackColor = True
        '
        'frmSystrayWarning
        '
        Me.AcceptButton = Me.btnSystrayWarningOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 110)
        Me.Controls.Add(Me.btnSystrayWarningOK)
        Me.Controls.Add(Me.lblSystrayWarning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystrayWarning"
        Me.Text = "PDF Organizer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSystrayWarning As System.Windows.Forms.Label
    Friend WithEvents btnSystrayWarningOK As System.Windows.Forms.Button
End Class
