Imports System.Net

''' <summary>
''' State shared by the web spider's workers, the page fetch they use and the notification of
''' the search engine.
''' </summary>
Module CrawlState
    Public NoLongerIndexing As Boolean = False
    Public IndexedCount As Integer = 0
    Public CurrentlyMain As Integer = 0

    ''' <summary>
    ''' The search engine's sitemap ping address; the URL-encoded sitemap URL is appended. The
    ''' setting PingAddress replaces it.
    ''' </summary>
    Const DefaultPingAddress As String = "http://www.google.com/webmasters/sitemaps/ping?sitemap="

    Public Sub Initialize()
        ServicePointManager.CertificatePolicy = New AcceptAnyCertificatePolicy
    End Sub

    ''' <summary>
    ''' Fetches uri and returns its text. contenttype gets the response's content type and
    ''' lastmod its Last-Modified header, "" where the server sends none.
    ''' </summary>
    Public Function FetchPage(ByVal uri As String, ByRef contenttype As String, ByRef lastmod As String) As String
        contenttype = ""
        lastmod = ""
        Dim response As WebResponse = WebRequest.Create(uri).GetResponse()
        Try
            contenttype = response.ContentType
            If response.Headers("Last-Modified") IsNot Nothing Then lastmod = response.Headers("Last-Modified")
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd()
        Finally
            response.Close()
        End Try
    End Function

    ''' <summary>
    ''' Requests address and returns the answer's status code and description, an error status
    ''' included; code gets the status code. An error without an answer is thrown.
    ''' </summary>
    Public Function RequestStatus(ByVal address As String, ByRef code As Integer) As String
        Dim response As HttpWebResponse
        Try
            response = CType(WebRequest.Create(address).GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        code = CInt(response.StatusCode)
        response.Close()
        Return code.ToString() + " " + response.StatusDescription
    End Function

    ''' <summary>
    ''' Sends the sitemap ping for url and tells the outcome in a message box.
    ''' </summary>
    Public Sub SubmitSitemap(ByVal url As String)
        Dim address As String = AppSettings.GetRegistry("PingAddress", DefaultPingAddress) + System.Web.HttpUtility.UrlEncode(url)
        Dim code As Integer
        Try
            MsgBox("The search engine answered: " + RequestStatus(address, code), MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox("Notification failed: " + ex.Message, MsgBoxStyle.Exclamation, "Information")
        End Try
    End Sub
End Module
