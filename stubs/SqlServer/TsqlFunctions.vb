' Stand-in for Microsoft SQL Server: the T-SQL built-in functions, the collation and LIKE that
' SQLite lacks, registered as SQLite functions on every database connection.
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Register hooks a Spanish case-insensitive collation and a set of T-SQL built-ins onto one SQLite
''' connection, and each function returns null when a needed argument is null. Text reaching numeric
''' functions passes through Num. Parsed types and compiled LIKE patterns sit in concurrent caches
''' that every registered connection shares, with the escape and the pattern joined by a NUL
''' character to form the key.
''' </summary>
Public Module TsqlFunctions
    ''' <summary>Case-insensitive, accent-sensitive Spanish comparison (as Modern_Spanish_CI_AS).</summary>
    Private ReadOnly Compare As CompareInfo = CultureInfo.GetCultureInfo("es-ES").CompareInfo
    Private ReadOnly Upper As TextInfo = CultureInfo.GetCultureInfo("es-ES").TextInfo
    Private ReadOnly typeCache As New Concurrent.ConcurrentDictionary(Of String, SqlType)
    Private ReadOnly likeCache As New Concurrent.ConcurrentDictionary(Of String, Regex)

    ''' <summary>T-SQL comparison of text: trailing blanks do not count.</summary>
    Public Function CompareText(a As String, b As String) As Integer
        Return Compare.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CompareOptions.IgnoreCase)
    End Function

    Public Sub Register(c As SqliteConnection)
        c.CreateCollation("TSQL", Function(a As String, b As String) CompareText(a, b))
        c.CreateFunction(Of Object, Object, Object)("tsql_add", AddressOf Add, True)
        c.CreateFunction(Of Object, Object)("tsql_num", AddressOf Num, True)
        c.CreateFunction(Of Object, String, Object)("tsql_conv", AddressOf Conv, True)
        c.CreateFunction(Of Object, String, Object)("tsql_tostr", AddressOf ToStr, True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_str", AddressOf Str, True)
        c.CreateFunction(Of Object, Object, Object)("tsql_left", Function(s, n) LeftRight(s, n, True), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_right", Function(s, n) LeftRight(s, n, False), True)
        c.CreateFunction(Of Object, Object)("tsql_upper", Function(s) If(IsNull(s), Nothing, Upper.ToUpper(CStr(s))), True)
        c.CreateFunction(Of Object, Object)("tsql_lower", Function(s) If(IsNull(s), Nothing, Upper.ToLower(CStr(s))), True)
        c.CreateFunction(Of String, Object, Object)("tsql_datepart", AddressOf DatePart, True)
        c.CreateFunction(Of String, Object, Object, Object)("tsql_datediff", AddressOf DateDiff, True)
        c.CreateFunction(Of Object)("tsql_getdate", Function() FormatDate(RoundToDateTime(Date.Now)), False)
        c.CreateFunction(Of Object, Object, Object)("tsql_eomonth", AddressOf EoMonth, True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_datefromparts", AddressOf DateFromParts, True)
        c.CreateFunction(Of Object, String)("tsql_objname", AddressOf ObjectName, True)
        c.CreateFunction(Of Object, Object, Object)("like", Function(p, v) [Like](p, v, Nothing), True)
        c.CreateFunction(Of Object, Object, Object, Object)("like", AddressOf [Like], True)
        c.CreateFunction(Of String, Object)("tsql_raise", AddressOf Raise, True)
    End Sub

    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function TypeOf_(code As String) As SqlType
        Return typeCache.GetOrAdd(code, Function(k) SqlType.FromCode(k))
    End Function

    ''' <summary>+ whose operand types were not known when translating: text + text concatenates.</summary>
    Private Function Add(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
        Dim x = Num(a), y = Num(b)
        If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) + CLng(y)
        Return Convert.ToDouble(x, Inv) + Convert.ToDouble(y, Inv)
    End Function

    Private Function Num(v As Object) As Object
        If IsNull(v) Then Return Nothing
        If TypeOf v Is String Then Return TextToNumber(CStr(v))
        If TypeOf v Is Byte() Then Throw New TsqlException(8114, 16, "Error converting data type varbinary to numeric.")
        Return v
    End Function

    Private Function Conv(v As Object, code As String) As Object
        Return ToStorage(If(IsNull(v), Nothing, v), TypeOf_(code))
    End Function

    ''' <summary>A value as text, as T-SQL converts the given source type to varchar.</summary>
    Private Function ToStr(v As Object, code As String) As Object
        If IsNull(v) Then Return Nothing
        Dim t = TypeOf_(code)
        If t IsNot Nothing AndAlso t.IsDate() AndAlso TypeOf v Is String Then
            Dim d = ToDate(v)
            If t.Kind = TKind.Date Then Return d.ToString("yyyy-MM-dd", Inv)
            Dim h = d.Hour Mod 12
            If h = 0 Then h = 12
            Return d.ToString("MMM", Inv) & " " & d.Day.ToString(Inv).PadLeft(2) & " " & d.Year & " " & h.ToString(Inv).PadLeft(2) & ":" & d.ToString("mm", Inv) & If(d.Hour < 12, "AM", "PM")
        End If
        If TypeOf v Is String Then Return v
        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
        Return NumberToText(v, t)
    End Function

    ''' <summary>STR(x, length = 10, decimals = 0): right-justified, rounded, '*' when it does not fit.</summary>
    Private Function Str(v As Object, lengthArg As Object, decimalsArg As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim len = If(IsNull(lengthArg), 10, CInt(Convert.ToInt64(Num(lengthArg))))
        Dim dec = If(IsNull(decimalsArg), 0, CInt(Convert.ToInt64(Num(decimalsArg))))
        If dec > 16 Then dec = 16
        Dim d = Convert.ToDouble(Num(v), Inv)
        Dim text = Math.Round(CDec(d), Math.Max(0, dec), MidpointRounding.AwayFromZero).ToString("F" & Math.Max(0, dec), Inv)
        If text.Length > len AndAlso dec > 0 Then
            ' T-SQL drops decimals before giving up
            Dim intPart = Math.Round(d, 0, MidpointRounding.AwayFromZero).ToString("F0", Inv)
            If intPart.Length <= len Then
                Dim room = len - intPart.Length - 1
                text = If(room > 0, Math.Round(CDec(d), room, MidpointRounding.AwayFromZero).ToString("F" & room, Inv), intPart)
            End If
        End If
        If text.Length > len Then Return New String("*"c, len)
        Return text.PadLeft(len)
    End Function

    Private Function LeftRight(s As Object, n As Object, left As Boolean) As Object
        If IsNull(s) OrElse IsNull(n) Then Return Nothing
        Dim text = If(TypeOf s Is String, CStr(s), NumberToText(s, Nothing))
        Dim k = CInt(Convert.ToInt64(Num(n)))
        If k < 0 Then Throw New TsqlException(536, 16, "Invalid length parameter passed to the " & If(left, "LEFT", "RIGHT") & " function.")
        If k >= text.Length Then Return text
        Return If(left, text.Substring(0, k), text.Substring(text.Length - k))
    End Function

    Private Function DatePart(part As String, v As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim d = ToDate(v)
        Select Case NormalizePart(part)
            Case "year" : Return CLng(d.Year)
            Case "month" : Return CLng(d.Month)
            Case "day" : Return CLng(d.Day)
            Case "hour" : Return CLng(d.Hour)
            Case "minute" : Return CLng(d.Minute)
            Case "second" : Return CLng(d.Second)
            Case "dayofyear" : Return CLng(d.DayOfYear)
            ' Weekday always counts Sunday as 1, which agrees with SQL Server only under its
            ' default SET DATEFIRST 7, since this stub ignores DATEFIRST.
            Case "weekday" : Return CLng(d.DayOfWeek) + 1L
            Case "quarter" : Return CLng((d.Month - 1) \ 3 + 1)
        End Select
        ' NormalizePart maps week and millisecond, but no case handles them here, so this stub
        ' raises error 155 for them, unlike SQL Server, whose DATEPART returns both.
        Throw New TsqlException(155, 15, "'" & part & "' is not a recognized datepart option.")
    End Function

    Public Function NormalizePart(part As String) As String
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y" : Return "dayofyear"
            Case "day", "dd", "d" : Return "day"
            Case "week", "wk", "ww" : Return "week"
            Case "weekday", "dw" : Return "weekday"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
        End Select
        Return part.ToLowerInvariant()
    End Function

    ''' <summary>DATEDIFF counts the boundaries of the part crossed between the two dates.</summary>
    Private Function DateDiff(part As String, a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim x = ToDate(a), y = ToDate(b)
        Select Case NormalizePart(part)
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year * 4 + (y.Month - 1) \ 3) - (x.Year * 4 + (x.Month - 1) \ 3))
            Case "month" : Return CLng((y.Year * 12 + y.Month) - (x.Year * 12 + x.Month))
            Case "day", "dayofyear", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week"
                Dim sx = x.Date.AddDays(-CInt(x.DayOfWeek)), sy = y.Date.AddDays(-CInt(y.DayOfWeek))
                Return CLng((sy - sx).TotalDays / 7)
            Case "hour" : Return CLng(Math.Round((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours))
            Case "minute" : Return CLng(Math.Round((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes))
            Case "second" : Return CLng(Math.Round((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds))
            Case "millisecond" : Return CLng(Math.Round((y - x).TotalMilliseconds))
        End Select
        ' Microsecond and nanosecond fall through to this error in the stub, although SQL Server's
        ' DATEDIFF accepts both.
        Throw New TsqlException(155, 15, "'" & part & "' is not a recognized datediff option.")
    End Function

    Private Function Trunc(d As Date, unit As Long) As Date
        Return New Date(d.Ticks - d.Ticks Mod unit)
    End Function

    Private Function EoMonth(v As Object, months As Object) As Object
        If IsNull(v) Then Return Nothing
        Dim d = ToDate(v).Date
        If Not IsNull(months) Then d = d.AddMonths(CInt(Convert.ToInt64(Num(months))))
        Return FormatDate(New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month)))
    End Function

    Private Function DateFromParts(y As Object, m As Object, d As Object) As Object
        If IsNull(y) OrElse IsNull(m) OrElse IsNull(d) Then Return Nothing
        Try
            Return FormatDate(New Date(CInt(Convert.ToInt64(Num(y))), CInt(Convert.ToInt64(Num(m))), CInt(Convert.ToInt64(Num(d)))))
        Catch ex As ArgumentOutOfRangeException
            Throw New TsqlException(289, 16, "Cannot construct data type date, some of the arguments have values which are not valid.")
        End Try
    End Function

    ''' <summary>OBJECT_ID's argument without schema and brackets.</summary>
    Private Function ObjectName(v As Object) As String
        If IsNull(v) Then Return Nothing
        Dim parts = CStr(v).Split("."c)
        Return parts(parts.Length - 1).Trim().Trim("["c, "]"c, """"c)
    End Function

    ''' <summary>T-SQL LIKE: % _ [set] [^set], case-insensitive and accent-sensitive, trailing blanks ignored.</summary>
    Private Function [Like](pattern As Object, value As Object, escape As Object) As Object
        If IsNull(pattern) OrElse IsNull(value) Then Return Nothing
        Dim p = If(TypeOf pattern Is String, CStr(pattern), NumberToText(pattern, Nothing))
        Dim v = If(TypeOf value Is String, CStr(value), NumberToText(value, Nothing))
        Dim esc = If(IsNull(escape), "", CStr(escape))
        Dim rx = likeCache.GetOrAdd(esc & ChrW(0) & p, Function(k) LikeRegex(p, esc))
        Return If(rx.IsMatch(v) OrElse rx.IsMatch(v.TrimEnd(" "c)), 1L, 0L)
    End Function

    Private Function LikeRegex(p As String, esc As String) As Regex
        Dim sb As New StringBuilder("^")
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            ' Only the first character of the escape string is used, and a longer one is accepted;
            ' SQL Server raises an error when the ESCAPE string is not exactly one character.
            If esc.Length > 0 AndAlso c = esc(0) AndAlso i + 1 < p.Length Then
                sb.Append(Regex.Escape(p(i + 1).ToString()))
                i += 2
                Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append(".")
                Case "["c
                    Dim close = p.IndexOf("]"c, i + 1)
                    If close < 0 Then
                        sb.Append("\[")
                    Else
                        Dim body = p.Substring(i + 1, close - i - 1)
                        Dim neg = body.StartsWith("^")
                        If neg Then body = body.Substring(1)
                        sb.Append("[").Append(If(neg, "^", "")).Append(body.Replace("\", "\\").Replace("[", "\[")).Append("]")
                        i = close
                    End If
                Case Else
                    sb.Append(Regex.Escape(c.ToString()))
            End Select
            i += 1
        End While
        sb.Append("$")
        Return New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
    End Function

    ''' <summary>Raises a T-SQL error from inside a statement (number|message).</summary>
    Private Function Raise(text As String) As Object
        Dim bar = text.IndexOf("|"c)
        Throw New TsqlException(CInt(text.Substring(0, bar)), 16, text.Substring(bar + 1))
    End Function
End Module
