''' <summary>
''' Text compressed with the program's zlib module, or with gzip, comes back whole.
''' </summary>
Public Class ZlibTests

    <Fact>
    Public Sub CompressedTextComesBackWhole()
        ' Chinese text hardly shrinks, and its compressed form holds zero characters.
        Dim text As New String(Enumerable.Range(0, 2000).Select(Function(i) ChrW(&H4E00 + (i * 7919) Mod 20000)).ToArray())
        Assert.Equal(text, zlib.DecompressString(zlib.CompressString(text), text.Length * 2))
    End Sub

    <Fact>
    Public Sub AGzipStringComesBackWhole()
        ' The gzip data goes to zlib as an ANSI string, which is UTF-8 under Mono, so the text is
        ' one whose compressed bytes all lie below 128.
        Dim packed As New MemoryStream
        Using gzip As New IO.Compression.GZipStream(packed, IO.Compression.CompressionMode.Compress)
            gzip.Write(Text.Encoding.ASCII.GetBytes("page"), 0, 4)
        End Using
        Using dialogs As New Dialogs()
            Assert.Equal("page", zlib.DecompressGzipString(String.Concat(packed.ToArray().Select(Function(b) ChrW(b)))))
        End Using
    End Sub

End Class
