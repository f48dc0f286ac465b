' Stand-in for Microsoft SQL Server: reads the client's TDS requests (PRELOGIN, LOGIN7, SQL batch,
' RPC sp_executesql with typed parameters, transaction manager requests).

''' <summary>A parameter of an RPC: T-SQL type and the value as SQLite keeps it.</summary>
Public Class RpcParam
    Public Name As String
    Public Type As SqlType
    Public Value As Object
    ''' <summary>fByRefValue 0x01, fDefaultValue 0x02 (the client sent no value).</summary>
    Public Status As Byte
End Class

Public Class RpcRequest
    Public ProcName As String
    Public ProcId As Integer
    Public Params As New List(Of RpcParam)
End Class

Public Class Login7
    Public TdsVersion As UInteger
    Public PacketSize As Integer
    Public UserName As String
    Public Password As String
    Public Database As String
    Public AppName As String
End Class

Public Class ByteReader
    Private ReadOnly buf As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional start As Integer = 0)
        buf = data
        Pos = start
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return buf.Length - Pos
        End Get
    End Property

    Public Function B() As Byte
        Pos += 1
        Return buf(Pos - 1)
    End Function

    Public Function U16() As Integer
        Dim v = buf(Pos) Or (CInt(buf(Pos + 1)) << 8)
        Pos += 2
        Return v
    End Function

    Public Function I32() As Integer
        Dim v = BitConverter.ToInt32(buf, Pos)
        Pos += 4
        Return v
    End Function

    Public Function U32() As UInteger
        Dim v = BitConverter.ToUInt32(buf, Pos)
        Pos += 4
        Return v
    End Function

    Public Function I64() As Long
        Dim v = BitConverter.ToInt64(buf, Pos)
        Pos += 8
        Return v
    End Function

    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(buf, Pos, r, 0, n)
        Pos += n
        Return r
    End Function

    Public Function Ucs2(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(buf, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function

    Public Function BVarChar() As String
        Return Ucs2(B())
    End Function

    ''' <summary>Skips ALL_HEADERS (TDS 7.2+) at the start of batch, RPC and transaction requests.</summary>
    Public Sub SkipAllHeaders()
        If Remaining >= 4 Then
            Dim total = BitConverter.ToInt32(buf, Pos)
            If total >= 4 AndAlso total <= Remaining Then Pos += total
        End If
    End Sub
End Class

Public Module TdsRequests
    Public Function ReadLogin7(data As Byte()) As Login7
        Dim r As New ByteReader(data)
        Dim l As New Login7()
        r.I32()
        Dim v = r.U32()
        l.TdsVersion = v
        l.PacketSize = r.I32()
        Dim field = Function(offsetPos As Integer) As String
                        Dim off = data(offsetPos) Or (CInt(data(offsetPos + 1)) << 8)
                        Dim len = data(offsetPos + 2) Or (CInt(data(offsetPos + 3)) << 8)
                        If len = 0 Then Return ""
                        Return Encoding.Unicode.GetString(data, off, len * 2)
                    End Function
        l.UserName = field(40)
        ' the password is sent with nibbles swapped and XOR 0xA5
        Dim pOff = data(44) Or (CInt(data(45)) << 8)
        Dim pLen = data(46) Or (CInt(data(47)) << 8)
        Dim pw(pLen * 2 - 1) As Byte
        For i = 0 To pLen * 2 - 1
            Dim x = data(pOff + i) Xor &HA5
            pw(i) = CByte(((x And &HF) << 4) Or (x >> 4))
        Next
        l.Password = Encoding.Unicode.GetString(pw)
        l.AppName = field(48)
        l.Database = field(68)
        Return l
    End Function

    Public Function ReadBatchText(data As Byte()) As String
        Dim r As New ByteReader(data)
        r.SkipAllHeaders()
        Return Encoding.Unicode.GetString(data, r.Pos, r.Remaining)
    End Function

    Public Function ReadRpc(data As Byte()) As RpcRequest
        Dim r As New ByteReader(data)
        r.SkipAllHeaders()
        Dim req As New RpcRequest()
        Dim nameLen = r.U16()
        If nameLen = &HFFFF Then
            req.ProcId = r.U16()
        Else
            req.ProcName = r.Ucs2(nameLen)
        End If
        ' The RPC option flags are read and dropped, so WITH RECOMPILE and no-metadata requests
        ' change nothing here, while SQL Server honors them.
        r.U16()
        While r.Remaining > 0
            Dim first = r.B()
            If first = &H80 OrElse first = &HFF Then Exit While ' a second RPC in the same request is not used by the client
            r.Pos -= 1
            Dim p As New RpcParam()
            p.Name = r.BVarChar()
            p.Status = r.B()
            ReadTypedValue(r, p)
            req.Params.Add(p)
        End While
        Return req
    End Function

    Private Function ReadPlp(r As ByteReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim chunk = CInt(r.U32())
            If chunk = 0 Then Exit Do
            ms.Write(r.Take(chunk), 0, chunk)
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>Reads TYPE_INFO and the value of one RPC parameter.</summary>
    Private Sub ReadTypedValue(r As ByteReader, p As RpcParam)
        Dim tdsType = r.B()
        Select Case tdsType
            Case &H30 : p.Type = New SqlType(TKind.TinyInt) : p.Value = CLng(r.B())
            Case &H32 : p.Type = SqlType.Bit : p.Value = CLng(r.B())
            Case &H34 : p.Type = SqlType.SmallInt : p.Value = CLng(ToShort(r.U16()))
            Case &H38 : p.Type = SqlType.Int : p.Value = CLng(r.I32())
            Case &H7F : p.Type = SqlType.BigInt : p.Value = r.I64()
            Case &H3E : p.Type = SqlType.Float : p.Value = BitConverter.ToDouble(r.Take(8), 0)
            Case &H3B : p.Type = New SqlType(TKind.Real) : p.Value = CDbl(BitConverter.ToSingle(r.Take(4), 0))
            Case &H3C : p.Type = SqlType.Money : p.Value = ReadMoney(r, 8)
            Case &H7A : p.Type = New SqlType(TKind.SmallMoney) : p.Value = ReadMoney(r, 4)
            Case &H3D : p.Type = SqlType.DateTime : p.Value = FormatDate(ReadDateTime(r, 8))
            Case &H3A : p.Type = New SqlType(TKind.SmallDateTime) : p.Value = FormatDate(ReadDateTime(r, 4))
            Case &H26 ' INTN
                Dim max = r.B()
                p.Type = If(max = 1, New SqlType(TKind.TinyInt), If(max = 2, SqlType.SmallInt, If(max = 4, SqlType.Int, SqlType.BigInt)))
                Dim len = r.B()
                Select Case len
                    Case 0 : p.Value = DBNull.Value
                    Case 1 : p.Value = CLng(r.B())
                    Case 2 : p.Value = CLng(ToShort(r.U16()))
                    Case 4 : p.Value = CLng(r.I32())
                    Case Else : p.Value = r.I64()
                End Select
            Case &H68 ' BITN
                r.B()
                p.Type = SqlType.Bit
                Dim len = r.B()
                p.Value = If(len = 0, CObj(DBNull.Value), CObj(CLng(If(r.B() <> 0, 1, 0))))
            Case &H6D ' FLTN
                Dim max = r.B()
                p.Type = If(max = 4, New SqlType(TKind.Real), SqlType.Float)
                Dim len = r.B()
                If len = 0 Then
                    p.Value = DBNull.Value
                ElseIf len = 4 Then
                    p.Value = CDbl(BitConverter.ToSingle(r.Take(4), 0))
                Else
                    p.Value = BitConverter.ToDouble(r.Take(8), 0)
                End If
            Case &H6E ' MONEYN
                Dim max = r.B()
                p.Type = If(max = 4, New SqlType(TKind.SmallMoney), SqlType.Money)
                Dim len = r.B()
                p.Value = If(len = 0, CObj(DBNull.Value), CObj(ReadMoney(r, len)))
            Case &H6F ' DATETIMN
                Dim max = r.B()
                p.Type = If(max = 4, New SqlType(TKind.SmallDateTime), SqlType.DateTime)
                Dim len = r.B()
                p.Value = If(len = 0, CObj(DBNull.Value), CObj(FormatDate(ReadDateTime(r, len))))
            Case &H28 ' DATEN
                p.Type = SqlType.Date
                Dim len = r.B()
                If len = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim b = r.Take(3)
                    Dim days = b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
                    p.Value = FormatDate(New Date(1, 1, 1).AddDays(days))
                End If
            Case &H2A, &H29, &H2B ' DATETIME2N, TIMEN, DATETIMEOFFSETN
                Dim scale = r.B()
                p.Type = If(tdsType = &H2A, New SqlType(TKind.DateTime2), SqlType.NVarChar(50))
                Dim len = r.B()
                If len = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim raw = r.Take(len)
                    Dim timeLen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                    Dim t As Long = 0
                    For i = timeLen - 1 To 0 Step -1
                        t = (t << 8) Or raw(i)
                    Next
                    Dim ticks = t * CLng(Math.Pow(10, 7 - scale))
                    If tdsType = &H29 Then
                        p.Value = New TimeSpan(ticks).ToString()
                    Else
                        ' For DATETIMEOFFSETN the trailing offset bytes are left unread and the
                        ' value is the UTC date and time as a string typed NVarChar, while SQL
                        ' Server keeps the offset with the value.
                        Dim days = raw(timeLen) Or (CInt(raw(timeLen + 1)) << 8) Or (CInt(raw(timeLen + 2)) << 16)
                        p.Value = FormatDate(New Date(1, 1, 1).AddDays(days).AddTicks(ticks))
                    End If
                End If
            Case &H6A, &H6C, &H37, &H3F ' DECIMALN, NUMERICN
                r.B()
                Dim prec = r.B()
                Dim scale = r.B()
                p.Type = New SqlType(TKind.Decimal, 0, prec, scale)
                Dim len = r.B()
                If len = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim sign = r.B()
                    Dim mag = r.Take(len - 1)
                    Dim ext(mag.Length) As Byte
                    Array.Copy(mag, ext, mag.Length)
                    Dim n As New System.Numerics.BigInteger(ext)
                    ' The value ends up a Double, so a decimal or numeric with more digits than a
                    ' Double holds comes out rounded, while SQL Server keeps it exact up to 38
                    ' digits.
                    Dim d = CDbl(n) / Math.Pow(10, scale)
                    p.Value = If(sign = 0, -d, d)
                End If
            Case &H24 ' GUID
                r.B()
                ' A uniqueidentifier parameter becomes a 36-character NVarChar string in this
                ' stub, rather than keeping the uniqueidentifier type as in SQL Server.
                p.Type = SqlType.NVarChar(36)
                Dim len = r.B()
                p.Value = If(len = 0, CObj(DBNull.Value), CObj(New Guid(r.Take(16)).ToString()))
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim max = r.U16()
                r.Take(5)
                Dim unicode = (tdsType = &HE7 OrElse tdsType = &HEF)
                Dim kind = If(tdsType = &HE7, TKind.NVarChar, If(tdsType = &HEF, TKind.NChar, If(tdsType = &HA7, TKind.VarChar, TKind.Char)))
                p.Type = New SqlType(kind, If(max = &HFFFF, -1, If(unicode, max \ 2, max)))
                Dim data As Byte()
                If max = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim len = r.U16()
                    data = If(len = &HFFFF, Nothing, r.Take(len))
                End If
                ' Non-Unicode text is decoded as Latin-1 whatever collation the five skipped bytes
                ' name, whereas SQL Server uses the code page of that collation.
                p.Value = If(data Is Nothing, CObj(DBNull.Value), CObj(If(unicode, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))))
            Case &HA5, &HAD ' VARBINARY, BINARY
                Dim max = r.U16()
                p.Type = New SqlType(If(tdsType = &HA5, TKind.VarBinary, TKind.Binary), If(max = &HFFFF, -1, max))
                Dim data As Byte()
                If max = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim len = r.U16()
                    data = If(len = &HFFFF, Nothing, r.Take(len))
                End If
                p.Value = If(data Is Nothing, CObj(DBNull.Value), CObj(data))
            Case &H22, &H23, &H63 ' IMAGE, TEXT, NTEXT
                r.I32()
                If tdsType <> &H22 Then r.Take(5)
                p.Type = New SqlType(If(tdsType = &H22, TKind.Image, If(tdsType = &H23, TKind.Text, TKind.NText)), -1)
                Dim len = r.I32()
                If len = -1 Then
                    p.Value = DBNull.Value
                Else
                    Dim data = r.Take(len)
                    p.Value = If(tdsType = &H22, CObj(data), If(tdsType = &H63, CObj(Encoding.Unicode.GetString(data)), CObj(Encoding.Latin1.GetString(data))))
                End If
            Case Else
                ' SQL Server also accepts parameter types this stub rejects here, such as
                ' sql_variant, xml, user-defined types and table-valued parameters.
                Throw New TsqlException(8009, 16, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & tdsType.ToString("X2") & " is not supported by the stand-in.")
        End Select
    End Sub

    Private Function ToShort(v As Integer) As Short
        Return CShort(If(v > 32767, v - 65536, v))
    End Function

    ''' <summary>
    ''' Money and smallmoney become Double in this stub, unlike SQL Server, which keeps them as
    ''' exact fixed-point numbers with four decimal places.
    ''' </summary>
    Private Function ReadMoney(r As ByteReader, len As Integer) As Double
        If len = 4 Then Return r.I32() / 10000.0
        Dim hi = CLng(r.I32())
        Dim lo = CLng(r.U32())
        Return CDbl(CDec((hi << 32) Or lo) / 10000D)
    End Function

    Private Function ReadDateTime(r As ByteReader, len As Integer) As Date
        If len = 4 Then
            Dim days = r.U16()
            Dim mins = r.U16()
            Return New Date(1900, 1, 1).AddDays(days).AddMinutes(mins)
        End If
        Dim d = r.I32()
        Dim t = r.U32()
        Dim ms = CLng(Math.Round(t * 10.0 / 3.0))
        Return New Date(1900, 1, 1).AddDays(d).AddMilliseconds(ms)
    End Function
End Module
