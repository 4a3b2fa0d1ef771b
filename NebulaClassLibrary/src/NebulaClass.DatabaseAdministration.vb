' Runs SQL Server administration tasks: dropping logins, changing server and database role
' membership, granting and revoking database access, attaching and detaching, taking a database
' offline or online, and backup and restore. Every method follows the same path. It clears
' pbSuccess, builds a connection string into the shared sConnection field, opens a SqlConnection
' and runs one command. It then records the outcome in psMessage and pbSuccess and closes the
' connection in Finally. An empty admin ID selects Windows integrated security; otherwise the ID
' and password go through 取連線字串值 into a SQL login string. On failure the method sets psMessage and
' rethrows, so pbSuccess stays False.
Imports System.Data.SqlClient

Partial Public Class NebulaClass


#Region "ADD/DROP LOGIN"

    ''' <summary>
    ''' Works at server level, so the connection string names no database. The caller learns the
    ''' outcome from pbSuccess and psMessage, or from the rethrown exception.
    ''' </summary>
    Public Sub 刪場合登入(ByVal sServerInstanceName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String)

        ' Reset before anything else, so an exception at any later step, including while the
        ' connection string is built, leaves the flag False.
        pbSuccess = False
        ' The VB "=" operator treats Nothing as equal to "", so a Nothing admin ID also selects
        ' integrated security, and the password is then ignored.
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            ' The result overwrites sConnection, which every other method in this class also
            ' rewrites, so the field holds only the string from the most recent call.
            sConnection = "Server=" & sServerInstanceName & ";  User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If
        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String

        ' A backslash marks a Windows login. For example, "DOMAIN\alice" goes to sp_revokelogin,
        ' while "alice" is treated as a SQL login and goes to sp_droplogin.
        If sLoginName.IndexOf("\") >= 0 Then
            sSQL = "EXEC sp_revokelogin @LoginName"
        Else
            sSQL = "EXEC sp_droplogin @LoginName"
        End If

        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        ' The login name is bound as a parameter, so its text never becomes part of the SQL
        ' statement.
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)

        Try
            MyConnection.Open()
            ' If the procedure raises an error, for example because the login does not exist,
            ' control jumps to the Catch block before pbSuccess is set.
            MyCommand.ExecuteNonQuery()
            psMessage = "'" & sLoginName & "' successfully dropped/revoked from " & sServerInstanceName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sLoginName & "' fail to dropped/revoked from " & sServerInstanceName
            ' psMessage already holds the failure text and pbSuccess is still False when the
            ' exception leaves, and the Finally block still closes the connection.
            Throw ex
        Finally
            ' Runs on both paths; Close on a SqlConnection that never opened does nothing, so a
            ' failed Open does not raise a second error here.
            MyConnection.Close()
        End Try
    End Sub

#End Region
#Region "ADD/DROP SERVER ROLE MEMBER"

    ''' <summary>
    ''' Adds a login to a fixed server role. Only the SystemAdmin and SecurityAdmin values of
    ''' eServerRole are mapped to a role name.
    ''' </summary>
    Public Sub 增場合行政權(ByVal sServerInstanceName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String, ByVal eServerLogin As eServerRole)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = ""
        ' There is no Case Else, so any other eServerRole value leaves sSQL as "". The command
        ' then fails when it runs and ends in the Catch block.
        Select Case eServerLogin
            Case eServerRole.SystemAdmin
                ' sp_addsrvrolemember takes the login first and the role second. This is the
                ' reverse of sp_addrolemember in the database role methods below.
                sSQL = "EXEC sp_addsrvrolemember @LoginName, 'sysadmin'"
            Case eServerRole.SecurityAdmin
                sSQL = "EXEC sp_addsrvrolemember @LoginName, 'securityadmin'"
        End Select
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            ' eServerLogin.ToString yields the enum member name, such as "SystemAdmin", not the
            ' SQL role name "sysadmin".
            psMessage = "'" & sLoginName & "' successfully added as " & eServerLogin.ToString & " to " & sServerInstanceName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sLoginName & "' fail to add as " & eServerLogin.ToString & " to " & sServerInstanceName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors 增場合行政權 with sp_dropsrvrolemember and the same two-value mapping. Other eServerRole
    ''' values leave sSQL empty, and the call fails into the Catch block.
    ''' </summary>
    Public Sub 刪場合行政權(ByVal sServerInstanceName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String, ByVal eServerLogin As eServerRole)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = ""
        Select Case eServerLogin
            Case eServerRole.SystemAdmin
                sSQL = "EXEC sp_dropsrvrolemember @LoginName, 'sysadmin'"
            Case eServerRole.SecurityAdmin
                sSQL = "EXEC sp_dropsrvrolemember @LoginName, 'securityadmin'"
        End Select
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            ' This message puts the role name before the login, unlike the add message.
            psMessage = eServerLogin.ToString & " for '" & sLoginName & "' successfully dropped from " & sServerInstanceName
            pbSuccess = True
        Catch ex As Exception
            psMessage = eServerLogin.ToString & " for '" & sLoginName & "' fail to drop from " & sServerInstanceName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub
#End Region

#Region "ADD/DROP DATABASE USER"

    ''' <summary>
    ''' Database-level operation: the connection string names sDatabaseName, so sp_grantdbaccess
    ''' creates the user in that database rather than in the login's default database.
    ''' </summary>
    Public Sub 增資料庫用戶(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            ' The Database key is the only difference from the server-level string built in the
            ' login and server-role methods.
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String
        Dim sUserName As String

        ' Both branches run the same procedure and differ only in the user name. A Windows login
        ' takes its user name from 取指定資料 with index 1 and separator '\', while any other login
        ' uses its own name.
        If sLoginName.IndexOf("\") >= 0 Then
            sSQL = "EXEC sp_grantdbaccess @LoginName, @UserName"
            sUserName = Me.取指定資料(sLoginName, 1, New Char() {"\"c})
        Else
            sSQL = "EXEC sp_grantdbaccess @LoginName, @UserName"
            sUserName = sLoginName
        End If

        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)
        ' Two parameters are bound: the full login (including any domain part) and the database
        ' user name chosen above.
        MyCommand.Parameters.AddWithValue("@UserName", sUserName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            psMessage = "'" & sLoginName & "' successfully granted access to " & sDatabaseName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sLoginName & "' fail to granted access to " & sDatabaseName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the database user name, not the login. For a login containing "\", pass the user name
    ''' that 增資料庫用戶 derived, not the full login.
    ''' </summary>
    Public Sub 刪資料庫用戶(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sUserName As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String
        ' sp_revokedbaccess runs in the database named in the connection string and needs only the
        ' user name.
        sSQL = "EXEC sp_revokedbaccess @UserName"

        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@UserName", sUserName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            psMessage = "'" & sUserName & "' successfully revoked access to " & sDatabaseName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sUserName & "' fail to revoked access to " & sDatabaseName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub
#End Region

#Region "ADD/DROP DATABASE ROLE MEMBER"

    ''' <summary>
    ''' Adds the given name to one fixed database role in sDatabaseName. Six eDatabaseRole values
    ''' are mapped; any other value leaves sSQL empty, and the call fails into the Catch block.
    ''' </summary>
    Public Sub 增資料庫使用權(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String, ByVal EagleAccess As eDatabaseRole)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = ""
        Select Case EagleAccess
            Case eDatabaseRole.DataReader
                ' The role comes first and the member second. The bound member must already exist
                ' as a user in this database, for example one created by 增資料庫用戶.
                sSQL = "EXEC sp_addrolemember 'db_datareader', @LoginName"
            Case eDatabaseRole.DenyDataReader
                ' The deny roles block access even when the member also holds the matching reader
                ' or writer role, so adding DenyDataReader overrides DataReader.
                sSQL = "EXEC sp_addrolemember 'db_denydatareader', @LoginName"
            Case eDatabaseRole.DataWriter
                sSQL = "EXEC sp_addrolemember 'db_datawriter', @LoginName"
            Case eDatabaseRole.DenyDataWriter
                sSQL = "EXEC sp_addrolemember 'db_denydatawriter', @LoginName"
            Case eDatabaseRole.SecurityAdmin
                sSQL = "EXEC sp_addrolemember 'db_securityadmin', @LoginName"
            Case eDatabaseRole.AccessAdmin
                sSQL = "EXEC sp_addrolemember 'db_accessadmin', @LoginName"
        End Select
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            ' The success and failure messages name the role and member but not the database.
            psMessage = "'" & EagleAccess.ToString & "' role successfully added to '" & sLoginName & "'"
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & EagleAccess.ToString & "' role fail to add to '" & sLoginName & "'"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the member from the mapped fixed database role in sDatabaseName, using the same
    ''' six-value mapping as 增資料庫使用權 with sp_droprolemember.
    ''' </summary>
    Public Sub 刪資料庫使用權(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal sLoginName As String, ByVal EagleAccess As eDatabaseRole)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; DataBase =" & sDatabaseName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = ""
        Select Case EagleAccess
            Case eDatabaseRole.DataReader
                sSQL = "EXEC sp_droprolemember 'db_datareader', @LoginName"
            Case eDatabaseRole.DenyDataReader
                sSQL = "EXEC sp_droprolemember 'db_denydatareader', @LoginName"
            Case eDatabaseRole.DataWriter
                sSQL = "EXEC sp_droprolemember 'db_datawriter', @LoginName"
            Case eDatabaseRole.DenyDataWriter
                sSQL = "EXEC sp_droprolemember 'db_denydatawriter', @LoginName"
            Case eDatabaseRole.SecurityAdmin
                sSQL = "EXEC sp_droprolemember 'db_securityadmin', @LoginName"
            Case eDatabaseRole.AccessAdmin
                sSQL = "EXEC sp_droprolemember 'db_accessadmin', @LoginName"
        End Select
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@LoginName", sLoginName)

        Try
            MyConnection.Open()
            MyCommand.ExecuteNonQuery()
            ' Role and member are again the only names in the message; sDatabaseName is used only
            ' in the connection string.
            psMessage = "'" & EagleAccess.ToString & "' role successfully dropped from '" & sLoginName & "'"
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & EagleAccess.ToString & "' role fail to drop from '" & sLoginName & "'"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Attaches a database from its data file alone through sp_attach_single_file_db. The
    ''' connection is server-level because the database does not exist until the attach succeeds.
    ''' </summary>
    Public Sub 附著資料庫(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal pathDatabaseFile As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = "EXEC sp_attach_single_file_db @DatabaseName, @DatabaseFile"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@DatabaseName", sDatabaseName)
        ' The file path is resolved by the SQL Server service on its own machine, not on the
        ' caller's machine.
        MyCommand.Parameters.AddWithValue("@DatabaseFile", pathDatabaseFile)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            ' No rows are read from the reader; it ends when the connection closes in Finally.
            MyDataReader = MyCommand.ExecuteReader
            psMessage = "'" & sDatabaseName & "' successfully attached to " & sServerInstanceName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sDatabaseName & "' fail to attached to " & sServerInstanceName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Detaches the named database through sp_detach_db. The database can later be brought back by
    ''' 附著資料庫 from its data file.
    ''' </summary>
    Public Sub 脫離資料庫(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        ' The database name is a bound parameter here, because sp_detach_db accepts it as a
        ' procedure argument.
        Dim sSQL As String = "EXEC sp_detach_db @DatabaseName"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@DatabaseName", sDatabaseName)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            psMessage = "'" & sDatabaseName & "' successfully detached from " & sServerInstanceName
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sDatabaseName & "' fail to detached from " & sServerInstanceName
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the database offline. ALTER DATABASE cannot take the database name as a parameter, so
    ''' the name is placed in the SQL text as a bracket-quoted identifier.
    ''' </summary>
    Public Sub 設資料庫_離線(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        ' Each "]" is doubled so that the name stays one identifier. For example, "Sales]X"
        ' becomes "[Sales]]X]".
        Dim sSQL As String = "ALTER DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] SET OFFLINE"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            ' The messages in this method and in 設資料庫_在線 do not include the database or server
            ' name.
            psMessage = "Database is offline"
            pbSuccess = True
        Catch ex As Exception
            psMessage = "Fail to bring Database offline"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of 設資料庫_離線: the same bracket quoting, and SET ONLINE instead of SET OFFLINE.
    ''' </summary>
    Public Sub 設資料庫_在線(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        Dim sSQL As String = "ALTER DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] SET ONLINE"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            psMessage = "Database is online"
            pbSuccess = True
        Catch ex As Exception
            psMessage = "Fail to bring Database online"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes a full backup of sDatabaseName to pathBackupFile. The path is written by the SQL
    ''' Server service on its own machine, so it must be valid there.
    ''' </summary>
    Public Sub 備份資料庫(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal pathBackupFile As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        ' Mixes the two quoting methods. The name is bracket-quoted with doubled "]" because
        ' BACKUP does not accept it as a variable, while TO DISK accepts one, so the path is bound
        ' as @BackupFile.
        Dim sSQL As String = "BACKUP DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] TO DISK = @BackupFile"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@BackupFile", pathBackupFile)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            psMessage = "Database had successfully backed up as " & pathBackupFile
            pbSuccess = True
        Catch ex As Exception
            psMessage = "Database backup failed"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Restores sDatabaseName from pathBackupFile with a plain RESTORE and no options. RESTORE
    ''' needs exclusive use of the target, so the connection string names no database.
    ''' </summary>
    Public Sub 還原資料庫(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal pathBackupFile As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        ' Same quoting as the backup: the name is bracket-quoted and the file path is bound as a
        ' parameter.
        Dim sSQL As String = "RESTORE DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] FROM DISK = @BackupFile"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@BackupFile", pathBackupFile)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            psMessage = "Database had successfully restored from " & pathBackupFile
            pbSuccess = True
        Catch ex As Exception
            psMessage = "Database restoration failed"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Variant of 還原資料庫 that switches the database to single-user mode around the restore, so that
    ''' other connections do not hold it while RESTORE runs.
    ''' </summary>
    Public Sub 還原資料庫_單用戶(ByVal sServerInstanceName As String, ByVal sDatabaseName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, ByVal pathBackupFile As String)
        pbSuccess = False
        If sAdminUserID = "" Then
            sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & sServerInstanceName & "; User ID=" & 取連線字串值(sAdminUserID) & "; Password=" & 取連線字串值(sAdminPassword) & "; "
        End If

        Dim MyConnection As New SqlConnection(sConnection)
        ' Three statements go in one batch and one round trip: SINGLE_USER, RESTORE, then
        ' MULTI_USER. The same escaped name is used in all three.
        Dim sSQL As String = "ALTER DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] SET SINGLE_USER" & vbCrLf & _
            "RESTORE DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] FROM DISK = @BackupFile" & vbCrLf & _
            "ALTER DATABASE [" & Replace(sDatabaseName, "]", "]]") & "] SET MULTI_USER"
        Dim MyCommand As New SqlCommand(sSQL, MyConnection)
        MyCommand.Parameters.AddWithValue("@BackupFile", pathBackupFile)

        Try
            MyConnection.Open()
            Dim MyDataReader As SqlDataReader
            MyDataReader = MyCommand.ExecuteReader
            ' Stepping through every result set makes the reader process each statement in the
            ' batch, so an error raised by a later statement surfaces here as an exception and
            ' reaches the Catch block.
            Do While MyDataReader.NextResult()
            Loop
            ' The reader is closed once all results are consumed, before Finally closes the
            ' connection.
            MyDataReader.Close()
            psMessage = "Database had successfully restored from " & pathBackupFile
            pbSuccess = True
        Catch ex As Exception
            psMessage = "Database restoration failed"
            Throw ex
        Finally
            MyConnection.Close()
        End Try
    End Sub


End Class
