''' <summary>
''' Asks whether an opened file is merged into the current project or replaces it. Closing the
''' window leaves SelectedOption at None.
''' </summary>
Public Class LoadOptionsForm

    Public Enum LoadOption
        None
        Cancel
        Merge
        Replace
    End Enum

    Public SelectedOption As LoadOption = LoadOption.None

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub LoadOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
    End Sub

    Private Sub MergeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeButton.Click
        SelectedOption = LoadOption.Merge
        Me.Close()
    End Sub

    Private Sub ReplaceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceButton.Click
        SelectedOption = LoadOption.Replace
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        SelectedOption = LoadOption.Cancel
        Me.Close()
    End Sub

End Class
