' Holds the program's settings in frmMain.options and persists them to options.xml in the
' application's startup folder. readOptions first gives every field a default and then overrides
' each one whose element is found in the file, so a missing file or a missing element leaves the
' default in place. saveOptions writes the same element tree under a General root, with Cache,
' Misc and LinkedPrograms sections. Linked programs are stored as a count plus numbered elements,
' such as description0 and command0, which readOptions reads back by index.
Imports PDF_Organizer.frmMain
Imports System.Xml

Public Module modOptions
    ''' <summary>
    ''' Settings used by modCache: location is the root folder for thumbnail GIFs, and refresh is
    ''' the age in days after which a thumbnail is rebuilt, with 0 meaning never.
    ''' </summary>
    Public Structure CacheType
        Dim location As String
        Dim refresh As Integer
        Dim showThumbnails As Boolean
    End Structure
    Public Structure MiscType
        Dim showSysTrayWarning As Boolean
        Dim autoEditPDFs As Boolean
    End Structure
    Public Structure ProgramsType
        Dim desc As String
        Dim cmd As String
        Dim icon As String
        Dim iconImage As Boolean
        ''' <summary>
        ''' Saved as one comma-joined string and split back on commas when read.
        ''' </summary>
        Dim exts() As String
    End Structure
    Public Structure OptionsType
        Dim scansFrom As String
        Dim scansTo As String
        ''' <summary>
        ''' Saved and read under the element name IgnoreXST.
        ''' </summary>
        Dim removeXST As Boolean
        Dim filenamePrompt As Boolean
        Dim cache As CacheType
        Dim misc As MiscType
        ''' <summary>
        ''' Entry c matches the LinkedPrograms elements with suffix c, such as command0 for entry 0.
        ''' </summary>
        Dim programs() As ProgramsType
    End Structure
    Sub saveOptions()
        Dim writer As XmlTextWriter
        Dim c As Integer
        ' Overwrites options.xml in the startup folder, the same file readOptions loads.
        writer = New XmlTextWriter(Application.StartupPath & "\options.xml", Nothing)
        With writer
            .Indentation = 4
            .IndentChar = Chr(32)
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteComment("PDF Organizer v1.0")
            .WriteStartElement("General")
            '========================================================================
            .WriteElementString("ScansFrom", frmMain.options.scansFrom)
            .WriteElementString("ScansTo", frmMain.options.scansTo)
            ' Booleans and integers are written in their string forms, such as True or 14, which
            ' the CType, CInt and CBool conversions in readOptions parse back.
            .WriteElementString("IgnoreXST", frmMain.options.removeXST.ToString)
            .WriteElementString("FilenamePrompt", frmMain.options.filenamePrompt.ToString)
                '=============================
                .WriteStartElement("Cache")
                '=============================
                .WriteElementString("Location", frmMain.options.cache.location)
                .WriteElementString("Refresh", (frmMain.options.cache.refresh))
                .WriteElementString("ShowThumbnails", (frmMain.options.cache.showThumbnails))
                '=============================
                .WriteEndElement()
                '=============================
                .WriteStartElement("Misc")
                '=============================
                .WriteElementString("AutoEditPDFs", (frmMain.options.misc.autoEditPDFs))
                .WriteElementString("ShowSystrayWarning", (frmMain.options.misc.showSysTrayWarning))
                '=============================
                .WriteEndElement()
                '=============================
                .WriteStartElement("LinkedPrograms")
                '=============================
                .WriteElementString("count", (frmMain.options.programs.Length))
                ' The count is written before the loop so readOptions can size the array. Each
                ' program c then gets five elements suffixed with c, from description0 to
                ' iconImage0 for the first.
                For c = 0 To frmMain.options.programs.Length - 1
                    .WriteElementString("description" & c, (frmMain.options.programs(c).desc))
                    .WriteElementString("command" & c, (frmMain.options.programs(c).cmd))
                    .WriteElementString("extentions" & c, Join(frmMain.options.programs(c).exts, ","))
                    .WriteElementString("icon" & c, (frmMain.options.programs(c).icon))
                    .WriteElementString("iconImage" & c, (frmMain.options.programs(c).iconImage))
                Next
                '=============================
                .WriteEndElement()
                '=============================
            .WriteEndElement()
            '========================================================================
            .WriteEndDocument()
            .Flush()
            ' Closing releases options.xml so a later load or save can open it.
            .Close()
        End With

    End Sub
    Sub readOptions()
        Dim document As XmlDocument
        Dim node As XmlNode
        Dim c As Integer
        document = New XmlDocument

        ' The default scans source is a per-user folder named after the USERNAME environment
        ' variable, used only if it already exists; otherwise it is left empty.
        If IO.Directory.Exists("z:\cw_scan\data\users\" & Environment.GetEnvironmentVariable("username")) Then
            frmMain.options.scansFrom = "z:\cw_scan\data\users\" & Environment.GetEnvironmentVariable("username")
        Else
            frmMain.options.scansFrom = ""
        End If
        ' The default destination is a subfolder of the user's Documents folder, used only when it
        ' exists.
        If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My PaperPort Documents") Then
            frmMain.options.scansTo = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My PaperPort Documents"
        Else
            frmMain.options.scansTo = ""
        End If
        ' These defaults stay for any element absent from options.xml.
        frmMain.options.removeXST = True
        frmMain.options.filenamePrompt = True

        frmMain.options.cache.location = "C:\pdfCache"
        frmMain.options.cache.refresh = 14
        frmMain.options.cache.showThumbnails = True

        frmMain.options.misc.autoEditPDFs = True
        frmMain.options.misc.showSysTrayWarning = True
        ' Starts with an empty program list, so the array is not Nothing when no count element is
        ' stored; saveOptions reads its Length.
        frmMain.options.programs = New ProgramsType() {}

        If IO.File.Exists(Application.StartupPath & "\options.xml") Then
            document.Load(Application.StartupPath & "\options.xml")

            node = document.SelectSingleNode("/General/ScansFrom")
            If Not node Is Nothing Then frmMain.options.scansFrom = node.InnerText

            node = document.SelectSingleNode("/General/ScansTo")
            If Not node Is Nothing Then frmMain.options.scansTo = node.InnerText

            node = document.SelectSingleNode("/General/IgnoreXST")
            If Not node Is Nothing Then frmMain.options.removeXST = CType(node.InnerText, Boolean)

            node = document.SelectSingleNode("/General/FilenamePrompt")
            If Not node Is Nothing Then frmMain.options.filenamePrompt = CType(node.InnerText, Boolean)

            node = document.SelectSingleNode("/General/Cache/Location")
            If Not node Is Nothing Then frmMain.options.cache.location = node.InnerText

            node = document.SelectSingleNode("/General/Cache/Refresh")
            ' CInt and CType throw on text they cannot convert, and nothing here catches that. A
            ' malformed value therefore ends the load, leaving later settings at their defaults.
            If Not node Is Nothing Then frmMain.options.cache.refresh = CInt(node.InnerText)
            node = document.SelectSingleNode("/General/Cache/ShowThumbnails")
            If Not node Is Nothing Then frmMain.options.cache.showThumbnails = CType(node.InnerText, Boolean)

            node = document.SelectSingleNode("/General/Misc/ShowSystrayWarning")
            If Not node Is Nothing Then frmMain.options.misc.showSysTrayWarning = CType(node.InnerText, Boolean)
            node = document.SelectSingleNode("/General/Misc/AutoEditPDFs")
            If Not node Is Nothing Then frmMain.options.misc.autoEditPDFs = CType(node.InnerText, Boolean)

            node = document.SelectSingleNode("/General/LinkedPrograms/count")
            ' c = -1 marks a missing count element, which keeps the empty array. A count of 3
            ' resizes the array to indices 0 to 2, and a count of 0 gives an empty array through
            ' ReDim to -1.
            c = -1
            If Not node Is Nothing Then
                c = CInt(node.InnerText)
                ReDim frmMain.options.programs(c - 1)
            End If
            If c >= 0 Then
                ' The loop reuses c as the index. A program whose element is missing keeps Nothing
                ' for that string field, or False for iconImage.
                For c = 0 To frmMain.options.programs.Length - 1
                    node = document.SelectSingleNode("/General/LinkedPrograms/description" & c)
                    If Not node Is Nothing Then frmMain.options.programs(c).desc = node.InnerText

                    node = document.SelectSingleNode("/General/LinkedPrograms/command" & c)
                    If Not node Is Nothing Then frmMain.options.programs(c).cmd = node.InnerText

                    node = document.SelectSingleNode("/General/LinkedPrograms/extentions" & c)
                    ' Split on commas restores the list that saveOptions joined with commas.
                    If Not node Is Nothing Then frmMain.options.programs(c).exts = Split(node.InnerText, ",")

                    node = document.SelectSingleNode("/General/LinkedPrograms/icon" & c)
                    If Not node Is Nothing Then frmMain.options.programs(c).icon = node.InnerText

                    node = document.SelectSingleNode("/General/LinkedPrograms/iconImage" & c)
                    If Not node Is Nothing Then frmMain.options.programs(c).iconImage = CBool(node.InnerText)
                Next
            End If
            node = Nothing
            document = Nothing
        End If
    End Sub
End Module
