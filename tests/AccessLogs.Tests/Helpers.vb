Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows the program opens while a test runs: a timer on the test's
''' thread closes each message box, keeping its text, and hands every other modal window to
''' the test's answer on each tick.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Failure As Exception
    Private ReadOnly answer As Action(Of Form)
    Private ReadOnly timer As New Timer

    Public Sub New(Optional ByVal answer As Action(Of Form) = Nothing)
        Me.answer = answer
        timer.Interval = 50
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each f As Form In New ArrayList(Application.OpenForms)
                If Not f.Visible Then Continue For
                If f.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(CStr(GetPrivate(f, f.GetType(), "msgbox_text")))
                    f.Close()
                ElseIf f.Modal AndAlso answer IsNot Nothing Then
                    answer(f)
                End If
            Next
        Catch ex As Exception
            Failure = ex
        End Try
    End Sub

    ''' <summary>
    ''' Types path into an open or save file dialog, or without one the name the program
    ''' preset, and presses its Open or Save button.
    ''' </summary>
    Public Shared Function ChooseFile(ByVal f As Form, Optional ByVal path As String = Nothing) As Boolean
        If f.GetType().Name <> "DialogForm" Then Return False
        Dim dialog As FileDialog = CType(GetPrivate(f, f.GetType(), "owner"), FileDialog)
        If path Is Nothing Then path = dialog.FileName
        CType(GetPrivate(dialog, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = path
        CType(GetPrivate(dialog, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Presses button once the timer's tick is over, for a button that opens a message box.
    ''' </summary>
    Public Shared Sub PressLater(ByVal button As Button)
        button.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
    End Sub

    Private Shared Function GetPrivate(ByVal target As Object, ByVal type As Type, ByVal name As String) As Object
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
        If Failure IsNot Nothing Then Throw New Exception("A dialog answer failed", Failure)
    End Sub
End Class

''' <summary>
''' A small web site on 127.0.0.1: each path answers with its status, body and headers, and
''' every request's path and query are kept.
''' </summary>
Friend Class LocalSite
    Implements IDisposable

    Public ReadOnly BaseUrl As String
    Public ReadOnly Requests As New List(Of String)
    Private ReadOnly pages As New Dictionary(Of String, Tuple(Of Integer, String, String))
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        BaseUrl = "http://127.0.0.1:" & port & "/"
        listener.Prefixes.Add(BaseUrl)
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub Add(ByVal path As String, ByVal body As String, Optional ByVal status As Integer = 200, Optional ByVal lastModified As String = Nothing)
        SyncLock pages
            pages(path) = Tuple.Create(status, body, lastModified)
        End SyncLock
    End Sub

    Private Sub Serve()
        Try
            Do
                Dim context As HttpListenerContext = listener.GetContext()
                Dim page As Tuple(Of Integer, String, String) = Nothing
                SyncLock pages
                    Requests.Add(context.Request.Url.PathAndQuery)
                    If Not pages.TryGetValue(context.Request.Url.AbsolutePath, page) Then page = Tuple.Create(404, "missing", CStr(Nothing))
                End SyncLock
                context.Response.StatusCode = page.Item1
                context.Response.ContentType = "text/html"
                If page.Item3 IsNot Nothing Then context.Response.Headers.Add("Last-Modified", page.Item3)
                Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(page.Item2)
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                context.Response.Close()
            Loop
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class

Friend Module Program
    ''' <summary>
    ''' Opens the main window as the program does, with the assistant off; fresh starts from no
    ''' stored settings.
    ''' </summary>
    Function StartMainForm(Optional ByVal fresh As Boolean = True) As MainForm
        If fresh Then Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\AccessLogs", False)
        AppSettings.SetRegistry("StartAssistantOnStartup", "0")
        Dim main As New MainForm
        main.Show()
        Return main
    End Function

    Function TempFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "accesslogs-" + Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(path)
        Return path
    End Function
End Module
