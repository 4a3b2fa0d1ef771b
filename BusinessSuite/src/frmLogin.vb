Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Login with a SQL Server login. The server checks the user name and password; on success the
''' shared USER_ID, PASSWORD, LOGIN_PERSON_ID, ORGANIZATION_ID and EMPLOYEE_ID are set and
''' mdiBusinessSuite.sbrOpenLogin reads rbAuthenticated, rbSQLSysAdmin, rbExclusive and rsFullName.
''' </summary>
Partial Public Class frmLogin
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control

#Region "External Variable"
    Friend rbAuthenticated As Boolean
    Friend rbSQLSysAdmin As Boolean
    Friend rbExclusive As Boolean
    Friend rsFullName As String = ""
#End Region

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub sbrApplyOption()
        ' Before the first login there is no translation yet; the form then keeps its own text.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caller may have filled the user name and password before showing the form; they are
        ' kept.
        rbAuthenticated = False
        Call sbrApplyOption()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
    End Sub

#Region "Business Logic"
    Private Sub txtLogin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged, txtPassword.TextChanged
        infMessage.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sUserName As String = Trim(txtUserName.Text)

        rbAuthenticated = False
        ' An empty user name is refused here, before the server is asked.
        If sUserName = "" Then
            infMessage.Text = clsEagle.譯句子("Please enter the User Name.")
            txtUserName.Focus()
            Exit Sub
        End If

        ' The server checks the login on master, which every login may open; its refusal (e.g. a
        ' wrong password) is shown and the form stays open.
        If Not clsNebula.檢已安裝和啟動資料庫引擎(mdiBusinessSuite.SERVER_NAME, "Master", sUserName, txtPassword.Text) Then
            infMessage.Text = clsNebula.psMessage
            txtPassword.Focus()
            txtPassword.SelectAll()
            Exit Sub
        End If

        rbSQLSysAdmin = fcnIsSQLSysAdmin(sUserName, txtPassword.Text)
        rbExclusive = chkExclusive.Checked

        mdiBusinessSuite.USER_ID = sUserName
        mdiBusinessSuite.PASSWORD = txtPassword.Text

        ' An exclusive login works on the server alone (the database may be detached or offline),
        ' so the person behind the login is not looked up.
        If rbExclusive Then
            mdiBusinessSuite.LOGIN_PERSON_ID = 0
            mdiBusinessSuite.ORGANIZATION_ID = 0
            mdiBusinessSuite.EMPLOYEE_ID = 0
            rsFullName = sUserName
        Else
            Call sbrReadLoginPerson(sUserName, txtPassword.Text)
        End If

        rbAuthenticated = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        rbAuthenticated = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The person whose user name is the login gives LOGIN_PERSON_ID, the organization of their
    ''' access rights and their employee ID there. A SQL sysadmin works for the general
    ''' organization (0). A login with no person keeps 0 for all three.
    ''' </summary>
    Private Sub sbrReadLoginPerson(ByVal sUserName As String, ByVal sPassword As String)
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = sUserName
            .Password = sPassword

            mdiBusinessSuite.LOGIN_PERSON_ID = .取用戶人物證(sUserName)
            mdiBusinessSuite.ORGANIZATION_ID = 0
            mdiBusinessSuite.EMPLOYEE_ID = 0
            rsFullName = sUserName

            If mdiBusinessSuite.LOGIN_PERSON_ID > 0 Then
                .讀人物(mdiBusinessSuite.LOGIN_PERSON_ID)
                If .pbDataRead Then rsFullName = .psFullName

                If Not rbSQLSysAdmin Then
                    .讀用戶權限(mdiBusinessSuite.LOGIN_PERSON_ID)
                    If .pbDataRead Then mdiBusinessSuite.ORGANIZATION_ID = .piOrganizationID
                End If

                mdiBusinessSuite.EMPLOYEE_ID = .取人物員工證(mdiBusinessSuite.ORGANIZATION_ID, mdiBusinessSuite.LOGIN_PERSON_ID)
            End If
        End With
    End Sub

    ''' <summary>True when the server counts the login in its sysadmin role.</summary>
    Private Function fcnIsSQLSysAdmin(ByVal sUserName As String, ByVal sPassword As String) As Boolean
        Dim cnConnection As New SqlConnection("Server=" & mdiBusinessSuite.SERVER_NAME & "; DataBase = Master; User ID=" & NebulaClassLibrary.NebulaClass.取連線字串值(sUserName) & "; Password=" & NebulaClassLibrary.NebulaClass.取連線字串值(sPassword) & "; Connect Timeout=5; ")
        Dim cmCommand As New SqlCommand("SELECT IS_SRVROLEMEMBER('sysadmin')", cnConnection)
        Try
            cnConnection.Open()
            Return CInt(cmCommand.ExecuteScalar()) = 1
        Catch ex As Exception
            Return False
        Finally
            cnConnection.Close()
        End Try
    End Function
#End Region
End Class
