''' <summary>
''' Collects a filename from the user. The caller sets validateFilename, usePath and cancelWarning
''' and fills txtFileDialogFile before showing the form, and Load records that text's extension. OK
''' either accepts the name, rejects it as existing or blank, or repairs its extension. Cancel may
''' ask for confirmation, and Automatic returns Ignore. A result of None keeps the dialog open so
''' the user can correct the input.
''' </summary>
Public Class frmFileDialog
    ''' <summary>
    ''' When True, OK refuses a name whose file already exists.
    ''' </summary>
    Public validateFilename As Boolean = False
    ''' <summary>
    ''' When True, the existence check prefixes the name with lblFileDialogPath.Text.
    ''' </summary>
    Public usePath As Boolean = False
    ''' <summary>
    ''' A message that, if not empty, must be confirmed before cancelling; when unset, VB treats
    ''' Nothing as equal to "".
    ''' </summary>
    Public cancelWarning As String

    'The source file extension, used by chkFileDialogKeepExtention
    Dim originalFileExtention As String

    Private Sub btnFileDialogCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDialogCancel.Click
        If cancelWarning <> "" Then
            If MsgBox(cancelWarning, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Cancel Confirmation") = MsgBoxResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Else
            ' The text is cleared only on an unconfirmed cancel, so the caller reads an empty
            ' name.
            txtFileDialogFile.Text = ""
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnFileDialogOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDialogOK.Click
        Dim fullFilename As String

        ' Example: the original name "a.txt" gives ".txt". Typing "b" becomes "b.txt", and "b.TXT"
        ' is left alone because of ToLower. Typing "b.csv" becomes "b.csv.txt".
        If (chkFileDialogKeepExtention.Checked) AndAlso _
                (System.IO.Path.GetExtension(txtFileDialogFile.Text).ToLower <> originalFileExtention) Then
            txtFileDialogFile.Text = txtFileDialogFile.Text & originalFileExtention
        End If

        If validateFilename Then
            If usePath Then
                fullFilename = lblFileDialogPath.Text & "\" & txtFileDialogFile.Text
            Else
                fullFilename = txtFileDialogFile.Text
            End If
            If System.IO.File.Exists(fullFilename) Then
                MsgBox("The filename you entered '" & fullFilename & "' already exists.  Please choose another name", MsgBoxStyle.Exclamation, "File Exists")
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            ' A blank name is only refused while the textbox is shown.
            If (txtFileDialogFile.Text = "") And (txtFileDialogFile.Visible()) Then
                MsgBox("You must enter a valid filename.", MsgBoxStyle.Exclamation, "Filename Blank")
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmFileDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Recorded once on load, so the caller must set the text before showing the form.
        originalFileExtention = System.IO.Path.GetExtension(txtFileDialogFile.Text).ToLower
    End Sub

    Private Sub btnFileDialogAutomatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDialogAutomatic.Click
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub
End Class
