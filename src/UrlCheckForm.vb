''' <summary>
''' Requests each URL of UrlList over HTTP and lists whether it answered, with its status or
''' the error.
''' </summary>
Public Class UrlCheckForm

    Public UrlList As ListView

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub UrlCheckForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()
    End Sub

    Private Sub UrlCheckForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        CheckAll()
    End Sub

    Private Sub CheckAll()
        Dim lvi As ListViewItem
        Dim row As ListViewItem
        ResultsListView.Items.Clear()
        For Each lvi In UrlList.Items
            row = ResultsListView.Items.Add(lvi.SubItems(0).Text)
            row.SubItems.Add(CheckUrl(lvi.SubItems(0).Text))
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' "OK" with the status for an answer below 400, "Failed" with the status or the error
    ''' otherwise.
    ''' </summary>
    Private Function CheckUrl(ByVal url As String) As String
        Dim code As Integer
        Try
            Dim status As String = CrawlState.RequestStatus(url, code)
            If code < 400 Then Return "OK: " + status
            Return "Failed: " + status
        Catch ex As Exception
            Return "Failed: " + ex.Message
        End Try
    End Function

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
