''' <summary>
''' Copies the text of every checked entry in frmMain.lstFiles into clstCheckedFiles on load, with
''' each copy ticked, and returns OK when confirmed.
''' </summary>
Public Class frmCheckedFiles

    Private Sub frmCheckedFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        clstCheckedFiles.Items.Clear()
        For i = 0 To frmMain.lstFiles.CheckedItems.Count - 1
            clstCheckedFiles.Items.Add(frmMain.lstFiles.CheckedItems(i).Text)
            ' Items are added in order, so index i is the row just added.
            clstCheckedFiles.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnCheckedFilesOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckedFilesOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
