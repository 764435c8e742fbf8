Imports System.Net.Sockets

''' <summary>
''' The program's FTP client: one control connection, login, a binary upload over a passive
''' data connection, and goodbye. Replies of 400 and above are thrown as errors.
''' </summary>
Public Class FtpClient
    Public Connected As Boolean = False

    Private control As TcpClient
    Private reader As IO.StreamReader
    Private writer As IO.StreamWriter
    Private lastReply As String = ""
    Private log As New System.Text.StringBuilder

    ''' <summary>
    ''' Connects to the control port and reads the greeting. A failure is logged, and
    ''' Connected stays False.
    ''' </summary>
    Public Sub New(ByVal server As String, ByVal port As Integer)
        Try
            control = New TcpClient(server, port)
            reader = New IO.StreamReader(control.GetStream(), System.Text.Encoding.ASCII)
            writer = New IO.StreamWriter(control.GetStream(), System.Text.Encoding.ASCII)
            writer.NewLine = vbCrLf
            writer.AutoFlush = True
            Connected = (ReadReply() = 220)
        Catch ex As Exception
            log.Append("Cannot connect to " + server + ": " + ex.Message + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the server's replies and the client's errors since the last call. Without a
    ''' connection they stay, so each call tells why.
    ''' </summary>
    Public Function ReadLog() As String
        Dim text As String = log.ToString()
        If Connected Then log.Length = 0
        Return text
    End Function

    ''' <summary>
    ''' Logs in with user and password.
    ''' </summary>
    Public Sub Login(ByVal user As String, ByVal password As String)
        If Command("USER " + user) = 331 Then Command("PASS " + password)
    End Sub

    ''' <summary>
    ''' Uploads localFile in binary mode as remoteName.
    ''' </summary>
    Public Sub UploadFile(ByVal localFile As String, ByVal remoteName As String)
        Dim data() As Byte = IO.File.ReadAllBytes(localFile)
        Command("TYPE I")
        Command("PASV")
        ' The reply holds the data address as (h1,h2,h3,h4,p1,p2).
        Dim parts() As String = lastReply.Substring(lastReply.IndexOf("(") + 1).Split(")"c)(0).Split(","c)
        Dim dataConnection As New TcpClient(String.Join(".", parts, 0, 4), CInt(parts(4)) * 256 + CInt(parts(5)))
        Try
            Command("STOR " + remoteName)
            dataConnection.GetStream().Write(data, 0, data.Length)
        Finally
            dataConnection.Close()
        End Try
        ReadReply()
    End Sub

    ''' <summary>
    ''' Says goodbye and closes the connection.
    ''' </summary>
    Public Sub Disconnect()
        Try
            Command("QUIT")
        Finally
            control.Close()
        End Try
    End Sub

    Private Function Command(ByVal text As String) As Integer
        writer.WriteLine(text)
        Return ReadReply()
    End Function

    ''' <summary>
    ''' Reads one reply, all lines of a multi-line one, logs it and returns its code.
    ''' </summary>
    Private Function ReadReply() As Integer
        Dim line As String = reader.ReadLine()
        Do While line IsNot Nothing AndAlso line.Length > 3 AndAlso line(3) = "-"c
            log.Append(line + vbCrLf)
            line = reader.ReadLine()
        Loop
        If line Is Nothing Then Throw New IO.IOException("The server closed the connection")
        log.Append(line + vbCrLf)
        lastReply = line
        Dim code As Integer = CInt(line.Substring(0, 3))
        If code >= 400 Then Throw New Exception(line)
        Return code
    End Function
End Class
