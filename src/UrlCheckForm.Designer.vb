Partial Class UrlCheckForm
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ResultsListView As System.Windows.Forms.ListView
    Friend WithEvents UrlColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ResultColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CloseButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ResultsListView = New System.Windows.Forms.ListView
        Me.UrlColumn = New System.Windows.Forms.ColumnHeader
        Me.ResultColumn = New System.Windows.Forms.ColumnHeader
        Me.CloseButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ResultsListView
        '
        Me.ResultsListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UrlColumn, Me.ResultColumn})
        Me.ResultsListView.FullRowSelect = True
        Me.ResultsListView.Location = New System.Drawing.Point(8, 8)
        Me.ResultsListView.Name = "ResultsListView"
        Me.ResultsListView.Size = New System.Drawing.Size(560, 260)
        Me.ResultsListView.TabIndex = 0
        Me.ResultsListView.View = System.Windows.Forms.View.Details
        '
        'UrlColumn
        '
        Me.UrlColumn.Text = "URL"
        Me.UrlColumn.Width = 300
        '
        'ResultColumn
        '
        Me.ResultColumn.Text = "Result"
        Me.ResultColumn.Width = 250
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(493, 276)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "&Close"
        '
        'UrlCheckForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(576, 308)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ResultsListView, Me.CloseButton})
        Me.Name = "UrlCheckForm"
        Me.Text = "Check URLs"
        Me.ResumeLayout(False)

    End Sub

End Class
