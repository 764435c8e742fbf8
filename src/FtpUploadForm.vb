''' <summary>
''' Uploads the file in LocalFile to an FTP server using the connection settings on the form, and
''' stores those settings through AppSettings. On load, stored values fill the text boxes, with
''' RemotePath as the default path, so RemotePath must be set before the form loads. Each click
''' saves the settings, then connects on port 21, logs in, uploads and disconnects, showing
''' FtpClient's log after every step.
''' </summary>
Public Class FtpUploadForm

    Public LocalFile As String = "", RemotePath As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Add any constructor code after InitializeComponent call
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        Try
            AppSettings.SetRegistry("FTPUser", UserTextBox.Text)
            AppSettings.SetRegistry("FTPPass", PassTextBox.Text)
            AppSettings.SetRegistry("FTPServer", ServerTextBox.Text)
            AppSettings.SetRegistry("FTPPath", PathTextBox.Text)

            LogTextBox.Text = ""
            Me.StartButton.Enabled = False
            ProgressBar.Value = 0
            ' On a full upload, five steps of 20 take the bar from 0 to 100; a failed connection
            ' takes two.
            ProgressBar.Step = 20

            ' A second click still saves the settings and clears the log before closing here.
            If Me.StartButton.Text = "Close" Then
                Me.Close()
                Exit Sub
            End If

            Me.StartButton.Text = "Close"

            ProgressBar.PerformStep()

            Dim FTP As New FtpClient(Me.ServerTextBox.Text, 21)
            LogTextBox.Text = FTP.ReadLog()

            ProgressBar.PerformStep()
            If FTP.Connected = True Then      'Si estamos conectados

                LogTextBox.Text = FTP.ReadLog()
                FTP.Login(Me.UserTextBox.Text, Me.PassTextBox.Text)
                ProgressBar.PerformStep()
                LogTextBox.Text = FTP.ReadLog()

                FTP.UploadFile(LocalFile, PathTextBox.Text)        'Enviamos el fichero

                ProgressBar.PerformStep()
                LogTextBox.Text = FTP.ReadLog()

                FTP.Disconnect()         'Cerramos
                LogTextBox.Text = FTP.ReadLog()

                ProgressBar.PerformStep()
            Else
                LogTextBox.Text = FTP.ReadLog()
            End If
        Catch o_Exception As Exception
            ' The full exception text, stack trace included, replaces the log.
            LogTextBox.Text = o_Exception.ToString()
        Finally
            Me.StartButton.Enabled = True
            ' The bar is forced full even after an error or a failed connection.
            ProgressBar.Value = 100
        End Try
    End Sub

    Private Sub FtpUploadForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.CenterToParent()

        UserTextBox.Text = AppSettings.GetRegistry("FTPUser", "anonymous")
        PassTextBox.Text = AppSettings.GetRegistry("FTPPass", "")
        ServerTextBox.Text = AppSettings.GetRegistry("FTPServer", "")
        ' Until a path is stored, the file goes where the sitemap URL points.
        PathTextBox.Text = AppSettings.GetRegistry("FTPPath", RemotePath)

    End Sub
End Class
