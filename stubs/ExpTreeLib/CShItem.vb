' Stand-in for ExpTreeLib's CShItem, a Windows shell item. Only the member PDF Organizer
' uses is here: Path, the full path of a folder of the real file system.
Public Class CShItem
    Public ReadOnly Path As String

    Public Sub New(ByVal folderPath As String)
        Path = folderPath
    End Sub
End Class
