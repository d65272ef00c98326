Imports System.Reflection

Public Class FolderListTests
    Inherits ProgramTest

    ''' <summary>
    ''' Returns the texts in the list's own order, unlike a sorted copy, so the sort order can be
    ''' checked.
    ''' </summary>
    Private Function Names() As String()
        Return Main.lstFiles.Items.Cast(Of ListViewItem).Select(Function(flv) flv.Text).ToArray()
    End Function

    <Test>
    Public Sub ChoosingAFolderListsItsFilesByName()
        Dim folder As String = Path.Combine(docs, "sub")
        Directory.CreateDirectory(folder)
        MakeFile("x.txt", folder)
        StartProgram()
        Main.expFolders.ExpandANode(folder)
        Assert.That(Names(), [Is].EqualTo({"x.txt"}))
        Assert.That(Main.fsSelectedFolder.Filter, [Is].EqualTo("sub"))
        ' Leaving the folder and choosing it again must not add another icon, so the large image
        ' list keeps one image.
        Main.expFolders.ExpandANode(docs)
        Main.expFolders.ExpandANode(folder)
        Assert.That(Main.imgFileIconsL.Images.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub SelectingAFileShowsItsSizeAboveTwoGigabytes()
        Using big As New FileStream(Path.Combine(docs, "big.bin"), FileMode.Create)
            ' This makes a file of 3,000,000,000 bytes, above Integer's range. 3000000000 /
            ' 1048576 = 2861.0229, shown with two decimals as 2861.02MB.
            big.SetLength(3000000000L)
        End Using
        StartProgram()
        Item("big.bin").Selected = True
        Assert.That(Main.statSize.Text, [Is].EqualTo("Size: 2861.02MB"))
    End Sub

    <Test>
    Public Sub RenamingByLabelEditMovesTheFile()
        MakeFile("a.txt")
        MakeFile("b.txt")
        StartProgram()
        ' As Mono does when a click on another file ends the edit, and as its edit box does when
        ' Enter ends it, leaving a line break in the label.
        Item("b.txt").Selected = True
        ' Edits a.txt to c.txt with a trailing line break, which the rename must drop, since the
        ' file on disk becomes c.txt.
        Dim edit As New LabelEditEventArgs(Item("a.txt").Index, "c.txt" & vbLf)
        ' OnAfterLabelEdit is protected, so reflection calls it to run the program's handler as
        ' the list would.
        GetType(ListView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.lstFiles, {edit})
        ' A ListView takes the new label unless the handler cancels, so the test does that step
        ' itself.
        If Not edit.CancelEdit Then Item("a.txt").Text = edit.Label
        Pump()
        Assert.That(Directory.GetFiles(docs).OrderBy(Function(file) file), [Is].EqualTo({Path.Combine(docs, "b.txt"), Path.Combine(docs, "c.txt")}))
        Assert.That(Names(), [Is].EquivalentTo({"b.txt", "c.txt"}))
        Assert.That(Main.lstFiles.Items.Cast(Of ListViewItem).Single(Function(flv) flv.Text = "c.txt").Tag, [Is].EqualTo(Path.Combine(docs, "c.txt")))
    End Sub

    ''' <summary>Puts a red thumbnail where getThumbnail looks for the PDF's.</summary>
    Private Function CacheRedThumbnail(ByVal pdf As String) As String
        ' The cache name is the PDF's path without colons, plus its size and .gif. For example, a
        ' 5-byte /r/docs/a.pdf gives the cache folder followed by //r/docs/a.pdf.5.gif, so a file
        ' of another size misses this entry.
        Dim cacheFile As String = cache & "/" & pdf.Replace(":", "") & "." & New FileInfo(pdf).Length & ".gif"
        Directory.CreateDirectory(Path.GetDirectoryName(cacheFile))
        Using red As New Bitmap(94, 128)
            Graphics.FromImage(red).Clear(Color.Red)
            red.Save(cacheFile, Imaging.ImageFormat.Gif)
        End Using
        Return cacheFile
    End Function

    Private Function ShowsRed(ByVal pdf As String) As Boolean
        ' Images are keyed by the PDF's full path. The pixel at 64,64 counts as red when R is
        ' above 200 and G and B are below 50.
        Dim pixel As Color = New Bitmap(Main.imgFileIconsL.Images(pdf)).GetPixel(64, 64)
        Return pixel.R > 200 AndAlso pixel.G < 50 AndAlso pixel.B < 50
    End Function

    <Test>
    Public Sub TheListShowsACachedThumbnailAndDropsAStaleOne()
        Dim fresh As String = MakeFile("fresh.pdf")
        Dim stale As String = MakeFile("stale.pdf")
        CacheRedThumbnail(fresh)
        Dim staleFile As String = CacheRedThumbnail(stale)
        ' Dated 30 days back, this entry is taken as stale: it is deleted and not shown, while the
        ' fresh one is shown.
        File.SetLastWriteTime(staleFile, Now.AddDays(-30))
        StartProgram()
        Assert.That(ShowsRed(fresh))
        Assert.That(ShowsRed(stale), [Is].False)
        Assert.That(File.Exists(staleFile), [Is].False)
    End Sub

    <Test>
    Public Sub RefreshThumbnailDropsTheCachedOneAndShowsTheNewImage()
        Dim pdf As String = MakeFile("a.pdf")
        Dim cacheFile As String = CacheRedThumbnail(pdf)
        StartProgram()
        Assert.That(ShowsRed(pdf))
        Item("a.pdf").Selected = True
        Main.RefreshThumbnailToolStripMenuItem.PerformClick()
        Assert.That(File.Exists(cacheFile), [Is].False)
        ' After the refresh, the cached red file is gone and the image under the same key is no
        ' longer red.
        Assert.That(ShowsRed(pdf), [Is].False)
        Assert.That(Item("a.pdf").ImageKey, [Is].EqualTo(pdf))
    End Sub

    <Test>
    Public Sub EachSortItemSortsTheListAndShowsItsArrow()
        File.SetLastWriteTime(MakeFile("B.txt"), #1/1/2020#)
        File.SetLastWriteTime(MakeFile("a.txt"), #1/1/2021#)
        File.SetLastWriteTime(MakeFile("c.txt"), #1/1/2019#)
        StartProgram()
        ' The start order is by name ignoring case, with a before B.
        Assert.That(Names(), [Is].EqualTo({"a.txt", "B.txt", "c.txt"}))
        Main.FilenameToolStripMenuItem.PerformClick()
        Assert.That(Names(), [Is].EqualTo({"c.txt", "B.txt", "a.txt"}))
        Assert.That(Main.FilenameToolStripMenuItem.Image, [Is].Not.Null)
        ' By date the order is c (2019), B (2020), a (2021). A second click on the same item
        ' reverses it, and only the active item shows an arrow image.
        Main.LastModifiedToolStripMenuItem.PerformClick()
        Assert.That(Names(), [Is].EqualTo({"c.txt", "B.txt", "a.txt"}))
        Assert.That(Main.LastModifiedToolStripMenuItem.Image, [Is].Not.Null)
        Assert.That(Main.FilenameToolStripMenuItem.Image, [Is].Null)
        Main.LastModifiedToolStripMenuItem.PerformClick()
        Assert.That(Names(), [Is].EqualTo({"a.txt", "B.txt", "c.txt"}))
    End Sub
End Class
