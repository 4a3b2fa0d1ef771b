' Sets up the customer-order form and keeps its fields in step with the grids and lookups. On load
' it reads organization options into format strings, locks and default values, and configures each
' lookup combo and grid with connection details and filters. It then attaches tooltips, translates
' captions, loads the grids and restores saved control values. The grid and field handlers refresh
' the text fields, sbrDataGuard and the design caption, but only after bNotInitialize is set, so
' nothing reacts while the form is being filled. sbrApplyOption must run before sbrApplyConfig,
' because the latter reads the flags, rights and format strings it sets.
Imports System.ComponentModel
Partial Public Class frmCustomerOrder
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Changes the caption only when mdiBusinessSuite.DESIGN is True; it then shows the current
    ''' order, customer, product, offer and price IDs and the delivered total. It is called after
    ''' every selection change so the caption follows the current row.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "OrdInstID:" & fcbOrderNo.SelectedValue & "  CusID:" & fcbCustomerWithOfferOrder.SelectedValue & "  PrdID:" & iProductID & "  OrdID:" & iOrderID & "  OfrID:" & iOfferID & "  Price:" & iPriceID & "   Emp:" & EMPLOYEE_ID & "   Org:" & ORGANIZATION_ID & "  Total Del:" & dDeliveryQuantity.ToString
        End If
    End Sub

    ''' <summary>
    ''' Connection settings go into clsEagle first because every 取選擇值 call below goes through it.
    ''' Each numeric format is a .NET standard format letter plus the stored decimal count. For
    ''' example, an option value of "2" gives "n2", which shows 1234.5 as "1,234.50"; "p" gives the
    ''' percent form.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", ORGANIZATION_ID)
            sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", ORGANIZATION_ID)
            ' The currency decimal count is kept as a Byte and reused to build sCurrencyFormat.
            ' CByte throws if the stored option is not a whole number from 0 to 255.
            iCurrencyDecimal = CByte(.取選擇值("nudCurrencyDecimal", ORGANIZATION_ID))
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
            ' Both date pickers use the same organization date format, so order date and ETA
            ' always display alike.
            dteOrderDate.CustomFormat = sDateFormat
            dteOrderETA.CustomFormat = sDateFormat
            ' These four flags are not applied here. The two SameHQ flags choose the organization
            ' filter for the ship-method and payment-mode combos in sbrApplyConfig.
            bPaySameHQ = CBool(.取選擇值("chkPaySameHQ", ORGANIZATION_ID))
            bShipSameHQ = CBool(.取選擇值("chkShipSameHQ", ORGANIZATION_ID))
            bLockPayment = CBool(.取選擇值("chkLockPayment", ORGANIZATION_ID))
            bLockShip = CBool(.取選擇值("chkLockShip", ORGANIZATION_ID))
            ' The returned right level is compared with 3 in sbrApplyConfig to enable the deposit
            ' button. It is reset to 0 there when the finance licence is absent.
            alFinanceTool = .取用戶權限_金融公具(LOGIN_PERSON_ID, ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With
        ' The default discount is also kept in cOrderDiscount. The lock option disables the
        ' control rather than making it read-only. Value is assigned before Increment and
        ' DecimalPlaces; NumericUpDown throws ArgumentOutOfRangeException if the stored default
        ' lies outside its Minimum and Maximum.
        With nudOrderDiscount
            .Enabled = Not CBool(clsEagle.取選擇值("chkLockDiscount", ORGANIZATION_ID))
            cOrderDiscount = CDec(clsEagle.取選擇值("nudDiscount", ORGANIZATION_ID))
            .Value = cOrderDiscount
            .Increment = CDec(clsEagle.取選擇值("nudDiscountStep", ORGANIZATION_ID))
            .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID))
        End With
        ' Price and fee are text-style controls locked through ReadOnly, while discount and charge
        ' are up-down controls locked through Enabled.
        numOrderPrice.ReadOnly = CBool(clsEagle.取選擇值("chkLockPrice", ORGANIZATION_ID))
        With numOrderFee
            .ReadOnly = CBool(clsEagle.取選擇值("chkLockFee", ORGANIZATION_ID))
            ' An empty fee option is replaced by "0" so CDec does not fail. The value is then
            ' shown in currency format; for example, a stored "12.5" with "n2" displays as
            ' "12.50".
            .Text = Format(CDec(IIf(clsEagle.取選擇值("numFee", ORGANIZATION_ID) = "", "0", clsEagle.取選擇值("numFee", ORGANIZATION_ID))), sCurrencyFormat)
        End With
        With nudOrderCharge
            .Enabled = Not CBool(clsEagle.取選擇值("chkLockCharge", ORGANIZATION_ID))
            .Value = CDec(clsEagle.取選擇值("nudCharge", ORGANIZATION_ID))
            .Increment = CDec(clsEagle.取選擇值("nudChargeStep", ORGANIZATION_ID))
            .DecimalPlaces = CInt(clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID))
        End With
    End Sub

    Private Sub sbrApplyConfig()
        ' A licence value of 0 hides the deposit button and zeroes alFinanceTool, so later checks
        ' see no finance right. A licence of 1 or more shows the button, and it is enabled only at
        ' right level 3 or above. For example, licence 1 with right 2 gives a visible but disabled
        ' button.
        If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) >= CByte(1) Then
            btnOrderDeposit.Visible = True
            If alFinanceTool >= CByte(3) Then
                btnOrderDeposit.Enabled = True
            Else
                btnOrderDeposit.Enabled = False
            End If
        Else
            btnOrderDeposit.Visible = False
            alFinanceTool = CByte(0)
        End If

        ' Each combo follows the same sequence: connection properties, then display field and
        ' filters, then LoadDataSet.
        With fcbCategoryWithProduct
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbCategoryWithProduct.eField.CategoryName
            .FindByItemGroup = fcbCategoryWithProduct.eItemGroup.Product
            .FindByDisconMasters = fcbCategoryWithProduct.eBoolean.F
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = fcbCategoryWithProduct.eField.CategoryName
            .LoadDataSet()
        End With
        With fcbFieldWithCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbFieldWithCustomer.eField.FieldName
            .FindByCompanyGroup = fcbFieldWithCustomer.eCompanyGroup.Customer
            .FindByDisconMasters = fcbFieldWithCustomer.eBoolean.F
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = fcbFieldWithCustomer.eField.FieldName
            .LoadDataSet()
        End With
        With fcbShipMethod
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbShipMethod.eField.ShipMethodFullName
            ' Passing 0 as the organization filter is used when ship methods are shared with head
            ' office; otherwise the list is limited to the current organization. The payment-mode
            ' combo below follows the same rule with bPaySameHQ.
            If bShipSameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = fcbShipMethod.eField.ShipMethodFullName
            .LoadDataSet()
        End With
        With fcbPaymentMode
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbPaymentMode.eField.PaymentModeFullName
            If bPaySameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = fcbPaymentMode.eField.PaymentModeFullName
            .LoadDataSet()
        End With
        With fcbCustomerWithOfferOrder
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbCustomerWithOfferOrder.eField.CustomerNameFull
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            ' Customers are filtered as at today's date. ViewOrCustomerIDZero is set only after
            ' the data has loaded.
            .FindByDateAsAt = Today
            .DisplayField = fcbCustomerWithOfferOrder.eField.CustomerNameFull
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        With fcbDeliveryCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbDeliveryCustomer.eField.CustomerNameShort
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .DisplayField = fcbDeliveryCustomer.eField.CustomerNameShort
            .LoadDataSet()
        End With
        With fcbInvoiceCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbInvoiceCustomer.eField.CustomerNameShort
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .DisplayField = fcbInvoiceCustomer.eField.CustomerNameShort
            .LoadDataSet()
        End With
        With fcbOrderNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbOrderNo.eField.OrderInstructionNo
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByClear = fcbOrderNo.eBoolean.F
            ' Only uncleared order instructions dated inside the DATA_PERIOD start and end dates
            ' are listed. grdCustomerOrder below uses the same date range.
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = fcbOrderNo.eField.OrderInstructionNo
            .LoadDataSet()
        End With
        With fcbOrderAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .濾PersonGroup = fcbOrderAttention.eCompanyGroup.Customer
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With
        With fcbDeliveryAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .濾PersonGroup = fcbOrderAttention.eCompanyGroup.Customer
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With
        With fcbInvoiceAttention
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .濾PersonGroup = fcbOrderAttention.eCompanyGroup.Customer
            .DisplayField = fcbOrderAttention.eField.PersonAttention
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With
        ' The two grids are only configured here, with formats and filters. Their rows come from
        ' the batReload calls in frmCustomerOrder_Load.
        With grdProductPrice
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = grdProductPrice.eGridStyle.DetailColumn
            .UnitPriceFormat = sUnitPriceFormat
            .ProductQuantityFormat = sProductQuantityFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDisconProduct = grdProductPrice.eBoolean.F
            .FindByPaymentID = -2
            .FindByShipID = -2
            .FindByPriceAsAt = Today
            .ShowColumn = grdProductPrice.eGridStyle.DetailColumn
        End With
        With grdCustomerOrder
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = grdCustomerOrder.eGridStyle.CustomerOrder_Auto
            .CurrencyFormat = sCurrencyFormat
            .UnitPriceFormat = sUnitPriceFormat
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .PercentFormat = sPercentFormat
            .FindFromOrderDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillOrderDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .FindByPaymentID = -2
            .FindByShipID = -2
            .ShowColumn = grdCustomerOrder.eGridStyle.CustomerOrder_Auto
        End With
    End Sub

    ''' <summary>
    ''' Tooltips start from the form's top-level controls; sbrScanControl handles the nested ones.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Each control gets its translated help text as a tooltip. The method recurses only into
    ''' controls whose exact runtime type is listed in clsMDI.ContainerType, because Array.IndexOf
    ''' compares Type objects for equality, so a subclass of a listed container is not searched.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Restores the last saved values of this form's controls from PARAMETER_HASHTABLE.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, "", "", PARAMETER_HASHTABLE)
    End Sub
    ''' <summary>
    ''' Only chkInvoiceAfterInstClear is persisted, stored as "True" or "False" under a key built
    ''' from the organization, the form name and the control name. The whole table is then written
    ''' to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkInvoiceAfterInstClear.Name, ""), CStr(chkInvoiceAfterInstClear.Checked))
            .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
        End With
    End Sub
    ''' <summary>
    ''' The order matters here: options and config first, then tooltips and translation, fee and
    ''' charge lists, view resets, and grid loads. bNotInitialize is set only after that, and saved
    ''' parameters are restored last, before the change flags are cleared.
    ''' </summary>
    Private Sub frmCustomerOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
        sbrAddFeeCharge_Payment()
        sbrAddFeeCharge_Ship()
        ' The order-number combo and the three attention combos start at -1. This is the same
        ' value the field handler sets when the customer selection is reset.
        fcbOrderNo.ViewByCustomerID = -1
        fcbOrderAttention.ViewByCustomerIDMid = -1
        fcbDeliveryAttention.ViewByCustomerIDMid = -1
        fcbInvoiceAttention.ViewByCustomerIDMid = -1
        batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
        batReload_grdCustomerOrderByOrderInst()
        ' This flag is set only after both grids have loaded, so the CurrentCellChanged,
        ' SizeChanged and field handlers fired during loading do nothing. The text fields are then
        ' filled explicitly from both grids.
        bNotInitialize = True
        sbrToText_CustomerOrderGrid()
        sbrToText_ProductPriceGrid()
        sbrApplyParameter()
        ' The change flags are cleared after saved parameters are applied, so restored values do
        ' not count as unsaved edits when the form closes.
        bInstructionChanged = False
        bItemChanged = False

        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        sbrDataGuard()
        sbrVariable()
        fcbCustomerWithOfferOrder.Focus()
    End Sub
    ''' <summary>
    ''' There are three cases on close. First, if a saved instruction (ID above 0) has no visible
    ''' items, OK deletes it with ePOP.ALL and closes, while Cancel keeps the form open. Second, if
    ''' there are unsaved instruction or item changes, No cancels the close. Third, the form simply
    ''' closes. Every path that lets the form close removes its name from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmCustomerOrder_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        With clsEagle
            If CInt(fcbOrderNo.SelectedValue) > 0 And grdCustomerOrder.VisibleRowCount = 0 Then
                mbrOkCancel = MsgBox(.譯句子("Order No '" & fcbOrderNo.Text & .譯句子("' have no item, it must be Removed before exit!")), MsgBoxStyle.OKCancel, .譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    .除客戶訂單指示(CInt(fcbOrderNo.SelectedValue), EagleClass.ePOP.ALL)
                    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            ElseIf bInstructionChanged Or bItemChanged Then
                mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
                If mbrYesNo = MsgBoxResult.No Then
                    e.Cancel = True
                Else
                    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        End With
    End Sub
    ''' <summary>
    ''' When a click moves the current cell, this handler refreshes first and sets bCellChange. The
    ''' MouseUp from the same click then skips a second refresh. It acts only when the grid is not
    ''' loading data and the form is initialized.
    ''' </summary>
    Private Sub grdProductPrice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.CurrentCellChanged
        If grdProductPrice.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' A click on the cell that is already current raises no cell change, so the refresh happens
    ''' here. The flag is cleared in every case, ready for the next click.
    ''' </summary>
    Private Sub grdProductPrice_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductPrice.MouseUp
        If Not bCellChange Then
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    ''' <summary>
    ''' Reapplies the column layout after a resize, but only once the form is initialized.
    ''' </summary>
    Private Sub grdProductPrice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.SizeChanged
        With grdProductPrice
            If bNotInitialize Then .ShowColumn = .eGridStyle.DetailColumn
        End With
    End Sub

    Private Sub grdCustomerOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.CurrentCellChanged
        If grdCustomerOrder.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            ' The text fields are filled only when the grid has rows. The data guard and caption
            ' still update when it is empty.
            If grdCustomerOrder.VisibleRowCount > 0 Then sbrToText_CustomerOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub grdCustomerOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomerOrder.MouseUp
        If Not bCellChange Then
            If grdCustomerOrder.VisibleRowCount > 0 Then sbrToText_CustomerOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    Private Sub grdCustomerOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.SizeChanged
        With grdCustomerOrder
            If bNotInitialize Then .ShowColumn = .eGridStyle.CustomerOrder_Auto
        End With
    End Sub

    ''' <summary>
    ''' One handler serves both grids. Clearing the flag on leave stops a cell change that had no
    ''' MouseUp from suppressing the next click's refresh.
    ''' </summary>
    Private Sub grdProductPriceOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.Leave, grdProductPrice.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Runs only for user changes after initialization. bFieldSelect stays True while the dependent
    ''' combos and grid are changed below and is cleared before the data guard. For each customer
    ''' combo, the selection moves back to the first entry and the view is filtered by the field.
    ''' When a real field (value above 0) is chosen, SelectedValue is also set to 0; for example,
    ''' field 5 filters all three customer lists to field 5 and clears their selections.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If fcbFieldWithCustomer.NotSystemChange And bNotInitialize Then
            bFieldSelect = True
            With fcbCustomerWithOfferOrder
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            With fcbDeliveryCustomer
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            With fcbInvoiceCustomer
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
            sbrToText_ProductPriceGrid()

            ' The customer selection has been reset, so the order-number and attention combos go
            ' back to -1 and both addresses are cleared.
            fcbOrderNo.ViewByCustomerID = -1
            fcbOrderAttention.ViewByCustomerIDMid = -1
            fcbDeliveryAttention.ViewByCustomerIDMid = -1
            fcbInvoiceAttention.ViewByCustomerIDMid = -1
            txtDeliveryAddress.ResetText()
            txtInvoiceAddress.ResetText()

            bFieldSelect = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

End Class
