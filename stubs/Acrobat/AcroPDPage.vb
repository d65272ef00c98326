Imports System.Drawing
Imports PdfSharp.Pdf

' Stand-in for the page object that Acrobat's AcquirePage returns. No renderer is rebuilt here:
' CopyToClipboard puts a blank white bitmap of the page's proportions on the clipboard.
Public Class AcroPDPage
    Private page As PdfPage

    Friend Sub New(ByVal pdfPage As PdfPage)
        page = pdfPage
    End Sub

    ''' <summary>The page's size in points, as .x and .y.</summary>
    Public Function GetSize() As AcroPoint
        Return New AcroPoint(CInt(page.Width.Point), CInt(page.Height.Point))
    End Function

    Public Function CopyToClipboard(ByVal rect As AcroRect, ByVal x As Integer, ByVal y As Integer, ByVal zoom As Integer) As Boolean
        ' The bitmap belongs to the clipboard from here on, which may serve it later: it is not
        ' disposed.
        Dim blank As New Bitmap(Math.Max(1, (rect.Right - rect.Left) * zoom \ 100), Math.Max(1, (rect.Bottom - rect.Top) * zoom \ 100))
        Graphics.FromImage(blank).Clear(Color.White)
        Clipboard.SetImage(blank)
        Return True
    End Function
End Class

Public Class AcroPoint
    Public x As Integer
    Public y As Integer

    Public Sub New(ByVal pointX As Integer, ByVal pointY As Integer)
        x = pointX
        y = pointY
    End Sub
End Class

' Stand-in for Acrobat's AcroExch.Rect.
<System.Runtime.InteropServices.ProgId("AcroExch.Rect")>
Public Class AcroRect
    Public Left As Integer
    Public Top As Integer
    Public Right As Integer
    Public Bottom As Integer
End Class
