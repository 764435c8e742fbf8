''' <summary>
''' Shows the program's version; OK closes it.
''' </summary>
Public Class AboutForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label is built on each load from Constants.Version, so it needs no editing when the
        ' version changes.
        VersionLabel.Text = "XML sitemap generator, version " + Constants.Version
        Me.CenterToParent()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

End Class
