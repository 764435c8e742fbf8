''' <summary>
''' The edit dialogs, the load options and the assistant, as MainForm opens them.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Joins every subitem's text with "|", so an empty last cell shows as a trailing "|"; for
    ''' example, cells "a", "b" and "" give "a|b|".
    ''' </summary>
    Private Shared Function Cells(ByVal item As ListViewItem) As String
        Return String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Function

    ''' <summary>
    ''' Writes a minimal project in a fresh temp folder: a site element with base_url and an empty
    ''' store_into, and one url element per argument.
    ''' </summary>
    Private Shared Function WriteConfig(ByVal ParamArray urls As String()) As String
        Dim target As String = Path.Combine(TempFolder(), "project.xml")
        File.WriteAllText(target, "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<site base_url=""http://site.test/"" store_into="""">" & vbLf &
                          String.Concat(urls.Select(Function(u) " <url href=""" + u + """ />" & vbLf)) & "</site>" & vbLf)
        Return target
    End Function

    <Fact>
    Public Sub AddUrlRefusesAnEmptyUrl()
        ' The dialog is shown modeless and Dialogs has no answer, so only the refusal's message
        ' box is closed and recorded, and the form must still be visible afterwards.
        Using dialogs As New Dialogs(), form As New UrlEditForm
            form.Item = New ListViewItem({"", "", "", "", ""})
            form.Show()
            form.OkButton.PerformClick()
            Assert.Equal({"Please enter an URL"}, dialogs.Messages)
            Assert.False(form.Accepted)
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AddedAndEditedUrlReachTheSitemap()
        ' The answer reads priority each time a dialog opens, so changing it before EditUrl gives
        ' the edit a different value from the add.
        Dim priority As String = "0.4"
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim edit As UrlEditForm = TryCast(f, UrlEditForm)
                                         If edit Is Nothing Then Return
                                         ' Only the add dialog starts with an empty URL; the edit
                                         ' dialog keeps the URL it was given.
                                         If edit.UrlBox.Text = "" Then edit.UrlBox.Text = "http://site.test/new.html"
                                         edit.NowButton.PerformClick()
                                         edit.ChangeFreqBox.SelectedItem = "monthly"
                                         edit.PriorityBox.SelectedItem = priority
                                         edit.OkButton.PerformClick()
                                     End Sub)
            ' After the day format is chosen, the assertion below expects the Now button to write
            ' the date as yyyy-MM-dd.
            main.DateFormatDayMenuItem.PerformClick()
            main.AddUrl()
            Dim today As String = DateTime.Now.ToString("yyyy-MM-dd")
            Assert.Equal("http://site.test/new.html|" + today + "|monthly|0.4|", Cells(main.UrlsListView.Items(0)))
            priority = "1.0"
            main.EditUrl(0)
            ' The edit must replace the row rather than add one, so the count stays 1 and the
            ' sitemap shows the new priority 1.0.
            Assert.Equal(1, main.UrlsListView.Items.Count)
            main.GenerateSitemap()
            Assert.Contains("<url><loc>http://site.test/new.html</loc><lastmod>" + today + "</lastmod><changefreq>monthly</changefreq><priority>1.0</priority></url>", main.SitemapTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditingSeveralUrlsAtOnceKeepsWhatTheyDoNotShare()
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim edit As UrlEditForm = TryCast(f, UrlEditForm)
                                         If edit Is Nothing Then Return
                                         edit.ChangeFreqBox.SelectedItem = "weekly"
                                         edit.OkButton.PerformClick()
                                     End Sub)
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/a.html", "2006-01-02", "daily", "0.2"}))
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/b.html", "2006-03-04", "daily", "0.8"}))
            main.UrlsListView.Items(0).Selected = True
            main.UrlsListView.Items(1).Selected = True
            ' With both rows selected, index -1 edits them together.
            main.EditUrl(-1)
            ' Only changefreq, which the dialog set, changes on both rows; each keeps its own date
            ' and priority, for example a.html keeps 2006-01-02 and 0.2.
            Assert.Equal({"http://site.test/a.html|2006-01-02|weekly|0.2", "http://site.test/b.html|2006-03-04|weekly|0.8"}, main.UrlsListView.Items.Cast(Of ListViewItem).Select(AddressOf Cells).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AddedAndEditedUrlListIsReadByGenerate()
        Dim folder As String = TempFolder()
        File.WriteAllText(Path.Combine(folder, "first.txt"), "http://site.test/first.html" & vbLf)
        File.WriteAllText(Path.Combine(folder, "second.txt"), "http://site.test/second.html" & vbLf)
        ' The answer reads chosen at each dialog, so the add picks first.txt and the later edit
        ' picks second.txt.
        Dim chosen As String = Path.Combine(folder, "first.txt")
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim edit As UrlListEditForm = TryCast(f, UrlListEditForm)
                                         If edit Is Nothing Then Return
                                         edit.PathBox.Text = chosen
                                         edit.OkButton.PerformClick()
                                     End Sub)
            main.AddUrlList()
            ' The row has three cells, and the empty encoding and third cell give the two trailing
            ' separators.
            Assert.Equal(chosen + "||", Cells(main.UrlListsListView.Items(0)))
            chosen = Path.Combine(folder, "second.txt")
            main.EditUrlList(0)
            main.GenerateSitemap()
            Assert.Contains("<loc>http://site.test/second.html</loc>", main.SitemapTextBox.Text)
            ' The edit must replace the list's path, so generation reads only second.txt.
            Assert.DoesNotContain("first.html", main.SitemapTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EditingADirectoryKeepsItsPathAndUrl()
        Dim www As String = TempFolder()
        File.WriteAllText(Path.Combine(www, "d.html"), "d")
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         ' Pressing OK without changes must leave the path and URL
                                         ' as they were.
                                         If TypeOf f Is DirectoryEditForm Then CType(f, DirectoryEditForm).OkButton.PerformClick()
                                     End Sub)
            ' The directory is added through the generator directly, without a dialog.
            main._generator.AddDirectory(www, "http://site.test/")
            main.EditDirectory(0)
            Assert.Equal(www + "|http://site.test/", Cells(main.DirectoriesListView.Items(0)))
            main.GenerateSitemap()
            Assert.Contains("<loc>http://site.test/d.html</loc>", main.SitemapTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningIntoAProjectMergesReplacesOrCancels()
        Dim target As String = WriteConfig("http://site.test/file.html")
        Dim answer As LoadOptionsForm.LoadOption
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim options As LoadOptionsForm = TryCast(f, LoadOptionsForm)
                                         If options IsNot Nothing AndAlso answer = LoadOptionsForm.LoadOption.Merge Then options.MergeButton.PerformClick()
                                         If options IsNot Nothing AndAlso answer = LoadOptionsForm.LoadOption.Replace Then options.ReplaceButton.PerformClick()
                                         If options IsNot Nothing AndAlso answer = LoadOptionsForm.LoadOption.Cancel Then options.CancelButton.PerformClick()
                                         ' ChooseFile does nothing unless f is a file dialog, so
                                         ' the handler can call it for every modal window.
                                         Dialogs.ChooseFile(f, target)
                                     End Sub)
            Dim urls = Function() main.UrlsListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
            ' This row is already in the project, to show what each answer does with it.
            main.UrlsListView.Items.Add(New ListViewItem({"http://site.test/own.html", "", "", ""}))
            answer = LoadOptionsForm.LoadOption.Merge
            main.OpenProject(target)
            ' Merge puts the file's URLs first and keeps the existing row after them.
            Assert.Equal({"http://site.test/file.html", "http://site.test/own.html"}, urls())
            target = WriteConfig("http://site.test/other.html")
            ' target now names a file holding other.html, and Cancel must leave the list as it
            ' was.
            answer = LoadOptionsForm.LoadOption.Cancel
            main.OpenProject(target)
            Assert.Equal({"http://site.test/file.html", "http://site.test/own.html"}, urls())
            answer = LoadOptionsForm.LoadOption.Replace
            main.OpenProject(target)
            Assert.Equal({"http://site.test/other.html"}, urls())
        End Using
    End Sub

    <Fact>
    Public Sub TheAssistantStartsANewProject()
        Dim seen As Integer = 0
        Using dialogs As New Dialogs(Sub(f)
                                         If TypeOf f Is AssistantForm Then seen += 1 : CType(f, AssistantForm).NewProjectButton.PerformClick()
                                     End Sub)
            ' The first start with fresh settings is closed at once; StartMainForm turned the
            ' assistant off, so it is switched on again for the next MainForm.
            Using main As MainForm = StartMainForm()
            End Using
            AppSettings.SetRegistry("StartAssistantOnStartup", "1")
            Using main As New MainForm
                main.Show()
                ' Choosing a new project leaves three filters in the list.
                Assert.Equal(3, main.FiltersListView.Items.Count)
            End Using
            ' The assistant opened only once, for the second MainForm, and the new project showed
            ' one greeting message.
            Assert.Equal(1, seen)
            Assert.Equal({"I will guide you through sitemap creation process!"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TheAssistantOpensARecentFileAndCanBeSwitchedOff()
        Dim target As String = WriteConfig("http://site.test/recent.html")
        Dim seen As Integer = 0
        Using dialogs As New Dialogs(Sub(f)
                                         If TypeOf f Is LoadOptionsForm Then CType(f, LoadOptionsForm).MergeButton.PerformClick()
                                         ' Without a path, ChooseFile presses Open on whatever
                                         ' name the program preset.
                                         Dialogs.ChooseFile(f)
                                         Dim assistant As AssistantForm = TryCast(f, AssistantForm)
                                         If assistant Is Nothing Then Return
                                         seen += 1
                                         ' The setting was just stored as "1", so the box must
                                         ' start checked, and unchecking it stores "0" at once.
                                         Assert.True(assistant.StartupCheckBox.Checked)
                                         assistant.StartupCheckBox.Checked = False
                                         assistant.OpenProjectButton.PerformClick()
                                     End Sub)
            Using main As MainForm = StartMainForm()
                ' Stores target as the only recent file, so the assistant preselects it.
                main.UpdateRecentFiles(target)
            End Using
            AppSettings.SetRegistry("StartAssistantOnStartup", "1")
            Using main As New MainForm
                main.Show()
                ' The assistant's Open loaded the recent file, and Merge put it into the empty new
                ' project.
                Assert.Equal({"http://site.test/recent.html"}, main.UrlsListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
            End Using
            ' A third start must show no assistant, because it was switched off during the second.
            Using main As New MainForm
                main.Show()
            End Using
            Assert.Equal(1, seen)
        End Using
    End Sub

End Class
