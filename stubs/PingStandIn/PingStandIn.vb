' Stand-in for the search engine's sitemap ping address, for trying Notify on this machine. It
' listens on 127.0.0.1 on the port given as its first argument (8099 without one), answers a
' ping whose sitemap parameter is an absolute http or https URL with 200 and a short text
' naming that URL, any other ping with 400, and writes each ping it receives to its output.
Imports System.Net

Module PingStandIn
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8099)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Ping stand-in listening on http://127.0.0.1:" & port & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim sitemap As String = context.Request.QueryString("sitemap")
            Dim target As Uri = Nothing
            Dim answer As String
            If sitemap IsNot Nothing AndAlso Uri.TryCreate(sitemap, UriKind.Absolute, target) AndAlso (target.Scheme = "http" OrElse target.Scheme = "https") Then
                context.Response.StatusCode = 200
                answer = "Sitemap " & sitemap & " received"
            Else
                context.Response.StatusCode = 400
                answer = "The ping needs an absolute http or https URL as its sitemap parameter"
            End If
            Console.WriteLine(context.Request.RawUrl & " -> " & context.Response.StatusCode & ", sitemap: " & If(sitemap, "(none)"))
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(answer)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
