' Stand-in for SQL Server: the TDS wire format (packets, the tokens of replies and the column
' types a result set is sent with). Used by Session.vb.

''' <summary>SQL Server types a result column is sent as.</summary>
Public Enum SqlKind
    Int
    SmallInt
    TinyInt
    BigInt
    Bit
    [Decimal]
    Money
    Float
    Real
    DateTime
    NVarChar
    NText
    VarBinary
    Image
End Enum

''' <summary>One result column: name, type and, for decimal, precision and scale.</summary>
Public Class ColInfo
    Public Name As String
    Public Kind As SqlKind
    Public Precision As Byte = 18
    Public Scale As Byte = 0
End Class

''' <summary>Reads and writes TDS packets of one connection.</summary>
Public Class TdsStream
    Private ReadOnly _s As Stream
    Public PacketSize As Integer = 4096
    ''' <summary>Status byte of the last message's first packet (8 or 16: reset, as a pooled connection is taken again).</summary>
    Public LastStatus As Byte

    Public Sub New(ByVal s As Stream)
        _s = s
    End Sub

    ''' <summary>Reads one whole message (all packets up to end-of-message). Nothing when the client hung up.</summary>
    Public Function ReadMessage(ByRef msgType As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim hdr(7) As Byte
        Dim first As Boolean = True
        Do
            If Not ReadFull(hdr, 8) Then Return Nothing
            msgType = hdr(0)
            If first Then LastStatus = hdr(1) : first = False
            Dim length As Integer = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body(length - 9) As Byte
            If length > 8 AndAlso Not ReadFull(body, length - 8) Then Return Nothing
            ms.Write(body, 0, length - 8)
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadFull(ByVal buf As Byte(), ByVal count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = _s.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends a message, split into packets of PacketSize.</summary>
    Public Sub WriteMessage(ByVal msgType As Byte, ByVal data As Byte())
        Dim max As Integer = PacketSize - 8
        Dim pos As Integer = 0
        Dim id As Byte = 1
        Do
            Dim n As Integer = Math.Min(max, data.Length - pos)
            Dim last As Boolean = (pos + n >= data.Length)
            Dim pkt(n + 7) As Byte
            pkt(0) = msgType
            pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8)
            pkt(3) = CByte((n + 8) And &HFF)
            ' Bytes 4-5 and 7 of the header stay zero here, whereas SQL Server puts its session id
            ' in bytes 4-5 of every packet it sends.
            pkt(6) = id
            Array.Copy(data, pos, pkt, 8, n)
            _s.Write(pkt, 0, pkt.Length)
            pos += n
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
        _s.Flush()
    End Sub
End Class

''' <summary>Builds the token stream of one reply.</summary>
Public Class TokenWriter
    Private ReadOnly _ms As New MemoryStream
    Private ReadOnly _w As BinaryWriter
    Private _lastDoneStatusPos As Integer = -1
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub New()
        _w = New BinaryWriter(_ms, Encoding.Unicode)
    End Sub

    Public ReadOnly Property Length As Long
        Get
            Return _ms.Length
        End Get
    End Property

    ''' <summary>The reply, with the "more" bit cleared on its last DONE token.</summary>
    Public Function ToArray() As Byte()
        Dim b As Byte() = _ms.ToArray()
        If _lastDoneStatusPos >= 0 Then b(_lastDoneStatusPos) = CByte(b(_lastDoneStatusPos) And &HFE)
        Return b
    End Function

    Public Sub BVarchar(ByVal s As String)
        If s Is Nothing Then s = ""
        _w.Write(CByte(s.Length))
        _w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarchar(ByVal s As String)
        If s Is Nothing Then s = ""
        _w.Write(CUShort(s.Length))
        _w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(ByVal envType As Byte, ByVal newValue As String, ByVal oldValue As String)
        Dim body As Integer = 1 + 1 + newValue.Length * 2 + 1 + oldValue.Length * 2
        _w.Write(CByte(&HE3))
        _w.Write(CUShort(body))
        _w.Write(envType)
        BVarchar(newValue)
        BVarchar(oldValue)
    End Sub

    Public Sub EnvCollation()
        _w.Write(CByte(&HE3))
        _w.Write(CUShort(1 + 1 + 5 + 1))
        _w.Write(CByte(7))
        _w.Write(CByte(5))
        _w.Write(Collation)
        _w.Write(CByte(0))
    End Sub

    ''' <summary>Begin (8), commit (9) or rollback (10) of a transaction, with its 8-byte descriptor.</summary>
    Public Sub EnvTransaction(ByVal envType As Byte, ByVal descriptor As Long)
        _w.Write(CByte(&HE3))
        _w.Write(CUShort(1 + 1 + 8 + 1))
        _w.Write(envType)
        If envType = 8 Then
            _w.Write(CByte(8)) : _w.Write(descriptor) : _w.Write(CByte(0))
        Else
            _w.Write(CByte(0)) : _w.Write(CByte(8)) : _w.Write(descriptor)
        End If
    End Sub

    Public Sub LoginAck()
        Dim prog As String = "Microsoft SQL Server"
        _w.Write(CByte(&HAD))
        _w.Write(CUShort(1 + 4 + 1 + prog.Length * 2 + 4))
        _w.Write(CByte(1))
        ' The TDS version and program version fields are fixed in this stub, while SQL Server
        ' sends the values of its own build.
        _w.Write(New Byte() {&H74, 0, 0, 4})
        BVarchar(prog)
        _w.Write(New Byte() {8, 0, 0, 194})
    End Sub

    ''' <summary>An ERROR (class above 10) or INFO token.</summary>
    Public Sub Message(ByVal number As Integer, ByVal state As Byte, ByVal cls As Byte, ByVal text As String, ByVal server As String)
        If text.Length > 4000 Then text = text.Substring(0, 4000)
        Dim body As Integer = 4 + 1 + 1 + 2 + text.Length * 2 + 1 + server.Length * 2 + 1 + 4
        _w.Write(If(cls > 10, CByte(&HAA), CByte(&HAB)))
        _w.Write(CUShort(body))
        _w.Write(number)
        _w.Write(state)
        _w.Write(cls)
        UsVarchar(text)
        BVarchar(server)
        ' The procedure name is always empty and the line number is always 1 here, while SQL
        ' Server sends the procedure and the line in the batch where the message arose.
        BVarchar("")
        _w.Write(1)
    End Sub

    Public Sub SspiToken(ByVal token As Byte())
        _w.Write(CByte(&HED))
        _w.Write(CUShort(token.Length))
        _w.Write(token)
    End Sub

    Public Sub ReturnStatus(ByVal value As Integer)
        _w.Write(CByte(&H79))
        _w.Write(value)
    End Sub

    ''' <summary>DONE (&amp;HFD), DONEPROC (&amp;HFE) or DONEINPROC (&amp;HFF). Status bits: 1 more, 2 error, &amp;H10 count.</summary>
    Public Sub Done(ByVal token As Byte, ByVal status As Integer, ByVal curCmd As Integer, ByVal count As Long)
        _w.Write(token)
        _w.Flush()
        _lastDoneStatusPos = CInt(_ms.Position)
        _w.Write(CUShort(status Or 1))
        _w.Write(CUShort(curCmd))
        _w.Write(count)
    End Sub

#Region "Result sets"
    Public Sub ColMetadata(ByVal cols As List(Of ColInfo))
        _w.Write(CByte(&H81))
        _w.Write(CUShort(cols.Count))
        For Each c As ColInfo In cols
            _w.Write(0)                 ' user type
            ' Every column is flagged nullable in this stub, whereas SQL Server sets the flag from
            ' each column's definition.
            _w.Write(CUShort(1))        ' nullable
            Select Case c.Kind
                Case SqlKind.Int : _w.Write(CByte(&H26)) : _w.Write(CByte(4))
                Case SqlKind.SmallInt : _w.Write(CByte(&H26)) : _w.Write(CByte(2))
                Case SqlKind.TinyInt : _w.Write(CByte(&H26)) : _w.Write(CByte(1))
                Case SqlKind.BigInt : _w.Write(CByte(&H26)) : _w.Write(CByte(8))
                Case SqlKind.Bit : _w.Write(CByte(&H68)) : _w.Write(CByte(1))
                ' The length is always 17 here, while SQL Server sends 5, 9, 13 or 17 according to
                ' the precision.
                Case SqlKind.Decimal : _w.Write(CByte(&H6A)) : _w.Write(CByte(17)) : _w.Write(c.Precision) : _w.Write(c.Scale)
                Case SqlKind.Money : _w.Write(CByte(&H6E)) : _w.Write(CByte(8))
                Case SqlKind.Float : _w.Write(CByte(&H6D)) : _w.Write(CByte(8))
                Case SqlKind.Real : _w.Write(CByte(&H6D)) : _w.Write(CByte(4))
                Case SqlKind.DateTime : _w.Write(CByte(&H6F)) : _w.Write(CByte(8))
                ' Every NVarChar column is announced with the 8000-byte maximum and one fixed
                ' collation, while SQL Server sends each column's declared size and collation.
                Case SqlKind.NVarChar : _w.Write(CByte(&HE7)) : _w.Write(CUShort(8000)) : _w.Write(Collation)
                Case SqlKind.VarBinary : _w.Write(CByte(&HA5)) : _w.Write(CUShort(8000))
                Case SqlKind.NText
                    _w.Write(CByte(&H63)) : _w.Write(&H7FFFFFFE) : _w.Write(Collation)
                    ' The table name of a text or image column is always "T" here, while SQL
                    ' Server sends the column's own table.
                    _w.Write(CByte(1)) : UsVarchar("T")
                Case SqlKind.Image
                    _w.Write(CByte(&H22)) : _w.Write(&H7FFFFFFF)
                    _w.Write(CByte(1)) : UsVarchar("T")
            End Select
            BVarchar(c.Name)
        Next
    End Sub

    Public Sub Row(ByVal cols As List(Of ColInfo), ByVal values As Object())
        _w.Write(CByte(&HD1))
        For i As Integer = 0 To cols.Count - 1
            WriteValue(cols(i), values(i))
        Next
    End Sub

    Private Sub WriteValue(ByVal c As ColInfo, ByVal v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.Kind
            Case SqlKind.Int, SqlKind.SmallInt, SqlKind.TinyInt, SqlKind.BigInt, SqlKind.Bit, SqlKind.Float, SqlKind.Real, SqlKind.Money, SqlKind.DateTime
                If isNull Then _w.Write(CByte(0)) : Return
                Select Case c.Kind
                    Case SqlKind.Int : _w.Write(CByte(4)) : _w.Write(Convert.ToInt32(v))
                    Case SqlKind.SmallInt : _w.Write(CByte(2)) : _w.Write(Convert.ToInt16(v))
                    Case SqlKind.TinyInt : _w.Write(CByte(1)) : _w.Write(Convert.ToByte(v))
                    Case SqlKind.BigInt : _w.Write(CByte(8)) : _w.Write(Convert.ToInt64(v))
                    Case SqlKind.Bit : _w.Write(CByte(1)) : _w.Write(If(Convert.ToBoolean(v), CByte(1), CByte(0)))
                    Case SqlKind.Float : _w.Write(CByte(8)) : _w.Write(Convert.ToDouble(v))
                    Case SqlKind.Real : _w.Write(CByte(4)) : _w.Write(Convert.ToSingle(v))
                    Case SqlKind.Money
                        Dim units As Long = CLng(Decimal.Round(Convert.ToDecimal(v) * 10000D))
                        _w.Write(CByte(8)) : _w.Write(CInt(units >> 32)) : _w.Write(CUInt(units And &HFFFFFFFFL))
                    Case SqlKind.DateTime
                        Dim d As Date = CDate(v)
                        ' A date before 1753 is clamped to 1753-01-01 here, whereas SQL Server
                        ' rejects a datetime outside its range with an error.
                        If d < #1/1/1753# Then d = #1/1/1753#
                        Dim days As Integer = CInt((d.Date - #1/1/1900#).TotalDays)
                        Dim ticks As UInteger = CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                        If ticks >= 25920000UI Then ticks = 25919999UI
                        _w.Write(CByte(8)) : _w.Write(days) : _w.Write(ticks)
                End Select
            Case SqlKind.Decimal
                If isNull Then _w.Write(CByte(0)) : Return
                Dim d As Decimal = Decimal.Round(Convert.ToDecimal(v), c.Scale, MidpointRounding.AwayFromZero)
                Dim scaled As Decimal = Decimal.Truncate(d * CDec(Math.Pow(10, c.Scale)))
                Dim bits As Integer() = Decimal.GetBits(scaled)
                _w.Write(CByte(17))
                _w.Write(If(scaled < 0, CByte(0), CByte(1)))
                _w.Write(bits(0)) : _w.Write(bits(1)) : _w.Write(bits(2)) : _w.Write(0)
            Case SqlKind.NVarChar
                If isNull Then _w.Write(CUShort(&HFFFF)) : Return
                Dim b As Byte() = Encoding.Unicode.GetBytes(ToText(v))
                _w.Write(CUShort(b.Length)) : _w.Write(b)
            Case SqlKind.VarBinary
                If isNull Then _w.Write(CUShort(&HFFFF)) : Return
                Dim b As Byte() = ToBytes(v)
                _w.Write(CUShort(b.Length)) : _w.Write(b)
            Case SqlKind.NText, SqlKind.Image
                If isNull Then _w.Write(CByte(0)) : Return
                Dim b As Byte() = If(c.Kind = SqlKind.NText, Encoding.Unicode.GetBytes(ToText(v)), ToBytes(v))
                ' The text pointer and timestamp are sent as zeros in this stub, while SQL Server
                ' sends a real pointer for the value.
                _w.Write(CByte(16)) : _w.Write(New Byte(15) {}) : _w.Write(New Byte(7) {})
                _w.Write(b.Length) : _w.Write(b)
        End Select
    End Sub

    Public Shared Function ToText(ByVal v As Object) As String
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff")
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function ToBytes(ByVal v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        Return Encoding.UTF8.GetBytes(ToText(v))
    End Function
#End Region
End Class

''' <summary>Reads the little-endian fields of a request.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(ByVal data As Byte(), Optional ByVal pos As Integer = 0)
        Me.Data = data
        Me.Pos = pos
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property

    Public Function U8() As Byte
        Pos += 1
        Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function U32() As UInteger
        Pos += 4
        Return BitConverter.ToUInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Bytes(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Data, Pos, b, 0, n)
        Pos += n
        Return b
    End Function
    Public Function Unicode(ByVal chars As Integer) As String
        Pos += chars * 2
        Return Encoding.Unicode.GetString(Data, Pos - chars * 2, chars * 2)
    End Function
    Public Function BVarchar() As String
        Return Unicode(U8())
    End Function
    Public Function UsVarchar() As String
        Return Unicode(U16())
    End Function

    ''' <summary>Skips the ALL_HEADERS block that starts batch, RPC and transaction requests.</summary>
    Public Sub SkipAllHeaders()
        If Data.Length >= 4 Then
            Dim total As Integer = BitConverter.ToInt32(Data, Pos)
            If total >= 4 AndAlso total <= Data.Length - Pos Then Pos += total
        End If
    End Sub

    ''' <summary>Reads one RPC parameter's TYPE_INFO and value, as a .NET value (DBNull for NULL).</summary>
    Public Function TypedValue() As Object
        Dim t As Byte = U8()
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24, &H6A, &H6C, &H28, &H29, &H2A, &H2B
                Dim maxLen As Integer = If(t = &H28, 3, U8())
                Dim prec As Integer = 0, scale As Integer = 0
                If t = &H6A OrElse t = &H6C Then prec = U8() : scale = U8()
                If t = &H29 OrElse t = &H2A OrElse t = &H2B Then scale = maxLen
                Dim len As Integer = U8()
                If len = 0 Then Return DBNull.Value
                Select Case t
                    Case &H26
                        Select Case len
                            Case 1 : Return CInt(U8())
                            Case 2 : Return CInt(BitConverter.ToInt16(Bytes(2), 0))
                            Case 4 : Return I32()
                            Case Else : Return I64()
                        End Select
                    Case &H68 : Return U8() <> 0
                    Case &H6D
                        If len = 4 Then Return CDbl(BitConverter.ToSingle(Bytes(4), 0))
                        Return BitConverter.ToDouble(Bytes(8), 0)
                    Case &H6E
                        If len = 4 Then Return I32() / 10000D
                        Dim hi As Long = I32() : Dim lo As Long = U32()
                        Return ((hi << 32) Or lo) / 10000D
                    Case &H6F
                        If len = 4 Then
                            Dim d As Integer = U16() : Dim m As Integer = U16()
                            Return #1/1/1900#.AddDays(d).AddMinutes(m)
                        End If
                        Dim days As Integer = I32() : Dim ticks As UInteger = U32()
                        Return #1/1/1900#.AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
                    Case &H24 : Return New Guid(Bytes(16)).ToString()
                    Case &H6A, &H6C
                        Dim sign As Byte = U8()
                        Dim mag(15) As Byte
                        Array.Copy(Data, Pos, mag, 0, len - 1) : Pos += len - 1
                        Dim dv As New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), sign = 0, CByte(scale))
                        Return dv
                    Case &H28
                        Dim b As Byte() = Bytes(3)
                        Return New Date(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
                    Case Else
                        Dim raw As Byte() = Bytes(len)
                        Dim timeLen As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                        Dim units As Long = 0
                        For i As Integer = timeLen - 1 To 0 Step -1
                            units = (units << 8) Or raw(i)
                        Next
                        Dim tod As New TimeSpan(units * CLng(Math.Pow(10, 7 - scale)))
                        If t = &H29 Then Return tod.ToString()
                        Dim dd As Integer = raw(timeLen) Or (CInt(raw(timeLen + 1)) << 8) Or (CInt(raw(timeLen + 2)) << 16)
                        Return New Date(1, 1, 1).AddDays(dd).Add(tod)
                End Select
            Case &H30 : Return CInt(U8())
            Case &H34 : Return CInt(BitConverter.ToInt16(Bytes(2), 0))
            Case &H38 : Return I32()
            Case &H7F : Return I64()
            Case &H32 : Return U8() <> 0
            Case &H3E : Return BitConverter.ToDouble(Bytes(8), 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(Bytes(4), 0))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim maxLen As Integer = U16()
                Dim isText As Boolean = (t = &HE7 OrElse t = &HEF OrElse t = &HA7 OrElse t = &HAF)
                If isText Then Bytes(5)
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim len As Integer = U16()
                    If len = &HFFFF Then raw = Nothing Else raw = Bytes(len)
                End If
                If raw Is Nothing Then Return DBNull.Value
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(raw)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.Default.GetString(raw)
                Return raw
            Case &H63, &H23, &H22
                I32()
                If t <> &H22 Then Bytes(5)
                Dim len As Integer = I32()
                If len = -1 Then Return DBNull.Value
                Dim raw As Byte() = Bytes(len)
                If t = &H63 Then Return Encoding.Unicode.GetString(raw)
                If t = &H23 Then Return Encoding.Default.GetString(raw)
                Return raw
            Case Else
                Throw New NotSupportedException("Parameter type 0x" & Hex(t) & " is not supported.")
        End Select
    End Function

    Private Function Plp() As Byte()
        Dim total As Long = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n As Integer = I32()
            If n = 0 Then Exit Do
            ms.Write(Data, Pos, n)
            Pos += n
        Loop
        Return ms.ToArray()
    End Function
End Class
