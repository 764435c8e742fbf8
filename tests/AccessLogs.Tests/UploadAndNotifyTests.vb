''' <summary>
''' The FTP upload against a real FTP server on 127.0.0.1 port 21, and the notification of
''' the search engine against a ping address on 127.0.0.1.
''' </summary>
Public Class UploadAndNotifyTests

    ''' <summary>
    ''' Runs body while Debian's pyftpdlib serves folder to the user sitemap with the password
    ''' secret.
    ''' </summary>
    Private Shared Sub WithFtpServer(ByVal folder As String, ByVal body As Action)
        ' -w allows writes and -d sets the served folder. Standard error is redirected away from
        ' the test's own output.
        Using server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 21 -w -u sitemap -P secret -d " + folder) With {.UseShellExecute = False, .RedirectStandardError = True})
            Try
                ' Polls the port up to 100 times, 100 ms apart, so the body waits about ten
                ' seconds at most for the server to accept connections. If no connection succeeds,
                ' the body runs anyway.
                For i As Integer = 1 To 100
                    Try
                        Using probe As New Net.Sockets.TcpClient("127.0.0.1", 21)
                        End Using
                        Exit For
                    Catch
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                body()
            Finally
                ' Kill sits in Finally, so the server stops even when an assertion in body fails.
                server.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Upload from the Sitemap menu with the given password, and the remote path when one is
    ''' given; returns the log box's text after Start and checks that the dialog came back with
    ''' the stored settings.
    ''' </summary>
    Private Shared Function Upload(ByVal password As String, Optional ByVal remotePath As String = Nothing) As String
        Dim local As String = Path.Combine(TempFolder(), "sitemap.xml")
        ' A small CRLF sitemap whose exact bytes the upload test compares on the server.
        File.WriteAllText(local, "<urlset>" & vbCrLf & "</urlset>" & vbCrLf)
        Dim log As String = Nothing
        Dim reopened As String() = Nothing
        ' On the first showing, the callback fills the form and presses Start, reading log between
        ' the two presses. Once log is set, a reopened form has its fields recorded and is closed.
        Using main As MainForm = StartMainForm(),
              dialogs As New Dialogs(Sub(f)
                                         Dim ftp As FtpUploadForm = TryCast(f, FtpUploadForm)
                                         If ftp Is Nothing Then Return
                                         If log IsNot Nothing Then
                                             reopened = {ftp.UserTextBox.Text, ftp.PassTextBox.Text, ftp.ServerTextBox.Text, ftp.PathTextBox.Text}
                                             ftp.Close()
                                             Return
                                         End If
                                         ftp.UserTextBox.Text = "sitemap"
                                         ftp.PassTextBox.Text = password
                                         ftp.ServerTextBox.Text = "127.0.0.1"
                                         If remotePath IsNot Nothing Then ftp.PathTextBox.Text = remotePath
                                         ftp.StartButton.PerformClick()
                                         log = ftp.LogTextBox.Text
                                         ftp.StartButton.PerformClick()
                                     End Sub)
            ' The store-into box names the local file that gets uploaded.
            main.StoreIntoTextBox.Text = local
            main.BaseUrlTextBox.Text = "http://site.test/"
            main.SitemapUrlTextBox.Text = "http://site.test/sitemap.xml"
            main.UploadMenuItem.PerformClick()
            ' A second click reopens the form, so the recorded fields show what the first upload
            ' kept.
            main.UploadMenuItem.PerformClick()
        End Using
        ' With no remote path typed, the form holds the local file's name, sitemap.xml.
        Assert.Equal({"sitemap", password, "127.0.0.1", If(remotePath, "sitemap.xml")}, reopened)
        Return log
    End Function

    <Fact>
    Public Sub UploadPutsTheSitemapOnTheFtpServer()
        Dim folder As String = TempFolder()
        WithFtpServer(folder, Sub()
                                  Dim log As String = Upload("secret")
                                  Assert.Equal("<urlset>" & vbCrLf & "</urlset>" & vbCrLf, File.ReadAllText(Path.Combine(folder, "sitemap.xml")))
                                  ' The log begins with the 221 reply an FTP server sends when it
                                  ' closes the session.
                                  Assert.StartsWith("221", log)
                                  Upload("secret", "typed.xml")
                                  Assert.True(File.Exists(Path.Combine(folder, "typed.xml")))
                              End Sub)
    End Sub

    <Fact>
    Public Sub UploadWithAWrongPasswordEndsInTheRefusal()
        Dim folder As String = TempFolder()
        WithFtpServer(folder, Sub()
                                  ' 530 is the FTP refusal of a login, and the empty folder shows
                                  ' nothing was stored.
                                  Assert.Contains("530 ", Upload("wrong"))
                                  Assert.Empty(Directory.GetFiles(folder))
                              End Sub)
    End Sub

    <Fact>
    Public Sub UploadWithNoServerEndsInAMessage()
        ' Outside WithFtpServer nothing accepts the connection, so the log holds only the
        ' connection error.
        Assert.StartsWith("Cannot connect to 127.0.0.1:", Upload("secret"))
    End Sub

    <Fact>
    Public Sub NotifySendsTheSitemapUrlAndShowsTheAnswer()
        Using site As New LocalSite(), main As MainForm = StartMainForm(), dialogs As New Dialogs()
            site.Add("/ping", "Sitemap received")
            ' The sitemap URL is appended, URL-encoded, to this stored ping address, as the
            ' request below shows.
            AppSettings.SetRegistry("PingAddress", site.BaseUrl + "ping?sitemap=")
            main.NotifyMenuItem.PerformClick()
            ' With no sitemap URL, the first click only asks for one and sends nothing.
            Assert.Empty(site.Requests)
            main.SitemapUrlTextBox.Text = "http://127.0.0.1/sitemap.xml"
            main.NotifyMenuItem.PerformClick()
            ' The encoding uses lowercase hex escapes for the colon and the slashes.
            Assert.Equal({"/ping?sitemap=http%3a%2f%2f127.0.0.1%2fsitemap.xml"}, site.Requests)
            Assert.Equal({"Please enter the URL where the sitemap is located!", "The search engine answered: 200 OK"}, dialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub NotifyWithNothingListeningShowsTheError()
        Using main As MainForm = StartMainForm(), dialogs As New Dialogs()
            AppSettings.SetRegistry("PingAddress", "http://127.0.0.1:9/ping?sitemap=")
            main.SitemapUrlTextBox.Text = "http://127.0.0.1/sitemap.xml"
            main.NotifySearchEngines()
            ' Calling NotifySearchEngines directly must yield exactly one message, the failure
            ' text.
            Assert.Single(dialogs.Messages)
            Assert.StartsWith("Notification failed: ", dialogs.Messages(0))
        End Using
    End Sub

End Class
