Partial Class CrawlForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatUrl1Box As System.Windows.Forms.TextBox
    Friend WithEvents NotIndexedLabel As System.Windows.Forms.Label
    Friend WithEvents Thread2Label As System.Windows.Forms.Label
    Friend WithEvents StatUrl2Box As System.Windows.Forms.TextBox
    Friend WithEvents Thread3Label As System.Windows.Forms.Label
    Friend WithEvents StatUrl3Box As System.Windows.Forms.TextBox
    Friend WithEvents Thread4Label As System.Windows.Forms.Label
    Friend WithEvents StatUrl4Box As System.Windows.Forms.TextBox
    Friend WithEvents UrlLabel As System.Windows.Forms.Label
    Friend WithEvents Thread5Label As System.Windows.Forms.Label
    Friend WithEvents ThreadPriorityLabel As System.Windows.Forms.Label
    Friend WithEvents Thread1Label As System.Windows.Forms.Label
    Friend WithEvents StatUrl5Box As System.Windows.Forms.TextBox
    Friend WithEvents InQueueLabel As System.Windows.Forms.Label
    Friend WithEvents ReadyBox As System.Windows.Forms.TextBox
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents QueueBox As System.Windows.Forms.TextBox
    Friend WithEvents IndexedLabel As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents PriorityBox As System.Windows.Forms.ComboBox
    Friend WithEvents UrlBox As System.Windows.Forms.TextBox
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StatisticsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NotIndexedBox As System.Windows.Forms.TextBox

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.StatisticsGroup = New System.Windows.Forms.GroupBox
        Me.Thread5Label = New System.Windows.Forms.Label
        Me.StatUrl5Box = New System.Windows.Forms.TextBox
        Me.Thread4Label = New System.Windows.Forms.Label
        Me.StatUrl4Box = New System.Windows.Forms.TextBox
        Me.Thread3Label = New System.Windows.Forms.Label
        Me.StatUrl3Box = New System.Windows.Forms.TextBox
        Me.Thread2Label = New System.Windows.Forms.Label
        Me.StatUrl2Box = New System.Windows.Forms.TextBox
        Me.NotIndexedBox = New System.Windows.Forms.TextBox
        Me.NotIndexedLabel = New System.Windows.Forms.Label
        Me.ReadyBox = New System.Windows.Forms.TextBox
        Me.QueueBox = New System.Windows.Forms.TextBox
        Me.IndexedLabel = New System.Windows.Forms.Label
        Me.InQueueLabel = New System.Windows.Forms.Label
        Me.Thread1Label = New System.Windows.Forms.Label
        Me.StatUrl1Box = New System.Windows.Forms.TextBox
        Me.StopButton = New System.Windows.Forms.Button
        Me.SettingsGroup = New System.Windows.Forms.GroupBox
        Me.StartButton = New System.Windows.Forms.Button
        Me.ThreadPriorityLabel = New System.Windows.Forms.Label
        Me.PriorityBox = New System.Windows.Forms.ComboBox
        Me.UrlLabel = New System.Windows.Forms.Label
        Me.UrlBox = New System.Windows.Forms.TextBox
        Me.StatisticsGroup.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.StatisticsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatisticsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.Thread5Label, Me.StatUrl5Box, Me.Thread4Label, Me.StatUrl4Box, Me.Thread3Label, Me.StatUrl3Box, Me.Thread2Label, Me.StatUrl2Box, Me.NotIndexedBox, Me.NotIndexedLabel, Me.ReadyBox, Me.QueueBox, Me.IndexedLabel, Me.InQueueLabel, Me.Thread1Label, Me.StatUrl1Box})
        Me.StatisticsGroup.Location = New System.Drawing.Point(8, 108)
        Me.StatisticsGroup.Name = "GroupBox1"
        Me.StatisticsGroup.Size = New System.Drawing.Size(550, 184)
        Me.StatisticsGroup.TabIndex = 0
        Me.StatisticsGroup.TabStop = False
        Me.StatisticsGroup.Text = "Statistics"
        '
        'Label10
        '
        Me.Thread5Label.Location = New System.Drawing.Point(12, 152)
        Me.Thread5Label.Name = "Label10"
        Me.Thread5Label.Size = New System.Drawing.Size(52, 20)
        Me.Thread5Label.TabIndex = 21
        Me.Thread5Label.Text = "Thread 5"
        Me.Thread5Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextStatURL5
        '
        Me.StatUrl5Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatUrl5Box.Location = New System.Drawing.Point(64, 152)
        Me.StatUrl5Box.Name = "TextStatURL5"
        Me.StatUrl5Box.ReadOnly = True
        Me.StatUrl5Box.Size = New System.Drawing.Size(472, 20)
        Me.StatUrl5Box.TabIndex = 20
        Me.StatUrl5Box.Text = ""
        '
        'Label9
        '
        Me.Thread4Label.Location = New System.Drawing.Point(12, 128)
        Me.Thread4Label.Name = "Label9"
        Me.Thread4Label.Size = New System.Drawing.Size(52, 20)
        Me.Thread4Label.TabIndex = 18
        Me.Thread4Label.Text = "Thread 4"
        Me.Thread4Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextStatURL4
        '
        Me.StatUrl4Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatUrl4Box.Location = New System.Drawing.Point(64, 128)
        Me.StatUrl4Box.Name = "TextStatURL4"
        Me.StatUrl4Box.ReadOnly = True
        Me.StatUrl4Box.Size = New System.Drawing.Size(472, 20)
        Me.StatUrl4Box.TabIndex = 17
        Me.StatUrl4Box.Text = ""
        '
        'Label8
        '
        Me.Thread3Label.Location = New System.Drawing.Point(12, 104)
        Me.Thread3Label.Name = "Label8"
        Me.Thread3Label.Size = New System.Drawing.Size(52, 20)
        Me.Thread3Label.TabIndex = 15
        Me.Thread3Label.Text = "Thread 3"
        Me.Thread3Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextStatURL3
        '
        Me.StatUrl3Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatUrl3Box.Location = New System.Drawing.Point(64, 104)
        Me.StatUrl3Box.Name = "TextStatURL3"
        Me.StatUrl3Box.ReadOnly = True
        Me.StatUrl3Box.Size = New System.Drawing.Size(472, 20)
        Me.StatUrl3Box.TabIndex = 14
        Me.StatUrl3Box.Text = ""
        '
        'Label7
        '
        Me.Thread2Label.Location = New System.Drawing.Point(12, 80)
        Me.Thread2Label.Name = "Label7"
        Me.Thread2Label.Size = New System.Drawing.Size(52, 20)
        Me.Thread2Label.TabIndex = 12
        Me.Thread2Label.Text = "Thread 2"
        Me.Thread2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextStatURL2
        '
        Me.StatUrl2Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatUrl2Box.Location = New System.Drawing.Point(64, 80)
        Me.StatUrl2Box.Name = "TextStatURL2"
        Me.StatUrl2Box.ReadOnly = True
        Me.StatUrl2Box.Size = New System.Drawing.Size(472, 20)
        Me.StatUrl2Box.TabIndex = 11
        Me.StatUrl2Box.Text = ""
        '
        'TextNotIndexed
        '
        Me.NotIndexedBox.Location = New System.Drawing.Point(444, 24)
        Me.NotIndexedBox.Name = "TextNotIndexed"
        Me.NotIndexedBox.ReadOnly = True
        Me.NotIndexedBox.Size = New System.Drawing.Size(92, 20)
        Me.NotIndexedBox.TabIndex = 9
        Me.NotIndexedBox.Text = "0"
        Me.NotIndexedBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.NotIndexedLabel.Location = New System.Drawing.Point(376, 24)
        Me.NotIndexedLabel.Name = "Label6"
        Me.NotIndexedLabel.Size = New System.Drawing.Size(68, 20)
        Me.NotIndexedLabel.TabIndex = 8
        Me.NotIndexedLabel.Text = "Not indexed"
        Me.NotIndexedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextReady
        '
        Me.ReadyBox.Location = New System.Drawing.Point(248, 24)
        Me.ReadyBox.Name = "TextReady"
        Me.ReadyBox.ReadOnly = True
        Me.ReadyBox.Size = New System.Drawing.Size(92, 20)
        Me.ReadyBox.TabIndex = 7
        Me.ReadyBox.Text = "0"
        Me.ReadyBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextQueue
        '
        Me.QueueBox.Location = New System.Drawing.Point(64, 24)
        Me.QueueBox.Name = "TextQueue"
        Me.QueueBox.ReadOnly = True
        Me.QueueBox.Size = New System.Drawing.Size(92, 20)
        Me.QueueBox.TabIndex = 6
        Me.QueueBox.Text = "0"
        Me.QueueBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.IndexedLabel.Location = New System.Drawing.Point(196, 24)
        Me.IndexedLabel.Name = "Label5"
        Me.IndexedLabel.Size = New System.Drawing.Size(52, 20)
        Me.IndexedLabel.TabIndex = 5
        Me.IndexedLabel.Text = "Indexed"
        Me.IndexedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.InQueueLabel.Location = New System.Drawing.Point(12, 24)
        Me.InQueueLabel.Name = "Label2"
        Me.InQueueLabel.Size = New System.Drawing.Size(52, 20)
        Me.InQueueLabel.TabIndex = 3
        Me.InQueueLabel.Text = "In queue"
        Me.InQueueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Thread1Label.Location = New System.Drawing.Point(12, 56)
        Me.Thread1Label.Name = "Label1"
        Me.Thread1Label.Size = New System.Drawing.Size(52, 20)
        Me.Thread1Label.TabIndex = 1
        Me.Thread1Label.Text = "Thread 1"
        Me.Thread1Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextStatURL1
        '
        Me.StatUrl1Box.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatUrl1Box.Location = New System.Drawing.Point(64, 56)
        Me.StatUrl1Box.Name = "TextStatURL1"
        Me.StatUrl1Box.ReadOnly = True
        Me.StatUrl1Box.Size = New System.Drawing.Size(472, 20)
        Me.StatUrl1Box.TabIndex = 0
        Me.StatUrl1Box.Text = ""
        '
        'ButtonStop
        '
        Me.StopButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StopButton.Location = New System.Drawing.Point(8, 300)
        Me.StopButton.Name = "ButtonStop"
        Me.StopButton.Size = New System.Drawing.Size(552, 23)
        Me.StopButton.TabIndex = 1
        Me.StopButton.Text = "Close"
        '
        'GroupBox2
        '
        Me.SettingsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SettingsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.StartButton, Me.ThreadPriorityLabel, Me.PriorityBox, Me.UrlLabel, Me.UrlBox})
        Me.SettingsGroup.Location = New System.Drawing.Point(8, 8)
        Me.SettingsGroup.Name = "GroupBox2"
        Me.SettingsGroup.Size = New System.Drawing.Size(550, 88)
        Me.SettingsGroup.TabIndex = 2
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Text = "Web Spider Settings"
        '
        'ButtonStart
        '
        Me.StartButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StartButton.Location = New System.Drawing.Point(464, 52)
        Me.StartButton.Name = "ButtonStart"
        Me.StartButton.TabIndex = 4
        Me.StartButton.Text = "Start!"
        '
        'Label3
        '
        Me.ThreadPriorityLabel.Location = New System.Drawing.Point(12, 52)
        Me.ThreadPriorityLabel.Name = "Label3"
        Me.ThreadPriorityLabel.Size = New System.Drawing.Size(80, 21)
        Me.ThreadPriorityLabel.TabIndex = 3
        Me.ThreadPriorityLabel.Text = "Thread priority"
        Me.ThreadPriorityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Priority
        '
        Me.PriorityBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriorityBox.Items.AddRange(New Object() {"Highest", "Above normal", "Normal", "Below normal", "Lowest"})
        Me.PriorityBox.Location = New System.Drawing.Point(92, 52)
        Me.PriorityBox.Name = "Priority"
        Me.PriorityBox.Size = New System.Drawing.Size(92, 21)
        Me.PriorityBox.TabIndex = 2
        '
        'Label4
        '
        Me.UrlLabel.Location = New System.Drawing.Point(12, 24)
        Me.UrlLabel.Name = "Label4"
        Me.UrlLabel.Size = New System.Drawing.Size(80, 20)
        Me.UrlLabel.TabIndex = 1
        Me.UrlLabel.Text = "URL"
        Me.UrlLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxURL
        '
        Me.UrlBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlBox.Location = New System.Drawing.Point(92, 24)
        Me.UrlBox.Name = "TextBoxURL"
        Me.UrlBox.Size = New System.Drawing.Size(448, 20)
        Me.UrlBox.TabIndex = 0
        Me.UrlBox.Text = ""
        '
        'WizardForm
        '
        Me.AcceptButton = Me.StartButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(566, 331)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SettingsGroup, Me.StopButton, Me.StatisticsGroup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizardForm"
        Me.Text = "Web Spider"
        Me.StatisticsGroup.ResumeLayout(False)
        Me.SettingsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
