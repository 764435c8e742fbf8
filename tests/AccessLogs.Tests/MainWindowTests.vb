''' <summary>
''' The main window's jobs: start, generate, save, open, import, new and the Options menus.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Splits on CRLF only and keeps the lines that begin with "&lt;url&gt;". The assertions
    ''' therefore compare just the url entries, in order, and ignore the XML header and the urlset
    ''' lines. This relies on each url element being written on one unindented line.
    ''' </summary>
    Private Shared Function UrlElements(ByVal sitemap As String) As String()
        Return sitemap.Split({vbCrLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("<url>")).ToArray()
    End Function

    <Fact>
    Public Sub StartOpensWithTheThreeDefaultFilters()
        Using main As MainForm = StartMainForm()
            ' Assert.Equal compares the arrays element by element, so the three default filters
            ' must also appear in this order.
            Assert.Equal({"*~", "/\.[^/]*$", "*/index.htm*"}, main.FiltersListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndCloses()
        Using main As MainForm = StartMainForm()
            main.AboutMenuItem.PerformClick()
            ' Single throws unless exactly one About window is open, so this also checks that the
            ' menu item opened just one.
            Dim about As AboutForm = Application.OpenForms.OfType(Of AboutForm)().Single()
            Assert.Contains(Constants.Version, about.VersionLabel.Text)
            about.OkButton.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of AboutForm)())
        End Using
    End Sub

    <Fact>
    Public Sub GenerateCollectsEverySourceOnceAndDropsWhatFiltersMatch()
        Dim folder As String = TempFolder()
        Dim list As String = Path.Combine(folder, "urls.txt")
        ' The list separates entries with LF only. a.html also sits in the URLs tab with other
        ' values, and the entry ending in a tilde is there to be caught by the default "*~"
        ' filter.
        File.WriteAllText(list, "http://site.test/a.html priority=0.1" & vbLf & "http://site.test/list.html priority=0.3" & vbLf & "http://site.test/old.html~" & vbLf & "http://site.test/last.html")
        Dim www As String = Path.Combine(folder, "www")
        Directory.CreateDirectory(Path.Combine(www, "sub"))
        File.WriteAllText(Path.Combine(www, "sub", "d.html"), "d")
        ' A fixed write time makes the directory entry's lastmod predictable. With the minutes
        ' format chosen below, it is rendered without seconds, as the expected line shows.
        File.SetLastWriteTime(Path.Combine(www, "sub", "d.html"), New DateTime(2006, 3, 4, 5, 6, 7))
        Dim log As String = Path.Combine(folder, "access.log")
        ' Statuses 200 and 304 keep their path while 404 drops it, and a HEAD request is kept as
        ' well as GET.
        File.WriteAllText(log, "1.2.3.4 - - [01/Jan/2006:00:00:00 +0000] ""GET /ok.html HTTP/1.1"" 200 5" & vbLf &
                               "1.2.3.4 - - [01/Jan/2006:00:00:00 +0000] ""HEAD /same.html HTTP/1.0"" 304 0" & vbLf &
                               "1.2.3.4 - - [01/Jan/2006:00:00:00 +0000] ""GET /gone.html HTTP/1.1"" 404 9" & vbLf &
                               "1.2.3.4 - - [01/Jan/2006:00:00:00 +0000] ""GET /end.html HTTP/1.1"" 200 5")
        Using main As MainForm = StartMainForm()
            main.DateFormatMinutesMenuItem.PerformClick()
            ' With a base URL set, access-log paths come out as full URLs; the last test in this
            ' class leaves it empty and gets a bare path.
            main.BaseUrlTextBox.Text = "http://site.test/"
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "2006-01-02", "daily", "0.8"}))
            ' For a URL list the second argument is its encoding, as the saved-project test shows;
            ' for a directory it is the URL prefix its files are mapped under.
            main._generator.AddUrlListFile(list, "")
            main._generator.AddDirectory(www, "http://site.test/files")
            main._generator.AddAccessLog(log, "")
            main.GenerateSitemap()
            ' The expected order is URLs tab, URL list, directory, access log. a.html is written
            ' once, with the tab's date, frequency and priority 0.8 rather than the list's 0.1.
            ' old.html~ is gone, and d.html keeps its subfolder under the prefix.
            Assert.Equal({"<url><loc>http://site.test/a.html</loc><lastmod>2006-01-02</lastmod><changefreq>daily</changefreq><priority>0.8</priority></url>",
                          "<url><loc>http://site.test/list.html</loc><priority>0.3</priority></url>",
                          "<url><loc>http://site.test/last.html</loc></url>",
                          "<url><loc>http://site.test/files/sub/d.html</loc><lastmod>2006-03-04T05:06+00:00</lastmod></url>",
                          "<url><loc>http://site.test/ok.html</loc></url>",
                          "<url><loc>http://site.test/same.html</loc></url>",
                          "<url><loc>http://site.test/end.html</loc></url>"}, UrlElements(main.SitemapTextBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheSitemapPlainAndGzipped()
        Dim folder As String = TempFolder()
        Dim target As String = Path.Combine(folder, "sitemap.xml")
        ' The callback runs for each form the save shows: it picks the plain sitemap type in the
        ' type dialog and hands the file dialog the current value of target.
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         If TypeOf f Is SitemapTypeDialog Then
                                             CType(f, SitemapTypeDialog).SitemapRadio.Checked = True
                                             CType(f, SitemapTypeDialog).OkButton.PerformClick()
                                         End If
                                         Dialogs.ChooseFile(f, target)
                                     End Sub)
            ' The ampersand in the query must come out escaped as &amp; in the saved XML. The
            ' Cyrillic name checks that non-ASCII text survives the round trip through the file.
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html?x=1&y=2", "", "", ""}))
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/страница.html", "", "", ""}))
            main.GenerateSitemap()
            main.SaveSitemap(False)
            ' The plain file holds the text box contents plus one trailing newline, while the
            ' gzipped file below holds them without it.
            Assert.Equal(main.SitemapTextBox.Text + Environment.NewLine, File.ReadAllText(target))
            Assert.Contains("<loc>http://site.test/a.html?x=1&amp;y=2</loc>", File.ReadAllText(target))
            ' The callback captured the variable target, not its value, so the second save's file
            ' dialog receives this .gz path.
            target = Path.Combine(folder, "sitemap.xml.gz")
            main.SaveSitemap(True)
            Using gzip As New IO.Compression.GZipStream(File.OpenRead(target), IO.Compression.CompressionMode.Decompress), reader As New StreamReader(gzip)
                Assert.Equal(main.SitemapTextBox.Text, reader.ReadToEnd())
            End Using
            ' Each successful save adds one confirmation, and the store-into box ends up holding
            ' the last path written.
            Assert.Equal({"Sitemap saved!", "Sitemap saved!"}, dialogs.Messages)
            Assert.Equal(target, main.StoreIntoTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ACancelledOrFailedSaveLeavesTheProjectUnsaved()
        ' Captured by the callback: while it is true, the form named DialogForm is closed
        ' unanswered, which cancels the first save.
        Dim cancel As Boolean = True
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         If TypeOf f Is SitemapTypeDialog Then
                                             CType(f, SitemapTypeDialog).SitemapRadio.Checked = True
                                             CType(f, SitemapTypeDialog).OkButton.PerformClick()
                                         ElseIf cancel AndAlso f.GetType().Name = "DialogForm" Then
                                             f.Close()
                                         Else
                                             ' Once cancel is false, the file dialog gets a path
                                             ' the save cannot write, so the second save fails
                                             ' with the message asserted below.
                                             Dialogs.ChooseFile(f, "/proc/sitemap.xml.gz")
                                         End If
                                     End Sub)
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "", "", ""}))
            ' Marked unsaved directly, so that the test can see whether either save clears the
            ' flag.
            main._isUnsaved = True
            main.SaveSitemap(True)
            cancel = False
            main.SaveSitemap(True)
            ' The cancelled save showed no message and the failed one showed its error. The prompt
            ' from New shows the project still counts as unsaved, and the URL stays because the
            ' answer to that prompt did not clear the project.
            main.NewMenuItem.PerformClick()
            Assert.Equal({"The file could not be saved: Could not write /proc/sitemap.xml.gz", "Your current data is not saved. Do you want to continue?"}, dialogs.Messages)
            Assert.Equal(1, main.UrlsListView.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ASavedConfigurationOpensBackIntoANewProject()
        Dim target As String = Path.Combine(TempFolder(), "project.xml")
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         ' OK is pressed with the preselected type, which, as the
                                         ' reopen below shows, writes the project configuration
                                         ' rather than a sitemap.
                                         If TypeOf f Is SitemapTypeDialog Then CType(f, SitemapTypeDialog).OkButton.PerformClick()
                                         ' Replace is chosen when the load options appear on
                                         ' opening.
                                         If TypeOf f Is LoadOptionsForm Then CType(f, LoadOptionsForm).ReplaceButton.PerformClick()
                                         Dialogs.ChooseFile(f, target)
                                     End Sub)
            main.BaseUrlTextBox.Text = "http://site.test/"
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "2006-01-02", "daily", "0.8"}))
            ' These paths are only recorded here, so they need not exist for the save and reopen
            ' to work.
            main._generator.AddUrlListFile("/data/urls.txt", "UTF-8")
            main._generator.AddDirectory("/data/www", "http://site.test/files/")
            main._generator.AddAccessLog("/data/access.log", "")
            main._generator.AddFilter("*.bak", "wildcard", "drop")
            main.SaveSitemap(False)
            ' This clears the tabs, as the empty list and base URL show, so the values asserted
            ' below can only come from the saved file.
            main.ConfirmDiscardChanges()
            Assert.Equal(0, main.UrlsListView.Items.Count)
            Assert.Equal("", main.BaseUrlTextBox.Text)
            main.OpenProject(target)
            Assert.Equal("http://site.test/", main.BaseUrlTextBox.Text)
            Assert.Equal({"http://site.test/a.html", "2006-01-02", "daily", "0.8"}, main.UrlsListView.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
            ' The second column holds the second argument given to Add: the encoding for the URL
            ' list, the URL prefix for the directory.
            Assert.Equal("UTF-8", main.UrlListsListView.Items(0).SubItems(1).Text)
            Assert.Equal("http://site.test/files/", main.DirectoriesListView.Items(0).SubItems(1).Text)
            Assert.Equal("/data/access.log", main.AccessLogsListView.Items(0).Text)
            ' Three default filters plus the added "*.bak" filter: 3 + 1 = 4.
            Assert.Equal(4, main.FiltersListView.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImportUrlListFillsTheUrlsTab()
        Dim list As String = Path.Combine(TempFolder(), "urls.txt")
        ' Columns read as URL, lastmod, changefreq, priority. The comment line is skipped, and the
        ' a.html attributes land in their own columns whatever their order. The b.html priority of
        ' 2.0 is not imported, leaving its column empty.
        File.WriteAllText(list, "# comment" & vbLf & "http://site.test/a.html changefreq=weekly lastmod=2006-01-02" & vbLf & "http://site.test/b.html priority=2.0")
        Using main As MainForm = StartMainForm(), dialogs As New Dialogs(Sub(f) Dialogs.ChooseFile(f, list))
            main.ImportUrlListMenuItem.PerformClick()
            Assert.Equal({"http://site.test/a.html|2006-01-02|weekly|", "http://site.test/b.html|||"},
                         main.UrlsListView.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesEverySelectedEntryAndTheEditMenuFollowsTheTab()
        Using main As MainForm = StartMainForm()
            For Each url As String In {"http://site.test/1.html", "http://site.test/2.html", "http://site.test/3.html"}
                main.UrlsListView.Items.Add(New ListViewItem({url, "", "", ""}))
            Next
            ' Two of the three rows are selected, so the single click must remove both, leaving
            ' only the first.
            main.UrlsListView.Items(1).Selected = True
            main.UrlsListView.Items(2).Selected = True
            main.DeleteEntryMenuItem.PerformClick()
            Assert.Equal({"http://site.test/1.html"}, main.UrlsListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            main.UrlsListView.Items(0).Selected = True
            Assert.True(main.DeleteEntryMenuItem.Enabled AndAlso main.EditEntryMenuItem.Enabled)
            ' Switching to the tab at index 5 disables both menu items even though a URL row is
            ' still selected.
            main.MainTabs.SelectedIndex = 5
            Assert.False(main.DeleteEntryMenuItem.Enabled OrElse main.EditEntryMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NewClearsTheProjectButKeepsDefaultFilters()
        Using main As MainForm = StartMainForm()
            main.BaseUrlTextBox.Text = "http://site.test/"
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "", "", ""}))
            main._generator.AddDirectory("/data/www", "http://site.test/")
            main._generator.AddFilter("*.bak", "wildcard", "drop")
            ' New empties the base URL, the URLs and the directories. The added "*.bak" filter
            ' goes and only the three defaults remain.
            main.NewMenuItem.PerformClick()
            Assert.Equal("", main.BaseUrlTextBox.Text)
            Assert.Equal(0, main.UrlsListView.Items.Count + main.DirectoriesListView.Items.Count)
            Assert.Equal(3, main.FiltersListView.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsChangeTheNextSitemapAndSurviveARestart()
        Dim expected As String = "<url><loc>http://site.test/x.html</loc><changefreq>never</changefreq><priority>0.7</priority></url>"
        Using main As MainForm = StartMainForm()
            main.DateFormatDayMenuItem.PerformClick()
            ' This click turns the lastmod tag off, as the restarted window's unchecked item
            ' shows, so the entry's own date is left out of the expected line.
            main.LastModTagMenuItem.PerformClick()
            ' Never and 0.7 fill the changefreq and priority of entries that give none, which is
            ' why both appear in expected.
            main.ChangeFreqNeverMenuItem.PerformClick()
            main.PriorityPointSevenMenuItem.PerformClick()
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/x.html", "2006-01-02", "", ""}))
            main.GenerateSitemap()
            Assert.Equal({expected}, UrlElements(main.SitemapTextBox.Text))
        End Using
        ' fresh:=False starts a window with the settings the first window stored, so every option
        ' chosen above must come back and give the same output.
        Using restarted As MainForm = StartMainForm(fresh:=False)
            ' Choosing Day also unchecks the seconds item, so the date formats act as one choice.
            Assert.True(restarted.DateFormatDayMenuItem.Checked AndAlso Not restarted.DateFormatSecondsMenuItem.Checked)
            Assert.False(restarted.LastModTagMenuItem.Checked)
            Assert.True(restarted.ChangeFreqNeverMenuItem.Checked)
            Assert.True(restarted.PriorityPointSevenMenuItem.Checked)
            ' The generator's own format is restored too, not only the menu check mark.
            Assert.Equal(SitemapFormat.Day, restarted._generator.DateTimeFormat)
            restarted.UrlsListView.Items.Add(New ListViewItem({"http://site.test/x.html", "2006-01-02", "", ""}))
            restarted.GenerateSitemap()
            Assert.Equal({expected}, UrlElements(restarted.SitemapTextBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DefaultLastModNowDatesEntriesWithoutADateAndSurvivesARestart()
        Dim log As String = Path.Combine(TempFolder(), "access.log")
        File.WriteAllText(log, "1.2.3.4 - - [01/Jan/2006:00:00:00 +0000] ""GET /ok.html HTTP/1.1"" 200 5" & vbLf)
        Using main As MainForm = StartMainForm()
            main.DateFormatMinutesMenuItem.PerformClick()
            ' LastModNow gives entries without a date the current time, in the minutes format
            ' chosen above.
            main.LastModNowMenuItem.PerformClick()
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "2006-01-02", "", ""}))
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/b.html", "", "", ""}))
            main._generator.AddAccessLog(log, "")
            ' Reading the clock before generating covers a minute boundary: if generation crosses
            ' from 10:59 to 11:00, the output lacks the earlier reading and the later one is used
            ' instead.
            Dim before As String = DateUtils.FormatDate(DateTime.Now, SitemapFormat.Minutes)
            main.GenerateSitemap()
            Dim stamp As String = If(UrlElements(main.SitemapTextBox.Text)(1).Contains(before), before, DateUtils.FormatDate(DateTime.Now, SitemapFormat.Minutes))
            ' a.html keeps its own date as given, while b.html and the log entry share the stamp.
            ' Without a base URL, the log entry's loc is only the path.
            Assert.Equal({"<url><loc>http://site.test/a.html</loc><lastmod>2006-01-02</lastmod></url>",
                          "<url><loc>http://site.test/b.html</loc><lastmod>" & stamp & "</lastmod></url>",
                          "<url><loc>/ok.html</loc><lastmod>" & stamp & "</lastmod></url>"}, UrlElements(main.SitemapTextBox.Text))
        End Using
        Using restarted As MainForm = StartMainForm(fresh:=False)
            Assert.True(restarted.LastModNowMenuItem.Checked)
            restarted.UrlsListView.Items.Add(New ListViewItem({"http://site.test/b.html", "", "", ""}))
            restarted.GenerateSitemap()
            ' Only the presence of a lastmod is checked, since the minute may have moved on since
            ' the first window.
            Assert.Contains("<lastmod>", restarted.SitemapTextBox.Text)
        End Using
    End Sub

End Class
