Partial Public Class EditAccessLogForm
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN: This method is required by Windows Form Designer
        'Do not modify it using the code editor.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents OptionalGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PathLink As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.RequiredGroup = New System.Windows.Forms.GroupBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.PathLink = New System.Windows.Forms.LinkLabel
        Me.PathBox = New System.Windows.Forms.TextBox
        Me.OptionalGroup = New System.Windows.Forms.GroupBox
        Me.EncodingLink = New System.Windows.Forms.LinkLabel
        Me.EncodingBox = New System.Windows.Forms.TextBox
        Me.RequiredGroup.SuspendLayout()
        Me.OptionalGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(432, 136)
        Me.CancelButton.Name = "Cancel"
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "&Cancel"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(8, 136)
        Me.OkButton.Name = "OK"
        Me.OkButton.TabIndex = 6
        Me.OkButton.Text = "&OK"
        '
        'RequiredGroup
        '
        Me.RequiredGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.BrowseButton, Me.PathLink, Me.PathBox})
        Me.RequiredGroup.Location = New System.Drawing.Point(8, 8)
        Me.RequiredGroup.Name = "GroupBox1"
        Me.RequiredGroup.Size = New System.Drawing.Size(500, 56)
        Me.RequiredGroup.TabIndex = 8
        Me.RequiredGroup.TabStop = False
        Me.RequiredGroup.Text = "Required Field"
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Location = New System.Drawing.Point(464, 24)
        Me.BrowseButton.Name = "ButtonFileDialog"
        Me.BrowseButton.Size = New System.Drawing.Size(24, 20)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.Text = "..."
        '
        'PathLink
        '
        Me.PathLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PathLink.Location = New System.Drawing.Point(12, 24)
        Me.PathLink.Name = "LinkPath"
        Me.PathLink.Size = New System.Drawing.Size(60, 20)
        Me.PathLink.TabIndex = 0
        Me.PathLink.TabStop = True
        Me.PathLink.Text = "Path"
        Me.PathLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PathBox
        '
        Me.PathBox.Location = New System.Drawing.Point(76, 24)
        Me.PathBox.Name = "Path"
        Me.PathBox.Size = New System.Drawing.Size(384, 20)
        Me.PathBox.TabIndex = 1
        Me.PathBox.Text = ""
        '
        'OptionalGroup
        '
        Me.OptionalGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.EncodingLink, Me.EncodingBox})
        Me.OptionalGroup.Location = New System.Drawing.Point(8, 72)
        Me.OptionalGroup.Name = "GroupBox2"
        Me.OptionalGroup.Size = New System.Drawing.Size(500, 56)
        Me.OptionalGroup.TabIndex = 9
        Me.OptionalGroup.TabStop = False
        Me.OptionalGroup.Text = "Optional Attribute"
        '
        'EncodingLink
        '
        Me.EncodingLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.EncodingLink.Location = New System.Drawing.Point(12, 24)
        Me.EncodingLink.Name = "LinkEncoding"
        Me.EncodingLink.Size = New System.Drawing.Size(60, 20)
        Me.EncodingLink.TabIndex = 0
        Me.EncodingLink.TabStop = True
        Me.EncodingLink.Text = "Encoding"
        Me.EncodingLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EncodingBox
        '
        Me.EncodingBox.Location = New System.Drawing.Point(76, 24)
        Me.EncodingBox.Name = "Encoding"
        Me.EncodingBox.Size = New System.Drawing.Size(412, 20)
        Me.EncodingBox.TabIndex = 1
        Me.EncodingBox.Text = ""
        '
        'EditAccessLogForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(514, 167)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptionalGroup, Me.RequiredGroup, Me.CancelButton, Me.OkButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccessLogForm"
        Me.Text = "Edit Access Log"
        Me.RequiredGroup.ResumeLayout(False)
        Me.OptionalGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents RequiredGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents EncodingLink As System.Windows.Forms.LinkLabel
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PathBox As System.Windows.Forms.TextBox
    Friend WithEvents EncodingBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
End Class
