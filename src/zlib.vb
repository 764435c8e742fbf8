Option Compare Text

Imports System.Runtime.InteropServices

''' <summary>
''' Wraps the native zlib library for gzip files and in-memory compression, passing buffers as
''' IntPtr pointers to unmanaged memory allocated through Marshal.
''' </summary>
Module zlib

    Private Declare Function gzread Lib "zlib.dll" (ByVal file As IntPtr, ByVal buf As IntPtr, ByVal len As Integer) As Integer
    Private Declare Function gzwrite Lib "zlib.dll" (ByVal file As IntPtr, ByVal buf As IntPtr, ByVal len As Integer) As Integer
    Private Declare Function gzopen Lib "zlib.dll" (ByVal path As IntPtr, ByVal mode As IntPtr) As IntPtr
    Private Declare Function gzclose Lib "zlib.dll" (ByVal file As IntPtr) As Integer
    ''' <summary>
    ''' destLen is both input and output: the buffer's capacity in bytes on entry and the number of
    ''' bytes written on return; both functions return 0 on success.
    ''' </summary>
    Private Declare Function compress Lib "zlib.dll" (ByVal dest As IntPtr, ByRef destLen As Integer, ByVal src As IntPtr, ByVal srcLen As Integer) As Integer
    Private Declare Function uncompress Lib "zlib.dll" (ByVal dest As IntPtr, ByRef destLen As Integer, ByVal src As IntPtr, ByVal srcLen As Integer) As Integer

    Public Function gzReadFile(ByVal filename As String, ByRef data As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Writes data as UTF-8 into a new gzip file; returns False when the file can't be made or
    ''' written.
    ''' </summary>
    Public Function gzWriteFile(ByVal filename As String, ByRef data As String) As Boolean
        Dim handle As IntPtr
        Dim success As Boolean = True
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(data)
        Dim namePtr As IntPtr = Marshal.StringToHGlobalAnsi(filename)
        ' Mode wb9 opens the file for binary writing at compression level 9.
        Dim modePtr As IntPtr = Marshal.StringToHGlobalAnsi("wb9")
        ' gzwrite reads from a pointer, so the UTF-8 bytes are copied into unmanaged memory of the
        ' same size; Finally frees all three buffers whether or not the write worked.
        Dim dataPtr As IntPtr = Marshal.AllocHGlobal(bytes.Length)
        Try
            Marshal.Copy(bytes, 0, dataPtr, bytes.Length)
            handle = gzopen(namePtr, modePtr)
            ' gzopen gives no handle for a file it can't make, and gzwrite returns the bytes taken.
            If handle = IntPtr.Zero OrElse gzwrite(handle, dataPtr, bytes.Length) <> bytes.Length Then success = False
            ' gzclose also flushes the remaining compressed data, so a nonzero result counts as a
            ' failed write.
            If handle <> IntPtr.Zero AndAlso gzclose(handle) <> 0 Then success = False
        Catch ex As Exception
            success = False
        Finally
            Marshal.FreeHGlobal(namePtr)
            Marshal.FreeHGlobal(modePtr)
            Marshal.FreeHGlobal(dataPtr)
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Writes the same text to test1.txt.gz at level 0, stored without compression, and to
    ''' test2.txt.gz at level 9, showing each byte count gzwrite reports; the text is all ASCII, so
    ''' text.Length equals its byte count.
    ''' </summary>
    Public Function RunGzipTest() As Object
        Dim text, mode0, mode9 As String
        Dim file1 As String = "test1.txt.gz"
        Dim file2 As String = "test2.txt.gz"
        mode0 = "wb0"
        mode9 = "wb9"
        text = "this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house. this is his house."
        Dim gzFile, textPtr, mode0Ptr, mode9Ptr As IntPtr
        Dim file1Ptr As IntPtr = Marshal.StringToHGlobalAnsi(file1)
        Dim file2Ptr As IntPtr = Marshal.StringToHGlobalAnsi(file2)
        mode0Ptr = Marshal.StringToHGlobalAnsi(mode0)
        mode9Ptr = Marshal.StringToHGlobalAnsi(mode9)
        textPtr = Marshal.StringToHGlobalAnsi(text)
        gzFile = IntPtr.Zero
        gzFile = gzopen(file1Ptr, mode0Ptr)
        MsgBox(gzwrite(gzFile, textPtr, text.Length))
        gzclose(gzFile)
        gzFile = gzopen(file2Ptr, mode9Ptr)
        MsgBox(gzwrite(gzFile, textPtr, text.Length))
        gzclose(gzFile)
    End Function

    Public Function CompressString(ByVal src As String) As String
        Try
            Dim destLen As Integer
            Dim destPtr As IntPtr
            Dim srcLen As Integer = Len(src)
            Dim rc As Integer
            Dim srcPtr As IntPtr
            ' A 1000-character src gives 1000 + 10 + 12 = 1022 characters, or 2044 bytes of room
            ' for 2000 source bytes.
            Dim dest As String = New String(Chr(0), CInt(srcLen + srcLen * 0.01 + 12))
            ' zlib counts bytes, two to a character here, and its output may hold zero bytes.
            destLen = dest.Length * 2
            srcPtr = Marshal.StringToHGlobalUni(src)
            destPtr = Marshal.StringToHGlobalUni(dest)
            rc = compress(destPtr, destLen, srcPtr, src.Length * 2)
            ' Rounds an odd byte count up to whole characters, e.g. 37 bytes become 19 characters;
            ' Left then keeps them all, since destLen is never below the character count.
            dest = Marshal.PtrToStringUni(destPtr, (destLen + 1) \ 2)
            Marshal.FreeHGlobal(srcPtr)
            Marshal.FreeHGlobal(destPtr)
            ' A nonzero zlib code, such as Z_BUF_ERROR for a full buffer, gives an empty string,
            ' as does any exception.
            If rc <> 0 Then Return ""
            CompressString = Left(dest, destLen)
        Catch ex As Exception
            CompressString = ""
        End Try
    End Function

    ''' <summary>
    ''' OrigSize is passed to uncompress as a byte capacity. Text compressed by CompressString from
    ''' 1000 characters inflates to 2000 bytes, so OrigSize must be at least 2000, and uncompress
    ''' sets it to 2000.
    ''' </summary>
    Public Function DecompressString(ByVal src As String, ByVal OrigSize As Integer) As String
        Dim destPtr, srcPtr As IntPtr
        Dim rc As Integer
        Dim dest As String = New String(Chr(0), OrigSize)
        srcPtr = Marshal.StringToHGlobalUni(src)
        destPtr = Marshal.StringToHGlobalUni(dest)
        rc = uncompress(destPtr, OrigSize, srcPtr, src.Length * 2)
        ' Without a length, PtrToStringUni stops at the first zero character, which the
        ' zero-filled buffer supplies after the output.
        dest = Marshal.PtrToStringUni(destPtr)
        Marshal.FreeHGlobal(srcPtr)
        Marshal.FreeHGlobal(destPtr)
        Return Left(dest, OrigSize)
    End Function

    ''' <summary>
    ''' Like uncompress, for raw deflate data without zlib's header and checksum, such as the
    ''' body of a gzip file. Returns 0, or zlib's Z_DATA_ERROR (-3) or Z_BUF_ERROR (-5).
    ''' </summary>
    Private Function uncompressRaw(ByVal dest As IntPtr, ByRef destLen As Integer, ByVal src As IntPtr, ByVal srcLen As Integer) As Integer
        Dim input(srcLen - 1) As Byte
        Dim output As New System.IO.MemoryStream
        Marshal.Copy(src, input, 0, srcLen)
        Try
            Dim inflater As New System.IO.Compression.DeflateStream(New System.IO.MemoryStream(input), System.IO.Compression.CompressionMode.Decompress)
            ' The whole output is inflated in memory before its size is checked against destLen.
            inflater.CopyTo(output)
        Catch ex As System.IO.InvalidDataException
            Return -3
        End Try
        ' E.g. 500 inflated bytes against a destLen of 400 return -5 and leave dest and destLen
        ' untouched; on success destLen becomes the inflated length.
        If output.Length > destLen Then Return -5
        destLen = CInt(output.Length)
        Marshal.Copy(output.ToArray(), 0, dest, destLen)
        Return 0
    End Function

    ''' <summary>
    ''' Expects src to hold one gzip file, one byte per character. It reads the uncompressed size
    ''' from the last four bytes, inflates the part between header and trailer with uncompressRaw
    ''' and returns that many characters, showing each step in message boxes.
    ''' </summary>
    Public Function DecompressGzipString(ByVal src As String) As String
        Dim b0, b1, b2, b3 As Byte
        Dim bufferSize As Integer
        Dim destPtr, srcPtr As IntPtr
        ' ASCII encoding writes any character above 127 into this temp copy as a question mark.
        Dim writer As New System.IO.StreamWriter(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "test.txt.gz"), False, System.Text.Encoding.ASCII)
        writer.Write(src)
        writer.Close()
        ' Every gzip header begins with a byte of value 31.
        If Asc(src.Chars(0)) <> 31 Then
            MsgBox("invalid gzip format #1")
            Return Nothing
        End If
        Dim originalSize, rc As Integer
        Dim output, body As String
        Dim bodyLength As Integer
        Dim trailer As New GzipTrailer
        ' The last four bytes hold gzip's uncompressed length, lowest byte first, so b0 takes the
        ' byte four from the end.
        b0 = CByte(Asc(src.Chars(src.Length - 4)))
        b1 = CByte(Asc(src.Chars(src.Length - 3)))
        b2 = CByte(Asc(src.Chars(src.Length - 2)))
        b3 = CByte(Asc(src.Chars(src.Length - 1)))
        originalSize = trailer.SetBytes(b0, b1, b2, b3)
        ' On little-endian machines a last byte of 128 or more makes Value negative, which is
        ' rejected here.
        If originalSize < 0 Then
            MsgBox("invalid gzip format #2")
            Return Nothing
        End If
        MsgBox("Original Size = " & originalSize.ToString())
        ' Ten bytes of header and eight of trailer surround the raw deflate data.
        body = src.Substring(10, src.Length - 18)
        src = Nothing
        ' A 100-character src leaves an 82-character body, indexes 10 through 91.
        bodyLength = body.Length
        ' The buffer holds twice originalSize characters, but uncompressRaw is told of only
        ' originalSize bytes and replaces that with the inflated length on success.
        bufferSize = originalSize * 2
        output = New String(Chr(0), bufferSize)
        srcPtr = Marshal.StringToHGlobalAnsi(body)
        destPtr = Marshal.StringToHGlobalAnsi(output)
        rc = uncompressRaw(destPtr, originalSize, srcPtr, bodyLength)
        MsgBox("Result = " & rc.ToString())
        output = Marshal.PtrToStringAnsi(destPtr, originalSize)
        Marshal.FreeHGlobal(srcPtr)
        Marshal.FreeHGlobal(destPtr)
        MsgBox(Left(output, originalSize))
        Return Left(output, originalSize)
    End Function

    ''' <summary>
    ''' Writes each byte of src as one character to test.txt.gz in the temp folder, with characters
    ''' outside ASCII stored as question marks, and returns [nix] whatever src holds.
    ''' </summary>
    Public Function DecompressGzipBuffer(ByRef src As Byte()) As String
        Dim i As Integer
        Dim writer As New System.IO.StreamWriter(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "test.txt.gz"), False, System.Text.Encoding.ASCII)
        For i = 0 To src.Length - 1
            writer.Write(Chr(src(i)))
        Next
        writer.Close()
        Return "[nix]"
    End Function

    ''' <summary>
    ''' Overlays four bytes on one Integer, so Value reads them in the machine's byte order; on
    ''' little-endian machines bytes 16, 39, 0, 0 give 16 + 39 × 256 = 10000.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit, Pack:=1)> _
    Public Structure GzipTrailer
        <FieldOffset(0)> Public Value As Integer
        <FieldOffset(0)> Public Byte0 As Byte
        <FieldOffset(1)> Public Byte1 As Byte
        <FieldOffset(2)> Public Byte2 As Byte
        <FieldOffset(3)> Public Byte3 As Byte

        Public Function SetBytes(ByVal b0 As Byte, ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte) As Integer
            Byte0 = b0
            Byte1 = b1
            Byte2 = b2
            Byte3 = b3
            Return Value
        End Function
    End Structure

End Module
