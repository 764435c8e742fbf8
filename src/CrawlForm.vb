' Runs a crawl window that checks a start URL against a base URL and then crawls from it with a
' Spider engine on several worker threads. Load picks the initial URL, creates the threads bound
' to Engine.RunWorker and gives the engine its count boxes. Start applies the chosen priority,
' resets the shared CrawlState counters, gives the engine one status box per worker, queues the
' start URL and starts the threads. Stop aborts the threads and turns the button into Close, so
' Engine must be set before the form loads.
Imports System.Threading

Public Class CrawlForm

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf CrawlForm_Load
    End Sub

    ''' <summary>
    ''' The caller must assign this before the form loads, because Load binds every thread to its
    ''' RunWorker and hands it the count boxes.
    ''' </summary>
    Public Engine As Spider

    Public BaseUrl As String = ""

    Public PendingUrl As String = ""


    Const MaxThreads As Integer = 5
    ''' <summary>
    ''' An upper bound of MaxThreads gives six slots, 0 through 5, and every loop over Workers
    ''' covers all six.
    ''' </summary>
    Dim Workers(MaxThreads) As Thread
    Dim WorkerPriority As ThreadPriority = ThreadPriority.Normal

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        ' Unknown text falls back to Normal; PriorityBox_SelectedIndexChanged saves the choice.
        Select Case PriorityBox.Text
            Case "Highest"
                WorkerPriority = ThreadPriority.Highest
            Case "Above normal"
                WorkerPriority = ThreadPriority.AboveNormal
            Case "Normal"
                WorkerPriority = ThreadPriority.Normal
            Case "Below normal"
                WorkerPriority = ThreadPriority.BelowNormal
            Case "Lowest"
                WorkerPriority = ThreadPriority.Lowest
            Case Else
                WorkerPriority = ThreadPriority.Normal
        End Select

        Try
            Dim AllWasWell As Boolean = True
            Dim expected, entered As String
            expected = Me.BaseUrl
            entered = Me.UrlBox.Text
            If expected.Length > entered.Length Then
                AllWasWell = False
            Else
                entered = entered.Substring(0, expected.Length)
            End If
            If Not AllWasWell OrElse expected <> entered Then
                Me.UrlBox.BackColor = Color.Chartreuse
                MsgBox("The URL you have entered does not match your base URL!", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Information")
                Me.UrlBox.Text = Me.BaseUrl
                Me.UrlBox.Focus()
                Exit Sub
            End If
        Catch
        End Try

        ' Spider
        Dim I As Integer
        ' The shared counters are reset before any worker starts, so a new run does not see the
        ' previous run's values.
        CrawlState.NoLongerIndexing = False
        CrawlState.IndexedCount = 0
        CrawlState.CurrentlyMain = 0
        Me.AcceptButton = Me.StopButton
        Me.StopButton.Text = "Stop"
        Me.UrlBox.ReadOnly = True
        Me.Engine.BaseHost = Me.UrlBox.Text
        Me.Engine.WorkerStatusBoxes(0) = Me.StatUrl1Box
        Me.Engine.WorkerStatusBoxes(1) = Me.StatUrl2Box
        Me.Engine.WorkerStatusBoxes(2) = Me.StatUrl3Box
        Me.Engine.WorkerStatusBoxes(3) = Me.StatUrl4Box
        Me.Engine.WorkerStatusBoxes(4) = Me.StatUrl5Box
        Me.Engine.RebuildVisitedHashes()
        Me.Engine.ResolveAndQueue(Me.UrlBox.Text, Me.Engine.BaseHost)
        ' Load created these threads, and a Thread can be started only once, which is why Start is
        ' disabled afterwards.
        For I = 0 To MaxThreads
            Me.Workers(I).Priority = WorkerPriority
            Me.Workers(I).Name = "worker" & I.ToString
            Me.Workers(I).Start()
        Next I
        ' Spider loppu

        Me.PriorityBox.Enabled = False
        Me.StartButton.Enabled = False
        Me.StopButton.Enabled = True
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click

        ' After a stop, the same button closes the form instead of crawling again.
        If Me.StopButton.Text = "Close" Then
            Me.Close()
            Exit Sub
        End If
        ' Spider
        Dim I As Integer
        For I = 0 To MaxThreads
            Me.Workers(I).Abort()
        Next I
        ' Spider loppu
        Me.StopButton.Text = "Close"
    End Sub

    Private Sub CrawlForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A URL handed over by the caller wins over the base URL.
        If PendingUrl <> "" Then
            Me.UrlBox.Text = PendingUrl
        Else
            Me.UrlBox.Text = BaseUrl
        End If
        ' Restores the last priority saved under "WorkerPriority", or Normal if none was saved.
        Me.PriorityBox.Text = AppSettings.GetRegistry("WorkerPriority", "Normal")
        Dim I As Integer
        For I = 0 To MaxThreads
            ' Every thread runs the same RunWorker method on the one shared Engine.
            Me.Workers(I) = New Thread(AddressOf Me.Engine.RunWorker)
        Next I
        Me.Engine.PendingCountBox = Me.QueueBox
        Me.Engine.VisitedCountBox = Me.ReadyBox
        Me.Engine.NotIndexedCountBox = Me.NotIndexedBox
        Me.CenterToParent()
    End Sub

    Private Sub UrlBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlBox.TextChanged
        ' Clears the highlight that a rejected URL left on the box.
        Me.UrlBox.BackColor = SystemColors.Window
    End Sub

    Private Sub PriorityBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriorityBox.SelectedIndexChanged
        AppSettings.SetRegistry("WorkerPriority", PriorityBox.Text)
    End Sub
End Class
