Partial Class SitemapTypeDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ChoiceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents SitemapRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ConfigRadio As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.ChoiceGroup = New System.Windows.Forms.GroupBox
        Me.SitemapRadio = New System.Windows.Forms.RadioButton
        Me.ConfigRadio = New System.Windows.Forms.RadioButton
        Me.ChoiceGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.InfoLabel.Location = New System.Drawing.Point(8, 12)
        Me.InfoLabel.Name = "Label1"
        Me.InfoLabel.Size = New System.Drawing.Size(280, 28)
        Me.InfoLabel.TabIndex = 7
        Me.InfoLabel.Text = "Your sitemap data can be saved as XML configuration file or as XML Google sitemap" & _
        " file."
        '
        'ButtonCancel
        '
        Me.CancelBtn.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(212, 148)
        Me.CancelBtn.Name = "ButtonCancel"
        Me.CancelBtn.TabIndex = 6
        Me.CancelBtn.Text = "&Cancel"
        '
        'ButtonOK
        '
        Me.OkButton.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.OkButton.Location = New System.Drawing.Point(8, 148)
        Me.OkButton.Name = "ButtonOK"
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "&OK"
        '
        'GroupBox1
        '
        Me.ChoiceGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.SitemapRadio, Me.ConfigRadio})
        Me.ChoiceGroup.Location = New System.Drawing.Point(8, 48)
        Me.ChoiceGroup.Name = "GroupBox1"
        Me.ChoiceGroup.Size = New System.Drawing.Size(280, 88)
        Me.ChoiceGroup.TabIndex = 4
        Me.ChoiceGroup.TabStop = False
        Me.ChoiceGroup.Text = "Please choose"
        '
        'RadioSitemap
        '
        Me.SitemapRadio.Location = New System.Drawing.Point(16, 52)
        Me.SitemapRadio.Name = "RadioSitemap"
        Me.SitemapRadio.Size = New System.Drawing.Size(252, 24)
        Me.SitemapRadio.TabIndex = 1
        Me.SitemapRadio.Text = "Save as XML sitemap file"
        '
        'RadioConfig
        '
        Me.ConfigRadio.Checked = True
        Me.ConfigRadio.Location = New System.Drawing.Point(16, 28)
        Me.ConfigRadio.Name = "RadioConfig"
        Me.ConfigRadio.Size = New System.Drawing.Size(252, 24)
        Me.ConfigRadio.TabIndex = 0
        Me.ConfigRadio.TabStop = True
        Me.ConfigRadio.Text = "Save as XML configuration file"
        '
        'TypeForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(296, 177)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.InfoLabel, Me.CancelBtn, Me.OkButton, Me.ChoiceGroup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TypeForm"
        Me.Text = "Question"
        Me.ChoiceGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
