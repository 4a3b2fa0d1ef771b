' Stand-in for SQL Server: the console program. Settings (command line first, then environment):
'   --port N        / SQLSTANDIN_PORT      TCP port on 127.0.0.1 (default 1433)
'   --data FOLDER   / SQLSTANDIN_DATA      folder of the SQLite files (default ./SqlServerData)
'   --sa-password P / SA_PASSWORD          password of the login sa
'   --database NAME=SCRIPT                 creates the database, when it is not there yet, and runs the
'                                          T-SQL script in it (batches end at lines holding only GO)
' It also answers SSRP on UDP 1434, so "COMPUTERNAME\NEBULA2K" finds the port.

Public Module Program
    Public Function Main(ByVal args As String()) As Integer
        Dim port As String = Environment.GetEnvironmentVariable("SQLSTANDIN_PORT")
        Dim data As String = Environment.GetEnvironmentVariable("SQLSTANDIN_DATA")
        Dim sa As String = Environment.GetEnvironmentVariable("SA_PASSWORD")
        Dim databases As New List(Of String)
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = args(i + 1)
                Case "--data" : data = args(i + 1)
                Case "--sa-password" : sa = args(i + 1)
                Case "--database" : databases.Add(args(i + 1))
            End Select
        Next
        If String.IsNullOrEmpty(port) Then port = "1433"
        If String.IsNullOrEmpty(data) Then data = "SqlServerData"
        If sa Is Nothing Then
            Console.Error.WriteLine("Set the sa password: --sa-password or SA_PASSWORD.")
            Return 2
        End If
        Dim s As Server = Server.Start(CInt(port), data, sa)
        For Each d As String In databases
            Dim eq As Integer = d.IndexOf("="c)
            Session.LoadScript(s, d.Substring(0, eq), File.ReadAllText(d.Substring(eq + 1)))
        Next
        Console.WriteLine("SQL Server stand-in: " & Session.ServerName & " on 127.0.0.1:" & s.Port & ", data in " & s.DataFolder)
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
        Return 0
    End Function
End Module
