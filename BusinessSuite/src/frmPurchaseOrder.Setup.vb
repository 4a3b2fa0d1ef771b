' Sets up and drives the purchase order form. On load it reads number and date formats and user
' permissions for the organisation, points each lookup combo box and both grids at the database
' with organisation and period filters, reads the purchase number layout, attaches tooltips and
' restores saved control values. After that, grid cell and mouse events copy the selected row into
' the edit fields and then re-run sbrDataGuard and sbrVariable. The bNotInitialize and bCellChange
' flags decide when that happens. Closing either deletes an empty newest instruction or asks
' before discarding unsaved edits, and removes the form from FORM_OPEN_ARRAYLIST.
Option Explicit On 

Imports System.ComponentModel
Imports EagleControlLibrary
Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form

    '所有的Form必須藉如下的全域變數，來增加與框架的聯繫。

#Region " 常式 "

    '警告:設計過程會改變
    Private Sub sbrVariable()
        ' Only when mdiBusinessSuite.DESIGN is set does the caption change, to show the current
        ' IDs and flags for watching state while testing; otherwise the caption is left as it is.
        ' Most event handlers below call this last.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "PurIst:" & fcbPurchaseNo.SelectedValue & "  " _
                    & "Sup:" & fcbSupplierWithQuotePurchase.SelectedValue & "  " _
                    & "Mat:" & iMaterialID & "  " _
                    & "Pur:" & iPurchaseID & "  " _
                    & "Quo:" & iQuoteID & "  " _
                    & "Cos:" & iCostID & "  " _
                    & "TtlRcv:" & dReceiveQuantity.ToString & "  " _
                    & "IstPrt:" & bPurchaseInstPrint & "  " _
                    & "IstClr:" & bPurchaseInstClear & "  " _
                    & "CosInPur:" & bCostInPurchase & "  " _
                    & "StrRcv:" & bInstStartReceive & "  " _
                    & "Clr:" & bPurchaseClear
        End If
    End Sub

    '所有的Form必須有如下的全域變數，來增加與框架的聯繫。
    Private Sub sbrApplyOption()
        ' The clsEagle connection settings are assigned before the 取選擇值 calls below, which read
        ' per-organisation options through it.
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET

            ' Each format string is a .NET standard numeric specifier built from a stored decimal
            ' count. For example, an option value of 2 gives "n2", which shows 1234.5 as 1,234.50
            ' under a culture that uses commas for thousands.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", ORGANIZATION_ID)
            sUnitCostFormat = "n" & .取選擇值("nudUnitCostDecimal", ORGANIZATION_ID)
            ' The currency decimal count is kept as a number as well as being turned into the "n"
            ' format string on the next line.
            iCurrencyDecimal = .取選擇值("nudCurrencyDecimal", ORGANIZATION_ID)
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", ORGANIZATION_ID)
            ' The "p" specifier multiplies by 100. With a count of 1, "p1" shows 0.125 as about
            ' 12.5%.
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
            ' sbrApplyConfig passes these formats on to the grids, which is why Load calls this
            ' method before it.
            dtePurchaseDate.CustomFormat = sDateFormat
            dtePurchaseETA.CustomFormat = sDateFormat

            ' These two flags decide, in sbrApplyConfig, whether ship methods and payment modes
            ' are filtered by organisation ID 0 or by ORGANIZATION_ID.
            bPaySameHQ = .取選擇值("chkPaySameHQ", ORGANIZATION_ID)
            bShipSameHQ = .取選擇值("chkShipSameHQ", ORGANIZATION_ID)
            'RalleTro.NumberUpDown的數值，若不設定其DecimalPlaces，則數值捨入變為整數。
            With nudPurchaseDiscount
                ' Both percent spinners use the same decimal count as sPercentFormat.
                .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
            End With
            With nudPurchaseCharge
                .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
            End With


            ' bGlobalUser widens the ship and bill organisation lists. alFinanceTool is the level
            ' that sbrApplyConfig compares against 3 for the deposit button.
            bGlobalUser = .取用戶全球權限(LOGIN_PERSON_ID)
            alFinanceTool = .取用戶權限_金融公具(LOGIN_PERSON_ID, ORGANIZATION_ID)
        End With

        ' clsMDI gets the connection and help-tip data here. sbrScanControl's 載幫助 calls and
        ' sbrApplyParameter both go through clsMDI.
        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With
    End Sub

    '按客戶的設定，顯示/隱藏 和 起動/關閉 表格物件
    Private Sub sbrApplyConfig()
        '財務公具按鈕
        If CByte(CONFIG_HASHTABLE("FinanceToolLic")) >= 1 Then
            ' The deposit button is shown whenever the FinanceToolLic config value is 1 or more,
            ' but it is enabled only at finance tool level 3 or above. For example, a user at
            ' level 2 sees a disabled button.
            btnPurchaseDeposit.Visible = True
            If alFinanceTool >= 3 Then
                btnPurchaseDeposit.Enabled = True
            Else
                btnPurchaseDeposit.Enabled = False
            End If
        Else
            ' Without the licence the button is hidden and alFinanceTool is forced to 0, so the
            ' stored level reads as no access.
            btnPurchaseDeposit.Visible = False
            alFinanceTool = 0
        End If

        ' The same pattern repeats for every combo box below: connection settings, display field
        ' and filters are set first, and LoadDataSet comes after them.
        With fcbCategoryWithMaterial
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
            .FindByItemGroup = FieldComboBox.eItemGroup.Material
            .FindByDisconMasters = FieldComboBox.eBoolean.bolNone
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CATEGORY_NAME
            .LoadDataSet()
        End With

        With fcbFieldWithSupplier
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.FIELD_NAME
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Supplier
            .FindByDisconMasters = FieldComboBox.eBoolean.bolNone
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FIELD_NAME
            .LoadDataSet()
        End With

        ' The supplier list is filtered by organisation and by today's date before loading.
        With fcbSupplierWithQuotePurchase
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.SUPPLIER_NAME
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDateAsAt = Today()
            .DisplayField = FieldComboBox.eField.SUPPLIER_NAME
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With fcbShipOrganization
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.ORGANIZATION_NAME
            .FindByDiscon = FieldComboBox.eBoolean.bolNone
            .FindByMasterPersonID = LOGIN_PERSON_ID
            ' Non-global users are limited to their own organisation. Global users are filtered
            ' only by the discontinued setting and the login person.
            If bGlobalUser = False Then
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.ORGANIZATION_NAME
            .LoadDataSet()
            .ResetBox()
        End With
        With fcbBillOrganization
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.ORGANIZATION_NAME
            .FindByDiscon = FieldComboBox.eBoolean.bolNone
            .FindByMasterPersonID = LOGIN_PERSON_ID
            ' The bill organisation list follows the same rule as the ship list.
            If bGlobalUser = False Then
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.ORGANIZATION_NAME
            .LoadDataSet()
            .ResetBox()
        End With

        With fcbShipMethod
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.CODE_OF_SHIP_METHOD
            ' With bShipSameHQ set, the filter uses organisation ID 0 instead of ORGANIZATION_ID.
            If bShipSameHQ = True Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.CODE_OF_SHIP_METHOD
            .LoadDataSet()
        End With

        With fcbPaymentMode
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PAYMENT_MODE_NAME
            ' The payment mode list follows the same rule as ship methods above, using bPaySameHQ.
            If bPaySameHQ = True Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.PAYMENT_MODE_NAME
            .LoadDataSet()
        End With

        With fcbPurchaseNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PURCHASE_INST_NO
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByPrint = FieldComboBox.eBoolean.bolNone
            .FindByClear = FieldComboBox.eBoolean.bolNone
            ' Purchase numbers are limited to the organisation and to the start and end dates of
            ' DATA_PERIOD.
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.PURCHASE_INST_NO
            .LoadDataSet()
            .ViewOrPurchaseInstIDZero = True
        End With

        With fcbPurchaseAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            ' The purchase attention list uses the Supplier group, while the ship and bill
            ' attention lists below use the Delivery group.
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Supplier
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With

        With fcbShipAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Delivery
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With

        With fcbBillAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Delivery
            .DisplayField = FieldComboBox.eField.PERSON_NAME
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With

        ' The grids take the format strings built in sbrApplyOption. The cost grid is filtered to
        ' costs as at today.
        With grdMaterialCost
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto
            .UnitCostFormat = sUnitCostFormat
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByCostAsAt = Today()
            .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto
        End With

        With grdPurchaseOrder
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.PurchaseOrder_Auto
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByWarehouseOrgID = ORGANIZATION_ID
            .CurrencyFormat = sCurrencyFormat
            .UnitCostFormat = sUnitCostFormat
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .PercentFormat = sPercentFormat
            ' The order grid uses the same DATA_PERIOD date range as fcbPurchaseNo, so the
            ' instruction list and the grid cover the same dates.
            .FindFromPurchaseDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillPurchaseDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.PurchaseOrder_Auto
        End With
    End Sub

    Private Sub sbrApplyInitialize()
        With clsEagle
            ' Reads the "Purchase No" numbering setup for the organisation. iPurchaseNoLen is the
            ' prefix length plus the digit length plus 2. For example, a prefix of 3 and 5 digits
            ' gives 10.
            .讀自動號碼("Purchase No", ORGANIZATION_ID)
            sFirstPurchaseNo = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            iPurchaseNoLen = .piPrefixLength + 2 + .piDigitLength
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Walks only the form's top-level controls; sbrScanControl handles nested ones.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Each control gets a tooltip from clsMDI.載幫助, keyed on the form name and control name
            ' and passed through 譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recursion happens only when the control's exact runtime type is listed in
            ' clsMDI.ContainerType. Array.IndexOf compares Type objects, so a subclass of a listed
            ' container is not descended into.
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs near the end of Load, after the attention boxes have been defaulted to LOGIN_PERSON_ID,
    ''' so anything it restores is applied on top of those defaults.
    ''' </summary>
    Private Sub sbrApplyParameter()
        '主畫面僅登錄值
        Call clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, "", "", PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()
        With clsNebula
            ' Each value is stored under a key built by 編散列表匙 from the organisation, form name and
            ' control name. That key shape is also what sbrApplyParameter is given through Me and
            ' ORGANIZATION_ID.
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkBillAfterInstClear.Name, ""), chkBillAfterInstClear.Checked)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkLockShip.Name, ""), chkLockShip.Checked)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkLockPayment.Name, ""), chkLockPayment.Checked)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, fcbShipAttention.Name, ""), fcbShipAttention.SelectedValue)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, fcbBillAttention.Name, ""), fcbBillAttention.SelectedValue)
            ' The whole PARAMETER_HASHTABLE, not only the five entries above, is written to
            ' PARAMETER_PATH as a binary file.
            Call .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

    '所有的Form必須有如下的常式，來增加與框架溝通的協商性。
    Private Sub frmMaterialPurchaseOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: options build the formats and permissions, config uses them to set up
        ' the boxes and grids, and initialize then reads the numbering layout.
        Call sbrApplyOption()
        Call sbrApplyConfig()
        Call sbrApplyInitialize()

        ' Tooltips are attached only when SHOW_TOOL_TIP is set, but translation of all controls
        ' always runs.
        If SHOW_TOOL_TIP = True Then
            Call sbrControlSetting()
        End If
        Call clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        '初始化下拉盒，以便在二次進入更新時，產生錯誤。
        fcbPurchaseNo.ViewBySupplierID = -1
        fcbPurchaseAttention.ViewBySupplierIDMid = -1

        ' Ship and bill both default to the login organisation. iShipOrgID, iBillOrgID and the To
        ' text boxes are kept in step with the boxes.
        fcbShipOrganization.SelectedValue = ORGANIZATION_ID
        iShipOrgID = ORGANIZATION_ID
        txtShipTo.Text = fcbShipOrganization.Text
        fcbShipAttention.ViewByOrganizationIDMid = ORGANIZATION_ID

        fcbBillOrganization.SelectedValue = ORGANIZATION_ID
        iBillOrgID = ORGANIZATION_ID
        txtBillTo.Text = fcbBillOrganization.Text
        fcbBillAttention.ViewByOrganizationIDMid = ORGANIZATION_ID

        With clsEagle
            ' Both addresses start as the organisation's mail address read by 讀組織.
            .讀組織(ORGANIZATION_ID)
            txtShipAddress.Text = .ptMailAddress
            txtBillAddress.Text = txtShipAddress.Text
        End With

        '第一項物件會爆一次，這是一個ForeColor的問題
        Call batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
        Call batReload_grdPurchaseOrderByPurchaseInst()
        ' bNotInitialize is set only after both grids have loaded. Until then, the grid
        ' CurrentCellChanged and SizeChanged handlers and the field selection handler do nothing.
        bNotInitialize = True

        fcbShipAttention.SelectedValue = LOGIN_PERSON_ID
        fcbBillAttention.SelectedValue = LOGIN_PERSON_ID

        Call sbrToText_PurchaseOrderGrid()
        Call sbrToText_MaterialCostGrid()
        Call sbrApplyParameter()
        ' Both change flags are cleared after all the default assignments above, so values set
        ' during load do not count as unsaved changes when closing.
        bInstructionChanged = False
        bItemChanged = False
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        Call sbrDataGuard()
        Call sbrVariable()
        ' Focus starts on the supplier box.
        fcbSupplierWithQuotePurchase.Focus()
    End Sub

    Private Sub frmMaterialPurchaseOrder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        With clsEagle
            ' The first case is a selected instruction with an ID above 0 whose grid has no
            ' visible rows and which equals the organisation's latest instruction. For example:
            ' selected 57, empty grid, latest 57. In that case OK deletes it with ePOP.ALL before
            ' closing, and Cancel keeps the form open.
            If CInt(fcbPurchaseNo.SelectedValue) > 0 And grdPurchaseOrder.VisibleRowCount = 0 And CInt(fcbPurchaseNo.SelectedValue) = .取最後採購訂單指示證(ORGANIZATION_ID) Then
                mbrOkCancel = MsgBox(.譯句子("PO # '") & fcbPurchaseNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OkCancel, .譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                Else
                    Call .除採購訂單指示(fcbPurchaseNo.SelectedValue, EagleClass.ePOP.ALL)
                    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                ' Otherwise the form asks only if either change flag is set, and No cancels the
                ' close. Every path that lets the form close removes its name from
                ' FORM_OPEN_ARRAYLIST.
                If bInstructionChanged Or bItemChanged Then
                    mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
                    If mbrYesNo = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                    End If
                Else
                    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            End If
        End With
    End Sub

    Private Sub grdMaterialCost_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.CurrentCellChanged
        ' The handler acts only when the grid is not loading its dataset and form load has
        ' finished. Setting bCellChange tells the MouseUp that follows not to repeat the same
        ' refresh.
        If grdMaterialCost.NotLoadDataSet And bNotInitialize = True Then
            bCellChange = True
            Call sbrToText_MaterialCostGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdMaterialCost_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialCost.MouseUp
        ' MouseUp refreshes only when no cell change came just before it, such as a click on the
        ' cell that is already current. It then clears bCellChange for the next click.
        If bCellChange = False Then
            Call sbrToText_MaterialCostGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdMaterialCost_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.SizeChanged
        With grdMaterialCost
            If bNotInitialize Then
                ' The automatic column layout is re-applied on resize, but only after load has
                ' finished.
                .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.MaterialCost_Auto
            End If
        End With
    End Sub

    Private Sub grdPurchaseOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.CurrentCellChanged
        If grdPurchaseOrder.NotLoadDataSet And bNotInitialize = True Then
            bCellChange = True
            ' Row values are copied only when the grid has visible rows; the guard and title
            ' refresh still run when it is empty.
            If grdPurchaseOrder.VisibleRowCount > 0 Then
                Call sbrToText_PurchaseOrderGrid()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdPurchaseOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPurchaseOrder.MouseUp
        If bCellChange = False Then
            If grdPurchaseOrder.VisibleRowCount > 0 Then
                Call sbrToText_PurchaseOrderGrid()
            End If
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdPurchaseOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.SizeChanged
        With grdPurchaseOrder
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.PurchaseOrder_Auto
            End If
        End With
    End Sub

    Private Sub grdMaterialCostPO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.Leave, grdPurchaseOrder.Leave
        ' bCellChange is shared by both grids, so leaving either one clears it. This keeps a
        ' leftover flag from stopping the next MouseUp refresh.
        bCellChange = False
    End Sub

    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        ' Only user-driven changes after load are handled. bFieldSelect stays True while the
        ' supplier box and cost grid are reloaded.
        If fcbFieldWithSupplier.NotSystemChange And bNotInitialize = True Then
            bFieldSelect = True
            With fcbSupplierWithQuotePurchase
                ' The supplier box is moved back to its first entry before the field filter is
                ' applied. When a field ID above 0 is chosen, the supplier value is also set to 0.
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            Call batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
            Call sbrToText_MaterialCostGrid()

            ' The purchase number and attention views are reset to -1, as on load.
            fcbPurchaseNo.ViewBySupplierID = -1
            fcbPurchaseAttention.ViewBySupplierIDMid = -1

            ' bFieldSelect is cleared before sbrDataGuard runs.
            bFieldSelect = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

End Class
