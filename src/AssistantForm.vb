''' <summary>
''' Offers a new project or one of the recent files kept by MainForm.UpdateRecentFiles. The
''' caller reads Result and, for OpenProject, FileName after it closes.
''' </summary>
Public Class AssistantForm

    Public Enum AssistantResult
        NewProject
        OpenProject
        Cancel
    End Enum

    Public Result As AssistantResult = AssistantResult.Cancel
    Public FileName As String = ""

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub AssistantForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim recent As String
        ' Reads the five slots RecentFile0 to RecentFile4 in order and skips empty or unset ones,
        ' so the list has no gaps and may be empty.
        For i = 0 To 4
            recent = AppSettings.GetRegistry("RecentFile" + i.ToString(), "")
            If recent <> "" Then RecentFilesBox.Items.Add(recent)
        Next
        ' Preselecting the first entry lets Open work at once; with no recent files nothing is
        ' selected, and OpenProjectButton_Click refuses.
        If RecentFilesBox.Items.Count > 0 Then RecentFilesBox.SelectedIndex = 0
        ' Any stored value other than "0" counts as on, and an unset value defaults to on.
        StartupCheckBox.Checked = AppSettings.GetRegistry("StartAssistantOnStartup", "1") <> "0"
        Me.CenterToParent()
    End Sub

    ''' <summary>
    ''' The setting is written as soon as the box changes, so the choice is kept even if the dialog
    ''' is then cancelled.
    ''' </summary>
    Private Sub StartupCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartupCheckBox.CheckedChanged
        If StartupCheckBox.Checked Then
            AppSettings.SetRegistry("StartAssistantOnStartup", "1")
        Else
            AppSettings.SetRegistry("StartAssistantOnStartup", "0")
        End If
    End Sub

    Private Sub NewProjectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewProjectButton.Click
        Result = AssistantResult.NewProject
        Me.Close()
    End Sub

    Private Sub OpenProjectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenProjectButton.Click
        ' Without a selection, Result stays Cancel and the dialog stays open.
        If RecentFilesBox.SelectedItem Is Nothing Then
            MsgBox("Please choose a recent file", MsgBoxStyle.Exclamation, "Information")
            Exit Sub
        End If
        FileName = RecentFilesBox.SelectedItem.ToString()
        Result = AssistantResult.OpenProject
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

End Class
