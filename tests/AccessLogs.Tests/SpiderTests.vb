''' <summary>
''' The web spider and the URL check against a site served on 127.0.0.1.
''' </summary>
Public Class SpiderTests

    <Fact>
    Public Sub TheSpiderPutsEachPageOfTheSiteIntoTheUrlsTabOnce()
        Using site As New LocalSite()
            ' The root links to a.html, to sub/b.html with a fragment, to another host, to a tilde
            ' name the default filter drops, and to a page the site does not serve.
            site.Add("/", "<html><a href=""a.html"">a</a> <a href='sub/b.html#top'>b</a> <a href=""http://other.invalid/x.html"">out</a> <a href=""old.html~"">old</a> <a href=""gone.html"">gone</a></html>")
            ' The Last-Modified header becomes the entry's lastmod, shown in the Day format chosen
            ' below.
            site.Add("/a.html", "<a href=""/"">home</a><a href=""sub/b.html"">b</a>", lastModified:="Sat, 04 Mar 2006 12:00:00 GMT")
            ' The frame's relative source resolves back to a.html, which is already found, so it
            ' must not add a second row.
            site.Add("/sub/b.html", "<frame src=""../a.html"">")
            site.Add("/old.html~", "old")
            Dim counts As New List(Of String)
            Using main As MainForm = StartMainForm(),
                  dialogs As New Dialogs(Sub(f)
                                             Dim crawl As CrawlForm = TryCast(f, CrawlForm)
                                             If crawl Is Nothing Then Return
                                             If crawl.StartButton.Enabled Then
                                                 crawl.StartButton.PerformClick()
                                             ElseIf crawl.StopButton.Text = "Close" Then
                                                 crawl.StopButton.PerformClick()
                                             ElseIf {crawl.StatUrl1Box, crawl.StatUrl2Box, crawl.StatUrl3Box, crawl.StatUrl4Box, crawl.StatUrl5Box}.All(Function(b) b.Text = "[stopped]") Then
                                                 counts.Add(crawl.QueueBox.Text + "/" + crawl.ReadyBox.Text)
                                                 crawl.StopButton.PerformClick()
                                             End If
                                         End Sub)
                main.DateFormatDayMenuItem.PerformClick()
                main.BaseUrlTextBox.Text = site.BaseUrl
                ' The workers must reach the windows' controls through the thread that made them.
                Control.CheckForIllegalCrossThreadCalls = True
                Try
                    main.StartSpider("")
                Finally
                    ' The setting is shared by the whole process, so it is reset even when the
                    ' crawl throws.
                    Control.CheckForIllegalCrossThreadCalls = False
                End Try
                ' gone.html is fetched, yet its 404 keeps it out of the URLs tab.
                Assert.Contains("/gone.html", site.Requests)
                ' Each page appears once, in crawl order, and only a.html has a date, from its
                ' header.
                Assert.Equal({site.BaseUrl + "|", site.BaseUrl + "a.html|2006-03-04", site.BaseUrl + "sub/b.html|"},
                             main.UrlsListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text + "|" + i.SubItems(1).Text).ToArray())
                ' All workers were seen stopped just once, so the crawl ended a single time.
                Assert.Equal(1, counts.Count)
                ' The tilde URL was dropped by the filter before any request was made.
                Assert.DoesNotContain("/old.html~", site.Requests)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheSpiderRefusesAStartUrlOutsideTheBaseUrl()
        Dim pressed As Boolean = False
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim crawl As CrawlForm = TryCast(f, CrawlForm)
                                         If crawl Is Nothing Then Return
                                         If crawl.UrlBox.Text = "http://other.invalid/" Then
                                             ' PressLater defers the click, and the flag makes
                                             ' sure Start is scheduled only once, however often
                                             ' the form reports this URL.
                                             If Not pressed Then Dialogs.PressLater(crawl.StartButton)
                                             pressed = True
                                         Else
                                             ' Any other state of the form is ended with Stop.
                                             crawl.StopButton.PerformClick()
                                         End If
                                     End Sub)
            main.BaseUrlTextBox.Text = "http://127.0.0.1:9/"
            main.StartSpider("http://other.invalid/")
            ' The only message is the base URL mismatch, and no crawl adds rows.
            Assert.Equal({"The URL you have entered does not match your base URL!"}, dialogs.Messages)
            Assert.Equal(0, main.UrlsListView.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CheckShowsTheResultOfEachUrl()
        Using site As New LocalSite()
            site.Add("/here.html", "here")
            Dim results As String() = Nothing
            Using main As MainForm = StartMainForm(),
                  dialogs As New Dialogs(Sub(f)
                                             Dim check As UrlCheckForm = TryCast(f, UrlCheckForm)
                                             ' Waits until both URLs have a result before reading
                                             ' them.
                                             If check Is Nothing OrElse check.ResultsListView.Items.Count < 2 Then Return
                                             results = check.ResultsListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text + " " + i.SubItems(1).Text).ToArray()
                                             check.CloseButton.PerformClick()
                                         End Sub)
                main.UrlsListView.Items.Add(New ListViewItem({site.BaseUrl + "here.html", "", "", ""}))
                main.UrlsListView.Items.Add(New ListViewItem({site.BaseUrl + "missing.html", "", "", ""}))
                main.CheckUrls()
            End Using
            ' The second column reads OK or Failed, followed by the HTTP status code and reason.
            Assert.Equal({site.BaseUrl + "here.html OK: 200 OK", site.BaseUrl + "missing.html Failed: 404 Not Found"}, results)
        End Using
    End Sub

End Class
