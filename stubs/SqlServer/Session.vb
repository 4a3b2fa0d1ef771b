' Stand-in for SQL Server: one client connection. It answers PRELOGIN (no encryption), checks the
' LOGIN7 (SQL login against the catalog, or Windows sign-in through NTLM), then serves SQL batches,
' RPC requests (sp_executesql, procedures by name) and transaction manager requests.

Partial Public Class Session
    Private ReadOnly _server As Server
    Private ReadOnly _client As TcpClient
    Private _tds As TdsStream
    Private _ntlm As NtlmSignIn
    Private _wantedDatabase As String
    Private _sqlLoginName As String

    ''' <summary>The signed-in login (for Windows sign-in DOMAIN\user).</summary>
    Public LoginName As String
    Public IsWindowsLogin As Boolean
    Public CurrentDatabase As String
    Private _tranDescriptor As Long = 0

    Public Sub New(ByVal server As Server, ByVal client As TcpClient)
        _server = server
        _client = client
    End Sub

    Public Sub Run()
        _server.Register(Me)
        Try
            _client.NoDelay = True
            _tds = New TdsStream(_client.GetStream())
            Do
                Dim t As Byte
                Dim msg As Byte() = _tds.ReadMessage(t)
                If msg Is Nothing Then Exit Do
                Dim reply As New TokenWriter
                ' Status bits 0x08 and 0x10 both ask for a reset. SQL Server keeps the open
                ' transaction when 0x10 is set, and it also clears temp tables and SET options.
                ' This stub always rolls back and only switches back to the login database.
                If (_tds.LastStatus And &H18) <> 0 Then ResetSession()
                Select Case t
                    Case &H12 : _tds.WriteMessage(4, PreloginReply()) : Continue Do
                    Case &H10 : If Not Login7(msg, reply) Then Send(reply) : Exit Do
                    Case &H11 : If Not SspiAuthenticate(msg, reply) Then Send(reply) : Exit Do
                    Case &H1 : SqlBatch(msg, reply)
                    Case &H3 : Rpc(msg, reply)
                    Case &HE : TransactionRequest(msg, reply)
                    ' An attention gets a DONE with the attention bit 0x20. Requests run one at a
                    ' time on this thread, so the earlier request has already finished and nothing
                    ' is cancelled.
                    Case &H6 : reply.Done(&HFD, &H20, 0, 0)
                    Case Else : reply.Done(&HFD, 0, 0, 0)
                End Select
                Send(reply)
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("SQL Server stand-in: connection ended: " & ex.ToString())
        Finally
            CloseDatabase()
            _server.Unregister(Me)
            Try : _client.Close() : Catch : End Try
        End Try
    End Sub

    Public Ended As Boolean

    Public Sub EndSession()
        Ended = True
        Try : _client.Close() : Catch : End Try
    End Sub

    Private Sub Send(ByVal reply As TokenWriter)
        If reply.Length > 0 Then _tds.WriteMessage(4, reply.ToArray())
    End Sub

    Private Shared Function PreloginReply() As Byte()
        ' VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS, then the data.
        Dim opts As Byte()() = {New Byte() {8, 0, 0, 194, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim dataPos As Integer = opts.Length * 5 + 1
        For k As Integer = 0 To opts.Length - 1
            ms.WriteByte(CByte(k))
            ms.WriteByte(CByte(dataPos >> 8)) : ms.WriteByte(CByte(dataPos And &HFF))
            ms.WriteByte(0) : ms.WriteByte(CByte(opts(k).Length))
            dataPos += opts(k).Length
        Next
        ms.WriteByte(&HFF)
        For Each o As Byte() In opts
            ms.Write(o, 0, o.Length)
        Next
        Return ms.ToArray()
    End Function

#Region "Login"
    Private Function Login7(ByVal msg As Byte(), ByVal reply As TokenWriter) As Boolean
        Dim r As New TdsReader(msg)
        Dim packetSize As Integer = BitConverter.ToInt32(msg, 8)
        If packetSize >= 512 AndAlso packetSize <= 32767 Then _tds.PacketSize = packetSize
        Dim integrated As Boolean = (msg(25) And &H80) <> 0
        _wantedDatabase = Field(msg, 68)
        If integrated Then
            Dim off As Integer = BitConverter.ToUInt16(msg, 78)
            Dim len As Integer = BitConverter.ToUInt16(msg, 80)
            If len = &HFFFF Then len = BitConverter.ToInt32(msg, 90)
            Dim token(len - 1) As Byte
            Array.Copy(msg, off, token, 0, len)
            _ntlm = New NtlmSignIn
            Try
                reply.SspiToken(_ntlm.Challenge(token, System.Net.Dns.GetHostName().ToUpperInvariant()))
                Return True
            Catch ex As Exception
                LoginFailed(reply, "", 18452, "Login failed. The login is from an untrusted domain and cannot be used with Windows authentication.")
                Return False
            End Try
        End If
        Dim user As String = Field(msg, 40)
        Dim pwOff As Integer = BitConverter.ToUInt16(msg, 44)
        Dim pwLen As Integer = BitConverter.ToUInt16(msg, 46)
        Dim pw(pwLen * 2 - 1) As Byte
        For k As Integer = 0 To pwLen * 2 - 1
            Dim b As Integer = msg(pwOff + k) Xor &HA5
            pw(k) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        Dim password As String = Encoding.Unicode.GetString(pw)
        Dim row As Object() = _server.FindLogin(user)
        If row Is Nothing OrElse CBool(row(4)) OrElse CStr(row(0)) <> Server.HashPassword(password) Then
            LoginFailed(reply, user, 18456, "Login failed for user '" & user & "'.")
            Return False
        End If
        LoginName = CStr(row(5))
        IsWindowsLogin = False
        Return FinishLogin(reply, CStr(row(1)))
    End Function

    Private Shared Function Field(ByVal msg As Byte(), ByVal at As Integer) As String
        Dim off As Integer = BitConverter.ToUInt16(msg, at)
        Dim len As Integer = BitConverter.ToUInt16(msg, at + 2)
        If len = 0 Then Return ""
        Return Encoding.Unicode.GetString(msg, off, len * 2)
    End Function

    Private Function SspiAuthenticate(ByVal msg As Byte(), ByVal reply As TokenWriter) As Boolean
        Dim user As String
        Try
            user = _ntlm.UserOf(msg)
        Catch ex As Exception
            LoginFailed(reply, "", 18452, "Login failed. The login is from an untrusted domain and cannot be used with Windows authentication.")
            Return False
        End Try
        ' A Windows user signs in through its own login or as a member of BUILTIN\Administrators.
        Dim own As Object() = _server.FindLogin(user)
        ' Any Windows user gets in through BUILTIN\Administrators when that login exists. Unlike
        ' SQL Server, the user's group membership is not checked.
        Dim group As Object() = _server.FindLogin("BUILTIN\Administrators")
        If own Is Nothing AndAlso group Is Nothing Then
            LoginFailed(reply, user, 18456, "Login failed for user '" & user & "'.")
            Return False
        End If
        LoginName = If(own IsNot Nothing, CStr(own(5)), user)
        IsWindowsLogin = True
        Return FinishLogin(reply, If(own IsNot Nothing, CStr(own(1)), "master"))
    End Function

    Private Sub LoginFailed(ByVal reply As TokenWriter, ByVal user As String, ByVal number As Integer, ByVal text As String)
        reply.Message(number, 1, 14, text, ServerName)
        reply.Done(&HFD, 2, 0, 0)
    End Sub

    ''' <summary>A pooled connection taken again: its transaction rolled back and its first database made current again.</summary>
    Private Sub ResetSession()
        Try
            If TranCount > 0 Then RollbackTran()
            If _loginDatabase IsNot Nothing AndAlso Not String.Equals(CurrentDatabase, _loginDatabase, StringComparison.OrdinalIgnoreCase) Then
                UseDatabase(_loginDatabase, New TokenWriter, False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private _loginDatabase As String

    Private Function FinishLogin(ByVal reply As TokenWriter, ByVal defaultDb As String) As Boolean
        Dim db As String = If(String.IsNullOrEmpty(_wantedDatabase), defaultDb, _wantedDatabase)
        Try
            UseDatabase(db, reply, False)
        Catch ex As TSqlError
            reply.Message(ex.Number, ex.State, ex.Severity, ex.Message, ServerName)
            reply.Message(18456, 1, 14, "Login failed for user '" & LoginName & "'.", ServerName)
            reply.Done(&HFD, 2, 0, 0)
            Return False
        End Try
        _loginDatabase = CurrentDatabase
        reply.EnvCollation()
        reply.EnvChange(4, _tds.PacketSize.ToString(), _tds.PacketSize.ToString())
        reply.LoginAck()
        reply.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    Friend Shared ReadOnly Property ServerName As String
        Get
            Return System.Net.Dns.GetHostName().ToUpperInvariant() & "\" & Server.InstanceName
        End Get
    End Property

    ''' <summary>Whether the login is in the server role (sysadmin or securityadmin); a Windows user also through BUILTIN\Administrators.</summary>
    Public Function InServerRole(ByVal role As String) As Boolean
        ' Roles other than these two, such as dbcreator or serveradmin, are answered as sysadmin,
        ' whereas SQL Server keeps its own membership for each fixed role.
        If role <> "sysadmin" AndAlso role <> "securityadmin" Then Return InServerRole("sysadmin")
        Dim col As Integer = If(role = "sysadmin", 2, 3)
        Dim own As Object() = _server.FindLogin(LoginName)
        If own IsNot Nothing AndAlso CBool(own(col)) Then Return True
        If IsWindowsLogin Then
            Dim group As Object() = _server.FindLogin("BUILTIN\Administrators")
            If group IsNot Nothing AndAlso CBool(group(col)) Then Return True
        End If
        If role = "securityadmin" Then Return InServerRole("sysadmin")
        Return False
    End Function
#End Region

#Region "Requests"
    Private Sub SqlBatch(ByVal msg As Byte(), ByVal reply As TokenWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim sql As String = Encoding.Unicode.GetString(msg, r.Pos, msg.Length - r.Pos)
        RunBatch(sql, Nothing, reply, &HFD)
    End Sub

    Private Sub Rpc(ByVal msg As Byte(), ByVal reply As TokenWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim procName As String
        Dim nameLen As Integer = r.U16()
        If nameLen = &HFFFF Then
            Dim id As Integer = r.U16()
            procName = If(id = 10, "sp_executesql", If(id = 12, "sp_prepexec", "#" & id))
        Else
            procName = r.Unicode(nameLen)
        End If
        r.U16()
        Dim names As New List(Of String)
        Dim values As New List(Of Object)
        Try
            While Not r.AtEnd
                ' Reading stops at a batch separator (0x80 or 0xFF), so only the first of several
                ' RPCs in one request runs, whereas SQL Server runs each in turn.
                If r.Data(r.Pos) = &H80 OrElse r.Data(r.Pos) = &HFF Then Exit While
                Dim pname As String = r.BVarchar()
                r.U8() ' status (output parameters are not sent back)
                names.Add(pname)
                values.Add(r.TypedValue())
            End While
        Catch ex As NotSupportedException
            reply.Message(8000, 1, 16, ex.Message, ServerName)
            reply.Done(&HFE, 2, 0, 0)
            Return
        End Try
        Dim ret As Integer = 0
        If String.Equals(procName, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            ' The second parameter is the parameter definition. It is skipped and never checked
            ' against the values, as SQL Server would check it.
            For k As Integer = 2 To names.Count - 1
                args(names(k)) = values(k)
            Next
            RunBatch(CStr(values(0)), args, reply, &HFF)
        Else
            ret = RunProcedureRpc(procName, names, values, reply)
        End If
        reply.ReturnStatus(ret)
        reply.Done(&HFE, If(_lastBatchFailed, 2, 0), 0, 0)
    End Sub

    Private Sub TransactionRequest(ByVal msg As Byte(), ByVal reply As TokenWriter)
        Dim r As New TdsReader(msg)
        r.SkipAllHeaders()
        Dim req As Integer = r.U16()
        Try
            Select Case req
                Case 5 ' begin
                    BeginTran()
                    _tranDescriptor += 1
                    reply.EnvTransaction(8, _tranDescriptor)
                Case 7 ' commit
                    CommitTran()
                    reply.EnvTransaction(9, _tranDescriptor)
                Case 8 ' rollback
                    RollbackTran()
                    reply.EnvTransaction(10, _tranDescriptor)
                ' A save request only gets a DONE and no savepoint is made. The name and isolation
                ' level that begin and save requests carry are not read.
                Case 9 ' save
            End Select
            reply.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Dim e As TSqlError = AsTSqlError(ex)
            reply.Message(e.Number, e.State, e.Severity, e.Message, ServerName)
            reply.Done(&HFD, 2, 0, 0)
        End Try
    End Sub
#End Region
End Class
