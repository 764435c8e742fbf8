Partial Class AssistantForm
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

    Friend WithEvents NewProjectButton As System.Windows.Forms.Button
    Friend WithEvents RecentFilesLabel As System.Windows.Forms.Label
    Friend WithEvents RecentFilesBox As System.Windows.Forms.ListBox
    Friend WithEvents OpenProjectButton As System.Windows.Forms.Button
    Friend WithEvents StartupCheckBox As System.Windows.Forms.CheckBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NewProjectButton = New System.Windows.Forms.Button
        Me.RecentFilesLabel = New System.Windows.Forms.Label
        Me.RecentFilesBox = New System.Windows.Forms.ListBox
        Me.OpenProjectButton = New System.Windows.Forms.Button
        Me.StartupCheckBox = New System.Windows.Forms.CheckBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'NewProjectButton
        '
        Me.NewProjectButton.Location = New System.Drawing.Point(8, 12)
        Me.NewProjectButton.Name = "NewProjectButton"
        Me.NewProjectButton.Size = New System.Drawing.Size(200, 23)
        Me.NewProjectButton.TabIndex = 0
        Me.NewProjectButton.Text = "Start a &new project"
        '
        'RecentFilesLabel
        '
        Me.RecentFilesLabel.Location = New System.Drawing.Point(8, 48)
        Me.RecentFilesLabel.Name = "RecentFilesLabel"
        Me.RecentFilesLabel.Size = New System.Drawing.Size(400, 20)
        Me.RecentFilesLabel.Text = "Recent files"
        '
        'RecentFilesBox
        '
        Me.RecentFilesBox.Location = New System.Drawing.Point(8, 68)
        Me.RecentFilesBox.Name = "RecentFilesBox"
        Me.RecentFilesBox.Size = New System.Drawing.Size(400, 82)
        Me.RecentFilesBox.TabIndex = 1
        '
        'OpenProjectButton
        '
        Me.OpenProjectButton.Location = New System.Drawing.Point(8, 156)
        Me.OpenProjectButton.Name = "OpenProjectButton"
        Me.OpenProjectButton.Size = New System.Drawing.Size(200, 23)
        Me.OpenProjectButton.TabIndex = 2
        Me.OpenProjectButton.Text = "&Open the chosen project"
        '
        'StartupCheckBox
        '
        Me.StartupCheckBox.Location = New System.Drawing.Point(8, 192)
        Me.StartupCheckBox.Name = "StartupCheckBox"
        Me.StartupCheckBox.Size = New System.Drawing.Size(300, 20)
        Me.StartupCheckBox.TabIndex = 3
        Me.StartupCheckBox.Text = "Show this assistant at startup"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(333, 190)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "&Cancel"
        '
        'AssistantForm
        '
        Me.AcceptButton = Me.NewProjectButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(416, 222)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.NewProjectButton, Me.RecentFilesLabel, Me.RecentFilesBox, Me.OpenProjectButton, Me.StartupCheckBox, Me.CancelButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AssistantForm"
        Me.Text = "Sitemap assistant"
        Me.ResumeLayout(False)

    End Sub

End Class
