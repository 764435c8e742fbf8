''' <summary>
''' Dialog for one URL list file; the caller sets Item (path, encoding) before showing it and
''' reads Accepted after it closes.
''' </summary>
Public Class UrlListEditForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Public Item As ListViewItem
    Public Accepted As Boolean = False

    Private Sub UrlListEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty path marks a new entry.
        PathBox.Text = Item.SubItems(0).Text
        ' The encoding is copied as plain text and is not checked here.
        EncodingBox.Text = Item.SubItems(1).Text
        If PathBox.Text = "" Then Me.Text = "Add URL List ..."
        Me.CenterToParent()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Only an empty path is refused; Item stays unchanged and Accepted stays False.
        If PathBox.Text = "" Then
            MsgBox("Please enter a path!", MsgBoxStyle.Exclamation, "Information")
            Exit Sub
        End If
        ' Item is written in place, so the caller's row changes directly, while Cancel leaves it
        ' untouched.
        Item.SubItems(0).Text = PathBox.Text
        Item.SubItems(1).Text = EncodingBox.Text
        Accepted = True
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim fd As New OpenFileDialog
        fd.Filter = "URL list files (*.txt)|*.txt|All files (*.*)|*.*"
        ' The dialog itself refuses names of missing files, but a path typed into PathBox is not
        ' checked.
        fd.CheckFileExists = True
        ' The dialog starts from the current path, and a cancelled dialog leaves PathBox as it
        ' was.
        fd.FileName = PathBox.Text
        fd.Title = "Choose a URL list file"
        If fd.ShowDialog = DialogResult.OK Then PathBox.Text = fd.FileName
    End Sub

End Class
