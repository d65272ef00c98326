''' <summary>
''' Keeps a disk cache of GIF thumbnails of the first page of PDF files, stored under
''' frmMain.options.cache.location. A thumbnail's name is the source path without colons, plus the
''' file's byte length and .gif. getThumbnail therefore reuses a thumbnail only while the file's
''' length is unchanged and the thumbnail is not older than the refresh setting. Before a new
''' thumbnail is made, every size variant for that path is deleted, which is the same deletion
''' removeCacheFile performs. createThumbnail renders the page through a COM PDF object and the
''' Windows clipboard.
''' </summary>
Module modCache
    Public Sub removeCacheFile(ByVal file As String)
        Dim cacheFile As String
        Dim path As String
        cacheFile = file
        ' Dropping colons makes a rooted path relative, so C:\docs\a.pdf becomes the subfolder
        ' C\docs under the cache location. The .* added next matches any byte-length part of the
        ' name.
        cacheFile = cacheFile.Replace(":", "")
        cacheFile &= ".*"
        cacheFile &= ".gif"
        cacheFile = frmMain.options.cache.location & IO.Path.DirectorySeparatorChar & cacheFile
        If IO.Directory.Exists(IO.Path.GetDirectoryName(cacheFile)) Then
            Dim files() As String = IO.Directory.GetFiles(IO.Path.GetDirectoryName(cacheFile), IO.Path.GetFileName(cacheFile))
            For Each path In files
                Try
                    ' Failures are ignored and that file stays in the cache, for example a GIF
                    ' still held open by an Image loaded with Image.FromFile.
                    IO.File.Delete(path)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    Public Function getThumbnail(ByVal file As String, Optional ByVal makeIfDoesntExist As Boolean = True) As Drawing.Bitmap
        Dim cacheFile As String
        Dim realFile As String
        Dim path As String

        cacheFile = file
        cacheFile = cacheFile.Replace(":", "")
        ' realFile is the pattern for every size of this source, while cacheFile is the exact name
        ' for the current size: for a 52000-byte C:\a.pdf, cacheFile ends as
        ' ...\C\a.pdf.52000.gif.
        realFile = frmMain.options.cache.location & IO.Path.DirectorySeparatorChar & cacheFile & ".*.gif"
        cacheFile &= "." & New IO.FileInfo(file).Length
        cacheFile &= ".gif"
        cacheFile = frmMain.options.cache.location & IO.Path.DirectorySeparatorChar & cacheFile
        If IO.File.Exists(cacheFile) Then
            ' A refresh of 0 disables expiry; with 14, a GIF last written 15 calendar days ago is
            ' rebuilt and one written 14 days ago is kept.
            If (frmMain.options.cache.refresh > 0) And (DateDiff(DateInterval.Day, IO.File.GetLastWriteTime(cacheFile), Now()) > frmMain.options.cache.refresh) Then
                'Refresh cache
                If makeIfDoesntExist Then
                    If IO.Directory.Exists(IO.Path.GetDirectoryName(realFile)) Then
                        Dim files() As String = IO.Directory.GetFiles(IO.Path.GetDirectoryName(realFile), IO.Path.GetFileName(realFile))
                        For Each path In files
                            Try

                                IO.File.Delete(path)
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                    Return createThumbnail(file, cacheFile)
                Else
                    Return Nothing
                End If
            Else
                'Thumbnail is here and fresh
                Return Image.FromFile(cacheFile)
            End If
        Else
            ' A missing exact name means the file is new or its length changed, so older size
            ' variants are cleared before rebuilding.
            If makeIfDoesntExist Then
                If IO.Directory.Exists(IO.Path.GetDirectoryName(realFile)) Then
                    Dim files() As String = IO.Directory.GetFiles(IO.Path.GetDirectoryName(realFile), IO.Path.GetFileName(realFile))
                    For Each path In files
                        Try
                            IO.File.Delete(path)
                        Catch ex As Exception
                        End Try
                    Next
                End If
                Return createThumbnail(file, cacheFile)
            Else
                Return Nothing
            End If
        End If
    End Function
    Public Function createThumbnail(ByVal file As String, Optional ByVal cacheFile As String = "") As Drawing.Image
        Dim pdf As Object
        Dim page As Object
        Dim rectx As Object
        Dim pageSize As Object
        Dim clipboardData As System.Windows.Forms.IDataObject

        If cacheFile = "" Then
            cacheFile = file
            cacheFile = cacheFile.Replace(":", "")
            cacheFile &= "." & New IO.FileInfo(file).Length
            cacheFile &= ".gif"
            cacheFile = frmMain.options.cache.location & IO.Path.DirectorySeparatorChar & cacheFile
        End If
        If IO.Directory.Exists(IO.Path.GetDirectoryName(cacheFile)) = False Then
            MkDir(IO.Path.GetDirectoryName(cacheFile))
        End If
        Try
            pdf = CreateObject("AcroExch.PDDoc")

            ' Open returning 0 becomes an exception, so the Catch handles it together with any COM
            ' failure.
            If pdf.Open(file) = 0 Then Throw New System.IO.FileNotFoundException

            page = pdf.AcquirePage(0)
            pageSize = page.GetSize
            rectx = CreateObject("AcroExch.Rect")
            rectx.Left = 0
            rectx.right = pageSize.x
            rectx.Top = 0
            rectx.bottom = pageSize.y

            ' The page bitmap is read back from the clipboard, so this replaces whatever the
            ' clipboard held.
            page.CopyToClipboard(rectx, 0, 0, 100)

            clipboardData = Clipboard.GetDataObject()
            If clipboardData.GetDataPresent(System.Windows.Forms.DataFormats.Bitmap) Then
                Dim pageBitmap As System.Drawing.Bitmap = clipboardData.GetData(System.Windows.Forms.DataFormats.Bitmap)
                Dim thumbnail As Image
                Dim pageX, pageY As Integer
                pageY = 128
                pageX = 94
                ' The box is 94 wide by 128 high, and for landscape pages the three Xor steps swap
                ' it: 94 Xor 128 = 222, 222 Xor 128 = 94, 222 Xor 94 = 128.
                If pageSize.x > pageSize.y Then
                    pageX = pageX Xor pageY
                    pageY = pageX Xor pageY
                    pageX = pageX Xor pageY
                End If
                thumbnail = pageBitmap.GetThumbnailImage(pageX, pageY, Nothing, IntPtr.Zero)
                thumbnail.Save(cacheFile, System.Drawing.Imaging.ImageFormat.Gif)
                thumbnail.Dispose()
            End If
            ' The document is closed whether or not the clipboard held the page's bitmap.
            pdf.Close()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(page)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(rectx)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(pdf)
        Catch ex As Exception
            ' The result is still decided by the file check below, not by this assignment.
            createThumbnail = Nothing
        End Try
        ' The returned Image keeps the GIF file open until it is disposed.
        If IO.File.Exists(cacheFile) Then
            Return Image.FromFile(cacheFile)
        Else
            Return Nothing
        End If
    End Function
End Module
