' Decides what to do with a URL by testing it against filter rows in a ListView, top to bottom.
' Option Compare Text makes Like and the name comparisons case-insensitive.
Option Compare Text

Module UrlFilters
    Public Enum FilterAction
        Pass
        Drop
        NoIndex
    End Enum


    Public Function MatchesPattern(ByRef url As String, _
    ByRef pattern As String, ByRef type As String) As Boolean

        If (type = "wildcard") Then
            If (url Like pattern) Then Return True
            Return False
        End If

        ' Any type other than "wildcard" is read as a regular expression that may match anywhere
        ' in the url, while Like must match the whole url.
        Dim m As System.Text.RegularExpressions.Match
        Dim r As System.Text.RegularExpressions.Regex
        r = New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        m = r.Match(url)

        If (m.Success) Then Return True

        Return False
    End Function

    Public Function GetFilterAction(ByRef filters As System.Windows.Forms.ListView, ByRef _
    url As String) As FilterAction
        Dim l As System.Windows.Forms.ListViewItem
        For Each l In filters.Items
            If (MatchesPattern(url, l.SubItems(0).Text, l.SubItems(1).Text)) Then
                If (l.SubItems(2).Text = "drop") Then Return FilterAction.Drop
                If (l.SubItems(2).Text = "pass") Then Return FilterAction.Pass
                If (l.SubItems(2).Text = "noindex") Then Return FilterAction.NoIndex
            End If
        Next l

        ' If no row matches with a known action, the url is passed.
        Return FilterAction.Pass
    End Function


End Module
