' Stand-in for SQL Server: the built-in T-SQL functions the program's statements use, registered
' on each SQLite connection (CAST/CONVERT with styles, LEN, LEFT/RIGHT, CHARINDEX, date parts).
Imports System.Globalization
Imports Microsoft.Data.Sqlite

''' <summary>
''' Registers T-SQL style functions and a case-insensitive, trailing-space-ignoring collation on a
''' SQLite connection, so translated statements can call them by name. Most functions give null for
''' a null argument and raise SqlServerError with SQL Server's error numbers when a conversion
''' fails. LIKE patterns become regular expressions cached by pattern and escape character. CONVERT
''' picks a date format by style number and otherwise falls back to CastTo.
''' </summary>
Public Module SqlFunctions

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Function Str(v As Object) As String
        If IsNull(v) Then Return Nothing
        Return ValueText(v)
    End Function

    Private Function AsDate(v As Object) As Date?
        Dim d As Date
        If IsNull(v) OrElse Not TryDate(v, d) Then Return Nothing
        Return d
    End Function

    Public Sub Register(c As SqliteConnection)
        c.CreateCollation("CI_AS", Function(a As String, b As String) String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CultureInfo.InvariantCulture, CompareOptions.IgnoreCase))
        c.CreateFunction(Of Object, Object, Object)("like", Function(p, v) LikeMatch(p, v, Nothing), True)
        c.CreateFunction(Of Object, Object, Object, Object)("like", Function(p, v, e) LikeMatch(p, v, e), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_cast", Function(v, t) CastTo(v, CStr(t)), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_convert", Function(t, v) CastTo(v, CStr(t)), True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_convert", Function(t, v, s) ConvertStyle(CStr(t), v, s), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_left", Function(v, n) If(IsNull(v) OrElse IsNull(n), Nothing, Left(Str(v), CInt(n))), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_right", Function(v, n) If(IsNull(v) OrElse IsNull(n), Nothing, Right(Str(v), CInt(n))), True)
        c.CreateFunction(Of Object, Object)("LEN", Function(v) If(IsNull(v), Nothing, CObj(CLng(Str(v).TrimEnd(" "c).Length))), True)
        c.CreateFunction(Of Object, Object, Object)("CHARINDEX", Function(a, b) CharIndex(a, b, 1L), True)
        c.CreateFunction(Of Object, Object, Object, Object)("CHARINDEX", Function(a, b, s) CharIndex(a, b, s), True)
        c.CreateFunction(Of Object, Object)("YEAR", Function(v) DatePart("year", v), True)
        c.CreateFunction(Of Object, Object)("MONTH", Function(v) DatePart("month", v), True)
        c.CreateFunction(Of Object, Object)("DAY", Function(v) DatePart("day", v), True)
        c.CreateFunction(Of Object, Object, Object)("DATEPART", Function(p, v) DatePart(CStr(p), v), True)
        c.CreateFunction(Of Object, Object, Object, Object)("DATEADD", Function(p, n, v) DateAdd(CStr(p), n, v), True)
        c.CreateFunction(Of Object, Object, Object, Object)("DATEDIFF", Function(p, a, b) DateDiff(CStr(p), a, b), True)
        c.CreateFunction(Of Object, Object)("EOMONTH", Function(v)
                                                            Dim d = AsDate(v)
                                                            If Not d.HasValue Then Return Nothing
                                                            Return DateText(New Date(d.Value.Year, d.Value.Month, 1).AddMonths(1).AddDays(-1))
                                                        End Function, True)
        c.CreateFunction(Of Object, Object)("ISNUMERIC", Function(v)
                                                              Dim d As Double
                                                              Return CObj(If(Not IsNull(v) AndAlso ToDouble(v, d) AndAlso Not TypeOf v Is Boolean, 1L, 0L))
                                                          End Function, True)
        c.CreateFunction(Of Object)("NEWID", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
        c.CreateFunction(Of Object, Object)("SPACE", Function(n) If(IsNull(n), Nothing, New String(" "c, CInt(n))), True)
        c.CreateFunction(Of Object, Object, Object)("REPLICATE", Function(v, n) If(IsNull(v) OrElse IsNull(n), Nothing, String.Concat(Enumerable.Repeat(Str(v), CInt(n)))), True)
        c.CreateFunction(Of Object, Object)("FLOOR", Function(v) If(IsNull(v), Nothing, CObj(Math.Floor(CDbl(v)))), True)
        c.CreateFunction(Of Object, Object)("CEILING", Function(v) If(IsNull(v), Nothing, CObj(Math.Ceiling(CDbl(v)))), True)
        c.CreateFunction(Of Object, Object, Object)("POWER", Function(a, b) If(IsNull(a) OrElse IsNull(b), Nothing, CObj(Math.Pow(CDbl(a), CDbl(b)))), True)
    End Sub

    Private ReadOnly _likeCache As New System.Collections.Concurrent.ConcurrentDictionary(Of String, System.Text.RegularExpressions.Regex)

    ' LIKE as SQL Server's case-insensitive collation does it: % _ [set] [^set], any letter case
    Private Function LikeMatch(p As Object, v As Object, esc As Object) As Object
        If IsNull(p) OrElse IsNull(v) Then Return Nothing
        Dim pattern = Str(p)
        Dim escChar = If(IsNull(esc), "", Str(esc))
        Dim rx = _likeCache.GetOrAdd(pattern & ChrW(0) & escChar,
            Function(k)
                Dim sb As New Text.StringBuilder("^")
                Dim i = 0
                While i < pattern.Length
                    Dim ch = pattern(i)
                    If escChar <> "" AndAlso ch = escChar(0) AndAlso i + 1 < pattern.Length Then
                        sb.Append(Text.RegularExpressions.Regex.Escape(pattern(i + 1).ToString())) : i += 2 : Continue While
                    End If
                    If ch = "%"c Then
                        sb.Append(".*")
                    ElseIf ch = "_"c Then
                        sb.Append("."c)
                    ElseIf ch = "["c AndAlso pattern.IndexOf("]"c, i + 1) > i Then
                        Dim e = pattern.IndexOf("]"c, i + 1)
                        Dim body = pattern.Substring(i + 1, e - i - 1)
                        Dim neg = body.StartsWith("^")
                        If neg Then body = body.Substring(1)
                        sb.Append(If(neg, "[^", "[")).Append(body.Replace("\", "\\")).Append("]"c)
                        i = e
                    Else
                        sb.Append(Text.RegularExpressions.Regex.Escape(ch.ToString()))
                    End If
                    i += 1
                End While
                sb.Append("$"c)
                Return New Text.RegularExpressions.Regex(sb.ToString(), Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline Or Text.RegularExpressions.RegexOptions.CultureInvariant)
            End Function)
        Return If(rx.IsMatch(Str(v)), 1L, 0L)
    End Function

    Private Function CharIndex(a As Object, b As Object, s As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim start = Math.Max(0, CInt(If(IsNull(s), 1L, s)) - 1)
        Dim hay = Str(b)
        If start > hay.Length Then Return 0L
        Return CLng(hay.IndexOf(Str(a), start, StringComparison.OrdinalIgnoreCase) + 1)
    End Function

    Private Function TypeArgs(t As String, ByRef baseType As String) As String()
        Dim p = t.IndexOf("("c)
        baseType = If(p < 0, t, t.Substring(0, p)).Trim().ToUpperInvariant()
        If p < 0 Then Return New String() {}
        Return t.Substring(p + 1).TrimEnd(")"c).Split(","c)
    End Function

    Public Function CastTo(v As Object, t As String) As Object
        If IsNull(v) Then Return Nothing
        Dim baseType As String = Nothing
        Dim args = TypeArgs(t, baseType)
        Dim d As Double
        Dim fam = ColumnInfo.Family(baseType)
        ' blank text is 0 as an integer, bit or float
        If TypeOf v Is String AndAlso CStr(v).Trim() = "" AndAlso (fam = "int" OrElse fam = "bit" OrElse fam = "float") Then v = 0L
        Select Case fam
            Case "bit"
                If Not ToDouble(v, d) Then Throw New SqlServerError(245, 16, $"Conversion failed when converting the value '{Str(v)}' to data type bit.")
                Return If(d <> 0, 1L, 0L)
            Case "int"
                If Not ToDouble(v, d) Then Throw New SqlServerError(245, 16, $"Conversion failed when converting the value '{Str(v)}' to data type int.")
                Return CLng(Math.Truncate(d))
            Case "float"
                If Not ToDouble(v, d) Then Throw New SqlServerError(8114, 16, "Error converting data type to float.")
                Return d
            Case "decimal"
                If Not ToDouble(v, d) Then Throw New SqlServerError(8114, 16, "Error converting data type to numeric.")
                ' Precision is ignored and the result is a rounded Double, so a value too large
                ' for the declared type comes back instead of raising SQL Server's arithmetic
                ' overflow error.
                Dim scale = If(args.Length > 1, CInt(Val(args(1))), 0)
                If baseType.EndsWith("MONEY") Then scale = 4
                Return Math.Round(d, scale, MidpointRounding.AwayFromZero)
            Case "datetime"
                Dim dt As Date
                If Not TryDate(v, dt) Then Throw New SqlServerError(241, 16, "Conversion failed when converting date and/or time from character string.")
                If baseType = "DATE" Then dt = dt.Date
                ' TIME yields a datetime text on 1900-01-01, not a time-only value as SQL Server
                ' returns.
                If baseType = "TIME" Then dt = New Date(1900, 1, 1) + dt.TimeOfDay
                Return DateText(dt)
            Case "binary"
                If TypeOf v Is Byte() Then Return v
                ' Text becomes UTF-8 bytes and any length is ignored, while SQL Server uses code
                ' page or UTF-16 bytes and pads or cuts to binary(n).
                Return System.Text.Encoding.UTF8.GetBytes(Str(v))
            Case "text"
                Dim s As String
                If TypeOf v Is Double Then
                    ' A float prints in fixed notation with up to ten decimals, while SQL Server's
                    ' CAST to varchar keeps six significant digits and may use exponent form.
                    s = CDbl(v).ToString("0.##########", Inv)
                ElseIf TypeOf v Is Byte() Then
                    s = System.Text.Encoding.UTF8.GetString(DirectCast(v, Byte()))
                Else
                    s = Str(v)
                End If
                Dim n As Integer
                If args.Length > 0 AndAlso Integer.TryParse(args(0).Trim(), n) AndAlso s.Length > n Then s = s.Substring(0, n)
                If args.Length = 0 AndAlso s.Length > 30 Then s = s.Substring(0, 30)
                Return s
        End Select
        Return v
    End Function

    Private Function ConvertStyle(t As String, v As Object, style As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim baseType As String = Nothing
        Dim args = TypeArgs(t, baseType)
        Dim fam = ColumnInfo.Family(baseType)
        Dim st = If(IsNull(style), 0, CInt(style))
        Dim fmt As String = Nothing
        Select Case st
            Case 1 : fmt = "MM/dd/yy"
            Case 101 : fmt = "MM/dd/yyyy"
            Case 2 : fmt = "yy.MM.dd"
            Case 102 : fmt = "yyyy.MM.dd"
            Case 3 : fmt = "dd/MM/yy"
            Case 103 : fmt = "dd/MM/yyyy"
            Case 4 : fmt = "dd.MM.yy"
            Case 104 : fmt = "dd.MM.yyyy"
            Case 5 : fmt = "dd-MM-yy"
            Case 105 : fmt = "dd-MM-yyyy"
            Case 106 : fmt = "dd MMM yyyy"
            Case 108, 8 : fmt = "HH:mm:ss"
            Case 110 : fmt = "MM-dd-yyyy"
            Case 111 : fmt = "yyyy/MM/dd"
            Case 112 : fmt = "yyyyMMdd"
            Case 120, 20 : fmt = "yyyy-MM-dd HH:mm:ss"
            Case 121, 21 : fmt = "yyyy-MM-dd HH:mm:ss.fff"
            Case 23 : fmt = "yyyy-MM-dd"
            Case 126 : fmt = "yyyy-MM-ddTHH:mm:ss.fff"
        End Select
        ' Styles outside this list, including valid SQL Server ones such as 100, are treated as a
        ' plain CAST.
        If fmt Is Nothing Then Return CastTo(v, t)
        Dim d As Date
        ' A string that parses as a date is reformatted by the style, whereas SQL Server ignores
        ' the style when converting character data to character data.
        If fam = "text" AndAlso TypeOf v Is String AndAlso TryDate(v, d) Then
            Dim s = d.ToString(fmt, Inv)
            Dim n As Integer
            If args.Length > 0 AndAlso Integer.TryParse(args(0).Trim(), n) AndAlso s.Length > n Then s = s.Substring(0, n)
            Return s
        End If
        If fam = "datetime" AndAlso TypeOf v Is String AndAlso DateTime.TryParseExact(CStr(v).Trim(), fmt, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
            Return CastTo(DateText(d), t)
        End If
        Return CastTo(v, t)
    End Function

    Private Function DatePart(part As String, v As Object) As Object
        Dim d = AsDate(v)
        If Not d.HasValue Then Return Nothing
        Dim x = d.Value
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return CLng(x.Year)
            Case "quarter", "qq", "q" : Return CLng((x.Month - 1) \ 3 + 1)
            Case "month", "mm", "m" : Return CLng(x.Month)
            Case "dayofyear", "dy", "y" : Return CLng(x.DayOfYear)
            Case "day", "dd", "d" : Return CLng(x.Day)
            Case "week", "wk", "ww" : Return CLng(CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(x, CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
            Case "iso_week", "isowk", "isoww" : Return CLng(ISOWeek.GetWeekOfYear(x))
            ' Weekday and week always count Sunday as the first day, as under SQL Server's default
            ' DATEFIRST of 7; SET DATEFIRST has no effect here.
            Case "weekday", "dw", "w" : Return CLng(x.DayOfWeek + 1)
            Case "hour", "hh" : Return CLng(x.Hour)
            Case "minute", "mi", "n" : Return CLng(x.Minute)
            Case "second", "ss", "s" : Return CLng(x.Second)
            Case "millisecond", "ms" : Return CLng(x.Millisecond)
        End Select
        Throw New SqlServerError(155, 15, $"'{part}' is not a recognized datepart option.")
    End Function

    Private Function DateAdd(part As String, n As Object, v As Object) As Object
        Dim d = AsDate(v)
        If Not d.HasValue OrElse IsNull(n) Then Return Nothing
        Dim k = CInt(Math.Truncate(CDbl(n)))
        Dim x = d.Value
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : x = x.AddYears(k)
            Case "quarter", "qq", "q" : x = x.AddMonths(3 * k)
            Case "month", "mm", "m" : x = x.AddMonths(k)
            Case "day", "dd", "d", "dayofyear", "dy", "y", "weekday", "dw", "w" : x = x.AddDays(k)
            Case "week", "wk", "ww" : x = x.AddDays(7 * k)
            Case "hour", "hh" : x = x.AddHours(k)
            Case "minute", "mi", "n" : x = x.AddMinutes(k)
            Case "second", "ss", "s" : x = x.AddSeconds(k)
            Case "millisecond", "ms" : x = x.AddMilliseconds(k)
            Case Else : Throw New SqlServerError(155, 15, $"'{part}' is not a recognized dateadd option.")
        End Select
        Return DateText(x)
    End Function

    Private Function DateDiff(part As String, a As Object, b As Object) As Object
        Dim da = AsDate(a), db = AsDate(b)
        If Not da.HasValue OrElse Not db.HasValue Then Return Nothing
        Dim x = da.Value, y = db.Value
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return CLng(y.Year - x.Year)
            Case "quarter", "qq", "q" : Return CLng((y.Year - x.Year) * 4 + (y.Month - 1) \ 3 - (x.Month - 1) \ 3)
            Case "month", "mm", "m" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
            Case "day", "dd", "d", "dayofyear", "dy", "y" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week", "wk", "ww" : Return CLng((y.Date.AddDays(-y.DayOfWeek) - x.Date.AddDays(-x.DayOfWeek)).TotalDays / 7)
            Case "hour", "hh" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes))
            Case "second", "ss", "s" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds))
            Case "millisecond", "ms" : Return CLng(Math.Floor((y - x).TotalMilliseconds))
        End Select
        Throw New SqlServerError(155, 15, $"'{part}' is not a recognized datediff option.")
    End Function

    Private Function Trunc(d As Date, unit As Long) As Date
        Return New Date(d.Ticks - d.Ticks Mod unit)
    End Function
End Module
