''' <summary>
''' Dialog for one URL row; the caller sets Item (URL, last modified, change frequency,
''' priority) and DateTimeFormat before showing it and reads Accepted after it closes.
''' </summary>
Public Class UrlEditForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Public Item As ListViewItem
    Public DateTimeFormat As SitemapFormat = SitemapFormat.Seconds
    Public Accepted As Boolean = False

    Private Sub UrlEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty URL marks a new entry. Values the lists do not hold select the empty entry.
        UrlBox.Text = Item.SubItems(0).Text
        LastModBox.Text = Item.SubItems(1).Text
        ChangeFreqBox.SelectedIndex = Math.Max(0, ChangeFreqBox.Items.IndexOf(Item.SubItems(2).Text))
        PriorityBox.SelectedIndex = Math.Max(0, PriorityBox.Items.IndexOf(Item.SubItems(3).Text))
        If UrlBox.Text = "" Then Me.Text = "Add URL ..."
        Me.CenterToParent()
    End Sub

    Private Sub NowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NowButton.Click
        LastModBox.Text = DateUtils.FormatDate(DateTime.Now, DateTimeFormat)
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If UrlBox.Text.Trim = "" Then
            MsgBox("Please enter an URL", MsgBoxStyle.Exclamation, "Information")
            Exit Sub
        End If
        Item.SubItems(0).Text = UrlBox.Text
        Item.SubItems(1).Text = LastModBox.Text
        Item.SubItems(2).Text = ChangeFreqBox.Text
        Item.SubItems(3).Text = PriorityBox.Text
        Accepted = True
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

End Class
