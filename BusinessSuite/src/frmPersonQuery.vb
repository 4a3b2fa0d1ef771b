''' <summary>
''' Shows a searchable grid of persons that can be narrowed by organization scope, discontinued
''' status, company group, country and name text, in one of three column layouts. On load it copies
''' the connection settings into its helper classes and controls, sets tooltips, translates the
''' form, loads the grid and applies the view filters. It then marks itself initialized with
''' bNotInitialize. Every control event follows the same path: a full reload through
''' batLoad_grdPersonByDiscon_Organization or batShowColumn_Translate, then
''' batView_grdPersonByCountryName, then sbrToText_PersonGrid. The flags bNotInitialize and bReset
''' stop events raised while the form is setting its own controls from starting extra reloads.
''' </summary>
Public Class frmPersonQuery

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows Form 設計工具所必須的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後添加任何初始設定。

    End Sub

#End Region
#Region " Speed Class Loading "

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Name of the checked layout radio button ("radParticular", "radLocation" or "radContact"). It
    ''' picks the grid's ShowColumn style in grdPerson_SizeChanged and batShowColumn_Translate.
    ''' </summary>
    Private sRadioButton As String
    ''' <summary>
    ''' Name of the checked company-group radio button. It is mapped to a grid company-group filter
    ''' and to a group-email company group, and any name not matched there falls to Unspecified.
    ''' </summary>
    Private sGroup As String
    ''' <summary>
    ''' Stays False until the Load handler has finished its first load. The grid, size and radio
    ''' handlers check it so events raised during setup do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only while btnReset_Click is clearing the filter controls, so the change handlers those
    ''' assignments raise skip their own reloads.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Checked value of the last radio button seen by radPersonForm_CheckedChanged.
    ''' </summary>
    Private bRadioBoxCheckStatus As Boolean
    ''' <summary>
    ''' Iteration variables for sbrControlSetting and sbrScanControl, held as fields rather than
    ''' locals.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

#End Region

    Dim MDI As New mdiBusinessSuite()


#Region " Very Important - Designate Variable for Linking According to Main Form and Master Form "


    ''' <summary>
    ''' Only in design mode, puts the selected country ID in the title bar. CShort needs
    ''' SelectedValue to be numeric, and callers such as fcbCountryName_SelectedIndexChanged check
    ''' this first.
    ''' </summary>
    Private Sub sbrVariable()

        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "CountryID: " & CShort(fcbCountryWithPerson.SelectedValue)
        End If

    End Sub

#End Region
#Region " Fixed for Once Change - Loading DataSet into All Control Array "

    ''' <summary>
    ''' Must run before any load, because the combo box and the grid query with the connection
    ''' settings copied here. It also decides whether chkAllOrganization and lnkGroupEmail are
    ''' visible.
    ''' </summary>
    Private Sub sbrApplyConfig()


        '設定所有Eagle Class變數
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET


            ' Not binds before Or, so this reads (not Free Version) Or Demo Or Design Mode. Or
            ' does not short-circuit, so all three keys are read, and a missing key gives
            ' CBool(Nothing) = False.
            If Not CBool(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Free Version")) Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Demo")) Or CBool(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Design Mode")) Then
                ' The employee's person is looked up first, and that result is passed to 取用戶全球權限.
                ' Only a True result shows the all-organization checkbox.
                If .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID)) = True Then
                    chkAllOrganization.Visible = True
                Else
                    chkAllOrganization.Visible = False
                End If
            Else
                chkAllOrganization.Visible = False
            End If
            '使用者須有聯絡Object權限 2004/05/25
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("ContactLic")) >= 1 And .取用戶權限_聯絡(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID) >= 3 Then
                lnkGroupEmail.Visible = True
            Else
                lnkGroupEmail.Visible = False
            End If
        End With

        '設定所有MDI Class變數
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With fcbCountryWithPerson
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            '2001/11/5
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.vbNo
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            '2001/11/18
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            ' Fills the country list scoped to the login organization.
            ' batLoad_grdPersonByDiscon_Organization reloads it whenever the organization scope
            ' changes.
            .LoadDataSet()
        End With

        ' Only configures the grid here. Its rows are first loaded by
        ' batLoad_grdPersonByDiscon_Organization in the Load handler.
        With grdPerson
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
            '2001/12/01
            .CaptionText = clsEagle.譯句子("Person: ")
        End With

    End Sub

#End Region
#Region " Warm Up - Frequently Set Form Properties, Some Functions are included "

    ''' <summary>
    ''' Sets a translated help tooltip on every control, reached through sbrScanControl.
    ''' </summary>
    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Recurses only into controls whose type is listed in clsMDI.ContainerType. Children of any
    ''' other control type get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl

            ' The help text is looked up by form name and control name, then passed through 譯句子
            ' before it becomes the tooltip.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If

        End With

    End Sub

#End Region
#Region " Beautiful Start - Loading, Closing, Resizing "

    ''' <summary>
    ''' Order matters here. Configuration comes first so the data controls can connect. sGroup must
    ''' be set before batLoad_grdPersonByDiscon_Organization reads it. bNotInitialize is set last so
    ''' handlers fired during the initial load stay idle.
    ''' </summary>
    Private Sub frmPersonQueryLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '載入設定
        sbrApplyConfig()

        '載入ToolTipText
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        '翻譯表格所有物件
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        '設定格式成Particular/Chinese, 並設定其他變數成UNCIVELIZATION STATE

        sGroup = "radAll"
        ' Matches the grid style set in sbrApplyConfig, so the first SizeChanged after
        ' initialization keeps the Particular layout.
        sRadioButton = "radParticular"


        '佈置人物表單 2001/10/21
        batLoad_grdPersonByDiscon_Organization()
        ' View filters are applied after the load so that the current country and name text narrow
        ' the freshly loaded rows.
        batView_grdPersonByCountryName() '濾出某區域的人物
        sbrToText_PersonGrid()

        '設定各控件能正確運作
        bNotInitialize = True
        sbrVariable()

    End Sub

    ''' <summary>
    ''' Takes the form's name out of the shared open-form list when it closes.
    ''' </summary>
    Private Sub frmPersonQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' 將窗體剔出陣列
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

#End Region
#Region " Beautiful Middle--Shuffle Grid and Write ToControl - CurrentCellChanged, ComboBoxSelectedIndexChanged, Check_ "

    ''' <summary>
    ''' Refreshes the caption and title only for user navigation in an initialized form. It relies
    ''' on the grid's NotLoadDataSet flag to tell this apart from a reload.
    ''' </summary>
    Private Sub grdPerson_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPerson.CurrentCellChanged

        '當有新Data被倒入時, .CurrentCellChanged 會Fire, 但此事件並不是 2001/10/21

        If grdPerson.NotLoadDataSet And bNotInitialize Then
            sbrToText_PersonGrid()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Re-applies the current layout whenever the grid is resized. An sRadioButton value not listed
    ''' leaves ShowColumn unchanged.
    ''' </summary>
    Private Sub grdPerson_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPerson.SizeChanged

        '不能用grdPerson.Show因為那是Grid的Method
        With grdPerson

            If bNotInitialize = True Then
                Select Case sRadioButton
                    Case "radParticular"
                        .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
                    Case "radLocation"
                        .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Location_Auto
                    Case "radContact"
                        .ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Contact_Auto
                End Select
            End If

        End With

    End Sub

    ''' <summary>
    ''' The IsNumeric test guards the CShort conversions in batView_grdPersonByCountryName and
    ''' sbrVariable. A country change only re-filters the rows already loaded; it does not reload
    ''' them.
    ''' </summary>
    Private Sub fcbCountryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCountryWithPerson.SelectedIndexChanged
        '當表單被清空資料後, 必須讓bReset = False 2001/11/01
        If IsNumeric(fcbCountryWithPerson.SelectedValue) And fcbCountryWithPerson.NotLoadDataSet And bReset = False Then
            batView_grdPersonByCountryName()
            sbrToText_PersonGrid()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Both checkboxes change the query scope, so the grid is reloaded and the country and name
    ''' view filters are applied again. This also runs before initialization, as long as no reset is
    ''' in progress.
    ''' </summary>
    Private Sub chkDisconPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDisconPerson.CheckedChanged, chkAllOrganization.CheckedChanged
        '有可能在Reset時作用  2001/11/01
        If bReset = False Then
            batLoad_grdPersonByDiscon_Organization()
            batView_grdPersonByCountryName()
            sbrToText_PersonGrid()
        End If
    End Sub

    ''' <summary>
    ''' Switching buttons raises CheckedChanged twice, once for the button being cleared and once
    ''' for the one being set. Storing Checked lets only the newly checked button update sGroup and
    ''' reload.
    ''' </summary>
    Private Sub radPersonForm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles radCustomerNameBranch.CheckedChanged, _
        radSupplierNameBranch.CheckedChanged, _
        radBankNameBranch.CheckedChanged, _
        radOrganizationNameBranch.CheckedChanged, _
        radUnspecified.CheckedChanged, radAll.CheckedChanged
        '只有當一個變Checked(True)時, 才作用 2001/11/01
        If sender.GetType() Is GetType(RadioButton) Then
            bRadioBoxCheckStatus = CType(sender, RadioButton).Checked
        End If

        If bNotInitialize = True And bRadioBoxCheckStatus = True Then
            If sender.GetType() Is GetType(RadioButton) Then
                sGroup = CType(sender, RadioButton).Name
            End If
            batLoad_grdPersonByDiscon_Organization()
            sbrToText_PersonGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub radPersonView_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles radParticular.CheckedChanged, radLocation.CheckedChanged, radContact.CheckedChanged
        '只有當Change變成Check(True)時, 才做事  2001/11/01
        'Only Tab Through Particular, Location, Contact

        If bNotInitialize AndAlso CType(sender, RadioButton).Checked Then
            ' The sender's Name becomes the layout key read by batShowColumn_Translate and
            ' grdPerson_SizeChanged.
            sRadioButton = CType(sender, RadioButton).Name
            batShowColumn_Translate()
        End If

    End Sub

    ''' <summary>
    ''' Each keystroke re-applies only the view filter on the loaded rows. ResetText in
    ''' btnReset_Click also raises this event, and bReset suppresses it.
    ''' </summary>
    Private Sub txtSearchFullName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchFullName.TextChanged
        '有可能在Reset時, 不作用  2001/11/01
        If bReset = False Then
            batView_grdPersonByCountryName()
            sbrToText_PersonGrid()
        End If
    End Sub

    '發郵寄群組之事件代碼
    Private Sub lnkGroupEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGroupEmail.LinkClicked

        ' Passes the form's current filter state to the group email dialog, shows it modally and
        ' disposes it afterwards. CShort needs a numeric country selection.
        Dim frm As New frmGroupEmail

        With frm

            .Icon = Me.Icon
            .reMaster = frmGroupEmail.eMaster.Person
            .riFieldID = 0
            .riCountryID = CShort(fcbCountryWithPerson.SelectedValue)
            .rsCompanyNameBranch = ""
            .rsFullName = txtSearchFullName.Text.Trim
            .rbDisconBnkSupCusOrg = False
            .rbDisconPerIchEmp = chkShowDisconPerson.Checked
            .rbAllOrganization = chkAllOrganization.Checked

            ' Maps sGroup the same way batLoad_grdPersonByDiscon_Organization does.
            ' "radUnspecified" and any unknown name fall to Unspecified.
            Select Case sGroup
                Case "radAll"
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.All

                Case "radBankNameBranch"
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.Bank

                Case "radSupplierNameBranch"
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.Supplier

                Case "radCustomerNameBranch"
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.Customer

                Case "radOrganizationNameBranch"
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.Organization

                Case Else
                    .reCompanyGroup = frmGroupEmail.eCompanyGroup.Unspecified
            End Select

            .ShowDialog()

        End With

        frm.Dispose()

    End Sub

#End Region
#Region " Beautiful Start - Translate Method and Context Menu "

    ''' <summary>
    ''' When the dialog returns non-empty new text, 翻譯影響的物件 applies it to the affected control.
    ''' clsEagle.Translate is then reassigned from TRANSLATE_DATASET. With rbReverse, the grid is
    ''' rebuilt and the whole form translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel

        With frm
            .rfrmScannedForm = Me

            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    batShowColumn_Translate()
                End If
            End If

        End With

        frm.Dispose()

    End Sub

    ''' <summary>
    ''' 讀幫助 is called with the form name in both arguments. It fills psHelpTipTitle and
    ''' psHelpTipNote, which are read right after it into the help dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp

        With frm
            ' 讀入欲出示之字串.顯示於Help Text Box內
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            Dim ListBoxItemCollection As ListBox.ObjectCollection = .lstStatus.Items

            ' 顯示
            .ShowDialog()
        End With

        frm.Dispose()

    End Sub

#End Region
#Region " Beautiful End - Method, Button_Click "

    ''' <summary>
    ''' Reloads the country list and the grid with the same organization scope (-2 when
    ''' chkAllOrganization is checked, otherwise ORGANIZATION_ID). The grid also gets the
    ''' discontinued and company-group filters before LoadPerson. Callers apply the view filters
    ''' afterwards.
    ''' </summary>
    Private Sub batLoad_grdPersonByDiscon_Organization()
        With fcbCountryWithPerson
            If chkAllOrganization.Checked = True Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        With grdPerson
            If chkShowDisconPerson.Checked = True Then
                .FindByDisconPerson = EagleControlLibrary.PersonGrid.eBoolean.Yes
            Else
                .FindByDisconPerson = EagleControlLibrary.PersonGrid.eBoolean.No
            End If
            If chkAllOrganization.Checked = True Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If

            Select Case sGroup
                Case "radAll"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.All
                Case "radBankNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Supplier
                Case "radCustomerNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Customer
                Case "radOrganizationNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Organization
                Case Else
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Unspecified
            End Select

            .LoadPerson()
        End With

    End Sub

    ''' <summary>
    ''' Narrows the loaded rows to the selected country and the untrimmed name text. It needs a
    ''' numeric SelectedValue for CShort.
    ''' </summary>
    Private Sub batView_grdPersonByCountryName()

        With grdPerson
            .ViewByCountryID = CShort(fcbCountryWithPerson.SelectedValue)
            .ViewByFullName = txtSearchFullName.Text
        End With

    End Sub

    ''' <summary>
    ''' Repeats the grid filters of batLoad_grdPersonByDiscon_Organization but leaves the country
    ''' list alone. It then sets the layout from sRadioButton, reloads, re-applies the view filters
    ''' and translates the form again.
    ''' </summary>
    Private Sub batShowColumn_Translate()

        With grdPerson

            '大哥哥給Parameter, Ctrl 再給Translate功能, grdPerson自己會記得, 真不錯 2001/10/22
            If chkShowDisconPerson.Checked = True Then
                .FindByDisconPerson = EagleControlLibrary.PersonGrid.eBoolean.Yes
            Else
                .FindByDisconPerson = EagleControlLibrary.PersonGrid.eBoolean.No
            End If
            If chkAllOrganization.Checked = True Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If

            Select Case sGroup
                Case "radAll"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.All
                Case "radBankNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Supplier
                Case "radCustomerNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Customer
                Case "radOrganizationNameBranch"
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Organization
                Case Else
                    .濾CompanyGroup = EagleControlLibrary.PersonGrid.eCompanyGroup.Unspecified
            End Select

            Select Case sRadioButton
                Case "radParticular"
                    grdPerson.ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Particular_Auto
                Case "radLocation"
                    grdPerson.ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Location_Auto
                Case "radContact"
                    grdPerson.ShowColumn = EagleControlLibrary.PersonGrid.eGridStyle.Contact_Auto
            End Select

            .LoadPerson()

            '2001/11/1
            batView_grdPersonByCountryName()

            ' The current row is set only when rows are visible. It comes from the grid's RowIndex
            ' through 修超出為正整數, bounded by the last index. For example, 10 rows give a bound of 9.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End If

            clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        End With

    End Sub

    ''' <summary>
    ''' With bReset set, the change events raised by clearing each filter control do nothing. A
    ''' single reload follows once all four controls are cleared. Setting SelectedValue to 0 selects
    ''' the country item whose value is 0.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        '2001/11/1
        bReset = True

        chkShowDisconPerson.Checked = False
        chkAllOrganization.Checked = False
        fcbCountryWithPerson.SelectedValue = 0
        txtSearchFullName.ResetText()

        batLoad_grdPersonByDiscon_Organization()
        batView_grdPersonByCountryName()
        sbrToText_PersonGrid()

        bReset = False

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' TransferToVariable runs first so that psFullName holds the current row's name when the
    ''' caption "Person: " plus that name is built.
    ''' </summary>
    Private Sub sbrToText_PersonGrid()

        With grdPerson
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Person: ") & .psFullName
        End With

    End Sub

    ''' <summary>
    ''' Enables the group email link only when the grid shows at least one row.
    ''' </summary>
    Private Sub sbrDataGuard()
        If grdPerson.VisibleRowCount = 0 Then
            lnkGroupEmail.Enabled = False
        Else
            lnkGroupEmail.Enabled = True
        End If
    End Sub
#End Region

End Class
