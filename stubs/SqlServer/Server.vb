' Stand-in for SQL Server: the server. It listens on 127.0.0.1 (TCP port of the settings), answers
' the SQL Server Resolution Protocol on UDP 1434 for the instance NEBULA2K, and keeps the server's
' catalog (logins, server roles, databases) in the SQLite file master.mdf of its data folder (tempdb in tempdb.mdf). Each
' database is one SQLite file. Start it with Server.Start(port, dataFolder, saPassword).

Public Class Server
    Public Const InstanceName As String = "NEBULA2K"
    Public ReadOnly Port As Integer
    Public ReadOnly DataFolder As String
    Private _tcp As TcpListener
    Private _udp As UdpClient
    Private _stopped As Boolean
    Private ReadOnly _sessions As New List(Of Session)
    Friend ReadOnly CatalogLock As New Object

    Private Sub New(ByVal port As Integer, ByVal dataFolder As String)
        Me.Port = port
        Me.DataFolder = Path.GetFullPath(dataFolder)
    End Sub

    ''' <summary>Starts the server: the catalog is made or opened, the sa password set, and the listeners started.</summary>
    Public Shared Function Start(ByVal port As Integer, ByVal dataFolder As String, ByVal saPassword As String, Optional ByVal answerSsrp As Boolean = True) As Server
        Dim s As New Server(port, dataFolder)
        Directory.CreateDirectory(s.DataFolder)
        s.InitCatalog(saPassword)
        s._tcp = New TcpListener(IPAddress.Loopback, port)
        s._tcp.Start()
        Dim t As New Thread(AddressOf s.AcceptLoop)
        t.IsBackground = True
        t.Start()
        If answerSsrp Then
            ' SSRP is answered on the loopback address only, while the SQL Server Browser listens
            ' on UDP 1434 on every address, so a client on another machine gets no port from it.
            s._udp = New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
            Dim u As New Thread(AddressOf s.SsrpLoop)
            u.IsBackground = True
            u.Start()
        End If
        Return s
    End Function

    Public Sub [Stop]()
        _stopped = True
        Try : _tcp.Stop() : Catch : End Try
        SyncLock CatalogLock
            If _master IsNot Nothing Then _master.Dispose() : _master = Nothing
        End SyncLock
        Try : If _udp IsNot Nothing Then _udp.Close()
        Catch : End Try
    End Sub

    Private Sub AcceptLoop()
        While Not _stopped
            Dim c As TcpClient
            Try
                c = _tcp.AcceptTcpClient()
            Catch
                Exit While
            End Try
            Dim ses As New Session(Me, c)
            Dim t As New Thread(AddressOf ses.Run)
            t.IsBackground = True
            t.Start()
        End While
    End Sub

    ''' <summary>SSRP: 0x04 + instance name asks for the TCP port; the reply is 0x05, a 2-byte length and the text.</summary>
    Private Sub SsrpLoop()
        While Not _stopped
            Try
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim req As Byte() = _udp.Receive(from)
                If req.Length < 1 Then Continue While
                Dim asked As String = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
                ' Requests 2 and 3 get the one record of NEBULA2K, a 4 naming another instance
                ' gets no reply, and the dedicated-admin request 0x0F is not answered at all,
                ' unlike the SQL Server Browser.
                If (req(0) = 4 AndAlso String.Equals(asked, InstanceName, StringComparison.OrdinalIgnoreCase)) OrElse req(0) = 2 OrElse req(0) = 3 Then
                    Dim text As String = "ServerName;" & Dns.GetHostName().ToUpperInvariant() & ";InstanceName;" & InstanceName & _
                        ";IsClustered;No;Version;8.00.194;tcp;" & Port & ";;"
                    Dim body As Byte() = Encoding.ASCII.GetBytes(text)
                    Dim reply(body.Length + 2) As Byte
                    reply(0) = 5
                    reply(1) = CByte(body.Length And &HFF)
                    reply(2) = CByte(body.Length >> 8)
                    Array.Copy(body, 0, reply, 3, body.Length)
                    _udp.Send(reply, reply.Length, from)
                End If
            Catch
                If _stopped Then Exit While
            End Try
        End While
    End Sub

#Region "Sessions"
    Friend Sub Register(ByVal s As Session)
        SyncLock _sessions
            _sessions.Add(s)
        End SyncLock
    End Sub
    Friend Sub Unregister(ByVal s As Session)
        SyncLock _sessions
            _sessions.Remove(s)
        End SyncLock
    End Sub
    ''' <summary>Sessions other than me whose current database is the one named.</summary>
    Friend Function OthersIn(ByVal database As String, ByVal [me] As Session) As Integer
        Dim n As Integer = 0
        SyncLock _sessions
            For Each s As Session In _sessions
                If s IsNot [me] AndAlso Not s.Ended AndAlso String.Equals(s.CurrentDatabase, database, StringComparison.OrdinalIgnoreCase) Then n += 1
            Next
        End SyncLock
        Return n
    End Function

    ''' <summary>Ends the other sessions whose current database is the one named (ALTER DATABASE ... WITH ROLLBACK IMMEDIATE).</summary>
    Friend Sub EndSessionsIn(ByVal database As String, ByVal [me] As Session)
        SyncLock _sessions
            For Each s As Session In _sessions
                If s IsNot [me] AndAlso String.Equals(s.CurrentDatabase, database, StringComparison.OrdinalIgnoreCase) Then s.EndSession()
            Next
        End SyncLock
    End Sub
#End Region

#Region "Catalog"
    Friend ReadOnly Property MasterFile As String
        Get
            Return Path.Combine(DataFolder, "master.mdf")
        End Get
    End Property

    ''' <summary>A file name as the server shows it (Windows style, backslashes).</summary>
    Friend Shared Function ShownPath(ByVal unixPath As String) As String
        Return unixPath.Replace("/"c, "\"c)
    End Function

    ''' <summary>A file name a client gave, as a path of this machine (backslashes and drive letter taken away).</summary>
    Friend Shared Function LocalPath(ByVal clientPath As String) As String
        ' The drive letter is dropped, so C:\Data\x.mdf and D:\Data\x.mdf both become /Data/x.mdf
        ' on this machine.
        Dim p As String = clientPath.Trim()
        If p.Length >= 2 AndAlso p(1) = ":"c Then p = p.Substring(2)
        Return p.Replace("\"c, "/"c)
    End Function

    Friend Function OpenFile(ByVal unixPath As String) As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & unixPath & ";Version=3;")
        c.Open()
        ' Writes wait up to 15 s for another connection's transaction; no flush to disk after each one.
        Using cmd As New SqliteCommand("PRAGMA busy_timeout = 15000; PRAGMA synchronous = OFF", c)
            cmd.ExecuteNonQuery()
        End Using
        Return c
    End Function

    Private Sub InitCatalog(ByVal saPassword As String)
        Using c As SqliteConnection = OpenFile(MasterFile)
            Exec(c, "CREATE TABLE IF NOT EXISTS sysxlogins (name nvarchar(128) COLLATE NOCASE PRIMARY KEY, password nvarchar(128), dbname nvarchar(128), isntname bit DEFAULT 0, sysadmin bit DEFAULT 0, securityadmin bit DEFAULT 0)")
            Exec(c, "CREATE TABLE IF NOT EXISTS sysdatabases (name nvarchar(128) COLLATE NOCASE PRIMARY KEY, filename nvarchar(260), singleuser bit DEFAULT 0, offline bit DEFAULT 0)")
            Exec(c, "INSERT OR IGNORE INTO sysxlogins (name, password, dbname, isntname, sysadmin) VALUES ('sa', NULL, 'master', 0, 1)")
            Exec(c, "INSERT OR IGNORE INTO sysxlogins (name, password, dbname, isntname, sysadmin) VALUES ('BUILTIN\Administrators', NULL, 'master', 1, 1)")
            ' Each start overwrites the sa password with the one given, whereas SQL Server keeps
            ' the password it has stored.
            Exec(c, "UPDATE sysxlogins SET password = @p WHERE name = 'sa'", "@p", HashPassword(If(saPassword, "")))
            Exec(c, "INSERT OR IGNORE INTO sysdatabases (name, filename) VALUES ('master', @f)", "@f", ShownPath(MasterFile))
            Exec(c, "INSERT OR IGNORE INTO sysdatabases (name, filename) VALUES ('tempdb', @f)", "@f", ShownPath(Path.Combine(DataFolder, "tempdb.mdf")))
        End Using
        For Each sFile As String In New String() {MasterFile, Path.Combine(DataFolder, "tempdb.mdf")}
            Using c As SqliteConnection = OpenFile(sFile)
                DbFile.Prepare(c)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' The stored value is 0x plus the uppercase hex of a SHA-256 over the UTF-16 password, not the
    ''' format SQL Server's PWDENCRYPT gives, so hashes taken from a real server never match here.
    ''' </summary>
    Friend Shared Function HashPassword(ByVal pw As String) As String
        Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Return "0x" & BitConverter.ToString(sha.ComputeHash(Encoding.Unicode.GetBytes(pw))).Replace("-", "")
        End Using
    End Function

    Friend Shared Sub Exec(ByVal c As SqliteConnection, ByVal sql As String, ByVal ParamArray nameValues As Object())
        Using cmd As New SqliteCommand(sql, c)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.Add(New SqliteParameter(CStr(nameValues(i)), nameValues(i + 1)))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Friend Shared Function Scalar(ByVal c As SqliteConnection, ByVal sql As String, ByVal ParamArray nameValues As Object()) As Object
        Using cmd As New SqliteCommand(sql, c)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.Add(New SqliteParameter(CStr(nameValues(i)), nameValues(i + 1)))
            Next
            Dim v As Object = cmd.ExecuteScalar()
            If TypeOf v Is DBNull Then Return Nothing
            Return v
        End Using
    End Function

    ''' <summary>Runs fn on a connection to master.mdf, one caller at a time.</summary>
    Friend Function WithMaster(Of T)(ByVal fn As Func(Of SqliteConnection, T)) As T
        SyncLock CatalogLock
            If _master Is Nothing Then _master = OpenFile(MasterFile)
            Return fn(_master)
        End SyncLock
    End Function

    Private _master As SqliteConnection

    ''' <summary>The login's row: password hash, default database, sysadmin, securityadmin; Nothing when absent.</summary>
    Friend Function FindLogin(ByVal name As String) As Object()
        Return WithMaster(Function(c)
                              Using cmd As New SqliteCommand("SELECT password, dbname, sysadmin, securityadmin, isntname, name FROM sysxlogins WHERE name = @n", c)
                                  cmd.Parameters.Add(New SqliteParameter("@n", name))
                                  Using r As SqliteDataReader = cmd.ExecuteReader()
                                      If Not r.Read() Then Return Nothing
                                      Return New Object() {If(r.IsDBNull(0), Nothing, r.GetString(0)), If(r.IsDBNull(1), "master", r.GetString(1)), _
                                          Not r.IsDBNull(2) AndAlso r.GetInt64(2) <> 0, Not r.IsDBNull(3) AndAlso r.GetInt64(3) <> 0, _
                                          Not r.IsDBNull(4) AndAlso r.GetInt64(4) <> 0, r.GetString(5)}
                                  End Using
                              End Using
                          End Function)
    End Function

    ''' <summary>The database's file on this machine, its single-user and offline flags; Nothing when there is no such database.</summary>
    Friend Function FindDatabase(ByVal name As String) As Object()
        Return WithMaster(Function(c)
                              Using cmd As New SqliteCommand("SELECT filename, singleuser, offline, name FROM sysdatabases WHERE name = @n", c)
                                  cmd.Parameters.Add(New SqliteParameter("@n", name))
                                  Using r As SqliteDataReader = cmd.ExecuteReader()
                                      If Not r.Read() Then Return Nothing
                                      Return New Object() {LocalPath(r.GetString(0)), Not r.IsDBNull(1) AndAlso r.GetInt64(1) <> 0, _
                                          Not r.IsDBNull(2) AndAlso r.GetInt64(2) <> 0, r.GetString(3)}
                                  End Using
                              End Using
                          End Function)
    End Function
#End Region
End Class
