Partial Class FilterForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ActionBox As System.Windows.Forms.ComboBox
    Friend WithEvents RequiredGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PatternBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents PatternLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CancelCommandButton As System.Windows.Forms.Button
    Friend WithEvents TypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ActionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TypeLink As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.RequiredGroup = New System.Windows.Forms.GroupBox()
        Me.ActionBox = New System.Windows.Forms.ComboBox()
        Me.ActionLink = New System.Windows.Forms.LinkLabel()
        Me.TypeLink = New System.Windows.Forms.LinkLabel()
        Me.TypeBox = New System.Windows.Forms.ComboBox()
        Me.PatternLink = New System.Windows.Forms.LinkLabel()
        Me.PatternBox = New System.Windows.Forms.TextBox()
        Me.CancelCommandButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.RequiredGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'RequiredGroup
        '
        Me.RequiredGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RequiredGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.ActionBox, Me.ActionLink, Me.TypeLink, Me.TypeBox, Me.PatternLink, Me.PatternBox})
        Me.RequiredGroup.Location = New System.Drawing.Point(8, 8)
        Me.RequiredGroup.Name = "GroupBox1"
        Me.RequiredGroup.Size = New System.Drawing.Size(336, 116)
        Me.RequiredGroup.TabIndex = 6
        Me.RequiredGroup.TabStop = False
        Me.RequiredGroup.Text = "Required Fields"
        '
        'ActionBox
        '
        Me.ActionBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ActionBox.Items.AddRange(New Object() {"drop", "pass", "noindex"})
        Me.ActionBox.Location = New System.Drawing.Point(60, 84)
        Me.ActionBox.Name = "Action"
        Me.ActionBox.Size = New System.Drawing.Size(121, 21)
        Me.ActionBox.TabIndex = 12
        '
        'ActionLink
        '
        Me.ActionLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ActionLink.Location = New System.Drawing.Point(12, 84)
        Me.ActionLink.Name = "LinkPriority"
        Me.ActionLink.Size = New System.Drawing.Size(44, 20)
        Me.ActionLink.TabIndex = 11
        Me.ActionLink.TabStop = True
        Me.ActionLink.Text = "Action"
        Me.ActionLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TypeLink
        '
        Me.TypeLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.TypeLink.Location = New System.Drawing.Point(12, 56)
        Me.TypeLink.Name = "LinkChangeFreq"
        Me.TypeLink.Size = New System.Drawing.Size(44, 20)
        Me.TypeLink.TabIndex = 10
        Me.TypeLink.TabStop = True
        Me.TypeLink.Text = "Type"
        Me.TypeLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TypeBox
        '
        Me.TypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeBox.Items.AddRange(New Object() {"wildcard", "regexp"})
        Me.TypeBox.Location = New System.Drawing.Point(60, 52)
        Me.TypeBox.Name = "Type"
        Me.TypeBox.Size = New System.Drawing.Size(121, 21)
        Me.TypeBox.TabIndex = 9
        '
        'PatternLink
        '
        Me.PatternLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.PatternLink.Location = New System.Drawing.Point(12, 24)
        Me.PatternLink.Name = "LinkHref"
        Me.PatternLink.Size = New System.Drawing.Size(44, 20)
        Me.PatternLink.TabIndex = 5
        Me.PatternLink.TabStop = True
        Me.PatternLink.Text = "Pattern"
        Me.PatternLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PatternBox
        '
        Me.PatternBox.Location = New System.Drawing.Point(60, 24)
        Me.PatternBox.Name = "Pattern"
        Me.PatternBox.Size = New System.Drawing.Size(264, 20)
        Me.PatternBox.TabIndex = 1
        Me.PatternBox.Text = ""
        '
        'CancelCommandButton
        '
        Me.CancelCommandButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelCommandButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelCommandButton.Location = New System.Drawing.Point(268, 136)
        Me.CancelCommandButton.Name = "Cancel"
        Me.CancelCommandButton.TabIndex = 8
        Me.CancelCommandButton.Text = "Cancel"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(8, 136)
        Me.OkButton.Name = "OK"
        Me.OkButton.TabIndex = 7
        Me.OkButton.Text = "OK"
        '
        'FilterForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CancelCommandButton
        Me.ClientSize = New System.Drawing.Size(352, 165)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CancelCommandButton, Me.OkButton, Me.RequiredGroup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterForm"
        Me.Text = "Edit Filter ..."
        Me.RequiredGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
