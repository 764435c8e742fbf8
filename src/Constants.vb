Module Constants
    Public Const Version As String = "0.97a"
    ''' <summary>
    ''' New Char(6) allocates seven elements, indexes 0 through 6.
    ''' </summary>
    Public ScratchBuffer() As Char = New Char(6) {}

End Module
