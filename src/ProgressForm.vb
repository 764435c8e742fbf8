''' <summary>
''' Shown by SitemapGenerator.GenerateSitemap while it collects the URLs; the generator moves
''' the bar and writes the count.
''' </summary>
Public Class ProgressForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

End Class
