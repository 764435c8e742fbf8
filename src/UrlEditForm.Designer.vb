Partial Class UrlEditForm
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

    Friend WithEvents UrlLabel As System.Windows.Forms.Label
    Friend WithEvents UrlBox As System.Windows.Forms.TextBox
    Friend WithEvents LastModLabel As System.Windows.Forms.Label
    Friend WithEvents LastModBox As System.Windows.Forms.TextBox
    Friend WithEvents NowButton As System.Windows.Forms.Button
    Friend WithEvents ChangeFreqLabel As System.Windows.Forms.Label
    Friend WithEvents ChangeFreqBox As System.Windows.Forms.ComboBox
    Friend WithEvents PriorityLabel As System.Windows.Forms.Label
    Friend WithEvents PriorityBox As System.Windows.Forms.ComboBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UrlLabel = New System.Windows.Forms.Label
        Me.UrlBox = New System.Windows.Forms.TextBox
        Me.LastModLabel = New System.Windows.Forms.Label
        Me.LastModBox = New System.Windows.Forms.TextBox
        Me.NowButton = New System.Windows.Forms.Button
        Me.ChangeFreqLabel = New System.Windows.Forms.Label
        Me.ChangeFreqBox = New System.Windows.Forms.ComboBox
        Me.PriorityLabel = New System.Windows.Forms.Label
        Me.PriorityBox = New System.Windows.Forms.ComboBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'UrlLabel
        '
        Me.UrlLabel.Location = New System.Drawing.Point(8, 12)
        Me.UrlLabel.Name = "UrlLabel"
        Me.UrlLabel.Size = New System.Drawing.Size(100, 20)
        Me.UrlLabel.Text = "URL"
        '
        'UrlBox
        '
        Me.UrlBox.Location = New System.Drawing.Point(112, 12)
        Me.UrlBox.Name = "UrlBox"
        Me.UrlBox.Size = New System.Drawing.Size(392, 20)
        Me.UrlBox.TabIndex = 0
        '
        'LastModLabel
        '
        Me.LastModLabel.Location = New System.Drawing.Point(8, 40)
        Me.LastModLabel.Name = "LastModLabel"
        Me.LastModLabel.Size = New System.Drawing.Size(100, 20)
        Me.LastModLabel.Text = "Last modified"
        '
        'LastModBox
        '
        Me.LastModBox.Location = New System.Drawing.Point(112, 40)
        Me.LastModBox.Name = "LastModBox"
        Me.LastModBox.Size = New System.Drawing.Size(320, 20)
        Me.LastModBox.TabIndex = 1
        '
        'NowButton
        '
        Me.NowButton.Location = New System.Drawing.Point(436, 38)
        Me.NowButton.Name = "NowButton"
        Me.NowButton.Size = New System.Drawing.Size(68, 23)
        Me.NowButton.TabIndex = 2
        Me.NowButton.Text = "Now"
        '
        'ChangeFreqLabel
        '
        Me.ChangeFreqLabel.Location = New System.Drawing.Point(8, 68)
        Me.ChangeFreqLabel.Name = "ChangeFreqLabel"
        Me.ChangeFreqLabel.Size = New System.Drawing.Size(100, 20)
        Me.ChangeFreqLabel.Text = "Change frequency"
        '
        'ChangeFreqBox
        '
        Me.ChangeFreqBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChangeFreqBox.Items.AddRange(New Object() {"", "always", "hourly", "daily", "weekly", "monthly", "yearly", "never"})
        Me.ChangeFreqBox.Location = New System.Drawing.Point(112, 68)
        Me.ChangeFreqBox.Name = "ChangeFreqBox"
        Me.ChangeFreqBox.Size = New System.Drawing.Size(120, 21)
        Me.ChangeFreqBox.TabIndex = 3
        '
        'PriorityLabel
        '
        Me.PriorityLabel.Location = New System.Drawing.Point(8, 96)
        Me.PriorityLabel.Name = "PriorityLabel"
        Me.PriorityLabel.Size = New System.Drawing.Size(100, 20)
        Me.PriorityLabel.Text = "Priority"
        '
        'PriorityBox
        '
        Me.PriorityBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriorityBox.Items.AddRange(New Object() {"", "0.0", "0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0"})
        Me.PriorityBox.Location = New System.Drawing.Point(112, 96)
        Me.PriorityBox.Name = "PriorityBox"
        Me.PriorityBox.Size = New System.Drawing.Size(120, 21)
        Me.PriorityBox.TabIndex = 4
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(8, 132)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "&OK"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(428, 132)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.TabIndex = 6
        Me.CancelButton.Text = "&Cancel"
        '
        'UrlEditForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(514, 164)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UrlLabel, Me.UrlBox, Me.LastModLabel, Me.LastModBox, Me.NowButton, Me.ChangeFreqLabel, Me.ChangeFreqBox, Me.PriorityLabel, Me.PriorityBox, Me.OkButton, Me.CancelButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UrlEditForm"
        Me.Text = "Edit URL"
        Me.ResumeLayout(False)

    End Sub

End Class
