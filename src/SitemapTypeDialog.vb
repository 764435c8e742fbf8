''' <summary>
''' Asks which of two kinds of output to create and exposes the answer in the public Choice field,
''' which callers read once the form closes. Choice stays None unless the OK handler sets it, and
''' the form centers itself on its parent when it loads.
''' </summary>
Public Class SitemapTypeDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Enum SitemapChoice
        None
        Sitemap
        Config
    End Enum

    Public Choice As SitemapTypeDialog.SitemapChoice = SitemapTypeDialog.SitemapChoice.None

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If (Me.ConfigRadio.Checked) Then
            Choice = SitemapTypeDialog.SitemapChoice.Config
        ElseIf (Me.SitemapRadio.CheckAlign <> 0) Then
            Choice = SitemapTypeDialog.SitemapChoice.Sitemap
        End If

        Me.Close()
    End Sub


    Private Sub SitemapTypeDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
    End Sub


End Class
