''' <summary>
''' Pulls the values of one attribute on one tag, such as link targets, out of HTML text.
''' ExtractAttributeValues moves a single position through the text with three helpers:
''' readMatchingToken finds "&lt;", the tag name, the attribute and "=", skipAllIn steps over blanks
''' and quotes, and readUntilTerminating takes the value. Any failed step sends the scan back to
''' looking for the next "&lt;".
''' </summary>
Module HtmlParser
    ''' <summary>
    ''' States of ExtractAttributeValues, in the order a tag's parts are read.
    ''' </summary>
    Public Enum ParseState
        Token_Stag
        Token_Tag
        Token_Attr
        Token_Equal
        Token_Fileref
        Token_End
    End Enum

    ''' <summary>
    ''' Compares case-insensitively at pos; with search on, it moves one character at a time until
    ''' it finds a match. A match leaves pos just past the token and returns the token; otherwise it
    ''' returns "".
    ''' </summary>
    Private Function readMatchingToken(ByRef source As String, ByRef pos As Integer, _
        ByVal token As String, Optional ByVal [search] As Boolean = True) As String
        Dim result As String = ""
        Try
            Do
                ' Because the test is >=, a token that ends on the last character is not matched:
                ' in "x<" with pos 1, 1 + 1 >= 2 stops the loop.
                If pos + token.Length >= source.Length Then Exit Do
                If String.Compare(source, pos, token, 0, token.Length, True) = 0 Then
                    pos += token.Length
                    result = token
                Else
                    If Not [search] Then Exit Do
                    pos += 1
                End If
            Loop While result = ""
        Catch
            result = ""
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Advances pos past a run of characters found in token, in any order or count. It stops at the
    ''' first other character or at the end.
    ''' </summary>
    Private Sub skipAllIn(ByRef source As String, ByRef pos As Integer, ByVal token As String)
        Dim c As Char, ok As Boolean = True
        Try
            Do
                If pos >= source.Length Then Exit Do
                ok = False
                Dim tmp As CharEnumerator = token.GetEnumerator()
                While tmp.MoveNext()
                    c = tmp.Current
                    If source(pos) = c Then
                        pos += 1
                        ok = True
                        Exit While
                    End If
                End While
                If ok = False Then Exit Do
            Loop
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text from pos up to the nearest terminator, or the whole rest if there is none,
    ''' and leaves pos unchanged. After an error it shows a message and returns "[link]".
    ''' </summary>
    Private Function readUntilTerminating(ByRef source As String, ByRef pos As Integer, _
            ByRef expect As ParseState) As String
        Dim len As Integer = source.Length - pos, ix As Integer
        Dim term As Char, result As String = "[link]"
        Try
            Dim tmp As String = source.Substring(pos)
            For Each term In Constants.LinkTerminators
                ix = tmp.IndexOf(term)
                ' Keeping the smallest index picks the terminator that comes first in the text,
                ' not the first one in the list.
                If ix >= 0 And ix < len Then len = ix
            Next term
            result = tmp.Substring(0, len)
        Catch ex As Exception
            MsgBox(ex.Message & ": " & ex.StackTrace)
        End Try
        Return result
    End Function

    Function ExtractAttributeValues(ByRef text As String, ByRef [tag] As String, _
            ByRef [attr] As String) As ArrayList
        Dim pos As Integer
        Dim list As New ArrayList(100)
        Dim state As ParseState = ParseState.Token_Stag
        pos = 0
        Try
            If text Is Nothing Then Return list
            pos = text.IndexOf("<", 0)
            While pos >= 0
                Select Case state
                    Case ParseState.Token_Stag
                        ' search for tag <a
                        If readMatchingToken(text, pos, "<", True) = "" Then Exit While
                        state = ParseState.Token_Tag
                    Case ParseState.Token_Tag
                        ' expect tag 'a' right now
                        If readMatchingToken(text, pos, [tag], False) <> "" Then
                            state = ParseState.Token_Attr
                        Else
                            state = ParseState.Token_Stag
                        End If
                    Case ParseState.Token_Attr
                        ' expect attribute 'href' right now
                        If readMatchingToken(text, pos, [attr], True) <> "" Then
                            state = ParseState.Token_Equal
                        Else
                            state = ParseState.Token_Stag
                        End If
                    Case ParseState.Token_Equal
                        ' expect '='
                        If readMatchingToken(text, pos, "=", True) <> "" Then
                            state = ParseState.Token_Fileref
                        Else
                            state = ParseState.Token_Stag
                        End If
                    Case ParseState.Token_Fileref
                        ' expect a 'file-name-reference' .. here comes the link
                        ' maybe starts with '\t', ' ', '"',  '''
                        Dim skip As String = vbTab & " ""'"
                        skipAllIn(text, pos, skip)
                        state = ParseState.Token_End
                    Case ParseState.Token_End
                        ' expect the rest (until a terminating character)
                        list.Add(readUntilTerminating(text, pos, state).Trim(Constants.LinkTerminators))
                        state = ParseState.Token_Stag
                    Case Else
                        state = ParseState.Token_Stag
                End Select
            End While
        Catch e As System.Exception
            ' No message appears when the current thread has an abort requested; the values found
            ' so far are still returned.
            If (System.Threading.Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested) = 0 Then
                MsgBox(e.Message & ": " & e.StackTrace)
            End If
        End Try
        Return list
    End Function

End Module
