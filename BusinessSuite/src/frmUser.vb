' Lets an administrator pick a person from a filtered grid and give them, change or withdraw a
' database login and per-module access levels. Load sets the shared server settings on the helper
' classes, combo boxes and grid and loads the grid. It then copies the current row into the user
' name box and the access combos through sbrToText_UserGrid and sbrConvertAccessLevel, and
' sbrDataGuard decides which buttons are enabled. Each filter change reloads the grid and repeats
' that same refresh chain. The handlers share the flags bNotInitialize, bToTextSub and
' bDataChanged, so values the code writes itself do not count as user edits.
Imports System.ComponentModel
Imports Business_Suite.mdiBusinessSuite

Public Class frmUser
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Person shown in the current grid row. It is set by sbrToText_UserGrid and used as the key
    ''' for reading, saving and removing rights.
    ''' </summary>
    Private iPersonID As Integer
    Private sLicenseName As String
    ''' <summary>
    ''' sGroup holds the Name of the last checked group radio button and drives the filters in both
    ''' batReload routines and the Update gate. sLastLoginUserName is the user name shown for the
    ''' current row, so btnUpdate_Click_1 can tell whether it was edited.
    ''' </summary>
    Private sGroup, sLastLoginUserName As String
    Private sTEMP As String
    Private sSA As String = "sa"
    ''' <summary>
    ''' bNotInitialize stays False until Load has finished, so change events raised while the
    ''' controls are filled are ignored. bCellChange lets MouseUp skip a refresh that
    ''' CurrentCellChanged has already done. bDataChanged marks unsaved edits and is checked on
    ''' Closing.
    ''' </summary>
    Private bNotInitialize, bCellChange, bDataChanged, bPaidLicense, bGlobalUser, bOnline As Boolean
    ''' <summary>
    ''' bToTextSub is True only while sbrToText_UserGrid runs, and it makes sbrDataGuard do nothing
    ''' during that time.
    ''' </summary>
    Private bRadioBoxCheckStatus, bToTextSub As Boolean
    ''' <summary>
    ''' Set once btnUpdate_Click_1 has dropped the old login after a user name change. The new user
    ''' then gets the temporary-password message and, if the save fails, the cleanup.
    ''' </summary>
    Private bSQLLoginUserDeleted As Boolean
    Private ctlControl As Control
    Private ualComboBox As EagleControlLibrary.FieldComboBox
    Private chkCheckBox As CheckBox
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control
    Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only when DESIGN is True, shows the current person, department and title IDs in the form
    ''' caption.
    ''' </summary>
    Private Sub sbrVariable()
        If DESIGN = True Then Text = "PerID:" & iPersonID & _
            "  DptID:" & fcbDepartmentName.SelectedValue & "  TitleID:" & fcbTitleName.SelectedValue
    End Sub

    ''' <summary>
    ''' Must run before anything loads data, because every helper and control receives its server,
    ''' database and sa credentials here.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '在這:(取員工人物證(EMPLOYEE_ID)是人物的ID)----得到用戶的人物證取來用

        With clsEagle
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .Translate = TRANSLATE_DATASET
            bGlobalUser = .取用戶全球權限(.取員工人物證(EMPLOYEE_ID))

            ' A Hashtable returns Nothing for a missing key, and CByte/CBool turn that into
            ' 0/False, so a missing key reads as an unlicensed module. Example: PurchasingLic = 1
            ' and every other key 0 or False gives bPaidLicense False. The global checkboxes are
            ' then hidden, and only ualPurchasing stays enabled.
            If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) > 1 Or _
                CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) > 1 Or _
                CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) > 1 Or _
                CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) > 1 Or _
                CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) > 1 Or _
                CByte(CONFIG_HASHTABLE.Item("ContactLic")) > 1 Or _
                CBool(CONFIG_HASHTABLE.Item("Demo")) = True Or _
                CBool(CONFIG_HASHTABLE.Item("Design Mode")) = True Then
                bPaidLicense = True
                If bGlobalUser = True Then
                    chkIsGlobal.Visible = True
                    chkAllOrganization.Visible = True
                Else
                    chkIsGlobal.Visible = False
                    chkAllOrganization.Visible = False
                End If
            Else
                bPaidLicense = False
                chkAllOrganization.Visible = False
                chkIsGlobal.Visible = False
            End If

            ' A module whose licence value is 0 gets its access combo disabled, whatever the paid
            ' state is.
            If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) = 0 Then ualPurchasing.Enabled = False
            If CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) = 0 Then ualInvoicing.Enabled = False
            If CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) = 0 Then ualWarehousing.Enabled = False
            If CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) = 0 Then ualProductSale.Enabled = False
            If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) = 0 Then ualFinanceTool.Enabled = False
            If CByte(CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then ualContact.Enabled = False

        End With

        With clsNebula
            .ServerName = SERVER_NAME : .Database = "Master" : .UserID = sSA : .Password = SA_PASSWORD
        End With

        With clsMDI
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        With fcbCompany
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.CompanyNameBranch
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .FindByDisconMasters = .eBoolean.False
            .FindByCompanyGroup = .eCompanyGroup.All
            .DisplayField = .eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCompanyIDZero = True
        End With

        With fcbDepartmentName
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.DepartmentName
            .LoadDataSet()
        End With

        With fcbTitleName
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.TitleName
            .LoadDataSet()
        End With

        With fcbAccessOrganization
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.OrganizationNameBranch
            .FindByDiscon = .eBoolean.False
            ' A global user loads with -2 here. Everyone else is limited to their own
            ' ORGANIZATION_ID.
            If bGlobalUser = True Then
                .FindByORGANIZATION_ID = -2
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If '如果是全球用戶, 顯示所有組織, 否則顯示用戶所屬組織及其附屬公司
            .DisplayField = .eField.OrganizationNameBranch
            .LoadDataSet()
            .SelectedValue = ORGANIZATION_ID
            If bPaidLicense = True Then .Enabled = True Else .Enabled = False
        End With

        With ualPurchasing
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        With ualInvoicing
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        With ualWarehousing
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        With ualProductSale
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        With ualFinanceTool
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        With ualContact
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .DisplayField = .eField.UserLevel
            .FindByLicenseFor = .eLicenseFor.Purchasing
            .DisplayField = .eField.UserLevel
            .LoadDataSet()
        End With

        ' Only the filters are set here. The grid is first filled by LoadUser in the Load handler.
        With grdUser
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = sSA : .Password = SA_PASSWORD
            .ShowColumn = .eGridStyle.User_Auto
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .FindByMasterCompanyID = 0
            .FindByDisconPerson = .eBoolean.No

            .濾CompanyGroup = .eCompanyGroup.All
            .ShowColumn = .eGridStyle.User_Auto
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Walks the top-level controls. sbrScanControl goes down into nested containers.
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text comes from clsMDI.載幫助 keyed on this form's Name and the control's
            ' Name, passed through 譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
            ' Recursion happens only for controls whose exact type is listed in
            ' clsMDI.ContainerType. Children of any other control get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    Private Sub frmUserLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: configure, translate, load the grid, copy the first row into the
        ' editors, then set bNotInitialize. Events raised before that point are not treated as
        ' user edits.
        sbrApplyConfig()
        If SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        With grdUser
            .LoadUser()
        End With

        sbrToText_UserGrid()
        If CBool(CONFIG_HASHTABLE.Item("Demo")) = True Then
            MsgBox(clsEagle.譯句子("Demo database, some function disabled."))
        End If

        sbrConvertAccessLevel()
        ' From here on, change events mark bDataChanged and refresh the button states.
        bNotInitialize = True

        bDataChanged = False
        sbrDataGuard()

        sbrVariable()

        ' Runs after bNotInitialize is True. If this changes the check state,
        ' radGroup_CheckedChanged reloads the access combos, companies and grid for the
        ' organization group.
        radOrganizationNameBranch.Checked = True

        grdUser.Focus()
    End Sub

    Private Sub frmUserLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' With unsaved edits, answering No cancels the close. In every other path the form's Name
        ' is taken out of FORM_OPEN_ARRAYLIST.
        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                FORM_OPEN_ARRAYLIST.Remove(Name)
            End If
        Else
            FORM_OPEN_ARRAYLIST.Remove(Name)
        End If
    End Sub

    ''' <summary>
    ''' Skipped while the grid reports it is loading data. bCellChange tells the following MouseUp
    ''' that the refresh is already done.
    ''' </summary>
    Private Sub grdUser_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUser.CurrentCellChanged
        If grdUser.NotLoadDataSet = True Then
            bCellChange = True
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdUser_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdUser.MouseUp
        ' A click that stays on the same cell raises no CurrentCellChanged, so this refresh covers
        ' it. A click that moved the cell is not refreshed twice.
        If bCellChange = False Then
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdUser_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUser.SizeChanged
        With grdUser
            ' After initialization, resizing rebuilds the column layout.
            If bNotInitialize = True Then .ShowColumn = .eGridStyle.User_Auto
        End With
    End Sub

    Private Sub grdUser_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUser.Leave
        ' Clears the flag so the next click after focus returns is not wrongly skipped.
        bCellChange = False
    End Sub

    Private Sub fcbCompany_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged
        ' Only reacts to a selection made by the user, not one set by code such as
        ' batReload_fcbCompany.
        If fcbCompany.NotSystemChange = True Then
            batReload_grdPerson()
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbDepartmentName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDepartmentName.SelectedIndexChanged
        ' Needs a numeric SelectedValue because batReload_grdPerson converts it with CShort.
        If IsNumeric(fcbDepartmentName.SelectedValue) And fcbDepartmentName.NotLoadDataSet = True Then
            batReload_grdPerson()
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbTitleName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbTitleName.SelectedIndexChanged
        If IsNumeric(fcbTitleName.SelectedValue) And fcbTitleName.NotLoadDataSet = True Then
            batReload_grdPerson()
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked, so
    ''' bRadioBoxCheckStatus lets only the newly checked button go on. chkAllOrganization is not a
    ''' RadioButton. Its event keeps the previous radio status and skips the combo reload, but it
    ''' still reloads companies and the grid.
    ''' </summary>
    Private Sub radGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOrganizationNameBranch.CheckedChanged, _
            radSupplierNameBranch.CheckedChanged, radCustomerNameBranch.CheckedChanged, _
            radBankNameBranch.CheckedChanged, radUnspecified.CheckedChanged, chkAllOrganization.CheckedChanged
        If bNotInitialize = True Then
            If sender.GetType Is GetType(System.Windows.Forms.RadioButton) Then bRadioBoxCheckStatus = DirectCast(sender, RadioButton).Checked
            If bNotInitialize = True And bRadioBoxCheckStatus = True Then
                If sender.GetType Is GetType(System.Windows.Forms.RadioButton) Then
                    sGroup = DirectCast(sender, RadioButton).Name
                    Select Case sGroup
                        ' The organization group loads the access combos with the Organization
                        ' licence filter. Every other group uses None.
                        Case "radOrganizationNameBranch"
                            With ualPurchasing
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualInvoicing
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualWarehousing
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualProductSale
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualFinanceTool
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualContact
                                .FindByLicenseFor = .eLicenseFor.Organization
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                        Case Else
                            With ualPurchasing
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualInvoicing
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualWarehousing
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualProductSale
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualFinanceTool
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                            With ualContact
                                .FindByLicenseFor = .eLicenseFor.None
                                .DisplayField = .eField.UserLevel
                                .LoadDataSet()
                            End With
                    End Select
                End If
                ' Companies are reloaded first because batReload_grdPerson reads
                ' fcbCompany.SelectedValue, which batReload_fcbCompany resets to 0.
                batReload_fcbCompany()
                batReload_grdPerson()
                sbrToText_UserGrid()
                sbrConvertAccessLevel()
                sbrDataGuard()
                sbrVariable()
            End If
        End If
    End Sub

    Private Sub chkSearchResignedUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSearchResignedUser.CheckedChanged
        With grdUser
            ' Checked loads only resigned people (Yes). Unchecked uses None rather than No, unlike
            ' the No set in sbrApplyConfig.
            If chkSearchResignedUser.Checked = True Then
                .FindByDisconPerson = .eBoolean.Yes
            Else
                .FindByDisconPerson = .eBoolean.None
            End If
            .LoadUser()
            sbrToText_UserGrid()
            sbrConvertAccessLevel()
        End With
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub txtUserName_TextChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLoginUserName.TextChanged
        ' Typing marks the record dirty and re-runs the Update gate, so the user name length and
        ' the 查用戶名已使用 check are applied on every keystroke.
        If bNotInitialize = True Then bDataChanged = True
        sbrDataGuard()
    End Sub

    Private Sub chkIsGlobal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsGlobal.CheckedChanged
        ' Also fires when sbrConvertAccessLevel sets the checkbox. That caller clears bDataChanged
        ' again afterwards.
        If bNotInitialize = True Then
            With fcbAccessOrganization
                .DisplayField = .eField.OrganizationNameBranch
                If chkIsGlobal.Checked = True Then
                    ' Global rights list organizations with person filter 0. Otherwise only those
                    ' tied to the current person are listed. The selection then moves back to
                    ' ORGANIZATION_ID.
                    .FindByMasterPersonID = 0
                Else
                    .FindByMasterPersonID = iPersonID
                End If
                .DisplayField = .eField.OrganizationNameBranch
                .LoadDataSet()
                .SelectedValue = ORGANIZATION_ID
            End With
            bDataChanged = True
        End If
        sbrDataGuard()
    End Sub

    Private Sub Particular_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccessOrganization.SelectedIndexChanged, _
            ualPurchasing.SelectedIndexChanged, ualInvoicing.SelectedIndexChanged, _
            ualWarehousing.SelectedIndexChanged, ualProductSale.SelectedIndexChanged, _
            ualFinanceTool.SelectedIndexChanged, ualContact.SelectedIndexChanged
        ' Any change to the organization or a module level counts as an edit, but only after Load
        ' has finished.
        If bNotInitialize = True Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Opens the tutorial address built from DOMAIN, PRODUCT_ID and PRODUCT_VERSION. If no
            ' browser starts, the same address is shown so it can be copied.
            System.Diagnostics.Process.Start(DOMAIN & _
                   "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=67")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & DOMAIN & _
                   "/?ProductID=" & PRODUCT_ID & "&Version=" & PRODUCT_VERSION & "&TopicID=67' with other browser")
        End Try
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me : .ShowDialog()
            ' An empty rsNewText means the dialog was closed without a new label, so nothing is
            ' re-translated.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Re-assigned so that later 譯句子 calls use the dataset as it now stands after the
                ' label change.
                clsEagle.Translate = TRANSLATE_DATASET
                ' A reverse change also rebuilds the grid columns and translates the whole form
                ' again, not just the affected control.
                If .rbReverse = True Then
                    grdUser.ShowColumn = grdUser.eGridStyle.User_Auto
                    clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
                End If
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' The status panels repeat the conditions sbrDataGuard checks: global admin, online
            ' state, name taken and group. The dialog thus explains why Update or Remove may be
            ' disabled.
            clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                clsEagle.讀員工(EMPLOYEE_ID) : .Text = clsEagle.psFullName & " (" & clsEagle.psEmployeeNo & ")"
            End With
            With .pnlStatus1
                If bGlobalUser = True Then .Text = clsEagle.譯句子("Global Admin") Else .Text = clsEagle.譯句子("Local Admin")
                .ToolTipText = clsEagle.譯句子("Local Administrator can't assign Global Privillege.")
            End With

            With .pnlStatus2
                If bOnline = True Then .Text = clsEagle.譯句子("User online") Else .Text = clsEagle.譯句子("User offline")
                .ToolTipText = clsEagle.譯句子("Can't Update or Delete Access Level while User online.")
            End With

            With .pnlStatus3
                If clsEagle.查用戶名已使用(iPersonID, txtLoginUserName.Text.Trim) = True Then
                    .Text = clsEagle.譯句子("User Name was taken")
                Else
                    .Text = clsEagle.譯句子("User Name not taken")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Update while User Name was taken by other.")
            End With

            With .pnlStatus4
                If sGroup = "radUnspecified" Then
                    .Text = clsEagle.譯句子("No relation")
                Else
                    .Text = clsEagle.譯句子("With relation")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Update for Person without any relation with the Organization.")
            End With
            .ShowDialog()
            ' The dialog is modal, so Dispose runs only after it closes.
            .Dispose()
        End With
    End Sub

    Private Sub batReload_fcbCompany()
        With fcbCompany
            .DisplayField = .eField.CompanyNameBranch
            .DisplayMember = "CompanyNameBranch" : .ValueMember = "CompanyID"
            ' All organizations or the Unspecified group widen the company list with -2. Otherwise
            ' it is limited to ORGANIZATION_ID.
            If chkAllOrganization.Checked = True Or sGroup = "radUnspecified" Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            End If
            Select Case sGroup
                Case "radOrganizationNameBranch"
                    .FindByCompanyGroup = .eCompanyGroup.OrganizationNameBranch
                Case "radBankNameBranch"
                    .FindByCompanyGroup = .eCompanyGroup.BankNameBranch
                Case "radSupplierNameBranch"
                    .FindByCompanyGroup = .eCompanyGroup.SupplierNameBranch
                Case "radCustomerNameBranch"
                    .FindByCompanyGroup = .eCompanyGroup.CustomerNameBranch
                Case "radUnspecified"
                    .FindByCompanyGroup = .eCompanyGroup.Unspecified
                Case Else
                    .FindByCompanyGroup = .eCompanyGroup.All
            End Select
            .DisplayField = .eField.CompanyNameBranch
            .LoadDataSet()
            ' Resets the selection so that the grid reload that follows is not filtered by a
            ' company from the previous group.
            .SelectedValue = 0
        End With
    End Sub

    Private Sub batReload_grdPerson()
        With grdUser
            .ShowColumn = .eGridStyle.User_Auto
            ' Uses the same organization rule as batReload_fcbCompany. The company, department and
            ' title filters come from the current combo selections.
            If chkAllOrganization.Checked = True Or sGroup = "radUnspecified" Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            End If
            .FindByMasterCompanyID = fcbCompany.SelectedValue
            .FindByDepartmentID = CShort(fcbDepartmentName.SelectedValue)
            .FindByTitleID = CShort(fcbTitleName.SelectedValue)
            Select Case sGroup
                Case "radOrganizationNameBranch"
                    .濾CompanyGroup = .eCompanyGroup.Organization
                Case "radBankNameBranch"
                    .濾CompanyGroup = .eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    .濾CompanyGroup = .eCompanyGroup.Supplier
                Case "radCustomerNameBranch"
                    .濾CompanyGroup = .eCompanyGroup.Customer
                Case "radUnspecified"
                    .濾CompanyGroup = .eCompanyGroup.Unspecified
                Case Else
                    .濾CompanyGroup = .eCompanyGroup.All
            End Select
            .ShowColumn = .eGridStyle.User_Auto
            .LoadUser()
        End With
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnUpdate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim bTemp As Byte
        ' Generated at the start of every click. It is shown to the user only when a login is new
        ' or has been renamed.
        Dim sTempPassword As String = fxTemporaryPassword()

        bSQLLoginUserDeleted = False
        Try
            ' Counts as a rename only when the trimmed box differs from the loaded name and the
            ' person already has a user name. The old database user is dropped first, and the
            ' Nebula user and login only if that succeeds.
            If sLastLoginUserName <> txtLoginUserName.Text.Trim And grdUser.psUserName <> "" Then
                mbrOkCancel = MsgBox(clsEagle.譯句子("Change of User Name will reset password, too!"), _
                    MsgBoxStyle.OkCancel, clsEagle.譯句子("Change User Name"))
                If mbrOkCancel = MsgBoxResult.Ok Then
                    clsEagle.刪資料庫用戶(sLastLoginUserName, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess = True Then
                        clsNebula.刪資料庫用戶(sLastLoginUserName)
                        clsNebula.刪場合登入(sLastLoginUserName)
                        bSQLLoginUserDeleted = True
                    End If
                Else
                    ' Cancel leaves without changing anything.
                    Exit Sub
                End If
            End If

            ' bTemp is the highest level chosen across the module combos. Example: levels 2, 0, 4,
            ' 0, 1, 0 give 4, which takes the >= 3 branch: a login with False for the fourth
            ' argument and a database user with True, True, False.
            bTemp = fxTotalAccessID()
            txtLoginUserName.Text = txtLoginUserName.Text.Trim
            ' Level 5 alone passes True as the fourth argument to 增場合登入_維行政權. Levels 3 to 4 and 1
            ' to 2 differ only in the second flag given to 增資料庫用戶_維使用權, and level 0 passes False
            ' for both.
            If bTemp = 5 Then
                clsNebula.增場合登入_維行政權(txtLoginUserName.Text, sTempPassword, "tempdb", True)
                If clsNebula.pbSuccess = True Then
                    clsEagle.增資料庫用戶_維使用權(txtLoginUserName.Text, txtLoginUserName.Text, True, True, False, EagleClass.ePOP.SYSTEM)
                End If
            ElseIf bTemp >= 3 Then
                clsNebula.增場合登入_維行政權(txtLoginUserName.Text, sTempPassword, "tempdb", False)
                If clsNebula.pbSuccess = True Then
                    clsEagle.增資料庫用戶_維使用權(txtLoginUserName.Text, txtLoginUserName.Text, True, True, False, EagleClass.ePOP.SYSTEM)
                End If
            ElseIf bTemp >= 1 Then
                clsNebula.增場合登入_維行政權(txtLoginUserName.Text, sTempPassword, "tempdb", False)
                If clsNebula.pbSuccess = True Then
                    clsEagle.增資料庫用戶_維使用權(txtLoginUserName.Text, txtLoginUserName.Text, True, False, False, EagleClass.ePOP.SYSTEM)
                End If
            Else
                clsNebula.增場合登入_維行政權(txtLoginUserName.Text, sTempPassword, "tempdb", False)
                If clsNebula.pbSuccess = True Then
                    clsEagle.增資料庫用戶_維使用權(txtLoginUserName.Text, txtLoginUserName.Text, False, False, False, EagleClass.ePOP.SYSTEM)
                End If
            End If

            If clsNebula.pbSuccess = True And clsEagle.pbSuccess = True Then
                ' The person's user name is stored only after the login and database user exist,
                ' and the rights only after the rename succeeds.
                clsEagle.改人物用戶名(iPersonID, txtLoginUserName.Text, EagleClass.ePOP.ALL)

                If clsEagle.pbSuccess = True Then
                    clsEagle.維用戶權限(iPersonID, fcbAccessOrganization.SelectedValue, _
                            ualPurchasing.SelectedValue, ualInvoicing.SelectedValue, _
                            ualWarehousing.SelectedValue, ualProductSale.SelectedValue, _
                            ualFinanceTool.SelectedValue, ualContact.SelectedValue, chkIsGlobal.Checked, EagleClass.ePOP.ALL)

                    With clsEagle
                        ' A new user or a renamed one needs the temporary password. An existing
                        ' unchanged user only gets a confirmation.
                        If grdUser.psUserName = "" Or bSQLLoginUserDeleted = True Then
                            MsgBox("User '" & txtLoginUserName.Text & .譯句子("' successfully updated!" & vbCrLf & _
                                "Temporary password is '") & sTempPassword & .譯句子("', for security purpose, please change it as soon as possible."), MsgBoxStyle.OkOnly, .譯句子("Update User"))
                        Else
                            MsgBox("Access Level for User '" & txtLoginUserName.Text & .譯句子("' successfully updated!"), MsgBoxStyle.OkOnly, .譯句子("Update User"))
                        End If
                    End With

                    With grdUser
                        .LoadUser()
                        ' Reloading resets the grid, so the row index is passed through 修超出為正整數
                        ' with RowCount - 1 before being restored.
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End With
                    sbrToText_UserGrid()
                    sbrConvertAccessLevel()

                    bDataChanged = False

                    sbrDataGuard()
                    sbrVariable()
                Else
                    ' If the rename fails, a login created for a new or renamed user is dropped
                    ' again so that no orphaned login remains.
                    If grdUser.psUserName = "" Or bSQLLoginUserDeleted = True Then
                        clsEagle.刪資料庫用戶(txtLoginUserName.Text, EagleClass.ePOP.ALL)
                        clsNebula.刪資料庫用戶(txtLoginUserName.Text)
                        clsNebula.刪場合登入(txtLoginUserName.Text)
                    End If
                    MsgBox(clsEagle.譯句子("User fail to Update."))
                End If
            Else
                MsgBox("User fail to Update." & vbCrLf & clsNebula.psMessage)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & clsNebula.psMessage)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With grdUser
            ' Removal asks once, then runs database user, server login, rights and user name
            ' clearing in that order. Each step runs only if the previous one reported pbSuccess.
            mbrOkCancel = MsgBox(clsEagle.譯句子("Access right for User Name '") & sLastLoginUserName & _
                    clsEagle.譯句子("' will be Removed permanently!"), MsgBoxStyle.OkCancel, _
                    clsEagle.譯句子("Delete User's Access Right"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                clsEagle.刪資料庫用戶(sLastLoginUserName, EagleClass.ePOP.ALL)

                If clsEagle.pbSuccess = True Then
                    clsNebula.刪場合登入(sLastLoginUserName)

                    If clsNebula.pbSuccess = True Then
                        clsEagle.除用戶權限(iPersonID, EagleClass.ePOP.ALL)

                        If clsEagle.pbSuccess = True Then

                            ' Clearing the user name makes the grid show the full name as the
                            ' suggested login for this person again.
                            clsEagle.改人物用戶名(iPersonID, "", EagleClass.ePOP.ALL)
                            .LoadUser()
                            .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)

                            sbrToText_UserGrid()
                            sbrConvertAccessLevel()

                            bDataChanged = False

                            sbrDataGuard()
                            sbrVariable()

                        End If
                    Else
                        MsgBox("Error while dropping Login account. Operation terminated." & vbCrLf & clsNebula.psMessage)
                    End If
                Else
                    MsgBox("Error while revoking database user. Operation terminated.")
                End If
            End If
        End With
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        Dim frmUserList As New frmUserList
        With frmUserList
            .Icon = Icon
            .Text = clsEagle.譯句子("User List")
            ' Passes the global flag so the list can be scoped the same way as this form.
            .rbGlobalUser = bGlobalUser
            .ShowDialog()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrToText_UserGrid()
        ' Guards sbrDataGuard while the text box and combos are filled, because setting
        ' txtLoginUserName raises TextChanged.
        bToTextSub = True
        With grdUser
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Full Name: ") & .psFullName
            ' iPersonID must be set before the organization combo reloads, because its person
            ' filter uses this ID.
            iPersonID = .piPersonID
            With fcbAccessOrganization
                .DisplayField = .eField.OrganizationNameBranch
                If chkIsGlobal.Checked = True Then
                    .FindByMasterPersonID = 0
                Else
                    .FindByMasterPersonID = iPersonID
                End If
                .DisplayField = .eField.OrganizationNameBranch
                .LoadDataSet()
            End With

            ' A person with no login yet gets their full name as the suggested user name.
            ' sLastLoginUserName then holds that name, so Update does not treat it as a rename.
            If .psUserName = "" Then
                sLastLoginUserName = .psFullName
                txtLoginUserName.Text = sLastLoginUserName
            Else
                sLastLoginUserName = .psUserName
                txtLoginUserName.Text = sLastLoginUserName
            End If
            pnlFullName.Text = .psFullName
            pnlIdentityNo.Text = .psIdentityNo
            bOnline = .pbOnline
        End With
        ' Clears the dirty mark that the TextChanged above set, since this is loaded data rather
        ' than an edit.
        bDataChanged = False
        bToTextSub = False
    End Sub

    Private Sub sbrConvertAccessLevel()
        With clsEagle
            ' Reads the rights for iPersonID, so it must run after sbrToText_UserGrid has moved to
            ' the new row.
            .讀用戶權限(iPersonID)

            sTEMP = .piOrganizationID
            ualPurchasing.SelectedValue = .palPurchasing
            ualInvoicing.SelectedValue = .palInvoicing
            ualWarehousing.SelectedValue = .palWarehousing
            ualProductSale.SelectedValue = .palProductSale
            ualFinanceTool.SelectedValue = .palFinanceTool
            ualContact.SelectedValue = .palContact

            ' Setting chkIsGlobal raises its handler, which reloads fcbAccessOrganization. The
            ' stored organization is selected only after that, and only when piOrganizationID is 0
            ' or more.
            If bPaidLicense = True Then chkIsGlobal.Checked = .pbIsGlobal Else chkIsGlobal.Checked = False
            If .piOrganizationID >= 0 Then fcbAccessOrganization.SelectedValue = .piOrganizationID
        End With
        ' Selecting values above raises Particular_Changed, which marks the record dirty. This
        ' line clears that mark.
        bDataChanged = False
    End Sub

    ''' <summary>
    ''' Builds a 16-character password from cryptographic random bytes. Each byte picks a character
    ''' by byte Mod 57, the length of sChars. For example, byte 200 gives 200 Mod 57 = 29, which is
    ''' 'f'.
    ''' </summary>
    Private Function fxTemporaryPassword() As String
        Const sChars As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz23456789"
        Dim bytRandom(15) As Byte
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider
        rng.GetBytes(bytRandom)
        Dim sbPassword As New System.Text.StringBuilder
        For Each bytValue As Byte In bytRandom
            sbPassword.Append(sChars.Chars(bytValue Mod sChars.Length))
        Next
        Return sbPassword.ToString()
    End Function

    ''' <summary>
    ''' Returns the highest, not the sum, of the SelectedValue of every FieldComboBox in
    ''' gbxAccessLevel whose name starts with "ual". AndAlso checks the type before Substring is
    ''' called on the name.
    ''' </summary>
    Private Function fxTotalAccessID() As Byte
        fxTotalAccessID = 0
        For Each ctlControl In gbxAccessLevel.Controls
            If ctlControl.GetType Is GetType(EagleControlLibrary.FieldComboBox) AndAlso ctlControl.Name.Substring(0, 3) = "ual" Then
                ualComboBox = CType(ctlControl, EagleControlLibrary.FieldComboBox)
                fxTotalAccessID = Math.Max(fxTotalAccessID, CByte(ualComboBox.SelectedValue))
            End If
        Next
    End Function

    Private Sub sbrDataGuard()
        ' Does nothing before Load finishes or while sbrToText_UserGrid is filling the fields. The
        ' buttons keep their last state until the next call.
        If bToTextSub = False And bNotInitialize = True Then
            ' Both buttons need a real person, at least one visible row and the user offline. A
            ' demo database disables both.
            If iPersonID > 0 And grdUser.VisibleRowCount > 0 And bOnline = False Then
                If CBool(CONFIG_HASHTABLE.Item("Demo")) = True Then
                    btnUpdate.Enabled = False
                    btnRemove.Enabled = False
                Else
                    ' Update also needs a trimmed name of at least 3 characters that 查用戶名已使用
                    ' reports as free, plus at least one module level above 0. For example, "ab"
                    ' keeps Update off. The Unspecified group always keeps Update off.
                    If txtLoginUserName.Text.Trim.Length >= 3 And _
                            clsEagle.查用戶名已使用(iPersonID, txtLoginUserName.Text.Trim) = False And _
                            fxTotalAccessID() > 0 Then
                        If sGroup = "radUnspecified" Then btnUpdate.Enabled = False Else btnUpdate.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                    End If
                    ' Remove stays enabled even when the name or level checks block Update.
                    btnRemove.Enabled = True
                End If
            Else
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
            End If
        End If
    End Sub
End Class
