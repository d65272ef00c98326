Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

' Stand-in for Acrobat's automation object AcroExch.PDDoc, which CreateObject makes. Only the
' members PDF Organizer calls are here; the page work is done by PDFsharp. Pages count from 0 and
' the calls answer -1 (True) for success and 0 for failure, as Acrobat's do.
<ProgId("AcroExch.PDDoc")>
Public Class AcroPDDoc
    Private document As PdfDocument
    Private fileName As String

    Public Function Open(ByVal path As String) As Integer
        Try
            document = PdfReader.Open(path, PdfDocumentOpenMode.Modify)
            fileName = path
            Return -1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function Create() As Integer
        document = New PdfDocument()
        Return -1
    End Function

    Public Function GetNumPages() As Integer
        Return document.PageCount
    End Function

    ''' <summary>
    ''' Inserts pageCount pages of the opened source document, from firstPage on, after page
    ''' insertAfter of this one (-1: before the first page).
    ''' </summary>
    Public Function InsertPages(ByVal insertAfter As Integer, ByVal source As Object, ByVal firstPage As Integer, ByVal pageCount As Integer, ByVal bookmarks As Integer) As Integer
        ' PDFsharp copies pages only out of a document opened for import.
        Dim imported As PdfDocument = PdfReader.Open(DirectCast(source, AcroPDDoc).fileName, PdfDocumentOpenMode.Import)
        For i As Integer = 0 To pageCount - 1
            document.Pages.Insert(insertAfter + 1 + i, imported.Pages(firstPage + i))
        Next
        Return -1
    End Function

    Public Function DeletePages(ByVal firstPage As Integer, ByVal lastPage As Integer) As Integer
        For i As Integer = lastPage To firstPage Step -1
            document.Pages.RemoveAt(i)
        Next
        Return -1
    End Function

    ''' <summary>Writes the whole document to the path; the flags are taken as a full save.</summary>
    Public Function Save(ByVal flags As Integer, ByVal path As String) As Integer
        document.Save(path)
        Return -1
    End Function

    Public Function Close() As Integer
        document = Nothing
        Return -1
    End Function

    Public Function AcquirePage(ByVal page As Integer) As AcroPDPage
        Return New AcroPDPage(document.Pages(page))
    End Function
End Class
