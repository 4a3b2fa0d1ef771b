' Sets up and drives the material purchase form. At Load it reads organization options and license
' flags into form fields, points each combo box and grid at the session's server credentials and
' filters, loads their data, then applies tooltips, translation and saved parameters. Grid and
' combo box handlers refresh the text fields through sbrToText_*, then call sbrDataGuard and
' sbrVariable; the flags bNotInitialize, bReset, bFieldSelect and each control's NotSystemChange
' keep changes made by code from triggering them. sbrApplyOption must run before sbrApplyConfig,
' because sbrApplyConfig reads the format strings, bPaySameHQ, bShipSameHQ and bGlobalUser that it
' sets. Closing checks for an empty instruction or unsaved edits before removing the form name
' from FORM_OPEN_ARRAYLIST.
Partial Public Class frmMaterialBuy
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

#Region "內用變數"

    '系統參數

#End Region

#Region "設定Tooltips"
    ''' <summary>
    ''' Only in DESIGN mode, replaces the caption with the current IDs, stock balance and change
    ''' flags. It is called after every refresh below, so the caption follows the form's state.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "PrdID:" & iMaterialID & _
                "  SalID:" & iBuyID & _
                "  SalInstID:" & fcbBuyNo.SelectedValue & _
                "  Stock:" & grdMaterialCost.pdMaterialBalance & _
                "  Emp:" & mdiBusinessSuite.EMPLOYEE_ID & "  Org:" & mdiBusinessSuite.ORGANIZATION_ID & _
                "  Inst:" & bInstructionChanged & "  Item:" & bItemChanged
        End If
    End Sub

    ''' <summary>
    ''' Gives clsEagle and clsMDI the session's connection settings, then reads per-organization
    ''' options from 取選擇值, keyed by a control name and ORGANIZATION_ID, into fields used later by
    ''' sbrApplyConfig, the grids and the handlers.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            '設定增益之數字格式
            sUnitCostFormat = "n" & .取選擇值("nudUnitCostDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' Each format string is a .NET standard numeric format built from a stored decimal
            ' count; a stored 2 gives "n2", which shows 1234.5 as "1,234.50" in an English
            ' culture.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The currency decimal count is kept as a number in iCurrencyDecimal as well as in
            ' sCurrencyFormat.
            iCurrencyDecimal = .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The "p" format multiplies by 100 and adds a percent sign, so with a stored 1, "p1"
            ' shows 0.125 as about "12.5%".
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)

            '設定日期格式
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            ' Both date pickers use the organization's date format.
            dteBuyDate.CustomFormat = sDateFormat
            dteWarehouseDate.CustomFormat = sDateFormat

            ' These booleans are consumed later: the first two choose the organization filter for
            ' payment and ship methods in sbrApplyConfig.
            bPaySameHQ = .取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID)
            bShipSameHQ = .取選擇值("chkShipSameHQ", mdiBusinessSuite.ORGANIZATION_ID)
            bDateMustSequent = .取選擇值("chkInventoryDateMustSequent", mdiBusinessSuite.ORGANIZATION_ID)
            ' The four percentage spinners take the same decimal count as sPercentFormat, so typed
            ' and displayed percentages agree.
            nudBuyDiscount.DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            nudBuyTax.DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            nudBuyGST.DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            nudBuyCharge.DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)

            alFinanceTool = .取用戶權限_金融公具(mdiBusinessSuite.LOGIN_PERSON_ID, mdiBusinessSuite.ORGANIZATION_ID)
            ' A missing WarehousingLic key gives Nothing, which CByte turns into 0, so an absent
            ' setting counts as unlicensed and disables the warehouse date and ship-to-stock box.
            If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("WarehousingLic")) = 0 Then
                bWarehousingLic = False
                dteWarehouseDate.Enabled = False
                chkShipToStock.Checked = False
                chkShipToStock.Enabled = False
            Else
                bWarehousingLic = True
            End If

            ' bGlobalUser decides whether the reception organization list is limited to the
            ' current organization and whether that combo box is enabled at Load.
            bGlobalUser = .取用戶全球權限(mdiBusinessSuite.LOGIN_PERSON_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' Without the warehousing license, ship-to-stock is forced off and locked; otherwise both
        ' the default and the lock come from organization options.
        With chkShipToStock
            If bWarehousingLic = True Then
                bOptionShipToStock = clsEagle.取選擇值("chkShipToStock", mdiBusinessSuite.ORGANIZATION_ID)
                bOptionLockShipToStock = clsEagle.取選擇值("chkLockShipToStock", mdiBusinessSuite.ORGANIZATION_ID)
            Else
                bOptionShipToStock = False
                bOptionLockShipToStock = True
            End If

            .Checked = bOptionShipToStock
            ' The box is editable only when the lock option is False.
            .Enabled = Not bOptionLockShipToStock
        End With
    End Sub

    ''' <summary>
    ''' Applies the finance tool license to the payment fields, then gives each combo box and grid
    ''' its connection settings and filters; the combo boxes call LoadDataSet here, while the two
    ''' grids are loaded later in Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        ' As with WarehousingLic, a missing key converts to 0. Unlicensed, the payment number and
        ' paid amount are typed by hand; licensed, they are read-only and skipped by Tab.
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic")) = 0 Then
            txtPaymentNo.ReadOnly = False
            numBuyInstPaid.ReadOnly = False
            bFinanceToolLic = False
        Else
            txtPaymentNo.ReadOnly = True
            txtPaymentNo.TabStop = False
            numBuyInstPaid.TabStop = False
            bFinanceToolLic = True
        End If

        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.MATERIAL
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.eValue
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
            .LoadDataSet()
        End With

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.SUPPLIERS
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.eValue
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
            .LoadDataSet()
        End With

        With fcbPaymentMode
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DAYS_COUNT_TERM
            ' Depends on sbrApplyOption having set bPaySameHQ; 0 is used as the organization
            ' filter instead of the current organization.
            If bPaySameHQ Then '每個企業只使用一個付款方式
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DAYS_COUNT_TERM
            .LoadDataSet()
        End With

        With fcbShipMethod
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SHIP_METHOD
            ' Same rule as payment modes, driven by bShipSameHQ.
            If bShipSameHQ Then '每個企業只使用一個送貨方式
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SHIP_METHOD
            .LoadDataSet()
        End With

        With fcbSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FAMILY_NAME_COMPANY_NAME
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.eValue

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FAMILY_NAME_COMPANY_NAME
            .LoadDataSet()
            .ViewOrSupplierIDZero = True  '選擇所有供應商
            .ResetBox()
        End With

        With fcbReceptionOrganization
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_DEPARTMENT_NAME_OFFICE_NAME
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.eValue
            .FindByMasterPersonID = mdiBusinessSuite.LOGIN_PERSON_ID
            ' Non-global users see only their own organization; global users see every
            ' organization the login person is linked to.
            If bGlobalUser = False Then
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_DEPARTMENT_NAME_OFFICE_NAME
            .LoadDataSet()
            .ResetBox()

        End With

        ' Instruction numbers are limited to the current organization, the done filter and the
        ' start and end dates of DATA_PERIOD; grdMaterialBuy uses the same period bounds.
        With fcbBuyNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BANK_NAME_BANK_ACCOUNT_NO
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.eValue
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BANK_NAME_BANK_ACCOUNT_NO
            .LoadDataSet()
        End With

        With fcbReceptionAttention
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FAMILY_NAME_and_SURNAME
            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.EMPLOYEES
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FAMILY_NAME_and_SURNAME
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With

        With grdMaterialCost
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto

            .UnitCostFormat = sUnitCostFormat
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDisconMaterial = EagleControlLibrary.MaterialCostGrid.eBoolean.No
            .FindByQuoteID = -2 '不是美同時loaddataset
            ' The cost date is the purchase date's value at setup time.
            .FindByCostAsAt = dteBuyDate.Value

            .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto
        End With


        ' Only configured here; its rows are loaded in Load by batReload_grdMaterialBuyByBuyInst.
        With grdMaterialBuy
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.基本

            .UnitCostFormat = sUnitCostFormat
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromBuyDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillBuyDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

            .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.基本
        End With

    End Sub

#End Region

#Region "設定Tooltips和翻譯"
    '********************************************************************************************************
    '*     Create TOOL TIP      
    '      Width of Tool         tooltip appears when mouse is igh above the control.
    '***********************************************************************************************************
    Private Sub sbrControlSetting()
        ' Walks the top-level controls; sbrScanControl handles nested ones.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives the control a translated help tooltip looked up by form and control name, then
    ''' recurses into its children only when its exact runtime type is in clsMDI.ContainerType.
    ''' Array.IndexOf compares Type objects, so a subclass of a listed container type is not
    ''' descended into.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region "設定Parameter"
    ''' <summary>
    ''' Restores the organization's last saved control values from PARAMETER_HASHTABLE onto this
    ''' form. Load calls it after the combo boxes are loaded and after fcbReceptionAttention gets
    ''' the login person as default.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Stores only the fcbReceptionAttention selection, under a key built from organization, form
    ''' name and control name, then writes the whole hashtable to the binary file at PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, fcbReceptionAttention.Name, ""), fcbReceptionAttention.SelectedValue)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

#Region "Event"
    Private Sub frmMaterialBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Options first, then config, because sbrApplyConfig reads fields that sbrApplyOption
        ' sets.
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        With fcbBuyNo
            .ViewBySupplierID = -2 '先使用沒有,來防止loaddataset
            ' 0 starts the form with no purchase instruction selected.
            .SelectedValue = 0
        End With

        clsEagle.讀組織(mdiBusinessSuite.ORGANIZATION_ID)

        ' The reception organization defaults to the current organization; only global users may
        ' change it.
        With fcbReceptionOrganization
            .SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
            If bGlobalUser Then
                .Enabled = True
            Else
                .Enabled = False
            End If
        End With

        ' The reception organization ID is also kept in a field, matching the combo box default.
        iReceptionOrgID = mdiBusinessSuite.ORGANIZATION_ID
        txtReceivedBy.Text = fcbReceptionOrganization.Text
        batView_fcbReceptionAttention_GetReceptionAddress_ByReceptionOrganization()

        ' Supplier currency starts as the organization currency; the supplier handler sets it back
        ' to this value when no supplier is chosen.
        iSupplierCurID = mdiBusinessSuite.CURRENCY_ID '初始化
        ' The reception address comes from clsEagle.ptMailAddress after 讀組織 and the reception
        ' batch above have run.
        txtReceptionAddress.Text = clsEagle.ptMailAddress

        ' Both grids are loaded while bNotInitialize is still False, so the grid handlers ignore
        ' any cell change or resize raised by loading.
        grdMaterialCost.LoadMaterialCost()
        batReload_grdMaterialBuyByBuyInst()

        bNotInitialize = True '初始化完成後, ValueChanged時才立即作Change
        ' The login person becomes the default attention person only after initialization is
        ' flagged complete.
        fcbReceptionAttention.SelectedValue = mdiBusinessSuite.LOGIN_PERSON_ID

        Call sbrToText_MaterialBuyGrid()
        Call sbrToText_MaterialCostGrid()
        '令貨幣之文字按成分別值
        sCurrencySymbol = clsEagle.取貨幣符號(mdiBusinessSuite.CURRENCY_ID)
        ' The currency panel first shows the organization currency; selecting a supplier switches
        ' it to that supplier's currency.
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol

        sbrApplyParameter()

        ' Clears the change flags after all setup assignments, so closing right after Load does
        ' not ask about changes made during initialization.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        sbrVariable()

        fcbSupplier.Focus() '不焦點位於 List vlaue, for checkchanged
    End Sub

    ''' <summary>
    ''' Three cases. Example: instruction 15 is selected and grdMaterialBuy shows 0 rows; OK removes
    ''' instruction 15 with ePOP.ALL and unregisters the form, while Cancel keeps it open. Otherwise
    ''' unsaved instruction or item edits ask Yes/No, and with no edits the form is unregistered
    ''' without asking.
    ''' </summary>
    Private Sub frmMaterialBuy_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        With clsEagle
            If CInt(fcbBuyNo.SelectedValue) > 0 And grdMaterialBuy.VisibleRowCount = 0 Then
                mbrOkCancel = MsgBox(clsEagle.譯句子("Supplier Sale No '") & fcbBuyNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                Else
                    .除材料購買指示(CInt(fcbBuyNo.SelectedValue), EagleClass.ePOP.ALL)
                    '刪除材購買指示
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                    '刪除form name
                End If
            ElseIf bInstructionChanged Or bItemChanged Then
                mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
                If mbrYesNo = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                Else
                    '刪除form name
                    mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Acts only when the grid is not loading and setup is done. Setting bCellChange lets the
    ''' MouseUp that follows the same click skip a second refresh.
    ''' </summary>
    Private Sub grdMaterialCost_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.CurrentCellChanged
        If grdMaterialCost.NotLoadDataSet And bNotInitialize = True Then
            bCellChange = True
            Call sbrToText_MaterialCostGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Example: clicking a new cell raises CurrentCellChanged, which refreshes and sets
    ''' bCellChange, so this skips and clears it; clicking the current cell raises no cell change,
    ''' so the refresh happens here. The flag is cleared on every MouseUp.
    ''' </summary>
    Private Sub grdMaterialCost_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialCost.MouseUp
        If bCellChange = False Then
            Call sbrToText_MaterialCostGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' After initialization, a resize reapplies the column style.
    ''' </summary>
    Private Sub grdMaterialCost_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.SizeChanged
        With grdMaterialCost
            If bNotInitialize = True Then
                .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the cost grid, except the text fields are filled only when rows are visible;
    ''' the guard and caption still update when the grid is empty.
    ''' </summary>
    Private Sub grdMaterialBuy_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialBuy.CurrentCellChanged
        If grdMaterialBuy.NotLoadDataSet And bNotInitialize = True Then
            bCellChange = True
            If grdMaterialBuy.VisibleRowCount > 0 Then
                Call sbrToText_MaterialBuyGrid()
            End If
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdMaterialBuy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialBuy.MouseUp
        If bCellChange = False Then
            If grdMaterialBuy.VisibleRowCount > 0 Then
                Call sbrToText_MaterialBuyGrid()
            End If
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdMaterialBuy_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialBuy.SizeChanged
        With grdMaterialBuy
            If bNotInitialize = True Then
                .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.基本
            End If
        End With
    End Sub
    ''' <summary>
    ''' bCellChange is shared by both grids, so leaving either one clears it; otherwise a stale True
    ''' could make the next MouseUp in the other grid skip its refresh.
    ''' </summary>
    Private Sub grdMaterialCostBuy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialBuy.Leave, grdMaterialCost.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Filters the cost grid by the chosen category together with the current search text.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If fcbCategoryWithMaterial.NotSystemChange And bReset = False And bNotInitialize = True Then
            With grdMaterialCost
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                .ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
            End With

            Call sbrToText_MaterialCostGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' bFieldSelect is raised while this method changes fcbSupplier, so the supplier handler
    ''' ignores those changes. The supplier list is reset to index 0 and filtered by field, with
    ''' value 0 forced when a specific field is chosen. The instruction list is then cleared with
    ''' -2, as at Load.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If fcbFieldWithSupplier.NotSystemChange And bReset = False And bNotInitialize = True Then
            bFieldSelect = True
            With fcbSupplier
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With

            Call sbrToText_MaterialCostGrid()

            fcbBuyNo.ViewBySupplierID = -2
            bFieldSelect = False
            sbrDataGuard()
            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' A supplier value of 0 or below clears the supplier-based state: no instruction list, quote
    ''' box off, organization currency, payment mode 0. A real supplier is read, and its currency
    ''' and payment mode are applied.
    ''' </summary>
    Private Sub fcbSupplier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplier.SelectedIndexChanged
        If fcbSupplier.NotSystemChange And bFieldSelect = False And bReset = False And bNotInitialize = True Then
            sBuyFrom = fcbSupplier.Text
            With fcbBuyNo
                If CInt(fcbSupplier.SelectedValue) <= 0 Then
                    .ViewBySupplierID = -2
                    chkSupplierQuote.Checked = False
                    iSupplierCurID = mdiBusinessSuite.CURRENCY_ID
                    fcbPaymentMode.SelectedValue = 0
                Else
                    .ViewBySupplierID = fcbSupplier.SelectedValue
                    clsEagle.讀供應商(fcbSupplier.SelectedValue)
                    iSupplierCurID = clsEagle.piCurrencyID '唔知邊到除左黎用
                    fcbPaymentMode.SelectedValue = clsEagle.piPaymentID
                End If
                '更改貨幣符號
                sCurrencySymbol = clsEagle.取貨幣符號(iSupplierCurID)
                ' While bKeyUpEvent is True the current instruction selection is kept; otherwise
                ' it is reset to 0.
                If bKeyUpEvent Then
                Else
                    .SelectedValue = 0
                End If

            End With

            ' Reloads costs for the new supplier and refreshes the currency panel. Only
            ' bInstructionChanged is cleared; bItemChanged is left unchanged.
            batReload_grdMaterialCostBySupplierCostAsAt()
            Call sbrToText_MaterialCostGrid()
            pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol
            bInstructionChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
#End Region

End Class
