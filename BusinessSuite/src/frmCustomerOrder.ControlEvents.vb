' Event handlers for the customer order form keep its order-instruction fields, product price grid
' and line-item entry fields in step as the user changes selections. Most handlers first check
' form-level Boolean flags so that cascaded events skip their work or avoid marking edits.
' bNotInitialize must be True, and bReadInstruction, bTabSelect and bChangeDate are raised here
' during programmatic loads. User edits set bInstructionChanged for order-level fields or
' bItemChanged for line-item fields, and most handlers then call sbrDataGuard and sbrVariable.
' Selecting an order number reads its stored instruction through clsEagle and pushes the values
' into the controls, which raises the other handlers here in turn.
Imports System.Data.SqlClient
Imports System.Windows.Forms.Control
Imports Microsoft.Win32
Imports EagleControlLibrary

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class frmCustomerOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the control reports NotSystemChange, no field selection is in progress and
    ''' the form is initialized. A customer value of 0 clears the currency and the ship and payment
    ''' choices. Otherwise the customer is read through clsEagle, and its currency, ship and payment
    ''' ids are taken from the properties read right after that call. While bChangeDate is True,
    ''' meaning the order date handler is reloading this list, the ship, payment, order, attention,
    ''' delivery and invoice selections are left as they were.
    ''' </summary>
    Private Sub fcbCustomerWithOfferOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOfferOrder.SelectedIndexChanged

        If fcbCustomerWithOfferOrder.NotSystemChange = False Then Exit Sub
        If bFieldSelect = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        With clsEagle
            If CInt(fcbCustomerWithOfferOrder.SelectedValue) = 0 Then
                iInstCurrencyID = 0
                sCurrencySymbol = clsEagle.取貨幣符號(iInstCurrencyID)
                pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
                fcbShipMethod.SelectedValue = 0
                fcbPaymentMode.SelectedValue = 0
            Else
                .讀客戶(fcbCustomerWithOfferOrder.SelectedValue)
                iInstCurrencyID = .piCurrencyID
                sCurrencySymbol = clsEagle.取貨幣符號(iInstCurrencyID)
                pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") + sCurrencySymbol
                If bChangeDate = False Then fcbShipMethod.SelectedValue = .piShipID
                If bChangeDate = False Then fcbPaymentMode.SelectedValue = .piPaymentID
            End If
        End With

        If bChangeDate = False Then
            With fcbOrderNo
                If CInt(fcbCustomerWithOfferOrder.SelectedValue) = 0 Then
                    ' An id of -1 is given to the order and attention lists when no customer is
                    ' chosen. Customer 0 gives -1, and customer 42 gives 42.
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomerWithOfferOrder.SelectedValue
                End If
                ' When bKeyUpEvent is True the current order selection is kept; otherwise it is
                ' cleared back to 0.
                If bKeyUpEvent = False Then .SelectedValue = 0
            End With

            With fcbOrderAttention
                If CInt(fcbCustomerWithOfferOrder.SelectedValue) = 0 Then
                    .ViewByCustomerIDMid = -1
                Else
                    .ViewByCustomerIDMid = fcbCustomerWithOfferOrder.SelectedValue
                End If
                If bKeyUpEvent = False Then .SelectedValue = 0
            End With

            ' Delivery and invoice customers default to the ordering customer, and their attention
            ' and address lists are reloaded for that id.
            fcbDeliveryCustomer.SelectedValue = CInt(fcbCustomerWithOfferOrder.SelectedValue)
            batView_fcbDeliveryAttention_GetDeliveryAddress_ByDeliveryCusID()
            fcbInvoiceCustomer.SelectedValue = CInt(fcbCustomerWithOfferOrder.SelectedValue)
            batView_fcbInvoiceAttention_GetInvoiceAddress_ByInvoiceCustomer()
        End If
        ' The price grid is reloaded in every case, including during a date change.
        ' bInstructionChanged is cleared after the reload.
        batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
        sbrToText_ProductPriceGrid()
        bInstructionChanged = False
        sbrDataGuard()
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Enables the free-text delivery name only for a customer id above 0, copying the combo text
    ''' into it. An id of 0 or below clears it and makes it read-only. The handler is skipped while
    ''' an order instruction is being read, so loading an order does not overwrite the stored
    ''' delivery name it sets itself.
    ''' </summary>
    Private Sub fcbDeliveryCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryCustomer.SelectedIndexChanged

        If fcbDeliveryCustomer.NotSystemChange = False Then Exit Sub
        If bFieldSelect = True Then Exit Sub
        If bReadInstruction = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        With txtDeliveryTo
            If CInt(fcbDeliveryCustomer.SelectedValue) > 0 Then
                .Text = fcbDeliveryCustomer.Text
                .ReadOnly = False
            Else
                .ResetText()
                .ReadOnly = True
            End If
        End With

        batView_fcbDeliveryAttention_GetDeliveryAddress_ByDeliveryCusID()
        ' Counts as an edit only when the change is not part of a reset, a ToText fill or an order
        ' read.
        If bNotInitialize = True And bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
        sbrDataGuard()
        sbrVariable()

    End Sub
    ''' <summary>
    ''' Applies the same rules as the delivery customer handler to the invoice name text box and the
    ''' invoice attention list.
    ''' </summary>
    Private Sub fcbInvoiceCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbInvoiceCustomer.SelectedIndexChanged

        If fcbInvoiceCustomer.NotSystemChange = False Then Exit Sub
        If bFieldSelect = True Then Exit Sub
        If bReadInstruction = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        With txtInvoiceTo
            If CInt(fcbInvoiceCustomer.SelectedValue) > 0 Then
                .Text = fcbInvoiceCustomer.Text
                .ReadOnly = False
            Else
                .ResetText()
                .ReadOnly = True
            End If
        End With

        batView_fcbInvoiceAttention_GetInvoiceAddress_ByInvoiceCustomer()
        If bNotInitialize = True And bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
        sbrDataGuard()
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Filters the price grid by the chosen category together with the current search text.
    ''' txtSearchProductNameNo_TextChanged sets the same pair, so both filters are applied together.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged

            If fcbCategoryWithProduct.NotSystemChange = False Then Exit Sub
            If bNotInitialize = False Then Exit Sub

            With grdProductPrice
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                .ViewByProductNameNo = txtSearchProductNameNo.Text
            End With

            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()

    End Sub
    ''' <summary>
    ''' Loads the selected order instruction into every order, delivery and invoice control, then
    ''' reloads both grids and clears the edit flag.
    ''' </summary>
    Private Sub fcbOrderNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbOrderNo.SelectedIndexChanged

        If fcbOrderNo.NotSystemChange = False Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        With clsEagle
            ' iOrderInstID is kept for the tab handler, which re-selects it.
            iOrderInstID = fcbOrderNo.SelectedValue
            .讀客戶訂單指示(iOrderInstID)
            ' Raised after the read and before any control is set. This makes the ship, payment,
            ' delivery and invoice customer handlers exit early, and keeps the attention and text
            ' handlers from marking the order as edited. It is lowered again once all fields are
            ' filled.
            bReadInstruction = True
            ' Order 0 clears ship and payment; otherwise both come from the stored instruction.
            If CInt(fcbOrderNo.SelectedValue) = 0 Then
                fcbShipMethod.SelectedValue = 0
                fcbPaymentMode.SelectedValue = 0
            Else
                fcbShipMethod.SelectedValue = .piShipID
                fcbPaymentMode.SelectedValue = .piPaymentID
            End If
            dteOrderDate.Value = .pyOrderDate
            ' Reloaded once ship and payment hold the order's values, and reloaded again after all
            ' fields are set.
            batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
            numOrderInstAmount.Text = Format(.pmOrderInstAmount, sCurrencyFormat)
            numOrderInstDeposit.Text = Format(.pmOrderInstDeposit, sCurrencyFormat)
            ' Only a deposit above 0 counts as received; zero or a negative amount counts as none.
            If .pmOrderInstDeposit > 0 Then ' Reset Deposit
                bDepositReceive = True
            Else
                bDepositReceive = False
            End If

            With nudOrderDiscount
                .Text = 0
                ' The stored discount is multiplied by 100 for display, so 0.15 becomes 15.
                .Value = clsEagle.pcOrderDiscount * 100
            End With

            ' A person id of 0 means the attention is free text: the box is reset and the stored
            ' text is shown. Otherwise the person is selected by id. The delivery and invoice
            ' attention boxes below follow the same rule.
            With fcbOrderAttention
                If clsEagle.piOrderPerID = 0 Then
                    .ResetBox()
                    sOrderAttention = clsEagle.psOrderAttention
                    .Text = sOrderAttention
                Else
                    .SelectedValue = clsEagle.piOrderPerID
                End If
            End With
            fcbDeliveryCustomer.SelectedValue = clsEagle.piDeliveryCusID
            txtDeliveryTo.Text = clsEagle.psDeliveryTo
            With fcbDeliveryAttention
                If clsEagle.piDeliveryPerID = 0 Then
                    .ResetBox()
                    sDeliveryAttention = clsEagle.psDeliveryAttention
                    .Text = sDeliveryAttention
                Else
                    .SelectedValue = clsEagle.piDeliveryPerID
                End If
            End With
            txtDeliveryAddress.Text = .ptDeliveryAddress
            fcbInvoiceCustomer.SelectedValue = clsEagle.piInvoiceCusID
            txtInvoiceTo.Text = clsEagle.psInvoiceTo
            With fcbInvoiceAttention
                If clsEagle.piInvoicePerID = 0 Then
                    .ResetBox()
                    sInvoiceAttention = clsEagle.psInvoiceAttention
                    .Text = sInvoiceAttention
                Else
                    .SelectedValue = clsEagle.piInvoicePerID
                End If
            End With
            txtInvoiceAddress.Text = .ptInvoiceAddress
            txtOrderRemark.Text = .ptOrderRemark
            chkInvoiceAfterInstClear.Checked = .pbInvoiceAfterInstClear
            bOrderInstPrint = .pbOrderInstPrint
            bOrderInstClear = .pbOrderInstClear
            bReadInstruction = False
            ' Queried after bReadInstruction is lowered, using the order id that is still
            ' selected.
            bInstStartDelivery = .查客戶訂單指示已開始交貨(fcbOrderNo.SelectedValue)
        End With

        batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
        sbrToText_ProductPriceGrid()
        ' The order's item grid is reloaded, and its values are copied into the entry fields only
        ' when visible rows exist.
        batReload_grdCustomerOrderByOrderInst()
        If grdCustomerOrder.VisibleRowCount > 0 Then sbrToText_CustomerOrderGrid()

        ' A freshly loaded order starts with no pending instruction edits.
        bInstructionChanged = False
        sbrDataGuard()
        sbrVariable()

    End Sub
    ''' <summary>
    ''' Applies the shipping fee charge. In normal use it then refreshes the price grid; during a
    ''' ToText fill it only marks the instruction changed.
    ''' </summary>
    Private Sub fcbShipMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbShipMethod.SelectedIndexChanged

        If fcbShipMethod.NotSystemChange = False Then Exit Sub
        If bReadInstruction = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        sbrAddFeeCharge_Ship()

        If bToTextSub = False Then
            batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()
        Else
            bInstructionChanged = True
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the ship method handler for payment mode, using sbrAddFeeCharge_Payment.
    ''' </summary>
    Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged

        If fcbPaymentMode.NotSystemChange = False Then Exit Sub
        If bReadInstruction = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        sbrAddFeeCharge_Payment()

        If bToTextSub = False Then
            batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()
        Else
            bInstructionChanged = True
        End If

    End Sub
    ''' <summary>
    ''' Reacts to text changes in the combo, but is skipped during tab switching and order reads.
    ''' </summary>
    Private Sub fcbDeliveryCustomer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryCustomer.TextChanged

        If fcbDeliveryCustomer.NotSystemChange = False Then Exit Sub
        If bFieldSelect = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub
        If bTabSelect = True Then Exit Sub
        If bReadInstruction = True Then Exit Sub

        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub fcbInvoiceCustomer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbInvoiceCustomer.TextChanged

        If fcbInvoiceCustomer.NotSystemChange = False Then Exit Sub
        If bFieldSelect = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub
        If bTabSelect = True Then Exit Sub
        If bReadInstruction = True Then Exit Sub

        sbrDataGuard()
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Handles both typing and selection. sOrderAttention is kept equal to the box text so the tab
    ''' handler can restore it when no person is selected. The value is still captured during an
    ''' order read, but only user edits set bInstructionChanged.
    ''' </summary>
    Private Sub fcbOrderAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbOrderAttention.TextChanged, fcbOrderAttention.SelectedIndexChanged

        If fcbOrderAttention.NotSystemChange = False Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        sOrderAttention = fcbOrderAttention.Text
        If bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
    End Sub
    Private Sub fcbDeliveryAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryAttention.TextChanged, fcbDeliveryAttention.SelectedIndexChanged

        If fcbDeliveryAttention.NotSystemChange = False Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        sDeliveryAttention = fcbDeliveryAttention.Text
        If bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
    End Sub
    Private Sub fcbInvoiceAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbInvoiceAttention.TextChanged, fcbInvoiceAttention.SelectedIndexChanged

        If fcbInvoiceAttention.NotSystemChange = False Then Exit Sub
        If bNotInitialize = False Then Exit Sub

        sInvoiceAttention = fcbInvoiceAttention.Text
        If bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
    End Sub
    ''' <summary>
    ''' Applies the same filter pair as the category handler, refreshed on each text change.
    ''' </summary>
    Private Sub txtSearchProductNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchProductNameNo.TextChanged

        If bNotInitialize = False Then Exit Sub

        With grdProductPrice
            .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
            .ViewByProductNameNo = txtSearchProductNameNo.Text
        End With

        sbrToText_ProductPriceGrid()
        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub numOrderSurcharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If fcbOrderNo.NotLoadDataSet = False Then Exit Sub
        If bReset = True Then Exit Sub
        If bNotInitialize = False Then Exit Sub
        bInstructionChanged = True
        sbrDataGuard()
    End Sub
    Private Sub numOrderSurcharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' One handler serves quantity, price, fee, charge and discount. Totals are recalculated only
    ''' for user edits. A discount change counts as an instruction-level edit. The other fields mark
    ''' an item edit, and only when an existing order (id above 0) is selected. sbrDataGuard runs on
    ''' every change, including changes made by code.
    ''' </summary>
    Private Sub numOrderItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderQuantity.TextChanged, numOrderPrice.TextChanged, numOrderFee.TextChanged, nudOrderCharge.TextChanged, nudOrderDiscount.TextChanged

        If bNotInitialize = True And bReset = False And bToTextSub = False And bReadInstruction = False Then
            sbrCalculateExtendedDiscountSum()
            If sender Is nudOrderDiscount Then
                If bReadInstruction = False Then bInstructionChanged = True
            Else
                If CInt(fcbOrderNo.SelectedValue) > 0 Then bItemChanged = True
            End If
        End If
        sbrDataGuard()

    End Sub
    Private Sub numOrderQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderQuantity.LostFocus

        ' Reformats only numeric text, so CDec never receives text it cannot convert. For example,
        ' 3 with a two-decimal format becomes 3.00.
        If numOrderQuantity.IsNumber = True Then
            numOrderQuantity.Text = Format(CDec(numOrderQuantity.Text), sProductQuantityFormat)
        End If
    End Sub
    Private Sub numOrderPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderPrice.LostFocus

        If numOrderPrice.IsNumber = True Then
            numOrderPrice.Text = Format(CDec(numOrderPrice.Text), sUnitPriceFormat)
        End If
    End Sub
    Private Sub numOrderFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderFee.LostFocus

        If numOrderFee.IsNumber = True Then
            numOrderFee.Text = Format(CDec(numOrderFee.Text), sCurrencyFormat)
        End If
    End Sub
    ''' <summary>
    ''' Opens the currency converter for the price. It is seeded with the current value (0 if the
    ''' text is not numeric), the instruction currency and the order date as the rate date. After
    ''' the modal dialog closes, rdToAmount is written back in unit price format.
    ''' </summary>
    Private Sub numOrderPrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderPrice.DoubleClick

        If numOrderPrice.ReadOnly = True Then Exit Sub
        Dim frmSubConvertCurrency As New frmConvertCurrency
        With frmSubConvertCurrency
            .Text = clsEagle.譯句子("Convert Price")
            .infAmount.Text = lblOrderPrice.Text
            .riToCurrencyID = iInstCurrencyID
            If numOrderPrice.IsNumber = True Then
                .rdToAmount = numOrderPrice.Text
            Else
                .rdToAmount = 0
            End If
            .ryRateAsAt = dteOrderDate.Value
            .rsAmountFormat = sUnitPriceFormat

            .ShowDialog()
            numOrderPrice.Text = Format(.rdToAmount, sUnitPriceFormat)
        End With

    End Sub
    ''' <summary>
    ''' Follows the same flow as the price converter, applied to the fee and using the currency
    ''' format.
    ''' </summary>
    Private Sub numOrderFee_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numOrderFee.DoubleClick

        If numOrderFee.ReadOnly = True Then Exit Sub
        Dim frmSubConvertCurrency As New frmConvertCurrency
        With frmSubConvertCurrency
            .Text = clsEagle.譯句子("Convert Fee")
            .infAmount.Text = lblOrderFee.Text
            .riToCurrencyID = iInstCurrencyID
            If numOrderFee.IsNumber = True Then
                .rdToAmount = numOrderFee.Text
            Else
                .rdToAmount = 0
            End If
            .ryRateAsAt = dteOrderDate.Value
            .rsAmountFormat = sCurrencyFormat

            .ShowDialog()
            numOrderFee.Text = Format(.rdToAmount, sCurrencyFormat)
        End With
    End Sub
    ''' <summary>
    ''' Starts the tutorial topic address, built from the suite's domain, product id and version,
    ''' with the system's default handler. If starting it throws, the same address is shown in a
    ''' message box so it can be opened by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked

        Try
            Process.Start(mdiBusinessSuite.DOMAIN + "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) + "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) + "&TopicID=99")

        Catch ex As Exception

            MsgBox("Error while open Web Browser, please visit '" + mdiBusinessSuite.DOMAIN + "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) + "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) + "&TopicID=99' with other browser")
        End Try

    End Sub
    ''' <summary>
    ''' Calls the payment and ship reads through clsEagle with the current selections only when the
    ''' box becomes checked. sbrDataGuard runs on both check and uncheck.
    ''' </summary>
    Private Sub chkInvoiceAfterInstClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInvoiceAfterInstClear.CheckedChanged

        If chkInvoiceAfterInstClear.Checked = True Then
            With clsEagle
                .讀付款(fcbPaymentMode.SelectedValue)
                .讀運送(fcbShipMethod.SelectedValue)
            End With
        End If

        sbrDataGuard()

    End Sub
    ''' <summary>
    ''' Skipped while an order instruction is being read, because that read sets the date itself.
    ''' </summary>
    Private Sub dteOrderDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteOrderDate.ValueChanged
        If bNotInitialize = False Then Exit Sub
        If bReadInstruction = True Then Exit Sub

        ' bChangeDate tells the customer handler, which may fire when the list reloads, to keep
        ' the ship, payment, order and address selections.
        bChangeDate = True
        ' The ETA is the order date plus piDeliveryIn days from the price grid. With piDeliveryIn
        ' of 3, the ETA falls three days after the order date.
        dteOrderETA.Value = DateAdd(DateInterval.Day, grdProductPrice.piDeliveryIn, dteOrderDate.Value)
        ' The customer id is saved first because the list is reloaded below for the organization
        ' and the new date.
        iLastCustomerID = fcbCustomerWithOfferOrder.SelectedValue
        With fcbCustomerWithOfferOrder
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.顯示客單
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDateAsAt = dteOrderDate.Value.Date
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.顯示客單
            .LoadDataSet()
            .ViewOrCustomerIDZero = True

        End With
        ' The saved customer is restored only when it is a real customer id above 0.
        If iLastCustomerID > 0 Then fcbCustomerWithOfferOrder.SelectedValue = iLastCustomerID
        If bReset = False And bToTextSub = False And bReadInstruction = False Then bInstructionChanged = True
        ' Lowered only after the restore, so any customer change event raised by the restore still
        ' sees it.
        bChangeDate = False

        sbrDataGuard()
    End Sub
    ''' <summary>
    ''' On a tab switch, re-selects the current order. For each attention box with no person
    ''' selected (value 0), it puts back the saved free text. bTabSelect stays raised meanwhile so
    ''' the customer TextChanged handlers skip their work.
    ''' </summary>
    Private Sub tbcCustomerOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcCustomerOrder.SelectedIndexChanged

        If bNotInitialize = True Then
            bTabSelect = True
            fcbOrderNo.SelectedValue = iOrderInstID
            With fcbOrderAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sOrderAttention
                End If
            End With
            'Delivery Tab
            With fcbDeliveryAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sDeliveryAttention
                End If
            End With
            With fcbInvoiceAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sInvoiceAttention
                End If
            End With

            bTabSelect = False
            sbrDataGuard()
        End If

    End Sub
    ''' <summary>
    ''' Shared handler for the instruction text boxes. Any edit made outside a reset, a ToText fill
    ''' or an order read marks the instruction changed.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderRemark.TextChanged, txtDeliveryAddress.TextChanged, txtInvoiceAddress.TextChanged, txtDeliveryTo.TextChanged, txtInvoiceTo.TextChanged
        If bNotInitialize = False Then Exit Sub
        If bReset = True Then Exit Sub
        If bToTextSub = True Then Exit Sub
        If bReadInstruction = True Then Exit Sub

        bInstructionChanged = True
    End Sub
    ''' <summary>
    ''' Changes to the ETA and the note count as item edits, and only while an existing order (id
    ''' above 0) is selected.
    ''' </summary>
    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteOrderETA.ValueChanged, txtOrderNote.TextChanged
        If bNotInitialize = False Then Exit Sub
        If bReset = True Then Exit Sub
        If bToTextSub = True Then Exit Sub
        If CInt(fcbOrderNo.SelectedValue) <= 0 Then Exit Sub

        bItemChanged = True
    End Sub
    ''' <summary>
    ''' Lets the user relabel a control through frmChangeLabel; an empty rsNewText means nothing is
    ''' applied. A change is pushed to the affected control, and clsEagle takes the translation
    ''' dataset again. When rbReverse is set, both grids return to their default column layouts and
    ''' the whole form is retranslated.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmSubChangeLabel As New frmChangeLabel
        With frmSubChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    grdProductPrice.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.隱藏語言
                    grdCustomerOrder.ShowColumn = EagleControlLibrary.CustomerOrderGrid.eGridStyle.CustomerOrder_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills the help dialog from the help tip read for this form's name. The name panel uses the
    ''' product in the order grid and falls back to the price grid's product when that is empty.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmSubHelp As New frmHelp
        With frmSubHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .pnlName
                If grdCustomerOrder.psProductNameNo = "" Then
                    .Text = grdProductPrice.psProductNameNo
                Else
                    .Text = grdCustomerOrder.psProductNameNo
                End If
            End With

            ' The four status panels are filled only when the order grid has rows, from flags set
            ' when the order was loaded.
            If grdCustomerOrder.VisibleRowCount > 0 Then
                With .pnlStatus1
                    If bDepositReceive = True Then
                        .Text = clsEagle.譯句子("Deposit Received")
                    Else
                        .Text = clsEagle.譯句子("No Deposit")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Deposit Received")
                End With

                With .pnlStatus2
                    If bOrderInstPrint = True Then
                        .Text = clsEagle.譯句子("Printed")
                    Else
                        .Text = clsEagle.譯句子("Not yet Print")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if Printed")
                End With

                With .pnlStatus3
                    If bInstStartDelivery = True Then
                        .Text = clsEagle.譯句子("Start Delivery")
                    Else
                        .Text = clsEagle.譯句子("Not yet Delivery")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if start Delivery")
                End With

                With .pnlStatus4
                    If bOrderInstClear = True Then
                        .Text = clsEagle.譯句子("Order Cleared")
                    Else
                        .Text = clsEagle.譯句子("Order open")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if Cleared")
                End With
            End If
            .ShowDialog()
        End With
    End Sub

End Class
