' Lets the current user change their login password, enabling OK only when a new password is typed
' twice. On load, shared settings from mdiBusinessSuite are copied into the helper objects,
' tooltips are optionally attached, and the OK state is set; each text change rechecks it. OK
' passes the sa credentials, current user and both passwords to clsNebula, and sets rbChanged only
' if no exception is raised. Closing removes the form's name from the shared open-forms list.
Option Strict Off
Option Explicit On 
Partial Public Class frmChangePassword
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass

	Private ctlForm As System.Windows.Forms.Control
	Private ctlContainer As System.Windows.Forms.Control
	Friend rbChanged As Boolean
	Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub

	''' <summary>
	''' Must run before the tooltip scan, which looks up and translates help text through clsEagle
	''' and clsMDI.
	''' </summary>
	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET
		End With
		
		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
            .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
		End With
		
	End Sub
	Private Sub sbrControlSetting()
		For	Each ctlForm In Me.Controls
			Call sbrScanControl(ctlForm)
		Next ctlForm
	End Sub
	Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
		With ctlAllControl
			Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
			' Descends only into controls whose exact type is listed in ContainerType; children of
			' any other control get no tooltip.
			If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
				For Each ctlContainer In .Controls
					Call sbrScanControl(ctlContainer)
				Next ctlContainer
			End If
		End With
	End Sub
	Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call sbrApplyOption()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then
			Call sbrControlSetting()
		End If
		Call sbrDataGuard()
	End Sub
	Private Sub frmChangePassword_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
	End Sub
#Region "Business Logic"
	Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfirmPassword.TextChanged, txtNewPassword.TextChanged
		Call sbrDataGuard()
	End Sub
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		
		Try
            clsNebula.改場合登入密碼(mdiBusinessSuite.SERVER_NAME, "sa", mdiBusinessSuite.SA_PASSWORD, mdiBusinessSuite.USER_ID, mdiBusinessSuite.PASSWORD, Me.txtNewPassword.Text)
            MsgBox(clsNebula.psMessage, MsgBoxStyle.OKOnly, clsEagle.譯句子("Change Password"))
            ' Reached only when the password call returned without throwing; rbChanged is Friend
            ' so code in the same assembly can read the outcome.
            rbChanged = True
            Me.Close()
        Catch ex As Exception
            ' On failure the form stays open so the user can retry.
            MsgBox(ex.Message & vbCrLf & clsNebula.psMessage, MsgBoxStyle.OKOnly, clsEagle.譯句子("Change Password"))
        End Try
	End Sub
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		rbChanged = False
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()
        ' Both trimmed entries need at least three characters and must match, so "abc"/"abc"
        ' enables OK while "ab"/"ab" does not.
        If Trim(Me.txtNewPassword.Text).Length >= 3 And Trim(Me.txtConfirmPassword.Text).Length >= 3 And Me.txtNewPassword.Text = Trim(Me.txtConfirmPassword.Text) Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub
#End Region
End Class
