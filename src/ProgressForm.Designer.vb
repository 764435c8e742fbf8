Partial Class ProgressForm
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

    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents UrlCountCaption As System.Windows.Forms.Label
    Friend WithEvents UrlCountLabel As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.UrlCountCaption = New System.Windows.Forms.Label
        Me.UrlCountLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 8)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBar.TabIndex = 0
        '
        'UrlCountCaption
        '
        Me.UrlCountCaption.Location = New System.Drawing.Point(8, 36)
        Me.UrlCountCaption.Name = "UrlCountCaption"
        Me.UrlCountCaption.Size = New System.Drawing.Size(100, 20)
        Me.UrlCountCaption.TabIndex = 1
        Me.UrlCountCaption.Text = "URLs collected:"
        '
        'UrlCountLabel
        '
        Me.UrlCountLabel.Location = New System.Drawing.Point(108, 36)
        Me.UrlCountLabel.Name = "UrlCountLabel"
        Me.UrlCountLabel.Size = New System.Drawing.Size(200, 20)
        Me.UrlCountLabel.TabIndex = 2
        Me.UrlCountLabel.Text = "0"
        '
        'ProgressForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(316, 64)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar, Me.UrlCountCaption, Me.UrlCountLabel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProgressForm"
        Me.Text = "Generating sitemap ..."
        Me.ResumeLayout(False)

    End Sub

End Class
