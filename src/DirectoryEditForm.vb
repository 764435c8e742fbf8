''' <summary>
''' Dialog for editing one directory entry held in a ListViewItem, with the path in subitem 0 and
''' the URL in subitem 1. Load copies both into the text boxes, and OK writes them back in place
''' once both are non-blank. Cancel and closing the window leave the item untouched. Browse fills
''' the path box with the folder part of a chosen file name.
''' </summary>
Public Class DirectoryEditForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, with at least two subitems, because Load reads them
    ''' and OK overwrites them.
    ''' </summary>
    Public _editedItem As ListViewItem
    ''' <summary>
    ''' Becomes True only on a validated OK, so the caller can tell a confirmed edit from a cancel.
    ''' </summary>
    Public _confirmed As Boolean = False

    Private Sub UrlLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UrlLinkLabel.LinkClicked
        Process.Start("https://www.google.com/webmasters/sitemaps/docs/en/sitemap-generator.html#config")
    End Sub

    Private Sub PathLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PathLinkLabel.LinkClicked
        Process.Start("https://www.google.com/webmasters/sitemaps/docs/en/sitemap-generator.html#config")
    End Sub

    Private Sub DirectoryEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PathTextBox.Text = _editedItem.SubItems(0).Text
        UrlTextBox.Text = _editedItem.SubItems(1).Text
        ' An empty path marks a new entry, so the caption changes to the add wording.
        If PathTextBox.Text = "" Then
            Me.Text = "Add Directory ..."
        End If
        Me.CenterToParent()
    End Sub


    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Trimming applies only to this check; the untrimmed text is what gets stored. The URL is
        ' checked first, so when both are blank only the URL message appears.
        If UrlTextBox.Text.Trim = "" Then
            MsgBox("Please enter an URL", MsgBoxStyle.Exclamation, "Information")
        ElseIf PathTextBox.Text.Trim = "" Then
            MsgBox("Please enter a path", MsgBoxStyle.Exclamation, "Information")
        Else
            _editedItem.SubItems(0).Text = PathTextBox.Text
            _editedItem.SubItems(1).Text = UrlTextBox.Text
            _confirmed = True
            Me.Close()
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "All files (*.*)|*.*"
        ' With these checks off, a folder or a file that doesn't exist yet can still be picked.
        dlg.CheckFileExists = False
        dlg.CheckPathExists = False
        dlg.ValidateNames = False
        dlg.FileName = PathTextBox.Text
        dlg.Title = "Choose a directory"
        If dlg.ShowDialog() = DialogResult.OK Then
            ' Keeps the text before the last directory separator, e.g. "C:\site\index.html" gives
            ' "C:\site"; a name without one leaves the path as it was.
            Dim i As Integer = dlg.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar)
            If i >= 0 Then PathTextBox.Text = dlg.FileName.Substring(0, i)
        End If
    End Sub

End Class
