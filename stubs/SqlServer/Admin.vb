' Stand-in for SQL Server: definitions (CREATE / DROP / ALTER of tables, views, indexes, procedures,
' databases), procedure calls (the system procedures the program uses for logins, roles, database
' users, attach and detach, and procedures made with CREATE PROCEDURE), BACKUP / RESTORE and GRANT.

''' <summary>The bookkeeping tables each database file holds: users, role members, identity counters, procedures, grants.</summary>
Public Class DbFile
    Public Shared ReadOnly FixedRoles As String() = {"public", "db_owner", "db_accessadmin", "db_securityadmin", "db_ddladmin", "db_backupoperator",
        "db_datareader", "db_datawriter", "db_denydatareader", "db_denydatawriter"}

    Public Shared Sub Prepare(ByVal c As SqliteConnection)
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS sysusers (name nvarchar(128) COLLATE NOCASE PRIMARY KEY, login nvarchar(128) COLLATE NOCASE, issqlrole bit DEFAULT 0)")
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS sysmembers (username nvarchar(128) COLLATE NOCASE, role nvarchar(128) COLLATE NOCASE, PRIMARY KEY (username, role))")
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS __identity (tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, last INTEGER, incr INTEGER)")
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS __procedures (name TEXT COLLATE NOCASE PRIMARY KEY, params TEXT, body TEXT)")
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS __grants (obj TEXT COLLATE NOCASE, action TEXT COLLATE NOCASE, grantee TEXT COLLATE NOCASE)")
        Server.Exec(c, "CREATE TABLE IF NOT EXISTS __viewcols (view TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, decl TEXT, PRIMARY KEY (view, col))")
        Server.Exec(c, "INSERT OR IGNORE INTO sysusers (name, login, issqlrole) VALUES ('dbo', 'sa', 0)")
        For Each r As String In FixedRoles
            Server.Exec(c, "INSERT OR IGNORE INTO sysusers (name, login, issqlrole) VALUES (@r, NULL, 1)", "@r", r)
        Next
        ' Every other SQLite object, including automatic indexes, shows as xtype 'K', which SQL
        ' Server gives only to PRIMARY KEY and UNIQUE constraints. Procedures take negated rowids
        ' as ids, unlike SQL Server's object ids.
        Server.Exec(c, "CREATE VIEW IF NOT EXISTS sysobjects AS SELECT rowid AS id, name, CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'trigger' THEN 'TR' ELSE 'K' END AS xtype, " &
                    "CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'trigger' THEN 'TR' ELSE 'K' END AS type FROM sqlite_master WHERE name NOT LIKE 'sqlite%' " &
                    "UNION ALL SELECT -rowid, name, 'P', 'P' FROM __procedures")
    End Sub
End Class

Partial Public Class Session

#Region "Definitions"
    Private Sub Ddl(ByVal first As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal reply As TokenWriter)
        Dim what As String = toks(s + 1).U
        Dim k As Integer = s + 2
        If what = "UNIQUE" OrElse what = "CLUSTERED" OrElse what = "NONCLUSTERED" Then
            While toks(k - 1).U <> "INDEX" : k += 1 : End While
            what = "INDEX"
        End If
        If what = "DATABASE" Then
            If first = "ALTER" Then AlterDatabase(toks, s, e, reply) : Return
            ' Only sysadmin may create or drop a database here, whereas SQL Server also lets
            ' dbcreator members and holders of CREATE ANY DATABASE create one.
            If Not InServerRole("sysadmin") Then Throw New TSqlError(262, first & " DATABASE permission denied in database 'master'.", 14)
            If first = "CREATE" Then CreateDatabase(toks(k).Text, Nothing) Else DropDatabase(toks(k).Text)
            Return
        End If
        CheckRight("DDL", "")
        _columnDecls = Nothing
        Dim name As String = LastPart(toks, k, e)
        Select Case first & " " & what
            Case "CREATE TABLE"
                CreateTable(toks, s, e)
            Case "CREATE VIEW", "ALTER VIEW"
                Dim asAt As Integer = k
                While toks(asAt).U <> "AS" : asAt += 1 : End While
                Dim body As String = Tr(toks, asAt + 1, e)
                ' ALTER VIEW on a view that does not exist simply creates it here, where SQL
                ' Server fails with an invalid object name error.
                If first = "ALTER" Then NonQuery("DROP VIEW IF EXISTS " & TSql.QuoteName(name))
                NonQuery("CREATE VIEW " & TSql.QuoteName(name) & " AS " & body)
                KeepViewColumns(name, toks, asAt + 1, e)
                _columnDecls = Nothing
            Case "CREATE INDEX"
                Dim onAt As Integer = k
                While toks(onAt).U <> "ON" : onAt += 1 : End While
                Dim table As String = LastPart(toks, onAt + 1, e)
                Dim open As Integer = onAt + 1
                While Not TSql.IsOp(toks(open), "(") : open += 1 : End While
                Dim close As Integer = TSql.Matching(toks, open, e)
                ' CLUSTERED and NONCLUSTERED carry no meaning here, while in SQL Server a
                ' clustered index decides how the table's rows are stored.
                Dim uniq As String = If(toks(s + 1).U = "UNIQUE", "UNIQUE ", "")
                NonQuery("CREATE " & uniq & "INDEX " & TSql.QuoteName(name) & " ON " & TSql.QuoteName(table) & " (" & Tr(toks, open + 1, close) & ")")
            Case "CREATE PROCEDURE", "CREATE PROC", "ALTER PROCEDURE", "ALTER PROC"
                Dim nameEnd As Integer = k + 1
                While nameEnd + 1 < e AndAlso TSql.IsOp(toks(nameEnd), ".") : nameEnd += 2 : End While
                Dim asAt As Integer = nameEnd
                While asAt < e AndAlso toks(asAt).U <> "AS" : asAt += 1 : End While
                Dim pStart As Integer = nameEnd, pEnd As Integer = asAt
                If pStart < pEnd AndAlso TSql.IsOp(toks(pStart), "(") Then pStart += 1 : pEnd -= 1
                If first = "CREATE" AndAlso Server.Scalar(Conn, "SELECT 1 FROM __procedures WHERE name = @n", "@n", name) IsNot Nothing Then
                    ' Only other procedures clash here, whereas SQL Server also refuses a name
                    ' already taken by a table or view in the schema.
                    Throw New TSqlError(2714, "There is already an object named '" & name & "' in the database.")
                End If
                ' INSERT OR REPLACE makes ALTER PROCEDURE create a procedure that does not exist,
                ' where SQL Server fails with an invalid object name error.
                NonQuery("INSERT OR REPLACE INTO __procedures (name, params, body) VALUES (" & TSql.Quote(name) & ", " & TSql.Quote(Render(toks, pStart, pEnd)) & ", " & TSql.Quote(Render(toks, asAt + 1, e)) & ")")
            Case "DROP TABLE"
                NonQuery("DROP TABLE " & TSql.QuoteName(name))
                Server.Exec(Conn, "DELETE FROM __identity WHERE tbl = @t", "@t", name)
            Case "DROP VIEW"
                NonQuery("DROP VIEW " & TSql.QuoteName(name))
                Server.Exec(Conn, "DELETE FROM __viewcols WHERE view = @v", "@v", name)
            Case "DROP INDEX"
                NonQuery("DROP INDEX " & TSql.QuoteName(name))
            Case "DROP PROCEDURE", "DROP PROC"
                If NonQuery("DELETE FROM __procedures WHERE name = " & TSql.Quote(name)) = 0 Then
                    Throw New TSqlError(3701, "Cannot drop the procedure '" & name & "', because it does not exist in the system catalog.", 11)
                End If
            Case "ALTER TABLE"
                AlterTable(toks, k, e, name)
            Case Else
                Throw New TSqlError(156, "Incorrect syntax near the keyword '" & toks(s + 1).Text & "'.", 15)
        End Select
    End Sub

    ''' <summary>The last part of the dotted name that starts at k.</summary>
    Private Shared Function LastPart(ByVal toks As List(Of Tok), ByVal k As Integer, ByVal e As Integer) As String
        Dim name As String = toks(k).Text
        While k + 2 < e AndAlso TSql.IsOp(toks(k + 1), ".")
            k += 2
            If TSql.IsOp(toks(k), ".") Then k -= 1 : Continue While
            name = toks(k).Text
        End While
        Return name
    End Function

    ''' <summary>The tokens [s, e) written back as T-SQL.</summary>
    Private Shared Function Render(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        Dim sb As New StringBuilder
        Dim line As Integer = If(s < toks.Count, toks(s).Line, 0)
        For k As Integer = s To e - 1
            Dim t As Tok = toks(k)
            sb.Append(If(t.Line <> line, vbLf, " "))
            line = t.Line
            Select Case t.Kind
                Case TK.Str : sb.Append(If(t.IsN, "N", "")).Append(TSql.Quote(t.Text))
                Case TK.Name : sb.Append("[").Append(t.Text.Replace("]", "]]")).Append("]")
                Case TK.Hex : sb.Append("0x").Append(t.Text)
                Case Else : sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>CREATE TABLE with SQL Server's column types kept as declared; IDENTITY columns numbered by triggers.</summary>
    Private Sub CreateTable(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer)
        Dim k As Integer = s + 2
        Dim name As String = LastPart(toks, k, e)
        Dim open As Integer = k
        While Not TSql.IsOp(toks(open), "(") : open += 1 : End While
        Dim close As Integer = TSql.Matching(toks, open, e)
        Dim defs As New List(Of String)
        Dim idCol As String = Nothing
        Dim seed As Long = 1, incr As Long = 1
        For Each r As Integer() In TSql.SplitCommas(toks, open + 1, close)
            Dim a As Integer = r(0), b As Integer = r(1)
            Dim u As String = toks(a).U
            ' Table-level FOREIGN KEY and CHECK constraints are skipped, so they are never
            ' enforced here, unlike in SQL Server.
            If toks(a).Kind = TK.Word AndAlso (u = "CONSTRAINT" OrElse u = "PRIMARY" OrElse u = "UNIQUE" OrElse u = "FOREIGN" OrElse u = "CHECK") Then
                If u = "CONSTRAINT" Then a += 2 : u = toks(a).U
                If u = "PRIMARY" OrElse u = "UNIQUE" Then
                    Dim p As Integer = a
                    While Not TSql.IsOp(toks(p), "(") : p += 1 : End While
                    Dim cols As New List(Of String)
                    For Each cr As Integer() In TSql.SplitCommas(toks, p + 1, TSql.Matching(toks, p, b))
                        cols.Add(TSql.QuoteName(toks(cr(0)).Text))
                    Next
                    defs.Add(If(u = "PRIMARY", "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", cols) & ")")
                End If
                Continue For
            End If
            Dim col As String = toks(a).Text
            Dim t As Integer = a + 1
            Dim typeText As String = toks(t).Text.ToLowerInvariant()
            t += 1
            If t < b AndAlso TSql.IsOp(toks(t), "(") Then
                Dim tc As Integer = TSql.Matching(toks, t, b)
                Dim parts As New List(Of String)
                For m As Integer = t + 1 To tc - 1
                    If Not TSql.IsOp(toks(m), ",") Then parts.Add(toks(m).Text)
                Next
                typeText &= "(" & String.Join(",", parts) & ")"
                t = tc + 1
            End If
            Dim notNull As Boolean = False, isIdentity As Boolean = False
            Dim extra As New StringBuilder
            While t < b
                Dim w As String = toks(t).U
                Select Case w
                    Case "IDENTITY"
                        isIdentity = True
                        If t + 1 < b AndAlso TSql.IsOp(toks(t + 1), "(") Then
                            Dim ic As Integer = TSql.Matching(toks, t + 1, b)
                            Dim ir As List(Of Integer()) = TSql.SplitCommas(toks, t + 2, ic)
                            seed = CLng(Render(toks, ir(0)(0), ir(0)(1)).Replace(" ", ""))
                            If ir.Count > 1 Then incr = CLng(Render(toks, ir(1)(0), ir(1)(1)).Replace(" ", ""))
                            t = ic
                        End If
                    Case "NOT"
                        If t + 1 < b AndAlso toks(t + 1).U = "NULL" Then notNull = True : t += 1
                    Case "NULL", "CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "ASC", "DESC"
                    Case "CONSTRAINT", "COLLATE"
                        t += 1
                    Case "PRIMARY"
                        extra.Append(" PRIMARY KEY") : t += 1
                    Case "UNIQUE"
                        extra.Append(" UNIQUE")
                    Case "DEFAULT"
                        Dim ds As Integer = t + 1
                        Dim de As Integer = ds + 1
                        If TSql.IsOp(toks(ds), "(") Then
                            de = TSql.Matching(toks, ds, b) + 1
                        ElseIf TSql.IsOp(toks(ds), "-") Then
                            de = ds + 2
                        ElseIf de < b AndAlso TSql.IsOp(toks(de), "(") Then
                            de = TSql.Matching(toks, de, b) + 1
                        End If
                        extra.Append(" DEFAULT (").Append(Tr(toks, ds, de)).Append(")")
                        t = de - 1
                    Case "REFERENCES"
                        ' Column-level REFERENCES and CHECK are read past and dropped, so SQL
                        ' Server's foreign key and check errors never arise here.
                        t += 1
                        If t + 1 < b AndAlso TSql.IsOp(toks(t + 1), "(") Then t = TSql.Matching(toks, t + 1, b)
                    Case "CHECK"
                        t = TSql.Matching(toks, t + 1, b)
                End Select
                t += 1
            End While
            typeText = Regex.Replace(typeText, "\(\s*max\s*\)", " max")
            Dim d As String = TSql.QuoteName(col) & " " & typeText
            ' NOCASE folds only ASCII letters and still counts trailing spaces, while SQL Server's
            ' usual case-insensitive collations also fold other letters and ignore trailing spaces
            ' in comparisons.
            If Regex.IsMatch(typeText, "char|text|sysname|uniqueidentifier") Then d &= " COLLATE NOCASE"
            If notNull AndAlso Not isIdentity Then d &= " NOT NULL"
            d &= extra.ToString()
            defs.Add(d)
            If isIdentity Then idCol = col
        Next
        NonQuery("CREATE TABLE " & TSql.QuoteName(name) & " (" & String.Join(", ", defs) & ")")
        If idCol IsNot Nothing Then
            Dim qt As String = TSql.QuoteName(name), qc As String = TSql.QuoteName(idCol), lt As String = TSql.Quote(name)
            Server.Exec(Conn, "INSERT OR REPLACE INTO __identity (tbl, col, last, incr) VALUES (@t, @c, @l, @i)", "@t", name, "@c", idCol, "@l", seed - incr, "@i", incr)
            NonQuery("CREATE TRIGGER " & TSql.QuoteName("__identity_" & name) & " AFTER INSERT ON " & qt & " FOR EACH ROW WHEN NEW." & qc & " IS NULL BEGIN " &
                     "UPDATE __identity SET last = last + incr WHERE tbl = " & lt & "; " &
                     "UPDATE " & qt & " SET " & qc & " = (SELECT last FROM __identity WHERE tbl = " & lt & ") WHERE rowid = NEW.rowid; END")
            ' An explicit value in the identity column is kept, and it raises the counter only
            ' when it is higher. SQL Server rejects such a value unless IDENTITY_INSERT is ON for
            ' the table.
            NonQuery("CREATE TRIGGER " & TSql.QuoteName("__identity_set_" & name) & " AFTER INSERT ON " & qt & " FOR EACH ROW WHEN NEW." & qc & " IS NOT NULL BEGIN " &
                     "UPDATE __identity SET last = NEW." & qc & " WHERE tbl = " & lt & " AND last < NEW." & qc & "; END")
        End If
    End Sub

    ''' <summary>ALTER TABLE t ADD col type ... [, ...] and ALTER TABLE t DROP COLUMN col.</summary>
    Private Sub AlterTable(ByVal toks As List(Of Tok), ByVal k As Integer, ByVal e As Integer, ByVal table As String)
        Dim a As Integer = k + 1
        While a < e AndAlso TSql.IsOp(toks(a), ".") : a += 2 : End While
        Dim verb As String = toks(a).U
        If verb = "ADD" Then
            For Each r As Integer() In TSql.SplitCommas(toks, a + 1, e)
                Dim st As Integer = r(0)
                If toks(st).U = "COLUMN" Then st += 1
                Dim typeEnd As Integer = st + 2
                If typeEnd < r(1) AndAlso TSql.IsOp(toks(typeEnd), "(") Then typeEnd = TSql.Matching(toks, typeEnd, r(1)) + 1
                Dim typeText As String = Regex.Replace(Render(toks, st + 1, typeEnd).Replace(" ", "").ToLowerInvariant(), "\(max\)", " max")
                Dim rest As String = ""
                For m As Integer = typeEnd To r(1) - 1
                    ' Only the type and a DEFAULT survive an added column; NOT NULL and
                    ' constraints are dropped, so SQL Server's checks on them do not happen here.
                    If toks(m).U = "DEFAULT" Then rest = " DEFAULT (" & Tr(toks, m + 1, r(1)) & ")" : Exit For
                Next
                If Regex.IsMatch(typeText, "char|text") Then typeText &= " COLLATE NOCASE"
                NonQuery("ALTER TABLE " & TSql.QuoteName(table) & " ADD COLUMN " & TSql.QuoteName(toks(st).Text) & " " & typeText & rest)
            Next
        ElseIf verb = "DROP" AndAlso toks(a + 1).U = "COLUMN" Then
            For Each r As Integer() In TSql.SplitCommas(toks, a + 2, e)
                NonQuery("ALTER TABLE " & TSql.QuoteName(table) & " DROP COLUMN " & TSql.QuoteName(toks(r(0)).Text))
            Next
        Else
            ' Other ALTER TABLE forms, such as ALTER COLUMN or ADD CONSTRAINT, fail here as syntax
            ' errors, although SQL Server supports them.
            Throw New TSqlError(156, "Incorrect syntax near the keyword '" & toks(a).Text & "'.", 15)
        End If
    End Sub
#End Region

#Region "Databases"
    Private Sub RequireSysadmin()
        If Not InServerRole("sysadmin") Then Throw New TSqlError(15247, "User does not have permission to perform this action.")
    End Sub

    ''' <summary>A new, empty database file (in the data folder unless a file is named) entered in sysdatabases.</summary>
    Private Sub CreateDatabase(ByVal name As String, ByVal file As String)
        If _server.FindDatabase(name) IsNot Nothing Then Throw New TSqlError(1801, "Database '" & name & "' already exists.")
        If file Is Nothing Then file = Path.Combine(_server.DataFolder, name & ".mdf")
        ' A file already at the path is deleted silently and no log file is made. SQL Server
        ' refuses to create over an existing file and also creates a log file.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Using c As SqliteConnection = _server.OpenFile(file)
            DbFile.Prepare(c)
        End Using
        Register(name, file)
    End Sub

    Private Sub Register(ByVal name As String, ByVal file As String)
        _server.WithMaster(Function(c)
                               Server.Exec(c, "INSERT INTO sysdatabases (name, filename) VALUES (@n, @f)", "@n", name, "@f", Server.ShownPath(file))
                               Return 0
                           End Function)
    End Sub

    Private Sub Unregister(ByVal name As String)
        _server.WithMaster(Function(c)
                               Server.Exec(c, "DELETE FROM sysdatabases WHERE name = @n", "@n", name)
                               Return 0
                           End Function)
    End Sub

    Private Function ExistingDatabase(ByVal name As String) As Object()
        Dim row As Object() = _server.FindDatabase(name)
        If row Is Nothing Then Throw New TSqlError(15010, "The database '" & name & "' does not exist. Use sp_helpdb to show available databases.")
        Return row
    End Function

    ''' <summary>Whether a session (this one too) uses the database; sessions that are closing get up to two seconds to go.</summary>
    Private Function InUse(ByVal name As String) As Boolean
        If String.Equals(CurrentDatabase, name, StringComparison.OrdinalIgnoreCase) Then Return True
        Return Not OthersLeave(name)
    End Function

    Private Function OthersLeave(ByVal name As String) As Boolean
        Dim until As Date = Date.UtcNow.AddSeconds(2)
        While _server.OthersIn(name, Me) > 0
            If Date.UtcNow > until Then Return False
            Threading.Thread.Sleep(50)
        End While
        Return True
    End Function

    Private Sub DropDatabase(ByVal name As String)
        Dim row As Object() = ExistingDatabase(name)
        If String.Equals(name, "master", StringComparison.OrdinalIgnoreCase) Then Throw New TSqlError(3708, "Cannot drop the database 'master' because it is a system database.")
        If InUse(name) Then Throw New TSqlError(3702, "Cannot drop the database '" & name & "' because it is currently in use.")
        Unregister(name)
        IO.File.Delete(CStr(row(0)))
    End Sub

    Private Sub AlterDatabase(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal reply As TokenWriter)
        Dim name As String = toks(s + 2).Text
        RequireSysadmin()
        Dim row As Object() = ExistingDatabase(name)
        name = CStr(row(3))
        Dim setAt As Integer = s + 3
        If toks(setAt).U <> "SET" Then Throw New TSqlError(156, "Incorrect syntax near '" & toks(setAt).Text & "'.", 15)
        Dim immediate As Boolean = False
        For k As Integer = setAt To e - 1
            ' ROLLBACK in any form, including ROLLBACK AFTER n SECONDS, ends the other sessions at
            ' once, while SQL Server waits the n seconds first.
            If toks(k).U = "ROLLBACK" Then immediate = True
        Next
        Dim [option] As String = toks(setAt + 1).U
        Dim column As String = Nothing, value As Integer = 0
        Select Case [option]
            ' RESTRICTED_USER acts as SINGLE_USER here, whereas SQL Server still lets any number
            ' of db_owner, dbcreator and sysadmin members connect.
            Case "SINGLE_USER", "RESTRICTED_USER" : column = "singleuser" : value = 1
            Case "MULTI_USER" : column = "singleuser" : value = 0
            Case "OFFLINE" : column = "offline" : value = 1
            Case "ONLINE" : column = "offline" : value = 0
        End Select
        ' Any other option, such as a recovery model, is accepted and changes nothing.
        If column Is Nothing Then Return
        If value = 1 AndAlso Not OthersLeave(name) Then
            If immediate Then
                _server.EndSessionsIn(name, Me)
            Else
                ' Without ROLLBACK the change fails after two seconds, where SQL Server instead
                ' waits for the other sessions to leave.
                Throw New TSqlError(5061, "ALTER DATABASE failed because a lock could not be placed on database '" & name & "'. Try again later.")
            End If
        End If
        _server.WithMaster(Function(c)
                               Server.Exec(c, "UPDATE sysdatabases SET " & column & " = @v WHERE name = @n", "@v", value, "@n", name)
                               Return 0
                           End Function)
    End Sub

    ''' <summary>BACKUP DATABASE [x] TO DISK = file / RESTORE DATABASE [x] FROM DISK = file: a copy of the database's file.</summary>
    Private Sub BackupRestore(ByVal first As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal reply As TokenWriter)
        If toks(s + 1).U <> "DATABASE" Then Throw New TSqlError(156, "Incorrect syntax near '" & toks(s + 1).Text & "'.", 15)
        Dim name As String = toks(s + 2).Text
        Dim eq As Integer = s + 3
        While eq < e AndAlso Not TSql.IsOp(toks(eq), "=") : eq += 1 : End While
        Dim valEnd As Integer = eq + 2
        Dim device As String = Convert.ToString(Evaluate(toks, eq + 1, valEnd))
        Dim file As String = Server.LocalPath(device)
        RequireSysadmin()
        If first = "BACKUP" Then
            Dim row As Object() = ExistingDatabase(name)
            Dim dir As String = Path.GetDirectoryName(file)
            If dir <> "" AndAlso Not Directory.Exists(dir) Then
                Throw New TSqlError(3201, "Cannot open backup device '" & device & "'. Device error or device off-line. See the SQL Server error log for more details.")
            End If
            ' An existing backup file is overwritten, while SQL Server by default (NOINIT) appends
            ' the new backup set to the device. Any WITH options are ignored.
            If IO.File.Exists(file) Then IO.File.Delete(file)
            Using c As SqliteConnection = _server.OpenFile(CStr(row(0)))
                Server.Exec(c, "VACUUM INTO @f", "@f", file)
            End Using
            reply.Message(3014, 1, 0, "BACKUP DATABASE successfully processed.", ServerName)
        Else
            If Not IO.File.Exists(file) Then
                Throw New TSqlError(3201, "Cannot open backup device '" & device & "'. Device error or device off-line. See the SQL Server error log for more details.")
            End If
            Dim row As Object() = _server.FindDatabase(name)
            If row IsNot Nothing AndAlso InUse(CStr(row(3))) Then
                Throw New TSqlError(3101, "Exclusive access could not be obtained because the database is in use.")
            End If
            If row Is Nothing Then
                Dim target As String = Path.Combine(_server.DataFolder, name & ".mdf")
                IO.File.Copy(file, target, True)
                Register(name, target)
            Else
                IO.File.Copy(file, CStr(row(0)), True)
            End If
            reply.Message(3014, 1, 0, "RESTORE DATABASE successfully processed.", ServerName)
        End If
    End Sub
#End Region

#Region "GRANT"
    ''' <summary>GRANT / REVOKE / DENY action[, ...] ON object TO / FROM grantee[, ...], kept in __grants.</summary>
    Private Sub Grant(ByVal first As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer)
        Dim onAt As Integer = s + 1
        While onAt < e AndAlso toks(onAt).U <> "ON" : onAt += 1 : End While
        ' Statement permissions without ON, such as GRANT CREATE TABLE TO a user, are accepted and
        ' do nothing here.
        If onAt >= e Then Return
        Dim toAt As Integer = onAt + 1
        While toAt < e AndAlso toks(toAt).U <> "TO" AndAlso toks(toAt).U <> "FROM" : toAt += 1 : End While
        CheckRight("DDL", "")
        Dim obj As String = LastPart(toks, onAt + 1, toAt)
        Dim actions As New List(Of String)
        For Each r As Integer() In TSql.SplitCommas(toks, s + 1, onAt)
            Dim a As String = toks(r(0)).U
            If a = "ALL" Then actions.AddRange(New String() {"SELECT", "INSERT", "UPDATE", "DELETE", "EXECUTE"}) Else actions.Add(If(a = "EXEC", "EXECUTE", a))
        Next
        For Each r As Integer() In TSql.SplitCommas(toks, toAt + 1, e)
            Dim grantee As String = toks(r(0)).Text
            For Each a As String In actions
                Server.Exec(Conn, "DELETE FROM __grants WHERE obj = @o AND action = @a AND grantee = @g", "@o", obj, "@a", a, "@g", grantee)
                ' DENY only removes a grant, like REVOKE, so it does not override a grant that
                ' comes through public, as a SQL Server DENY would.
                If first = "GRANT" Then Server.Exec(Conn, "INSERT INTO __grants (obj, action, grantee) VALUES (@o, @a, @g)", "@o", obj, "@a", a, "@g", grantee)
            Next
        Next
    End Sub
#End Region

#Region "Procedures"
    ''' <summary>EXEC [@ret =] name args / EXEC ('sql') in a batch.</summary>
    Private Sub ExecStatement(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal reply As TokenWriter)
        Dim k As Integer = s + 1
        Dim retVar As String = Nothing
        If toks(k).Kind = TK.Var AndAlso k + 1 < e AndAlso TSql.IsOp(toks(k + 1), "=") Then retVar = toks(k).Text : k += 2
        If TSql.IsOp(toks(k), "(") Then
            Dim sql As String = Convert.ToString(Evaluate(toks, k + 1, TSql.Matching(toks, k, e)))
            RunTokens(TSql.Tokenize(sql), reply, &HFF)
            Return
        End If
        Dim name As String = LastPart(toks, k, e)
        k += 1
        While k < e AndAlso TSql.IsOp(toks(k), ".") : k += If(k + 1 < e AndAlso TSql.IsOp(toks(k + 1), "."), 1, 2) : End While
        Dim args As New List(Of KeyValuePair(Of String, Object))
        For Each r As Integer() In TSql.SplitCommas(toks, k, e)
            Dim a As Integer = r(0), b As Integer = r(1)
            If b > a AndAlso (toks(b - 1).U = "OUTPUT" OrElse toks(b - 1).U = "OUT") Then b -= 1
            Dim argName As String = Nothing
            If toks(a).Kind = TK.Var AndAlso a + 1 < b AndAlso TSql.IsOp(toks(a + 1), "=") Then argName = toks(a).Text : a += 2
            Dim v As Object
            If b - a = 1 AndAlso toks(a).Kind = TK.Var AndAlso Not toks(a).Text.StartsWith("@@") Then
                CheckVariables(toks, a, b)
                v = _vars(toks(a).Text)
            ElseIf b - a = 1 AndAlso toks(a).U = "DEFAULT" Then
                Continue For
            ElseIf b - a = 1 AndAlso toks(a).Kind = TK.Word AndAlso toks(a).U <> "NULL" Then
                v = toks(a).Text
            Else
                v = Evaluate(toks, a, b)
            End If
            args.Add(New KeyValuePair(Of String, Object)(argName, v))
        Next
        Dim ret As Integer = CallProcedure(name, args, reply)
        If retVar IsNot Nothing Then _vars(retVar) = ret
        reply.Done(&HFF, 0, &HE0, 0)
    End Sub

    ''' <summary>An RPC request that names a procedure.</summary>
    Private Function RunProcedureRpc(ByVal name As String, ByVal names As List(Of String), ByVal values As List(Of Object), ByVal reply As TokenWriter) As Integer
        _lastBatchFailed = False
        Dim args As New List(Of KeyValuePair(Of String, Object))
        For k As Integer = 0 To names.Count - 1
            args.Add(New KeyValuePair(Of String, Object)(If(names(k) = "", Nothing, names(k)), If(TypeOf values(k) Is DBNull, Nothing, values(k))))
        Next
        Try
            Return CallProcedure(name.Split("."c).Last().Trim("["c, "]"c), args, reply)
        Catch ex As Exception
            Dim e As TSqlError = AsTSqlError(ex)
            reply.Message(e.Number, e.State, e.Severity, e.Message, ServerName)
            _lastBatchFailed = True
            Return -6
        End Try
    End Function

    Private Shared Function ArgValue(ByVal args As List(Of KeyValuePair(Of String, Object)), ByVal index As Integer, ByVal name As String) As String
        For Each a As KeyValuePair(Of String, Object) In args
            If a.Key IsNot Nothing AndAlso String.Equals(a.Key, name, StringComparison.OrdinalIgnoreCase) Then Return If(a.Value Is Nothing, Nothing, Convert.ToString(a.Value))
        Next
        If index < args.Count AndAlso args(index).Key Is Nothing Then Return If(args(index).Value Is Nothing, Nothing, Convert.ToString(args(index).Value))
        Return Nothing
    End Function

    Private Function CallProcedure(ByVal name As String, ByVal args As List(Of KeyValuePair(Of String, Object)), ByVal reply As TokenWriter) As Integer
        Dim a0 As String = If(args.Count > 0, ArgValue(args, 0, "@" & SysParam(name, 0)), Nothing)
        Dim a1 As String = If(args.Count > 1, ArgValue(args, 1, "@" & SysParam(name, 1)), Nothing)
        Dim a2 As String = If(args.Count > 2, ArgValue(args, 2, "@" & SysParam(name, 2)), Nothing)
        Select Case name.ToLowerInvariant()
            Case "sp_executesql"
                Dim inner As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                ' Only named arguments after the statement are bound, and the parameter list
                ' string is never read. So values keep their passed types, and OUTPUT values are
                ' lost with the inner scope, unlike SQL Server.
                For k As Integer = 2 To args.Count - 1
                    If args(k).Key IsNot Nothing Then inner(args(k).Key) = args(k).Value
                Next
                Dim saved As Dictionary(Of String, Object) = _vars
                _vars = inner
                Try
                    RunTokens(TSql.Tokenize(a0), reply, &HFF)
                Finally
                    _vars = saved
                End Try
            Case "sp_addlogin" : AddLogin(a0, a1, If(a2, "master"), False)
            Case "sp_grantlogin" : AddLogin(a0, Nothing, "master", True)
            Case "sp_droplogin", "sp_revokelogin" : DropLogin(a0, name.ToLowerInvariant() = "sp_revokelogin")
            Case "sp_defaultdb"
                RequireLogin(a0, True)
                ExistingDatabase(a1)
                UpdateLogin(a0, "dbname", a1)
            Case "sp_password"
                Dim login As String = If(a2, LoginName)
                Dim row As Object() = RequireLogin(login, False)
                ' A login changes its own password with the old one; sysadmin and securityadmin need none.
                If Not InServerRole("securityadmin") Then
                    If Not String.Equals(login, LoginName, StringComparison.OrdinalIgnoreCase) Then Throw New TSqlError(15247, "User does not have permission to perform this action.")
                    If CStr(row(0)) <> Server.HashPassword(If(a0, "")) Then Throw New TSqlError(15211, "Old (current) password incorrect for user. The password was not changed.")
                End If
                UpdateLogin(login, "password", Server.HashPassword(If(a1, "")))
            Case "sp_addsrvrolemember", "sp_dropsrvrolemember"
                Dim role As String = If(a1, "").ToLowerInvariant()
                ' Only sysadmin and securityadmin are known server roles here, while SQL Server
                ' also has others such as dbcreator and serveradmin.
                If role <> "sysadmin" AndAlso role <> "securityadmin" Then Throw New TSqlError(15402, "'" & a1 & "' is not a fixed server role.")
                If role = "sysadmin" Then RequireSysadmin()
                RequireLogin(a0, True)
                UpdateLogin(a0, role, If(name.ToLowerInvariant() = "sp_addsrvrolemember", 1, 0))
            Case "sp_grantdbaccess" : GrantDbAccess(a0, If(a1, a0))
            Case "sp_revokedbaccess" : RevokeDbAccess(a0)
            Case "sp_addrolemember", "sp_droprolemember" : RoleMember(a0, a1, name.ToLowerInvariant() = "sp_addrolemember")
            Case "sp_attach_single_file_db"
                RequireSysadmin()
                Dim file As String = Server.LocalPath(If(a1, ""))
                If _server.FindDatabase(a0) IsNot Nothing Then Throw New TSqlError(1801, "Database '" & a0 & "' already exists.")
                If Not IO.File.Exists(file) Then Throw New TSqlError(5120, "Unable to open the physical file """ & a1 & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
                Using c As SqliteConnection = _server.OpenFile(file)
                    DbFile.Prepare(c)
                End Using
                Register(a0, file)
            Case "sp_detach_db"
                RequireSysadmin()
                ExistingDatabase(a0)
                If String.Equals(a0, "master", StringComparison.OrdinalIgnoreCase) Then Throw New TSqlError(7940, "System databases master, model, msdb, and tempdb cannot be detached.")
                If InUse(a0) Then Throw New TSqlError(3703, "Cannot detach the database '" & a0 & "' because it is currently in use.")
                Unregister(a0)
            Case Else
                Return UserProcedure(name, args, reply)
        End Select
        Return 0
    End Function

    ''' <summary>Names of the system procedures' parameters, for arguments passed by name.</summary>
    Private Shared Function SysParam(ByVal proc As String, ByVal index As Integer) As String
        Dim names As String()
        Select Case proc.ToLowerInvariant()
            Case "sp_executesql" : names = {"stmt", "params"}
            Case "sp_addlogin" : names = {"loginame", "passwd", "defdb"}
            Case "sp_defaultdb" : names = {"loginame", "defdb"}
            Case "sp_password" : names = {"old", "new", "loginame"}
            Case "sp_addsrvrolemember", "sp_dropsrvrolemember" : names = {"loginame", "rolename"}
            Case "sp_grantdbaccess" : names = {"loginame", "name_in_db"}
            Case "sp_revokedbaccess" : names = {"name_in_db"}
            Case "sp_addrolemember", "sp_droprolemember" : names = {"rolename", "membername"}
            Case "sp_attach_single_file_db" : names = {"dbname", "physname"}
            Case "sp_detach_db" : names = {"dbname"}
            Case Else : names = {"loginame"}
        End Select
        Return If(index < names.Length, names(index), "")
    End Function

    Private Function RequireLogin(ByVal login As String, ByVal admin As Boolean) As Object()
        If admin AndAlso Not InServerRole("securityadmin") Then Throw New TSqlError(15247, "User does not have permission to perform this action.")
        Dim row As Object() = _server.FindLogin(If(login, ""))
        If row Is Nothing Then Throw New TSqlError(15007, "'" & login & "' is not a valid login or you do not have permission.")
        Return row
    End Function

    Private Sub UpdateLogin(ByVal login As String, ByVal column As String, ByVal value As Object)
        _server.WithMaster(Function(c)
                               Server.Exec(c, "UPDATE sysxlogins SET " & column & " = @v WHERE name = @n", "@v", value, "@n", login)
                               Return 0
                           End Function)
    End Sub

    Private Sub AddLogin(ByVal login As String, ByVal password As String, ByVal defdb As String, ByVal windows As Boolean)
        If Not InServerRole("securityadmin") Then Throw New TSqlError(15247, "User does not have permission to perform this action.")
        If String.IsNullOrEmpty(login) Then Throw New TSqlError(15007, "'' is not a valid login or you do not have permission.")
        If windows AndAlso login.IndexOf("\"c) < 0 Then Throw New TSqlError(15407, "'" & login & "' is not a valid Windows NT name. Give the complete name: <domain\username>.")
        Dim exists As Boolean = _server.FindLogin(login) IsNot Nothing
        If exists AndAlso Not windows Then Throw New TSqlError(15025, "The login '" & login & "' already exists.")
        If exists Then Return
        _server.WithMaster(Function(c)
                               Server.Exec(c, "INSERT INTO sysxlogins (name, password, dbname, isntname) VALUES (@n, @p, @d, @w)", "@n", login,
                                           "@p", If(windows, Nothing, Server.HashPassword(If(password, ""))), "@d", defdb, "@w", If(windows, 1, 0))
                               Return 0
                           End Function)
    End Sub

    Private Sub DropLogin(ByVal login As String, ByVal windows As Boolean)
        RequireLogin(login, True)
        If String.Equals(login, "sa", StringComparison.OrdinalIgnoreCase) Then Throw New TSqlError(15405, "Cannot use the reserved user or role name 'sa'.")
        Dim files As New List(Of String)
        _server.WithMaster(Function(c)
                               Using cmd As New SqliteCommand("SELECT filename FROM sysdatabases", c)
                                   Using r As SqliteDataReader = cmd.ExecuteReader()
                                       While r.Read() : files.Add(Server.LocalPath(r.GetString(0))) : End While
                                   End Using
                               End Using
                               Return 0
                           End Function)
        For Each f As String In files
            If Not IO.File.Exists(f) Then Continue For
            Dim mapped As Object
            Using c As SqliteConnection = _server.OpenFile(f)
                ' Rows named dbo are skipped, so a login recorded as a database's owner does not
                ' block the drop, whereas SQL Server refuses to drop a login that owns a database.
                mapped = Server.Scalar(c, "SELECT 1 FROM sysusers WHERE login = @l AND name <> 'dbo'", "@l", login)
            End Using
            If mapped IsNot Nothing Then Throw New TSqlError(15175, "Login '" & login & "' is aliased or mapped to a user in one or more database(s). Drop the user or alias before dropping the login.")
        Next
        _server.WithMaster(Function(c)
                               Server.Exec(c, "DELETE FROM sysxlogins WHERE name = @n", "@n", login)
                               Return 0
                           End Function)
    End Sub

    Private Sub RequireDbRole(ByVal role As String)
        Dim roles As HashSet(Of String) = DbRoles()
        If Not roles.Contains("db_owner") AndAlso Not roles.Contains(role) Then Throw New TSqlError(15247, "User does not have permission to perform this action.")
    End Sub

    Private Sub GrantDbAccess(ByVal login As String, ByVal user As String)
        RequireDbRole("db_accessadmin")
        If _server.FindLogin(If(login, "")) Is Nothing Then Throw New TSqlError(15007, "'" & login & "' is not a valid login or you do not have permission.")
        If Server.Scalar(Conn, "SELECT 1 FROM sysusers WHERE name = @u", "@u", user) IsNot Nothing Then Throw New TSqlError(15023, "User or role '" & user & "' already exists in the current database.")
        If Server.Scalar(Conn, "SELECT 1 FROM sysusers WHERE login = @l", "@l", login) IsNot Nothing Then Throw New TSqlError(15063, "The login already has an account under a different user name.")
        Server.Exec(Conn, "INSERT INTO sysusers (name, login, issqlrole) VALUES (@u, @l, 0)", "@u", user, "@l", login)
    End Sub

    Private Sub RevokeDbAccess(ByVal user As String)
        RequireDbRole("db_accessadmin")
        If Server.Scalar(Conn, "SELECT 1 FROM sysusers WHERE name = @u AND issqlrole = 0", "@u", If(user, "")) Is Nothing Then Throw New TSqlError(15008, "User '" & user & "' does not exist in the current database.")
        If String.Equals(user, "dbo", StringComparison.OrdinalIgnoreCase) Then Throw New TSqlError(15150, "Cannot drop the user 'dbo'.")
        Server.Exec(Conn, "DELETE FROM sysmembers WHERE username = @u", "@u", user)
        Server.Exec(Conn, "DELETE FROM sysusers WHERE name = @u", "@u", user)
    End Sub

    Private Sub RoleMember(ByVal role As String, ByVal user As String, ByVal add As Boolean)
        RequireDbRole("db_securityadmin")
        If Server.Scalar(Conn, "SELECT 1 FROM sysusers WHERE name = @r AND issqlrole = 1", "@r", If(role, "")) Is Nothing Then Throw New TSqlError(15014, "The role '" & role & "' does not exist in the current database.")
        ' The member must be a user here, while SQL Server also lets a role be made a member of
        ' another role.
        If Server.Scalar(Conn, "SELECT 1 FROM sysusers WHERE name = @u AND issqlrole = 0", "@u", If(user, "")) Is Nothing Then Throw New TSqlError(15410, "User or role '" & user & "' does not exist in this database.")
        Server.Exec(Conn, "DELETE FROM sysmembers WHERE username = @u AND role = @r", "@u", user, "@r", role)
        If add Then Server.Exec(Conn, "INSERT INTO sysmembers (username, role) VALUES (@u, @r)", "@u", user, "@r", role)
    End Sub

    ''' <summary>A procedure made with CREATE PROCEDURE: its parameters bound, its body run.</summary>
    Private Function UserProcedure(ByVal name As String, ByVal args As List(Of KeyValuePair(Of String, Object)), ByVal reply As TokenWriter) As Integer
        Dim params As String = Nothing, body As String = Nothing
        Using cmd As New SqliteCommand("SELECT params, body FROM __procedures WHERE name = @n", Conn)
            cmd.Parameters.Add(New SqliteParameter("@n", name))
            Using r As SqliteDataReader = cmd.ExecuteReader()
                If Not r.Read() Then Throw New TSqlError(2812, "Could not find stored procedure '" & name & "'.")
                params = r.GetString(0) : body = r.GetString(1)
            End Using
        End Using
        Dim roles As HashSet(Of String) = DbRoles()
        ' Only grants to the user itself or to public count, so an EXECUTE grant to another role
        ' the user belongs to is not honored, unlike in SQL Server.
        If Not roles.Contains("db_owner") AndAlso Server.Scalar(Conn, "SELECT 1 FROM __grants WHERE obj = @o AND action = 'EXECUTE' AND (grantee = @u OR grantee = 'public')", "@o", name, "@u", DbUser) Is Nothing Then
            Throw New TSqlError(229, "EXECUTE permission denied on object '" & name & "', database '" & CurrentDatabase & "', owner 'dbo'.", 14)
        End If
        Dim scope As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim ptoks As List(Of Tok) = TSql.Tokenize(params)
        Dim index As Integer = 0
        Dim saved As Dictionary(Of String, Object) = _vars
        For Each r As Integer() In TSql.SplitCommas(ptoks, 0, ptoks.Count)
            Dim pname As String = ptoks(r(0)).Text
            Dim v As Object = Nothing
            Dim found As Boolean = False
            For Each a As KeyValuePair(Of String, Object) In args
                If a.Key IsNot Nothing AndAlso String.Equals(a.Key, pname, StringComparison.OrdinalIgnoreCase) Then v = a.Value : found = True
            Next
            If Not found AndAlso index < args.Count AndAlso args(index).Key Is Nothing Then v = args(index).Value : found = True
            If Not found Then
                Dim eq As Integer = -1
                For k As Integer = r(0) To r(1) - 1
                    If TSql.IsOp(ptoks(k), "=") Then eq = k
                Next
                If eq < 0 Then Throw New TSqlError(201, "Procedure '" & name & "' expects parameter '" & pname & "', which was not supplied.")
                Dim de As Integer = r(1)
                If ptoks(de - 1).U = "OUTPUT" OrElse ptoks(de - 1).U = "OUT" Then de -= 1
                v = Evaluate(ptoks, eq + 1, de)
            End If
            scope(pname) = v
            index += 1
        Next
        _vars = scope
        Try
            RunTokens(TSql.Tokenize(body), reply, &HFF)
        Catch ex As ReturnSignal
            Return ex.Value
        Finally
            ' The procedure's scope is thrown away, so OUTPUT parameters never copy their values
            ' back to the caller's variables as they do in SQL Server.
            _vars = saved
        End Try
        Return 0
    End Function
#End Region
End Class
