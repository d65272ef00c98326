''' <summary>
''' Starts the program's main form, its default instance as the program joins it, on folders of its
''' own, and answers the modal dialogs that the program opens.
''' </summary>
Public MustInherit Class ProgramTest
    Protected root, scans, docs, cache As String
    ''' <summary>The captions of the dialogs answered so far.</summary>
    Protected answered As New List(Of String)

    <SetUp>
    Public Sub MakeFolders()
        root = Path.Combine(Path.GetTempPath(), "pdforg-" & Guid.NewGuid().ToString("N"))
        scans = Path.Combine(root, "scans")
        docs = Path.Combine(root, "docs")
        cache = Path.Combine(root, "cache")
        Directory.CreateDirectory(scans)
        Directory.CreateDirectory(docs)
        answered.Clear()
        ' The program reads its files from beside the exe, here the test host's folder.
        For Each art As String In {"down.png", "up.png"}
            File.Copy(art, Path.Combine(Application.StartupPath, art), True)
        Next
    End Sub

    <TearDown>
    Public Sub CloseProgram()
        ' The form doesn't dispose its folder watchers, and each holds one of the few inotify
        ' instances a user may have.
        Main.fsUpdates.Dispose()
        Main.fsSelectedFolder.Dispose()
        Main.fsScans.Dispose()
        PDF_Organizer.My.MyProject.Forms.frmMain = Nothing
        For Each placed As String In {"options.xml", "down.png", "up.png"}
            File.Delete(Path.Combine(Application.StartupPath, placed))
        Next
        Directory.Delete(root, True)
    End Sub

    Protected ReadOnly Property OptionsFile As String
        Get
            Return Path.Combine(Application.StartupPath, "options.xml")
        End Get
    End Property

    Protected ReadOnly Property Main As frmMain
        Get
            Return PDF_Organizer.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Writes options.xml for the test's folders and shows the main window. The extra elements come
    ''' first, so the program reads them in place of the ones here.
    ''' </summary>
    Protected Function StartProgram(Optional ByVal extra As String = "") As frmMain
        File.WriteAllText(OptionsFile, "<General>" & extra & "<ScansFrom>" & scans & "</ScansFrom><ScansTo>" & docs & "</ScansTo>" &
            "<FilenamePrompt>False</FilenamePrompt><Cache><Location>" & cache & "</Location></Cache></General>")
        Main.Show()
        Pump()
        Return Main
    End Function

    Protected Function MakeFile(ByVal name As String, Optional ByVal folder As String = Nothing) As String
        Dim file As String = Path.Combine(If(folder, docs), name)
        IO.File.WriteAllText(file, name)
        Return file
    End Function

    ''' <summary>The names of the folder's files, in order.</summary>
    Protected Function Files(ByVal folder As String) As String()
        Return Directory.GetFiles(folder).Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name).ToArray()
    End Function

    ''' <summary>Makes a PDF whose page n (from 1) is 100 * n points wide.</summary>
    Protected Function MakePdf(ByVal name As String, ByVal pages As Integer) As String
        Dim file As String = Path.Combine(docs, name)
        Using pdf As New PdfSharp.Pdf.PdfDocument()
            For n As Integer = 1 To pages
                pdf.AddPage().Width = PdfSharp.Drawing.XUnit.FromPoint(100 * n)
            Next
            pdf.Save(file)
        End Using
        Return file
    End Function

    ''' <summary>Lets the form handle its queued messages and watcher events.</summary>
    Protected Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Protected Function Item(ByVal name As String) As ListViewItem
        For Each flv As ListViewItem In Main.lstFiles.Items
            If Path.GetFileName(flv.Tag) = name Then Return flv
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Answers the next modal dialog by clicking the button with this text, after typing the text
    ''' given into its first text box.
    ''' </summary>
    Protected Sub Answer(ByVal button As String, Optional ByVal typed As String = Nothing)
        Dim timer As New Timer()
        timer.Interval = 100
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.Modal AndAlso dialog.Visible Then
                        Dim target As Button = Nothing
                        For Each control As Control In AllControls(dialog)
                            If typed IsNot Nothing AndAlso TypeOf control Is TextBox AndAlso control.Visible Then
                                control.Text = typed
                                typed = Nothing
                            End If
                            If TypeOf control Is Button AndAlso control.Text.Replace("&", "") = button Then target = control
                        Next
                        If target IsNot Nothing Then
                            timer.Stop()
                            answered.Add(dialog.Text)
                            target.PerformClick()
                            Exit Sub
                        End If
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Does this to the dialog once it is shown.</summary>
    Protected Sub WhenShown(ByVal dialog As Form, ByVal action As Action)
        Dim timer As New Timer()
        timer.Interval = 100
        AddHandler timer.Tick,
            Sub()
                If dialog.Visible Then
                    timer.Stop()
                    action()
                End If
            End Sub
        timer.Start()
    End Sub

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each control As Control In parent.Controls
            found.Add(control)
            found.AddRange(AllControls(control))
        Next
        Return found
    End Function
End Class
