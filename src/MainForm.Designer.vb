Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DirectoriesTab As System.Windows.Forms.TabPage
    Friend WithEvents UrlsTab As System.Windows.Forms.TabPage
    Friend WithEvents CheckUrlMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CopyUrlMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenUrlBrowserMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SpiderUrlMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPlaceholder As System.Windows.Forms.MenuItem
    Friend WithEvents SpiderMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents UploadMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SitemapUrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AssistantButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents UploadButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents FilterImages As System.Windows.Forms.ImageList
    Friend WithEvents EditMenuSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents AccessLogsTab As System.Windows.Forms.TabPage
    Friend WithEvents CheckUrlsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityZeroMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityOneMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointNineMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointEightMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointSevenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointSixMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointFiveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointFourMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointThreeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UrlMenuSeparatorBottom As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointTwoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UrlMenuSeparatorTop As System.Windows.Forms.MenuItem
    Friend WithEvents AddMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityPointOneMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityNoneMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqMonthlyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqNeverMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqAlwaysMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqHourlyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqDailyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqWeeklyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqYearlyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeFreqNoneMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LastModNowMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SitemapMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LastModAutoMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LastModNoneMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultLastModMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultPriorityMenu As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultChangeFreqMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PriorityColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FiltersTab As System.Windows.Forms.TabPage
    Friend WithEvents ChangeFreqColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EditButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents LastModifiedColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SitemapTab As System.Windows.Forms.TabPage
    Friend WithEvents UrlColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents UrlsListView As System.Windows.Forms.ListView
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents HelpButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents CheckButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents GenerateButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents UrlsContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents EditUrlContextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveGzipMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AddUrlContextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents SpiderButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents FileMenuSeparatorMiddle As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteUrlContextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AddButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImportUrlListMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents QuitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TabImages As System.Windows.Forms.ImageList
    Friend WithEvents AddUrlMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteEntryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuSeparatorBottom As System.Windows.Forms.MenuItem
    Friend WithEvents GenerateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditEntryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuSeparatorTop As System.Windows.Forms.MenuItem
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents SitemapUrlLabel As System.Windows.Forms.Label
    Friend WithEvents PriorityTagMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UrlImages As System.Windows.Forms.ImageList
    Friend WithEvents UrlListsListView As System.Windows.Forms.ListView
    Friend WithEvents UrlListPathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChangeFreqTagMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UrlListEncodingColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents BaseUrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BaseUrlLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LastModTagMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents StoreIntoLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DateFormatSecondsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents StoreIntoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateFormatMinutesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DateFormatDayMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarImages As System.Windows.Forms.ImageList
    Friend WithEvents TagsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents StoreIntoButton As System.Windows.Forms.Button
    Friend WithEvents DateFormatMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents StatusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UrlListImages As System.Windows.Forms.ImageList
    Friend WithEvents StatusTab As System.Windows.Forms.TabPage
    Friend WithEvents AddFilterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AddAccessLogMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AccessLogImages As System.Windows.Forms.ImageList
    Friend WithEvents DirectoriesListView As System.Windows.Forms.ListView
    Friend WithEvents AddDirectoryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AddUrlListMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents WebsiteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DirectoriesPathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SitemapTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AccessLogEncodingColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DirectoriesUrlColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AccessLogPathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AccessLogsListView As System.Windows.Forms.ListView
    Friend WithEvents SiteInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FilterPatternColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FiltersListView As System.Windows.Forms.ListView
    Friend WithEvents FilterTypeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FilterActionColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents UrlListsTab As System.Windows.Forms.TabPage

    'Benötigt vom Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        Catch ex As Exception
            ' Ignore the exception
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.ToolBarImages = New System.Windows.Forms.ImageList(Me.components)
        Me.MainToolBar = New System.Windows.Forms.ToolBar()
        Me.OpenButton = New System.Windows.Forms.ToolBarButton()
        Me.SaveButton = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarSeparator1 = New System.Windows.Forms.ToolBarButton()
        Me.AssistantButton = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarSeparator2 = New System.Windows.Forms.ToolBarButton()
        Me.AddButton = New System.Windows.Forms.ToolBarButton()
        Me.DeleteButton = New System.Windows.Forms.ToolBarButton()
        Me.EditButton = New System.Windows.Forms.ToolBarButton()
        Me.CheckButton = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarSeparator4 = New System.Windows.Forms.ToolBarButton()
        Me.SpiderButton = New System.Windows.Forms.ToolBarButton()
        Me.GenerateButton = New System.Windows.Forms.ToolBarButton()
        Me.UploadButton = New System.Windows.Forms.ToolBarButton()
        Me.NotifyButton = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarSeparator3 = New System.Windows.Forms.ToolBarButton()
        Me.HelpButton = New System.Windows.Forms.ToolBarButton()
        Me.MainMenu = New System.Windows.Forms.MainMenu()
        Me.FileMenu = New System.Windows.Forms.MenuItem()
        Me.NewMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileMenuSeparatorTop = New System.Windows.Forms.MenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveGzipMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileMenuSeparatorMiddle = New System.Windows.Forms.MenuItem()
        Me.ImportUrlListMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileMenuSeparatorBottom = New System.Windows.Forms.MenuItem()
        Me.QuitMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditMenu = New System.Windows.Forms.MenuItem()
        Me.AddMenu = New System.Windows.Forms.MenuItem()
        Me.AddUrlMenuItem = New System.Windows.Forms.MenuItem()
        Me.AddUrlListMenuItem = New System.Windows.Forms.MenuItem()
        Me.AddDirectoryMenuItem = New System.Windows.Forms.MenuItem()
        Me.AddAccessLogMenuItem = New System.Windows.Forms.MenuItem()
        Me.AddFilterMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditEntryMenuItem = New System.Windows.Forms.MenuItem()
        Me.DeleteEntryMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditMenuSeparator = New System.Windows.Forms.MenuItem()
        Me.CheckUrlsMenuItem = New System.Windows.Forms.MenuItem()
        Me.SitemapMenu = New System.Windows.Forms.MenuItem()
        Me.SpiderMenuItem = New System.Windows.Forms.MenuItem()
        Me.GenerateMenuItem = New System.Windows.Forms.MenuItem()
        Me.UploadMenuItem = New System.Windows.Forms.MenuItem()
        Me.NotifyMenuItem = New System.Windows.Forms.MenuItem()
        Me.OptionsMenu = New System.Windows.Forms.MenuItem()
        Me.DateFormatMenu = New System.Windows.Forms.MenuItem()
        Me.DateFormatDayMenuItem = New System.Windows.Forms.MenuItem()
        Me.DateFormatMinutesMenuItem = New System.Windows.Forms.MenuItem()
        Me.DateFormatSecondsMenuItem = New System.Windows.Forms.MenuItem()
        Me.TagsMenu = New System.Windows.Forms.MenuItem()
        Me.LastModTagMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqTagMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityTagMenuItem = New System.Windows.Forms.MenuItem()
        Me.OptionsSeparator = New System.Windows.Forms.MenuItem()
        Me.DefaultLastModMenu = New System.Windows.Forms.MenuItem()
        Me.LastModNoneMenuItem = New System.Windows.Forms.MenuItem()
        Me.LastModAutoMenuItem = New System.Windows.Forms.MenuItem()
        Me.LastModNowMenuItem = New System.Windows.Forms.MenuItem()
        Me.DefaultChangeFreqMenu = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqNoneMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqAlwaysMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqHourlyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqDailyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqWeeklyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqMonthlyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqYearlyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ChangeFreqNeverMenuItem = New System.Windows.Forms.MenuItem()
        Me.DefaultPriorityMenu = New System.Windows.Forms.MenuItem()
        Me.PriorityNoneMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityZeroMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointOneMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointTwoMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointThreeMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointFourMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointFiveMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointSixMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointSevenMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointEightMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityPointNineMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityOneMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenu = New System.Windows.Forms.MenuItem()
        Me.WebsiteMenuItem = New System.Windows.Forms.MenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuPlaceholder = New System.Windows.Forms.MenuItem()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.UrlsTab = New System.Windows.Forms.TabPage()
        Me.UrlsListView = New System.Windows.Forms.ListView()
        Me.UrlColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.LastModifiedColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ChangeFreqColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PriorityColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.UrlsContextMenu = New System.Windows.Forms.ContextMenu()
        Me.AddUrlContextMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditUrlContextMenuItem = New System.Windows.Forms.MenuItem()
        Me.DeleteUrlContextMenuItem = New System.Windows.Forms.MenuItem()
        Me.UrlMenuSeparatorTop = New System.Windows.Forms.MenuItem()
        Me.SpiderUrlMenuItem = New System.Windows.Forms.MenuItem()
        Me.UrlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.UrlListsTab = New System.Windows.Forms.TabPage()
        Me.UrlListsListView = New System.Windows.Forms.ListView()
        Me.UrlListPathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.UrlListEncodingColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.UrlListImages = New System.Windows.Forms.ImageList(Me.components)
        Me.DirectoriesTab = New System.Windows.Forms.TabPage()
        Me.DirectoriesListView = New System.Windows.Forms.ListView()
        Me.DirectoriesPathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.DirectoriesUrlColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.TabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.AccessLogsTab = New System.Windows.Forms.TabPage()
        Me.AccessLogsListView = New System.Windows.Forms.ListView()
        Me.AccessLogPathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.AccessLogEncodingColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.AccessLogImages = New System.Windows.Forms.ImageList(Me.components)
        Me.FiltersTab = New System.Windows.Forms.TabPage()
        Me.FiltersListView = New System.Windows.Forms.ListView()
        Me.FilterPatternColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FilterTypeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FilterActionColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FilterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SitemapTab = New System.Windows.Forms.TabPage()
        Me.SitemapTextBox = New System.Windows.Forms.TextBox()
        Me.StatusTab = New System.Windows.Forms.TabPage()
        Me.StatusTextBox = New System.Windows.Forms.TextBox()
        Me.SiteInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.SitemapUrlLabel = New System.Windows.Forms.Label()
        Me.SitemapUrlTextBox = New System.Windows.Forms.TextBox()
        Me.StoreIntoButton = New System.Windows.Forms.Button()
        Me.StoreIntoLink = New System.Windows.Forms.LinkLabel()
        Me.StoreIntoTextBox = New System.Windows.Forms.TextBox()
        Me.BaseUrlLink = New System.Windows.Forms.LinkLabel()
        Me.BaseUrlTextBox = New System.Windows.Forms.TextBox()
        Me.OpenUrlBrowserMenuItem = New System.Windows.Forms.MenuItem()
        Me.CopyUrlMenuItem = New System.Windows.Forms.MenuItem()
        Me.UrlMenuSeparatorBottom = New System.Windows.Forms.MenuItem()
        Me.CheckUrlMenuItem = New System.Windows.Forms.MenuItem()
        Me.MainTabs.SuspendLayout()
        Me.UrlsTab.SuspendLayout()
        Me.UrlListsTab.SuspendLayout()
        Me.DirectoriesTab.SuspendLayout()
        Me.AccessLogsTab.SuspendLayout()
        Me.FiltersTab.SuspendLayout()
        Me.SitemapTab.SuspendLayout()
        Me.StatusTab.SuspendLayout()
        Me.SiteInfoGroupBox.SuspendLayout()
        Me.SuspendLayout()
        ' 
        ' ToolBarImages
        ' 
        Me.ToolBarImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ToolBarImages.ImageSize = New System.Drawing.Size(24, 24)
        Me.ToolBarImages.ImageStream = CType(resources.GetObject("ToolBarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolBarImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' MainToolBar
        ' 
        Me.MainToolBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.OpenButton, Me.SaveButton, Me.ToolBarSeparator1, Me.AssistantButton, Me.ToolBarSeparator2, Me.AddButton, Me.DeleteButton, Me.EditButton, Me.CheckButton, Me.ToolBarSeparator4, Me.SpiderButton, Me.GenerateButton, Me.UploadButton, Me.NotifyButton, Me.ToolBarSeparator3, Me.HelpButton})
        Me.MainToolBar.ButtonSize = New System.Drawing.Size(96, 48)
        Me.MainToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolBar.DropDownArrows = True
        Me.MainToolBar.ImageList = Me.ToolBarImages
        Me.MainToolBar.Name = "ToolBar"
        Me.MainToolBar.ShowToolTips = True
        Me.MainToolBar.Size = New System.Drawing.Size(800, 47)
        Me.MainToolBar.TabIndex = 0
        ' 
        ' OpenButton
        ' 
        Me.OpenButton.ImageIndex = 6
        Me.OpenButton.Text = "Open"
        Me.OpenButton.ToolTipText = "Open a XML configuration or sitemap file"
        ' 
        ' SaveButton
        ' 
        Me.SaveButton.ImageIndex = 4
        Me.SaveButton.Text = "Save"
        Me.SaveButton.ToolTipText = "Save current project as XML configuration or Google sitemap"
        ' 
        ' ToolBarSeparator1
        ' 
        Me.ToolBarSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        ' 
        ' AssistantButton
        ' 
        Me.AssistantButton.ImageIndex = 3
        Me.AssistantButton.Text = "Assistant"
        Me.AssistantButton.Visible = False
        ' 
        ' ToolBarSeparator2
        ' 
        Me.ToolBarSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarSeparator2.Visible = False
        ' 
        ' AddButton
        ' 
        Me.AddButton.ImageIndex = 0
        Me.AddButton.Text = "Add"
        Me.AddButton.ToolTipText = "Add an entry"
        ' 
        ' DeleteButton
        ' 
        Me.DeleteButton.ImageIndex = 1
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.ToolTipText = "Delete an entry"
        ' 
        ' EditButton
        ' 
        Me.EditButton.ImageIndex = 12
        Me.EditButton.Text = "Edit"
        ' 
        ' CheckButton
        ' 
        Me.CheckButton.ImageIndex = 11
        Me.CheckButton.Text = "Check"
        ' 
        ' ToolBarSeparator4
        ' 
        Me.ToolBarSeparator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        ' 
        ' SpiderButton
        ' 
        Me.SpiderButton.ImageIndex = 15
        Me.SpiderButton.Text = "Web Spider"
        Me.SpiderButton.ToolTipText = "Start Web site spider"
        ' 
        ' GenerateButton
        ' 
        Me.GenerateButton.ImageIndex = 5
        Me.GenerateButton.Text = "Generate"
        Me.GenerateButton.ToolTipText = "Generate Google sitemap"
        ' 
        ' UploadButton
        ' 
        Me.UploadButton.ImageIndex = 17
        Me.UploadButton.Text = "Upload"
        Me.UploadButton.ToolTipText = "Upload the sitemap file via FTP"
        ' 
        ' NotifyButton
        ' 
        Me.NotifyButton.ImageIndex = 16
        Me.NotifyButton.Text = "Notify"
        Me.NotifyButton.ToolTipText = "Notify Google about the sitemap"
        ' 
        ' ToolBarSeparator3
        ' 
        Me.ToolBarSeparator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarSeparator3.Visible = False
        ' 
        ' HelpButton
        ' 
        Me.HelpButton.ImageIndex = 8
        Me.HelpButton.Text = "Help"
        Me.HelpButton.ToolTipText = "View help file"
        Me.HelpButton.Visible = False
        ' 
        ' MainMenu
        ' 
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenu, Me.EditMenu, Me.SitemapMenu, Me.OptionsMenu, Me.HelpMenu, Me.MenuPlaceholder})
        ' 
        ' FileMenu
        ' 
        Me.FileMenu.Index = 0
        Me.FileMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.NewMenuItem, Me.FileMenuSeparatorTop, Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveGzipMenuItem, Me.FileMenuSeparatorMiddle, Me.ImportUrlListMenuItem, Me.FileMenuSeparatorBottom, Me.QuitMenuItem})
        Me.FileMenu.Text = "&File"
        ' 
        ' NewMenuItem
        ' 
        Me.NewMenuItem.Index = 0
        Me.NewMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.NewMenuItem.Text = "&New"
        ' 
        ' FileMenuSeparatorTop
        ' 
        Me.FileMenuSeparatorTop.Index = 1
        Me.FileMenuSeparatorTop.Text = "-"
        ' 
        ' OpenMenuItem
        ' 
        Me.OpenMenuItem.Index = 2
        Me.OpenMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.OpenMenuItem.Text = "&Open ..."
        ' 
        ' SaveMenuItem
        ' 
        Me.SaveMenuItem.Index = 3
        Me.SaveMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.SaveMenuItem.Text = "&Save ..."
        ' 
        ' SaveGzipMenuItem
        ' 
        Me.SaveGzipMenuItem.Index = 4
        Me.SaveGzipMenuItem.Text = "Save gzip compressed ..."
        ' 
        ' FileMenuSeparatorMiddle
        ' 
        Me.FileMenuSeparatorMiddle.Index = 5
        Me.FileMenuSeparatorMiddle.Text = "-"
        ' 
        ' ImportUrlListMenuItem
        ' 
        Me.ImportUrlListMenuItem.Index = 6
        Me.ImportUrlListMenuItem.Text = "Import URL list ..."
        ' 
        ' FileMenuSeparatorBottom
        ' 
        Me.FileMenuSeparatorBottom.Index = 7
        Me.FileMenuSeparatorBottom.Text = "-"
        ' 
        ' QuitMenuItem
        ' 
        Me.QuitMenuItem.Index = 8
        Me.QuitMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.QuitMenuItem.Text = "&Quit Gsitemap"
        ' 
        ' EditMenu
        ' 
        Me.EditMenu.Index = 1
        Me.EditMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddMenu, Me.EditEntryMenuItem, Me.DeleteEntryMenuItem, Me.EditMenuSeparator, Me.CheckUrlsMenuItem})
        Me.EditMenu.Text = "&Edit"
        ' 
        ' AddMenu
        ' 
        Me.AddMenu.Index = 0
        Me.AddMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddUrlMenuItem, Me.AddUrlListMenuItem, Me.AddDirectoryMenuItem, Me.AddAccessLogMenuItem, Me.AddFilterMenuItem})
        Me.AddMenu.Text = "Add"
        ' 
        ' AddUrlMenuItem
        ' 
        Me.AddUrlMenuItem.Index = 0
        Me.AddUrlMenuItem.Text = "URL ..."
        ' 
        ' AddUrlListMenuItem
        ' 
        Me.AddUrlListMenuItem.Index = 1
        Me.AddUrlListMenuItem.Text = "URL List ..."
        ' 
        ' AddDirectoryMenuItem
        ' 
        Me.AddDirectoryMenuItem.Index = 2
        Me.AddDirectoryMenuItem.Text = "Directory ..."
        ' 
        ' AddAccessLogMenuItem
        ' 
        Me.AddAccessLogMenuItem.Index = 3
        Me.AddAccessLogMenuItem.Text = "Access Log ..."
        ' 
        ' AddFilterMenuItem
        ' 
        Me.AddFilterMenuItem.Index = 4
        Me.AddFilterMenuItem.Text = "Filter ..."
        ' 
        ' EditEntryMenuItem
        ' 
        Me.EditEntryMenuItem.Enabled = False
        Me.EditEntryMenuItem.Index = 1
        Me.EditEntryMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.EditEntryMenuItem.Text = "Edit ..."
        ' 
        ' DeleteEntryMenuItem
        ' 
        Me.DeleteEntryMenuItem.Enabled = False
        Me.DeleteEntryMenuItem.Index = 2
        Me.DeleteEntryMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.DeleteEntryMenuItem.Text = "Remove"
        ' 
        ' EditMenuSeparator
        ' 
        Me.EditMenuSeparator.Index = 3
        Me.EditMenuSeparator.Text = "-"
        ' 
        ' CheckUrlsMenuItem
        ' 
        Me.CheckUrlsMenuItem.Enabled = False
        Me.CheckUrlsMenuItem.Index = 4
        Me.CheckUrlsMenuItem.Text = "Check ..."
        ' 
        ' SitemapMenu
        ' 
        Me.SitemapMenu.Index = 2
        Me.SitemapMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SpiderMenuItem, Me.GenerateMenuItem, Me.UploadMenuItem, Me.NotifyMenuItem})
        Me.SitemapMenu.Text = "&Sitemap"
        ' 
        ' SpiderMenuItem
        ' 
        Me.SpiderMenuItem.Index = 0
        Me.SpiderMenuItem.Text = "Start Web Spider ..."
        ' 
        ' GenerateMenuItem
        ' 
        Me.GenerateMenuItem.Index = 1
        Me.GenerateMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.GenerateMenuItem.Text = "&Generate XML sitemap"
        ' 
        ' UploadMenuItem
        ' 
        Me.UploadMenuItem.Index = 2
        Me.UploadMenuItem.Text = "Upload XML sitemap via FTP ..."
        ' 
        ' NotifyMenuItem
        ' 
        Me.NotifyMenuItem.Index = 3
        Me.NotifyMenuItem.Text = "Notify Google about sitemap"
        ' 
        ' OptionsMenu
        ' 
        Me.OptionsMenu.Index = 3
        Me.OptionsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.DateFormatMenu, Me.TagsMenu, Me.OptionsSeparator, Me.DefaultLastModMenu, Me.DefaultChangeFreqMenu, Me.DefaultPriorityMenu})
        Me.OptionsMenu.Text = "Options"
        ' 
        ' DateFormatMenu
        ' 
        Me.DateFormatMenu.Index = 0
        Me.DateFormatMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.DateFormatDayMenuItem, Me.DateFormatMinutesMenuItem, Me.DateFormatSecondsMenuItem})
        Me.DateFormatMenu.Text = "Date/Time format"
        ' 
        ' DateFormatDayMenuItem
        ' 
        Me.DateFormatDayMenuItem.Checked = True
        Me.DateFormatDayMenuItem.Index = 0
        Me.DateFormatDayMenuItem.RadioCheck = True
        Me.DateFormatDayMenuItem.Text = "YYYY-MM-DD"
        ' 
        ' DateFormatMinutesMenuItem
        ' 
        Me.DateFormatMinutesMenuItem.Index = 1
        Me.DateFormatMinutesMenuItem.RadioCheck = True
        Me.DateFormatMinutesMenuItem.Text = "YYYY-MM-DDThh:mmTZD"
        ' 
        ' DateFormatSecondsMenuItem
        ' 
        Me.DateFormatSecondsMenuItem.Index = 2
        Me.DateFormatSecondsMenuItem.RadioCheck = True
        Me.DateFormatSecondsMenuItem.Text = "YYYY-MM-DDThh:mm:ssTZD"
        ' 
        ' TagsMenu
        ' 
        Me.TagsMenu.Index = 1
        Me.TagsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LastModTagMenuItem, Me.ChangeFreqTagMenuItem, Me.PriorityTagMenuItem})
        Me.TagsMenu.Text = "Tags to generate"
        ' 
        ' LastModTagMenuItem
        ' 
        Me.LastModTagMenuItem.Checked = True
        Me.LastModTagMenuItem.Index = 0
        Me.LastModTagMenuItem.Text = "Last modified"
        ' 
        ' ChangeFreqTagMenuItem
        ' 
        Me.ChangeFreqTagMenuItem.Checked = True
        Me.ChangeFreqTagMenuItem.Index = 1
        Me.ChangeFreqTagMenuItem.Text = "Change Frequency"
        ' 
        ' PriorityTagMenuItem
        ' 
        Me.PriorityTagMenuItem.Checked = True
        Me.PriorityTagMenuItem.Index = 2
        Me.PriorityTagMenuItem.Text = "Priority"
        ' 
        ' OptionsSeparator
        ' 
        Me.OptionsSeparator.Index = 2
        Me.OptionsSeparator.Text = "-"
        ' 
        ' DefaultLastModMenu
        ' 
        Me.DefaultLastModMenu.Index = 3
        Me.DefaultLastModMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LastModNoneMenuItem, Me.LastModAutoMenuItem, Me.LastModNowMenuItem})
        Me.DefaultLastModMenu.Text = "Default last modified date"
        ' 
        ' LastModNoneMenuItem
        ' 
        Me.LastModNoneMenuItem.Checked = True
        Me.LastModNoneMenuItem.Index = 0
        Me.LastModNoneMenuItem.RadioCheck = True
        Me.LastModNoneMenuItem.Text = "None"
        ' 
        ' LastModAutoMenuItem
        ' 
        Me.LastModAutoMenuItem.Index = 1
        Me.LastModAutoMenuItem.RadioCheck = True
        Me.LastModAutoMenuItem.Text = "Automatic"
        ' 
        ' LastModNowMenuItem
        ' 
        Me.LastModNowMenuItem.Index = 2
        Me.LastModNowMenuItem.RadioCheck = True
        Me.LastModNowMenuItem.Text = "Now"
        ' 
        ' DefaultChangeFreqMenu
        ' 
        Me.DefaultChangeFreqMenu.Index = 4
        Me.DefaultChangeFreqMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ChangeFreqNoneMenuItem, Me.ChangeFreqAlwaysMenuItem, Me.ChangeFreqHourlyMenuItem, Me.ChangeFreqDailyMenuItem, Me.ChangeFreqWeeklyMenuItem, Me.ChangeFreqMonthlyMenuItem, Me.ChangeFreqYearlyMenuItem, Me.ChangeFreqNeverMenuItem})
        Me.DefaultChangeFreqMenu.Text = "Default change frequency"
        ' 
        ' ChangeFreqNoneMenuItem
        ' 
        Me.ChangeFreqNoneMenuItem.Checked = True
        Me.ChangeFreqNoneMenuItem.Index = 0
        Me.ChangeFreqNoneMenuItem.RadioCheck = True
        Me.ChangeFreqNoneMenuItem.Text = "None"
        ' 
        ' ChangeFreqAlwaysMenuItem
        ' 
        Me.ChangeFreqAlwaysMenuItem.Index = 1
        Me.ChangeFreqAlwaysMenuItem.RadioCheck = True
        Me.ChangeFreqAlwaysMenuItem.Text = "Always"
        ' 
        ' ChangeFreqHourlyMenuItem
        ' 
        Me.ChangeFreqHourlyMenuItem.Index = 2
        Me.ChangeFreqHourlyMenuItem.RadioCheck = True
        Me.ChangeFreqHourlyMenuItem.Text = "Hourly"
        ' 
        ' ChangeFreqDailyMenuItem
        ' 
        Me.ChangeFreqDailyMenuItem.Index = 3
        Me.ChangeFreqDailyMenuItem.RadioCheck = True
        Me.ChangeFreqDailyMenuItem.Text = "Daily"
        ' 
        ' ChangeFreqWeeklyMenuItem
        ' 
        Me.ChangeFreqWeeklyMenuItem.Index = 4
        Me.ChangeFreqWeeklyMenuItem.RadioCheck = True
        Me.ChangeFreqWeeklyMenuItem.Text = "Weekly"
        ' 
        ' ChangeFreqMonthlyMenuItem
        ' 
        Me.ChangeFreqMonthlyMenuItem.Index = 5
        Me.ChangeFreqMonthlyMenuItem.Text = "Monthly"
        ' 
        ' ChangeFreqYearlyMenuItem
        ' 
        Me.ChangeFreqYearlyMenuItem.Index = 6
        Me.ChangeFreqYearlyMenuItem.RadioCheck = True
        Me.ChangeFreqYearlyMenuItem.Text = "Yearly"
        ' 
        ' ChangeFreqNeverMenuItem
        ' 
        Me.ChangeFreqNeverMenuItem.Index = 7
        Me.ChangeFreqNeverMenuItem.RadioCheck = True
        Me.ChangeFreqNeverMenuItem.Text = "Never"
        ' 
        ' DefaultPriorityMenu
        ' 
        Me.DefaultPriorityMenu.Index = 5
        Me.DefaultPriorityMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.PriorityNoneMenuItem, Me.PriorityZeroMenuItem, Me.PriorityPointOneMenuItem, Me.PriorityPointTwoMenuItem, Me.PriorityPointThreeMenuItem, Me.PriorityPointFourMenuItem, Me.PriorityPointFiveMenuItem, Me.PriorityPointSixMenuItem, Me.PriorityPointSevenMenuItem, Me.PriorityPointEightMenuItem, Me.PriorityPointNineMenuItem, Me.PriorityOneMenuItem})
        Me.DefaultPriorityMenu.Text = "Default priority"
        ' 
        ' PriorityNoneMenuItem
        ' 
        Me.PriorityNoneMenuItem.Checked = True
        Me.PriorityNoneMenuItem.Index = 0
        Me.PriorityNoneMenuItem.RadioCheck = True
        Me.PriorityNoneMenuItem.Text = "None"
        ' 
        ' PriorityZeroMenuItem
        ' 
        Me.PriorityZeroMenuItem.Index = 1
        Me.PriorityZeroMenuItem.RadioCheck = True
        Me.PriorityZeroMenuItem.Text = "0.0"
        ' 
        ' PriorityPointOneMenuItem
        ' 
        Me.PriorityPointOneMenuItem.Index = 2
        Me.PriorityPointOneMenuItem.RadioCheck = True
        Me.PriorityPointOneMenuItem.Text = "0.1"
        ' 
        ' PriorityPointTwoMenuItem
        ' 
        Me.PriorityPointTwoMenuItem.Index = 3
        Me.PriorityPointTwoMenuItem.RadioCheck = True
        Me.PriorityPointTwoMenuItem.Text = "0.2"
        ' 
        ' PriorityPointThreeMenuItem
        ' 
        Me.PriorityPointThreeMenuItem.Index = 4
        Me.PriorityPointThreeMenuItem.RadioCheck = True
        Me.PriorityPointThreeMenuItem.Text = "0.3"
        ' 
        ' PriorityPointFourMenuItem
        ' 
        Me.PriorityPointFourMenuItem.Index = 5
        Me.PriorityPointFourMenuItem.RadioCheck = True
        Me.PriorityPointFourMenuItem.Text = "0.4"
        ' 
        ' PriorityPointFiveMenuItem
        ' 
        Me.PriorityPointFiveMenuItem.Index = 6
        Me.PriorityPointFiveMenuItem.RadioCheck = True
        Me.PriorityPointFiveMenuItem.Text = "0.5"
        ' 
        ' PriorityPointSixMenuItem
        ' 
        Me.PriorityPointSixMenuItem.Index = 7
        Me.PriorityPointSixMenuItem.RadioCheck = True
        Me.PriorityPointSixMenuItem.Text = "0.6"
        ' 
        ' PriorityPointSevenMenuItem
        ' 
        Me.PriorityPointSevenMenuItem.Index = 8
        Me.PriorityPointSevenMenuItem.RadioCheck = True
        Me.PriorityPointSevenMenuItem.Text = "0.7"
        ' 
        ' PriorityPointEightMenuItem
        ' 
        Me.PriorityPointEightMenuItem.Index = 9
        Me.PriorityPointEightMenuItem.RadioCheck = True
        Me.PriorityPointEightMenuItem.Text = "0.8"
        ' 
        ' PriorityPointNineMenuItem
        ' 
        Me.PriorityPointNineMenuItem.Index = 10
        Me.PriorityPointNineMenuItem.RadioCheck = True
        Me.PriorityPointNineMenuItem.Text = "0.9"
        ' 
        ' PriorityOneMenuItem
        ' 
        Me.PriorityOneMenuItem.Index = 11
        Me.PriorityOneMenuItem.RadioCheck = True
        Me.PriorityOneMenuItem.Text = "1.0"
        ' 
        ' HelpMenu
        ' 
        Me.HelpMenu.Index = 4
        Me.HelpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.WebsiteMenuItem, Me.AboutMenuItem})
        Me.HelpMenu.Text = "&?"
        ' 
        ' WebsiteMenuItem
        ' 
        Me.WebsiteMenuItem.Index = 0
        Me.WebsiteMenuItem.Text = "Visit www.product-site.example ..."
        ' 
        ' AboutMenuItem
        ' 
        Me.AboutMenuItem.Index = 1
        Me.AboutMenuItem.Text = "About Gsitemap ..."
        ' 
        ' MenuPlaceholder
        ' 
        Me.MenuPlaceholder.Index = 5
        Me.MenuPlaceholder.Text = ""
        ' 
        ' MainTabs
        ' 
        Me.MainTabs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainTabs.Controls.AddRange(New System.Windows.Forms.Control() {Me.UrlsTab, Me.UrlListsTab, Me.DirectoriesTab, Me.AccessLogsTab, Me.FiltersTab, Me.SitemapTab, Me.StatusTab})
        Me.MainTabs.ImageList = Me.TabImages
        Me.MainTabs.ItemSize = New System.Drawing.Size(200, 22)
        Me.MainTabs.Location = New System.Drawing.Point(4, 160)
        Me.MainTabs.Name = "Tabs"
        Me.MainTabs.Padding = New System.Drawing.Point(8, 5)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(760, 216)
        Me.MainTabs.TabIndex = 1
        ' 
        ' UrlsTab
        ' 
        Me.UrlsTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.UrlsListView})
        Me.UrlsTab.ImageIndex = 3
        Me.UrlsTab.Location = New System.Drawing.Point(4, 26)
        Me.UrlsTab.Name = "TabUrls"
        Me.UrlsTab.Size = New System.Drawing.Size(752, 186)
        Me.UrlsTab.TabIndex = 0
        Me.UrlsTab.Text = "URLs"
        ' 
        ' UrlsListView
        ' 
        Me.UrlsListView.AccessibleName = ""
        Me.UrlsListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UrlColumnHeader, Me.LastModifiedColumnHeader, Me.ChangeFreqColumnHeader, Me.PriorityColumnHeader})
        Me.UrlsListView.ContextMenu = Me.UrlsContextMenu
        Me.UrlsListView.FullRowSelect = True
        Me.UrlsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.UrlsListView.HideSelection = False
        Me.UrlsListView.LabelEdit = True
        Me.UrlsListView.Location = New System.Drawing.Point(4, 8)
        Me.UrlsListView.Name = "ListUrls"
        Me.UrlsListView.Size = New System.Drawing.Size(745, 172)
        Me.UrlsListView.SmallImageList = Me.UrlImages
        Me.UrlsListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UrlsListView.TabIndex = 0
        Me.UrlsListView.View = System.Windows.Forms.View.Details
        ' 
        ' UrlColumnHeader
        ' 
        Me.UrlColumnHeader.Text = "URL"
        Me.UrlColumnHeader.Width = 275
        ' 
        ' LastModifiedColumnHeader
        ' 
        Me.LastModifiedColumnHeader.Text = "Last Modified"
        Me.LastModifiedColumnHeader.Width = 100
        ' 
        ' ChangeFreqColumnHeader
        ' 
        Me.ChangeFreqColumnHeader.Text = "Change Frequency"
        Me.ChangeFreqColumnHeader.Width = 125
        ' 
        ' PriorityColumnHeader
        ' 
        Me.PriorityColumnHeader.Text = "Priority"
        Me.PriorityColumnHeader.Width = 100
        ' 
        ' UrlsContextMenu
        ' 
        Me.UrlsContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddUrlContextMenuItem, Me.EditUrlContextMenuItem, Me.CheckUrlMenuItem, Me.DeleteUrlContextMenuItem, Me.UrlMenuSeparatorTop, Me.OpenUrlBrowserMenuItem, Me.SpiderUrlMenuItem, Me.UrlMenuSeparatorBottom, Me.CopyUrlMenuItem})
        ' 
        ' AddUrlContextMenuItem
        ' 
        Me.AddUrlContextMenuItem.Index = 0
        Me.AddUrlContextMenuItem.Text = "Add ..."
        ' 
        ' EditUrlContextMenuItem
        ' 
        Me.EditUrlContextMenuItem.Index = 1
        Me.EditUrlContextMenuItem.Text = "Edit ..."
        ' 
        ' DeleteUrlContextMenuItem
        ' 
        Me.DeleteUrlContextMenuItem.Index = 3
        Me.DeleteUrlContextMenuItem.Text = "Delete"
        ' 
        ' UrlMenuSeparatorTop
        ' 
        Me.UrlMenuSeparatorTop.Index = 4
        Me.UrlMenuSeparatorTop.Text = "-"
        ' 
        ' SpiderUrlMenuItem
        ' 
        Me.SpiderUrlMenuItem.Index = 6
        Me.SpiderUrlMenuItem.Text = "Spider this URL ..."
        ' 
        ' UrlImages
        ' 
        Me.UrlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.UrlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.UrlImages.ImageStream = CType(resources.GetObject("UrlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.UrlImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' UrlListsTab
        ' 
        Me.UrlListsTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.UrlListsListView})
        Me.UrlListsTab.ImageIndex = 1
        Me.UrlListsTab.Location = New System.Drawing.Point(4, 26)
        Me.UrlListsTab.Name = "TabUrlLists"
        Me.UrlListsTab.Size = New System.Drawing.Size(752, 186)
        Me.UrlListsTab.TabIndex = 1
        Me.UrlListsTab.Text = "URL Lists"
        ' 
        ' UrlListsListView
        ' 
        Me.UrlListsListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlListsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UrlListPathColumnHeader, Me.UrlListEncodingColumnHeader})
        Me.UrlListsListView.ContextMenu = Me.UrlsContextMenu
        Me.UrlListsListView.FullRowSelect = True
        Me.UrlListsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.UrlListsListView.HideSelection = False
        Me.UrlListsListView.LabelEdit = True
        Me.UrlListsListView.Location = New System.Drawing.Point(4, 7)
        Me.UrlListsListView.Name = "ListUrlLists"
        Me.UrlListsListView.Size = New System.Drawing.Size(745, 172)
        Me.UrlListsListView.SmallImageList = Me.UrlListImages
        Me.UrlListsListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.UrlListsListView.TabIndex = 1
        Me.UrlListsListView.View = System.Windows.Forms.View.Details
        ' 
        ' UrlListPathColumnHeader
        ' 
        Me.UrlListPathColumnHeader.Text = "Path"
        Me.UrlListPathColumnHeader.Width = 475
        ' 
        ' UrlListEncodingColumnHeader
        ' 
        Me.UrlListEncodingColumnHeader.Text = "Encoding"
        Me.UrlListEncodingColumnHeader.Width = 100
        ' 
        ' UrlListImages
        ' 
        Me.UrlListImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.UrlListImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.UrlListImages.ImageStream = CType(resources.GetObject("UrlListIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.UrlListImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' DirectoriesTab
        ' 
        Me.DirectoriesTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.DirectoriesListView})
        Me.DirectoriesTab.ImageIndex = 0
        Me.DirectoriesTab.Location = New System.Drawing.Point(4, 26)
        Me.DirectoriesTab.Name = "TabDirectories"
        Me.DirectoriesTab.Size = New System.Drawing.Size(752, 186)
        Me.DirectoriesTab.TabIndex = 2
        Me.DirectoriesTab.Text = "Directories"
        ' 
        ' DirectoriesListView
        ' 
        Me.DirectoriesListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DirectoriesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DirectoriesPathColumnHeader, Me.DirectoriesUrlColumnHeader})
        Me.DirectoriesListView.ContextMenu = Me.UrlsContextMenu
        Me.DirectoriesListView.FullRowSelect = True
        Me.DirectoriesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.DirectoriesListView.HideSelection = False
        Me.DirectoriesListView.LabelEdit = True
        Me.DirectoriesListView.Location = New System.Drawing.Point(4, 7)
        Me.DirectoriesListView.Name = "ListDirectories"
        Me.DirectoriesListView.Size = New System.Drawing.Size(745, 172)
        Me.DirectoriesListView.SmallImageList = Me.TabImages
        Me.DirectoriesListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.DirectoriesListView.TabIndex = 2
        Me.DirectoriesListView.View = System.Windows.Forms.View.Details
        ' 
        ' DirectoriesPathColumnHeader
        ' 
        Me.DirectoriesPathColumnHeader.Text = "Path"
        Me.DirectoriesPathColumnHeader.Width = 325
        ' 
        ' DirectoriesUrlColumnHeader
        ' 
        Me.DirectoriesUrlColumnHeader.Text = "URL"
        Me.DirectoriesUrlColumnHeader.Width = 250
        ' 
        ' TabImages
        ' 
        Me.TabImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.TabImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.TabImages.ImageStream = CType(resources.GetObject("TabIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' AccessLogsTab
        ' 
        Me.AccessLogsTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.AccessLogsListView})
        Me.AccessLogsTab.ImageIndex = 11
        Me.AccessLogsTab.Location = New System.Drawing.Point(4, 26)
        Me.AccessLogsTab.Name = "TabAccessLogs"
        Me.AccessLogsTab.Size = New System.Drawing.Size(752, 186)
        Me.AccessLogsTab.TabIndex = 3
        Me.AccessLogsTab.Text = "Access Logs"
        ' 
        ' AccessLogsListView
        ' 
        Me.AccessLogsListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccessLogsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AccessLogPathColumnHeader, Me.AccessLogEncodingColumnHeader})
        Me.AccessLogsListView.ContextMenu = Me.UrlsContextMenu
        Me.AccessLogsListView.FullRowSelect = True
        Me.AccessLogsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.AccessLogsListView.HideSelection = False
        Me.AccessLogsListView.LabelEdit = True
        Me.AccessLogsListView.Location = New System.Drawing.Point(4, 7)
        Me.AccessLogsListView.Name = "ListAccessLogs"
        Me.AccessLogsListView.Size = New System.Drawing.Size(745, 172)
        Me.AccessLogsListView.SmallImageList = Me.AccessLogImages
        Me.AccessLogsListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.AccessLogsListView.TabIndex = 2
        Me.AccessLogsListView.View = System.Windows.Forms.View.Details
        ' 
        ' AccessLogPathColumnHeader
        ' 
        Me.AccessLogPathColumnHeader.Text = "Path"
        Me.AccessLogPathColumnHeader.Width = 475
        ' 
        ' AccessLogEncodingColumnHeader
        ' 
        Me.AccessLogEncodingColumnHeader.Text = "Encoding"
        Me.AccessLogEncodingColumnHeader.Width = 100
        ' 
        ' AccessLogImages
        ' 
        Me.AccessLogImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.AccessLogImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.AccessLogImages.ImageStream = CType(resources.GetObject("AccessLogIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.AccessLogImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' FiltersTab
        ' 
        Me.FiltersTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.FiltersListView})
        Me.FiltersTab.ImageIndex = 2
        Me.FiltersTab.Location = New System.Drawing.Point(4, 26)
        Me.FiltersTab.Name = "TabFilters"
        Me.FiltersTab.Size = New System.Drawing.Size(752, 186)
        Me.FiltersTab.TabIndex = 4
        Me.FiltersTab.Text = "Filters"
        ' 
        ' FiltersListView
        ' 
        Me.FiltersListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FiltersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FilterPatternColumnHeader, Me.FilterTypeColumnHeader, Me.FilterActionColumnHeader})
        Me.FiltersListView.ContextMenu = Me.UrlsContextMenu
        Me.FiltersListView.FullRowSelect = True
        Me.FiltersListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FiltersListView.HideSelection = False
        Me.FiltersListView.LabelEdit = True
        Me.FiltersListView.Location = New System.Drawing.Point(4, 7)
        Me.FiltersListView.Name = "ListFilters"
        Me.FiltersListView.Size = New System.Drawing.Size(745, 172)
        Me.FiltersListView.SmallImageList = Me.FilterImages
        Me.FiltersListView.TabIndex = 2
        Me.FiltersListView.View = System.Windows.Forms.View.Details
        ' 
        ' FilterPatternColumnHeader
        ' 
        Me.FilterPatternColumnHeader.Text = "Pattern"
        Me.FilterPatternColumnHeader.Width = 300
        ' 
        ' FilterTypeColumnHeader
        ' 
        Me.FilterTypeColumnHeader.Text = "Type"
        Me.FilterTypeColumnHeader.Width = 150
        ' 
        ' FilterActionColumnHeader
        ' 
        Me.FilterActionColumnHeader.Text = "Action"
        Me.FilterActionColumnHeader.Width = 150
        ' 
        ' FilterImages
        ' 
        Me.FilterImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.FilterImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.FilterImages.ImageStream = CType(resources.GetObject("FilterIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.FilterImages.TransparentColor = System.Drawing.Color.Transparent
        ' 
        ' SitemapTab
        ' 
        Me.SitemapTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.SitemapTextBox})
        Me.SitemapTab.ImageIndex = 9
        Me.SitemapTab.Location = New System.Drawing.Point(4, 26)
        Me.SitemapTab.Name = "TabSitemap"
        Me.SitemapTab.Size = New System.Drawing.Size(752, 186)
        Me.SitemapTab.TabIndex = 5
        Me.SitemapTab.Text = "Sitemap"
        ' 
        ' SitemapTextBox
        ' 
        Me.SitemapTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SitemapTextBox.Location = New System.Drawing.Point(8, 8)
        Me.SitemapTextBox.Multiline = True
        Me.SitemapTextBox.Name = "TextBoxSitemap"
        Me.SitemapTextBox.ReadOnly = True
        Me.SitemapTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SitemapTextBox.Size = New System.Drawing.Size(740, 172)
        Me.SitemapTextBox.TabIndex = 1
        Me.SitemapTextBox.Text = ""
        Me.SitemapTextBox.WordWrap = False
        ' 
        ' StatusTab
        ' 
        Me.StatusTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusTextBox})
        Me.StatusTab.ImageIndex = 14
        Me.StatusTab.Location = New System.Drawing.Point(4, 26)
        Me.StatusTab.Name = "TabStatus"
        Me.StatusTab.Size = New System.Drawing.Size(752, 186)
        Me.StatusTab.TabIndex = 6
        Me.StatusTab.Text = "Status"
        ' 
        ' StatusTextBox
        ' 
        Me.StatusTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusTextBox.Location = New System.Drawing.Point(6, 7)
        Me.StatusTextBox.Multiline = True
        Me.StatusTextBox.Name = "StatusText"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.StatusTextBox.Size = New System.Drawing.Size(740, 172)
        Me.StatusTextBox.TabIndex = 2
        Me.StatusTextBox.Text = ""
        Me.StatusTextBox.WordWrap = False
        ' 
        ' SiteInfoGroupBox
        ' 
        Me.SiteInfoGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SiteInfoGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.SitemapUrlLabel, Me.SitemapUrlTextBox, Me.StoreIntoButton, Me.StoreIntoLink, Me.StoreIntoTextBox, Me.BaseUrlLink, Me.BaseUrlTextBox})
        Me.SiteInfoGroupBox.Location = New System.Drawing.Point(4, 56)
        Me.SiteInfoGroupBox.Name = "GroupBox1"
        Me.SiteInfoGroupBox.Size = New System.Drawing.Size(760, 92)
        Me.SiteInfoGroupBox.TabIndex = 2
        Me.SiteInfoGroupBox.TabStop = False
        Me.SiteInfoGroupBox.Text = "Site Information"
        ' 
        ' SitemapUrlLabel
        ' 
        Me.SitemapUrlLabel.Location = New System.Drawing.Point(300, 24)
        Me.SitemapUrlLabel.Name = "Label1"
        Me.SitemapUrlLabel.Size = New System.Drawing.Size(76, 20)
        Me.SitemapUrlLabel.TabIndex = 12
        Me.SitemapUrlLabel.Text = "Sitemap URL"
        Me.SitemapUrlLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' SitemapUrlTextBox
        ' 
        Me.SitemapUrlTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SitemapUrlTextBox.Location = New System.Drawing.Point(376, 24)
        Me.SitemapUrlTextBox.Name = "SitemapURL"
        Me.SitemapUrlTextBox.Size = New System.Drawing.Size(368, 20)
        Me.SitemapUrlTextBox.TabIndex = 9
        Me.SitemapUrlTextBox.Text = ""
        ' 
        ' StoreIntoButton
        ' 
        Me.StoreIntoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StoreIntoButton.Location = New System.Drawing.Point(720, 56)
        Me.StoreIntoButton.Name = "ButtonStoreInto"
        Me.StoreIntoButton.Size = New System.Drawing.Size(24, 20)
        Me.StoreIntoButton.TabIndex = 8
        Me.StoreIntoButton.Text = "..."
        ' 
        ' StoreIntoLink
        ' 
        Me.StoreIntoLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.StoreIntoLink.Location = New System.Drawing.Point(12, 56)
        Me.StoreIntoLink.Name = "LinkStoreInfo"
        Me.StoreIntoLink.Size = New System.Drawing.Size(60, 20)
        Me.StoreIntoLink.TabIndex = 7
        Me.StoreIntoLink.TabStop = True
        Me.StoreIntoLink.Text = "Store into"
        Me.StoreIntoLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' StoreIntoTextBox
        ' 
        Me.StoreIntoTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StoreIntoTextBox.Location = New System.Drawing.Point(72, 56)
        Me.StoreIntoTextBox.Name = "StoreInto"
        Me.StoreIntoTextBox.Size = New System.Drawing.Size(648, 20)
        Me.StoreIntoTextBox.TabIndex = 6
        Me.StoreIntoTextBox.Text = ""
        ' 
        ' BaseUrlLink
        ' 
        Me.BaseUrlLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.BaseUrlLink.Location = New System.Drawing.Point(12, 24)
        Me.BaseUrlLink.Name = "LinkBaseUrl"
        Me.BaseUrlLink.Size = New System.Drawing.Size(60, 20)
        Me.BaseUrlLink.TabIndex = 5
        Me.BaseUrlLink.TabStop = True
        Me.BaseUrlLink.Text = "Base URL"
        Me.BaseUrlLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' BaseUrlTextBox
        ' 
        Me.BaseUrlTextBox.Location = New System.Drawing.Point(72, 24)
        Me.BaseUrlTextBox.Name = "BaseUrl"
        Me.BaseUrlTextBox.Size = New System.Drawing.Size(216, 20)
        Me.BaseUrlTextBox.TabIndex = 0
        Me.BaseUrlTextBox.Text = ""
        ' 
        ' OpenUrlBrowserMenuItem
        ' 
        Me.OpenUrlBrowserMenuItem.Index = 5
        Me.OpenUrlBrowserMenuItem.Text = "Open URL in browser ..."
        ' 
        ' CopyUrlMenuItem
        ' 
        Me.CopyUrlMenuItem.Index = 8
        Me.CopyUrlMenuItem.Text = "Copy URL to clipboard"
        ' 
        ' UrlMenuSeparatorBottom
        ' 
        Me.UrlMenuSeparatorBottom.Index = 7
        Me.UrlMenuSeparatorBottom.Text = "-"
        ' 
        ' CheckUrlMenuItem
        ' 
        Me.CheckUrlMenuItem.Index = 2
        Me.CheckUrlMenuItem.Text = "Check ..."
        ' 
        ' MainForm
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 381)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SiteInfoGroupBox, Me.MainTabs, Me.MainToolBar})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu
        Me.Name = "MainForm"
        Me.MainTabs.ResumeLayout(False)
        Me.UrlsTab.ResumeLayout(False)
        Me.UrlListsTab.ResumeLayout(False)
        Me.DirectoriesTab.ResumeLayout(False)
        Me.AccessLogsTab.ResumeLayout(False)
        Me.FiltersTab.ResumeLayout(False)
        Me.SitemapTab.ResumeLayout(False)
        Me.StatusTab.ResumeLayout(False)
        Me.SiteInfoGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
