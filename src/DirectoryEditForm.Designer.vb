Partial Class DirectoryEditForm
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

    ' The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    Friend WithEvents RequiredFieldsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents UrlLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PathLinkLabel As System.Windows.Forms.LinkLabel
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents UrlTextBox As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RequiredFieldsGroup = New System.Windows.Forms.GroupBox
        Me.PathLinkLabel = New System.Windows.Forms.LinkLabel
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.UrlLinkLabel = New System.Windows.Forms.LinkLabel
        Me.UrlTextBox = New System.Windows.Forms.TextBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.RequiredFieldsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'RequiredFieldsGroup
        '
        Me.RequiredFieldsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.BrowseButton, Me.PathLinkLabel, Me.PathTextBox, Me.UrlLinkLabel, Me.UrlTextBox})
        Me.RequiredFieldsGroup.Location = New System.Drawing.Point(8, 8)
        Me.RequiredFieldsGroup.Name = "GroupBox1"
        Me.RequiredFieldsGroup.Size = New System.Drawing.Size(500, 84)
        Me.RequiredFieldsGroup.TabIndex = 0
        Me.RequiredFieldsGroup.TabStop = False
        Me.RequiredFieldsGroup.Text = "Required Fields"
        '
        'PathLinkLabel
        '
        Me.PathLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PathLinkLabel.Location = New System.Drawing.Point(12, 24)
        Me.PathLinkLabel.Name = "LinkPath"
        Me.PathLinkLabel.Size = New System.Drawing.Size(44, 20)
        Me.PathLinkLabel.TabIndex = 0
        Me.PathLinkLabel.TabStop = True
        Me.PathLinkLabel.Text = "Path"
        Me.PathLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(60, 24)
        Me.PathTextBox.Name = "Path"
        Me.PathTextBox.Size = New System.Drawing.Size(400, 20)
        Me.PathTextBox.TabIndex = 1
        Me.PathTextBox.Text = ""
        '
        'UrlLinkLabel
        '
        Me.UrlLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.UrlLinkLabel.Location = New System.Drawing.Point(12, 52)
        Me.UrlLinkLabel.Name = "LinkURL"
        Me.UrlLinkLabel.Size = New System.Drawing.Size(44, 20)
        Me.UrlLinkLabel.TabIndex = 2
        Me.UrlLinkLabel.TabStop = True
        Me.UrlLinkLabel.Text = "URL"
        Me.UrlLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UrlTextBox
        '
        Me.UrlTextBox.Location = New System.Drawing.Point(60, 52)
        Me.UrlTextBox.Name = "URL"
        Me.UrlTextBox.Size = New System.Drawing.Size(428, 20)
        Me.UrlTextBox.TabIndex = 3
        Me.UrlTextBox.Text = ""
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(432, 106)
        Me.CancelButton.Name = "Cancel"
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "&Cancel"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(8, 102)
        Me.OkButton.Name = "OK"
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "&OK"
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Location = New System.Drawing.Point(464, 24)
        Me.BrowseButton.Name = "ButtonFileDialog"
        Me.BrowseButton.Size = New System.Drawing.Size(24, 20)
        Me.BrowseButton.TabIndex = 4
        Me.BrowseButton.Text = "..."
        '
        'DirectoryEditForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(514, 135)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CancelButton, Me.OkButton, Me.RequiredFieldsGroup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DirectoryForm"
        Me.Text = "Edit Directory"
        Me.RequiredFieldsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
