Module Constants
    Public Const Version As String = "0.97a"
    ''' <summary>
    ''' The characters that end a link's value in HtmlParser; MainForm_Load sets them. New Char(6)
    ''' allocates seven elements, indexes 0 through 6.
    ''' </summary>
    Public LinkTerminators() As Char = New Char(6) {}

End Module
