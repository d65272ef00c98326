' Dialog form that collects a program's description, launch command, accepted extensions and
' optional icon, and closes with OK only after validation. Both browse buttons share one file
' dialog and switch its filter index. Browsing for an icon stores the chosen path in iconName,
' shows a preview, and sets iconImage to record how the preview was made.
Imports System.IO

Public Class frmLinkedProgram
    Public iconName As String
    ''' <summary>
    ''' True when the icon came from an image file, False when it was taken from the file's
    ''' associated icon.
    ''' </summary>
    Public iconImage As Boolean

    Private Sub btnBrowseIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseIcon.Click
        dlgBrowse.FilterIndex = 2
        If dlgBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim ext As String = Path.GetExtension(dlgBrowse.FileName).ToLower
            iconName = dlgBrowse.FileName
            ' Dispose the previous preview before replacing it, so repeated browsing does not pile
            ' up undisposed images.
            If picIcon.Image IsNot Nothing Then picIcon.Image.Dispose()
            If ext = ".jpg" Or ext = ".gif" Or ext = ".bmp" Or ext = ".ico" Then
                ' Loading from an in-memory copy of the bytes leaves the chosen file itself
                ' unlocked.
                picIcon.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(iconName)))
                iconImage = True
            Else
                ' Any other extension, such as ".exe", shows the icon Windows associates with that
                ' file.
                picIcon.Image = Icon.ExtractAssociatedIcon(iconName).ToBitmap
                iconImage = False
            End If
        End If
    End Sub

    Private Sub btnBrowseCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseCmd.Click
        dlgBrowse.FilterIndex = 1
        If dlgBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Quoting the path keeps a path containing spaces together as one command token.
            txtCmd.Text = """" & dlgBrowse.FileName & """"
            txtCmd.Focus()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Every check runs even after an earlier one fails, so the user may see several messages;
        ' any failure or a No answer keeps the form open.
        Dim okToClose As Boolean = True

        ' Check the description
        If txtDesc.Text = "" Then
            okToClose = False
            MsgBox("You must enter a description for this program - 'MS Word' will do or something just as simple.")
        End If

        ' Check the command
        If txtCmd.Text = "" Then
            okToClose = False
            MsgBox("You must enter a command to execute when this program is used.")
        End If

        ' Challenge the user for extentions
        If txtExts.Text = "" Then
            If MsgBox("Are you sure want this program to accept any type of file - PDFs through DOCs?", MsgBoxStyle.YesNo, "Extention Restrictions") = MsgBoxResult.No Then
                okToClose = False
            End If
        End If

        ' Challenge the user for the icon
        If iconName = "" Then
            If MsgBox("If you do not select an icon then the icon associated with the application will be choosen.  Is this OK?", MsgBoxStyle.YesNo, "Program Icon") = MsgBoxResult.No Then
                okToClose = False
            End If
        End If

        If okToClose Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmLinkedProgram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDesc.Text = ""
        txtCmd.Text = ""
        txtExts.Text = ""
    End Sub
End Class
