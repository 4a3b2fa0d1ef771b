' The SQL Server stand-in (stubs/SqlServer) for the tests: started once per test run, in this
' process, on a free TCP port of 127.0.0.1 with a fresh data folder under the temp folder; it answers
' SSRP on UDP 1434, so the program reaches it as COMPUTERNAME\NEBULA2K (StandIn.ServerName).
'
' What the test run needs:
'  - A network namespace with only loopback: Mono resolves the computer's own name to its other
'    interfaces' addresses, never 127.0.0.1. Run the runner as
'      unshare -n sh -c 'ip link set lo up && xvfb-run -a mono .../xunit.console.exe Tests.dll -noshadow'
'    (util-linux and iproute2). No other process may hold UDP 1434 (e.g. a started stand-in).
'  - For Windows sign-in (Integrated Security=SSPI): Debian's gss-ntlmssp, and NTLM_USER_FILE naming a
'    file with a line DOMAIN:user:password; when it is not set, this module sets it to
'    tests/Common/ntlm_user (NEBULA\tester). The user signs in as a member of BUILTIN\Administrators
'    (sysadmin).
'  - SA_PASSWORD: the password of the login sa (the program reads the same name); a fixed test
'    password is used when it is not set.

Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets

Public Module StandIn
    Private ReadOnly _lock As New Object
    Private _server As SqlServerStandIn.Server
    Private _count As Integer

    ''' <summary>The server as the program names it: computer name and \NEBULA2K.</summary>
    Public ReadOnly Property ServerName As String
        Get
            Start()
            Return SystemInformation.ComputerName & "\NEBULA2K"
        End Get
    End Property

    ''' <summary>The password of the login sa.</summary>
    Public ReadOnly Property SaPassword As String
        Get
            Dim p As String = Environment.GetEnvironmentVariable("SA_PASSWORD")
            Return If(String.IsNullOrEmpty(p), "StandIn#Sa1", p)
        End Get
    End Property

    ''' <summary>The data folder of the stand-in (database files live here).</summary>
    Public ReadOnly Property DataFolder As String
        Get
            Start()
            Return _server.DataFolder
        End Get
    End Property

    ''' <summary>A connection string for sa on the database.</summary>
    Public Function SaConnectionString(ByVal database As String) As String
        Return "Server=" & ServerName & "; DataBase =" & database & "; User ID=sa; Password=" & SaPassword & "; "
    End Function

    Private Sub Start()
        SyncLock _lock
            If _server IsNot Nothing Then Return
            If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("NTLM_USER_FILE")) Then
                Environment.SetEnvironmentVariable("NTLM_USER_FILE", RepoFile("tests", "Common", "ntlm_user"))
            End If
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Dim folder As String = Path.Combine(Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N"))
            _server = SqlServerStandIn.Server.Start(port, folder, SaPassword)
        End SyncLock
    End Sub

    ''' <summary>Creates a fresh database named prefix_N and loads BusinessSuite/src/Database/Eagle1.sql into it; returns its name.</summary>
    Public Function NewDatabase(ByVal prefix As String) As String
        Start()
        Dim name As String
        SyncLock _lock
            _count += 1
            name = prefix & "_" & _count & "_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        End SyncLock
        Using c As New SqlConnection(SaConnectionString("master") & "Pooling=false; ")
            c.Open()
            Using cmd As New SqlCommand("CREATE DATABASE [" & name & "]", c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim script As String = File.ReadAllText(RepoFile("BusinessSuite", "src", "Database", "Eagle1.sql"))
        Using c As New SqlConnection(SaConnectionString(name) & "Pooling=false; ")
            c.Open()
            For Each batch As String In Batches(script)
                Using cmd As New SqlCommand(batch, c)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As SqlException
                        Throw New InvalidOperationException("Eagle1.sql: " & ex.Message & vbLf & batch, ex)
                    End Try
                End Using
            Next
        End Using
        Return name
    End Function

    ''' <summary>The script's batches: a line holding only GO ends one.</summary>
    Private Function Batches(ByVal script As String) As List(Of String)
        Dim r As New List(Of String)
        Dim sb As New Text.StringBuilder
        For Each line As String In script.Replace(vbCr, "").Split(ControlChars.Lf)
            If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                If sb.ToString().Trim() <> "" Then r.Add(sb.ToString())
                sb.Length = 0
            Else
                sb.Append(line).Append(vbLf)
            End If
        Next
        If sb.ToString().Trim() <> "" Then r.Add(sb.ToString())
        Return r
    End Function

    ''' <summary>A file of the repository, found from this file's own path at build time (tests/Common/StandIn.vb), else above the test assembly.</summary>
    Private Function RepoFile(ByVal ParamArray parts As String()) As String
        Dim relative As String = Path.Combine(parts)
        Dim dir As String = Path.GetDirectoryName(Path.GetDirectoryName(Path.GetDirectoryName(ThisFile())))
        If File.Exists(Path.Combine(dir, relative)) Then Return Path.Combine(dir, relative)
        dir = Path.GetDirectoryName(GetType(StandIn).Assembly.Location)
        While dir IsNot Nothing
            If File.Exists(Path.Combine(dir, relative)) Then Return Path.Combine(dir, relative)
            dir = Path.GetDirectoryName(dir)
        End While
        Throw New FileNotFoundException(relative & " not found above the test assembly.")
    End Function

    Private Function ThisFile(<Runtime.CompilerServices.CallerFilePath> Optional ByVal sourceFile As String = "") As String
        Return sourceFile
    End Function
End Module
