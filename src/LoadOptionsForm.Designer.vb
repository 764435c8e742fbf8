Partial Class LoadOptionsForm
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

    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents MergeButton As System.Windows.Forms.Button
    Friend WithEvents ReplaceButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.MergeButton = New System.Windows.Forms.Button
        Me.ReplaceButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(8, 12)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(280, 40)
        Me.InfoLabel.Text = "The project already holds entries. Merge the opened file into them, or replace them with it?"
        '
        'MergeButton
        '
        Me.MergeButton.Location = New System.Drawing.Point(8, 60)
        Me.MergeButton.Name = "MergeButton"
        Me.MergeButton.TabIndex = 0
        Me.MergeButton.Text = "&Merge"
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Location = New System.Drawing.Point(110, 60)
        Me.ReplaceButton.Name = "ReplaceButton"
        Me.ReplaceButton.TabIndex = 1
        Me.ReplaceButton.Text = "&Replace"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(212, 60)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "&Cancel"
        '
        'LoadOptionsForm
        '
        Me.AcceptButton = Me.MergeButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(296, 92)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.InfoLabel, Me.MergeButton, Me.ReplaceButton, Me.CancelButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoadOptionsForm"
        Me.Text = "Open project"
        Me.ResumeLayout(False)

    End Sub

End Class
