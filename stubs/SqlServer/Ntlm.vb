' Stand-in for SQL Server: a plain stand-in for Windows sign-in (Integrated Security=SSPI). It answers
' the client's NTLM NEGOTIATE (bare or inside SPNEGO) with a CHALLENGE and takes the domain and user
' named in the client's AUTHENTICATE message. The response itself is not checked.

Public Class NtlmSignIn
    Private _spnego As Boolean
    Private Shared ReadOnly Signature As Byte() = Encoding.ASCII.GetBytes("NTLMSSP" & ChrW(0))
    Private Shared ReadOnly NtlmOid As Byte() = {&H6, &HA, &H2B, &H6, &H1, &H4, &H1, &H82, &H37, &H2, &H2, &HA}

    ''' <summary>The CHALLENGE to send back for the client's first token.</summary>
    Public Function Challenge(ByVal clientToken As Byte(), ByVal host As String) As Byte()
        Dim at As Integer = Find(clientToken)
        If at < 0 Then Throw New InvalidDataException("No NTLM message in the SSPI token.")
        _spnego = (at > 0)
        Dim clientFlags As UInteger = BitConverter.ToUInt32(clientToken, at + 12)
        Dim flags As UInteger = &H1UI Or &H4UI Or &H200UI Or &H8000UI Or &H20000UI Or &H800000UI
        flags = flags Or (clientFlags And (&H10UI Or &H20UI Or &H80000UI Or &H2000000UI Or &H20000000UI Or &H40000000UI Or &H80000000UI))
        Dim nameBytes As Byte() = Encoding.Unicode.GetBytes(host)
        Dim info As New MemoryStream
        Dim iw As New BinaryWriter(info)
        For Each av As Integer In New Integer() {2, 1, 4, 3}
            ' All four name pairs (NetBIOS and DNS, domain and computer) carry the same host name,
            ' where Windows puts the machine's own domain and DNS names in them.
            iw.Write(CUShort(av)) : iw.Write(CUShort(nameBytes.Length)) : iw.Write(nameBytes)
        Next
        iw.Write(CUShort(7)) : iw.Write(CUShort(8)) : iw.Write(Date.UtcNow.ToFileTimeUtc())
        iw.Write(CUShort(0)) : iw.Write(CUShort(0))
        Dim infoBytes As Byte() = info.ToArray()
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        Dim payload As Integer = 56
        w.Write(Signature) : w.Write(2)
        w.Write(CUShort(nameBytes.Length)) : w.Write(CUShort(nameBytes.Length)) : w.Write(payload)
        w.Write(flags)
        Dim nonce(7) As Byte
        Dim rnd As New Random()
        rnd.NextBytes(nonce)
        w.Write(nonce)
        w.Write(0L)
        w.Write(CUShort(infoBytes.Length)) : w.Write(CUShort(infoBytes.Length)) : w.Write(payload + nameBytes.Length)
        w.Write(New Byte() {6, 1, &HB1, &H1D, 0, 0, 0, &HF})
        w.Write(nameBytes) : w.Write(infoBytes)
        Dim msg As Byte() = ms.ToArray()
        If Not _spnego Then Return msg
        ' NegTokenResp { negState accept-incomplete, supportedMech NTLM, responseToken }
        Dim inner As New List(Of Byte)
        inner.AddRange(New Byte() {&HA0, 3, &HA, 1, 1})
        inner.AddRange(Der(&HA1, NtlmOid))
        inner.AddRange(Der(&HA2, Der(&H4, msg)))
        Return Der(&HA1, Der(&H30, inner.ToArray()))
    End Function

    ''' <summary>DOMAIN\user named in the client's AUTHENTICATE message.</summary>
    Public Function UserOf(ByVal clientToken As Byte()) As String
        Dim at As Integer = Find(clientToken)
        If at < 0 OrElse BitConverter.ToInt32(clientToken, at + 8) <> 3 Then Throw New InvalidDataException("No NTLM AUTHENTICATE message.")
        Dim flags As UInteger = BitConverter.ToUInt32(clientToken, at + 60)
        Dim domain As String = Field(clientToken, at, 28, flags)
        Dim user As String = Field(clientToken, at, 36, flags)
        Return If(domain = "", user, domain & "\" & user)
    End Function

    Private Shared Function Field(ByVal b As Byte(), ByVal at As Integer, ByVal off As Integer, ByVal flags As UInteger) As String
        Dim len As Integer = BitConverter.ToUInt16(b, at + off)
        Dim pos As Integer = BitConverter.ToInt32(b, at + off + 4)
        If (flags And 1UI) <> 0 Then Return Encoding.Unicode.GetString(b, at + pos, len)
        Return Encoding.ASCII.GetString(b, at + pos, len)
    End Function

    Private Shared Function Find(ByVal b As Byte()) As Integer
        For i As Integer = 0 To b.Length - Signature.Length
            Dim ok As Boolean = True
            For j As Integer = 0 To Signature.Length - 1
                If b(i + j) <> Signature(j) Then ok = False : Exit For
            Next
            If ok Then Return i
        Next
        Return -1
    End Function

    Private Shared Function Der(ByVal tag As Byte, ByVal content As Byte()) As Byte()
        Dim r As New List(Of Byte)
        r.Add(tag)
        Dim n As Integer = content.Length
        If n < 128 Then
            r.Add(CByte(n))
        ElseIf n < 256 Then
            r.Add(&H81) : r.Add(CByte(n))
        Else
            r.Add(&H82) : r.Add(CByte(n >> 8)) : r.Add(CByte(n And &HFF))
        End If
        r.AddRange(content)
        Return r.ToArray()
    End Function
End Class
