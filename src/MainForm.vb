''' <summary>
''' This is the main form of Gsitemap
''' </summary>
Partial Public Class MainForm

    ''' <summary>
    ''' Each filter string is a run of description|pattern pairs in the FileDialog.Filter format, so
    ''' every dialog offers its own file type plus an all-files choice. GOOGLE_GZ is used only by
    ''' gzipped saves. OpenProject and StoreIntoButton_Click use GOOGLE_XML, so .gz files show up
    ''' there only under "All files".
    ''' </summary>
    Const GOOGLE_GZ = "Google sitemap file (*.xml.gz)|*.xml.gz|" + _
                      "All files (*.*)|*.*"
    Const GOOGLE_XML = "Google sitemap file (*.xml)|*.xml|" + _
                      "All files (*.*)|*.*"

    Const URL_LIST = "URL list files (*.txt)|*.txt|" + _
                      "All files (*.*)|*.*"

    ''' <summary>
    ''' Used only by AddAccessLog. The chosen path becomes the row text unchanged.
    ''' </summary>
    Const ACCESS_LOG = "Access log files (*.log)|*.log|" + _
                      "All files (*.*)|*.*"


    ''' <summary>
    ''' Created in MainForm_Load, not in the constructor, so every method that touches _generator
    ''' depends on Load having run first. That includes ResetProject, SetDateFormat and the other
    ''' setting setters. Its constructor is handed the form's list views and text boxes, and this
    ''' form fills those same controls, so they are the state the two sides share.
    ''' </summary>
    Public _generator As SitemapGenerator
    ' has the sitemap been generated?
    Public _isGenerated As Boolean = False

    ' does the project contain any entries?
    Public _hasEntries As Boolean = False

    ' do we have unsaved project information?
    Public _isUnsaved As Boolean = False

    ''' <summary>
    ''' Instantiatiate dialog into memory
    ''' </summary>

    <STAThread()> Public Shared Sub Main()
        ' Application.Run shows the form and pumps messages until it closes. The STAThread
        ' attribute on Main is what the Windows Forms dialogs and clipboard calls in this class
        ' need.
        Application.Run(New MainForm)
    End Sub

    ''' <summary>
    ''' Initializes the form
    ''' </summary>

    Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Notify the search engines about the sitemap
    ''' </summary>

    Public Sub NotifySearchEngines()
        ' An empty sitemap URL is refused, and the box is tinted and focused.
        ' SitemapUrlTextBox_TextChanged restores the normal color as soon as the user types. Text
        ' made only of spaces does not count as empty.
        If SitemapUrlTextBox.Text = "" Then
            SitemapUrlTextBox.BackColor = Color.Chartreuse
            MsgBox("Please enter the URL where the sitemap is located!", MsgBoxStyle.Information, "Information")
            SitemapUrlTextBox.Focus()
            Return
        End If
        ' The URL text is passed on unchanged; nothing here checks that it is an absolute http
        ' address.
        CrawlState.SubmitSitemap(SitemapUrlTextBox.Text)
    End Sub

    ''' <summary>
    ''' Upload the sitemap file via FTP
    ''' </summary>

    Public Sub UploadSitemap()
        Try
            ' Uses the same tint-and-focus pattern as NotifySearchEngines, and
            ' StoreIntoTextBox_TextChanged clears the tint.
            If StoreIntoTextBox.Text = "" Then
                StoreIntoTextBox.BackColor = Color.Chartreuse
                MsgBox("Please enter the path where you have stored the sitemap file!", MsgBoxStyle.Information, "Information")
                StoreIntoTextBox.Focus()
                Return
            End If
            Dim ftp As New FtpUploadForm
            ftp.LocalFile = StoreIntoTextBox.Text
            Try
                ftp.RemotePath = SitemapUrlTextBox.Text.Substring(BaseUrlTextBox.Text.Length)
            Catch
                ' The fallback name follows the local file's extension, so a local "site.xml.gz"
                ' is sent as "/sitemap.xml.gz" and anything else as "/sitemap.xml".
                If ftp.LocalFile Like "*.gz" Then
                    ftp.RemotePath = "/sitemap.xml.gz"
                Else
                    ftp.RemotePath = "/sitemap.xml"
                End If
            End Try
            ' The upload dialog is modal. The outer Try turns any exception from building or
            ' showing it into a message box instead of letting it reach the toolbar handler.
            ftp.ShowDialog()
        Catch ex As Exception
            MsgBox("FTP upload error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Run the sitemap assistant
    ''' </summary>

    Public Sub RunAssistant()
        ' The assistant is modal, and its Result is read only after it closes.
        Dim assistant As New AssistantForm
        assistant.ShowDialog()
        Select Case assistant.Result
            Case AssistantForm.AssistantResult.NewProject
                ' ConfirmDiscardChanges may leave the project untouched if the user answers No,
                ' and the guidance message below still appears in that case.
                ConfirmDiscardChanges()
                MsgBox("I will guide you through sitemap creation process!")
            Case AssistantForm.AssistantResult.OpenProject
                ' The assistant's file name only presets OpenProject's file dialog, so the user
                ' still confirms the file there and picks merge or replace.
                OpenProject(assistant.FileName)
            Case AssistantForm.AssistantResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Open the web spider for url, or for the base URL when url is empty; the pages it
    ''' finds land in the URLs tab
    ''' </summary>

    Public Sub StartSpider(ByVal url As String)
        ' The crawl runs in a modal form. The Spider is built with the URL list, the filter list
        ' and the status box, so its results land in those controls rather than in a separate
        ' collection.
        Dim crawl As New CrawlForm
        crawl.BaseUrl = BaseUrlTextBox.Text
        crawl.PendingUrl = url
        ' The date format is read from _generator at the moment the spider is built, so the format
        ' chosen through SetDateFormat before this call is the one it gets.
        crawl.Engine = New Spider(UrlsListView, FiltersListView, StatusTextBox, _generator.DateTimeFormat)
        crawl.ShowDialog()
    End Sub

    ''' <summary>
    ''' Check the URLs of the current list
    ''' </summary>

    Public Sub CheckUrls()
        Dim check As UrlCheckForm
        ' Only the URLs tab (index 0) has a checker; every other tab gets a placeholder message.
        ' UrlCheckForm is handed the live list view, not a copy of its rows.
        Dim tab As Integer = MainTabs.SelectedIndex
        If tab = 0 Then
            check = New UrlCheckForm
            check.UrlList = UrlsListView
            check.ShowDialog()
        Else
            MsgBox("to be implemented")
        End If
    End Sub

    ''' <summary>
    ''' Determine whether the project contains any entries
    ''' </summary>

    Public Sub UpdateEntryFlag()
        ' _hasEntries only ever goes from false to true here, and only ResetProject clears it, so
        ' deleting every row leaves it set. ResetProject re-adds three default filters, so right
        ' after a reset the filter check below already makes this true.
        If _hasEntries Then
            Return
        End If
        If UrlsListView.Items.Count > 0 Then
            _hasEntries = True
            Return
        End If
        If UrlListsListView.Items.Count > 0 Then
            _hasEntries = True
            Return
        End If
        If DirectoriesListView.Items.Count > 0 Then
            _hasEntries = True
            Return
        End If
        If AccessLogsListView.Items.Count > 0 Then
            _hasEntries = True
            Return
        End If
        If FiltersListView.Items.Count > 0 Then
            _hasEntries = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Clear all project data
    ''' </summary>

    Public Sub ResetProject()
        Try
            StoreIntoTextBox.Text = ""
            BaseUrlTextBox.Text = ""
            SitemapUrlTextBox.Text = ""
            _isUnsaved = False
            _hasEntries = False
            _isGenerated = False
            ' Rows are removed one at a time from the front until each list is empty.
            While UrlsListView.Items.Count > 0
                UrlsListView.Items.RemoveAt(0)
            End While
            While UrlListsListView.Items.Count > 0
                UrlListsListView.Items.RemoveAt(0)
            End While
            While DirectoriesListView.Items.Count > 0
                DirectoriesListView.Items.RemoveAt(0)
            End While
            While AccessLogsListView.Items.Count > 0
                AccessLogsListView.Items.RemoveAt(0)
            End While
            While FiltersListView.Items.Count > 0
                FiltersListView.Items.RemoveAt(0)
            End While
            ' Throws if _generator is still Nothing. The Catch then reports the error in the
            ' status box, and the steps after this one, including the default filters, are
            ' skipped.
            _generator.ClearAll()
            _isGenerated = False
            DeleteButton.Enabled = False
            CheckButton.Enabled = False
            ' The defaults are added after the generator is cleared, and AddFilterRow sets neither
            ' _isUnsaved nor _hasEntries, so a fresh project counts as saved.
            AddDefaultFilters()
        Catch ex As Exception
            StatusTextBox.Text = "Internal Error: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Edit the selected items (url, filter or access log)
    ''' </summary>

    Public Sub EditSelectedEntries()
        ' The selection is counted first so the user can back out before any dialog opens. With a
        ' single selected row, no question is asked.
        Dim count As Integer = 0
        Dim item As ListViewItem
        ' GetCurrentListView returns Nothing outside tabs 0 to 4, so this needs a list tab to be
        ' active. MainTabs_SelectedIndexChanged disables the Edit button and menu entry on the
        ' other tabs.
        For Each item In GetCurrentListView().Items
            If item.Selected Then
                count += 1
            End If
        Next
        If count > 1 AndAlso MsgBox("Do you really want to edit " + count.ToString() + " entries?", MsgBoxStyle.YesNo, "Question") = MsgBoxResult.No Then
            Return
        End If
        ' Each selected row gets its own modal dialog, in list order, so three selected URLs open
        ' UrlEditForm three times. Every index passed here is a real row, so EditUrl's combined
        ' mode for negative indexes is not reached from this path.
        For Each item In GetCurrentListView().Items
            If item.Selected Then
                Select Case MainTabs.SelectedIndex
                    Case 0
                        EditUrl(item.Index)
                    Case 1
                        EditUrlList(item.Index)
                    Case 2
                        EditDirectory(item.Index)
                    Case 3
                        EditAccessLog(item.Index)
                    Case 4
                        EditFilter(item.Index)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Delete the selected entries (url, filter or access log)
    ''' </summary>

    Public Sub DeleteSelectedEntries()
        ' Items(item.Index) looks the row up by its current index, which already reflects the rows
        ' removed earlier in the loop. Like editing, this needs a list tab to be active.
        Dim item As ListViewItem
        ' loop over a copy of .listviews Items, as each removal shifts the rest
        For Each item In New ArrayList(GetCurrentListView().Items)
            ' check if the current listviewitem is selected ...
            If item.Selected Then
                ' remove item if it selected
                GetCurrentListView().Items(item.Index).Remove()
                ' Deleting marks the project unsaved but does not clear _hasEntries, even when the
                ' list ends up empty.
                _isUnsaved = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Add a single item (url, filter or access log)
    ''' </summary>

    Public Sub AddEntry()
        ' The tab-to-list mapping is the same here, in EditSelectedEntries and in
        ' GetCurrentListView: 0 URLs, 1 URL lists, 2 directories, 3 access logs, 4 filters.
        ' Reordering the tabs means changing all three, and tab 5 or above adds nothing.
        Select Case MainTabs.SelectedIndex
            Case 0
                AddUrl()
            Case 1
                AddUrlList()
            Case 2
                AddDirectory()
            Case 3
                AddAccessLog()
            Case 4
                AddFilter()
        End Select
    End Sub

    ''' <summary>
    ''' Save project as XML configuration or Google sitemap
    ''' </summary>

    Public Sub SaveSitemap(Optional ByVal gzip As Boolean = False)
        Dim dialog As New SitemapTypeDialog
        dialog.ShowDialog()
        ' Config and Sitemap both continue past the Select, and only None returns. The choice is
        ' read again below to pick the dialog title and which writer is called.
        Select Case dialog.Choice
            Case SitemapTypeDialog.SitemapChoice.Config
            Case SitemapTypeDialog.SitemapChoice.Sitemap
            Case SitemapTypeDialog.SitemapChoice.None
                Return
        End Select
        Dim saveDialog As New SaveFileDialog
        saveDialog.CheckFileExists = False
        ' The gzip flag sets only the dialog's default extension and filter here. The same flag is
        ' passed to WriteConfigFile as well as to SaveSitemap.
        If gzip Then
            saveDialog.DefaultExt = "xml.gz"
            saveDialog.Filter = GOOGLE_GZ
        Else
            saveDialog.DefaultExt = "xml"
            saveDialog.Filter = GOOGLE_XML
        End If
        ' The dialog opens on the current "store into" path, so a save starts from the last stored
        ' file.
        saveDialog.FileName = StoreIntoTextBox.Text
        If dialog.Choice = SitemapTypeDialog.SitemapChoice.Config Then
            saveDialog.Title = "Save XML configuration ..."
        Else
            saveDialog.Title = "Save Google Sitemap ..."
        End If
        ' Cancelling the dialog leaves every flag and text box as it was.
        If saveDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        ' The recent-files list is updated before the write, so a path whose save then fails still
        ' moves to the top of it.
        UpdateRecentFiles(saveDialog.FileName)
        ' The project counts as saved once the file is written; a failed write leaves it unsaved.
        Try
            If dialog.Choice = SitemapTypeDialog.SitemapChoice.Sitemap Then
                ' For a sitemap, the target becomes the new "store into" path before writing, so
                ' the box keeps it even if the write throws. Configuration saves leave the box
                ' alone.
                StoreIntoTextBox.Text = saveDialog.FileName
                _generator.SaveSitemap(saveDialog.FileName, gzip)
            Else
                _generator.WriteConfigFile(saveDialog.FileName, gzip)
            End If
        Catch ex As Exception
            MsgBox("The file could not be saved: " + ex.Message, MsgBoxStyle.Exclamation, "Information")
            Return
        End Try
        ' Reached only after the chosen writer returns without throwing.
        _isUnsaved = False
    End Sub

    ''' <summary>
    ''' Put the file on top of the list of recent files
    ''' </summary>

    Public Sub UpdateRecentFiles(ByRef filename As String)
        ' Only indexes 0 to 4 are used, one for each of the settings RecentFile0 to RecentFile4.
        Dim files(5) As String
        Dim i As Integer
        For i = 0 To 4
            files(i) = AppSettings.GetRegistry("RecentFile" + i.ToString(), "")
        Next
        ' Each entry moves one place down and RecentFile4 is dropped: A,B,C,D,E plus a new F gives
        ' F,A,B,C,D. If slot 0 is empty nothing shifts and the new name fills it. Duplicates are
        ' kept, so saving F twice gives F,F,A,B,C.
        If files(0) <> "" Then
            files(4) = files(3)
            files(3) = files(2)
            files(2) = files(1)
            files(1) = files(0)
        End If
        files(0) = filename
        For i = 0 To 4
            AppSettings.SetRegistry("RecentFile" + i.ToString(), files(i))
        Next
    End Sub

    ''' <summary>
    ''' Open a XML configuration or sitemap file
    ''' </summary>

    Public Sub OpenProject(Optional ByRef filename As String = "")
        Dim options As LoadOptionsForm
        ' Only existing files can be picked. The caller's file name presets the dialog, and an
        ' empty name opens it blank.
        Dim openDialog As New OpenFileDialog
        openDialog.CheckFileExists = True
        openDialog.Filter = GOOGLE_XML
        openDialog.FileName = filename
        If openDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        options = New LoadOptionsForm
        ' Load options are asked only when the project has entries; with none, Merge is chosen
        ' without a question. The default filters count as entries (see UpdateEntryFlag), so the
        ' question appears unless the filter list was emptied.
        UpdateEntryFlag()
        If _hasEntries Then
            options.ShowDialog()
        Else
            options.SelectedOption = LoadOptionsForm.LoadOption.Merge
        End If
        ' None and Cancel both return without loading anything.
        Select Case options.SelectedOption
            Case LoadOptionsForm.LoadOption.None
                Return
            Case LoadOptionsForm.LoadOption.Cancel
                Return
            Case LoadOptionsForm.LoadOption.Merge
                ' Merge loads the file on top of the current lists without a reset, and
                ' ShortestUrl is not cleared first. The base URL and "store into" boxes are filled
                ' only when empty, so values the user already entered are kept.
                _generator.LoadConfigFile(openDialog.FileName)
                ' Both operands of this And are evaluated. The base URL box is filled from
                ' ShortestUrl only while the box is empty and ShortestUrl is not.
                If Not (_generator.ShortestUrl = "") And BaseUrlTextBox.Text = "" Then
                    BaseUrlTextBox.Text = _generator.ShortestUrl
                End If
                If StoreIntoTextBox.Text = "" Then
                    StoreIntoTextBox.Text = openDialog.FileName
                End If
            Case LoadOptionsForm.LoadOption.Replace
                ' Replace first clears everything, which restores the default filters and resets
                ' the flags. Clearing ShortestUrl before loading means the check below sees only
                ' what this load sets. "Store into" always points at the opened file afterwards.
                ResetProject()
                _generator.ShortestUrl = ""
                _generator.LoadConfigFile(openDialog.FileName)
                If Not (_generator.ShortestUrl = "") And BaseUrlTextBox.Text = "" Then
                    BaseUrlTextBox.Text = _generator.ShortestUrl
                End If
                StoreIntoTextBox.Text = openDialog.FileName
        End Select
    End Sub

    Public Sub OpenProjectDialog()
        ' A parameterless wrapper, so menu handlers can open the file dialog with no preset name.
        OpenProject("")
    End Sub

    ''' <summary>
    ''' Import a list of urls
    ''' </summary>

    Public Sub ImportUrlList()
        Dim openDialog As New OpenFileDialog
        openDialog.CheckFileExists = True
        openDialog.Filter = URL_LIST
        If openDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        ' The chosen path goes straight to the generator. This method sets no flags, so _isUnsaved
        ' and _hasEntries keep their values.
        _generator.ParseUrlListFile(openDialog.FileName)
    End Sub

    Public Sub AddUrl()
        ' The new row is built here and handed to UrlEditForm to fill, and only an accepted dialog
        ' adds it. Subitem 1 starts empty, 2 and 3 take the generator's default change frequency
        ' and priority text, and 4 starts empty. Subitems 1 to 3 are the ones EditUrl's combined
        ' mode merges.
        Dim urlForm As New UrlEditForm
        Dim item As New ListViewItem
        item.SubItems.Add("")
        item.SubItems.Add(_generator.GetChangeFrequency())
        item.SubItems.Add(_generator.GetPriorityText())
        item.SubItems.Add("")
        urlForm.Item = item
        urlForm.DateTimeFormat = _generator.DateTimeFormat
        urlForm.ShowDialog()
        ' A cancelled dialog discards the row, so nothing is added and no flag changes.
        If urlForm.Accepted Then
            UrlsListView.Items.Add(urlForm.Item)
            _isUnsaved = True
            _hasEntries = True
        End If
    End Sub

    Public Sub AddFilter()
        Dim filterForm As New FilterForm
        filterForm.ShowDialog()
        ' FilterForm returns its results through public fields. The row's columns are pattern,
        ' type and action, the same order EditFilter reads back and AddFilterRow writes.
        If filterForm._accepted Then
            Dim item As New ListViewItem(filterForm._pattern)
            item.SubItems.Add(filterForm._typeValue)
            item.SubItems.Add(filterForm._actionValue)
            item.ImageIndex = 0
            FiltersListView.Items.Add(item)
            _isUnsaved = True
            _hasEntries = True
        End If
    End Sub

    Public Sub AddUrlList()
        Dim listForm As New UrlListEditForm
        ' Two empty subitems give the row three columns before the dialog fills them.
        Dim item As New ListViewItem
        item.ImageIndex = 0
        item.SubItems.Add("")
        item.SubItems.Add("")
        listForm.Item = item
        listForm.ShowDialog()
        If listForm.Accepted Then
            UrlListsListView.Items.Add(listForm.Item)
            _isUnsaved = True
            _hasEntries = True
        End If
    End Sub

    Public Sub AddDirectory()
        Dim directoryForm As New DirectoryEditForm
        Dim item As New ListViewItem
        item.ImageIndex = 16
        item.SubItems.Add("")
        item.SubItems.Add("")
        ' The dialog fills this same item through its public _editedItem field and reports
        ' acceptance through _confirmed.
        directoryForm._editedItem = item
        directoryForm.ShowDialog()
        If directoryForm._confirmed Then
            DirectoriesListView.Items.Add(directoryForm._editedItem)
            _isUnsaved = True
            _hasEntries = True
        End If
    End Sub

    Public Sub AddAccessLog()
        Dim openDialog As New OpenFileDialog
        openDialog.CheckFileExists = True
        openDialog.Filter = ACCESS_LOG
        If openDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        ' Apart from picking the file there is no dialog: the path becomes the row text, followed
        ' by one empty subitem. EditAccessLog can change the row later.
        Dim item As New ListViewItem(openDialog.FileName)
        item.ImageIndex = 0
        item.SubItems.Add("")
        AccessLogsListView.Items.Add(item)
        _isUnsaved = True
        _hasEntries = True
    End Sub

    ''' <summary>
    ''' Edit a single url or, with a negative index, all selected urls
    ''' </summary>

    Public Sub EditUrl(ByVal index As Integer)
        ' A negative index edits all selected rows at once through one dialog. Otherwise the index
        ' must be a valid row of UrlsListView.
        Dim urlForm As New UrlEditForm
        Dim item As ListViewItem
        Dim column As Integer
        Dim combined As ListViewItem
        If index < 0 Then
            ' In the combined item, "[]" in column 0 stands for the many URLs. Columns 1 to 3
            ' start empty and are merged below.
            combined = New ListViewItem("[]")
            combined.SubItems.Add("")
            combined.SubItems.Add("")
            combined.SubItems.Add("")
            For Each item In UrlsListView.SelectedItems
                ' For each column, the first value is kept, and a later different value turns it
                ' into "[]", which then sticks. Order matters for empty values: "" then "weekly"
                ' gives "weekly", but "weekly" then "" gives "[]". "daily" twice stays "daily".
                For column = 1 To 3
                    If combined.SubItems(column).Text = "" Then
                        combined.SubItems(column).Text = item.SubItems(column).Text
                    ElseIf combined.SubItems(column).Text <> "[]" AndAlso combined.SubItems(column).Text <> item.SubItems(column).Text Then
                        combined.SubItems(column).Text = "[]"
                    End If
                Next
            Next
            ' The dialog edits the combined item, not any real row. The loop below copies its
            ' values back.
            urlForm.Item = combined
            urlForm.ShowDialog()
            If urlForm.Accepted Then
                ' Only the non-empty columns of the combined item are copied back, and they go
                ' to every selected row; a column left at "[]" keeps each row's own value. The
                ' URL text in column 0 is never written.
                For Each item In UrlsListView.SelectedItems
                    If combined.SubItems(1).Text <> "" AndAlso combined.SubItems(1).Text <> "[]" Then
                        item.SubItems(1).Text = combined.SubItems(1).Text
                    End If
                    If combined.SubItems(2).Text <> "" AndAlso combined.SubItems(2).Text <> "[]" Then
                        item.SubItems(2).Text = combined.SubItems(2).Text
                    End If
                    If combined.SubItems(3).Text <> "" AndAlso combined.SubItems(3).Text <> "[]" Then
                        item.SubItems(3).Text = combined.SubItems(3).Text
                    End If
                Next
            End If
        Else
            ' In single mode the dialog is given the real row and edits it in place.
            urlForm.DateTimeFormat = _generator.DateTimeFormat
            urlForm.Item = UrlsListView.Items(index)
            urlForm.ShowDialog()
            ' The dialogs edit the row in place, and Mono refuses to set a row to the item the
            ' list already holds.
            If urlForm.Accepted Then
                If UrlsListView.Items(index) IsNot urlForm.Item Then UrlsListView.Items(index) = urlForm.Item
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog works on copies of the three column texts, so a cancelled dialog leaves the row
    ''' untouched. Neither this method nor the other Edit methods set _isUnsaved.
    ''' </summary>
    Public Sub EditFilter(ByVal index As Integer)
        Dim filterForm As New FilterForm
        Dim item As ListViewItem = FiltersListView.Items(index)
        filterForm._pattern = item.SubItems(0).Text
        filterForm._typeValue = item.SubItems(1).Text
        filterForm._actionValue = item.SubItems(2).Text
        filterForm.ShowDialog()
        If filterForm._accepted Then
            item.SubItems(0).Text = filterForm._pattern
            item.SubItems(1).Text = filterForm._typeValue
            item.SubItems(2).Text = filterForm._actionValue
        End If
    End Sub

    Public Sub EditUrlList(ByVal index As Integer)
        Dim listForm As New UrlListEditForm
        listForm.Item = UrlListsListView.Items(index)
        listForm.ShowDialog()
        If listForm.Accepted Then
            ' Uses the same in-place pattern as EditUrl's single mode. The reference check avoids
            ' assigning a row the list already holds.
            If UrlListsListView.Items(index) IsNot listForm.Item Then UrlListsListView.Items(index) = listForm.Item
        End If
    End Sub

    Public Sub EditDirectory(ByVal index As Integer)
        Dim directoryForm As New DirectoryEditForm
        directoryForm._editedItem = DirectoriesListView.Items(index)
        directoryForm.ShowDialog()
        If directoryForm._confirmed Then
            ' Same in-place pattern as EditUrl, with the dialog's _editedItem and _confirmed
            ' fields.
            If DirectoriesListView.Items(index) IsNot directoryForm._editedItem Then DirectoriesListView.Items(index) = directoryForm._editedItem
        End If
    End Sub

    Public Sub EditAccessLog(ByVal index As Integer)
        Dim logForm As New EditAccessLogForm
        logForm.CurrentItem = AccessLogsListView.Items(index)
        logForm.ShowDialog()
        If logForm.Accepted Then
            ' Same in-place pattern as EditUrl, through the dialog's CurrentItem.
            If AccessLogsListView.Items(index) IsNot logForm.CurrentItem Then AccessLogsListView.Items(index) = logForm.CurrentItem
        End If
    End Sub

    ''' <summary>
    ''' Generate the Google sitemap and show it
    ''' </summary>

    Public Sub GenerateSitemap()
        ' Switching to tab 5 first shows the sitemap tab, and its SelectedIndexChanged handler
        ' enables Generate. If GenerateSitemap throws, _isGenerated keeps its old value and the
        ' Send button stays blocked.
        MainTabs.SelectedIndex = 5
        _generator.GenerateSitemap()
        _isGenerated = True
    End Sub

    ''' <summary>
    ''' Start a new project, asking first if there is unsaved data
    ''' </summary>

    Public Sub ConfirmDiscardChanges()
        ' The project is reset without a question when nothing is unsaved, and answering No keeps
        ' everything. Only adds and deletes since the last save or reset mark data unsaved; edits
        ' do not.
        If _isUnsaved Then
            If MsgBox("Your current data is not saved. Do you want to continue?", MsgBoxStyle.YesNo, "Question") = MsgBoxResult.Yes Then
                ResetProject()
            End If
        Else
            ResetProject()
        End If
    End Sub

    ''' <summary>
    ''' Return the list view of the active tab
    ''' </summary>

    Public Function GetCurrentListView() As ListView
        ' Tabs 0 to 4 map to list views. The sitemap tab and any later tab return Nothing, which
        ' UrlsContextMenu_Popup checks for. EditSelectedEntries and DeleteSelectedEntries depend
        ' on their buttons being disabled on those tabs.
        Select Case MainTabs.SelectedIndex
            Case 0
                Return UrlsListView
            Case 1
                Return UrlListsListView
            Case 2
                Return DirectoriesListView
            Case 3
                Return AccessLogsListView
            Case 4
                Return FiltersListView
            Case Else
                Return Nothing
        End Select
    End Function

    Public Sub AddFilterRow(ByVal pattern As String, ByVal type As String, ByVal action As String)
        Try
            ' Any exception while building or adding the row is swallowed, so a failed filter is
            ' simply absent from the list.
            Dim item As New ListViewItem(pattern)
            item.SubItems.Add(type)
            item.SubItems.Add(action)
            item.ImageIndex = 0
            FiltersListView.Items.Add(item)
        Catch
        End Try
    End Sub

    Public Sub AddDefaultFilters()
        ' Every reset project starts with three filters: names ending in "~"; a regular expression
        ' for a last path segment that starts with a dot, such as "/dir/.htaccess"; and index.htm
        ' pages, which get noindex rather than drop.
        AddFilterRow("*~", "wildcard", "drop")
        AddFilterRow("/\.[^/]*$", "regexp", "drop")
        AddFilterRow("*/index.htm*", "wildcard", "noindex")
    End Sub

    ''' <summary>
    ''' Initialize instance before drawing window
    ''' </summary>

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '  ascii chars that should not be used as filenames characters
        Constants.LinkTerminators(0) = Microsoft.VisualBasic.ChrW(0009)
        ' The ChrW codes 9, 10, 13, 32, 34 and 39 are tab, line feed, carriage return, space,
        ' double quote and single quote. They are filled in at the start of Load, before the
        ' generator or any spider exists.
        Constants.LinkTerminators(1) = Microsoft.VisualBasic.ChrW(0010)
        Constants.LinkTerminators(2) = Microsoft.VisualBasic.ChrW(0013)
        Constants.LinkTerminators(3) = Microsoft.VisualBasic.ChrW(0032)
        Constants.LinkTerminators(4) = Microsoft.VisualBasic.ChrW(0034)
        Constants.LinkTerminators(5) = Microsoft.VisualBasic.ChrW(0039)

        ' set the window text
        Text = "ELVEZA Gsitemap " & Constants.Version & " - Free Google Sitemap Generator for Windows"

        ' initialize main sitemap object
        _generator = New SitemapGenerator(SitemapTextBox, UrlsListView, BaseUrlTextBox, StoreIntoTextBox, UrlListsListView, DirectoriesListView, FiltersListView, AccessLogsListView, StatusTextBox)
        ' This must come after _generator is created, because ResetProject calls
        ' _generator.ClearAll and refills FiltersListView with the default filters.
        ResetProject()
        '  Show the form
        WindowState = FormWindowState.Maximized

        ' Runs once on load, after the generator exists and before the assistant can open a
        ' project or CrawlState.SubmitSitemap is used.
        CrawlState.Initialize()

        ' The assistant runs unless the stored value is exactly "0"; a missing value defaults to
        ' "1". It runs before the saved date format, tag and default settings below reach
        ' _generator.
        Dim OpenAssistantOnStartup As String = AppSettings.GetRegistry("StartAssistantOnStartup", "1")
        If Not OpenAssistantOnStartup = "0" Then
            RunAssistant()
        End If
        ''' 
        ''' Init date/time format
        ''' 
        Dim format As String = AppSettings.GetRegistry("DateTimeFormat", "5")
        ' Only "3" and "4" pick other formats, while "5", a missing value and anything unknown all
        ' give format 5. Each SetDateFormat call also writes its value back to the settings.
        If format = "3" Then
            SetDateFormat(3)
        ElseIf format = "4" Then
            SetDateFormat(4)
        ElseIf format = "5" Then
            SetDateFormat(5)
        Else
            SetDateFormat(5)
        End If
        ' Only "1" enables a tag, and any other stored value disables it. SetTagVisibility writes
        ' the value back as "1" or "0".
        If AppSettings.GetRegistry("GenerateLastModTag", "1") = "1" Then
            SetTagVisibility("lastmod", True)
        Else
            SetTagVisibility("lastmod", False)
        End If
        If AppSettings.GetRegistry("GenerateChangeFrequencyTag", "1") = "1" Then
            SetTagVisibility("changefreq", True)
        Else
            SetTagVisibility("changefreq", False)
        End If
        If AppSettings.GetRegistry("GeneratePriorityTag", "1") = "1" Then
            SetTagVisibility("priority", True)
        Else
            SetTagVisibility("priority", False)
        End If
        Dim lastmod As String = AppSettings.GetRegistry("DefaultLastMod", "NONE")
        ' The stored strings are the enum member names that SetDefaultLastMod writes with
        ' ToString, so renaming an enum member stops its saved value from loading. An unknown
        ' value matches no branch, leaving the generator's setting and the menu checks as they
        ' were.
        If lastmod = "AUTOMATIC" Then
            SetDefaultLastMod(SitemapGenerator.LastModSource.AUTOMATIC)
        ElseIf lastmod = "NOW" Then
            SetDefaultLastMod(SitemapGenerator.LastModSource.NOW)
        ElseIf lastmod = "NONE" Then
            SetDefaultLastMod(SitemapGenerator.LastModSource.NONE)
        End If
        Dim changefreq As String = AppSettings.GetRegistry("DefaultChangeFreq", "NONE")
        ' Works as for lastmod: the names must match the ChangeFrequency members, and an unknown
        ' value calls nothing.
        If changefreq = "NONE" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.NONE)
        ElseIf changefreq = "ALWAYS" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.ALWAYS)
        ElseIf changefreq = "HOURLY" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.HOURLY)
        ElseIf changefreq = "DAILY" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.DAILY)
        ElseIf changefreq = "WEEKLY" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.WEEKLY)
        ElseIf changefreq = "MONTHLY" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.MONTHLY)
        ElseIf changefreq = "YEARLY" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.YEARLY)
        ElseIf changefreq = "NEVER" Then
            SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.NEVER)
        End If
        Dim priority As String = AppSettings.GetRegistry("DefaultPriority", "NONE")
        ' Works as for lastmod: the names must match the PriorityLevel members, and an unknown
        ' value calls nothing.
        If priority = "NONE" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.NONE)
        ElseIf priority = "PRIORITY00" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY00)
        ElseIf priority = "PRIORITY01" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY01)
        ElseIf priority = "PRIORITY02" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY02)
        ElseIf priority = "PRIORITY03" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY03)
        ElseIf priority = "PRIORITY04" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY04)
        ElseIf priority = "PRIORITY05" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY05)
        ElseIf priority = "PRIORITY06" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY06)
        ElseIf priority = "PRIORITY07" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY07)
        ElseIf priority = "PRIORITY08" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY08)
        ElseIf priority = "PRIORITY09" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY09)
        ElseIf priority = "PRIORITY10" Then
            SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY10)
        End If
    End Sub

    Private Sub MainToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
        ' Dispatch compares the button's caption text, so a toolbar button renamed in the designer
        ' falls through to the "To be implemented!" branch.
        Dim button As String = e.Button.Text

        If button = "Assistant" Then
            RunAssistant()
        ElseIf button = "Upload" Then
            UploadSitemap()
        ElseIf button = "Notify" Then
            NotifySearchEngines()
        ElseIf button = "Web Spider" Then
            StartSpider("")
        ElseIf button = "Help" Then
            System.Diagnostics.Process.Start("http://www.product-site.example/")
        ElseIf button = "Open" Then
            OpenProject("")
        ElseIf button = "Generate" Then
            GenerateSitemap()
        ElseIf button = "Save" Then
            SaveSitemap(False)
        ElseIf button = "Edit" Then
            EditSelectedEntries()
        ElseIf button = "Add" Then
            AddEntry()
        ElseIf button = "Delete" Then
            DeleteSelectedEntries()
        ElseIf button = "Send" Then
            ' Send only checks that GenerateSitemap has run since the last reset, and then shows a
            ' message.
            If Not _isGenerated Then
                MsgBox("Please generate the sitemap first before sending")
                Return
            End If
            MsgBox("Send sitemap to Google")
        ElseIf button = "Check" Then
            CheckUrls()
        Else
            MsgBox("To be implemented!")
        End If
    End Sub

    ''' <summary>
    ''' Edit a single item (url, filter or access log)
    ''' </summary>

    Private Sub EditUrlContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditUrlContextMenuItem.Click
        EditSelectedEntries()
    End Sub

    ''' <summary>
    ''' Add a single item (url, filter or access log)
    ''' </summary>

    Private Sub AddUrlContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUrlContextMenuItem.Click
        AddEntry()
    End Sub

    ''' <summary>
    ''' Delete a single entry (url, filter or access log)
    ''' </summary>

    Private Sub DeleteUrlContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteUrlContextMenuItem.Click
        DeleteSelectedEntries()
    End Sub

    Private Sub AddUrlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUrlMenuItem.Click
        ' Tab 0 is selected first so the tab-dependent buttons match the URL list that AddUrl
        ' fills.
        MainTabs.SelectedIndex = 0
        AddUrl()
    End Sub

    ''' <summary>
    ''' Save project
    ''' </summary>

    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        SaveSitemap(False)
    End Sub

    ''' <summary>
    ''' Quit Gsitemap
    ''' </summary>

    Private Sub QuitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Open About dialog
    ''' </summary>

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Dim f As New AboutForm()
        ' The About form is modeless: Show returns at once, and each click opens another window.
        f.Show()
    End Sub

    ''' <summary>
    ''' These functions deal with the selection of the active tab 
    ''' </summary>

    Private Sub MainTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainTabs.SelectedIndexChanged
        ' Delete and Edit are enabled only with a selection. Check is enabled only on the URLs
        ' tab when it has rows. GenerateButton is enabled in case 5, and no other case
        ' disables it. EditEntryMenuItem and DeleteEntryMenuItem follow Edit and Delete.
        Select Case MainTabs.SelectedIndex
            Case 0
                ' URLs
                AddButton.Enabled = True
                If UrlsListView.Items.Count > 0 Then
                    CheckButton.Enabled = True
                Else
                    CheckButton.Enabled = False
                End If
                If UrlsListView.SelectedItems.Count > 0 Then
                    ' URL or urlsets selected
                    DeleteButton.Enabled = True
                    EditButton.Enabled = True
                Else
                    DeleteButton.Enabled = False
                    EditButton.Enabled = False
                End If
            Case 1
                ' urllists
                AddButton.Enabled = True
                CheckButton.Enabled = False
                If UrlListsListView.SelectedItems.Count > 0 Then
                    DeleteButton.Enabled = True
                    EditButton.Enabled = True
                Else
                    DeleteButton.Enabled = False
                    EditButton.Enabled = False
                End If
            Case 2
                'directories
                AddButton.Enabled = True
                CheckButton.Enabled = False
                If DirectoriesListView.SelectedItems.Count > 0 Then
                    DeleteButton.Enabled = True
                    EditButton.Enabled = True
                Else
                    DeleteButton.Enabled = False
                    EditButton.Enabled = False
                End If
            Case 3
                ' access log
                AddButton.Enabled = True
                CheckButton.Enabled = False
                If AccessLogsListView.SelectedItems.Count > 0 Then
                    DeleteButton.Enabled = True
                    EditButton.Enabled = True
                Else
                    DeleteButton.Enabled = False
                    EditButton.Enabled = False
                End If
            Case 4
                ' filters
                AddButton.Enabled = True
                CheckButton.Enabled = False
                If FiltersListView.SelectedItems.Count > 0 Then
                    DeleteButton.Enabled = True
                    EditButton.Enabled = True
                Else
                    DeleteButton.Enabled = False
                    EditButton.Enabled = False
                End If
            ' Tab 5 is the sitemap tab that GenerateSitemap switches to.
            Case 5
                ' sitemap
                CheckButton.Enabled = False
                AddButton.Enabled = False
                DeleteButton.Enabled = False
                GenerateButton.Enabled = True
                EditButton.Enabled = False
            Case Else
                ' status tab
                CheckButton.Enabled = False
                AddButton.Enabled = False
                DeleteButton.Enabled = False
                EditButton.Enabled = False
        End Select
        ' The menu entries copy the buttons after the Select, so each case only needs to set the
        ' buttons.
        EditEntryMenuItem.Enabled = EditButton.Enabled
        DeleteEntryMenuItem.Enabled = DeleteButton.Enabled
    End Sub

    ''' <summary>
    ''' Add new sitemap project
    ''' </summary>

    Private Sub NewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMenuItem.Click
        ConfirmDiscardChanges()
    End Sub

    Private Sub StoreIntoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreIntoButton.Click
        ' An open dialog is used only to pick a path. CheckFileExists is off so a new name is
        ' accepted, and nothing is read or written here.
        Dim fileDialog As New OpenFileDialog
        fileDialog.CheckFileExists = False
        fileDialog.Filter = GOOGLE_XML
        fileDialog.FileName = StoreIntoTextBox.Text
        If fileDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        StoreIntoTextBox.Text = fileDialog.FileName
    End Sub

    ''' <summary>
    ''' Enable buttons and menus depending on the selection
    ''' </summary>

    Private Sub UpdateSelectionState(ByVal selectedItems As Integer)
        ' Unlike MainTabs_SelectedIndexChanged, this runs on every selection change inside a list
        ' and sets the menu entries itself. Add and Generate are left as they are.
        If selectedItems > 0 Then
            DeleteButton.Enabled = True
            EditButton.Enabled = True
            EditEntryMenuItem.Enabled = True
            DeleteEntryMenuItem.Enabled = True
        Else
            DeleteButton.Enabled = False
            EditButton.Enabled = False
            EditEntryMenuItem.Enabled = False
            DeleteEntryMenuItem.Enabled = False
        End If
        ' Check needs the URLs tab and at least one URL row, whatever is selected.
        If MainTabs.SelectedIndex = 0 And UrlsListView.Items.Count > 0 Then
            CheckButton.Enabled = True
        Else
            CheckButton.Enabled = False
        End If
    End Sub

    Private Sub UrlsListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlsListView.SelectedIndexChanged
        UpdateSelectionState(UrlsListView.SelectedItems.Count)
    End Sub

    Private Sub UrlListsListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlListsListView.SelectedIndexChanged
        UpdateSelectionState(UrlListsListView.SelectedItems.Count)
    End Sub

    Private Sub DirectoriesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectoriesListView.SelectedIndexChanged
        UpdateSelectionState(DirectoriesListView.SelectedItems.Count)
    End Sub

    Private Sub AccessLogsListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessLogsListView.SelectedIndexChanged
        UpdateSelectionState(AccessLogsListView.SelectedItems.Count)
    End Sub

    Private Sub FiltersListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltersListView.SelectedIndexChanged
        UpdateSelectionState(FiltersListView.SelectedItems.Count)
    End Sub

    ''' <summary>
    ''' Init context menu for the list views
    ''' </summary>

    Private Sub UrlsContextMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlsContextMenu.Popup
        Dim entry As MenuItem
        ' disable all menu entries by default
        For Each entry In UrlsContextMenu.MenuItems
            ' Every entry is hidden first, so only the ones switched on below appear. On the
            ' sitemap and status tabs GetCurrentListView is Nothing and the menu stays empty.
            entry.Visible = False
        Next
        If Not GetCurrentListView() Is Nothing Then
            If GetCurrentListView().SelectedItems.Count > 0 Then
                ' show a couple of basic entries
                AddUrlContextMenuItem.Visible = True
                EditUrlContextMenuItem.Visible = True
                CheckUrlMenuItem.Visible = True
                DeleteUrlContextMenuItem.Visible = True
                ' The browser, spider and copy entries read SelectedItems(0), so they are offered
                ' only when exactly one URL row is selected.
                If (GetCurrentListView() Is UrlsListView) And (GetCurrentListView().SelectedItems.Count = 1) Then
                    UrlMenuSeparatorTop.Visible = True
                    OpenUrlBrowserMenuItem.Visible = True
                    SpiderUrlMenuItem.Visible = True
                    UrlMenuSeparatorBottom.Visible = True
                    CopyUrlMenuItem.Visible = True
                End If
            Else
                ' show only a few basic entries
                AddUrlContextMenuItem.Visible = True
            End If
        End If
    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        OpenProjectDialog()
    End Sub

    ''' <summary>
    ''' display the documentation of the base url setting
    ''' </summary>

    Private Sub BaseUrlLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BaseUrlLink.LinkClicked
        System.Diagnostics.Process.Start("https://www.google.com/webmasters/sitemaps/docs/de/sitemap-generator.html#config")
    End Sub

    ''' <summary>
    ''' display the documentation of the store into setting
    ''' </summary>

    Private Sub StoreIntoLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles StoreIntoLink.LinkClicked
        ' Opens the same documentation page as the base URL link, in the default browser.
        System.Diagnostics.Process.Start("https://www.google.com/webmasters/sitemaps/docs/de/sitemap-generator.html#config")
    End Sub

    ''' <summary>
    ''' display the project homepage
    ''' </summary>

    Private Sub WebsiteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebsiteMenuItem.Click
        System.Diagnostics.Process.Start("http://www.product-site.example/")
    End Sub

    Private Sub GenerateMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateMenuItem.Click
        GenerateSitemap()
    End Sub

    Private Sub AddUrlListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUrlListMenuItem.Click
        AddUrlList()
    End Sub

    Private Sub AddDirectoryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDirectoryMenuItem.Click
        AddDirectory()
    End Sub

    ''' <summary>
    ''' set generate date format
    ''' </summary>
    ''' <param name="nr">   nr of date/time format (3..5)</param>

    Private Sub SetDateFormat(ByVal nr As Integer)
        DateFormatDayMenuItem.Checked = False
        DateFormatMinutesMenuItem.Checked = False
        DateFormatSecondsMenuItem.Checked = False
        ' The three checks are cleared first, so exactly one stays checked afterwards. Each case
        ' stores its number, sets the generator's format and checks the matching menu entry.
        Select Case nr
            Case 3
                ' YYYY-MM-DD
                AppSettings.SetRegistry("DateTimeFormat", "3")
                _generator.DateTimeFormat = SitemapFormat.Day
                DateFormatDayMenuItem.Checked = True
            Case 4
                ' YYYY-MM-DDThh:mmTZD
                AppSettings.SetRegistry("DateTimeFormat", "4")
                _generator.DateTimeFormat = SitemapFormat.Minutes
                DateFormatMinutesMenuItem.Checked = True
            Case 5
                ' YYYY-MM-DDThh:mm:ssTZD
                AppSettings.SetRegistry("DateTimeFormat", "5")
                _generator.DateTimeFormat = SitemapFormat.Seconds
                DateFormatSecondsMenuItem.Checked = True
            Case Else
                AppSettings.SetRegistry("DateTimeFormat", "5")
                _generator.DateTimeFormat = SitemapFormat.Day
                DateFormatDayMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' determine and set date format used in generated sitemap files
    ''' </summary>

    Private Sub DateFormatDayMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateFormatDayMenuItem.Click
        SetDateFormat(3)
    End Sub
    Private Sub DateFormatMinutesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateFormatMinutesMenuItem.Click
        SetDateFormat(4)
    End Sub
    Private Sub DateFormatSecondsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateFormatSecondsMenuItem.Click
        SetDateFormat(5)
    End Sub

    ''' <summary>
    ''' determine which tags should be generated and definethem
    ''' </summary>
    ''' <param name="what">     lastmod|changefreq|priority</param>
    ''' <param name="value">    true|false</param>

    Public Sub SetTagVisibility(ByRef what As String, ByVal value As Boolean)
        Dim v As String
        ' The boolean is stored as "1" or "0", the same strings MainForm_Load compares against.
        If value Then
            v = "1"
        Else
            v = "0"
        End If
        ' An unknown name matches no case, so neither the menu, the generator nor the stored
        ' setting changes.
        Select Case what
            Case "lastmod"
                LastModTagMenuItem.Checked = value
                _generator.IncludeLastMod = value
                AppSettings.SetRegistry("GenerateLastModTag", v)
            Case "changefreq"
                ChangeFreqTagMenuItem.Checked = value
                _generator.IncludeChangeFreq = value
                AppSettings.SetRegistry("GenerateChangeFrequencyTag", v)
            Case "priority"
                PriorityTagMenuItem.Checked = value
                _generator.IncludePriority = value
                AppSettings.SetRegistry("GeneratePriorityTag", v)
        End Select
    End Sub

    ''' <summary>
    ''' Toggle generation of lastmod tags
    ''' </summary>

    Private Sub LastModTagMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastModTagMenuItem.Click
        ' Each click flips the current check mark. SetTagVisibility updates the mark, the
        ' generator flag and the stored value together.
        If LastModTagMenuItem.Checked Then
            SetTagVisibility("lastmod", False)
        Else
            SetTagVisibility("lastmod", True)
        End If
    End Sub

    ''' <summary>
    ''' Toggle generation of changefreq tags
    ''' </summary>

    Private Sub ChangeFreqTagMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqTagMenuItem.Click
        ' Works the same way as the lastmod toggle.
        If ChangeFreqTagMenuItem.Checked Then
            SetTagVisibility("changefreq", False)
        Else
            SetTagVisibility("changefreq", True)
        End If
    End Sub

    ''' <summary>
    ''' Toggle generation of priority tags
    ''' </summary>

    Private Sub PriorityTagMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityTagMenuItem.Click
        ' Works the same way as the lastmod toggle.
        If PriorityTagMenuItem.Checked Then
            SetTagVisibility("priority", False)
        Else
            SetTagVisibility("priority", True)
        End If
    End Sub

    Private Sub EditEntryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditEntryMenuItem.Click
        ' Forwards to the context-menu handler, so the main menu and the context menu share
        ' EditSelectedEntries.
        EditUrlContextMenuItem_Click(sender, e)
    End Sub

    Private Sub DeleteEntryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteEntryMenuItem.Click
        ' Forwards to the context-menu handler, so both menus share DeleteSelectedEntries.
        DeleteUrlContextMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Import a list of urls
    ''' </summary>

    Private Sub ImportUrlListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportUrlListMenuItem.Click
        ImportUrlList()
    End Sub

    ''' <summary>
    ''' Save current project as special gzipped file
    ''' </summary>

    Private Sub SaveGzipMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveGzipMenuItem.Click
        SaveSitemap(True)
    End Sub

    ''' <summary>
    ''' define what key to use for generating lastmod values
    ''' </summary>
    ''' <param name="what">     LastMod key (NONE, AUTOMATIC or NOW)</param>

    Private Sub SetDefaultLastMod(ByVal what As SitemapGenerator.LastModSource)
        ' The value is stored as the enum name that MainForm_Load matches against. After that the
        ' generator and exactly one menu check are updated.
        AppSettings.SetRegistry("DefaultLastMod", what.ToString)
        ' set sitemap object
        _generator.LastModSetting = what
        ' define menu
        LastModNoneMenuItem.Checked = False
        LastModAutoMenuItem.Checked = False
        LastModNowMenuItem.Checked = False
        Select Case what
            Case SitemapGenerator.LastModSource.NONE
                LastModNoneMenuItem.Checked = True
            Case SitemapGenerator.LastModSource.AUTOMATIC
                LastModAutoMenuItem.Checked = True
            Case SitemapGenerator.LastModSource.NOW
                LastModNowMenuItem.Checked = True
        End Select
    End Sub
    Private Sub LastModNoneMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastModNoneMenuItem.Click
        SetDefaultLastMod(SitemapGenerator.LastModSource.NONE)
    End Sub
    Private Sub LastModAutoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastModAutoMenuItem.Click
        SetDefaultLastMod(SitemapGenerator.LastModSource.AUTOMATIC)
    End Sub
    Private Sub LastModNowMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastModNowMenuItem.Click
        SetDefaultLastMod(SitemapGenerator.LastModSource.NOW)
    End Sub

    ''' <summary>
    ''' set default change frequency 
    ''' </summary>
    ''' <param name="freq">     ChangeFreq key</param>
    Private Sub SetDefaultChangeFreq(ByVal freq As SitemapGenerator.ChangeFrequency)
        ' Stored as the enum name that MainForm_Load matches against, then passed to the
        ' generator.
        AppSettings.SetRegistry("DefaultChangeFreq", freq.ToString)
        Me._generator.ChangeFrequencySetting = freq
        ' define menu
        ChangeFreqNoneMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.NONE)
        ' Each check is a comparison, so only the entry that matches freq ends up checked.
        ChangeFreqAlwaysMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.ALWAYS)
        ChangeFreqHourlyMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.HOURLY)
        ChangeFreqDailyMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.DAILY)
        ChangeFreqWeeklyMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.WEEKLY)
        ChangeFreqMonthlyMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.MONTHLY)
        ChangeFreqYearlyMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.YEARLY)
        ChangeFreqNeverMenuItem.Checked = (freq = SitemapGenerator.ChangeFrequency.NEVER)
    End Sub
    Private Sub ChangeFreqNoneMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqNoneMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.NONE)
    End Sub
    Private Sub ChangeFreqAlwaysMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqAlwaysMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.ALWAYS)
    End Sub
    Private Sub ChangeFreqHourlyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqHourlyMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.HOURLY)
    End Sub
    Private Sub ChangeFreqDailyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqDailyMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.DAILY)
    End Sub
    Private Sub ChangeFreqWeeklyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqWeeklyMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.WEEKLY)
    End Sub
    Private Sub ChangeFreqMonthlyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqMonthlyMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.MONTHLY)
    End Sub
    Private Sub ChangeFreqYearlyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqYearlyMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.YEARLY)
    End Sub
    Private Sub ChangeFreqNeverMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFreqNeverMenuItem.Click
        SetDefaultChangeFreq(SitemapGenerator.ChangeFrequency.NEVER)
    End Sub

    ''' <summary>
    ''' set default priority for generate routine
    ''' </summary>
    ''' <param name="priority">     priority key</param>
    Private Sub SetDefaultPriority(ByVal priority As SitemapGenerator.PriorityLevel)
        ' Stored as the enum name that MainForm_Load matches against, then passed to the
        ' generator.
        AppSettings.SetRegistry("DefaultPriority", priority.ToString)
        Me._generator.PrioritySetting = priority
        ' define menu
        PriorityNoneMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.NONE)
        ' Each check is a comparison, so only the entry that matches priority ends up checked.
        PriorityZeroMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY00)
        PriorityPointOneMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY01)
        PriorityPointTwoMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY02)
        PriorityPointThreeMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY03)
        PriorityPointFourMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY04)
        PriorityPointFiveMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY05)
        PriorityPointSixMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY06)
        PriorityPointSevenMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY07)
        PriorityPointEightMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY08)
        PriorityPointNineMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY09)
        PriorityOneMenuItem.Checked = (priority = SitemapGenerator.PriorityLevel.PRIORITY10)
    End Sub
    Private Sub PriorityNoneMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityNoneMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.NONE)
    End Sub
    Private Sub PriorityZeroMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityZeroMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY00)
    End Sub
    Private Sub PriorityPointOneMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointOneMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY01)
    End Sub
    Private Sub PriorityPointTwoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointTwoMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY02)
    End Sub
    Private Sub PriorityPointThreeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointThreeMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY03)
    End Sub
    Private Sub PriorityPointFourMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointFourMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY04)
    End Sub
    Private Sub PriorityPointFiveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointFiveMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY05)
    End Sub
    Private Sub PriorityPointSixMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointSixMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY06)
    End Sub
    Private Sub PriorityPointSevenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointSevenMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY07)
    End Sub
    Private Sub PriorityPointEightMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointEightMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY08)
    End Sub
    Private Sub PriorityPointNineMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityPointNineMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY09)
    End Sub
    Private Sub PriorityOneMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityOneMenuItem.Click
        SetDefaultPriority(SitemapGenerator.PriorityLevel.PRIORITY10)
    End Sub

    Private Sub AddAccessLogMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAccessLogMenuItem.Click
        AddAccessLog()
    End Sub

    Private Sub AddFilterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFilterMenuItem.Click
        AddFilter()
    End Sub

    Private Sub BaseUrlTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BaseUrlTextBox.TextChanged
        ' remove possibly marked box
        BaseUrlTextBox.BackColor = SystemColors.Window
    End Sub
    Private Sub BaseUrlTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BaseUrlTextBox.Leave
        ' event handler is fired when the BaseUrl focus is changed (i.e. cursor moving out of textbox ..)
        Try
            Dim u As New System.UriBuilder(BaseUrlTextBox.Text)
            If u.Port = 80 Then
                BaseUrlTextBox.Text = u.ToString.Replace(":80", "")
            ElseIf u.Port = 443 Then
                BaseUrlTextBox.Text = u.ToString.Replace(":443", "")
            Else
                BaseUrlTextBox.Text = u.ToString
            End If
        Catch
            ' The toString() may fail, ignore this case
        End Try
        ' set default sitemap url
        If (SitemapUrlTextBox.Text = "") And Not (BaseUrlTextBox.Text = "") Then
            ' The default sitemap URL is the base URL plus "sitemap.xml", so it relies on the
            ' trailing slash added above. It is set only while the sitemap box is empty, so later
            ' base URL changes do not update it.
            SitemapUrlTextBox.Text = BaseUrlTextBox.Text + "sitemap.xml"
        End If
    End Sub
    Private Sub SitemapUrlTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SitemapUrlTextBox.TextChanged
        ' Clears the tint that NotifySearchEngines sets on an empty sitemap URL.
        SitemapUrlTextBox.BackColor = SystemColors.Window
    End Sub
    Private Sub StoreIntoTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoreIntoTextBox.TextChanged
        ' Clears the tint that UploadSitemap sets on an empty "store into" path.
        StoreIntoTextBox.BackColor = SystemColors.Window
    End Sub
    Private Sub NotifyMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyMenuItem.Click
        NotifySearchEngines()
    End Sub
    Private Sub UploadMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadMenuItem.Click
        UploadSitemap()
    End Sub
    Private Sub SpiderMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpiderMenuItem.Click
        StartSpider("")
    End Sub

    Private Sub SpiderUrlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpiderUrlMenuItem.Click
        Try
            ' With no selected row SelectedItems(0) throws and the empty Catch ignores it, so the
            ' entry does nothing.
            StartSpider(UrlsListView.SelectedItems(0).SubItems(0).Text)
        Catch
        End Try
    End Sub

    Private Sub CopyUrlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyUrlMenuItem.Click
        Try
            ' Column 0 holds the URL text. The second argument keeps it on the clipboard after the
            ' program exits.
            Clipboard.SetDataObject(UrlsListView.SelectedItems(0).SubItems(0).Text, True)
        Catch ex As Exception
            MsgBox("Internal Error: " + ex.Message)
        End Try
    End Sub

    Private Sub OpenUrlBrowserMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenUrlBrowserMenuItem.Click
        Try
            ' open url in browser
            Dim url As String = UrlsListView.SelectedItems(0).SubItems(0).Text
            ' Only http and https URLs, in any letter case, are passed to the shell. Any other
            ' text is ignored without a message.
            If url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Or url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                System.Diagnostics.Process.Start(url)
            End If
        Catch ex As Exception
            MsgBox("Internal Error: " + ex.Message)
        End Try
    End Sub

    Private Sub CheckUrlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUrlMenuItem.Click
        ' CheckUrls acts only on the URLs tab, even though this entry is shown on every list tab
        ' that has a selection.
        CheckUrls()
    End Sub

End Class
