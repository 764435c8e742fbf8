' Converts between sitemap date strings and DateTime values. ParseDate accepts a date alone, or a
' date with time to minutes or seconds plus a numeric offset. FormatDate writes a DateTime back at
' the precision chosen by SitemapFormat.
Imports System.Text

''' <summary>
''' Precision of the dates written into the sitemap: day, minutes or seconds.
''' </summary>
Public Enum SitemapFormat
    Day
    Minutes
    Seconds
End Enum

Module DateUtils
    ''' <summary>
    ''' Each format must match the whole string, so at most one attempt succeeds and the checks
    ''' below just pick it. For example, "2004-07-01T09:05+00:00" matches only format2, while a
    ''' string matching none, such as "2004/07/01", yields the current time.
    ''' </summary>
    Public Function ParseDate(ByVal x As String) As System.DateTime

        Try
            '2004-07-01

            Dim r() As System.DateTime
            Dim ok() As Boolean
            r = New System.DateTime(3) {}
            ok = New Boolean(2) {}

            ok(0) = True
            ok(1) = True
            ok(2) = True

            Dim format1 As String
            Dim format2 As String
            Dim format3 As String
            Dim p As System.Globalization.DateTimeFormatInfo
            format1 = "yyyy'-'MM'-'dd"
            format2 = "yyyy'-'MM'-'ddTHH':'mmzzz"
            format3 = "yyyy'-'MM'-'ddTHH':'mm':'sszzz"
            ' Fixed en-US settings with useUserOverride False keep parsing independent of the
            ' machine's regional settings.
            p = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat


            Try
                r(0) = System.DateTime.ParseExact(x, format1, p)
            Catch
                ok(0) = False
            End Try

            Try
                r(1) = System.DateTime.ParseExact(x, format2, p)
            Catch
                ok(1) = False
            End Try

            Try
                r(2) = System.DateTime.ParseExact(x, format3, p)
            Catch
                ok(2) = False
            End Try

            If (ok(0)) Then
                Return r(0)
            ElseIf (ok(1)) Then
                Return r(1)
            ElseIf (ok(2)) Then
                Return r(2)
            End If

            Return System.DateTime.Now


        Catch ex As System.Exception
            ' If an exception escapes the inner handlers, its message is shown and the function
            ' ends without Return, so the caller gets the default DateTime (year 1).
            MsgBox(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' The offset is always written as +00:00 and x is written as given, with no time-zone
    ''' conversion. For example, 2004-07-01 09:05:03 with Seconds gives
    ''' "2004-07-01T09:05:03+00:00".
    ''' </summary>
    Public Function FormatDate(ByVal x As System.DateTime, ByVal format As SitemapFormat) As String
        Dim z As StringBuilder
        z = New StringBuilder(50)


        Select Case format

            Case SitemapFormat.Day
                z.AppendFormat("{0:0000}-{1:00}-{2:00}", x.Year, x.Month, x.Day)

            Case SitemapFormat.Minutes
                z.AppendFormat("{0:0000}-{1:00}-{2:00}", x.Year, x.Month, x.Day)
                z.AppendFormat("T{0:00}:{1:00}+00:00", x.Hour, x.Minute)

            Case SitemapFormat.Seconds
                z.AppendFormat("{0:0000}-{1:00}-{2:00}", x.Year, x.Month, x.Day)
                z.AppendFormat("T{0:00}:{1:00}:{2:00}+00:00", x.Hour, x.Minute, x.Second)

            ' Values outside the enum fall back to the Day form, for example "2004-07-01".
            Case Else
                z.AppendFormat("{0:0000}-{1:00}-{2:00}", x.Year, x.Month, x.Day)
        End Select

        Return z.ToString

    End Function

End Module
