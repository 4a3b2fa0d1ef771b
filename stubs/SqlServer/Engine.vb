' Stand-in for SQL Server: runs a batch. The T-SQL is cut into statements (IF / BEGIN ... END blocks
' too); each is checked against the login's rights, written again for SQLite (Translate.vb) and run
' on the current database's SQLite file; results go back as TDS result sets with SQL Server's types.

Partial Public Class Session
    ''' <summary>
    ''' Runs a T-SQL batch on SQLite. RunBatch resets the batch variables and tokenizes the text.
    ''' ParseOne then builds trees of simple, IF and BEGIN…END statements, and Run walks them: each
    ''' IF condition is decided by a SQLite CASE query, and every simple statement goes to
    ''' RunSimple. RunSimple checks the user's rights, translates the statement through the shared
    ''' TSql instance, and either runs it or sends rows through the TokenWriter. Column types for
    ''' those rows come from declared types, view expression columns or the values themselves. The
    ''' open connection, the batch variables and the column-type cache (cleared on USE or when
    ''' SQLite's schema_version changes) hold the state that every step shares.
    ''' </summary>
    Public Conn As SqliteConnection
    Public DbUser As String
    Public LastIdentity As Object
    Public LastRowCount As Long
    Public TranCount As Integer
    Private _vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private _lastBatchFailed As Boolean
    Private _lastError As TSqlError

    Private _noCount As Boolean
    Private _columnDecls As Dictionary(Of String, String)
    Private _schemaVersion As Long = -1
    Private _tsql As TSql

    Public ReadOnly Property InMaster As Boolean
        Get
            Return String.Equals(CurrentDatabase, "master", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public Function VariableValue(ByVal name As String) As Object
        Dim v As Object = Nothing
        _vars.TryGetValue(name, v)
        Return v
    End Function

    ''' <summary>Whether a column of that name is declared as text (and as nothing else) in the current database.</summary>
    Public Function IsTextColumn(ByVal name As String) As Boolean
        Dim d As String = ColumnDecl(name)
        Return d IsNot Nothing AndAlso Regex.IsMatch(d, "char|text", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The declared type of the columns of that name in the current database's tables; Nothing when none or when they differ.</summary>
    Public Function ColumnDecl(ByVal name As String) As String
        If _columnDecls Is Nothing Then
            _columnDecls = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim columns As New List(Of String())
            Using cmd As New SqliteCommand("SELECT p.name, p.type FROM sqlite_master m JOIN pragma_table_info(m.name) p " &
                                           "WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%' AND substr(m.name, 1, 2) <> '__'", Conn)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read() : columns.Add(New String() {r.GetString(0), If(r.IsDBNull(1), "", r.GetString(1))}) : End While
                End Using
            End Using
            For Each c As String() In columns
                    Dim had As String = Nothing
                    If Not _columnDecls.TryGetValue(c(0), had) Then
                        _columnDecls(c(0)) = c(1)
                    ElseIf had IsNot Nothing AndAlso Not String.Equals(had, c(1), StringComparison.OrdinalIgnoreCase) Then
                        ' Columns of one name but different types: kept when of one kind (the wider whole number), else unknown.
                        Dim kindHad As String = TypeFamily(had), kindNew As String = TypeFamily(c(1))
                        If kindHad Is Nothing OrElse kindHad <> kindNew Then
                            _columnDecls(c(0)) = Nothing
                        ElseIf kindHad = "whole" AndAlso WholeRank(c(1)) > WholeRank(had) Then
                            _columnDecls(c(0)) = c(1)
                        End If
                    End If
            Next
        End If
        Dim v As String = Nothing
        If _columnDecls.TryGetValue(name, v) Then Return v
        ' The expression columns of views: kept when all of one kind.
        Using cmd As New SqliteCommand("SELECT DISTINCT decl FROM __viewcols WHERE col = @c", Conn)
            cmd.Parameters.Add(New SqliteParameter("@c", name))
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim d As String = r.GetString(0)
                    If v Is Nothing Then
                        v = d
                    ElseIf TypeFamily(v) Is Nothing OrElse TypeFamily(v) <> TypeFamily(d) Then
                        v = Nothing : Exit While
                    End If
                End While
            End Using
        End Using
        _columnDecls(name) = v
        Return v
    End Function

    ''' <summary>The type kept for a view's expression column; Nothing when the object is no view or the column no expression.</summary>
    Private Function ViewColumnDecl(ByVal view As String, ByVal column As String) As String
        If view Is Nothing OrElse column = "" Then Return Nothing
        Return CStr(Server.Scalar(Conn, "SELECT decl FROM __viewcols WHERE view = @v AND col = @c", "@v", view, "@c", column))
    End Function

    Private Shared Function TypeFamily(ByVal decl As String) As String
        Dim d As String = decl.ToLowerInvariant()
        If Regex.IsMatch(d, "char|text|sysname") Then Return "text"
        If Regex.IsMatch(d, "^\s*(tiny|small|big)?int") Then Return "whole"
        If Regex.IsMatch(d, "money|decimal|numeric") Then Return "decimal"
        If Regex.IsMatch(d, "float|real") Then Return "float"
        If Regex.IsMatch(d, "date") Then Return "date"
        If Regex.IsMatch(d, "bit") Then Return "bit"
        Return Nothing
    End Function

    Private Shared Function WholeRank(ByVal decl As String) As Integer
        Return Array.IndexOf(New String() {"tinyint", "smallint", "int", "bigint"}, Regex.Match(decl.ToLowerInvariant(), "^\s*(\w+)").Groups(1).Value)
    End Function

    ''' <summary>Name and declared type of each column of a table.</summary>
    Private Function TableColumns(ByVal table As String) As List(Of String())
        Dim r As New List(Of String())
        Using cmd As New SqliteCommand("PRAGMA table_info(" & TSql.QuoteName(table) & ")", Conn)
            Using rd As SqliteDataReader = cmd.ExecuteReader()
                While rd.Read()
                    r.Add(New String() {Convert.ToString(rd("name")), Convert.ToString(rd("type"))})
                End While
            End Using
        End Using
        Return r
    End Function

#Region "Databases"
    ''' <summary>Makes the named database the current one, after the checks SQL Server makes.</summary>
    Public Sub UseDatabase(ByVal name As String, ByVal reply As TokenWriter, ByVal fromUse As Boolean)
        Dim row As Object() = _server.FindDatabase(name)
        If row Is Nothing Then
            If fromUse Then Throw New TSqlError(911, "Could not locate entry in sysdatabases for database '" & name & "'. No entry found with that name. Make sure that the name is entered correctly.")
            Throw New TSqlError(4060, "Cannot open database """ & name & """ requested by the login. The login failed.", 11)
        End If
        name = CStr(row(3))
        If CBool(row(2)) Then Throw New TSqlError(942, "Database '" & name & "' cannot be opened because it is offline.", 14)
        If CBool(row(1)) AndAlso _server.OthersIn(name, Me) > 0 Then Throw New TSqlError(924, "Database '" & name & "' is already open and can only have one user at a time.", 14)
        Dim c As SqliteConnection = _server.OpenFile(CStr(row(0)))
        Dim user As String = Nothing
        Try
            If InServerRole("sysadmin") Then
                user = "dbo"
            Else
                user = CStr(Server.Scalar(c, "SELECT name FROM sysusers WHERE login = @l AND issqlrole = 0", "@l", LoginName))
                If user Is Nothing AndAlso IsWindowsLogin Then user = CStr(Server.Scalar(c, "SELECT name FROM sysusers WHERE login = 'BUILTIN\Administrators'"))
            End If
            ' master and tempdb let every login in as guest.
            If user Is Nothing AndAlso (String.Equals(name, "master", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(name, "tempdb", StringComparison.OrdinalIgnoreCase)) Then user = "guest"
            If user Is Nothing Then
                If fromUse Then Throw New TSqlError(916, "Server user '" & LoginName & "' is not a valid user in database '" & name & "'.", 14)
                Throw New TSqlError(4060, "Cannot open database """ & name & """ requested by the login. The login failed.", 11)
            End If
        Catch
            c.Dispose()
            Throw
        End Try
        Dim old As String = If(CurrentDatabase, name)
        CloseDatabase()
        Conn = c
        DbUser = user
        CurrentDatabase = name
        _columnDecls = Nothing
        reply.EnvChange(1, name, old)
        reply.Message(5701, 2, 0, "Changed database context to '" & name & "'.", ServerName)
    End Sub

    Public Sub CloseDatabase()
        If Conn IsNot Nothing Then
            Try : Conn.Dispose() : Catch : End Try
            Conn = Nothing
        End If
        TranCount = 0
    End Sub

    ''' <summary>The fixed database roles of the current user (db_owner for dbo and sysadmin).</summary>
    Private Function DbRoles() As HashSet(Of String)
        Dim r As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If DbUser = "dbo" OrElse InServerRole("sysadmin") Then r.Add("db_owner") : Return r
        Using cmd As New SqliteCommand("SELECT role FROM sysmembers WHERE username = @u", Conn)
            cmd.Parameters.Add(New SqliteParameter("@u", DbUser))
            Using rd As SqliteDataReader = cmd.ExecuteReader()
                While rd.Read() : r.Add(rd.GetString(0)) : End While
            End Using
        End Using
        Return r
    End Function

    ''' <summary>IS_MEMBER: whether the current user is in the database role.</summary>
    Public Function IsDbRoleMember(ByVal role As String) As Boolean
        Return DbRoles().Contains(role) OrElse String.Equals(role, "public", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared ReadOnly CatalogNames As New HashSet(Of String)(New String() {"sysusers", "sysobjects", "sysmembers", "sysxlogins", "syslogins", "sysdatabases"}, StringComparer.OrdinalIgnoreCase)

    ''' <summary>Refuses the statement unless the user may read (SELECT) or change (INSERT, UPDATE, DELETE) the object, or change definitions (DDL).</summary>
    Private Sub CheckRight(ByVal action As String, ByVal obj As String)
        If obj Is Nothing OrElse CatalogNames.Contains(obj) Then Return
        Dim roles As HashSet(Of String) = DbRoles()
        If action = "DDL" Then
            If roles.Contains("db_owner") OrElse roles.Contains("db_ddladmin") Then Return
            Throw New TSqlError(262, "CREATE/DROP/ALTER permission denied in database '" & CurrentDatabase & "'.", 14)
        End If
        Dim denied As Boolean = roles.Contains(If(action = "SELECT", "db_denydatareader", "db_denydatawriter"))
        If Not denied Then
            If roles.Contains("db_owner") OrElse roles.Contains(If(action = "SELECT", "db_datareader", "db_datawriter")) Then Return
            If Server.Scalar(Conn, "SELECT 1 FROM __grants WHERE obj = @o AND action = @a AND (grantee = @u OR grantee = 'public')", "@o", obj, "@a", action, "@u", DbUser) IsNot Nothing Then Return
        End If
        Throw New TSqlError(229, action & " permission denied on object '" & obj & "', database '" & CurrentDatabase & "', owner 'dbo'.", 14)
    End Sub
#End Region

#Region "Batches and statements"
    ''' <summary>Creates the database, unless it is there, and runs the script (batches end at lines holding only GO) in it as sa.</summary>
    Public Shared Sub LoadScript(ByVal server As Server, ByVal database As String, ByVal script As String)
        If server.FindDatabase(database) IsNot Nothing Then Return
        Dim ses As New Session(server, Nothing) With {.LoginName = "sa"}
        ses.CreateDatabase(database, Nothing)
        ses.UseDatabase(database, New TokenWriter, False)
        Try
            For Each batch As String In Regex.Split(script.Replace(vbCr, ""), "^[ \t]*GO[ \t]*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                ses.RunBatch(batch, Nothing, New TokenWriter, &HFD)
                If ses._lastBatchFailed Then Throw New InvalidDataException(ses._lastError.Message & vbLf & batch)
            Next
        Finally
            ses.CloseDatabase()
        End Try
    End Sub

    Private Class Stmt
        Public Kind As Integer ' 0 simple, 1 IF, 2 block
        Public S, E As Integer
        Public ThenS, ElseS As Stmt
        Public Body As New List(Of Stmt)
    End Class

    Private Class ReturnSignal
        Inherits Exception
        Public Value As Integer
    End Class

    ''' <summary>Runs a batch; statements end with DONE (batch) or DONEINPROC (RPC) tokens. An error ends the batch.</summary>
    Public Sub RunBatch(ByVal sql As String, ByVal args As Dictionary(Of String, Object), ByVal reply As TokenWriter, ByVal doneToken As Byte)
        _lastBatchFailed = False
        _vars = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If args IsNot Nothing Then
            For Each kv As KeyValuePair(Of String, Object) In args
                _vars(kv.Key) = kv.Value
            Next
        End If
        Dim before As Long = reply.Length
        Try
            RunTokens(TSql.Tokenize(sql), reply, doneToken)
        Catch ex As ReturnSignal
        Catch ex As Exception
            ' Any error ends the whole batch here, and its remaining statements are skipped. SQL
            ' Server lets a batch go on after most statement-level errors (severity 16 with
            ' XACT_ABORT off), so statements that would still run there do not run here.
            Dim e As TSqlError = AsTSqlError(ex)
            reply.Message(e.Number, e.State, e.Severity, e.Message, ServerName)
            reply.Done(doneToken, 2, 0, 0)
            _lastBatchFailed = True
            _lastError = e
            Return
        End Try
        If reply.Length = before OrElse doneToken = &HFD Then reply.Done(doneToken, 0, 0, 0)
    End Sub

    Private Sub RunTokens(ByVal toks As List(Of Tok), ByVal reply As TokenWriter, ByVal doneToken As Byte)
        Dim i As Integer = 0
        While True
            Dim st As Stmt = ParseOne(toks, i, toks.Count)
            If st Is Nothing Then Exit While
            Run(st, toks, reply, doneToken)
        End While
    End Sub

    Private Shared Function SkipSemicolons(ByVal toks As List(Of Tok), ByVal i As Integer, ByVal e As Integer) As Integer
        While i < e AndAlso TSql.IsOp(toks(i), ";") : i += 1 : End While
        Return i
    End Function

    Private Function ParseOne(ByVal toks As List(Of Tok), ByRef i As Integer, ByVal e As Integer) As Stmt
        i = SkipSemicolons(toks, i, e)
        If i >= e Then Return Nothing
        Dim u As String = toks(i).U
        Dim st As New Stmt With {.S = i}
        If u = "IF" Then
            st.Kind = 1
            Dim condEnd As Integer = StatementEnd(toks, i + 1, e, True)
            st.E = condEnd
            i = condEnd
            st.ThenS = ParseOne(toks, i, e)
            Dim k As Integer = SkipSemicolons(toks, i, e)
            If k < e AndAlso toks(k).U = "ELSE" Then
                i = k + 1
                st.ElseS = ParseOne(toks, i, e)
            End If
            Return st
        End If
        If u = "BEGIN" AndAlso Not (i + 1 < e AndAlso (toks(i + 1).U = "TRAN" OrElse toks(i + 1).U = "TRANSACTION" OrElse toks(i + 1).U = "DISTRIBUTED")) Then
            st.Kind = 2
            i += 1
            Do
                i = SkipSemicolons(toks, i, e)
                If i >= e Then Throw New TSqlError(102, "Incorrect syntax near 'BEGIN'.")
                If toks(i).U = "END" Then i += 1 : Exit Do
                st.Body.Add(ParseOne(toks, i, e))
            Loop
            Return st
        End If
        If u = "CREATE" OrElse u = "ALTER" Then
            Dim w As String = If(i + 1 < e, toks(i + 1).U, "")
            If w = "PROCEDURE" OrElse w = "PROC" OrElse w = "TRIGGER" OrElse w = "FUNCTION" Then
                st.E = e : i = e : Return st
            End If
        End If
        st.E = StatementEnd(toks, i, e, False)
        i = st.E
        Return st
    End Function

    Private Shared ReadOnly StartWords As New HashSet(Of String)(New String() {
        "SELECT", "INSERT", "UPDATE", "DELETE", "EXEC", "EXECUTE", "CREATE", "DROP", "ALTER", "IF", "ELSE", "BEGIN", "END",
        "DECLARE", "SET", "USE", "BACKUP", "RESTORE", "PRINT", "GRANT", "REVOKE", "DENY", "TRUNCATE", "COMMIT", "ROLLBACK",
        "SAVE", "RETURN", "RAISERROR", "WHILE"})

    ''' <summary>Where the statement that starts at s ends (or, for an IF, its condition).</summary>
    Private Shared Function StatementEnd(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal condition As Boolean) As Integer
        Dim first As String = If(condition, "IF", toks(s).U)
        Dim depth As Integer = 0, caseDepth As Integer = 0
        Dim sawValues As Boolean = False
        Dim grantTo As Integer = -1
        For k As Integer = If(condition, s, s + 1) To e - 1
            Dim t As Tok = toks(k)
            If t.Kind = TK.Op Then
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then depth -= 1
                If t.Text = ";" AndAlso depth = 0 Then Return k
                Continue For
            End If
            If depth > 0 OrElse t.Kind <> TK.Word Then Continue For
            Dim u As String = t.U
            If u = "CASE" Then caseDepth += 1 : Continue For
            If u = "END" AndAlso caseDepth > 0 Then caseDepth -= 1 : Continue For
            If u = "VALUES" Then sawValues = True
            If (u = "TO" OrElse u = "FROM") AndAlso grantTo < 0 Then grantTo = k
            If Not StartWords.Contains(u) Then Continue For
            If u = "ELSE" AndAlso caseDepth > 0 Then Continue For
            If k > s AndAlso TSql.IsOp(toks(k - 1), ".") Then Continue For
            Dim prevU As String = If(k > s, toks(k - 1).U, "")
            If u = "SELECT" Then
                If prevU = "UNION" OrElse prevU = "ALL" OrElse prevU = "EXCEPT" OrElse prevU = "INTERSECT" Then Continue For
                If first = "INSERT" AndAlso Not sawValues Then Continue For
                If first = "CREATE" OrElse first = "ALTER" Then Continue For
            End If
            If u = "SET" AndAlso (first = "UPDATE" OrElse first = "ALTER") Then Continue For
            If u = "DROP" AndAlso first = "ALTER" Then Continue For
            If (first = "GRANT" OrElse first = "REVOKE" OrElse first = "DENY") AndAlso (grantTo < 0 OrElse k <= grantTo + 1) Then Continue For
            If condition AndAlso k = s Then Continue For
            Return k
        Next
        Return e
    End Function

    Private Sub Run(ByVal st As Stmt, ByVal toks As List(Of Tok), ByVal reply As TokenWriter, ByVal doneToken As Byte)
        If st Is Nothing Then Return
        Select Case st.Kind
            Case 1
                Dim v As Object = ScalarOf("SELECT CASE WHEN " & Tr(toks, st.S + 1, st.E) & " THEN 1 ELSE 0 END", toks, st.S + 1, st.E)
                If Convert.ToInt64(v) = 1 Then
                    Run(st.ThenS, toks, reply, doneToken)
                Else
                    Run(st.ElseS, toks, reply, doneToken)
                End If
            Case 2
                For Each b As Stmt In st.Body
                    Run(b, toks, reply, doneToken)
                Next
            Case Else
                RunSimple(toks, st.S, st.E, reply, doneToken)
        End Select
    End Sub

    Private Function Tr(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As String
        If _tsql Is Nothing Then _tsql = New TSql(Me)
        CheckVariables(toks, s, e)
        Return _tsql.Translate(toks, s, e)
    End Function

    Private Sub CheckVariables(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer)
        For k As Integer = s To e - 1
            If toks(k).Kind = TK.Var AndAlso Not toks(k).Text.StartsWith("@@") AndAlso Not _vars.ContainsKey(toks(k).Text) Then
                Throw New TSqlError(137, "Must declare the variable '" & toks(k).Text & "'.", 15, 2)
            End If
        Next
    End Sub

    ''' <summary>A SQLite command for the SQL, with the batch's variables bound.</summary>
    Private Function Command(ByVal sql As String) As SqliteCommand
        For Each t As String In New String() {"sysxlogins", "sysdatabases"}
            If sql.IndexOf("temp." & t, StringComparison.OrdinalIgnoreCase) >= 0 Then CopyFromMaster(t)
        Next
        Dim cmd As New SqliteCommand(sql, Conn)
        For Each kv As KeyValuePair(Of String, Object) In _vars
            If sql.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then
                For Each m As Match In Regex.Matches(sql, Regex.Escape(kv.Key) & "(?![\w@#$])", RegexOptions.IgnoreCase)
                    If Not cmd.Parameters.Contains(m.Value) Then cmd.Parameters.Add(New SqliteParameter(m.Value, Bindable(kv.Value)))
                Next
            End If
        Next
        Return cmd
    End Function

    ''' <summary>Fills this connection's temp copy of a table of master (sysxlogins, sysdatabases) from master.mdf.</summary>
    Private Sub CopyFromMaster(ByVal table As String)
        Dim create As String = Nothing
        Dim rows As New List(Of Object())
        _server.WithMaster(Function(c)
                               create = CStr(Server.Scalar(c, "SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @t", "@t", table))
                               Using cmd As New SqliteCommand("SELECT * FROM " & table, c)
                                   Using r As SqliteDataReader = cmd.ExecuteReader()
                                       While r.Read()
                                           Dim v(r.FieldCount - 1) As Object
                                           For k As Integer = 0 To r.FieldCount - 1
                                               v(k) = If(r.IsDBNull(k), DBNull.Value, r.GetValue(k))
                                           Next
                                           rows.Add(v)
                                       End While
                                   End Using
                               End Using
                               Return 0
                           End Function)
        Server.Exec(Conn, Regex.Replace(create, "^CREATE TABLE (IF NOT EXISTS )?", "CREATE TEMP TABLE IF NOT EXISTS ", RegexOptions.IgnoreCase))
        Server.Exec(Conn, "DELETE FROM temp." & table)
        For Each v As Object() In rows
            Using cmd As New SqliteCommand("INSERT INTO temp." & table & " VALUES (" & String.Join(", ", Enumerable.Range(0, v.Length).Select(Function(k) "@p" & k)) & ")", Conn)
                For k As Integer = 0 To v.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & k, v(k)))
                Next
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Public Shared Function Bindable(ByVal v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Date Then Return CDate(v).ToString(TSql.IsoFormat, Globalization.CultureInfo.InvariantCulture)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return Convert.ToInt64(v)
        Return v
    End Function

    Private Function ScalarOf(ByVal sql As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As Object
        Try
            Using cmd As SqliteCommand = Command(sql)
                Dim v As Object = cmd.ExecuteScalar()
                If TypeOf v Is DBNull Then Return Nothing
                Return v
            End Using
        Catch ex As SqliteException
            Throw FromSqlite(ex, sql)
        End Try
    End Function

    Private Function NonQuery(ByVal sql As String) As Integer
        Try
            Using cmd As SqliteCommand = Command(sql)
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw FromSqlite(ex, sql)
        End Try
    End Function

    ''' <summary>The name of the first table after FROM / INTO / UPDATE / DELETE in [s, e).</summary>
    Private Shared Function TargetName(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal ParamArray after As String()) As String
        Dim depth As Integer = 0
        For k As Integer = s To e - 2
            If TSql.IsOp(toks(k), "(") Then depth += 1
            If TSql.IsOp(toks(k), ")") Then depth -= 1
            If depth = 0 AndAlso Array.IndexOf(after, toks(k).U) >= 0 Then
                Dim j As Integer = k + 1
                If toks(j).U = "FROM" OrElse toks(j).U = "INTO" Then j += 1
                If j >= e OrElse (toks(j).Kind <> TK.Word AndAlso toks(j).Kind <> TK.Name) Then Return Nothing
                Dim last As String = toks(j).Text
                While j + 2 < e AndAlso TSql.IsOp(toks(j + 1), ".")
                    j += 2
                    If TSql.IsOp(toks(j), ".") Then j -= 1 : Continue While
                    last = toks(j).Text
                End While
                Return last
            End If
        Next
        Return Nothing
    End Function

    Private Sub RunSimple(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal reply As TokenWriter, ByVal doneToken As Byte)
        Dim first As String = toks(s).U
        If toks(s).Kind <> TK.Word Then Throw New TSqlError(102, "Incorrect syntax near '" & toks(s).Text & "'.", 15)
        If Conn Is Nothing Then Throw New TSqlError(4060, "No database is in use.", 11)
        ' Another connection may have changed the tables or views since the column types were read.
        Dim version As Long = CLng(Server.Scalar(Conn, "PRAGMA schema_version"))
        If version <> _schemaVersion Then _columnDecls = Nothing : _schemaVersion = version
        Select Case first
            Case "SELECT"
                If s + 2 < e AndAlso toks(s + 1).Kind = TK.Var AndAlso TSql.IsOp(toks(s + 2), "=") Then
                    AssignSelect(toks, s, e)
                    Return
                End If
                CheckRight("SELECT", TargetName(toks, s, e, "FROM"))
                Dim sql As String = Tr(toks, s, e)
                Dim n As Integer = SendQuery(sql, reply, SelectItems(toks, s, e), TargetName(toks, s, e, "FROM"))
                LastRowCount = n
                ' The count bit is set even under SET NOCOUNT ON. SQL Server also leaves SELECT
                ' row counts out under NOCOUNT; here only INSERT, UPDATE and DELETE heed _noCount.
                reply.Done(doneToken, &H10, &HC1, n)
            Case "INSERT", "UPDATE", "DELETE"
                Dim target As String = TargetName(toks, s, e, first)
                CheckRight(first, target)
                Dim sql As String = WriteStatement(first, toks, s, e, target)
                Dim n As Integer = NonQuery(sql)
                LastRowCount = n
                If first = "INSERT" AndAlso n > 0 AndAlso target IsNot Nothing Then
                    Dim id As Object = Server.Scalar(Conn, "SELECT last FROM __identity WHERE tbl = @t", "@t", target)
                    If id IsNot Nothing Then LastIdentity = id
                End If
                reply.Done(doneToken, If(_noCount, 0, &H10), If(first = "INSERT", &HC3, If(first = "UPDATE", &HC5, &HC4)), n)
            Case "TRUNCATE"
                ' TRUNCATE is checked as a DELETE right and run as a plain DELETE. SQL Server
                ' requires ALTER permission on the table and also resets an identity column to its
                ' seed; here the stored identity counter is left as it was.
                Dim target As String = TargetName(toks, s, e, "TABLE")
                CheckRight("DELETE", target)
                NonQuery("DELETE FROM " & TSql.QuoteName(target))
                reply.Done(doneToken, 0, 0, 0)
            Case "CREATE", "DROP", "ALTER"
                Ddl(first, toks, s, e, reply)
                reply.Done(doneToken, 0, 0, 0)
            Case "EXEC", "EXECUTE"
                ExecStatement(toks, s, e, reply)
            Case "DECLARE"
                For Each r As Integer() In TSql.SplitCommas(toks, s + 1, e)
                    Dim name As String = toks(r(0)).Text
                    Dim eq As Integer = -1
                    For k As Integer = r(0) To r(1) - 1
                        If TSql.IsOp(toks(k), "=") Then eq = k : Exit For
                    Next
                    ' The declared type after the name is never read, so the variable keeps
                    ' whatever value SQLite returns. SQL Server would convert an assigned value to
                    ' the declared type.
                    _vars(name) = Nothing
                    If eq > 0 Then _vars(name) = Evaluate(toks, eq + 1, r(1))
                Next
            Case "SET"
                If s + 1 < e AndAlso toks(s + 1).Kind = TK.Var Then
                    _vars(toks(s + 1).Text) = Evaluate(toks, s + 3, e)
                ElseIf s + 2 < e AndAlso toks(s + 1).U = "NOCOUNT" Then
                    _noCount = (toks(s + 2).U = "ON")
                End If
            Case "USE"
                UseDatabase(toks(s + 1).Text, reply, True)
                reply.Done(doneToken, 0, 0, 0)
            Case "BEGIN"
                BeginTran()
            Case "COMMIT"
                CommitTran()
            Case "ROLLBACK"
                RollbackTran()
            ' SAVE TRANSACTION does nothing here, and RollbackTran ignores any name and undoes the
            ' whole transaction. SQL Server marks a savepoint and can roll back to it without
            ' ending the transaction.
            Case "SAVE"
            Case "PRINT"
                reply.Message(0, 1, 0, Convert.ToString(Evaluate(toks, s + 1, e)), ServerName)
            Case "RAISERROR"
                ' Only the message and the severity are read. A numeric first argument is sent as
                ' text rather than looked up as a stored message, and substitution arguments for
                ' %d or %s are not applied. The state argument and WITH options are ignored, and
                ' informational messages always go out with state 1. Severities above 18 are
                ' lowered to 18, whereas SQL Server accepts 19 to 25 only WITH LOG.
                Dim r As List(Of Integer()) = TSql.SplitCommas(toks, s + 2, TSql.Matching(toks, s + 1, e))
                Dim msg As String = Convert.ToString(Evaluate(toks, r(0)(0), r(0)(1)))
                Dim sev As Integer = If(r.Count > 1, CInt(Evaluate(toks, r(1)(0), r(1)(1))), 16)
                If sev <= 10 Then
                    reply.Message(50000, 1, CByte(sev), msg, ServerName)
                Else
                    Throw New TSqlError(50000, msg, CByte(Math.Min(sev, 18)))
                End If
            Case "RETURN"
                Dim sig As New ReturnSignal
                If s + 1 < e Then sig.Value = CInt(Evaluate(toks, s + 1, e))
                Throw sig
            Case "BACKUP", "RESTORE"
                BackupRestore(first, toks, s, e, reply)
                reply.Done(doneToken, 0, 0, 0)
            Case "GRANT", "REVOKE", "DENY"
                Grant(first, toks, s, e)
                reply.Done(doneToken, 0, 0, 0)
            ' WHILE counts as a statement start in StartWords but has no case here, so a loop ends
            ' the batch with error 156, whereas SQL Server runs it.
            Case Else
                Throw New TSqlError(156, "Incorrect syntax near the keyword '" & toks(s).Text & "'.", 15)
        End Select
    End Sub

    ''' <summary>The value of the expression [s, e).</summary>
    Private Function Evaluate(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer) As Object
        If s >= e Then Return Nothing
        If e - s = 1 AndAlso toks(s).Kind = TK.Str Then Return toks(s).Text
        Return ScalarOf("SELECT " & Tr(toks, s, e), toks, s, e)
    End Function

    Private Sub AssignSelect(ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer)
        Dim fromAt As Integer = e
        Dim depth As Integer = 0
        For k As Integer = s + 1 To e - 1
            If TSql.IsOp(toks(k), "(") Then depth += 1
            If TSql.IsOp(toks(k), ")") Then depth -= 1
            If depth = 0 AndAlso toks(k).U = "FROM" Then fromAt = k : Exit For
        Next
        Dim names As New List(Of String)
        Dim exprs As New List(Of String)
        For Each r As Integer() In TSql.SplitCommas(toks, s + 1, fromAt)
            names.Add(toks(r(0)).Text)
            exprs.Add(Tr(toks, r(0) + 2, r(1)))
        Next
        Dim sql As String = "SELECT " & String.Join(", ", exprs) & If(fromAt < e, " " & Tr(toks, fromAt, e), "")
        Try
            Using cmd As SqliteCommand = Command(sql)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        For k As Integer = 0 To names.Count - 1
                            _vars(names(k)) = If(rd.IsDBNull(k), Nothing, rd.GetValue(k))
                        Next
                    End While
                End Using
            End Using
        Catch ex As SqliteException
            Throw FromSqlite(ex, sql)
        End Try
    End Sub

    ''' <summary>INSERT, UPDATE or DELETE for SQLite: INTO / FROM added where T-SQL leaves them out, and the column list of a table with an identity column.</summary>
    Private Function WriteStatement(ByVal first As String, ByVal toks As List(Of Tok), ByVal s As Integer, ByVal e As Integer, ByVal target As String) As String
        Dim k As Integer = s + 1
        If first = "INSERT" OrElse first = "DELETE" Then
            Dim kw As String = If(first = "INSERT", "INTO", "FROM")
            If toks(k).U = kw Then k += 1
            ' table name (maybe dotted)
            Dim nameEnd As Integer = k + 1
            While nameEnd + 1 < e AndAlso TSql.IsOp(toks(nameEnd), ".")
                nameEnd += If(TSql.IsOp(toks(nameEnd + 1), "."), 1, 2)
            End While
            Dim head As String = first & " " & kw & " " & Tr(toks, k, nameEnd)
            If first = "INSERT" AndAlso nameEnd < e AndAlso Not TSql.IsOp(toks(nameEnd), "(") AndAlso target IsNot Nothing Then
                Dim idCol As Object = Server.Scalar(Conn, "SELECT col FROM __identity WHERE tbl = @t", "@t", target)
                If idCol IsNot Nothing Then
                    Dim cols As New List(Of String)
                    For Each c As String() In TableColumns(target)
                        If Not String.Equals(c(0), CStr(idCol), StringComparison.OrdinalIgnoreCase) Then cols.Add(TSql.QuoteName(c(0)))
                    Next
                    head &= " (" & String.Join(", ", cols) & ")"
                End If
            End If
            Return head & " " & Tr(toks, nameEnd, e)
        End If
        Return Tr(toks, s, e)
    End Function
#End Region

#Region "Results"
    ''' <summary>Runs a query and sends its result set; returns the row count.</summary>
    Private Function SendQuery(ByVal sql As String, ByVal reply As TokenWriter, ByVal items As List(Of SelectItem), ByVal source As String) As Integer
        Dim cols As New List(Of ColInfo)
        Dim rows As New List(Of Object())
        Dim decl As New List(Of String)
        Try
            Using cmd As SqliteCommand = Command(sql)
                Using rd As SqliteDataReader = cmd.ExecuteReader()
                    For k As Integer = 0 To rd.FieldCount - 1
                        Dim name As String = rd.GetName(k)
                        If items IsNot Nothing AndAlso k < items.Count Then
                            If items(k).Name = "" Then name = ""
                        ElseIf name.IndexOfAny(New Char() {"("c, " "c, "'"c}) >= 0 OrElse name.StartsWith("@") OrElse Regex.IsMatch(name, "^[-\d.]+$") Then
                            name = ""
                        End If
                        cols.Add(New ColInfo With {.Name = name})
                        decl.Add(If(rd.GetDataTypeName(k), ""))
                    Next
                    While rd.Read()
                        Dim vals(rd.FieldCount - 1) As Object
                        For k As Integer = 0 To rd.FieldCount - 1
                            vals(k) = RawValue(rd, k)
                        Next
                        rows.Add(vals)
                    End While
                End Using
            End Using
        Catch ex As SqliteException
            Throw FromSqlite(ex, sql)
        End Try
        For k As Integer = 0 To cols.Count - 1
            ' No declared type (an expression): the type the T-SQL gives it, else that of a column of the same name, else from the values.
            Dim guesses As New List(Of String)
            If decl(k) <> "" Then guesses.Add(decl(k))
            If items IsNot Nothing AndAlso k < items.Count AndAlso items(k).Decl IsNot Nothing Then guesses.Add(items(k).Decl)
            If ViewColumnDecl(source, cols(k).Name) IsNot Nothing Then guesses.Add(ViewColumnDecl(source, cols(k).Name))
            If cols(k).Name <> "" AndAlso ColumnDecl(cols(k).Name) IsNot Nothing Then guesses.Add(ColumnDecl(cols(k).Name))
            Dim typed As Boolean = False
            For Each g As String In guesses
                If Not MapDeclared(g, cols(k)) Then Continue For
                Try
                    Dim vals As New List(Of Object)
                    For Each r As Object() In rows
                        vals.Add(Normalize(cols(k), r(k)))
                    Next
                    For j As Integer = 0 To rows.Count - 1
                        rows(j)(k) = vals(j)
                    Next
                    typed = True
                    Exit For
                Catch ex As TSqlError
                    If g Is decl(k) Then Throw
                End Try
            Next
            If Not typed Then
                Infer(cols(k), rows, k)
                For Each r As Object() In rows
                    r(k) = Normalize(cols(k), r(k))
                Next
            End If
            If cols(k).Kind = SqlKind.NVarChar OrElse cols(k).Kind = SqlKind.VarBinary Then
                For Each r As Object() In rows
                    If TypeOf r(k) Is String AndAlso CStr(r(k)).Length > 4000 Then cols(k).Kind = SqlKind.NText : Exit For
                    If TypeOf r(k) Is Byte() AndAlso CType(r(k), Byte()).Length > 8000 Then cols(k).Kind = SqlKind.Image : Exit For
                Next
            End If
        Next
        reply.ColMetadata(cols)
        For Each r As Object() In rows
            reply.Row(cols, r)
        Next
        Return rows.Count
    End Function

    Private Shared Function RawValue(ByVal rd As SqliteDataReader, ByVal k As Integer) As Object
        If rd.IsDBNull(k) Then Return DBNull.Value
        Try
            Return rd.GetValue(k)
        Catch
            Try
                Return rd.GetString(k)
            Catch
                Return DBNull.Value
            End Try
        End Try
    End Function

    ''' <summary>The column's SQL Server type from the type declared in CREATE TABLE; False when none is known.</summary>
    Public Shared Function MapDeclared(ByVal decl As String, ByVal c As ColInfo) As Boolean
        Dim m As Match = Regex.Match(decl.Trim().ToLowerInvariant(), "^(\w+)\s*(\(\s*(\w+)\s*(,\s*(\d+)\s*)?\))?")
        If Not m.Success Then Return False
        Dim size As String = If(Regex.IsMatch(decl, "\bmax\b", RegexOptions.IgnoreCase), "max", m.Groups(3).Value)
        Select Case m.Groups(1).Value
            Case "int", "integer" : c.Kind = SqlKind.Int
            Case "smallint" : c.Kind = SqlKind.SmallInt
            Case "tinyint" : c.Kind = SqlKind.TinyInt
            Case "bigint" : c.Kind = SqlKind.BigInt
            Case "bit", "boolean" : c.Kind = SqlKind.Bit
            Case "decimal", "numeric"
                c.Kind = SqlKind.Decimal
                c.Precision = 38 ' as wide as SQL Server sends sums of decimals, so no value overflows it
                c.Scale = If(m.Groups(5).Value = "", CByte(0), CByte(m.Groups(5).Value))
            Case "money", "smallmoney" : c.Kind = SqlKind.Money
            Case "float", "double" : c.Kind = SqlKind.Float
            Case "real" : c.Kind = SqlKind.Real
            Case "datetime", "smalldatetime", "date" : c.Kind = SqlKind.DateTime
            Case "nvarchar", "varchar", "char", "nchar", "uniqueidentifier", "sysname"
                c.Kind = If(size = "max", SqlKind.NText, SqlKind.NVarChar)
            Case "ntext", "text" : c.Kind = SqlKind.NText
            Case "image" : c.Kind = SqlKind.Image
            Case "varbinary", "binary", "blob" : c.Kind = If(size = "max", SqlKind.Image, SqlKind.VarBinary)
            Case Else : Return False
        End Select
        Return True
    End Function

    Private Shared ReadOnly StoredDate As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}(\.\d+)?$")

    ''' <summary>The type of an expression column, from its values.</summary>
    Private Shared Sub Infer(ByVal c As ColInfo, ByVal rows As List(Of Object()), ByVal k As Integer)
        Dim allInt As Boolean = True, allNum As Boolean = True, allDate As Boolean = True, allBool As Boolean = True
        Dim anyBlob As Boolean = False, any As Boolean = False, big As Boolean = False
        For Each r As Object() In rows
            Dim v As Object = r(k)
            If TypeOf v Is DBNull Then Continue For
            any = True
            If TypeOf v Is Byte() Then anyBlob = True
            If Not TypeOf v Is Boolean Then allBool = False
            If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                If Math.Abs(Convert.ToDouble(v)) > Integer.MaxValue Then big = True
            Else
                allInt = False
            End If
            If Not (TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte) Then allNum = False
            If Not (TypeOf v Is Date OrElse (TypeOf v Is String AndAlso StoredDate.IsMatch(CStr(v)))) Then allDate = False
        Next
        If Not any Then
            ' Nothing to go by: text, which a DataTable filled again later can still take any value into.
            c.Kind = SqlKind.NVarChar
        ElseIf anyBlob Then
            c.Kind = SqlKind.VarBinary
        ElseIf allBool Then
            c.Kind = SqlKind.Bit
        ElseIf allInt Then
            c.Kind = If(big, SqlKind.BigInt, SqlKind.Int)
        ElseIf allNum Then
            c.Kind = SqlKind.Float
        ElseIf allDate Then
            c.Kind = SqlKind.DateTime
        Else
            c.Kind = SqlKind.NVarChar
        End If
    End Sub

    ''' <summary>A stored value as the .NET value of the column's type.</summary>
    Private Shared Function Normalize(ByVal c As ColInfo, ByVal v As Object) As Object
        If TypeOf v Is DBNull Then Return v
        ' SQL Server stores '' given for a number as 0 and for a date as 1/1/1900; SQLite keeps the text.
        ' (In SqlKind the numbers, bit and dates come before NVarChar.)
        If TypeOf v Is String AndAlso CStr(v).Trim() = "" AndAlso c.Kind < SqlKind.NVarChar Then
            v = If(c.Kind = SqlKind.DateTime, CObj(#1/1/1900#), CObj(0L))
        End If
        Try
            Select Case c.Kind
                Case SqlKind.Int, SqlKind.SmallInt, SqlKind.TinyInt, SqlKind.BigInt
                    If TypeOf v Is String Then Return CLng(Double.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture))
                    If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return CLng(Math.Truncate(Convert.ToDouble(v)))
                    Return Convert.ToInt64(v)
                Case SqlKind.Bit
                    If TypeOf v Is String Then
                        Dim sv As String = CStr(v).Trim().ToLowerInvariant()
                        Return sv = "true" OrElse (sv <> "false" AndAlso Double.Parse(sv, Globalization.CultureInfo.InvariantCulture) <> 0)
                    End If
                    Return Convert.ToDouble(v) <> 0
                Case SqlKind.Decimal, SqlKind.Money
                    If TypeOf v Is String Then Return Decimal.Parse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
                    Return Convert.ToDecimal(v)
                Case SqlKind.Float, SqlKind.Real
                    If TypeOf v Is String Then Return Double.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture)
                    Return Convert.ToDouble(v)
                Case SqlKind.DateTime
                    If TypeOf v Is Date Then Return v
                    Return TSql.ParseStoredDate(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                Case SqlKind.NVarChar, SqlKind.NText
                    Return TokenWriter.ToText(v)
                Case Else
                    If TypeOf v Is Byte() Then Return v
                    Return Encoding.UTF8.GetBytes(TokenWriter.ToText(v))
            End Select
        Catch ex As Exception
            Throw New TSqlError(245, "Syntax error converting the value '" & TokenWriter.ToText(v) & "' to a column of data type " & c.Kind.ToString().ToLowerInvariant() & ".")
        End Try
    End Function
#End Region

#Region "Transactions"
    Public Sub BeginTran()
        If Conn Is Nothing Then Return
        ' IMMEDIATE takes the write lock at once, so other writers wait for the commit as they would on SQL Server.
        If TranCount = 0 Then NonQuery("BEGIN IMMEDIATE")
        TranCount += 1
    End Sub

    Public Sub CommitTran()
        If TranCount = 0 Then Throw New TSqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount -= 1
        If TranCount = 0 Then NonQuery("COMMIT")
    End Sub

    Public Sub RollbackTran()
        If TranCount = 0 Then Throw New TSqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount = 0
        NonQuery("ROLLBACK")
    End Sub
#End Region

#Region "Errors"
    ''' <summary>Any failure as the SQL Server error the client is to see.</summary>
    Public Shared Function AsTSqlError(ByVal ex As Exception) As TSqlError
        If TypeOf ex Is TSqlError Then Return CType(ex, TSqlError)
        If TypeOf ex Is SqliteException Then Return FromSqlite(CType(ex, SqliteException))
        Return New TSqlError(50000, ex.Message)
    End Function

    Private Shared Function FromSqlite(ByVal ex As SqliteException, Optional ByVal sql As String = Nothing) As TSqlError
        Dim msg As String = ex.Message
        Dim m As Match = Regex.Match(msg, "no such table: (?:\w+\.)?(\S+)")
        If m.Success Then Return New TSqlError(208, "Invalid object name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "no such column: (\S+)")
        If m.Success Then Return New TSqlError(207, "Invalid column name '" & m.Groups(1).Value.Split("."c).Last() & "'.")
        m = Regex.Match(msg, "UNIQUE constraint failed: (\w+)\.")
        If m.Success Then Return New TSqlError(2627, "Violation of PRIMARY KEY constraint 'PK_" & m.Groups(1).Value & "'. Cannot insert duplicate key in object '" & m.Groups(1).Value & "'.", 14)
        m = Regex.Match(msg, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If m.Success Then Return New TSqlError(515, "Cannot insert the value NULL into column '" & m.Groups(2).Value & "', table '" & m.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
        m = Regex.Match(msg, "table (\S+) already exists")
        If m.Success Then Return New TSqlError(2714, "There is already an object named " & m.Groups(1).Value & " in the database.")
        m = Regex.Match(msg, "no such function: (\S+)")
        If m.Success Then Return New TSqlError(195, "'" & m.Groups(1).Value & "' is not a recognized function name.", 15)
        ' The statement as the stand-in wrote it for SQLite goes with a syntax error, to show what T-SQL it did not take.
        If msg.Contains("syntax error") Then Return New TSqlError(102, "Incorrect syntax: " & msg.Replace(vbCr, " ").Replace(vbLf, " ") & If(sql Is Nothing, "", " (SQL Server stand-in wrote: " & sql & ")"), 15)
        Return New TSqlError(50000, msg.Replace(vbCr, " ").Replace(vbLf, " "))
    End Function
#End Region
End Class
