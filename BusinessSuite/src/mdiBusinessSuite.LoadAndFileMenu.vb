' Handles the main MDI window's startup, login, logout and File menu. On Load it builds the
' working folders, reads or creates the binary config and parameter hashtables, runs the trial
' checks, and decides whether database setup, a database update or a program upgrade comes next,
' recording the outcome in bProgramReady. sbrOpenLogin and the logout handler set and clear shared
' globals such as ORGANIZATION_ID, CURRENCY_ID, bDatabaseReady, bSQLSysAdmin and bExclusive, and
' they update the status panels. sbrApplyOption must run only after the server, database and
' credentials are known, because it queries through clsEagle. FORM_OPEN_ARRAYLIST holds the names
' of open forms: menu handlers use it to prevent duplicate windows, and the password, option and
' organization dialogs refuse to open while it is non-empty.
Imports System.IO
Imports NebulaClassLibrary.NebulaClass
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current connection globals onto clsEagle first, so the 選翻譯 and 取選擇值 calls below
    ''' run against that server. Both of those calls take ORGANIZATION_ID, so this must run again
    ''' whenever the organization changes, as it does after a successful database check at login and
    ''' after switching organization.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            ' The dataset is kept in the global TRANSLATE_DATASET and is also assigned to
            ' clsEagle.Translate, so both refer to the same result.
            TRANSLATE_DATASET = clsEagle.選翻譯(ORGANIZATION_ID)
            .Translate = TRANSLATE_DATASET
            DATA_PERIOD = .取選擇值("pcbPeriod", ORGANIZATION_ID)
            ' This replaces the True default set on Load with the saved setting. CBool throws if
            ' the stored value cannot be converted to Boolean.
            SHOW_TOOL_TIP = CBool(.取選擇值("chkShowToolTip", ORGANIZATION_ID))
        End With
    End Sub

    ''' <summary>
    ''' The order matters. The menus are reset, folders and flags are derived, and then either the
    ''' first-run branch (no Config.bin) or the existing-config branch runs. batInitialize and the
    ''' web-info check follow for every non-guest user, and PRODUCT_ID is read last.
    ''' </summary>
    Private Sub mdiBusinessSuite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put all menu invisible
        sbrMenu_AllInvisible(True)
        ' The standard menu is set from whatever bLoggedOn holds before any login has happened.
        sbrLoginStandardMenu(bLoggedOn)

        'Set Help Tip
        HELPTIP_DATASET = clsEagle.讀幫助XML
        ' This default holds only until sbrApplyOption reads the saved setting after login.
        SHOW_TOOL_TIP = True

        'Initialize key directory
        PROGRAM_DIRECTORY = Directory.GetCurrentDirectory & "\"
        clsMDI.PROGRAM_DIRECTORY = PROGRAM_DIRECTORY

        ' These two flags gate everything below: guests are turned away, and only administrators
        ' may open database setup.
        bIsWindowsAdmin = clsNebula.查是作業系統行政官()
        bIsWindowsGuest = clsNebula.查是作業系統客人()

        ' DateDiff counts whole days from the fixed day to today, so the result is positive only
        ' after that day, and only then is mitWebInfo shown.
        If DateDiff(DateInterval.Day, #12/31/2012#, Today) > 0 Then
            mitWebInfo.Visible = True
        End If

        'Check Windows account and continute starting program
        If Not bIsWindowsGuest Then
            'Initialize setup directory if not Windows Guest
            SYSTEM_DIRECTORY = Environment.GetFolderPath(Environment.SpecialFolder.System)
            ' Per-user data goes under the roaming profile. Each folder is passed to 檢增文件夾 before
            ' a file path is built from it.
            APPLICATION_DATA_DIRECTORY = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Business Suite\Eagle\"
            clsNebula.檢增文件夾(APPLICATION_DATA_DIRECTORY, True)
            PARAMETER_PATH = APPLICATION_DATA_DIRECTORY & "Parameter.bin"
            EAGLE_PROGRAM_DIRECTORY = PROGRAM_DIRECTORY & "Eagle\"
            clsNebula.檢增文件夾(EAGLE_PROGRAM_DIRECTORY, True)
            ' dirConfig is the same folder as EAGLE_PROGRAM_DIRECTORY. Config.bin therefore sits
            ' beside the program, while Parameter.bin sits in the user profile. The reset branch
            ' below depends on this when it moves EAGLE_PROGRAM_DIRECTORY & "Config.bin".
            dirConfig = PROGRAM_DIRECTORY & "Eagle\"
            clsNebula.檢增文件夾(dirConfig, True)
            CONFIG_PATH = dirConfig & "Config.bin"
            DOCUMENT_DIRECTORY = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\"

            'Program version
            With clsEagle
                ' The version is set here so the hashtable built below and any later database
                ' update use sVersion.
                .Version = sVersion
                .VerValue = PRODUCT_VERSION
            End With

            'Standard setup
            INSTANCE_NAME = "\NEBULA2K"
            DATABASE = "Eagle1"
            sComputerName = SystemInformation.ComputerName
            ' The server name combines the computer name with the instance name. For example,
            ' computer PC1 gives "PC1\NEBULA2K".
            SERVER_NAME = SystemInformation.ComputerName & INSTANCE_NAME

            'Check if special module case
            If File.Exists("Module.ini") Then
                ' Whether Module.ini exists is the only thing that decides bSingleModule. Its
                ' contents are loaded into htModule.
                htModule = clsNebula.開文件檔至散列表("Module.ini", False)
                bSingleModule = True
            Else
                bSingleModule = False
            End If

            'Check Configuration file existance and perform program setup is not exist
            If Not File.Exists(CONFIG_PATH) Then
                ' First run (no Config.bin): the program is not ready until setup completes.
                bProgramReady = False
                With clsNebula
                    'Create configuration hash table and assign appropriate value if it is special module case (limited to one module only)
                    CONFIG_HASHTABLE = clsEagle.創散列表_結構(SystemInformation.ComputerName, INSTANCE_NAME, DATABASE, sVersion)

                    If bSingleModule Then
                        ' 維散列表 returns the table, so every call is reassigned to CONFIG_HASHTABLE.
                        ' Flags are stored as the strings "True" and "False", and later reads
                        ' convert them back implicitly.
                        CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "SingleModule", "True")
                    Else
                        CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "SingleModule", "False")
                    End If

                    sbrAutoModuleSetup()
                    ' "Name" is computed from the table as it stands after sbrAutoModuleSetup. The
                    ' trial-start key below is built from it.
                    CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Name", clsMDI.取程式名稱(CONFIG_HASHTABLE))

                    If File.Exists(PARAMETER_PATH) Then
                        PARAMETER_HASHTABLE = clsNebula.開二元檔至散列表(PARAMETER_PATH, True)

                        ' The key is Name plus " Trial Start"; for example, Name "Eagle" gives
                        ' "Eagle Trial Start". A missing key returns Nothing, and CStr turns that
                        ' into "", so a missing key counts as never tried.
                        If CStr(PARAMETER_HASHTABLE.Item(CStr(CONFIG_HASHTABLE.Item("Name")) & " Trial Start")) <> "" Then
                            CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "True")
                            sbrAddLockTrialBin()
                        Else
                            CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "False")
                        End If
                    Else
                        PARAMETER_HASHTABLE = clsNebula.開二元檔至散列表(PARAMETER_PATH, True)
                        CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "False")
                    End If

                    ' The parameter table is written back on every first-run path, whether or not
                    ' the file existed.
                    .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)

                    'Check if nbsht.bin exists
                    If File.Exists(SYSTEM_DIRECTORY & "\nbsht.bin") Then
                        CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "True")
                        sbrAddLockTrialBin()
                    End If

                    ' The trial is verified only after "Had Tried" has been settled by both checks
                    ' above.
                    sbrVerifyTrial()

                    If .檢已安裝場合_是視窗行政官(INSTANCE_NAME) Then
                        '****************************************
                        '** IF (SQL Server Setup is NOT allow) (Computer IS Configured) **
                        '** THEN set (Server: Client) (program setup)
                        '****************************************

                        CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Client", "False")

                        ' Config.bin is saved before setup opens, so the next launch takes the
                        ' existing-config branch even if setup is abandoned.
                        .存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)

                        sbrOpenDatabaseSetup()
                    Else
                        '****************************************
                        '** IF (SQL Server Setup is allow) (Computer IS NOT Configured) **
                        '** THEN set (Server: Host) (program setup)
                        '****************************************

                        .存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)

                        ' For non-administrators the config is still saved, but setup does not
                        ' open and bProgramReady stays False.
                        If bIsWindowsAdmin Then
                            sbrOpenDatabaseSetup()
                        Else
                            MsgBox("Only Local Administrators are allowed to carry out setup." & vbNewLine & _
                                   "Please consult your administrator.", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End With
            Else
                'Load Configuration hash table if setting in said setup completed
                CONFIG_HASHTABLE = clsNebula.開二元檔至散列表(CONFIG_PATH, True)
                ' Existing config: both binary files are loaded and the trial is verified before
                ' anything else.
                PARAMETER_HASHTABLE = clsNebula.開二元檔至散列表(PARAMETER_PATH, True)

                sbrVerifyTrial()

                'Continue if config file match, else offer to recreate configuration file
                If CStr(CONFIG_HASHTABLE("ComputerName")) = SystemInformation.ComputerName Then
                    ' The stored "True"/"False" string is converted to Boolean implicitly here.
                    If CONFIG_HASHTABLE("Client") Then
                        '****************************************
                        '** IF (SQL Server Setup is NOT allow) (Computer IS Configured) (IS Client Server) **
                        '** THEN Prepare for program version upgrade
                        '****************************************

                        If CONFIG_HASHTABLE("Free Version") Then
                            bProgramReady = False
                            sbrOpenProgramUpgrade()
                        Else
                            bProgramReady = True
                        End If
                    Else
                        '****************************************
                        '** IF (SQL Server Setup is NOT allow) (Computer IS Configured) (Server is Host) **
                        '** THEN Prepare for program version and database upgrade
                        '****************************************

                        If clsNebula.檢已安裝場合_是視窗行政官(INSTANCE_NAME) Then
                            '****************************************
                            '** IF (SQL Server Setup is NOT allow) (Computer IS Configured) (Server is Host) **
                            '** & (Database EXISTS) THEN check Database version
                            '****************************************

                            If PRODUCT_VERSION > CInt(CONFIG_HASHTABLE("VerValue")) Then
                                'Update Database
                                'Set connection to SQL Server and Database
                                With clsEagle
                                    .ServerName = SERVER_NAME
                                    .Database = DATABASE
                                    .UserID = USER_ID
                                    .Password = PASSWORD
                                End With

                                ' clsEagle keeps the user credentials and reads the current
                                ' database version, while clsMDI connects as "sa" with SA_PASSWORD
                                ' to run the schema update.
                                With clsMDI
                                    .ServerName = SERVER_NAME
                                    .Database = DATABASE
                                    .UserID = "sa"
                                    .Password = SA_PASSWORD
                                    .更新資料庫(clsEagle.取資料庫版本, CONFIG_PATH, CONFIG_HASHTABLE)

                                    ' On success, the new version values are written to
                                    ' Config.bin, so the next launch compares equal and skips the
                                    ' update.
                                    If .UpdateSuccess Then
                                        'Update Configuration setup
                                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Version", sVersion)
                                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "VerValue", PRODUCT_VERSION.ToString)
                                        ' This key is always written as the literal "2000",
                                        ' whatever server is found.
                                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "SQL Server", "2000")
                                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Database Attached", "True")

                                        clsNebula.存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)

                                        MsgBox("Database successfully updated.")

                                        bProgramReady = True
                                    Else 'Database must update else can not open program
                                        MsgBox("Database fail to update.")
                                        ' On failure Config.bin is not rewritten, so the stored
                                        ' version stays old and the update is attempted again on
                                        ' the next start.
                                        bProgramReady = False
                                    End If
                                End With
                            Else 'Database DOES NOT requires upgrade, pass and prepare program for open use
                                bProgramReady = True
                            End If
                        Else
                            bProgramReady = False

                            If bIsWindowsAdmin Then
                                MsgBox("Database NOT exists.", MsgBoxStyle.Critical, "Verify Database")

                                'Create Database since Database doesn't exist
                                CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Client", "True")
                                CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Demo", "False")
                                CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Initial Setup", "False")
                                CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Database Attached", "False")

                                clsNebula.存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)

                                sbrOpenDatabaseSetup()
                            Else
                                MsgBox("Only Local Administrators are allowed to carry out setup." & vbNewLine & _
                                       "Please consult your administrator.", MsgBoxStyle.Exclamation)
                            End If
                        End If
                    End If
                Else
                    'Reset program if Config file not match, assume version not upgraded to perform reset
                    bProgramReady = False

                    ' A "Removed" subfolder is prepared to receive the old Config.bin before
                    ' asking the user.
                    clsNebula.檢增文件夾(EAGLE_PROGRAM_DIRECTORY & "Removed\", True)
                    mbrOkCancel = MsgBox("Configuration file unmatch, system will create a new configuration file to replace present file.", MsgBoxStyle.OKCancel, "Configuration")

                    ' If the user chooses Cancel, the mismatched Config.bin stays in place.
                    ' sbrOpenProgramUpgrade still runs either way.
                    If mbrOkCancel = MsgBoxResult.Ok Then
                        'Replace Config.bin with new config file
                        clsNebula.檢移和取代文件(EAGLE_PROGRAM_DIRECTORY & "Config.bin", EAGLE_PROGRAM_DIRECTORY & "Removed\Config.bin", True)

                        'Overwrite configuration and save to binary file
                        CONFIG_HASHTABLE = clsEagle.創散列表_結構(SystemInformation.ComputerName, INSTANCE_NAME, DATABASE, sVersion)

                        sbrAutoModuleSetup()

                        'Save Configuration file to binary file
                        clsNebula.存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)
                    End If

                    sbrOpenProgramUpgrade()
                End If
            End If

            ' This runs for every non-guest start, whatever value bProgramReady ended with.
            batInitialize()

            'Check version file to question if upgrade needed, if file do not exist launch program change program upgrade page
            If File.Exists(APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt") Then
                ' Whole days since the file was last written must exceed 14. For example, a file
                ' written 15 days ago gives 15 > 14 and opens web info, while one written 14 days
                ' ago does not.
                If DateDiff(DateInterval.Day, _
                            File.GetLastWriteTime(APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt").Date, _
                            Today) > 14 Then
                    sbrOpenWebInfo(False)
                End If
            Else
                ' If the marker file is missing, web info always opens.
                sbrOpenWebInfo(False)
            End If
        Else
            MsgBox("Guest accout does not allow to open this program.", 0)
            ' Guests stop here with the program not ready, and no folders or config are touched.
            bProgramReady = False
        End If

        ' This runs on every path, including the guest path, using whatever CONFIG_HASHTABLE holds
        ' at this point.
        PRODUCT_ID = clsEagle.取程式產品證(CONFIG_HASHTABLE)
    End Sub

    ''' <summary>
    ''' This handler fires on any close, including File &gt; Exit. Only a logged-in person with an
    ''' ID above 0 is marked offline.
    ''' </summary>
    Private Sub mdiBusinessSuite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '標人物對象離線 LOGIN_PERSON_ID
        If LOGIN_PERSON_ID > 0 Then clsEagle.標人物_在線(LOGIN_PERSON_ID, False, EagleClass.ePOP.NONE)
    End Sub

#Region "Login"
    Private Sub mitLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitLogin.Click
        ' The flag is cleared before the dialog opens, so a cancelled login leaves the user logged
        ' out.
        bLoggedOn = False

        sbrOpenLogin()
    End Sub

    Private Sub mitLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitLogout.Click
        ' Logout is refused while any tracked form is open, because the globals cleared below are
        ' shared by those forms.
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            bLoggedOn = False

            'Put all menu invisible
            sbrMenu_AllInvisible(True)

            ' Logout sets ORGANIZATION_ID to -1, whereas a failed or cancelled login sets it to 0.
            ORGANIZATION_ID = -1
            EMPLOYEE_ID = 0
            CURRENCY_ID = 0
            USER_ID = ""
            PASSWORD = ""
            sOrganizationName = ""
            DATA_PERIOD = ""
            ' CStr of a missing "InstanceName" gives "", which would make SERVER_NAME the bare
            ' computer name.
            INSTANCE_NAME = CStr(CONFIG_HASHTABLE.Item("InstanceName"))
            SERVER_NAME = sComputerName & INSTANCE_NAME
            ' If the environment variable is not set, SA_PASSWORD becomes Nothing.
            SA_PASSWORD = Environment.GetEnvironmentVariable("SA_PASSWORD")

            If bUseXML Then
                pnlSQLServer.Text = "SQL Server: N/A"
                pnlDatabase.Text = "Database: N/A"
            Else
                pnlSQLServer.Text = "SQL Server: " & SERVER_NAME
                If CONFIG_HASHTABLE("Client") Then
                    pnlDatabase.Text = "Database: N/A"
                Else
                    If CONFIG_HASHTABLE("Demo") Then
                        pnlDatabase.Text = "Database: Demo"
                    Else
                        pnlDatabase.Text = "Database: Operation"
                    End If
                End If
            End If

            sbrLoginStandardMenu(False)

            ' Exclusive sessions were never marked online, so they are not marked offline. SQL
            ' sysadmins are skipped here for the same reason.
            If bExclusive Then
                pnlUserName.Text = "User Name: "
                pnlOrganizationName.Text = "Organization: "
            Else
                If Not bSQLSysAdmin Then
                    '標人物對象離線 LOGIN_PERSON_ID
                    clsEagle.標人物_在線(LOGIN_PERSON_ID, False, EagleClass.ePOP.NONE)
                End If
                pnlUserName.Text = clsEagle.譯句子("User Name: ")
                pnlOrganizationName.Text = clsEagle.譯句子("Organization: ")
            End If

            pnlDomainName.Text = "Computer Name: " & SystemInformation.ComputerName
            ' LOGIN_PERSON_ID is cleared only after the offline call, which needs it. Clearing it
            ' also stops the Closing handler from marking the person offline a second time.
            LOGIN_PERSON_ID = 0
            sbrDataPeriodPanel(DATA_PERIOD)

            ' bDatabaseReady from the last login decides whether the user sees the login dialog
            ' again or the setup screen.
            If bDatabaseReady Then
                sbrOpenLogin()
            Else
                If bIsWindowsAdmin Then
                    sbrOpenDatabaseSetup()
                Else
                    MsgBox("Database not available." & vbNewLine & _
                           "Please consult your administrator.", MsgBoxStyle.Exclamation)
                End If
            End If
        Else
            '請於登出前關閉所有打開的表格.
            'MESSAGE 3
            MsgBox("Please close all open form(s) before Logout.", 0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the login dialog modally and then reads its rb* results. Every rejection path
    ''' (free-version restriction, non-admin needing an update) calls this method again, so retries
    ''' nest inside the earlier call.
    ''' </summary>
    Private Sub sbrOpenLogin()
        Dim frmLog As New frmLogin

        With frmLog
            .Icon = Me.Icon
            ' Only when INSTANCE_NAME is empty are the title and the current credentials
            ' prefilled.
            If INSTANCE_NAME = "" Then
                .Text = "NORTHWIND LABS Login"
                .txtUserName.Text = USER_ID
                .txtPassword.Text = PASSWORD
            End If
            .ShowDialog()

            If .rbAuthenticated Then
                bLoggedOn = True
                bSQLSysAdmin = .rbSQLSysAdmin
                bExclusive = .rbExclusive

                ' An exclusive login skips the database connection entirely. It uses organization
                ' 0, labelled "General", and marks the database as not ready.
                If bExclusive Then
                    ORGANIZATION_ID = 0
                    CURRENCY_ID = 0
                    EMPLOYEE_ID = 0
                    bDatabaseReady = False
                    sOrganizationName = "General"
                    pnlOrganizationName.Text = "Organization: " & sOrganizationName
                    pnlUserName.Text = clsEagle.譯句子("User Name: Administrator (Exclusive)")
                    sbrDataPeriodPanel(DATA_PERIOD)

                    sbrMenuManagement()
                    sbrLoginStandardMenu(True)
                Else
                    ' The engine and database are checked with the user's own credentials before
                    ' sbrApplyOption queries through clsEagle.
                    If clsNebula.檢已安裝和啟動資料庫引擎(SERVER_NAME, DATABASE, USER_ID, PASSWORD) Then
                        bDatabaseReady = True

                        'Set connection to SQL Server and Database
                        sbrApplyOption()

                        ' A free version forces organization 0. Otherwise the currency is looked
                        ' up for ORGANIZATION_ID as it stands after the dialog.
                        If CONFIG_HASHTABLE("Free Version") Then
                            ORGANIZATION_ID = 0
                        Else
                            '查組織貨幣証
                            CURRENCY_ID = clsEagle.取組織貨幣證(ORGANIZATION_ID)
                        End If

                        ' In VB, And binds tighter than Or, so the inner condition reads as (not
                        ' sysadmin And global rights) Or ORGANIZATION_ID > 0. Both the
                        ' free-version and not-demo conditions must also hold.
                        If CBool(CONFIG_HASHTABLE("Free Version")) And (Not bSQLSysAdmin And clsEagle.取用戶全球權限(LOGIN_PERSON_ID) Or ORGANIZATION_ID > 0) And Not CBool(CONFIG_HASHTABLE("Demo")) Then
                            MsgBox("Free Version not allow Global User or Branch User to login.", 0)
                            sbrLoginStandardMenu(False)
                            sbrOpenLogin()
                        Else
                            ' Sysadmins are not marked online. Every other user is marked online
                            ' before the branch's organization name is looked up.
                            If bSQLSysAdmin Then
                                sOrganizationName = clsEagle.譯句子("General")
                                pnlUserName.Text = clsEagle.譯句子("User Name: Administrator")
                            Else
                                '標人物對象上線 LOGIN_PERSON_ID
                                clsEagle.標人物_在線(LOGIN_PERSON_ID, True, EagleClass.ePOP.NONE)

                                '查組織名稱站在操作员的分行
                                sOrganizationName = clsEagle.取組織名稱分行(ORGANIZATION_ID)
                                pnlUserName.Text = clsEagle.譯句子("User Name: ") & .rsFullName
                            End If

                            ' These two clsEagle calls run on every successful non-exclusive
                            ' login, before the menus are built.
                            clsEagle.驗材料報價過期()
                            clsEagle.標過期產品出價()

                            pnlOrganizationName.Text = clsEagle.譯句子("Organization: ") & sOrganizationName
                            pnlSQLServer.Text = "SQL Server: " & SERVER_NAME

                            sbrDataPeriodPanel(DATA_PERIOD)

                            ' When the versions are equal, the full menus are built. If the
                            ' program is newer (for example, 7 against a database at 6), only a
                            ' sysadmin may update. If the database is newer, only a message is
                            ' shown.
                            If PRODUCT_VERSION = clsEagle.取資料庫版本值 Then
                                sbrMenuManagement()
                                sbrLoginStandardMenu(True)
                                sbrTranslateMenu()
                            ElseIf PRODUCT_VERSION > clsEagle.取資料庫版本值 Then
                                If bSQLSysAdmin Then
                                    sbrUpdateDatabase()
                                    sbrLoginStandardMenu(True)
                                Else
                                    MsgBox("Please login as Local Administrator to complete updating." & vbNewLine & _
                                            "Program Version:   " & sVersion & vbNewLine & _
                                            "Database Version: " & clsEagle.取資料庫版本)
                                    ' A non-admin is sent back to the login dialog so a Local
                                    ' Administrator can log in instead.
                                    sbrOpenLogin()
                                End If
                            Else
                                MsgBox("Please update " & CStr(CONFIG_HASHTABLE.Item("Name")) & " to latest version, because it is older than Database version.")
                            End If
                        End If
                    Else
                        ' If the engine or database check fails, the IDs are reset and the
                        ' database is marked not ready, so logout later offers setup instead of
                        ' login.
                        ORGANIZATION_ID = 0
                        CURRENCY_ID = 0
                        EMPLOYEE_ID = 0
                        bDatabaseReady = False
                        MsgBox("SQL Server NOT start or database not exists.", MsgBoxStyle.Critical, "Verify SQL Server")
                        sbrLoginStandardMenu(False)
                    End If
                End If
            Else
                ' Cancelling or failing authentication resets the IDs and shows the standard menu
                ' for the logged-out state.
                bLoggedOn = False
                ORGANIZATION_ID = 0
                EMPLOYEE_ID = 0
                CURRENCY_ID = 0
                sbrLoginStandardMenu(False)
            End If
        End With
    End Sub

    Private Sub mitChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitChangePassword.Click
        ' Both USER_ID and PASSWORD must be non-empty. Logout clears both of them.
        If Not USER_ID = "" And Not PASSWORD = "" Then
            If FORM_OPEN_ARRAYLIST.Count = 0 Then
                Dim frmPass As New frmChangePassword

                With frmPass
                    ' The dialog's name is added before ShowDialog, so the list's Count is
                    ' non-zero while the dialog is open.
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .Icon = Me.Icon
                    .ShowDialog()

                    If .rbChanged Then
                        ' The new password goes both to the global and to clsEagle, so
                        ' sbrApplyOption and later queries use it.
                        PASSWORD = .txtNewPassword.Text
                        clsEagle.Password = PASSWORD
                    End If
                End With
            Else
                '請於更改密碼字前關閉所有打開的表格.
                'MESSAGE 3
                MsgBox("Please close all open form(s) before change password.", 0)
            End If
        Else
            '您並不被允許進行此項操作!
            'MESSAGE 5
            MsgBox("You are NOT allowed to perform this task!", MsgBoxStyle.Critical)
        End If
    End Sub
#End Region

#Region "Option"
    Private Sub mitUserOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitUserOption.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            Dim frmUserOpt As New frmUserOption

            With frmUserOpt
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .Icon = Me.Icon
                .rbLoggedOn = bLoggedOn
                .ShowDialog()

                ' The data-period panel is refreshed after every close of the dialog, whether or
                ' not anything changed.
                sbrDataPeriodPanel(DATA_PERIOD)
            End With
        Else
            '請於更改用戶偏好匹設置前關閉所有打開的表格.
            'MESSAGE 3
            MsgBox("Please close all open form(s) before change User Option.", 0)
        End If
    End Sub

    Private Sub mitSwitchOrganization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSwitchOrganization.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            Dim frmSwitchOrg As New frmSwitchOrganization

            With frmSwitchOrg
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .Icon = Me.Icon
                .ShowDialog()

                ' Options, translation and employee ID all depend on ORGANIZATION_ID, so they are
                ' all reloaded after a switch.
                If .rbChanged Then
                    '適用選項
                    sbrApplyOption()

                    EMPLOYEE_ID = clsEagle.取人物員工證(ORGANIZATION_ID, LOGIN_PERSON_ID)
                    sOrganizationName = clsEagle.取組織名稱分行(ORGANIZATION_ID)

                    pnlOrganizationName.Text = clsEagle.譯句子("Organization: ") & sOrganizationName

                    ' The menus are first hidden and then rebuilt in the same order used after a
                    ' successful login.
                    sbrMenu_AllInvisible(True)
                    sbrMenuManagement()
                    sbrLoginStandardMenu(True)
                    sbrTranslateMenu()
                End If
            End With
        Else
            '請於轉換組織前關閉所有打開的表格.
            'MESSAGE 3
            MsgBox("Please close all open form(s) before change Organization.", 0)
        End If
    End Sub
#End Region

#Region "Exit"
    Private Sub mitExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExit.Click
        ' Closing the form raises the Closing handler, which marks the person offline.
        Me.Close()
    End Sub
#End Region

#Region "Report_Base"
    ''' <summary>
    ''' Each handler in this pattern creates a new instance first and checks its Name against
    ''' FORM_OPEN_ARRAYLIST. A second click therefore finds the existing name, reports it using the
    ''' new instance's Text, and disposes that unused instance.
    ''' </summary>
    Private Sub mitField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitField.Click
        With New frmField
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCategory.Click
        With New frmCategory
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDepartment.Click
        With New frmDepartment
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitExchangeRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExchangeRate.Click
        With New frmCurrencyForex()
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPayment.Click
        With New frmPayment
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitShip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitShip.Click
        With New frmShip
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub
#End Region

#Region "Perom"
    Private Sub mitPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPerson.Click
        With New frmPerson
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCompany.Click
        With New frmCompany
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitItem.Click
        With New frmItem
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

    Private Sub mitEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitEmployee.Click
        ' The employee form opens only once the "Employee No" auto number is set up for the
        ' current organization. Otherwise a translated instruction is shown.
        If clsEagle.查自動號碼已設("Employee No", ORGANIZATION_ID) Then
            With New frmEmployee
                If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            '第一員工號尚未設定.請設定於管理 -> 初始化再回來打開.
            MsgBox(clsEagle.譯整段句子("1st Employee No not yet specified." & vbNewLine & _
                    "Specify at Administration -> Initialize then open again."))
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other entries, the signature form opens modally and without an MDI parent.
    ''' </summary>
    Private Sub mitSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSignature.Click
        With New frmSignature
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .Icon = Me.Icon
                .ShowDialog()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub
#End Region
End Class
