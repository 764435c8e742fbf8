' Builds a sitemap XML document from URLs gathered out of several WinForms list views, and reads
' and writes an XML configuration that describes those sources. GenerateSitemap clears the shared
' entries array and opens the progress form. It then gathers from the URL rows, the listed URL
' list files, the directories and the access logs, in that order. Every candidate passes
' AcceptEntry, which applies the 50000 cap, uniqueness and the filter rows, before it is stored at
' entries(entryCount). BuildEntryXml then renders the stored entries one by one between a fixed
' header and footer into the sitemap text box, which SaveSitemap writes as plain text or gzip.
' ParseConfigFile tokenizes a configuration or sitemap file with ReadToken, ReadText and
' GetAttributeValue, which share the parse position fields, and fills the list views through the
' Add methods; WriteConfigFile writes those list views back in the same element format.
Imports System.Web
Imports System.Text

Public Class SitemapGenerator

    ''' <summary>
    ''' Read only by BuildEntryXml: NOW stamps entries that have no date with the generation time,
    ''' while NONE and AUTOMATIC both leave such entries without a lastmod element.
    ''' </summary>
    Public Enum LastModSource
        NONE
        AUTOMATIC
        NOW
    End Enum

    ''' <summary>
    ''' Default change frequency applied to entries whose source gives none; GetChangeFrequency
    ''' turns it into the lowercase sitemap word.
    ''' </summary>
    Public Enum ChangeFrequency
        NONE
        ALWAYS
        HOURLY
        DAILY
        WEEKLY
        MONTHLY
        YEARLY
        NEVER
    End Enum

    ''' <summary>
    ''' NONE is 0, so each level's value is its priority in tenths plus one: PRIORITY05 is 6
    ''' and maps to "0.5".
    ''' </summary>
    Public Enum PriorityLevel
        NONE
        PRIORITY00
        PRIORITY01
        PRIORITY02
        PRIORITY03
        PRIORITY04
        PRIORITY05
        PRIORITY06
        PRIORITY07
        PRIORITY08
        PRIORITY09
        PRIORITY10
    End Enum

    ''' <summary>
    ''' Kinds returned by ReadToken. None means the buffer ended or a tag was left unclosed. The
    ''' Element kinds are single tags whose attributes ParseConfigFile pulls from tagText, while the
    ''' Open and Close pairs surround text read with ReadText.
    ''' </summary>
    Private Enum XmlTokenKind
        None
        Unknown
        Comment
        XmlDeclaration
        UrlSetOpen
        UrlSetClose
        UrlOpen
        UrlClose
        LocOpen
        LocClose
        PriorityOpen
        PriorityClose
        LastModOpen
        LastModClose
        ChangeFreqOpen
        ChangeFreqClose
        SiteOpen
        SiteClose
        UrlElement
        AccessLogElement
        DirectoryElement
        UrlListElement
        FilterElement
    End Enum

    ''' <summary>
    ''' One sitemap row, kept as the strings to be written. A Nothing or empty field other than
    ''' Location makes BuildEntryXml leave that element out; a Nothing Location makes the whole row
    ''' render as an empty string.
    ''' </summary>
    Public Structure UrlEntry
        Public Location As String
        Public LastModified As String
        Public ChangeFreq As String
        Public PriorityValue As String
    End Structure

    ''' <summary>
    ''' Format passed to DateUtils.FormatDate for file write times in ScanDirectory and for the NOW
    ''' stamp in BuildEntryXml.
    ''' </summary>
    Public DateTimeFormat As SitemapFormat = SitemapFormat.Day
    Public LastModSetting As LastModSource = LastModSource.NONE
    Public ChangeFrequencySetting As ChangeFrequency = ChangeFrequency.NONE
    Public PrioritySetting As PriorityLevel = PriorityLevel.NONE

    ''' <summary>
    ''' These flags only gate output in BuildEntryXml; values are still collected and validated
    ''' while a flag is off.
    ''' </summary>
    Public IncludeLastMod As Boolean = True
    Public IncludeChangeFreq As Boolean = True
    Public IncludePriority As Boolean = True
    ''' <summary>
    ''' AddUrl keeps here the shortest href it has been given, counting hrefs it then refuses as
    ''' duplicates.
    ''' </summary>
    Public ShortestUrl As String = ""

    ''' <summary>
    ''' References to controls owned by the form. Column layouts relied on throughout: URL rows are
    ''' href, lastmod, changefreq, priority; URL list files and access logs are path, encoding;
    ''' directories are path, url; filters are pattern, type, action.
    ''' </summary>
    Private urlListView As System.Windows.Forms.ListView
    Private sitemapTextBox As System.Windows.Forms.TextBox
    Private baseUrlTextBox As System.Windows.Forms.TextBox
    Private storeIntoTextBox As System.Windows.Forms.TextBox
    Private urlListFilesListView As System.Windows.Forms.ListView
    Private directoriesListView As System.Windows.Forms.ListView
    Private filtersListView As System.Windows.Forms.ListView
    Private accessLogsListView As System.Windows.Forms.ListView
    Private logTextBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Created and shown by GenerateSitemap and set to Nothing at its end. The collecting methods
    ''' write the running count and ticks to it, so calling them outside GenerateSitemap needs a
    ''' form assigned here first.
    ''' </summary>
    Private progress As ProgressForm

    ''' <summary>
    ''' The bound 50001 gives slots 0 to 50001. At most MaxUrls entries are stored, in slots 0 to
    ''' entryCount - 1, so the slot at entryCount has not been filled yet. The loops in AcceptEntry
    ''' and GenerateSitemap that run to entryCount inclusive read it, and an empty slot matches no
    ''' nonempty location and renders as an empty string.
    ''' </summary>
    Private entries(50001) As UrlEntry
    Private entryCount As Integer = 0
    Private Const MaxUrls As Integer = 50000
    Private Const Quote As String = """"
    Private Const Lf As String = vbLf
    ''' <summary>
    ''' Opens the document with the XML declaration and a urlset element bound to the sitemap 0.84
    ''' namespace and its schema location; SitemapFooter closes that element. GenerateSitemap places
    ''' every rendered row between the two.
    ''' </summary>
    Private Const SitemapHeader As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<urlset xmlns=""http://www.google.com/schemas/sitemap/0.84"" " & "xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""" & "http://www.google.com/schemas/sitemap/0.84 " & "http://www.google.com/schemas/sitemap/0.84/sitemap.xsd"">" & vbCrLf
    Private Const SitemapFooter As String = "</urlset>" & vbCrLf

    ''' <summary>
    ''' Cursor into the configuration buffer, shared by MatchesAt, ReadToken and ReadText. parseLine
    ''' and parseColumn count the line feeds and characters passed, and serve only the log messages.
    ''' </summary>
    Private parsePosition As Integer
    Private parseLine As Integer
    Private parseColumn As Integer
    ''' <summary>
    ''' Text of the tag ReadToken read last, from its '&lt;' through a closing '&gt;' that ReadToken
    ''' appends; GetAttributeValue reads attributes from it.
    ''' </summary>
    Private tagText As String
    ''' <summary>
    ''' Set by AcceptEntry the first time the cap refuses an entry, so the limit is logged once. The
    ''' per-line and per-file loops of the collecting methods stop when it is set. ResetEntries and
    ''' ParseUrlListFile clear it.
    ''' </summary>
    Private limitReached As Boolean = False

    ''' <summary>
    ''' Only stores the control references; no parameter is reassigned, so ByRef has no further
    ''' effect. xml_url is the box that receives the generated sitemap text.
    ''' </summary>
    Public Sub New(ByRef xml_url As System.Windows.Forms.TextBox, ByRef xml_lv_url As System.Windows.Forms.ListView, ByRef xml_base_url As System.Windows.Forms.TextBox, ByRef xml_store_into As System.Windows.Forms.TextBox, ByRef xml_lv_urllist As System.Windows.Forms.ListView, ByRef xml_lv_directory As System.Windows.Forms.ListView, ByRef xml_lv_filter As System.Windows.Forms.ListView, ByRef xml_lv_access_log As System.Windows.Forms.ListView, ByRef xml_log As System.Windows.Forms.TextBox)
        sitemapTextBox = xml_url
        urlListView = xml_lv_url
        baseUrlTextBox = xml_base_url
        storeIntoTextBox = xml_store_into
        urlListFilesListView = xml_lv_urllist
        directoriesListView = xml_lv_directory
        filtersListView = xml_lv_filter
        accessLogsListView = xml_lv_access_log
        logTextBox = xml_log
    End Sub

    ''' <summary>
    ''' NONE gives "", which BuildEntryXml leaves out.
    ''' </summary>
    Public Function GetChangeFrequency() As String
        Select Case ChangeFrequencySetting
            Case ChangeFrequency.NONE
                Return ""
            Case ChangeFrequency.Always
                Return "always"
            Case ChangeFrequency.Hourly
                Return "hourly"
            Case ChangeFrequency.Daily
                Return "daily"
            Case ChangeFrequency.Weekly
                Return "weekly"
            Case ChangeFrequency.Monthly
                Return "monthly"
            Case ChangeFrequency.Yearly
                Return "yearly"
            Case ChangeFrequency.NEVER
                Return "never"
            ' Covers any integer cast into the enum that names no member.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Default priority text for sources that give none, used by the collecting methods,
    ''' ParseUrlListFile and AddUrl. NONE and any unnamed value give an empty string, which
    ''' BuildEntryXml leaves out.
    ''' </summary>
    Public Function GetPriorityText() As String
        Select Case PrioritySetting
            Case PriorityLevel.NONE
                Return ""
            Case PriorityLevel.Priority00
                Return "0.0"
            Case PriorityLevel.Priority01
                Return "0.1"
            Case PriorityLevel.Priority02
                Return "0.2"
            Case PriorityLevel.Priority03
                Return "0.3"
            Case PriorityLevel.Priority04
                Return "0.4"
            Case PriorityLevel.Priority05
                Return "0.5"
            Case PriorityLevel.Priority06
                Return "0.6"
            Case PriorityLevel.Priority07
                Return "0.7"
            Case PriorityLevel.Priority08
                Return "0.8"
            Case PriorityLevel.Priority09
                Return "0.9"
            Case PriorityLevel.Priority10
                Return "1.0"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Decides whether a candidate may be stored, without storing it: callers place an accepted
    ''' entry at entries(entryCount) and then increment entryCount. Checks run in this order: the
    ''' cap, an empty location, an exact duplicate among the stored locations, then the filter rows.
    ''' The duplicate scan is linear, so gathering n entries costs about n squared over two string
    ''' comparisons.
    ''' </summary>
    Private Function AcceptEntry(ByRef e As UrlEntry) As Boolean
        Dim i As Integer

        ' At the cap, the first refusal logs the limit and sets limitReached, and later calls
        ' refuse quietly. Example: with 50000 stored, the 50001st candidate logs and the 50002nd
        ' does not.
        If entryCount >= MaxUrls Then
            If limitReached = False Then
                logTextBox.Text = logTextBox.Text + "Maximum number of URLs per " & "sitemap (" & MaxUrls.ToString & ") reached." + vbCrLf
                limitReached = True
            End If
            Return False
        End If

        ' Nothing and "" are refused separately; a blank line in a list file gives an empty first
        ' token and is dropped here.
        If e.Location Is Nothing Then
            Return False
        End If

        If e.Location.Length = 0 Then
            Return False
        End If

        ' Compares whole strings, so a location with a trailing slash counts as different from one
        ' without.
        For i = 0 To entryCount
            If entries(i).Location = e.Location Then
                Return False
            End If
        Next

        ' UrlFilters decides from the filter rows; only a Pass result lets the entry through.
        If UrlFilters.GetFilterAction(filtersListView, e.Location) <> UrlFilters.FilterAction.Pass Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both bounds are inclusive, 12 to 2048 characters. Example: a 12-character location passes
    ''' and an 11-character one fails.
    ''' </summary>
    Public Function IsValidUrlLength(ByRef x As String) As Boolean
        If x.Length < 12 Then Return False
        If x.Length > 2048 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Checks shape only. Nothing or "" pass as no date; otherwise the value must be exactly
    ''' YYYY-MM-DD (10 characters), YYYY-MM-DDThh:mm±hh:mm (22) or YYYY-MM-DDThh:mm:ss±hh:mm (25).
    ''' Digits are not range-checked, so a month of 99 passes, and any other length fails.
    ''' </summary>
    Public Function IsValidLastMod(ByRef x As String) As Boolean
        ' Valid Formats were taken from
        ' http://www.w3.org/TR/NOTE-datetime

        If x Is Nothing Then Return True
        If x.Length = 0 Then Return True
        If x.Length <> 10 And x.Length <> 22 And x.Length <> 25 Then Return False

        ' Positions 0 to 9 are shared by all three forms, so the date part is checked once before
        ' the length decides what follows.
        If Char.IsDigit(x, 0) = False Or Char.IsDigit(x, 1) = False Then Return False
        If Char.IsDigit(x, 2) = False Or Char.IsDigit(x, 3) = False Then Return False
        If x(4) <> "-" Or Char.IsDigit(x, 5) = False Or Char.IsDigit(x, 6) = False Then Return False
        If x(7) <> "-" Or Char.IsDigit(x, 8) = False Or Char.IsDigit(x, 9) = False Then Return False

        If x.Length = 10 Then Return True

        If x(10) <> "T" Then Return False
        If Char.IsDigit(x, 11) = False Or Char.IsDigit(x, 12) = False Then Return False
        If x(13) <> ":" Then Return False
        If Char.IsDigit(x, 14) = False Or Char.IsDigit(x, 15) = False Then Return False

        ' Length 22 has no seconds, so the offset sign sits at index 16; length 25 has ':ss'
        ' there, and the sign moves to index 19.
        If x.Length = 22 Then
            If x(16) <> "+" And x(16) <> "-" Then Return False
            If Char.IsDigit(x, 17) = False Or Char.IsDigit(x, 18) = False Then Return False
            If x(19) <> ":" Then Return False
            If Char.IsDigit(x, 20) = False Or Char.IsDigit(x, 21) = False Then Return False
        Else
            If x(16) <> ":" Then Return False
            If Char.IsDigit(x, 17) = False Or Char.IsDigit(x, 18) = False Then Return False
            If x(19) <> "+" And x(19) <> "-" Then Return False
            If Char.IsDigit(x, 20) = False Or Char.IsDigit(x, 21) = False Then Return False
            If x(22) <> ":" Then Return False
            If Char.IsDigit(x, 23) = False Or Char.IsDigit(x, 24) = False Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Exact match against the seven words GetChangeFrequency produces, so surrounding spaces make
    ''' a value fail. Nothing or "" pass as no value.
    ''' </summary>
    Public Function IsValidChangeFreq(ByRef x As String) As Boolean
        If x Is Nothing Then Return True
        If x.Length = 0 Then Return True

        Select Case x
            Case "always"
                Return True
            Case "hourly"
                Return True
            Case "daily"
                Return True
            Case "weekly"
                Return True
            Case "monthly"
                Return True
            Case "yearly"
                Return True
            Case "never"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Accepts exactly three characters of the form d.d with a leading 0 or 1, and 1 only as 1.0.
    ''' Examples: "0.5" passes, "1.5" fails on the last check, and ".5" and "0.50" fail on length.
    ''' </summary>
    Public Function IsValidPriority(ByRef x As String) As Boolean
        If x Is Nothing Then Return True
        If x.Length = 0 Then Return True
        If x.Length <> 3 Then Return False

        If x(0) <> "0" And x(0) <> "1" Then Return False
        If x(1) <> "." Then Return False
        If Char.IsDigit(x, 2) = False Then Return False
        If x(0) = "1" AndAlso x(2) <> "0" Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Writes the list views as a configuration file in the element format ParseConfigFile reads
    ''' back. It starts with one site element carrying base_url and store_into, followed by the url,
    ''' urllist, directory, accesslog and filter elements, and each group is preceded by a blank
    ''' line when it has rows. Empty optional attributes are left out, and values are written as
    ''' they appear in the cells.
    ''' </summary>
    Public Sub WriteConfigFile(ByVal filename As String, Optional ByVal gzip As Boolean = False)
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim sb As StringBuilder = New StringBuilder(1000)
        Dim sw As IO.StreamWriter

        ' Replaces the log instead of appending, so each save starts a fresh log.
        logTextBox.Text = "Writing XML configuration file ..." + vbCrLf

        ' StreamWriter(path) overwrites an existing file and writes UTF-8 without a byte order
        ' mark, which matches the declared encoding.
        sw = New IO.StreamWriter(filename)

        sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        sw.WriteLine("<!-- XML Configuration file for Google Sitemaps -->")
        sw.WriteLine("<!-- Generated by ELVEZA Gsitemap " & Constants.Version & ", " & _
            "http://www.sitemap-tool.example/ -->")
        sw.WriteLine("<site base_url=""" + baseUrlTextBox.Text + _
            """ store_into=""" + storeIntoTextBox.Text + """ verbose=""1"">")

        ' A bare line feed after the previous CRLF leaves an empty line between groups; each group
        ' below does the same.
        If urlListView.Items.Count > 0 Then
            sw.Write(Lf)
        End If

        ' Columns 1 to 3 are written only when nonempty, so a row with only an href becomes a url
        ' element with just that attribute.
        For Each lvi In urlListView.Items
            sb.Length = 0
            sb.Append(" <url href=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(0).Text)
            sb.Append(Quote)
            If lvi.SubItems(1).Text.Length > 0 Then
                sb.Append(" lastmod=")
                sb.Append(Quote)
                sb.Append(lvi.SubItems(1).Text)
                sb.Append(Quote)
            End If
            If lvi.SubItems(2).Text.Length > 0 Then
                sb.Append(" changefreq=")
                sb.Append(Quote)
                sb.Append(lvi.SubItems(2).Text)
                sb.Append(Quote)
            End If
            If lvi.SubItems(3).Text.Length > 0 Then
                sb.Append(" priority=")
                sb.Append(Quote)
                sb.Append(lvi.SubItems(3).Text)
                sb.Append(Quote)
            End If
            sb.Append(" />")
            sw.WriteLine(sb.ToString())
        Next

        If urlListFilesListView.Items.Count > 0 Then
            sw.Write(Lf)
        End If

        For Each lvi In urlListFilesListView.Items
            sb.Length = 0
            sb.Append(" <urllist path=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(0).Text)
            sb.Append(Quote)
            If lvi.SubItems(1).Text.Length > 0 Then
                sb.Append(" encoding=")
                sb.Append(Quote)
                sb.Append(lvi.SubItems(1).Text)
                sb.Append(Quote)
            End If
            sb.Append(" />")
            sw.WriteLine(sb.ToString())
        Next

        If directoriesListView.Items.Count > 0 Then
            sw.Write(Lf)
        End If

        For Each lvi In directoriesListView.Items
            sb.Length = 0
            sb.Append(" <directory path=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(0).Text)
            sb.Append(Quote)
            sb.Append(" url=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(1).Text)
            sb.Append(Quote)
            sb.Append(" />")
            sw.WriteLine(sb.ToString())
        Next

        If accessLogsListView.Items.Count > 0 Then
            sw.Write(Lf)
        End If

        For Each lvi In accessLogsListView.Items
            sb.Length = 0
            sb.Append(" <accesslog path=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(0).Text)
            sb.Append(Quote)
            If lvi.SubItems(1).Text.Length > 0 Then
                sb.Append(" encoding=")
                sb.Append(Quote)
                sb.Append(lvi.SubItems(1).Text)
                sb.Append(Quote)
            End If
            sb.Append(" />")
            sw.WriteLine(sb.ToString())
        Next

        If filtersListView.Items.Count > 0 Then
            sw.Write(Lf)
        End If

        ' Attributes are written as action, type, pattern but taken from columns 2, 1, 0, which
        ' matches the order in which AddFilter stores them.
        For Each lvi In filtersListView.Items
            sb.Length = 0
            sb.Append(" <filter action=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(2).Text)
            sb.Append(Quote)
            sb.Append(" type=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(1).Text)
            sb.Append(Quote)
            sb.Append(" pattern=")
            sb.Append(Quote)
            sb.Append(lvi.SubItems(0).Text)
            sb.Append(Quote)
            sb.Append(" />")
            sw.WriteLine(sb.ToString())
        Next

        ' Chr(10) leaves an empty line before the closing site tag, matching the separators above.
        sw.WriteLine(Chr(10) + "</site>")
        sw.Close()

        logTextBox.Text = logTextBox.Text + "XML configuration file saved!" + vbCrLf
    End Sub

    ''' <summary>
    ''' Writes the sitemap text box to the file. With save_as_gzip, zlib.gzWriteFile writes it
    ''' compressed and a False result becomes an IOException. Otherwise StreamWriter writes it, and
    ''' WriteLine adds one more line end after the footer. A throw skips the confirmation box, so
    ''' the box appears only after a write that succeeded.
    ''' </summary>
    Public Sub SaveSitemap(ByVal filename As String, Optional ByVal save_as_gzip As Boolean = False)
        Dim sw As IO.StreamWriter

        If save_as_gzip = True Then
            If Not zlib.gzWriteFile(filename, sitemapTextBox.Text) Then Throw New IO.IOException("Could not write " + filename)
        Else
            sw = New IO.StreamWriter(filename)
            sw.WriteLine(sitemapTextBox.Text)
            sw.Close()
        End If

        MsgBox("Sitemap saved!", vbOKOnly + vbInformation, "Information")
    End Sub

    ''' <summary>
    ''' Clears slots 0 through MaxUrls, entryCount and limitReached, so the next gathering starts
    ''' from an empty array and a cap that has not been logged. GenerateSitemap calls it at both its
    ''' start and its end.
    ''' </summary>
    Public Sub ResetEntries()
        Dim i As Integer

        For i = 0 To MaxUrls
            entries(i).ChangeFreq = Nothing
            entries(i).LastModified = Nothing
            entries(i).Location = Nothing
            entries(i).PriorityValue = Nothing
            ' Assigning a new structure after clearing the fields leaves each slot as a default
            ' UrlEntry with all four fields Nothing.
            entries(i) = New UrlEntry
        Next

        entryCount = 0
        limitReached = False
    End Sub

    ''' <summary>
    ''' Empties the stored entries, the URL rows, the URL list file rows and the three text boxes;
    ''' directories, filters, access logs and ShortestUrl are kept.
    ''' </summary>
    Public Sub ClearAll()
        ResetEntries()

        While urlListView.Items.Count > 0
            urlListView.Items.RemoveAt(0)
        End While

        While urlListFilesListView.Items.Count > 0
            urlListFilesListView.Items.RemoveAt(0)
        End While

        sitemapTextBox.Text = ""
        storeIntoTextBox.Text = ""
        baseUrlTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Adds one entry per file under path and recurses into every subdirectory, building each
    ''' location by appending names to base. Both arguments must be nonempty, since their last
    ''' character is read. Example: path "site" with base "/docs", holding a.html and a folder img
    ''' with b.png, gives "/docs/a.html" and "/docs/img/b.png". File names are appended as they are,
    ''' without URL encoding.
    ''' </summary>
    Public Sub ScanDirectory(ByVal path As String, ByVal base As String)
        Dim fileItem As System.IO.FileInfo
        Dim subDir As System.IO.DirectoryInfo
        Dim dirInfo As System.IO.DirectoryInfo
        Dim objFileInfo As System.IO.FileInfo() ' files
        Dim objDirInfo As System.IO.DirectoryInfo() ' sub-directories
        Dim entry As UrlEntry

        If path.Substring(path.Length - 1, 1) <> "\" Then path = path + "\"
        If base.Substring(base.Length - 1, 1) <> "/" Then base = base + "/"

        dirInfo = New System.IO.DirectoryInfo(path)

        objFileInfo = dirInfo.GetFiles
        For Each fileItem In objFileInfo
            If fileItem.Name <> "" Then
                entry = New UrlEntry
                entry.Location = base + fileItem.Name
                ' The file's last write time, formatted with DateTimeFormat, becomes its lastmod;
                ' the current defaults fill the change frequency and priority.
                entry.LastModified = DateUtils.FormatDate(fileItem.LastWriteTime, DateTimeFormat)
                entry.ChangeFreq = GetChangeFrequency()
                entry.PriorityValue = GetPriorityText()

                If AcceptEntry(entry) = True Then
                    entries(entryCount) = entry
                    entryCount = entryCount + 1

                    progress.UrlCountLabel.Text = entryCount.ToString
                    progress.Update()
                End If

                ' At the cap this level stops. AcceptEntry then refuses every later file, so
                ' deeper and sibling calls add nothing more.
                If limitReached = True Then Exit Sub
            End If
        Next

        objDirInfo = dirInfo.GetDirectories
        For Each subDir In objDirInfo
            ' path already ends in a backslash and base in a slash, so the names join directly;
            ' the recursive call adds the trailing separators again.
            ScanDirectory(path + subDir.Name, base + subDir.Name)
        Next
    End Sub

    ''' <summary>
    ''' Scans each directory row (path, url). The bar step num_increment is the row count over 20,
    ''' and VB converts the Double quotient to Integer with banker's rounding. So 10 rows give 0.5,
    ''' rounded to 0, and every row after the first ticks, while 40 rows give 2 and 20 ticks in all.
    ''' </summary>
    Public Sub ScanDirectories()
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim j As Integer = 0
        Dim limit As Integer
        Dim num_increment As Integer

        num_increment = directoriesListView.Items.Count / 20

        For Each lvi In Me.directoriesListView.Items
            ' limit starts at 0 here, so the first tick comes on the second row.
            If j > limit Then
                limit = limit + num_increment
                progress.ProgressBar.Increment(1)
            End If

            ScanDirectory(lvi.SubItems(0).Text, lvi.SubItems(1).Text)
            j = j + 1
        Next
    End Sub

    ''' <summary>
    ''' Turns every URL row into a candidate. An empty lastmod cell becomes Nothing, while empty
    ''' changefreq and priority cells take the defaults current at generation time. Accepted rows
    ''' are stored in entries.
    ''' </summary>
    Public Sub CollectEntriesFromUrls()
        Dim entry As UrlEntry
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim limit As Integer
        Dim num_increment As Integer

        ' Example: 100 rows give an increment of 5 and ticks at rows 6, 11 and so on up to 96, 19
        ' in all. With 10 rows or fewer, the increment rounds to 0 and every row ticks.
        num_increment = urlListView.Items.Count / 20
        limit = num_increment

        Dim counter As Integer = 0

        For Each lvi In urlListView.Items
            counter = counter + 1
            If counter > limit Then
                limit = limit + num_increment
                progress.ProgressBar.Increment(1)
            End If

            entry = New UrlEntry
            entry.Location = lvi.SubItems(0).Text
            If lvi.SubItems(1).Text = "" Then
                entry.LastModified = Nothing
            Else
                entry.LastModified = lvi.SubItems(1).Text
            End If

            If lvi.SubItems(2).Text = "" Then
                entry.ChangeFreq = GetChangeFrequency()
            Else
                entry.ChangeFreq = lvi.SubItems(2).Text
            End If

            If lvi.SubItems(3).Text = "" Then
                entry.PriorityValue = GetPriorityText()
            Else
                entry.PriorityValue = lvi.SubItems(3).Text
            End If

            If AcceptEntry(entry) = True Then
                entries(entryCount) = entry
                entryCount = entryCount + 1

                progress.UrlCountLabel.Text = entryCount.ToString
                progress.Update()
            End If

            If limitReached = True Then Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' Loads a text URL list into the URL list view, not into entries. Each line holds a location,
    ''' followed by optional space-separated changefreq=, lastmod= and priority= tokens; lines
    ''' beginning with # are skipped and carriage returns are dropped. Values that fail validation
    ''' are logged and left blank in the row. Files over 10,000,000 bytes are refused before
    ''' opening.
    ''' </summary>
    Public Sub ParseUrlListFile(ByVal filename As String)
        Dim fn As Integer = FreeFile()
        Dim i As Integer = 0
        Dim tokens() As String
        Dim obj As UrlEntry
        Dim filesize As Integer = CInt(FileLen(filename))
        Dim comment As Boolean = False
        Dim countline As Integer = 0
        Dim lineBuffer As StringBuilder = New StringBuilder(1024)

        If filesize > 10000000 Then
            MsgBox("File too large (max. 10MB)", vbOKOnly + vbExclamation, "Information")
            Exit Sub
        End If

        logTextBox.Text = "Parsing URL list..."

        FileOpen(fn, filename, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

        lineBuffer.Length = 0
        ' entryCount and limitReached are reset, but accepted lines are not stored in entries, so
        ' entryCount stays 0 throughout.
        entryCount = 0
        limitReached = False

        ' A last line without a line feed of its own ends with the file.
        Do While (EOF(fn) = False Or lineBuffer.Length > 0) And limitReached = False
            Dim c As Char = Chr(10)
            If EOF(fn) = False Then c = CChar(InputString(fn, 1))

            ' i counts the characters kept in the current line, so '#' opens a comment only as the
            ' first character; the comment runs to the next line feed.
            If comment = True And c = Chr(10) Then
                comment = False

            ElseIf comment <> True Then
                If i = 0 And c = "#"c Then
                    comment = True
                ElseIf c = Chr(10) Then
                    Dim str As String
                    Dim tok As String

                    i = 0
                    countline = countline + 1
                    str = lineBuffer.ToString

                    ' The line is split on single spaces, so two spaces in a row give an empty
                    ' token, which has no '=' and is ignored. Example: "/a.html priority=0.8
                    ' changefreq=daily" gives location "/a.html", priority "0.8", change frequency
                    ' "daily" and no lastmod.
                    tokens = str.Split(New Char() {" "c})

                    obj = New UrlEntry

                    obj.Location = Nothing
                    obj.LastModified = Nothing

                    ' The settings at load time are written into the row. Later changes to
                    ' ChangeFrequencySetting or PrioritySetting only reach lines without their
                    ' own value if the setting was NONE here.
                    obj.ChangeFreq = GetChangeFrequency()
                    obj.PriorityValue = GetPriorityText()

                    For Each tok In tokens
                        If tok = tokens(0) Then
                            obj.Location = tokens(0)
                        Else
                            ' Only tokens that split into exactly two parts count. A key without
                            ' '=' or a value containing '=' is skipped without a log line, while
                            ' an unknown key with one '=' is logged.
                            Dim params As String() = tok.Split(New Char() {"="c})

                            If params.Length = 2 Then
                                Select Case params(0)
                                    Case "changefreq"
                                        obj.ChangeFreq = params(1)
                                    Case "lastmod"
                                        obj.LastModified = params(1)
                                    Case "priority"
                                        obj.PriorityValue = params(1)
                                    Case Else
                                        logTextBox.Text = logTextBox.Text + _
                                            "FAILED: unknown attribute " + _
                                            "in line " + _
                                            countline.ToString + Chr(13) + Chr(10)
                                        logTextBox.Text = logTextBox.Text + _
                                            "Continue parsing..."

                                End Select
                            End If
                        End If
                    Next

                    ' Invalid values go into the row as empty cells; CollectEntriesFromUrls later
                    ' fills empty change frequency and priority cells with the defaults current at
                    ' generation.
                    If AcceptEntry(obj) = True Then
                        Dim lvi As New System.Windows.Forms.ListViewItem(obj.Location)
                        lvi.ImageIndex = 0

                        If IsValidLastMod(obj.LastModified) = False Then
                            logTextBox.Text = logTextBox.Text + _
                                "FAILED: invalid last modified date " + _
                                "in line " + countline.ToString + Chr(13) + Chr(10)
                            logTextBox.Text = logTextBox.Text + _
                                "Continue parsing..."

                            lvi.SubItems.Add("")
                        Else
                            lvi.SubItems.Add(obj.LastModified)
                        End If

                        If IsValidChangeFreq(obj.ChangeFreq) = False Then
                            logTextBox.Text = logTextBox.Text + _
                                "FAILED: invalid change frequency " + _
                                "in line " + countline.ToString + Chr(13) + Chr(10)
                            logTextBox.Text = logTextBox.Text + _
                                "Continue parsing..."

                            lvi.SubItems.Add("")
                        Else
                            lvi.SubItems.Add(obj.ChangeFreq)
                        End If

                        If IsValidPriority(obj.PriorityValue) = False Then
                            logTextBox.Text = logTextBox.Text + _
                                "FAILED: invalid priority " + _
                                "in line " + countline.ToString + Chr(13) + Chr(10)
                            logTextBox.Text = logTextBox.Text + _
                                "Continue parsing..."
                            lvi.SubItems.Add("")
                        Else
                            lvi.SubItems.Add(obj.PriorityValue)
                        End If

                        urlListView.Items.Add(lvi)
                    End If

                    lineBuffer.Length = 0

                ElseIf c <> Chr(13) Then
                    lineBuffer.Append(c)
                    i = i + 1
                End If
            End If
        Loop

        FileClose(fn)

        logTextBox.Text = logTextBox.Text + "OK"
    End Sub

    ''' <summary>
    ''' Gathers entries straight into entries from a URL list file, using the same line format as
    ''' ParseUrlListFile, for files up to 1,000,000 bytes. Absent values stay Nothing, so
    ''' BuildEntryXml omits them instead of applying defaults. Unknown keys are ignored without
    ''' logging, and values are stored without validation.
    ''' </summary>
    Public Sub ParseTextListFile(ByVal filename As String, ByVal encoding As String)
        Dim fn As Integer = FreeFile()
        Dim i As Integer = 0
        Dim tokens() As String
        Dim obj As UrlEntry
        Dim filesize As Integer = CInt(FileLen(filename))
        Dim comment As Boolean = False
        Dim countline As Integer = 0
        Dim lineBuffer As StringBuilder = New StringBuilder(1024)

        If filesize > 1000000 Then
            MsgBox("File too large", vbExclamation, "Information")
            Exit Sub
        End If

        FileOpen(fn, filename, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

        lineBuffer.Length = 0

        ' limitReached is shared by every source of the run, so this stops mid-file once the
        ' cap is hit.
        ' A last line without a line feed of its own ends with the file.
        Do While (EOF(fn) = False Or lineBuffer.Length > 0) And limitReached = False
            Dim c As Char = Chr(10)
            If EOF(fn) = False Then c = CChar(InputString(fn, 1))

            If comment = True And c = Chr(10) Then
                comment = False

            ElseIf comment <> True Then
                If i = 0 And c = "#"c Then
                    comment = True
                ElseIf c = Chr(10) Then
                    Dim str As String
                    Dim tok As String

                    i = 0
                    countline = countline + 1
                    str = lineBuffer.ToString

                    tokens = str.Split(New Char() {" "c})

                    obj = New UrlEntry

                    obj.Location = Nothing
                    obj.LastModified = Nothing
                    obj.ChangeFreq = Nothing
                    obj.PriorityValue = Nothing

                    For Each tok In tokens
                        If tok = tokens(0) Then
                            obj.Location = tokens(0)
                        Else
                            Dim param As String()

                            param = tok.Split(New Char() {"="c})
                            If param.Length = 2 Then
                                Select Case param(0)
                                    Case "changefreq"
                                        obj.ChangeFreq = param(1)
                                    Case "lastmod"
                                        obj.LastModified = param(1)
                                    Case "priority"
                                        obj.PriorityValue = param(1)
                                End Select
                            End If
                        End If
                    Next

                    If AcceptEntry(obj) = True Then
                        entries(entryCount) = obj
                        entryCount = entryCount + 1

                        progress.UrlCountLabel.Text = entryCount.ToString
                        progress.Update()
                    End If

                    lineBuffer.Length = 0

                ElseIf c <> Chr(13) Then
                    lineBuffer.Append(c)
                    i = i + 1
                End If
            End If
        Loop

        FileClose(fn)
    End Sub

    ''' <summary>
    ''' Parses each URL list file row (path, encoding) into entries and shows the running count; the
    ''' tick schedule matches CollectEntriesFromUrls.
    ''' </summary>
    Public Sub ParseUrlListFiles()
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim limit As Integer
        Dim num_increment As Integer

        num_increment = urlListFilesListView.Items.Count / 20

        Dim counter As Integer = 0
        limit = num_increment

        For Each lvi In urlListFilesListView.Items
            counter = counter + 1
            If counter > limit Then
                limit = limit + num_increment
                progress.ProgressBar.Increment(1)
            End If

            ParseTextListFile(lvi.SubItems(0).Text, lvi.SubItems(1).Text)
            progress.UrlCountLabel.Text = entryCount.ToString
            progress.Update()
        Next
    End Sub

    ''' <summary>
    ''' Pulls the request path and status code out of one access log line that holds a quoted
    ''' request. On success it returns the path and sets statuscode. On any failure it returns a
    ''' bracketed message and statuscode stays 0, so callers must test the code, not the text.
    ''' Example: '... "GET /a.html HTTP/1.1" 200 512' gives "/a.html" and 200.
    ''' </summary>
    Public Function ParseStatusLine(ByRef line As String, ByRef statuscode As Integer) As String
        Dim find_GET As Integer
        Dim find_HEAD As Integer
        Dim find As Integer
        Dim pathEnd As Integer
        Dim result As String

        statuscode = 0

        find_GET = line.IndexOf("GET ")
        find_HEAD = line.IndexOf("HEAD ")

        If find_GET = -1 And find_HEAD = -1 Then
            Return "[no GET or HEAD found]"
        End If

        ' With both methods present, the later match wins; with one missing, its -1 loses the
        ' comparison. Example: GET at -1 and HEAD at 10 picks HEAD.
        If find_GET > find_HEAD Then
            find = find_GET + 4
        Else
            find = find_HEAD + 5
        End If

        pathEnd = find
        ' The path runs to the next space; the loop stops one short of the end, so it never
        ' indexes past the line.
        Do While pathEnd + 1 < line.Length And line(pathEnd) <> " "
            pathEnd = pathEnd + 1
        Loop

        result = line.Substring(find, pathEnd - find)

        find = pathEnd

        Do While find + 1 < line.Length And line(find) = " "
            find = find + 1
        Loop

        ' For HTTP/1.1 we need at least 9 bytes
        If line.Length < find + 9 Then
            Return "[length to short for HTTP/1.1]"
        End If

        ' After the spaces, the protocol field must read HTTP/, then a digit, a dot, a digit, and
        ' the closing quote of the request field.
        If line.Substring(find, 5) <> "HTTP/" Then
            Return "[does not match HTTP/]"
        End If

        find = find + 5

        If Char.IsDigit(line(find)) = False Then
            Return "[no major version]"
        End If

        find = find + 1

        If line(find) <> "." Then
            Return "[no dot]"
        End If

        find = find + 1

        If Char.IsDigit(line(find)) = False Then
            Return "[no minor version]"
        End If

        find = find + 1

        If line(find) <> """" Then
            Return "[no quotation mark]"
        End If

        find = find + 1

        ' Spaces between the closing quote and the status code are skipped.
        While find + 1 < line.Length And line(find) = " "
            find = find + 1
        End While

        If find + 1 >= line.Length Then
            Return "[string too short]"
        End If

        Dim code As String = line.Substring(find, 3)

        If code.Length <> 3 Then
            Return "[status code too short]"
        End If

        If Char.IsDigit(code, 0) = False Or _
            Char.IsDigit(code, 1) = False Or _
            Char.IsDigit(code, 2) = False Then
            Return "[invalid status code: " + code + "]"
        End If

        ' Val reads the three validated digits, so statuscode ranges from 0 to 999.
        statuscode = CInt(Val(code))
        Return result
    End Function

    ''' <summary>
    ''' Adds an entry for every logged request answered with 200 or 304. Other status codes and
    ''' unparsable lines are dropped. The location is the logged path resolved against the base
    ''' URL; without a base URL, or where the two don't resolve, it stays as logged.
    ''' </summary>
    Public Sub ParseAccessLogFile(ByVal filename As String, ByVal encoding As String)
        Dim i As Integer = 0
        Dim obj As UrlEntry
        Dim fn As Integer = FreeFile()
        Dim filesize As Integer = CInt(FileLen(filename))
        Dim comment As Boolean = False
        Dim statuscode As Integer
        Dim lineBuffer As StringBuilder = New StringBuilder(4096)
        Dim line As String
        Dim countline As Integer = 0
        Dim site, resolved As Uri

        ' Files over 10,000,000 bytes are refused with a message, and nothing is added.
        If filesize > 10000000 Then
            MsgBox("File '" + filename + "' too large", _
                vbOKOnly + vbExclamation, "Information")
            Exit Sub
        End If

        FileOpen(fn, filename, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

        lineBuffer.Length = 0
        ' site stays Nothing without a usable base URL.
        Uri.TryCreate(baseUrlTextBox.Text, UriKind.Absolute, site)

        ' A last line without a line feed of its own ends with the file.
        Do While (EOF(fn) = False Or lineBuffer.Length > 0) And limitReached = False
            Dim c As Char = Chr(10)
            If EOF(fn) = False Then c = CChar(InputString(fn, 1))

            ' A line is handled when its line feed arrives. A carriage return stays in the line
            ' but comes after the status code, which is the last part read.
            If c = Chr(10) Then
                i = 0

                countline = countline + 1

                ' The buffer is cleared before parsing, so the next character starts a new line.
                line = lineBuffer.ToString
                lineBuffer.Length = 0

                obj = New UrlEntry

                obj.Location = ParseStatusLine(line, statuscode)
                If statuscode = 200 Or statuscode = 304 Then
                    ' A logged path that starts with a slash replaces the base URL's path and
                    ' keeps its scheme and host; a path without one resolves relative to the
                    ' base's last slash. AbsoluteUri gives the escaped form.
                    If site IsNot Nothing AndAlso Uri.TryCreate(site, obj.Location, resolved) Then obj.Location = resolved.AbsoluteUri
                    obj.LastModified = Nothing
                    ' Log lines carry no date, change frequency or priority, so lastmod stays
                    ' Nothing and the defaults fill the rest.
                    obj.ChangeFreq = GetChangeFrequency()
                    obj.PriorityValue = GetPriorityText()

                    If AcceptEntry(obj) = True Then
                        entries(entryCount) = obj
                        entryCount = entryCount + 1

                        progress.UrlCountLabel.Text = entryCount.ToString
                        progress.Update()
                    End If
                Else
                    obj = New UrlEntry
                End If
            Else
                lineBuffer.Append(c)
                i = i + 1
            End If
        Loop

        FileClose(fn)
    End Sub

    ''' <summary>
    ''' Works like ParseUrlListFiles, over the access log rows.
    ''' </summary>
    Public Sub ParseAccessLogFiles()
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim limit As Integer
        Dim num_increment As Integer

        num_increment = accessLogsListView.Items.Count / 20

        Dim counter As Integer = 0
        limit = num_increment

        For Each lvi In accessLogsListView.Items
            counter = counter + 1
            If counter > limit Then
                limit = limit + num_increment
                progress.ProgressBar.Increment(1)
            End If

            ParseAccessLogFile(lvi.SubItems(0).Text, lvi.SubItems(1).Text)
            progress.UrlCountLabel.Text = entryCount.ToString
            progress.Update()
        Next
    End Sub

    ''' <summary>
    ''' Renders one entry as a single url line ending in CRLF, or "" when Location is Nothing.
    ''' Because e is ByRef, the caller's slot is emptied afterwards, so GenerateSitemap's render
    ''' loop clears entries as it goes; a NOW stamp written into e is cleared along with it.
    ''' </summary>
    Public Function BuildEntryXml(ByRef e As UrlEntry) As String
        Dim bulk As String

        If e.Location Is Nothing Then Return ""
        ' Only the location is HTML-encoded, so "a?x=1&y=2" becomes "a?x=1&amp;y=2". The other
        ' fields go out as stored.
        bulk = bulk + "<url><loc>" + HttpUtility.HtmlEncode(e.Location) + "</loc>"
        ' In VB a string compared with Nothing is equal to it when empty, so both Nothing and
        ' "" count as no date: the default last modified date NOW gives it the time of
        ' generation, NONE and AUTOMATIC leave the element out.
        If LastModSetting = LastModSource.NOW AndAlso e.LastModified = Nothing Then e.LastModified = DateUtils.FormatDate(DateTime.Now, DateTimeFormat)
        If IncludeLastMod = True AndAlso e.LastModified <> Nothing Then
            bulk = bulk + "<lastmod>" + e.LastModified + "</lastmod>"
        End If
        If IncludeChangeFreq = True AndAlso e.ChangeFreq <> Nothing Then
            bulk = bulk + "<changefreq>" + e.ChangeFreq + "</changefreq>"
        End If
        If IncludePriority = True AndAlso e.PriorityValue <> Nothing Then
            bulk = bulk + "<priority>" + e.PriorityValue + "</priority>"
        End If
        bulk = bulk + "</url>" + vbCrLf
        e.Location = Nothing
        e.ChangeFreq = Nothing
        e.LastModified = Nothing
        e.PriorityValue = Nothing
        e = New UrlEntry
        Return bulk
    End Function

    ''' <summary>
    ''' Runs one full generation. ResetEntries must come first, so that AcceptEntry's duplicate
    ''' check and cap see only this run, and progress must exist before any collector runs. URL rows
    ''' are gathered before list files, directories and logs, so when a location appears in several
    ''' sources, the values of the first source win.
    ''' </summary>
    Public Sub GenerateSitemap()
        Dim i As Integer
        Dim sb As System.Text.StringBuilder
        Dim limit As Integer
        Dim num_increment As Integer

        ResetEntries()

        logTextBox.Text = "Start generating sitemap ..." + vbCrLf

        progress = New ProgressForm
        progress.Show()

        ' entryCount is 0 after ResetEntries, so the builder starts with no reserved capacity and
        ' grows as rows are appended.
        sb = New StringBuilder(entryCount * 50)

        Dim startTime As DateTime = DateTime.Now
        Dim endTime As DateTime
        Dim elapsed As TimeSpan

        sitemapTextBox.Text = ""

        CollectEntriesFromUrls()

        ' The URL rows count as a block of 20, and the later steps tick per row or file.
        ' ProgressBar.Increment stops at Maximum, so overshoot only pins the bar full.
        progress.ProgressBar.Increment(20)

        ParseUrlListFiles()
        ScanDirectories()
        ParseAccessLogFiles()

        sb.Append(SitemapHeader)

        ' Same tick schedule as the collectors, applied to the stored entries: 1000 entries give a
        ' step of 50.
        num_increment = entryCount / 20
        limit = num_increment

        ' Runs to entryCount inclusive; that last slot holds no entry and renders as an empty
        ' string.
        For i = 0 To entryCount
            If i > limit Then
                progress.ProgressBar.Increment(1)
                limit = limit + num_increment
            End If
            sb.Append(BuildEntryXml(entries(i)))
        Next

        sb.Append(SitemapFooter)
        progress.ProgressBar.Step = 100

        sitemapTextBox.Text = sb.ToString
        sb = Nothing

        progress.Close()

        endTime = DateTime.Now
        ' Only hours, minutes and seconds are shown, so a run longer than a day loses its whole
        ' days.
        elapsed = New System.TimeSpan(endTime.Ticks - startTime.Ticks)
        logTextBox.Text = logTextBox.Text + "Sitemap generated in " + String.Format("{0:00}:{1:00}:{2:00}", elapsed.Hours, elapsed.Minutes, elapsed.Seconds) + vbCrLf

        ' Resets entryCount and limitReached for the next run; BuildEntryXml has already emptied
        ' the rendered slots.
        ResetEntries()

        progress = Nothing
    End Sub

    ''' <summary>
    ''' Delegates to ParseConfigFile, which adds to the rows already in the list views.
    ''' </summary>
    Public Sub LoadConfigFile(ByVal filename As String)
        ParseConfigFile(filename)
    End Sub

    ''' <summary>
    ''' Adds one URL row unless href is empty or already the href of a row; lastmod is stored as
    ''' given. Empty or Nothing change frequency and priority take the defaults now, so later
    ''' setting changes reach this row only if those defaults were NONE, which leaves an empty cell.
    ''' Any exception is swallowed, and the row is simply not added.
    ''' </summary>
    Public Sub AddUrl(ByVal href As String, ByVal lastmod As String, ByVal changefreq As String, ByVal priority As String)
        Dim lvi As System.Windows.Forms.ListViewItem

        Try
            If href = "" Then Exit Sub

            ' Only length counts; on a tie, the href seen first stays.
            If ShortestUrl = "" Then
                ShortestUrl = href
            ElseIf ShortestUrl.Length > href.Length Then
                ShortestUrl = href
            End If

            For Each lvi In urlListView.Items
                ' The duplicate test is on the href text only, so the existing row keeps its own
                ' lastmod, change frequency and priority.
                If lvi.SubItems(0).Text = href Then
                    Exit Sub
                End If
            Next

            If changefreq Is Nothing Then
                changefreq = GetChangeFrequency()
            ElseIf changefreq = "" Then
                changefreq = GetChangeFrequency()
            End If

            If priority Is Nothing Then
                priority = GetPriorityText()
            ElseIf priority = "" Then
                priority = GetPriorityText()
            End If
            lvi = New System.Windows.Forms.ListViewItem(href)

            lvi.SubItems.Add(lastmod)
            lvi.SubItems.Add(changefreq)
            lvi.SubItems.Add(priority)
            lvi.ImageIndex = 0

            urlListView.Items.Add(lvi)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rows are appended as given, so the same path may appear more than once; AcceptEntry then
    ''' refuses the repeated locations when the file is parsed again.
    ''' </summary>
    Public Sub AddUrlListFile(ByVal path As String, ByVal encoding As String)
        Dim lvi As System.Windows.Forms.ListViewItem

        lvi = New System.Windows.Forms.ListViewItem(path)
        lvi.SubItems.Add(encoding)
        lvi.ImageIndex = 0

        urlListFilesListView.Items.Add(lvi)
    End Sub

    ''' <summary>
    ''' A row is skipped when its pattern equals an existing row's, whatever its type or action. The
    ''' cells go pattern, type, action, the order WriteConfigFile reads back.
    ''' </summary>
    Public Sub AddFilter(ByVal pattern As String, ByVal type As String, ByVal action As String)
        Dim lvi As System.Windows.Forms.ListViewItem

        Try
            For Each lvi In filtersListView.Items
                If lvi.SubItems(0).Text = pattern Then Exit Sub
            Next
            lvi = New System.Windows.Forms.ListViewItem(pattern)
            lvi.SubItems.Add(type)
            lvi.SubItems.Add(action)
            lvi.ImageIndex = 0

            filtersListView.Items.Add(lvi)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds a directory row (path, url) that ScanDirectories later walks recursively.
    ''' </summary>
    Public Sub AddDirectory(ByVal path As String, ByVal url As String)
        Dim lvi As System.Windows.Forms.ListViewItem

        lvi = New System.Windows.Forms.ListViewItem(path)
        lvi.SubItems.Add(url)
        lvi.ImageIndex = 16

        directoriesListView.Items.Add(lvi)
    End Sub

    ''' <summary>
    ''' Adds an access log row (path, encoding) that ParseAccessLogFiles reads during generation.
    ''' </summary>
    Public Sub AddAccessLog(ByVal path As String, ByVal encoding As String)
        Dim lvi As System.Windows.Forms.ListViewItem

        lvi = New System.Windows.Forms.ListViewItem(path)
        lvi.SubItems.Add(encoding)
        lvi.ImageIndex = 0

        accessLogsListView.Items.Add(lvi)
    End Sub

    ''' <summary>
    ''' Prefix test of pattern at parsePosition, without moving it. At least one character must
    ''' follow the pattern, so a pattern ending on the buffer's last character does not match. As a
    ''' prefix test, "&lt;url" also matches "&lt;urlset" and "&lt;urllist", which is why ReadToken
    ''' tries the longer tags first.
    ''' </summary>
    Public Function MatchesAt(ByRef text As System.Text.StringBuilder, ByRef pattern As String) As Boolean
        Dim i As Integer = 0

        If parsePosition + pattern.Length >= text.Length Then Return False

        For i = 0 To pattern.Length - 1 Step 1
            If text(parsePosition + i) <> pattern(i) Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Skips text up to the next '&lt;', names the tag by its prefix, then consumes through its
    ''' closing '&gt;', or through '--&gt;' for a comment. This leaves tagText holding the whole tag
    ''' and parsePosition just past it. None means the buffer ended before a tag or the tag was
    ''' unclosed, which also shows a message box. The line and column counts advance over everything
    ''' passed.
    ''' </summary>
    Private Function ReadToken(ByRef text As System.Text.StringBuilder) As XmlTokenKind
        Dim token As XmlTokenKind

        If parsePosition >= text.Length Then
            Return XmlTokenKind.None
        End If

        While parsePosition + 1 < text.Length And text(parsePosition) <> "<"c

            If text(parsePosition) = Chr(10) Then
                parseColumn = 0
                parseLine = parseLine + 1
            Else
                parseColumn = parseColumn + 1
            End If

            parsePosition = parsePosition + 1
        End While

        If parsePosition + 1 >= text.Length Then
            Return XmlTokenKind.None
        End If

        ' Order matters because MatchesAt tests prefixes: the exact tags with '>' come first, and
        ' "<urllist" and "<urlset" are tried before the bare "<url".
        If MatchesAt(text, "<url>") = True Then
            token = XmlTokenKind.UrlOpen

        ElseIf MatchesAt(text, "</url>") Then
            token = XmlTokenKind.UrlClose

        ElseIf MatchesAt(text, "<loc>") Then
            token = XmlTokenKind.LocOpen

        ElseIf MatchesAt(text, "</loc>") Then
            token = XmlTokenKind.LocClose

        ElseIf MatchesAt(text, "<priority>") Then
            token = XmlTokenKind.PriorityOpen

        ElseIf MatchesAt(text, "</priority>") Then
            token = XmlTokenKind.PriorityClose

        ElseIf MatchesAt(text, "<lastmod>") Then
            token = XmlTokenKind.LastModOpen

        ElseIf MatchesAt(text, "</lastmod>") Then
            token = XmlTokenKind.LastModClose

        ElseIf MatchesAt(text, "<changefreq>") Then
            token = XmlTokenKind.ChangeFreqOpen

        ElseIf MatchesAt(text, "</changefreq>") Then
            token = XmlTokenKind.ChangeFreqClose

        ElseIf MatchesAt(text, "<urllist") Then
            token = XmlTokenKind.UrlListElement

        ElseIf MatchesAt(text, "<urlset") Then
            token = XmlTokenKind.UrlSetOpen

        ElseIf MatchesAt(text, "</urlset>") Then
            token = XmlTokenKind.UrlSetClose

        ElseIf MatchesAt(text, "<url") Then
            token = XmlTokenKind.UrlElement

        ElseIf MatchesAt(text, "<directory") Then
            token = XmlTokenKind.DirectoryElement

        ElseIf MatchesAt(text, "<accesslog") Then
            token = XmlTokenKind.AccessLogElement

        ElseIf MatchesAt(text, "<filter") Then
            token = XmlTokenKind.FilterElement

        ElseIf MatchesAt(text, "<site") Then
            token = XmlTokenKind.SiteOpen

        ElseIf MatchesAt(text, "</site>") Then
            token = XmlTokenKind.SiteClose

        ElseIf MatchesAt(text, "<!--") Then
            token = XmlTokenKind.Comment

        ElseIf MatchesAt(text, "<?xml") Then
            token = XmlTokenKind.XmlDeclaration

        Else
            token = XmlTokenKind.Unknown
        End If

        tagText = ""

        If token = XmlTokenKind.Comment Then
            ' The loop ends with parsePosition on the '>' of '-->', found by checking the three
            ' characters that end at the current one; the parsePosition < 2 guard keeps the first
            ' indexes in range.
            While parsePosition + 1 < text.Length And _
                (parsePosition < 2 OrElse _
                    text(parsePosition - 2) <> "-"c OrElse _
                    text(parsePosition - 1) <> "-"c OrElse _
                    text(parsePosition - 0) <> ">"c)

                If text(parsePosition) = Chr(10) Then
                    parseColumn = 0
                    parseLine = parseLine + 1
                Else
                    parseColumn = parseColumn + 1
                End If

                tagText = tagText & text(parsePosition)

                parsePosition = parsePosition + 1
            End While
        Else
            While parsePosition + 1 < text.Length And text(parsePosition) <> ">"c
                If text(parsePosition) = Chr(10) Then
                    parseColumn = 0
                    parseLine = parseLine + 1
                Else
                    parseColumn = parseColumn + 1
                End If

                tagText = tagText & text(parsePosition)

                parsePosition = parsePosition + 1
            End While
        End If

        If parsePosition + 1 >= text.Length Then
            MsgBox("Syntax error in XML file #3", vbOKOnly, Nothing)
            Return XmlTokenKind.None
        End If

        ' The scan stops on '>' without copying it, so it is appended here and then stepped over.
        tagText = tagText + ">"
        parsePosition = parsePosition + 1

        Return token
    End Function

    ''' <summary>
    ''' Returns the text between the current position and the next '&lt;' as an element's content,
    ''' with no trimming and no entity decoding, and leaves parsePosition on that '&lt;' for the
    ''' closing tag. Empty content gives Nothing, which the validators accept as no value and AddUrl
    ''' treats as empty; running off the buffer returns "".
    ''' </summary>
    Public Function ReadText(ByRef text As System.Text.StringBuilder) As String
        Dim bulk As String

        While parsePosition + 1 < text.Length And text(parsePosition) <> "<"c
            If text(parsePosition) = Chr(10) Then
                parseColumn = 0
                parseLine = parseLine + 1
            Else
                parseColumn = parseColumn + 1
            End If

            bulk = bulk & text(parsePosition)
            parsePosition = parsePosition + 1
        End While

        If parsePosition >= text.Length Then
            Return ""
        End If

        Return bulk
    End Function

    ''' <summary>
    ''' Finds the first place the attribute name occurs anywhere in the tag, including inside
    ''' another name or a value, and returns the text between the next two double quotes; it returns
    ''' "" when the name does not occur. Line ends become spaces first, so a tag spread over several
    ''' lines matches like a single line. Example: for a directory tag with path="d" url="/x",
    ''' asking for "url" gives "/x".
    ''' </summary>
    Public Function GetAttributeValue(ByVal tag As String, ByVal attr As String) As String
        Dim i As Integer
        Dim index As Integer

        tag = tag.Replace(Chr(10), " ")
        tag = tag.Replace(Chr(13), " ")

        For i = 0 To tag.Length - attr.Length
            If attr = tag.Substring(i, attr.Length) Then
                tag = tag.Substring(i)
                index = tag.IndexOf(""""c) + 1
                tag = tag.Substring(index)
                index = tag.IndexOf(""""c)
                tag = tag.Substring(0, index)
                Return tag
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Loads a configuration or sitemap file into the list views and text boxes, adding to the rows
    ''' already there; files over 1,000,000 bytes are refused. After the XML declaration, tokens are
    ''' handled until the buffer ends, &lt;/urlset&gt; arrives, or &lt;/site&gt; returns at once.
    ''' Bad lastmod, priority or change frequency values are blanked and logged. A missing closing
    ''' tag for loc, priority, lastmod or changefreq aborts the load but keeps what was added so
    ''' far.
    ''' </summary>
    Public Sub ParseConfigFile(ByVal filename As String)
        Dim c As Char
        Dim fn As Integer
        Dim filesize As Integer
        Dim bp As String
        Dim lm As String
        Dim cf As String
        Dim p As String
        Dim feature As XmlTokenKind
        Dim flgURL_Open As Boolean

        logTextBox.Text = ""
        parsePosition = 0
        parseLine = 0
        parseColumn = 0

        fn = FreeFile()
        filesize = CInt(FileLen(filename))
        Dim content As StringBuilder = New StringBuilder(filesize)

        If filesize > 1000000 Then
            MsgBox("File too large", vbExclamation, "Information")
            Exit Sub
        End If

        logTextBox.Text = logTextBox.Text + "Reading XML file..."

        FileOpen(fn, filename, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

        ' Reads the whole file into content one character at a time; the token readers work on
        ' that buffer.
        While EOF(fn) = False
            c = CChar(InputString(fn, 1))
            content.Append(c)
        End While
        FileClose(fn)

        logTextBox.Text = logTextBox.Text + "OK" + vbCrLf

        flgURL_Open = False


        ' The declaration must be the first tag, so even a comment before it fails the load.
        If ReadToken(content) <> XmlTokenKind.XmlDeclaration Then
            logTextBox.Text = logTextBox.Text + "ERROR: File does not begin with XML banner" + vbCrLf

            MsgBox("File does not begin with XML banner", vbOKOnly, Nothing)
            Exit Sub
        End If

        logTextBox.Text = logTextBox.Text + "Parsing XML file..."

        feature = ReadToken(content)

        ' Anything before the first urlset or site tag is read and dropped, including url
        ' elements. If neither tag appears, the loop ends at None and nothing is added.
        Do Until feature = XmlTokenKind.UrlSetOpen Or feature = XmlTokenKind.SiteOpen Or feature = XmlTokenKind.None
            feature = ReadToken(content)
        Loop

        Do Until feature = XmlTokenKind.None Or feature = XmlTokenKind.UrlSetClose
            Select Case feature
                Case XmlTokenKind.Comment
                ' Sitemap-style url blocks collect loc, lastmod, changefreq and priority into
                ' these variables. UrlClose hands them to AddUrl, which drops a block that has no
                ' loc, since bp is then empty.
                Case XmlTokenKind.UrlOpen
                    flgURL_Open = True
                    bp = ""
                    p = ""
                    lm = ""
                    cf = ""
                Case XmlTokenKind.UrlClose
                    flgURL_Open = False
                    AddUrl(bp, lm, cf, p)
                Case XmlTokenKind.LocOpen
                    bp = ReadText(content)
                    ' ReadText leaves the position on the next '<', so the very next tag must be
                    ' the one that closes the element.
                    If ReadToken(content) <> XmlTokenKind.LocClose Then
                        MsgBox("Error in XML file #6", vbOKOnly, Nothing)
                        Exit Sub
                    End If
                Case XmlTokenKind.PriorityOpen
                    p = ReadText(content)
                    If IsValidPriority(p) = False Then
                        p = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad priority in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    If ReadToken(content) <> XmlTokenKind.PriorityClose Then
                        MsgBox("Error in XML file #5", vbOKOnly, Nothing)
                        Exit Sub
                    End If
                Case XmlTokenKind.LastModOpen
                    lm = ReadText(content)
                    If IsValidLastMod(lm) = False Then
                        lm = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad lastmod format in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    If ReadToken(content) <> XmlTokenKind.LastModClose Then
                        MsgBox("Error in XML file #4", vbOKOnly, Nothing)
                        Exit Sub
                    End If
                Case XmlTokenKind.ChangeFreqOpen
                    cf = ReadText(content)
                    If IsValidChangeFreq(cf) = False Then
                        cf = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad change frequency in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    If ReadToken(content) <> XmlTokenKind.ChangeFreqClose Then
                        logTextBox.Text = logTextBox.Text + _
                            "ABORTED: closing </changefreq> expected " + _
                            "in line " + parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        MsgBox("XML-Error: closing </changefreq> expected", _
                            vbOKOnly, Nothing)
                        Exit Sub
                    End If
                Case XmlTokenKind.UrlSetOpen
                Case XmlTokenKind.UrlSetClose
                Case XmlTokenKind.SiteOpen
                    ' tagText still holds the whole site tag, so its attributes are read from it
                    ' here.
                    baseUrlTextBox.Text = GetAttributeValue(tagText, "base_url")
                    storeIntoTextBox.Text = GetAttributeValue(tagText, "store_into")
                Case XmlTokenKind.SiteClose
                    ' Returns without writing the final OK log line.
                    Return
                ' Configuration-style url tags carry their values as attributes and go to AddUrl
                ' at once, after the same validation the sitemap form gets.
                Case XmlTokenKind.UrlElement
                    bp = GetAttributeValue(tagText, "href")
                    lm = GetAttributeValue(tagText, "lastmod")
                    cf = GetAttributeValue(tagText, "changefreq")
                    p = GetAttributeValue(tagText, "priority")

                    If IsValidLastMod(lm) = False Then
                        lm = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad lastmod format in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    If IsValidPriority(p) = False Then
                        p = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad priority in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    If IsValidChangeFreq(cf) = False Then
                        cf = ""
                        logTextBox.Text = logTextBox.Text + _
                            "FAILED: Bad change frequency in line " + _
                            parseLine.ToString + ", column " + _
                            parseColumn.ToString + Chr(13) + Chr(10)
                        logTextBox.Text = logTextBox.Text + _
                            "Continue parsing..."
                    End If

                    AddUrl(bp, lm, cf, p)
                Case XmlTokenKind.AccessLogElement
                    Dim path As String
                    Dim encoding As String

                    path = GetAttributeValue(tagText, "path")
                    encoding = GetAttributeValue(tagText, "encoding")

                    AddAccessLog(path, encoding)
                Case XmlTokenKind.UrlListElement
                    Dim path As String
                    Dim encoding As String

                    path = GetAttributeValue(tagText, "path")
                    encoding = GetAttributeValue(tagText, "encoding")

                    AddUrlListFile(path, encoding)
                Case XmlTokenKind.DirectoryElement
                    Dim path As String
                    Dim url As String

                    path = GetAttributeValue(tagText, "path")
                    url = GetAttributeValue(tagText, "url")

                    AddDirectory(path, url)
                Case XmlTokenKind.FilterElement
                    Dim pattern As String
                    Dim type As String
                    Dim action As String

                    pattern = GetAttributeValue(tagText, "pattern")
                    type = GetAttributeValue(tagText, "type")
                    action = GetAttributeValue(tagText, "action")

                    AddFilter(pattern, type, action)
                ' Any other kind, such as Unknown, a second XML declaration or a stray closing
                ' tag, is logged with its text, and parsing goes on.
                Case Else

                    logTextBox.Text = logTextBox.Text + "FAILED: unknown tag '" + tagText + _
                        "' in line " + parseLine.ToString + ", column " + _
                        parseColumn.ToString + Chr(13) + Chr(10)
                    logTextBox.Text = logTextBox.Text + "Continue parsing..."
            End Select

            feature = ReadToken(content)
        Loop

        logTextBox.Text = logTextBox.Text + "OK" + vbCrLf
    End Sub

End Class
