' Stand-in for Microsoft SQL Server: writes the TDS token stream of a server response
' (LOGINACK, ENVCHANGE, COLMETADATA, ROW, DONE, ERROR, RETURNSTATUS) in TDS 7.4 form.
Imports System.Numerics

Public Class ResultColumn
    Public Name As String
    Public Type As SqlType

    Public Sub New(name As String, type As SqlType)
        Me.Name = name
        Me.Type = type
    End Sub
End Class

Public Class TokenWriter
    Public Const DoneMore As UShort = &H1US
    Public Const DoneError As UShort = &H2US
    Public Const DoneCount As UShort = &H10US
    Public Const DoneAttn As UShort = &H20US

    Public Const CmdSelect As UShort = &HC1US
    Public Const CmdInsert As UShort = &HC3US
    Public Const CmdDelete As UShort = &HC4US
    Public Const CmdUpdate As UShort = &HC5US

    ' SQL_Latin1_General_CP1_CI_AS
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly ms As New MemoryStream()

    Public Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    Public ReadOnly Property Length As Long
        Get
            Return ms.Length
        End Get
    End Property

    Public Sub B(v As Byte)
        ms.WriteByte(v)
    End Sub

    Public Sub Bytes(v As Byte())
        ms.Write(v, 0, v.Length)
    End Sub

    Public Sub U16(v As Integer)
        ms.WriteByte(CByte(v And &HFF))
        ms.WriteByte(CByte((v >> 8) And &HFF))
    End Sub

    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub U32(v As UInteger)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub BVarChar(s As String)
        s = If(s, "")
        B(CByte(s.Length))
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarChar(s As String)
        s = If(s, "")
        U16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>A token with a USHORT length, built by body.</summary>
    Private Sub Sized(token As Byte, body As Action(Of TokenWriter))
        Dim inner As New TokenWriter()
        body(inner)
        Dim data = inner.ToArray()
        B(token)
        U16(data.Length)
        Bytes(data)
    End Sub

    Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        Sized(&HE3, Sub(w)
                        w.B(type)
                        w.BVarChar(newValue)
                        w.BVarChar(oldValue)
                    End Sub)
    End Sub

    Public Sub EnvChangeBinary(type As Byte, newValue As Byte(), oldValue As Byte())
        Sized(&HE3, Sub(w)
                        w.B(type)
                        w.B(CByte(If(newValue Is Nothing, 0, newValue.Length)))
                        If newValue IsNot Nothing Then w.Bytes(newValue)
                        w.B(CByte(If(oldValue Is Nothing, 0, oldValue.Length)))
                        If oldValue IsNot Nothing Then w.Bytes(oldValue)
                    End Sub)
    End Sub

    Public Sub LoginAck(tdsVersion As UInteger)
        Sized(&HAD, Sub(w)
                        w.B(1)
                        w.B(CByte(tdsVersion >> 24)) : w.B(CByte((tdsVersion >> 16) And &HFF)) : w.B(CByte((tdsVersion >> 8) And &HFF)) : w.B(CByte(tdsVersion And &HFF))
                        w.BVarChar("Microsoft SQL Server")
                        ' The program version written here is the same fixed value whatever
                        ' tdsVersion is passed, unlike SQL Server, which reports its own build.
                        w.B(15) : w.B(0) : w.B(&H10) : w.B(&H0)
                    End Sub)
    End Sub

    Public Sub [Error](ex As TsqlException, server As String)
        Message(&HAA, ex.Number, ex.State, ex.Class, ex.Message, server, ex.LineNumber)
    End Sub

    Public Sub Info(number As Integer, text As String, server As String)
        Message(&HAB, number, 1, 0, text, server, 1)
    End Sub

    Private Sub Message(token As Byte, number As Integer, state As Byte, severity As Byte, text As String, server As String, line As Integer)
        Sized(token, Sub(w)
                         w.I32(number)
                         w.B(state)
                         w.B(severity)
                         w.UsVarChar(text)
                         w.BVarChar(server)
                         w.BVarChar("")
                         w.I32(line)
                     End Sub)
    End Sub

    Public Sub Done(token As Byte, status As UShort, curCmd As UShort, rowCount As Long)
        B(token)
        U16(status)
        U16(curCmd)
        I64(rowCount)
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79)
        I32(v)
    End Sub

    ''' <summary>Whether values of this result column go as PLP (MAX) data.</summary>
    Private Shared Function IsPlp(t As SqlType) As Boolean
        Return t.Length = -1 OrElse t.Length > 4000
    End Function

    Public Sub ColMetadata(cols As IList(Of ResultColumn))
        B(&H81)
        U16(cols.Count)
        For Each c In cols
            U32(0)
            ' Flags 0x0001 marks every column nullable in this stub, unlike SQL Server, which
            ' clears that bit for NOT NULL columns and sets other bits, such as identity and
            ' updatable, per column.
            U16(&H1)
            TypeInfo(c.Type)
            BVarChar(c.Name)
        Next
    End Sub

    Private Sub TypeInfo(t As SqlType)
        Select Case t.Kind
            Case TKind.Bit : B(&H68) : B(1)
            Case TKind.TinyInt : B(&H26) : B(1)
            Case TKind.SmallInt : B(&H26) : B(2)
            Case TKind.Int : B(&H26) : B(4)
            Case TKind.BigInt : B(&H26) : B(8)
            ' SmallMoney goes as 8-byte MONEYN here, whereas SQL Server sends smallmoney with
            ' length 4.
            Case TKind.Money, TKind.SmallMoney : B(&H6E) : B(8)
            ' Decimal always goes with length 17 here, whereas SQL Server sends 5, 9, 13 or 17
            ' depending on precision.
            Case TKind.Decimal : B(&H6A) : B(17) : B(CByte(Math.Max(1, Math.Min(38, t.Precision)))) : B(CByte(t.Scale))
            Case TKind.Float : B(&H6D) : B(8)
            Case TKind.Real : B(&H6D) : B(4)
            ' Date, SmallDateTime and DateTime2 all go as 8-byte DATETIMN here, whereas SQL Server
            ' uses its own DATE and DATETIME2 types and length 4 for smalldatetime.
            Case TKind.Date, TKind.DateTime, TKind.SmallDateTime, TKind.DateTime2 : B(&H6F) : B(8)
            Case TKind.Binary, TKind.VarBinary, TKind.Image
                B(&HA5)
                U16(If(IsPlp(t), &HFFFF, 8000))
            Case Else
                ' Every remaining type, VARCHAR and CHAR included, goes as NVARCHAR with length
                ' 8000 or MAX and one fixed collation, whereas SQL Server sends each column's own
                ' type, declared length and collation.
                B(&HE7)
                U16(If(IsPlp(t), &HFFFF, 8000))
                Bytes(Collation)
        End Select
    End Sub

    ''' <summary>One ROW token; values are CLR values already converted for the column types.</summary>
    Public Sub Row(cols As IList(Of ResultColumn), values As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            Value(cols(i).Type, values(i))
        Next
    End Sub

    Private Sub Value(t As SqlType, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case t.Kind
            Case TKind.Bit
                If isNull Then B(0) Else B(1) : B(If(CBool(v), 1, 0))
            Case TKind.TinyInt
                If isNull Then B(0) Else B(1) : B(CByte(v))
            Case TKind.SmallInt
                If isNull Then B(0) Else B(2) : U16(CShort(v))
            Case TKind.Int
                If isNull Then B(0) Else B(4) : I32(CInt(v))
            Case TKind.BigInt
                If isNull Then B(0) Else B(8) : I64(CLng(v))
            Case TKind.Money, TKind.SmallMoney
                If isNull Then
                    B(0)
                Else
                    Dim m = CLng(Decimal.Round(CDec(v) * 10000D, 0, MidpointRounding.AwayFromZero))
                    B(8)
                    I32(CInt(m >> 32))
                    U32(CUInt(m And &HFFFFFFFFL))
                End If
            Case TKind.Decimal
                If isNull Then
                    B(0)
                Else
                    Dim d = Decimal.Round(CDec(v), t.Scale, MidpointRounding.AwayFromZero)
                    Dim scaled = New BigInteger(Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, t.Scale))))
                    Dim raw = scaled.ToByteArray()
                    Dim buf(15) As Byte
                    Array.Copy(raw, buf, Math.Min(16, raw.Length))
                    B(17)
                    B(If(d < 0, 0, 1))
                    Bytes(buf)
                End If
            Case TKind.Float
                If isNull Then B(0) Else B(8) : Bytes(BitConverter.GetBytes(CDbl(v)))
            Case TKind.Real
                If isNull Then B(0) Else B(4) : Bytes(BitConverter.GetBytes(CSng(v)))
            Case TKind.Date, TKind.DateTime, TKind.SmallDateTime, TKind.DateTime2
                If isNull Then
                    B(0)
                Else
                    Dim d = CDate(v)
                    Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                    Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
                    If ticks >= 25920000L Then ticks = 25919999L
                    B(8)
                    I32(days)
                    U32(CUInt(ticks))
                End If
            Case TKind.Binary, TKind.VarBinary, TKind.Image
                Dim data = If(isNull, Nothing, CType(v, Byte()))
                VarData(t, data)
            Case Else
                Dim data = If(isNull, Nothing, Encoding.Unicode.GetBytes(CStr(v)))
                VarData(t, data)
        End Select
    End Sub

    Private Sub VarData(t As SqlType, data As Byte())
        If IsPlp(t) Then
            If data Is Nothing Then
                I64(-1L)
            Else
                I64(data.Length)
                If data.Length > 0 Then
                    U32(CUInt(data.Length))
                    Bytes(data)
                End If
                U32(0)
            End If
        Else
            If data Is Nothing Then
                U16(&HFFFF)
            Else
                U16(data.Length)
                Bytes(data)
            End If
        End If
    End Sub
End Class
