Imports System.Data.SqlClient
Imports Business_Suite

''' <summary>
''' The administration forms as their users work them: login, database backup and restore, the first
''' setup of the database and the numbering formats, each on a fresh database of the SQL Server
''' stand-in. Every dialog or message box a form opens is noted and closed (fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class AdministrationTests

    ''' <summary>
    ''' The one password every administrator login in these tests gets, through sbrAddLogin or
    ''' Database Setup. The change-password test later expects this same value to be refused.
    ''' </summary>
    Private Const PASSWORD As String = "Secret#123"

    <Fact>
    Public Sub Login_WithItsPassword_IsAccepted_AndGivesThePersonOrganizationAndEmployee()
        Dim oOrg As FormData = FormData.NewOrganization("login")
        ' Six hex characters of a new GUID make the name differ on every run, for example "ada" &
        ' "3f9a1c" gives "ada3f9a1c". Server logins belong to the whole server, not to one
        ' database, so sp_addlogin would fail on a name a previous test had already made.
        Dim sUser As String = "ada" & Guid.NewGuid().ToString("N").Substring(0, 6)
        oOrg.sbrAddLogin(sUser, PASSWORD)
        ' Empties USER_ID and PASSWORD before the form runs, so the USER_ID assertion below passes
        ' only if the login form writes it. With no user name, sbrSignInAs leaves
        ' TRANSLATE_DATASET at Nothing.
        FormData.sbrSignInAs("", "")

        Dim frm As frmLogin = fcnLogin(sUser, PASSWORD)

        Assert.True(frm.rbAuthenticated)
        Assert.Equal(oOrg.PersonID, mdiBusinessSuite.LOGIN_PERSON_ID)
        Assert.Equal(0S, mdiBusinessSuite.ORGANIZATION_ID)
        Assert.Equal(oOrg.EmployeeID, mdiBusinessSuite.EMPLOYEE_ID)
        ' The login finds the person through Person.UserName, which sbrAddLogin set to sUser on
        ' the row NewOrganization inserted as ADMIN_NAME.
        Assert.Equal(FormData.ADMIN_NAME, frm.rsFullName)
        Assert.Equal(sUser, mdiBusinessSuite.USER_ID)
    End Sub

    <Fact>
    Public Sub Login_WithAWrongPassword_OrNoUserName_IsRefused_AndTheFormStaysOpen()
        Dim oOrg As FormData = FormData.NewOrganization("refuse")
        Dim sUser As String = "bob" & Guid.NewGuid().ToString("N").Substring(0, 6)
        oOrg.sbrAddLogin(sUser, PASSWORD)
        FormData.sbrSignInAs("", "")

        ' Created outside fcnRun so rbAuthenticated, Visible and infMessage can still be read
        ' after the clicks.
        Dim frm As New frmLogin
        Dim sWrong As String = "", sEmpty As String = ""
        fcnRun(Sub()
                   frm.Show()
                   frm.txtUserName.Text = sUser
                   frm.txtPassword.Text = "wrong"
                   frm.btnOK.PerformClick()
                   ' Read right after each click, because the next click replaces infMessage.Text.
                   sWrong = frm.infMessage.Text
                   ' The password is still "wrong" here, so the message expected below is the one
                   ' for the missing user name.
                   frm.txtUserName.Text = ""
                   frm.btnOK.PerformClick()
                   sEmpty = frm.infMessage.Text
               End Sub)

        Assert.False(frm.rbAuthenticated)
        Assert.NotEqual("", sWrong)
        Assert.Equal("Please enter the User Name.", sEmpty)
        ' A refused login must leave the form shown; the test closes it itself.
        Assert.True(frm.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DatabaseManagement_Restore_UndoesWhatWasAddedAfterTheBackup()
        Dim oOrg As FormData = FormData.NewOrganization("backup")
        FormData.sbrSignInAs("sa", StandIn.SaPassword)

        ' rbExclusive is set before Show.
        Dim frm As New frmDatabaseManagement With {.rbExclusive = True}
        ' With "OK" as the answer, each modal window that opens has its OK button pressed instead
        ' of being closed. Assert.Single below then shows that backup and restore together opened
        ' exactly one such window.
        Dim alOpened As List(Of String) = fcnRun(Sub()
                                                     frm.Show()
                                                     frm.btnBackup.PerformClick()
                                                     ' Runs on fcnSql's own connection, with pooling off,
                                                     ' between the backup and the restore.
                                                     oOrg.fcnSql("INSERT INTO Unit (UnitSign, UnitName) VALUES ('kg', 'Kilogram')")
                                                     frm.btnRestore.PerformClick()
                                                 End Sub, "OK")

        Assert.Single(alOpened)
        Assert.StartsWith("Database had successfully restored", frm.infMessage.Text)
        Assert.True(File.Exists(frm.txtBackupFile.Text))
        Assert.True(frm.rbDatabaseReady)
        ' NewOrganization inserts no Unit rows, so the backup held none. A count of 0 shows the
        ' restore removed the "kg" row added after it.
        Assert.Equal(0, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Unit")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub DatabaseSetup_TransferAndInitialSetup_MakeTheAdministrator_WhoThenLogsIn()
        Dim sUser As String = fcnQuickSetupAndLogin()

        Assert.Equal(sUser, mdiBusinessSuite.USER_ID)
        Assert.Equal(0S, mdiBusinessSuite.ORGANIZATION_ID)
        ' The setup inserts the employee row, whose identity value is above 0.
        Assert.True(mdiBusinessSuite.EMPLOYEE_ID > 0)
    End Sub

    <Fact>
    Public Sub Initialize_OK_SavesTheNumberingFormat_ThatIsReadBack()
        Dim oOrg As FormData = FormData.NewOrganization("init")
        FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmInitialize
        fcnRun(Sub()
                   frm.Show()
                   frm.txtPrefixPurchaseNo.Text = "PO"
                   ' The assertions below expect a prefix length of 2, the length of "PO", and a
                   ' digit length of 5, the five characters typed here.
                   frm.numDigitPurchaseNo.Text = "00001"
                   frm.txtUnitSign.Text = "pc"
                   frm.txtPaymentMode.Text = "Cash"
                   frm.txtShipMethod.Text = "Courier"
                   frm.btnOK.PerformClick()
               End Sub)

        ' A fresh object signed in as sa reads the saved format from the database rather than from
        ' the form.
        Dim clsEagle As EagleClassLibrary.EagleClass = oOrg.fcnEagle()
        ' The assertions that follow read the properties this call leaves set on clsEagle.
        clsEagle.讀自動號碼("Purchase No", 0)
        Assert.True(clsEagle.pbDataRead)
        Assert.Equal("PO0000001", clsEagle.psFirstNo)
        Assert.Equal(2S, clsEagle.piPrefixLength)
        Assert.Equal(5S, clsEagle.piDigitLength)
        ' A successful OK leaves the form hidden.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub Initialize_OK_AfterTheQuickSetup_KeepsTheLocalCurrencyTheFreeVersionUses()
        ' The quick setup ends with CURRENCY_ID set to 0.
        fcnQuickSetupAndLogin()

        Dim frm As New frmInitialize
        fcnRun(Sub()
                   frm.Show()
                   frm.txtCurrencyName.Text = "Dollar"
                   frm.btnOK.PerformClick()
               End Sub)

        Dim clsEagle As New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = mdiBusinessSuite.DATABASE, .UserID = "sa", .Password = StandIn.SaPassword}
        ' Compares the currency the database holds for organization 0 with the session's
        ' CURRENCY_ID. The next line checks that this currency now has the name typed on the form.
        Assert.Equal(mdiBusinessSuite.CURRENCY_ID, clsEagle.取組織貨幣證(0))
        Assert.Equal("Dollar", clsEagle.取貨幣名稱(mdiBusinessSuite.CURRENCY_ID))
    End Sub

    <Fact>
    Public Sub UserEditor_GivesAnEmployeeALoginWithModuleLevels_ThatLogsInWithThem()
        fcnQuickSetupAndLogin()
        Dim clsEagle As New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = mdiBusinessSuite.DATABASE, .UserID = "sa", .Password = StandIn.SaPassword}
        ' Each call takes the ID the one before it left: 增人物 takes piCommunicationID and 增員工 takes
        ' piPersonID. Bob Buyer thus becomes an employee of organization 0.
        clsEagle.增通訊("", "", 0, 0, 0, "", "", "", "", "", "", 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        clsEagle.增人物(clsEagle.piCommunicationID, 0, 0, "Bob Buyer", "", "", "", "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        clsEagle.增員工(clsEagle.piPersonID, 0, "E000002", #1/1/1980#, Today, #12/31/2078#, "", "", "", False, Nothing, Nothing, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        Dim sUser As String = "bob" & Guid.NewGuid().ToString("N").Substring(0, 6)

        Dim frm As New frmUser
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Index 1 is the grid's second row. The later check
                                                                          ' that the login shows "Bob Buyer" depends on that
                                                                          ' row being the new employee.
                                                                          frm.grdUser.CurrentRowIndex = 1
                                                                          frm.txtLoginUserName.Text = sUser
                                                                          ' Purchasing alone gets level 3, so the rights read
                                                                          ' back below are expected as {3, 0, 0, 0, 0, 0}.
                                                                          frm.ualPurchasing.SelectedValue = CByte(3)
                                                                          frm.btnUpdate.PerformClick()
                                                                          frm.btnList.PerformClick()
                                                                      End Sub)
        ' Joins everything recorded as opened and takes the first capture group. A recorded
        ' "Temporary password is 'k3Xp9q'" gives "k3Xp9q". With no match, Value is "", the login
        ' below is refused, and its assertion message lists the recorded windows.
        Dim sPassword As String = Text.RegularExpressions.Regex.Match(String.Join(" ", alOpened), "Temporary password is '(\w+)'").Groups(1).Value

        Dim frmSignIn As frmLogin = fcnLogin(sUser, sPassword)
        Assert.True(frmSignIn.rbAuthenticated, String.Join(" / ", alOpened))
        Assert.Equal("Bob Buyer", frmSignIn.rsFullName)
        ' Reads the rights stored for the person the login just set in LOGIN_PERSON_ID.
        clsEagle.讀用戶權限(mdiBusinessSuite.LOGIN_PERSON_ID)
        Assert.Equal(New Byte() {3, 0, 0, 0, 0, 0}, New Byte() {clsEagle.palPurchasing, clsEagle.palInvoicing, clsEagle.palWarehousing, _
                                                                 clsEagle.palProductSale, clsEagle.palFinanceTool, clsEagle.palContact})
        Assert.Contains(alOpened, Function(s) s.StartsWith("User List"))
    End Sub

    <Fact>
    Public Sub ChangePassword_TheOldPasswordIsThenRefused_AndTheNewOneAccepted()
        Dim sUser As String = fcnQuickSetupAndLogin()

        Dim frm As New frmChangePassword
        fcnRun(Sub()
                   frm.Show()
                   frm.txtNewPassword.Text = "Changed#456"
                   frm.txtConfirmPassword.Text = "Changed#456"
                   frm.btnOK.PerformClick()
               End Sub)

        Assert.True(frm.rbChanged)
        ' The old password is tried first and must be refused; the new one must then be accepted.
        Assert.False(fcnLogin(sUser, PASSWORD).rbAuthenticated)
        Assert.True(fcnLogin(sUser, "Changed#456").rbAuthenticated)
    End Sub

    <Fact>
    Public Sub UserList_PrintsTheUsersLevels_AndTheFormsLevels_ByName()
        Dim oOrg As FormData = FormData.NewOrganization("userlist")
        FormData.sbrSignInAs("sa", StandIn.SaPassword)
        ' A file named after this test's own database, so tests running at the same time do not
        ' share it. It is deleted once the previews are done.
        mdiBusinessSuite.PARAMETER_PATH = Path.Combine(Path.GetTempPath(), oOrg.Database & "-Parameter.bin")

        Dim frm As New frmUserList
        Dim sUserPage As String = Nothing, sLevelPage As String = Nothing
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.btnPreview.PerformClick()
                                                                          ' The page text is taken before the second preview
                                                                          ' replaces the report.
                                                                          sUserPage = ListFormTests.fcnPage(frm.crvReportViewer)
                                                                          frm.radAccessLevel.Checked = True
                                                                          frm.btnPreview.PerformClick()
                                                                          sLevelPage = ListFormTests.fcnPage(frm.crvReportViewer)
                                                                      End Sub)
        File.Delete(mdiBusinessSuite.PARAMETER_PATH)

        ' Assert.True with a message is used, so any window that opened is named when the check
        ' fails.
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' NewOrganization gave the administrator level 5 in each of the six modules. The user
        ' report must show that as "Administration" six times on the administrator's line.
        Assert.Matches("(?m)^" & FormData.ADMIN_NAME & "(\s+Administration){6}", sUserPage)
        Assert.Matches("(?m)^Change Password(\s+Query){6}", sLevelPage)
    End Sub

#Region "Form run and data"

    ''' <summary>
    ''' The first start as a new user makes it: Database Setup's step 3 transfers the schema into a new database and
    ''' step 4 (Quick Initial Setup) makes organization "Acme Trading" with administrator "Alice Admin"; the
    ''' administrator then logs in, in the Free Version, whose login leaves organization and currency at 0. Returns
    ''' the administrator's login.
    ''' </summary>
    Friend Shared Function fcnQuickSetupAndLogin() As String
        ' A new name on every call, so each setup gets its own database and its own script file.
        Dim sDatabase As String = "setup_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim sUser As String = "alice" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' This must run before CONFIG_HASHTABLE is set on the next lines, because sbrSignInAs
        ' replaces that table.
        FormData.sbrSignInAs("", "")
        mdiBusinessSuite.DATABASE = sDatabase
        mdiBusinessSuite.CONFIG_PATH = Path.Combine(Path.GetTempPath(), sDatabase & "-Config.bin")
        mdiBusinessSuite.CONFIG_HASHTABLE = New Hashtable From {{"Free Version", "True"}, {"PurchasingLic", "1"}, {"InvoicingLic", "1"}, _
                                                               {"WarehousingLic", "1"}, {"ProductSaleLic", "1"}, {"FinanceToolLic", "1"}, {"ContactLic", "1"}}
        ' The build puts the schema script beside the program as Database\Eagle1.sql; the setup runs the one named after the
        ' database, beside the running program (here the test runner), so it is put there for the test only.
        Dim sFolder As String = Path.Combine(Application.StartupPath, "Database")
        ' Recorded so that the Finally block deletes the folder only if this call made it. A
        ' folder that already existed, and what is in it, stays.
        Dim bNewFolder As Boolean = Not Directory.Exists(sFolder)
        Dim sScript As String = Path.Combine(sFolder, sDatabase & ".sql")
        Directory.CreateDirectory(sFolder)
        ' File.Copy throws if the target exists; the unique database name keeps the target new.
        File.Copy(FormData.SchemaScript(), sScript)

        Dim frm As New frmDatabaseSetup
        Try
            fcnRun(Sub()
                       frm.Show()
                       ' The transfer comes first; the initial setup fills in the database that it
                       ' makes.
                       frm.btnTransferDatabase.PerformClick()
                       frm.txtOrganizationName.Text = "Acme Trading"
                       frm.txtFullName.Text = "Alice Admin"
                       frm.txtLoginUserName.Text = sUser
                       frm.txtLoginPassword.Text = PASSWORD
                       frm.btnInitialSetup.PerformClick()
                       ' Closed inside fcnRun, so any window the closing opens is also handled by
                       ' the timer.
                       frm.Close()
                   End Sub)
        Finally
            ' The cleanup runs even when a click throws, so no script, folder or config file is
            ' left behind.
            File.Delete(sScript)
            If bNewFolder Then Directory.Delete(sFolder)
            File.Delete(mdiBusinessSuite.CONFIG_PATH)
        End Try
        Assert.True(frm.rbProgramReady)

        Dim frmSignIn As frmLogin = fcnLogin(sUser, PASSWORD)
        Assert.True(frmSignIn.rbAuthenticated)
        Assert.Equal("Alice Admin", frmSignIn.rsFullName)
        ' After the login, the session gets currency 0, the "<All>" data period and the sa
        ' password, values the later forms read.
        mdiBusinessSuite.CURRENCY_ID = 0
        mdiBusinessSuite.DATA_PERIOD = "<All>"
        mdiBusinessSuite.SA_PASSWORD = StandIn.SaPassword
        Dim clsEagle As New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = sDatabase, .UserID = sUser, .Password = PASSWORD}
        ' Loads the translation for organization 0 as the new administrator, as sbrSignInAs does
        ' for a named login.
        mdiBusinessSuite.TRANSLATE_DATASET = clsEagle.選翻譯(0)
        Return sUser
    End Function

    ''' <summary>The login form as File > Login shows it, filled with the user name and password and OK pressed.</summary>
    Friend Shared Function fcnLogin(ByVal sUser As String, ByVal sPassword As String) As frmLogin
        ' A new form on each call, so rbAuthenticated reflects only this attempt.
        Dim frm As New frmLogin
        fcnRun(Sub()
                   frm.Show()
                   frm.txtUserName.Text = sUser
                   frm.txtPassword.Text = sPassword
                   frm.btnOK.PerformClick()
               End Sub)
        Return frm
    End Function

    ''' <summary>
    ''' Runs what a user does on a form while a timer notes and closes every modal window it opens (a
    ''' dialog or a message box, which would block under Xvfb); sAnswer is the text of the button pressed on it
    ''' (e.g. OK), else it is closed.
    ''' </summary>
    Friend Shared Function fcnRun(ByVal actUser As Action, Optional ByVal sAnswer As String = "") As List(Of String)
        Dim alOpened As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread through the message loop. A modal dialog's
        ' own loop keeps pumping messages, so the timer can close a dialog that is blocking
        ' actUser. It polls every 100 ms.
        Dim tmrWatch As New Timer With {.Interval = 100}
        AddHandler tmrWatch.Tick, Sub()
                                      ' ToList takes a copy, because closing a form changes
                                      ' Application.OpenForms while it is being walked.
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          ' Only this test's windows: other test classes may run at the same time on other threads.
                                          If Not frmOpen.Modal OrElse frmOpen.InvokeRequired OrElse frmOpen.Tag Is "seen" Then Continue For
                                          ' Marks the window so that one still open at the next
                                          ' tick is not recorded or answered twice. The literal
                                          ' "seen" is the same string object each time, so the Is
                                          ' test above matches it.
                                          frmOpen.Tag = "seen"
                                          ' A window with no Name, such as a message box, is
                                          ' recorded by its caption.
                                          alOpened.Add(If(frmOpen.Name = "", frmOpen.Text, frmOpen.Name))
                                          ' Looks only at the window's direct child buttons and
                                          ' needs an exact match. With the default "", only a
                                          ' button whose Text is empty would match, so the window
                                          ' is usually closed.
                                          Dim btnAnswer As Button = frmOpen.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = sAnswer)
                                          ' Closing a modal form ends its ShowDialog with
                                          ' DialogResult.Cancel.
                                          If btnAnswer IsNot Nothing Then btnAnswer.PerformClick() Else frmOpen.Close()
                                      Next
                                  End Sub
        Try
            tmrWatch.Start()
            actUser()
            ' Processes the messages the last action queued before the timer is stopped.
            Application.DoEvents()
        Finally
            ' Stopped and disposed even when the action throws, so no timer keeps ticking into
            ' later tests.
            tmrWatch.Stop()
            tmrWatch.Dispose()
        End Try
        Return alOpened
    End Function

    ''' <summary>
    ''' A fresh database with what the program's first setup leaves in it: the head office (organization
    ''' 0) with its company and local currency, and an administrator who is its employee with every right.
    ''' </summary>
    Friend Class FormData
        Friend Const ADMIN_NAME As String = "Ada Admin"

        Friend Database As String
        ''' <summary>
        ''' Matches the Currency row NewOrganization inserts with ID 1.
        ''' </summary>
        Friend CurrencyID As Short = 1
        Friend CompanyID As Integer
        Friend PersonID As Integer
        Friend EmployeeID As Integer

        Friend Shared Function NewOrganization(ByVal sPrefix As String) As FormData
            ' Every later fcnSql on this object runs against the database named here.
            Dim oData As New FormData With {.Database = StandIn.NewDatabase(sPrefix)}
            With oData
                ' Each insert uses an ID made by one before it: Forex uses the currency,
                ' Organization the company, Employee the person, and UserAccess the person again.
                .fcnSql("INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (1, '$', 'Dollar')")
                .fcnSql("INSERT INTO Forex (CurrencyID, ExchangeRate, RateWEFrom) VALUES (1, 1, @From)", "@From", #1/1/2000#)
                ' SCOPE_IDENTITY returns the new identity as a numeric value, which CInt turns
                ' into an Integer.
                .CompanyID = CInt(.fcnSql("INSERT INTO Company (CompanyName) VALUES ('Head Office'); SELECT SCOPE_IDENTITY()"))
                .fcnSql("INSERT INTO Organization (OrganizationID, CompanyID, CurrencyID) VALUES (0, @CompanyID, 1)", "@CompanyID", .CompanyID)
                .PersonID = CInt(.fcnSql("INSERT INTO Person (FullName) VALUES (@Name); SELECT SCOPE_IDENTITY()", "@Name", ADMIN_NAME))
                .EmployeeID = CInt(.fcnSql("INSERT INTO Employee (PersonID, OrganizationID, EmployeeNo) VALUES (@PersonID, 0, 'E000001'); SELECT SCOPE_IDENTITY()", "@PersonID", .PersonID))
                ' Level 5 in all six modules. The user-list test expects this to print as
                ' "Administration".
                .fcnSql("INSERT INTO UserAccess (PersonID, OrganizationID, Purchasing, Invoicing, Warehousing, ProductSale, FinanceTool, Contact) VALUES (@PersonID, 0, 5, 5, 5, 5, 5, 5)", "@PersonID", .PersonID)
            End With
            ' Points the program's session at this database as the administrator of organization
            ' 0, without a login.
            mdiBusinessSuite.DATABASE = oData.Database
            mdiBusinessSuite.ORGANIZATION_ID = 0
            mdiBusinessSuite.CURRENCY_ID = oData.CurrencyID
            mdiBusinessSuite.LOGIN_PERSON_ID = oData.PersonID
            mdiBusinessSuite.EMPLOYEE_ID = oData.EmployeeID
            Return oData
        End Function

        ''' <summary>The server login sUser of the administrator, a user of the database.</summary>
        Friend Sub sbrAddLogin(ByVal sUser As String, ByVal sPassword As String)
            ' sp_addlogin makes a login for the whole server, so it runs in master rather than in
            ' this database.
            Using cnConnection As New SqlConnection(StandIn.SaConnectionString("master"))
                cnConnection.Open()
                Dim cmCommand As New SqlCommand("EXEC sp_addlogin @Login, @Password", cnConnection)
                cmCommand.Parameters.AddWithValue("@Login", sUser)
                cmCommand.Parameters.AddWithValue("@Password", sPassword)
                cmCommand.ExecuteNonQuery()
            End Using
            ' The login is made a user of this database before it is added to db_owner, because
            ' only a database user can join a role.
            fcnSql("EXEC sp_grantdbaccess @Login, @Login", "@Login", sUser)
            fcnSql("EXEC sp_addrolemember 'db_owner', @Login", "@Login", sUser)
            ' Ties the login to the administrator's Person row. The login form finds the person,
            ' and so the full name, through this column.
            fcnSql("UPDATE Person SET UserName = @Login WHERE PersonID = @PersonID", "@Login", sUser, "@PersonID", PersonID)
        End Sub

        ''' <summary>The program's session as the login sUser ("" for Windows sign-in) on the stand-in, with the options and translation it loads at login.</summary>
        Friend Shared Sub sbrSignInAs(ByVal sUser As String, ByVal sPassword As String)
            Environment.SetEnvironmentVariable("SA_PASSWORD", StandIn.SaPassword)
            mdiBusinessSuite.SERVER_NAME = StandIn.ServerName
            mdiBusinessSuite.USER_ID = sUser
            mdiBusinessSuite.PASSWORD = sPassword
            mdiBusinessSuite.SHOW_TOOL_TIP = False
            mdiBusinessSuite.DATA_PERIOD = ""
            mdiBusinessSuite.TRANSLATE_DATASET = Nothing
            ' Leaves only two licences set. fcnQuickSetupAndLogin replaces this table again after
            ' calling here.
            mdiBusinessSuite.CONFIG_HASHTABLE = New Hashtable From {{"WarehousingLic", "1"}, {"FinanceToolLic", "1"}}
            ' For Windows sign-in (""), or when no database is set yet, TRANSLATE_DATASET stays
            ' Nothing.
            If sUser <> "" AndAlso mdiBusinessSuite.DATABASE IsNot Nothing Then
                Dim clsEagle As New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = mdiBusinessSuite.DATABASE, .UserID = sUser, .Password = sPassword}
                mdiBusinessSuite.TRANSLATE_DATASET = clsEagle.選翻譯(mdiBusinessSuite.ORGANIZATION_ID)
            End If
        End Sub

        Friend Function fcnEagle() As EagleClassLibrary.EagleClass
            ' A new object on each call, signed in as sa on this organization's database.
            Return New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = Database, .UserID = "sa", .Password = StandIn.SaPassword}
        End Function

        ''' <summary>Runs a statement on the database as sa, its values given as name/value pairs; returns the first value.</summary>
        Friend Function fcnSql(ByVal sSQL As String, ByVal ParamArray oNameValue() As Object) As Object
            ' With pooling off, closing the connection ends its server session, so no idle pooled
            ' session keeps the database in use, for example during a restore.
            Using cnConnection As New SqlConnection(StandIn.SaConnectionString(Database) & "Pooling=false; ")
                cnConnection.Open()
                Dim cmCommand As New SqlCommand(sSQL, cnConnection)
                ' Takes the arguments two at a time, as a name and then its value. ("@Login",
                ' "bob1", "@PersonID", 7) gives two parameters; a trailing name without a value is
                ' skipped; no arguments add nothing.
                For i As Integer = 0 To oNameValue.Length - 2 Step 2
                    cmCommand.Parameters.AddWithValue(CStr(oNameValue(i)), oNameValue(i + 1))
                Next
                ' ExecuteScalar returns the first column of the first row. For "INSERT ...; SELECT
                ' SCOPE_IDENTITY()" that is the new identity, since the INSERT returns no rows. A
                ' statement that returns no rows gives Nothing.
                Return cmCommand.ExecuteScalar()
            End Using
        End Function

        ''' <summary>BusinessSuite/src/Database/Eagle1.sql, from this file's path at build time.</summary>
        Friend Shared Function SchemaScript(<Runtime.CompilerServices.CallerFilePath> Optional ByVal sThisFile As String = "") As String
            ' Three GetDirectoryName calls climb from the file to the folder above tests. For
            ' example, ...\tests\BusinessSuite\AdministrationTests.vb leads to
            ' ...\BusinessSuite\src\Database\Eagle1.sql.
            Return Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Path.GetDirectoryName(sThisFile))), "BusinessSuite", "src", "Database", "Eagle1.sql")
        End Function
    End Class

#End Region

    <Fact>
    Public Sub Login_WithASemicolonAndAnEqualsSignInThePassword_FindsThePerson_AndLoadsAGrid()
        ' The ";" and "=" are the characters that separate entries and values in a connection
        ' string.
        Const SEMI_PASSWORD As String = "Semi;Pw=1"
        Dim oOrg As FormData = FormData.NewOrganization("semipw")
        Dim sUser As String = "eve" & Guid.NewGuid().ToString("N").Substring(0, 6)
        oOrg.sbrAddLogin(sUser, SEMI_PASSWORD)
        FormData.sbrSignInAs("", "")

        Dim frm As frmLogin = fcnLogin(sUser, SEMI_PASSWORD)
        Assert.True(frm.rbAuthenticated)
        Assert.Equal(oOrg.PersonID, mdiBusinessSuite.LOGIN_PERSON_ID)

        ' The grid signs in with the same password through its own connection. NewOrganization
        ' inserted one currency with one rate, so one row is expected.
        Dim grd As New EagleControlLibrary.CurrencyForexGrid With {.BindingContext = New BindingContext, .ServerName = StandIn.ServerName, .Database = oOrg.Database, .UserID = sUser, .Password = SEMI_PASSWORD}
        grd.LoadCurrencyForex()
        Assert.Equal(1, grd.RowCount)
    End Sub

    <Fact>
    Public Sub UserEditor_ARenameCancelledAtItsWarning_KeepsTheUserName()
        fcnQuickSetupAndLogin()
        Dim clsEagle As New EagleClassLibrary.EagleClass With {.ServerName = StandIn.ServerName, .Database = mdiBusinessSuite.DATABASE, .UserID = "sa", .Password = StandIn.SaPassword}
        clsEagle.增通訊("", "", 0, 0, 0, "", "", "", "", "", "", 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        clsEagle.增人物(clsEagle.piCommunicationID, 0, 0, "Bob Buyer", "", "", "", "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        ' The new employee's person ID stays in clsEagle.piPersonID, which the final check reads.
        clsEagle.增員工(clsEagle.piPersonID, 0, "E000002", #1/1/1980#, Today, #12/31/2078#, "", "", "", False, Nothing, Nothing, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        Dim sUser As String = "bob" & Guid.NewGuid().ToString("N").Substring(0, 6)

        ' Each message is closed as it opens, which answers the rename warning with Cancel.
        Dim frm As New frmUser
        MasterFormTests.fcnRun(frm, Sub()
                                        frm.grdUser.CurrentRowIndex = 1
                                        frm.txtLoginUserName.Text = sUser
                                        frm.ualPurchasing.SelectedValue = CByte(3)
                                        ' The first update gives the employee the login sUser. The
                                        ' second update tries to rename it to sUser & "x".
                                        frm.btnUpdate.PerformClick()
                                        frm.txtLoginUserName.Text = sUser & "x"
                                        frm.btnUpdate.PerformClick()
                                    End Sub)

        ' The name must still be sUser, the one saved before the cancelled rename.
        Assert.Equal(sUser, CStr(MasterFormTests.fcnScalar("SELECT UserName FROM Person WHERE PersonID = @ID", "@ID", clsEagle.piPersonID)))
    End Sub

End Class
