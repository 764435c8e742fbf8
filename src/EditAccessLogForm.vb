' Edits a list item's access log path and encoding in a dialog, writing them back into the
' caller's ListViewItem only when OK is pressed with a non-empty path.
Imports System.IO

Partial Public Class EditAccessLogForm

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must be set before the form loads; subitem 0 holds the path and subitem 1 the encoding, and
    ''' both are overwritten in place on OK.
    ''' </summary>
    Public CurrentItem As ListViewItem
    ''' <summary>
    ''' Stays False on Cancel or window close, so the caller can read it after closing to tell
    ''' whether the item changed.
    ''' </summary>
    Public Accepted As Boolean = False

    Private Sub EditAccessLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PathBox.Text = CurrentItem.SubItems.Item(0).Text
        Me.EncodingBox.Text = CurrentItem.SubItems.Item(1).Text
        ' An empty path marks a new entry, so the title reads as adding rather than editing.
        If Me.PathBox.Text = "" Then Me.Text = "Add Access Log ..."

        Me.CenterToParent()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Keeps the dialog open and leaves the item untouched.
        If Me.PathBox.Text = "" Then
            MsgBox("Please enter a path!", MsgBoxStyle.Exclamation, "Information")
            Exit Sub
        End If
        CurrentItem.SubItems.Item(0).Text = Me.PathBox.Text
        CurrentItem.SubItems.Item(1).Text = Me.EncodingBox.Text

        Accepted = True

        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim fd As New OpenFileDialog

        fd.Filter = "Access log files (*.log)|*.log|All files (*.*)|*.*"
        fd.CheckFileExists = True
        ' Seeds the dialog with the current path; cancelling the dialog keeps that path.
        fd.FileName = Me.PathBox.Text

        fd.Title = "Choose an access log file"

        If fd.ShowDialog = DialogResult.OK Then Me.PathBox.Text = fd.FileName
    End Sub
End Class
