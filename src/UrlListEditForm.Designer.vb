Partial Class UrlListEditForm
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

    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents EncodingLabel As System.Windows.Forms.Label
    Friend WithEvents EncodingBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PathLabel = New System.Windows.Forms.Label
        Me.PathBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.EncodingLabel = New System.Windows.Forms.Label
        Me.EncodingBox = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PathLabel
        '
        Me.PathLabel.Location = New System.Drawing.Point(8, 12)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(64, 20)
        Me.PathLabel.Text = "Path"
        '
        'PathBox
        '
        Me.PathBox.Location = New System.Drawing.Point(76, 12)
        Me.PathBox.Name = "PathBox"
        Me.PathBox.Size = New System.Drawing.Size(400, 20)
        Me.PathBox.TabIndex = 0
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(480, 12)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(24, 20)
        Me.BrowseButton.TabIndex = 1
        Me.BrowseButton.Text = "..."
        '
        'EncodingLabel
        '
        Me.EncodingLabel.Location = New System.Drawing.Point(8, 40)
        Me.EncodingLabel.Name = "EncodingLabel"
        Me.EncodingLabel.Size = New System.Drawing.Size(64, 20)
        Me.EncodingLabel.Text = "Encoding"
        '
        'EncodingBox
        '
        Me.EncodingBox.Location = New System.Drawing.Point(76, 40)
        Me.EncodingBox.Name = "EncodingBox"
        Me.EncodingBox.Size = New System.Drawing.Size(428, 20)
        Me.EncodingBox.TabIndex = 2
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(8, 72)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.TabIndex = 3
        Me.OkButton.Text = "&OK"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(428, 72)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "&Cancel"
        '
        'UrlListEditForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(514, 104)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PathLabel, Me.PathBox, Me.BrowseButton, Me.EncodingLabel, Me.EncodingBox, Me.OkButton, Me.CancelButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UrlListEditForm"
        Me.Text = "Edit URL List"
        Me.ResumeLayout(False)

    End Sub

End Class
