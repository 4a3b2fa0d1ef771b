' Sets up and drives a product sale entry form. On load it reads organization options and licence
' flags, then configures and fills the lookup combos and the two product grids; later steps depend
' on the format strings and flags set in earlier ones. Clicks and cell changes in the price grid
' and the sale grid copy the current row into the edit fields, then re-run sbrDataGuard and
' sbrVariable. A field change clears both customer selections and the related attention and
' address fields, and closing the form checks for an empty sale instruction or unsaved changes
' before the form is removed from FORM_OPEN_ARRAYLIST.
Imports System.ComponentModel
Imports EagleControlLibrary

Partial Public Class frmProductSale
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region " Enter Your Page Variables Here "

#End Region

#Region " Record Variables "

#End Region

#Region " Control Setting Methods "

    ''' <summary>
    ''' Only when mdiBusinessSuite.DESIGN is set, the title bar is replaced with current IDs, stock
    ''' balance and the two change flags; every handler that alters state calls this last, so the
    ''' title always shows the latest values.
    ''' </summary>
    Private Sub sbrVariable()


        If mdiBusinessSuite.DESIGN Then

            Me.Text = "PrdID:" & iProductID.ToString & _
                                    "  SalID:" & iSaleID.ToString & _
                                    "  SalInstID:" & CType(fcbSaleNo.SelectedValue, String) & _
                                    "  Stock:" & grdProductPrice.pdProductBalance.ToString & _
                                    "  Emp:" & EMPLOYEE_ID.ToString & _
                                    "  Org:" & ORGANIZATION_ID.ToString & _
                                    "  Inst:" & bInstructionChanged.ToString & _
                                    "  Item:" & bItemChanged.ToString
        End If

    End Sub

    Private Sub sbrApplyOption()

        ' The connection properties and the translation dataset are assigned first, ahead of every
        ' option lookup made through clsEagle in this block.
        With clsEagle
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .Translate = TRANSLATE_DATASET

            ' Each numeric format is built by putting a standard .NET format letter in front of
            ' the stored decimal count; for example, if the unit price decimals come back as 2,
            ' sUnitPriceFormat is "n2" and 1234.5 displays as "1,234.50".
            sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", ORGANIZATION_ID)
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", ORGANIZATION_ID)
            ' The currency decimal count is kept as a number as well as in sCurrencyFormat, so
            ' other code can use it without parsing the format string.
            iCurrencyDecimal = .取選擇值("nudCurrencyDecimal", ORGANIZATION_ID)
            sCurrencyFormat = "n" & iCurrencyDecimal.ToString
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
            dteSaleDate.CustomFormat = sDateFormat
            dteProductStoreDate.CustomFormat = sDateFormat

            bPaySameHQ = .取選擇值("chkPaySameHQ", ORGANIZATION_ID)
            bShipSameHQ = .取選擇值("chkShipSameHQ", ORGANIZATION_ID)
            bDateMustSequent = .取選擇值("chkInventoryDateMustSequent", ORGANIZATION_ID)

            alFinanceTool = .取用戶權限_金融公具(LOGIN_PERSON_ID, ORGANIZATION_ID)

            ' A zero WarehousingLic entry in CONFIG_HASHTABLE means no warehousing licence, so the
            ' store date and ship-from-stock controls are turned off at once; the chkShipFromStock
            ' block further down applies the same lock again.
            If CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) = 0 Then
                ' Warehousing 沒有牌照
                bWarehousingLic = False

                dteProductStoreDate.Enabled = False
                chkShipFromStock.Checked = False : chkShipFromStock.Enabled = False

            Else
                ' Warehousing 有牌照
                bWarehousingLic = True

            End If

        End With

        With clsMDI
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        ' Each rate box takes its enabled state, starting value, step and decimal places from
        ' organization options; the decimal places come from the same percent setting used for
        ' sPercentFormat.
        With nudSaleDiscount
            .Enabled = Not CBool(clsEagle.取選擇值("chkLockDiscount", ORGANIZATION_ID))
            dSaleDiscount = clsEagle.取選擇值("nudDiscount", ORGANIZATION_ID)
            .Value = dSaleDiscount
            .Increment = clsEagle.取選擇值("nudDiscountStep", ORGANIZATION_ID)
            .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
        End With

        With nudSaleTax
            ' Tax can be edited only when the option offers tax and does not lock it; offered but
            ' locked, or not offered, leaves the box disabled but still shows the default rate.
            If CBool(clsEagle.取選擇值("chkOfferTax", ORGANIZATION_ID)) And Not CBool(clsEagle.取選擇值("chkLockTax", ORGANIZATION_ID)) Then
                .Enabled = True
            Else
                .Enabled = False
            End If

            cOfferTax = clsEagle.取選擇值("nudTax", ORGANIZATION_ID)
            .Value = cOfferTax
            .Increment = clsEagle.取選擇值("nudTaxStep", ORGANIZATION_ID)
            .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
        End With

        With nudSaleGST
            ' GST follows the same rule as tax: enabled only when offered and not locked.
            If CBool(clsEagle.取選擇值("chkOfferGST", ORGANIZATION_ID)) And Not CBool(clsEagle.取選擇值("chkLockGST", ORGANIZATION_ID)) Then
                .Enabled = True
            Else
                .Enabled = False
            End If

            cOfferGST = clsEagle.取選擇值("nudGST", ORGANIZATION_ID)
            .Value = cOfferGST
            .Increment = clsEagle.取選擇值("nudGSTStep", ORGANIZATION_ID)
            .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
        End With

        With numSaleSurcharge
            .Enabled = Not CBool(clsEagle.取選擇值("chkLockSurcharge", ORGANIZATION_ID))
            dSaleSurcharge = clsEagle.取選擇值("numSurcharge", ORGANIZATION_ID)
            ' The surcharge is shown as formatted text, so sCurrencyFormat must already be set
            ' above; with "n2", a stored 5 shows as "5.00".
            .Text = Format(dSaleSurcharge, sCurrencyFormat)
        End With

        numSalePrice.ReadOnly = clsEagle.取選擇值("chkLockPrice", ORGANIZATION_ID)

        With numSaleFee
            .ReadOnly = clsEagle.取選擇值("chkLockFee", ORGANIZATION_ID)
            .Text = Format(CDec(clsEagle.取選擇值("numFee", ORGANIZATION_ID)), sCurrencyFormat)
        End With

        With nudSaleCharge
            .Enabled = Not CBool(clsEagle.取選擇值("chkLockCharge", ORGANIZATION_ID))
            .Value = clsEagle.取選擇值("nudCharge", ORGANIZATION_ID)
            .Increment = clsEagle.取選擇值("nudChargeStep", ORGANIZATION_ID)
            .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", ORGANIZATION_ID)
        End With

        With chkShipFromStock
            ' Without a warehousing licence the stored options are ignored, and ship-from-stock is
            ' forced off and locked whatever the organization has chosen.
            If bWarehousingLic Then
                bOptionShipFromStock = clsEagle.取選擇值("chkShipFromStock", ORGANIZATION_ID)
                bOptionLockShipFromStock = clsEagle.取選擇值("chkLockShipFromStock", ORGANIZATION_ID)
            Else
                bOptionShipFromStock = False
                bOptionLockShipFromStock = True
            End If
            .Checked = bOptionShipFromStock
            .Enabled = Not bOptionLockShipFromStock
        End With

    End Sub

    ''' <summary>
    ''' Must run after sbrApplyOption, because it reads bPaySameHQ, bShipSameHQ and the format
    ''' strings that method sets.
    ''' </summary>
    Private Sub sbrApplyConfig()

        ' The FinanceToolLic entry works like the warehousing one: zero leaves the collection
        ' number editable; otherwise that field is read-only, and both it and the received amount
        ' are taken out of the tab order.
        If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) = 0 Then
            ' Finance Tools 沒有牌照
            txtCollectionNo.ReadOnly = False
            numSaleInstReceived.ReadOnly = False
            bFinanceToolLic = False

        Else
            ' Finance Tools 有牌照
            txtCollectionNo.ReadOnly = True : txtCollectionNo.TabStop = False
            numSaleInstReceived.TabStop = False
            bFinanceToolLic = True

        End If

        ' Each combo gets the connection values, a display field and its filters before
        ' LoadDataSet, which fills it from the database.
        With fcbCategoryWithProduct
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.Product
            .FindByItemGroup = FieldComboBox.eItemGroup.Item_Product
            .FindByDisconMasters = FieldComboBox.eBoolean.No
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.Product
            .LoadDataSet()
        End With

        With fcbFieldWithCustomer
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.Customer
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Customer
            .FindByDisconMasters = FieldComboBox.eBoolean.No
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.Customer
            .LoadDataSet()
        End With

        With fcbPaymentMode
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.PaymentMode
            ' When payment modes are shared with head office, the organization filter is set to 0
            ' instead of the current organization.
            If bPaySameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.PaymentMode
            .LoadDataSet()
        End With

        With fcbShipMethod
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.ShipMethod
            ' Shipping methods use the same head-office switch, driven by bShipSameHQ.
            If bShipSameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.ShipMethod
            .LoadDataSet()
        End With

        With fcbCustomer
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.fcbCustomer
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDiscon = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.fcbCustomer
            .LoadDataSet() : .ViewOrCustomerIDZero = True
        End With

        With fcbSendCustomer
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.fcbCustomer
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDiscon = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.fcbCustomer
            .LoadDataSet()
        End With

        ' The sale number list holds only instructions that are not done, dated within the start
        ' and end dates that clsNebula returns for DATA_PERIOD.
        With fcbSaleNo
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.fcbSaleInstID
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDone = FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.fcbSaleInstID
            .LoadDataSet() : .ViewOrSaleInstIDZero = True
        End With

        With fcbSaleAttention
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.fcbPerson
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Customer
            .DisplayField = FieldComboBox.eField.fcbPerson
            .LoadDataSet() : .ViewOrPersonIDZero = True
        End With

        With fcbSendAttention
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.fcbPerson
            .濾PersonGroup = FieldComboBox.eCompanyGroup.Customer
            .DisplayField = FieldComboBox.eField.fcbPerson
            .LoadDataSet() : .ViewOrPersonIDZero = True
        End With

        ' The price grid is configured here but not filled; frmProductSaleLite_Load calls
        ' LoadProductPrice later. Prices are looked up as at today's date.
        With grdProductPrice
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .ShowColumn = ProductPriceGrid.eGridStyle.Full
            .UnitPriceFormat = sUnitPriceFormat
            .ProductQuantityFormat = sProductQuantityFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDisconProduct = ProductPriceGrid.eBoolean.No
            .FindByOfferID = -2
            .FindByPriceAsAt = Today
            .ShowColumn = ProductPriceGrid.eGridStyle.Full
        End With

        ' The sale grid is limited to sale dates inside the same DATA_PERIOD range as the sale
        ' number combo, and uses the simple column layout.
        With grdProductSale
            .ServerName = SERVER_NAME : .Database = DATABASE : .UserID = USER_ID : .Password = PASSWORD
            .ShowColumn = ProductSaleGrid.eGridStyle.Simple
            .UnitPriceFormat = sUnitPriceFormat
            .ProductQuantityFormat = sProductQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindFromSaleDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillSaleDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .ShowColumn = ProductSaleGrid.eGridStyle.Simple
        End With

    End Sub

    ''' <summary>
    ''' Reads the automatic numbering settings for "Sale No" and keeps the first number and the part
    ''' lengths.
    ''' </summary>
    Private Sub sbrApplyInitialize()

        With clsEagle
            .讀自動號碼("Sale No", ORGANIZATION_ID)
            sFirstSaleNo = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            ' The expected sale number length adds 2 to the prefix and digit lengths; for example,
            ' a prefix of 3 and 5 digits gives 10.
            iSaleNoLen = .piPrefixLength + 2 + .piDigitLength
        End With

    End Sub

    ''' <summary>
    ''' Only top-level controls are walked here; sbrScanControl handles the nesting.
    ''' </summary>
    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls

            Call sbrScanControl(ctlForm)

        Next

    End Sub

    ''' <summary>
    ''' Recursively gives each control a tooltip built from clsMDI.載幫助 for this form and control
    ''' name, passed through clsEagle.譯句子.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlAllControl.Name)))

        ' Array.IndexOf compares Type objects with Equals, so only controls whose exact type is
        ' listed in clsMDI.ContainerType are searched for children; a subclass of a listed
        ' container is not.
        If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType()) >= 0 Then
            For Each ctlContainer In ctlAllControl.Controls

                Call sbrScanControl(ctlContainer)

            Next
        End If

    End Sub

#End Region

#Region " Form Event Procedures "

    ''' <summary>
    ''' The order matters: options before config, config before the initial reload, and
    ''' bNotInitialize set only after the reload, so grid and combo handlers guarded by that flag
    ''' stay idle during setup.
    ''' </summary>
    Private Sub frmProductSaleLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call sbrApplyOption()

        Call sbrApplyConfig()

        Call sbrApplyInitialize()

        If SHOW_TOOL_TIP Then Call sbrControlSetting()

        Call clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        ' Fee and charge handling for payment and for shipping is applied after translation and
        ' before any data is shown.
        Call sbrAddFeeCharge_Payment()

        Call sbrAddFeeCharge_Ship()

        With fcbSaleNo
            .ViewByCustomerID = -2 : .SelectedValue = 0
        End With

        fcbSaleAttention.ViewByCustomerIDMid = -1
        fcbSendAttention.ViewByCustomerIDMid = -1

        With grdProductPrice
            .LoadProductPrice()
        End With

        With clsEagle

            ' The customer currency starts as the default CURRENCY_ID until a customer is chosen.
            iCustomerCurID = CURRENCY_ID

            Call batReload_grdProductSaleBySaleInst()

            ' From here on, the guarded event handlers respond to changes.
            bNotInitialize = True

            Call sbrToText_ProductSaleGrid()

            Call sbrToText_ProductPriceGrid()

            sCurrencySymbol = .取貨幣符號(CURRENCY_ID)
            pnlCurrency.Text = .譯縮寫("Currency: ") & sCurrencySymbol

            ' The change flags are cleared after the initial fill, so loading the form does not
            ' count as an unsaved change when closing.
            bInstructionChanged = False : bItemChanged = False
            Call sbrDataGuard()
            Call sbrVariable()

            fcbCustomer.Focus()

        End With

    End Sub

    ''' <summary>
    ''' Every path that lets the form close removes its name from FORM_OPEN_ARRAYLIST; cancelling
    ''' leaves it listed.
    ''' </summary>
    Private Sub frmProductSaleLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        With clsEagle

            ' VB's And does not short-circuit, so the lookup for the latest instruction runs even
            ' when no sale number is selected. The first branch applies only when the selected
            ' instruction is positive, has no visible items and matches that value.
            If CType(fcbSaleNo.SelectedValue, Integer) > 0 And grdProductSale.VisibleRowCount = 0 And CType(fcbSaleNo.SelectedValue, Integer) = .取最後產品銷售指示證(ORGANIZATION_ID) Then
                mbrOkCancel = MsgBox(clsEagle.譯句子("Sale No '") & fcbSaleNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    ' Choosing OK removes the empty sale instruction through clsEagle with
                    ' ePOP.ALL before the form closes.
                    Call .除產品銷售指示(CType(fcbSaleNo.SelectedValue, Integer), EagleClass.ePOP.ALL)
                    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            ElseIf bInstructionChanged Or bItemChanged Then
                ' Unsaved instruction or item changes ask for confirmation; No cancels the close.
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
    ''' CurrentCellChanged and MouseUp both fire on a click that moves the cell, so bCellChange
    ''' stops the row from being copied to the fields twice. NotLoadDataSet and bNotInitialize keep
    ''' this idle while the grid is reloading or the form is loading.
    ''' </summary>
    Private Sub grdProductPrice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.CurrentCellChanged

        If grdProductPrice.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_ProductPriceGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' A click on the current cell raises no CurrentCellChanged, so this handler does the refresh
    ''' then; after a cell change it skips and clears the flag.
    ''' </summary>
    Private Sub grdProductPrice_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductPrice.MouseUp

        If Not bCellChange Then
            Call sbrToText_ProductPriceGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False

    End Sub

    ''' <summary>
    ''' Resizing reapplies the full column layout, but only after loading has finished.
    ''' </summary>
    Private Sub grdProductPrice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.SizeChanged

        With grdProductPrice
            If bNotInitialize Then
                .ShowColumn = ProductPriceGrid.eGridStyle.Full
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sale grid rows are copied to the fields only when a row is visible; with an empty grid the
    ''' guard and title still refresh.
    ''' </summary>
    Private Sub grdProductSale_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductSale.CurrentCellChanged

        If grdProductSale.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            If grdProductSale.VisibleRowCount > 0 Then Call sbrToText_ProductSaleGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The same pairing with CurrentCellChanged as for the price grid.
    ''' </summary>
    Private Sub grdProductSale_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductSale.MouseUp

        If Not bCellChange Then
            If grdProductSale.VisibleRowCount > 0 Then Call sbrToText_ProductSaleGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False

    End Sub

    ''' <summary>
    ''' The sale grid keeps its simple layout after a resize.
    ''' </summary>
    Private Sub grdProductSale_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductSale.SizeChanged

        With grdProductSale
            If bNotInitialize Then
                .ShowColumn = ProductSaleGrid.eGridStyle.Simple
            End If
        End With

    End Sub

    ''' <summary>
    ''' A cell change made from the keyboard leaves bCellChange set with no MouseUp to clear it;
    ''' clearing it on Leave stops it from suppressing the next click.
    ''' </summary>
    Private Sub grdProductPriceSale_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.Leave, grdProductSale.Leave

        bCellChange = False

    End Sub

    ''' <summary>
    ''' Acts only on user changes after load, and resets everything tied to the customer, because a
    ''' new field can invalidate the current customer choice.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged

        If fcbFieldWithCustomer.NotSystemChange And bNotInitialize Then
            ' bFieldSelect stays set while the cascade below runs and is cleared before
            ' sbrDataGuard.
            bFieldSelect = True
            With fcbCustomer
                ' Both combos return to the first entry and are filtered by the field ID; when a
                ' positive field is chosen, the selected value is also forced to 0.
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CType(fcbFieldWithCustomer.SelectedValue, Short)
                If CType(fcbFieldWithCustomer.SelectedValue, Short) > 0 Then .SelectedValue = 0
            End With
            With fcbSendCustomer
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CType(fcbFieldWithCustomer.SelectedValue, Short)
                If CType(fcbFieldWithCustomer.SelectedValue, Short) > 0 Then .SelectedValue = 0
            End With

            ' The sale number view is reset as on load, then the sale grid is reloaded and the
            ' price fields are refreshed to match.
            fcbSaleNo.ViewByCustomerID = -2

            Call batReload_grdProductSaleBySaleInst()

            Call sbrToText_ProductPriceGrid()

            ' Attention lists and both addresses are cleared, since they belonged to the
            ' previously selected customer.
            fcbSaleAttention.ViewByCustomerIDMid = -1
            fcbSendAttention.ViewByCustomerIDMid = -1
            txtSaleAddress.ResetText()
            txtSendAddress.ResetText()

            bFieldSelect = False
            Call sbrDataGuard()
            Call sbrVariable()

        End If

    End Sub

#End Region

End Class
