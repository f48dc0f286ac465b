' Stand-in for Microsoft SQL Server: the T-SQL data types the stand-in knows, how each is kept in
' SQLite, and the conversions between stored values, T-SQL values and CLR values.

Public Enum TKind
    Unknown = 0
    Null
    Bit
    TinyInt
    SmallInt
    Int
    BigInt
    SmallMoney
    Money
    [Decimal]
    Real
    Float
    [Date]
    SmallDateTime
    DateTime
    DateTime2
    [Char]
    VarChar
    Text
    NChar
    NVarChar
    NText
    Binary
    VarBinary
    Image
    UniqueIdentifier
End Enum

''' <summary>A T-SQL type: kind plus length (characters or bytes, -1 = MAX), precision and scale.</summary>
Public Class SqlType
    Public ReadOnly Kind As TKind
    Public ReadOnly Length As Integer
    Public ReadOnly Precision As Integer
    Public ReadOnly Scale As Integer

    Public Sub New(kind As TKind, Optional length As Integer = 0, Optional precision As Integer = 0, Optional scale As Integer = 0)
        Me.Kind = kind
        Me.Length = length
        Me.Precision = precision
        Me.Scale = scale
    End Sub

    Public Shared ReadOnly Unknown As New SqlType(TKind.Unknown)
    Public Shared ReadOnly Null As New SqlType(TKind.Null)
    Public Shared ReadOnly Int As New SqlType(TKind.Int)
    Public Shared ReadOnly BigInt As New SqlType(TKind.BigInt)
    Public Shared ReadOnly SmallInt As New SqlType(TKind.SmallInt)
    Public Shared ReadOnly Bit As New SqlType(TKind.Bit)
    Public Shared ReadOnly Float As New SqlType(TKind.Float)
    Public Shared ReadOnly Money As New SqlType(TKind.Money)
    Public Shared ReadOnly DateTime As New SqlType(TKind.DateTime)
    Public Shared ReadOnly [Date] As New SqlType(TKind.Date)
    Public Shared ReadOnly VarBinaryMax As New SqlType(TKind.VarBinary, -1)

    Public Shared Function VarChar(length As Integer) As SqlType
        Return New SqlType(TKind.VarChar, length)
    End Function

    Public Shared Function NVarChar(length As Integer) As SqlType
        Return New SqlType(TKind.NVarChar, length)
    End Function

    Public Function IsString() As Boolean
        Select Case Kind
            Case TKind.Char, TKind.VarChar, TKind.Text, TKind.NChar, TKind.NVarChar, TKind.NText
                Return True
        End Select
        Return False
    End Function

    Public Function IsInteger() As Boolean
        Select Case Kind
            Case TKind.Bit, TKind.TinyInt, TKind.SmallInt, TKind.Int, TKind.BigInt
                Return True
        End Select
        Return False
    End Function

    Public Function IsNumeric() As Boolean
        Select Case Kind
            Case TKind.Bit, TKind.TinyInt, TKind.SmallInt, TKind.Int, TKind.BigInt, TKind.SmallMoney, TKind.Money, TKind.Decimal, TKind.Real, TKind.Float
                Return True
        End Select
        Return False
    End Function

    Public Function IsDate() As Boolean
        Select Case Kind
            Case TKind.Date, TKind.SmallDateTime, TKind.DateTime, TKind.DateTime2
                Return True
        End Select
        Return False
    End Function

    Public Function IsBinary() As Boolean
        Return Kind = TKind.Binary OrElse Kind = TKind.VarBinary OrElse Kind = TKind.Image
    End Function

    ''' <summary>Unknown or NULL: the type is taken from the values at run time.</summary>
    Public Function IsOpen() As Boolean
        Return Kind = TKind.Unknown OrElse Kind = TKind.Null
    End Function

    ''' <summary>T-SQL data type precedence (higher wins in an expression).</summary>
    Public Function Precedence() As Integer
        Select Case Kind
            Case TKind.DateTime2 : Return 30
            Case TKind.DateTime : Return 29
            Case TKind.SmallDateTime : Return 28
            Case TKind.Date : Return 27
            Case TKind.Float : Return 26
            Case TKind.Real : Return 25
            Case TKind.Decimal : Return 24
            Case TKind.Money : Return 23
            Case TKind.SmallMoney : Return 22
            Case TKind.BigInt : Return 21
            Case TKind.Int : Return 20
            Case TKind.SmallInt : Return 19
            Case TKind.TinyInt : Return 18
            Case TKind.Bit : Return 17
            Case TKind.NText : Return 16
            Case TKind.Text : Return 15
            Case TKind.Image : Return 14
            Case TKind.UniqueIdentifier : Return 13
            Case TKind.NVarChar : Return 12
            Case TKind.NChar : Return 11
            Case TKind.VarChar : Return 10
            Case TKind.Char : Return 9
            Case TKind.VarBinary : Return 8
            Case TKind.Binary : Return 7
            Case TKind.Null : Return 1
        End Select
        Return 0
    End Function

    ''' <summary>The type of the higher precedence, as T-SQL picks it for an operator or CASE.</summary>
    Public Shared Function Higher(a As SqlType, b As SqlType) As SqlType
        If a Is Nothing OrElse a.IsOpen() Then Return If(b Is Nothing OrElse b.Kind = TKind.Null, If(a, SqlType.Unknown), b)
        If b Is Nothing OrElse b.IsOpen() Then Return a
        If a.IsString() AndAlso b.IsString() Then
            Dim k = If(a.Precedence() >= b.Precedence(), a.Kind, b.Kind)
            Dim len = If(a.Length = -1 OrElse b.Length = -1, -1, Math.Max(a.Length, b.Length))
            Return New SqlType(k, len)
        End If
        If a.Kind = TKind.Decimal AndAlso b.Kind = TKind.Decimal Then
            Dim s = Math.Max(a.Scale, b.Scale)
            Return New SqlType(TKind.Decimal, 0, Math.Min(38, Math.Max(a.Precision - a.Scale, b.Precision - b.Scale) + s), s)
        End If
        Return If(a.Precedence() >= b.Precedence(), a, b)
    End Function

    ''' <summary>The column type written in the SQLite table: sets the affinity.</summary>
    Public Function StorageDeclaration() As String
        If IsInteger() Then Return "INTEGER"
        If IsNumeric() Then Return "REAL"
        If IsDate() Then Return "TEXT"
        If IsString() Then Return "TEXT COLLATE TSQL"
        If IsBinary() Then Return "BLOB"
        Return "TEXT"
    End Function

    ''' <summary>Name as INFORMATION_SCHEMA and the catalog show it (lower case, as SQL Server does).</summary>
    Public Function TypeName() As String
        Select Case Kind
            Case TKind.Decimal : Return "decimal"
            Case TKind.Date : Return "date"
            Case TKind.Char : Return "char"
            Case TKind.NChar : Return "nchar"
            Case TKind.Text : Return "text"
            Case TKind.NText : Return "ntext"
        End Select
        Return Kind.ToString().ToLowerInvariant()
    End Function

    Public Overrides Function ToString() As String
        If IsString() OrElse Kind = TKind.VarBinary OrElse Kind = TKind.Binary Then
            Return TypeName() & "(" & If(Length = -1, "max", Length.ToString()) & ")"
        End If
        If Kind = TKind.Decimal Then Return "decimal(" & Precision & "," & Scale & ")"
        Return TypeName()
    End Function

    ''' <summary>Type from a T-SQL type name and its arguments (from CREATE TABLE, CONVERT, the catalog).</summary>
    Public Shared Function FromName(name As String, Optional a1 As Integer = 0, Optional a2 As Integer = 0, Optional hasArgs As Boolean = False) As SqlType
        Select Case name.ToLowerInvariant()
            Case "bit" : Return New SqlType(TKind.Bit)
            Case "tinyint" : Return New SqlType(TKind.TinyInt)
            Case "smallint" : Return New SqlType(TKind.SmallInt)
            Case "int", "integer" : Return New SqlType(TKind.Int)
            Case "bigint" : Return New SqlType(TKind.BigInt)
            Case "smallmoney" : Return New SqlType(TKind.SmallMoney, 0, 10, 4)
            Case "money" : Return New SqlType(TKind.Money, 0, 19, 4)
            Case "decimal", "numeric", "dec"
                Return New SqlType(TKind.Decimal, 0, If(hasArgs, a1, 18), If(hasArgs, a2, 0))
            Case "real" : Return New SqlType(TKind.Real)
            Case "float" : Return New SqlType(If(hasArgs AndAlso a1 > 0 AndAlso a1 <= 24, TKind.Real, TKind.Float))
            Case "date" : Return New SqlType(TKind.Date)
            Case "smalldatetime" : Return New SqlType(TKind.SmallDateTime)
            Case "datetime" : Return New SqlType(TKind.DateTime)
            Case "datetime2" : Return New SqlType(TKind.DateTime2)
            ' CAST and CONVERT to char or varchar without a length give length 30 in SQL Server.
            ' This stub gives length 1 in every use.
            Case "char" : Return New SqlType(TKind.Char, If(hasArgs, a1, 1))
            Case "varchar" : Return New SqlType(TKind.VarChar, If(hasArgs, a1, 1))
            Case "text" : Return New SqlType(TKind.Text, -1)
            Case "nchar" : Return New SqlType(TKind.NChar, If(hasArgs, a1, 1))
            Case "nvarchar", "sysname" : Return New SqlType(TKind.NVarChar, If(hasArgs, a1, If(name.ToLowerInvariant() = "sysname", 128, 1)))
            Case "ntext" : Return New SqlType(TKind.NText, -1)
            Case "binary" : Return New SqlType(TKind.Binary, If(hasArgs, a1, 1))
            Case "varbinary" : Return New SqlType(TKind.VarBinary, If(hasArgs, a1, 1))
            Case "image" : Return New SqlType(TKind.Image, -1)
            Case "uniqueidentifier" : Return New SqlType(TKind.UniqueIdentifier)
        End Select
        ' Types this stub does not know, such as time, datetimeoffset, xml and sql_variant, give
        ' Nothing here, while SQL Server accepts them.
        Return Nothing
    End Function

    ''' <summary>Code passed to the stand-in's SQLite functions that convert to this type.</summary>
    Public Function Code() As String
        Return ToString()
    End Function

    Public Shared Function FromCode(code As String) As SqlType
        Dim name = code, a1 = 0, a2 = 0, hasArgs = False
        Dim p = code.IndexOf("("c)
        If p > 0 Then
            name = code.Substring(0, p)
            Dim args = code.Substring(p + 1).TrimEnd(")"c).Split(","c)
            hasArgs = True
            a1 = If(args(0).Trim().ToLowerInvariant() = "max", -1, CInt(args(0)))
            If args.Length > 1 Then a2 = CInt(args(1))
        End If
        If name = "unknown" OrElse name = "null" Then Return SqlType.Unknown
        Return FromName(name, a1, a2, hasArgs)
    End Function
End Class

''' <summary>Value conversions shared by the functions, the parameters and the results.</summary>
Public Module Values
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Private ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.ff", "yyyy-MM-dd HH:mm:ss.f", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm",
        "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.fff", "yyyyMMdd HH:mm", "yyyyMMdd H:mm:ss",
        "yyyy-MM-dd HH:mm:ss.fffffff", "yyyy-MM-dd HH:mm:ss.ffffff", "yyyy-MM-dd HH:mm:ss.fffff", "yyyy-MM-dd HH:mm:ss.ffff"}

    ''' <summary>Reads a date in one of the forms T-SQL accepts whatever the language (ISO, yyyyMMdd).</summary>
    Public Function TryParseDate(s As String, ByRef d As Date) As Boolean
        ' SQL Server also reads other date forms, such as month names, depending on the session's
        ' language and DATEFORMAT. This stub reads only the fixed list above.
        Return Date.TryParseExact(s.Trim(), DateFormats, Inv, DateTimeStyles.None, d)
    End Function

    Public Function FormatDate(d As Date) As String
        Return d.ToString(DateFormat, Inv)
    End Function

    ''' <summary>A stored or given value as a date; raises T-SQL's error 241 for text that is no date.</summary>
    Public Function ToDate(v As Object) As Date
        If TypeOf v Is Date Then Return CDate(v)
        If TypeOf v Is String Then
            Dim d As Date
            If TryParseDate(CStr(v), d) Then Return d
            Throw New TsqlException(241, 16, "Conversion failed when converting date and/or time from character string.")
        End If
        ' SQL Server treats a number as days from 1900-01-01 only for datetime and smalldatetime,
        ' and refuses the conversion for date and datetime2. This stub converts numbers for every
        ' date type.
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New Date(1900, 1, 1).AddDays(Convert.ToDouble(v))
        Throw New TsqlException(241, 16, "Conversion failed when converting date and/or time from character string.")
    End Function

    ''' <summary>Text to a number as T-SQL's implicit conversion does (blanks allowed, error 245 otherwise).</summary>
    Public Function TextToNumber(s As String) As Object
        Dim t = s.Trim()
        If t.Length = 0 Then Return 0L
        Dim l As Long
        If Long.TryParse(t, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
        Dim d As Double
        ' SQL Server fails with error 245 when text with a decimal point is converted to an
        ' integer type. This stub returns a Double that the integer paths truncate, and its
        ' message always names varchar and int whatever the target is.
        If Double.TryParse(t, NumberStyles.Float, Inv, d) Then Return d
        Throw New TsqlException(245, 16, "Conversion failed when converting the varchar value '" & s & "' to data type int.")
    End Function

    ''' <summary>A number as text the way T-SQL converts it to varchar.</summary>
    Public Function NumberToText(v As Object, t As SqlType) As String
        If TypeOf v Is Long Then
            If t IsNot Nothing AndAlso (t.Kind = TKind.Money OrElse t.Kind = TKind.SmallMoney) Then Return CLng(v).ToString(Inv) & ".00"
            If t IsNot Nothing AndAlso t.Kind = TKind.Decimal AndAlso t.Scale > 0 Then Return CDec(CLng(v)).ToString("F" & t.Scale, Inv)
            Return CLng(v).ToString(Inv)
        End If
        If TypeOf v Is Double Then
            Dim d = CDbl(v)
            If t IsNot Nothing Then
                Select Case t.Kind
                    Case TKind.Money, TKind.SmallMoney : Return Math.Round(d, 2, MidpointRounding.AwayFromZero).ToString("F2", Inv)
                    Case TKind.Decimal : Return Math.Round(d, t.Scale, MidpointRounding.AwayFromZero).ToString("F" & t.Scale, Inv)
                    Case TKind.Int, TKind.SmallInt, TKind.TinyInt, TKind.BigInt, TKind.Bit : Return CLng(Math.Truncate(d)).ToString(Inv)
                End Select
            End If
            ' float and real: at most 6 significant digits, as T-SQL's default style 0
            If d = Math.Truncate(d) AndAlso Math.Abs(d) < 1000000.0 Then Return d.ToString("0", Inv)
            Dim g = d.ToString("G6", Inv)
            If g.Contains("E") Then g = g.Replace("E+0", "e+00").Replace("E-0", "e-00").Replace("E+", "e+").Replace("E-", "e-")
            Return g
        End If
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>Converts a value to the stored form of type t (what INSERT and UPDATE keep).</summary>
    Public Function ToStorage(v As Object, t As SqlType) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If t Is Nothing OrElse t.IsOpen() Then Return v
        If t.IsInteger() Then
            Dim n As Object = v
            If t.Kind = TKind.Bit AndAlso TypeOf n Is String AndAlso (String.Equals(CStr(n), "true", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(CStr(n), "false", StringComparison.OrdinalIgnoreCase)) Then
                Return If(String.Equals(CStr(n), "true", StringComparison.OrdinalIgnoreCase), 1L, 0L)
            End If
            If TypeOf n Is String Then n = TextToNumber(CStr(n))
            If TypeOf n Is Byte() Then Throw New TsqlException(206, 16, "Operand type clash: varbinary is incompatible with " & t.TypeName())
            Dim l As Long
            If TypeOf n Is Double Then
                Dim d = CDbl(n)
                l = CLng(Math.Truncate(d))
            Else
                l = Convert.ToInt64(n)
            End If
            If t.Kind = TKind.Bit Then Return If(l <> 0, 1L, 0L)
            Dim lo As Long, hi As Long
            Select Case t.Kind
                Case TKind.TinyInt : lo = 0 : hi = 255
                Case TKind.SmallInt : lo = Short.MinValue : hi = Short.MaxValue
                Case TKind.Int : lo = Integer.MinValue : hi = Integer.MaxValue
                Case Else : lo = Long.MinValue : hi = Long.MaxValue
            End Select
            If l < lo OrElse l > hi Then Throw New TsqlException(220, 16, "Arithmetic overflow error for data type " & t.TypeName() & ", value = " & l & ".")
            Return l
        End If
        If t.IsNumeric() Then
            Dim n As Object = v
            If TypeOf n Is String Then n = TextToNumber(CStr(n))
            Dim d = Convert.ToDouble(n, Inv)
            Select Case t.Kind
                Case TKind.Money, TKind.SmallMoney : d = Math.Round(d, 4, MidpointRounding.AwayFromZero)
                ' SQL Server raises an arithmetic overflow when a value exceeds the decimal
                ' precision. This stub only rounds to the scale, keeps the value as a Double and
                ' never checks the precision.
                Case TKind.Decimal : d = Math.Round(d, t.Scale, MidpointRounding.AwayFromZero)
                Case TKind.Real : d = CDbl(CSng(d))
            End Select
            Return d
        End If
        If t.IsDate() Then
            Dim d = ToDate(v)
            If t.Kind = TKind.Date Then d = d.Date
            If t.Kind = TKind.SmallDateTime Then d = New Date(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).AddMinutes(If(d.Second >= 30, 1, 0))
            If t.Kind = TKind.DateTime Then d = RoundToDateTime(d)
            Return FormatDate(d)
        End If
        If t.IsString() Then
            Dim s As String
            If TypeOf v Is String Then
                s = CStr(v)
            ElseIf TypeOf v Is Byte() Then
                ' Bytes become a string here as UTF-16, while SQL Server reads them in the code
                ' page when the target is char or varchar.
                s = Encoding.Unicode.GetString(CType(v, Byte()))
            Else
                s = NumberToText(v, Nothing)
            End If
            If t.Length > 0 AndAlso s.Length > t.Length Then
                If s.Substring(t.Length).Trim(" "c).Length > 0 Then Throw New TsqlException(8152, 16, "String or binary data would be truncated.")
                s = s.Substring(0, t.Length)
            End If
            If (t.Kind = TKind.Char OrElse t.Kind = TKind.NChar) AndAlso s.Length < t.Length Then s = s.PadRight(t.Length)
            Return s
        End If
        If t.IsBinary() Then
            If TypeOf v Is Byte() Then Return v
            ' SQL Server converts varchar to binary as one byte per character in the code page.
            ' This stub gives UTF-16 bytes for every string.
            If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
            ' SQL Server converts an int to binary as four big-endian bytes. BitConverter here
            ' gives eight bytes in the machine's order, which is little-endian on common
            ' platforms.
            Return BitConverter.GetBytes(Convert.ToInt64(v))
        End If
        Return v
    End Function

    ''' <summary>datetime keeps time in 1/300 s steps.</summary>
    Public Function RoundToDateTime(d As Date) As Date
        Dim ticks300 = Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond)
        Return d.Date.AddTicks(CLng(Math.Round(ticks300 * TimeSpan.TicksPerSecond / 300.0 / TimeSpan.TicksPerMillisecond)) * TimeSpan.TicksPerMillisecond)
    End Function

    ''' <summary>A stored value as the CLR value SqlClient returns for type t.</summary>
    Public Function ToClr(v As Object, t As SqlType) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Select Case t.Kind
            Case TKind.Bit
                Return Convert.ToDouble(If(TypeOf v Is String, TextToNumber(CStr(v)), v), Inv) <> 0
            Case TKind.TinyInt, TKind.SmallInt, TKind.Int, TKind.BigInt
                Dim n As Object = v
                If TypeOf n Is String Then n = TextToNumber(CStr(n))
                Dim l = If(TypeOf n Is Double, CLng(Math.Truncate(CDbl(n))), Convert.ToInt64(n))
                Select Case t.Kind
                    Case TKind.TinyInt : Return CByte(l)
                    Case TKind.SmallInt : Return CShort(l)
                    Case TKind.Int : Return CInt(l)
                End Select
                Return l
            Case TKind.Money, TKind.SmallMoney, TKind.Decimal
                Dim n As Object = v
                If TypeOf n Is String Then n = TextToNumber(CStr(n))
                Dim s = If(t.Kind = TKind.Decimal, t.Scale, 4)
                If TypeOf n Is Long Then Return CDec(CLng(n))
                Return Math.Round(CDec(CDbl(n)), s, MidpointRounding.AwayFromZero)
            Case TKind.Float
                Return Convert.ToDouble(If(TypeOf v Is String, TextToNumber(CStr(v)), v), Inv)
            Case TKind.Real
                Return CSng(Convert.ToDouble(If(TypeOf v Is String, TextToNumber(CStr(v)), v), Inv))
            Case TKind.Date, TKind.DateTime, TKind.SmallDateTime, TKind.DateTime2
                Return ToDate(v)
            Case TKind.Char, TKind.VarChar, TKind.Text, TKind.NChar, TKind.NVarChar, TKind.NText
                If TypeOf v Is String Then Return v
                If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
                Return NumberToText(v, Nothing)
            Case TKind.Binary, TKind.VarBinary, TKind.Image
                ' These are the same conversions as in ToStorage, with the same differences from
                ' SQL Server for strings and numbers.
                If TypeOf v Is Byte() Then Return v
                If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
                Return BitConverter.GetBytes(Convert.ToInt64(v))
        End Select
        Return v
    End Function

    ''' <summary>Type of a column whose T-SQL type is open, chosen from the values it holds.</summary>
    Public Function TypeFromValues(values As IEnumerable(Of Object)) As SqlType
        Dim sawLong = False, sawDouble = False, sawText = False, sawBlob = False, maxLen = 1
        Dim big = False
        For Each v In values
            If TypeOf v Is Long Then
                sawLong = True
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then big = True
            ElseIf TypeOf v Is Double Then
                sawDouble = True
            ElseIf TypeOf v Is String Then
                sawText = True
                maxLen = Math.Max(maxLen, CStr(v).Length)
            ElseIf TypeOf v Is Byte() Then
                sawBlob = True
            End If
        Next
        If sawBlob Then Return SqlType.VarBinaryMax
        If sawText Then Return SqlType.NVarChar(If(maxLen > 4000, -1, 4000))
        If sawDouble Then Return SqlType.Float
        If sawLong Then Return If(big, SqlType.BigInt, SqlType.Int)
        Return SqlType.Int
    End Function
End Module

''' <summary>A T-SQL error: becomes an ERROR token, and a SqlException in the client.</summary>
Public Class TsqlException
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly [Class] As Byte
    Public ReadOnly State As Byte
    Public ReadOnly LineNumber As Integer

    ''' <summary>The last error raised on this thread: SQLite passes only the text of errors raised in functions.</summary>
    <ThreadStatic> Public Shared LastRaised As TsqlException

    Public Sub New(number As Integer, severity As Byte, message As String, Optional state As Byte = 1, Optional lineNumber As Integer = 1)
        MyBase.New(message)
        Me.Number = number
        Me.Class = severity
        Me.State = state
        Me.LineNumber = lineNumber
        LastRaised = Me
    End Sub
End Class
