Imports System.Data.SqlClient
Imports NebulaClassLibrary

''' <summary>Server administration of NebulaClass and a grid's read, through the SQL Server stand-in.</summary>
Public Class SqlServerTests

    ''' <summary>
    ''' Builds a NebulaClass signed in as sa on the given database; tests change UserID and Password
    ''' afterwards to act as other logins.
    ''' </summary>
    Private Shared Function Nebula(ByVal database As String) As NebulaClass
        Dim n As New NebulaClass
        n.ServerName = StandIn.ServerName
        n.Database = database
        n.UserID = "sa"
        n.Password = StandIn.SaPassword
        Return n
    End Function

    Private Shared Function Scalar(ByVal database As String, ByVal sql As String, ByVal ParamArray nameValues As Object()) As Object
        Using c As New SqlConnection(StandIn.SaConnectionString(database) & "Pooling=false; ")
            c.Open()
            Dim cmd As New SqlCommand(sql, c)
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub 取資料庫路徑_gives_master_folder_to_sa_and_to_Windows_sign_in()
        ' Forward slashes become backslashes and one trailing backslash is added, so
        ' "/var/opt/mssql/data" is expected as "\var\opt\mssql\data\".
        Dim expected As String = StandIn.DataFolder.Replace("/"c, "\"c) & "\"
        Dim n As New NebulaClass
        Assert.Equal(expected, n.取資料庫路徑(StandIn.ServerName, "sa", StandIn.SaPassword))
        ' Empty user and password are expected to give the same folder as sa.
        Assert.Equal(expected, n.取資料庫路徑(StandIn.ServerName, "", ""))
    End Sub

    <Fact>
    Public Sub Login_with_wrong_password_is_refused()
        Dim n As New NebulaClass
        ' A refused sign-in is reported as an empty path, not as an exception.
        Assert.Equal("", n.取資料庫路徑(StandIn.ServerName, "sa", "not-the-password"))
    End Sub

    <Fact>
    Public Sub 增場合登入_lets_the_login_in_and_刪場合登入_shuts_it_out()
        Dim n As NebulaClass = Nebula("master")
        n.增場合登入_維行政權("clerk_login", "Clerk#1", "master", False)
        Assert.True(n.pbSuccess)
        Assert.True(n.查有場合登入("clerk_login"))
        ' A non-empty path shows the new login can connect.
        Assert.NotEqual("", n.取資料庫路徑(StandIn.ServerName, "clerk_login", "Clerk#1"))

        n.刪場合登入("clerk_login")
        Assert.True(n.pbSuccess)
        Assert.False(n.查有場合登入("clerk_login"))
        ' Pools are cleared first, otherwise an open pooled connection for the same connection
        ' string could be reused and hide that the login is gone.
        SqlConnection.ClearAllPools()
        Assert.Equal("", n.取資料庫路徑(StandIn.ServerName, "clerk_login", "Clerk#1"))
    End Sub

    <Fact>
    Public Sub Only_a_login_given_行政權_adds_logins()
        Dim n As NebulaClass = Nebula("master")
        n.增場合登入_維行政權("clerk_plain", "Plain#1", "master", False)
        ' Only this login is created with True as the last argument.
        n.增場合登入_維行政權("clerk_admin2", "Admin#2", "master", True)
        Dim plain As NebulaClass = Nebula("master")
        plain.UserID = "clerk_plain"
        plain.Password = "Plain#1"
        Dim admin As NebulaClass = Nebula("master")
        admin.UserID = "clerk_admin2"
        admin.Password = "Admin#2"

        plain.增場合登入_維行政權("made_by_plain", "Made#1", "master", False)
        admin.增場合登入_維行政權("made_by_admin", "Made#2", "master", False)
        Assert.False(plain.pbSuccess)
        Assert.True(admin.pbSuccess)
        ' Both results are checked through n, which is still signed in as sa.
        Assert.False(n.查有場合登入("made_by_plain"))
        Assert.True(n.查有場合登入("made_by_admin"))
    End Sub

    <Fact>
    Public Sub A_login_mapped_to_a_database_user_is_not_dropped()
        Dim db As String = StandIn.NewDatabase("mapped")
        Dim n As NebulaClass = Nebula(db)
        n.增場合登入_維行政權("clerk_mapped", "Clerk#2", db, False)
        ' Mapping the login to a user in db is what makes the later drop refuse.
        n.增資料庫用戶(StandIn.ServerName, db, "sa", StandIn.SaPassword, "clerk_mapped")
        Assert.True(n.查有資料庫用戶("clerk_mapped"))

        ' The drop is refused with this exact message and the login stays.
        n.刪場合登入("clerk_mapped")
        Assert.Equal("'clerk_mapped' is user in another database.", n.psMessage)
        Assert.True(n.查有場合登入("clerk_mapped"))
    End Sub

    <Fact>
    Public Sub 改場合登入密碼_replaces_the_password()
        Dim n As NebulaClass = Nebula("master")
        n.增場合登入_維行政權("clerk_pw", "Old#1", "master", False)
        n.改場合登入密碼(StandIn.ServerName, "sa", StandIn.SaPassword, "clerk_pw", "Old#1", "New#2")
        Assert.True(n.pbSuccess)
        ' After the change, the old password is refused and the new one accepted.
        Assert.Equal("", n.取資料庫路徑(StandIn.ServerName, "clerk_pw", "Old#1"))
        Assert.NotEqual("", n.取資料庫路徑(StandIn.ServerName, "clerk_pw", "New#2"))
    End Sub

    <Fact>
    Public Sub 替場合登入行政密碼_runs_ChangeAdminPassword_of_the_default_database()
        Dim n As NebulaClass = Nebula("master")
        n.增場合登入_維行政權("clerk_admin", "Old#1", "master", False)
        ' The procedure is created in master, the login's default database, and sets clerk_admin's
        ' password to Changed#3.
        Scalar("master", "CREATE PROCEDURE ChangeAdminPassword AS" & vbCrLf & "EXEC sp_password NULL, N'Changed#3', N'clerk_admin'" & vbCrLf & "RETURN 0")
        Try
            n.替場合登入行政密碼(StandIn.ServerName, "sa", StandIn.SaPassword)
        Finally
            ' The procedure is dropped in Finally so it is removed even when the call throws.
            Scalar("master", "DROP PROCEDURE ChangeAdminPassword")
        End Try
        Assert.True(n.pbSuccess)
        Assert.NotEqual("", n.取資料庫路徑(StandIn.ServerName, "clerk_admin", "Changed#3"))
    End Sub

    <Fact>
    Public Sub 脫離資料庫_and_附著資料庫_take_the_database_off_and_back()
        Dim db As String = StandIn.NewDatabase("attach")
        Dim n As NebulaClass = Nebula(db)
        ' The test expects the data file to be named after the database, inside the folder that
        ' 取資料庫路徑 returns.
        Dim file As String = n.取資料庫路徑(StandIn.ServerName, "sa", StandIn.SaPassword) & db & ".mdf"

        n.脫離資料庫(StandIn.ServerName, db, "sa", StandIn.SaPassword)
        ' After the detach, master no longer lists the database.
        Assert.Equal(0, CInt(Scalar("master", "SELECT COUNT(*) FROM sysdatabases WHERE name = @Name", "@Name", db)))

        n.附著資料庫(StandIn.ServerName, db, file, "sa", StandIn.SaPassword)
        Assert.True(n.pbSuccess)
        ' Finding the dbo user shows the database can be read again.
        Assert.True(n.查有資料庫用戶("dbo"))
    End Sub

    <Fact>
    Public Sub 還原資料庫_brings_back_what_備份資料庫_saved()
        Dim db As String = StandIn.NewDatabase("backup")
        Dim n As NebulaClass = Nebula(db)
        ' Separators are turned into backslashes before the path is handed to the server.
        Dim bak As String = (Path.Combine(Path.GetTempPath(), db & ".bak")).Replace("/"c, "\"c)
        n.備份資料庫(StandIn.ServerName, db, "sa", StandIn.SaPassword, bak)
        ' This row is added after the backup, so it must be gone once the restore has run.
        Scalar(db, "INSERT INTO [Form] ([FormName]) VALUES (N'frmAfterBackup')")

        n.還原資料庫(StandIn.ServerName, db, "sa", StandIn.SaPassword, bak)
        Assert.True(n.pbSuccess)
        Assert.Equal(0, CInt(Scalar(db, "SELECT COUNT(*) FROM [Form] WHERE [FormName] = N'frmAfterBackup'")))
    End Sub

    <Fact>
    Public Sub MaterialReceiveGrid_loaded_empty_keeps_the_types_of_the_view_columns()
        ' A grid filled empty and then again with rows needs its columns typed alike both times.
        Dim db As String = StandIn.NewDatabase("emptygrid")
        ' A fresh database has an empty view, so the grid loads no rows.
        Assert.Equal(0, CInt(Scalar(db, "SELECT COUNT(*) FROM vMaterialReceive_PurchaseOrder")))
        Using grid As New EagleControlLibrary.MaterialReceiveGrid
            ' The grid is not on a form, so it is given its own BindingContext.
            grid.BindingContext = New BindingContext
            grid.ServerName = StandIn.ServerName
            grid.Database = db
            grid.UserID = "sa"
            grid.Password = StandIn.SaPassword
            grid.LoadMaterialReceive()

            Dim t As DataTable = grid.DataSet.Tables("dtMaterialReceive_PurchaseOrder")
            Assert.Equal(0, t.Rows.Count)
            ' The columns must still have the view's types even though no row gives them values.
            Assert.Equal(GetType(String), t.Columns("CompanyNameBranch").DataType)
            Assert.Equal(GetType(Decimal), t.Columns("ReceiveExtended").DataType)
        End Using
    End Sub

    <Fact>
    Public Sub HelpTipGrid_reads_typed_rows_as_a_reader_only_user()
        Dim db As String = StandIn.NewDatabase("grid")
        Dim n As NebulaClass = Nebula(db)
        n.增場合登入_維行政權("clerk_reader", "Reader#1", db, False)
        n.增資料庫用戶(StandIn.ServerName, db, "sa", StandIn.SaPassword, "clerk_reader")
        n.增資料庫使用權(StandIn.ServerName, db, "sa", StandIn.SaPassword, "clerk_reader", NebulaClass.eDatabaseRole.DataReader)
        ' SCOPE_IDENTITY returns a decimal, so it is converted to Short to match the FormID
        ' column.
        Dim formID As Short = CShort(Scalar(db, "INSERT INTO [Form] ([FormName], [FormFile]) VALUES (N'frmUser', N'frmUser.vb'); SELECT SCOPE_IDENTITY()"))
        Scalar(db, "INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle], [CommonHelp]) VALUES (@FormID, N'btnOK', N'OK', 1)", "@FormID", formID)
        ' This row leaves out CommonHelp, so the column's default is used.
        Scalar(db, "INSERT INTO [HelpTip] ([FormID], [ControlName], [HelpTitle]) VALUES (@FormID, N'btnCancel', N'Cancel')", "@FormID", formID)

        ' Read once as sa first: a failing query would make the grid show a message box.
        Assert.Equal(2, CInt(Scalar(db, "SELECT COUNT(*) FROM vHelpTip WHERE FormID = @FormID", "@FormID", formID)))

        Dim grid As New EagleControlLibrary.HelpTipGrid
        grid.ServerName = StandIn.ServerName
        grid.Database = db
        grid.UserID = "clerk_reader"
        grid.Password = "Reader#1"
        grid.FindByFormID = formID
        grid.LoadHelpTip()

        Assert.Equal(2, grid.RowCount)
        Dim t As DataTable = grid.DataSet.Tables("dtHelpTip")
        ' With rows present, the column types must still follow the view.
        Assert.Equal(GetType(Short), t.Columns("FormID").DataType)
        Assert.Equal(GetType(Boolean), t.Columns("CommonHelp").DataType)
        ' FormName is not stored in HelpTip, so this value must come from the view.
        Assert.Equal("frmUser", t.Rows(0)("FormName"))
    End Sub

    <Fact>
    Public Sub A_password_with_a_semicolon_and_an_equals_sign_logs_in()
        Dim n As NebulaClass = Nebula("master")
        ' The semicolon and equals sign in this password must not break the connection string.
        n.增場合登入_維行政權("clerk_semi", "Semi;Pw=1", "master", False)
        Assert.True(n.pbSuccess)
        Assert.NotEqual("", n.取資料庫路徑(StandIn.ServerName, "clerk_semi", "Semi;Pw=1"))
    End Sub

    <Fact>
    Public Sub 刪場合登入_with_a_wrong_password_reports_no_success()
        Dim n As NebulaClass = Nebula("master")
        n.增場合登入_維行政權("clerk_kept", "Kept#1", "master", False)
        ' Only n's password is wrong; a fresh sa instance then confirms that the login was kept.
        n.Password = "not-the-password"
        n.刪場合登入("clerk_kept")
        Assert.False(n.pbSuccess)
        Assert.True(Nebula("master").查有場合登入("clerk_kept"))
    End Sub
End Class
