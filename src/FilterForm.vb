''' <summary>
''' Edits one filter's pattern, type and action: callers set the public fields before showing the
''' form, Load copies them into the boxes, and OK copies the boxes back and sets _accepted. Cancel
''' or closing the window leaves _accepted False and the fields unchanged.
''' </summary>
Public Class FilterForm
    Inherits System.Windows.Forms.Form

    Public _accepted As Boolean = False

    ' Useful variables
    Public _pattern As String = ""
    Public _typeValue As String = "wildcard"
    Public _actionValue As String = "drop"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FilterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PatternBox.Text = _pattern
        ActionBox.Text = _actionValue
        TypeBox.Text = _typeValue

        ' An empty starting pattern means a new filter, so the title changes.
        If PatternBox.Text = "" Then
            Me.Text = "Add Filter ..."
        End If

        Me.CenterToParent()
    End Sub

    Private Sub CancelCommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCommandButton.Click
        Me.Close()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If PatternBox.Text = "" Then
            MsgBox("Please enter a pattern")
            ' Leaves the form open so the user can enter a pattern.
            Exit Sub
        End If

        _pattern = PatternBox.Text
        _actionValue = ActionBox.Text
        _typeValue = TypeBox.Text
        _accepted = True
        Me.Close()
    End Sub

End Class
