Partial Class FtpUploadForm
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.StartButton = New System.Windows.Forms.Button
        Me.LogTextBox = New System.Windows.Forms.TextBox
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.SettingsGroupBox = New System.Windows.Forms.GroupBox
        Me.PathLabel = New System.Windows.Forms.Label
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.PassTextBox = New System.Windows.Forms.TextBox
        Me.UserLabel = New System.Windows.Forms.Label
        Me.UserTextBox = New System.Windows.Forms.TextBox
        Me.ServerLabel = New System.Windows.Forms.Label
        Me.ServerTextBox = New System.Windows.Forms.TextBox
        Me.SettingsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(12, 164)
        Me.StartButton.Name = "Start"
        Me.StartButton.Size = New System.Drawing.Size(224, 23)
        Me.StartButton.TabIndex = 0
        Me.StartButton.Text = "Start upload!"
        '
        'LogTextBox
        '
        Me.LogTextBox.Location = New System.Drawing.Point(12, 196)
        Me.LogTextBox.Multiline = True
        Me.LogTextBox.Name = "TextLog"
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.LogTextBox.Size = New System.Drawing.Size(504, 152)
        Me.LogTextBox.TabIndex = 1
        Me.LogTextBox.Text = ""
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(248, 164)
        Me.ProgressBar.Name = "ProgressBar1"
        Me.ProgressBar.Size = New System.Drawing.Size(268, 23)
        Me.ProgressBar.TabIndex = 2
        '
        'SettingsGroupBox
        '
        Me.SettingsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SettingsGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.PathLabel, Me.PathTextBox, Me.PasswordLabel, Me.PassTextBox, Me.UserLabel, Me.UserTextBox, Me.ServerLabel, Me.ServerTextBox})
        Me.SettingsGroupBox.Location = New System.Drawing.Point(12, 8)
        Me.SettingsGroupBox.Name = "GroupBox1"
        Me.SettingsGroupBox.Size = New System.Drawing.Size(504, 144)
        Me.SettingsGroupBox.TabIndex = 3
        Me.SettingsGroupBox.TabStop = False
        Me.SettingsGroupBox.Text = "FTP Settings"
        '
        'PathLabel
        '
        Me.PathLabel.Location = New System.Drawing.Point(16, 108)
        Me.PathLabel.Name = "Label4"
        Me.PathLabel.Size = New System.Drawing.Size(72, 20)
        Me.PathLabel.TabIndex = 7
        Me.PathLabel.Text = "Path to file"
        Me.PathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PathTextBox
        '
        Me.PathTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PathTextBox.Location = New System.Drawing.Point(88, 108)
        Me.PathTextBox.Name = "TextPath"
        Me.PathTextBox.Size = New System.Drawing.Size(400, 20)
        Me.PathTextBox.TabIndex = 6
        Me.PathTextBox.Text = "sitemap.xml.gz"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Location = New System.Drawing.Point(16, 80)
        Me.PasswordLabel.Name = "Label3"
        Me.PasswordLabel.Size = New System.Drawing.Size(72, 20)
        Me.PasswordLabel.TabIndex = 5
        Me.PasswordLabel.Text = "Password"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PassTextBox
        '
        Me.PassTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PassTextBox.Location = New System.Drawing.Point(88, 80)
        Me.PassTextBox.Name = "TextPass"
        Me.PassTextBox.Size = New System.Drawing.Size(400, 20)
        Me.PassTextBox.TabIndex = 4
        Me.PassTextBox.Text = "ftppass"
        '
        'UserLabel
        '
        Me.UserLabel.Location = New System.Drawing.Point(16, 52)
        Me.UserLabel.Name = "Label2"
        Me.UserLabel.Size = New System.Drawing.Size(72, 20)
        Me.UserLabel.TabIndex = 3
        Me.UserLabel.Text = "Username"
        Me.UserLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserTextBox
        '
        Me.UserTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserTextBox.Location = New System.Drawing.Point(88, 52)
        Me.UserTextBox.Name = "TextUser"
        Me.UserTextBox.Size = New System.Drawing.Size(400, 20)
        Me.UserTextBox.TabIndex = 2
        Me.UserTextBox.Text = "ftpuser"
        '
        'ServerLabel
        '
        Me.ServerLabel.Location = New System.Drawing.Point(16, 24)
        Me.ServerLabel.Name = "Label1"
        Me.ServerLabel.Size = New System.Drawing.Size(72, 20)
        Me.ServerLabel.TabIndex = 1
        Me.ServerLabel.Text = "FTP server"
        Me.ServerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ServerTextBox
        '
        Me.ServerTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServerTextBox.Location = New System.Drawing.Point(88, 24)
        Me.ServerTextBox.Name = "TextServer"
        Me.ServerTextBox.Size = New System.Drawing.Size(400, 20)
        Me.ServerTextBox.TabIndex = 0
        Me.ServerTextBox.Text = "www.my-domain.com"
        '
        'FtpUploadForm
        '
        Me.AcceptButton = Me.StartButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 359)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SettingsGroupBox, Me.ProgressBar, Me.LogTextBox, Me.StartButton})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FTPForm"
        Me.Text = "FTP Upload"
        Me.SettingsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ServerLabel As System.Windows.Forms.Label
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents LogTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents SettingsGroupBox As System.Windows.Forms.GroupBox
End Class
