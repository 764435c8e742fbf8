''' <summary>
''' Crawls one web site on several worker threads that share a queue of pending URLs and two sets of
''' URL hash codes, and reports progress in WinForms controls. Each RunWorker loop takes the oldest
''' pending URL, marks it visited and hands it to ProcessPage, which fetches it, applies the URL
''' filters and sends the links it finds through ResolveLinks into ResolveAndQueue. ResolveAndQueue
''' makes each link absolute and cuts its fragment. It drops links to other hosts, filtered links
''' and links already seen, and appends the rest to PendingUrls. Pages that pass are added to
''' ResultsList, and failed ones move from the visited set to the not-indexed set. The constructor
''' leaves BaseHost, the status boxes and the count boxes empty, so they have to be set before
''' workers start.
''' </summary>
Public Class Spider


    Public StateLock As New Threading.ReaderWriterLock
    Public BaseHost As String
    Public FilterList, ResultsList As ListView


    ''' <summary>
    ''' Each array holds six boxes, indexes 0 to 5, and ReportStatus writes only to boxes 0 through
    ''' 4.
    ''' </summary>
    Public WorkerStatusBoxes(5), ExtraStatusBoxes(5) As TextBox
    Public PendingCountBox, VisitedCountBox, NotIndexedCountBox, LogBox As TextBox

    Public DateFormat As SitemapFormat
    ''' <summary>
    ''' PendingUrls holds full URL strings in queue order, while the other two hold only
    ''' String.GetHashCode values, so two different URLs with equal hash codes count as one.
    ''' </summary>
    Public PendingUrls, VisitedHashes, NotIndexedHashes As ArrayList

    ''' <summary>
    ''' Keeps the given controls and date format and creates the three lists with room for 1000
    ''' entries, which grow as needed; a failure is rethrown as a plain Exception carrying the
    ''' original message.
    ''' </summary>
    Public Sub New(ByRef u As ListView, ByRef f As ListView, ByRef s As TextBox, ByVal dtformat As SitemapFormat)
        Try
            Me.DateFormat = dtformat
            Me.ResultsList = u
            Me.FilterList = f

            Me.LogBox = s


            Me.PendingUrls = New ArrayList(1000)
            Me.VisitedHashes = New ArrayList(1000)
            Me.NotIndexedHashes = New ArrayList(1000)
        Catch ex As Exception
            Throw New Exception("Failed to initialize Web spider: " & ex.Message)
        End Try
    End Sub

    Public Sub MarkVisited(ByRef uri As String)
        If Not Me.VisitedHashes.Contains(uri.GetHashCode) Then Me.VisitedHashes.Add(uri.GetHashCode)
    End Sub
    Public Sub AddNotIndexed(ByRef uri As String)
        Try
            ' Every lock in this class uses this same ArrayList type object. Monitor locks are
            ' reentrant, so reaching this from ResolveAndQueue while ResolveLinks holds the lock
            ' does not block.
            SyncLock GetType(ArrayList)
                If Not Me.NotIndexedHashes.Contains(uri.GetHashCode) Then Me.NotIndexedHashes.Add(uri.GetHashCode)
            End SyncLock
        Catch ex As Exception
            Throw New Exception("AddURLToNotIndexed [" & ex.Message & "]")
        End Try
    End Sub

    Public Sub NormalizeUrl(ByRef uri As String)
        Dim sb As System.Text.StringBuilder

        sb = New System.Text.StringBuilder(uri.Length)

        sb.Append(uri)
        sb.Replace("//", "/")
        sb.Replace(" ", "")
    End Sub

    ''' <summary>
    ''' Turns a link found on referrer into an absolute URL and queues it only if it is new, on
    ''' BaseHost and not dropped by the filters; bookmarks and mailto links are recorded as not
    ''' indexed, and null or empty input is ignored.
    ''' </summary>
    Public Sub ResolveAndQueue(ByRef uri As String, ByRef referrer As String)
        If ((uri Is Nothing) Or (referrer Is Nothing)) Then Exit Sub
        If uri.ToString.Length <= 0 Then Exit Sub

        If uri.ToString.Chars(0) = "#" Then
            Me.AddNotIndexed(uri)
            Exit Sub
        End If

        ' The length check keeps Substring(0, 7) from throwing on links shorter than seven
        ' characters.
        If uri.Length >= 7 Then
            If uri.ToString.Substring(0, 7) = "mailto:" Then
                Me.AddNotIndexed(uri)
                Exit Sub
            End If
        End If

        Dim hostpathuri As Uri
        Dim refuri As Uri
        Dim cannonicaluri As Uri

        ' Normalize URI ( resolve relative links and remove bookmarks ) 
        Try
            refuri = New Uri(referrer)
            cannonicaluri = New Uri(refuri, uri)
            If cannonicaluri.Fragment = "" Then
                hostpathuri = cannonicaluri
            Else
                hostpathuri = New Uri(cannonicaluri.ToString.Substring(0, cannonicaluri.ToString.Length - cannonicaluri.Fragment.ToString.Length))
            End If

            While Not hostpathuri.AbsolutePath.IndexOf("/../") < 0
                hostpathuri = New Uri(hostpathuri.ToString.Replace("/../", "/"))
            End While

            If Not hostpathuri.AbsolutePath.IndexOf("/../") < 0 Then
                ShowText(Me.LogBox, Me.LogBox.Text & ("Problem with '" & refuri.ToString() & "' and '" & cannonicaluri.ToString & "'" & ControlChars.Cr & ControlChars.Lf))

            End If
        Catch ex As Exception
            ' An aborting thread also lands here, and the log stays quiet then; on any error the
            ' link is dropped without being recorded anywhere.
            If (Threading.Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested) = 0 Then
                ShowText(Me.LogBox, Me.LogBox.Text & ("Error in CreateURI( '" & referrer & "', '" & uri & "'): " & ex.Message & ControlChars.Cr & ControlChars.Lf))
            End If
            Exit Sub
        End Try

        ' Check if we are on an other host than the startpage
        If String.Compare(hostpathuri.ToString, 0, Me.BaseHost, 0, Me.BaseHost.Length) <> 0 Then
            Me.AddNotIndexed(hostpathuri.ToString)
            Exit Sub
        End If
        ' Check if is already processed 
        If Me.VisitedHashes.Contains(hostpathuri.ToString.GetHashCode) Then Exit Sub
		' Check if it has to be processed (worker will check it again, to give other URIs more chance)
		If Me.NotIndexedHashes.Contains(hostpathuri.ToString.GetHashCode) Then Exit Sub

		' This check compares full text, unlike the hash checks above, by scanning the whole
		' queue.
		If Me.PendingUrls.Contains(hostpathuri.ToString) Then Exit Sub
		' No link is queued once 50000 pages are marked visited; RunWorker stops taking from the
		' queue past the same count.
		If Me.VisitedHashes.Count() >= 50000 Then Exit Sub

		If (UrlFilters.GetFilterAction(Me.FilterList, hostpathuri.ToString()) = UrlFilters.FilterAction.Drop) Then Exit Sub

		' Only the append is locked here, but when reached through ResolveLinks the checks above
		' also run under the caller's lock.
		SyncLock GetType(ArrayList)
			Me.PendingUrls.Add(hostpathuri.ToString)
		End SyncLock
	End Sub
	''' <summary>
	''' Picks the box by the calling thread's name, worker0 to worker4 mapping to boxes 0 to 4; any
	''' other thread shows nothing.
	''' </summary>
	Public Sub ReportStatus(ByRef text As String)
		Select Case System.Threading.Thread.CurrentThread.Name
			Case "worker0"
				ShowText(Me.WorkerStatusBoxes(0), text)
			Case "worker1"
				ShowText(Me.WorkerStatusBoxes(1), text)
			Case "worker2"
				ShowText(Me.WorkerStatusBoxes(2), text)
			Case "worker3"
				ShowText(Me.WorkerStatusBoxes(3), text)
			Case "worker4"
				ShowText(Me.WorkerStatusBoxes(4), text)
		End Select
	End Sub
	''' <summary>
	''' Empties urlarray from the front and queues each entry relative to referrer; the lock is
	''' taken per entry, so other workers can take queue items between links.
	''' </summary>
	Public Sub ResolveLinks(ByRef urlarray As ArrayList, ByRef referrer As String)
		While urlarray.Count <> 0
			SyncLock GetType(ArrayList)
				Me.ResolveAndQueue(urlarray(0), referrer)
				urlarray.RemoveAt(0)
			End SyncLock
		End While
	End Sub

	''' <summary>
	''' Returns True when the page should be listed: the filter does not drop it, the fetch does not
	''' throw and the filter action is not NoIndex. Links are followed from NoIndex pages as well,
	''' so they still feed the crawl.
	''' </summary>
	Public Function ProcessPage(ByRef uri As String, ByRef lastmod As String) As Boolean
		Dim contenttype As String
		Dim status As UrlFilters.FilterAction = UrlFilters.FilterAction.Pass
		Try
			If uri Is Nothing Then
				Me.ReportStatus("[error #1]")
				Return False
			End If
			Me.ReportStatus("Getting " + uri)
			' Turning Nothing into an empty string lets the fetch below run; RunWorker later
			' parses lastmod as the page's date.
			If lastmod Is Nothing Then lastmod = ""

			ShowText(Me.PendingCountBox, Me.PendingUrls.Count.ToString())
			ShowText(Me.VisitedCountBox, Me.VisitedHashes.Count.ToString())
			ShowText(Me.NotIndexedCountBox, Me.NotIndexedHashes.Count.ToString())


			status = UrlFilters.GetFilterAction(Me.FilterList, uri)
			If status = UrlFilters.FilterAction.Drop Then
				Me.ReportStatus("[excluded by filter]")
				Return False
			End If
			Dim page As String = ""
			Try
				If (uri IsNot Nothing) And (lastmod IsNot Nothing) Then
					page = CrawlState.FetchPage(uri, contenttype, lastmod)
				End If
			Catch ex2 As Exception
				' A page that can't be fetched is not listed.
				Return False
			End Try
			' A content type such as text/html; charset=utf-8 matches the pattern and image/png
			' does not; an empty page is not scanned but can still return True.
			If (page <> "") And (contenttype Like "text/html*") Then

				Me.ResolveLinks(HtmlParser.ExtractAttributeValues(page, "a", "href"), uri)
				Me.ResolveLinks(HtmlParser.ExtractAttributeValues(page, "frame", "src"), uri)
				Me.ResolveLinks(HtmlParser.ExtractAttributeValues(page, "area", "href"), uri)
				Me.ResolveLinks(HtmlParser.ExtractAttributeValues(page, "link", "href"), uri)
			End If

			If status = UrlFilters.FilterAction.NoIndex Then Return False

			Return True
		Catch ex As Exception
			If (Threading.Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested) = 0 Then
				ShowText(Me.LogBox, Me.LogBox.Text & ("Error analyzing URL '" & uri & "': " & ex.Message & " [" & ex.StackTrace & "]" & ControlChars.Cr & ControlChars.Lf))
			End If
			Return False
		End Try
	End Function
	''' <summary>
	''' Runs one worker until the queue stays empty through 20 half-second waits, about ten seconds,
	''' then shows [stopped] and returns.
	''' </summary>
	Public Sub RunWorker()
		Dim result As Boolean

		Dim uri As String
		Dim lastmod As String

		Dim item As ListViewItem

		Do
			Dim idleWaits As Integer = 20

			If ((Me.PendingUrls.Count > 0) And (Me.VisitedHashes.Count <= 50000)) Then

				SyncLock GetType(ArrayList)
					' The count is tested again under the lock because another worker may have
					' taken the last item after the unlocked test.
					If Me.PendingUrls.Count > 0 Then
						uri = CType(Me.PendingUrls.Item(0), String)
						' The hash is added before processing, so other workers that find links to
						' this URL in the meantime do not queue it again.
						Me.VisitedHashes.Add(uri.GetHashCode())
						Me.PendingUrls.RemoveAt(0)
					Else
						uri = Nothing
					End If
				End SyncLock

				If uri IsNot Nothing Then
					Try
						result = Me.ProcessPage(uri, lastmod)
					Catch ex As Exception
					End Try

					If result = True Then
						item = New ListViewItem(uri)
						item.ImageIndex = 0
						Try
							' lastmod comes back from ProcessPage by reference; text
							' DateTime.Parse cannot read leaves the date column empty.
							item.SubItems.Add(DateUtils.FormatDate(DateTime.Parse(lastmod), Me.DateFormat))
						Catch
							item.SubItems.Add("")
						End Try
						item.SubItems.Add("")
						item.SubItems.Add("")

						AddResult(item)

					Else
						' The URL moves from the visited set to the not-indexed set;
						' ResolveAndQueue checks both, so it is not queued again.
						SyncLock GetType(ArrayList)
							Me.NotIndexedHashes.Add(uri.GetHashCode)
							Me.VisitedHashes.Remove(uri.GetHashCode)
						End SyncLock
					End If

				End If
			End If
			' The counter restarts at 20 on each outer pass, so an item arriving during the wait
			' starts a new ten-second window.
			While (Me.PendingUrls.Count = 0 And idleWaits > 0)
				idleWaits -= 1
				Me.ReportStatus("[idle]")
				Threading.Thread.Sleep(500)
			End While
			If idleWaits = 0 Then
				Me.ReportStatus("[stopped]")
				Exit Sub
			End If
		Loop
	End Sub

	''' <summary>
	''' Sets box's text on the thread that made the box, for the workers that call it from
	''' their own.
	''' </summary>
	Private Sub ShowText(ByVal box As TextBox, ByVal text As String)
		If box.InvokeRequired Then
			' Invoke blocks the worker until the UI thread runs this same method, where
			' InvokeRequired is False and the text is set directly.
			box.Invoke(New Action(Of TextBox, String)(AddressOf ShowText), box, text)
		Else
			box.Text = text
		End If
	End Sub

	''' <summary>
	''' Adds a found page to ResultsList on the thread that made the list.
	''' </summary>
	Private Sub AddResult(ByVal item As ListViewItem)
		If Me.ResultsList.InvokeRequired Then
			Me.ResultsList.Invoke(New Action(Of ListViewItem)(AddressOf AddResult), item)
		Else
			Me.ResultsList.Items.Add(item)
		End If
	End Sub

	''' <summary>
	''' Refills VisitedHashes from each ResultsList item's URL text, so listed pages are not crawled
	''' again; an exception stops the refill silently, leaving the hashes added so far.
	''' </summary>
	Public Sub RebuildVisitedHashes()
		Dim item As ListViewItem
		Try
			Me.VisitedHashes.Clear()
			For Each item In Me.ResultsList.Items
				Me.VisitedHashes.Add(item.SubItems(0).Text.GetHashCode)
			Next
		Catch ex As Exception
		End Try
	End Sub

    End Class
