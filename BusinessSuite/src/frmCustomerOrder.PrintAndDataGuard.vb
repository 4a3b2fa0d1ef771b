' Prints a customer order instruction, keeps the order-item editor in step with the price-offer
' and order-item grids, and enables or disables the form's controls according to the order's
' state. The ToText routines copy the current grid row into class-level variables and input boxes
' while holding bToTextSub True, so sbrDataGuard does nothing until they finish; they then leave
' bItemChanged False. sbrToText_ProductPriceGrid calls sbrReadDataSet_CustomerOrderGrid so that a
' price already ordered shows its ordered values, then recomputes totals with
' sbrCalculateExtendedDiscountSum. Charges and discounts are held in the spin boxes as 100 times
' their fractional value. sbrDataGuard reads the status flags (deposit received, printed, delivery
' started, cleared) and the two validation functions to decide which controls are usable.
Option Explicit On 

Imports NebulaClassLibrary.NebulaClass
Imports EagleControlLibrary

Partial Public Class frmCustomerOrder
    Inherits System.Windows.Forms.Form

#Region " 全區常數宣告 "

    '應用程式分類常數

    '戶頭帳號變數

    '共用變數

    '資料列變數

#End Region

#Region " 按鈕事件 "

    ''' <summary>
    ''' Opens the order sheet modally for the selected customer, order and attention contacts. When
    ''' the sheet reports a print, the instruction is marked printed and the item grid is reloaded.
    ''' Whether or not anything was printed, the instruction header is then reread and the guard is
    ''' rerun with the change flags cleared, so the attention boxes and control states come from
    ''' stored data.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim fmCustomerOrderSheet As New frmCustomerOrderSheet

        With fmCustomerOrderSheet
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Customer Order for ") + fcbOrderNo.Text
            .riCustomerID = fcbCustomerWithOfferOrder.SelectedValue
            .riOrderInstID = fcbOrderNo.SelectedValue
            .riOrderPerID = fcbOrderAttention.SelectedValue
            .riDeliveryPerID = fcbDeliveryAttention.SelectedValue
            .riInvoicePerID = fcbInvoiceAttention.SelectedValue
            .fcbCustomerWithOrder.Enabled = False
            .fcbOrderNo.Enabled = False
            .aynOrderInstPrint.Enabled = False
            .ShowDialog()
        End With

        ' rbPrinted is read before Dispose below. After a print, setting bOrderInstPrint True
        ' moves sbrDataGuard into its locked branch, which disables item edits, Update and Print.
        If fmCustomerOrderSheet.rbPrinted = True Then

            bOrderInstPrint = True
            batReload_grdCustomerOrderByOrderInst()
            With grdCustomerOrder
                ' The row count may differ after the reload, so the previous RowIndex is passed
                ' with the last valid index RowCount - 1 to the clsNebula helper before it is
                ' reselected; this step is skipped on an empty grid.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_CustomerOrderGrid()

        End If
        fmCustomerOrderSheet.Dispose()

        With clsEagle
            ' Rereads the instruction so that each attention box whose stored person ID is 0 is
            ' reset and shows the stored attention text in place of a selection.
            .讀客戶訂單指示(fcbOrderNo.SelectedValue)
            With fcbOrderAttention
                If clsEagle.piOrderPerID = 0 Then
                    .ResetBox()
                    sOrderAttention = clsEagle.psOrderAttention
                    .Text = sOrderAttention
                End If
            End With
            With fcbDeliveryAttention
                If clsEagle.piDeliveryPerID = 0 Then
                    .ResetBox()
                    sDeliveryAttention = clsEagle.psDeliveryAttention
                    .Text = sDeliveryAttention
                End If
            End With
            With fcbInvoiceAttention
                If clsEagle.piInvoicePerID = 0 Then
                    .ResetBox()
                    sInvoiceAttention = clsEagle.psInvoiceAttention
                    .Text = sInvoiceAttention
                End If
            End With
        End With

        ' Both change flags are cleared before sbrDataGuard, so the guard runs against the freshly
        ' loaded values. Focus then moves to Next, which the guard enables for any open
        ' instruction that is printed or has items.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        btnNext.Focus()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " 付運記錄事件 "

    ''' <summary>
    ''' Rereads the selected payment mode's fee and charge and moves the difference in charge into
    ''' the order discount, so the discount carries only the current mode's charge.
    ''' </summary>
    Private Sub sbrAddFeeCharge_Payment()

        With clsEagle
            .讀付款(fcbPaymentMode.SelectedValue)
            ' In VB "a = b = False" evaluates as (a = b) = False. The stored fee is therefore
            ' replaced only when it differs from the mode's fee and the fee box holds a number.
            If mPaymentFee = .pmPaymentFee = False And numOrderFee.IsNumber = True Then mPaymentFee = .pmPaymentFee
            If cPaymentCharge <> .pcPaymentCharge Then
                ' Charges are fractions, while the discount box holds 100 times its value. For
                ' example, switching from a 0.02 charge to a 0.05 charge adds 3 to
                ' nudOrderDiscount, and switching back subtracts it again.
                nudOrderDiscount.Value += (.pcPaymentCharge - cPaymentCharge) * 100
                cPaymentCharge = .pcPaymentCharge
            End If
        End With

        sbrVariable()

    End Sub

    ''' <summary>
    ''' Performs the same fee-and-charge adjustment as sbrAddFeeCharge_Payment, driven by the
    ''' selected ship method. cShipCharge and cPaymentCharge are tracked separately, so both charges
    ''' can sit in the discount at once.
    ''' </summary>
    Private Sub sbrAddFeeCharge_Ship()

        With clsEagle
            .讀運送(fcbShipMethod.SelectedValue)
            ' Uses the same precedence as the payment version: the fee is taken only when it
            ' differs and numOrderFee is numeric.
            If mShipFee = .pmShipFee = False And numOrderFee.IsNumber = True Then mShipFee = .pmShipFee
            If cShipCharge <> .pcShipCharge Then
                nudOrderDiscount.Value += (.pcShipCharge - cShipCharge) * 100
                cShipCharge = .pcShipCharge
            End If
        End With

        sbrVariable()

    End Sub

    ''' <summary>
    ''' Loads the selected price offer into the item editor. bToTextSub stays True throughout, so
    ''' sbrDataGuard returns without touching any control.
    ''' </summary>
    Private Sub sbrToText_ProductPriceGrid()

        bToTextSub = True
        '顯示產品價格的資料格欄位
        With grdProductPrice
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Offer No: ") + .psOfferNo
            iPriceID = .piPriceID
            iProductID = .piProductID
            iOfferID = .piOfferID
            ' Offer price, fee and charge are written first. sbrReadDataSet_CustomerOrderGrid
            ' below overwrites them with the ordered values when this price is already an item,
            ' and its note is then replaced again by the offer note.
            numOrderPrice.Text = Format(.pmPrice, sUnitPriceFormat)
            numOrderFee.Text = Format(.pmProductFee, sCurrencyFormat)
            With nudOrderCharge
                ' Text is set to 0 before Value. The charge is shown as 100 times the fraction
                ' held by the grid, so 0.05 becomes 5.
                .Text = 0
                .Value = grdProductPrice.pcProductCharge * 100
            End With
            ' The offer's ship method (and, on the next line, its payment mode) is pushed into the
            ' selector only for a new instruction (order number 0) with a visible offer row and
            ' only while the lock flag is set. Once an instruction is open, sbrDataGuard disables
            ' those selectors while the same flags are set.
            If .VisibleRowCount > 0 And CInt(fcbOrderNo.SelectedValue) = 0 And bLockShip = True Then fcbShipMethod.SelectedValue = .piShipID
            If .VisibleRowCount > 0 And CInt(fcbOrderNo.SelectedValue) = 0 And bLockPayment = True Then fcbPaymentMode.SelectedValue = .piPaymentID
            sbrReadDataSet_CustomerOrderGrid()
            dteOrderETA.Value = DateAdd(DateInterval.Day, .piDeliveryIn, dteOrderDate.Value)
            ' The minimum quantity is the larger of the MOQ and the quantity already cleared, so
            ' an item cannot be cut below either. For example, MOQ 50 with 80 cleared gives a
            ' minimum of 80.
            If .VisibleRowCount > 0 Then numOrderQuantity.NumberMin = Math.Max(.pdProductMOQ, dDeliveryQuantity)
            ' When bNotInitialize is True, dOrderQuantity was just set by
            ' sbrReadDataSet_CustomerOrderGrid. An existing item therefore shows its ordered
            ' quantity (raised to MOQ if lower), and a new one starts at MOQ: 0 ordered with MOQ
            ' 50 shows 50.
            numOrderQuantity.Digit = Format(Math.Max(.pdProductMOQ, dOrderQuantity), sProductQuantityFormat)
            cOfferTax = .pcOfferTax
            cOfferGST = .pcOfferGST
            ' Runs only after the tax and GST rates are stored, because the discounted subtotal
            ' uses cOfferTax and cOfferGST.
            sbrCalculateExtendedDiscountSum()
            txtOrderNote.Text = .ptPriceNote
            pnlProductNameNo.Text = clsEagle.譯縮寫("Selected Product: ") + .psProductNameNo
            pnlTax.Text = clsEagle.譯縮寫("Tax: ") + Format(cOfferTax, sPercentFormat)
            pnlGST.Text = clsEagle.譯縮寫("GST: ") + Format(cOfferGST, sPercentFormat)
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") + .psUnitSign
        End With

        bItemChanged = False
        bToTextSub = False

    End Sub

    ''' <summary>
    ''' Loads the selected order item into the editor. Unlike the offer path, it takes the extended
    ''' and discount totals as stored in the grid rather than recomputing them. Only a visible row
    ''' updates the price, product and offer IDs and sets bPriceInOrder; on an empty grid those keep
    ''' their earlier values.
    ''' </summary>
    Private Sub sbrToText_CustomerOrderGrid()

        bToTextSub = True

        '顯示客戶訂單的資料格欄位
        With grdCustomerOrder
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Order Item: ")
            iOrderID = .piOrderID
            If .VisibleRowCount > 0 Then
                iPriceID = .piPriceID
                iProductID = .piProductID
                iOfferID = .piOfferID
                bPriceInOrder = True
            End If
            dOrderQuantity = .pdOrderQuantity
            dDeliveryQuantity = .pdClearQuantity
            numOrderPrice.Text = Format(.pmOrderPrice, sUnitPriceFormat)
            numOrderFee.Text = Format(.pmOrderFee, sCurrencyFormat)
            With nudOrderCharge
                .Text = 0
                .Value = grdCustomerOrder.pcOrderCharge * 100
            End With
            ' ETA and order quantity come from the order row itself, and NumberMin again uses the
            ' larger of MOQ and the cleared quantity.
            dteOrderETA.Value = .pyOrderETA
            If .VisibleRowCount > 0 Then numOrderQuantity.NumberMin = Math.Max(.pdProductMOQ, dDeliveryQuantity)
            numOrderQuantity.Digit = Format(.pdOrderQuantity, sProductQuantityFormat)
            cOfferTax = .pcOfferTax
            cOfferGST = .pcOfferGST
            numOrderExtended.Text = Format(.pmOrderExtended, sCurrencyFormat)
            numOrderDiscountSum.Text = Format(.pmOrderDiscountSum, sCurrencyFormat)
            txtOrderNote.Text = .ptOrderNote
            bOrderClear = .pbOrderClear
            If .VisibleRowCount > 0 Then
                pnlProductNameNo.Text = clsEagle.譯縮寫("Selected Product: ") + .psProductNameNo
                pnlTax.Text = clsEagle.譯縮寫("Tax: ") + Format(cOfferTax, sPercentFormat)
                pnlGST.Text = clsEagle.譯縮寫("GST: ") + Format(cOfferGST, sPercentFormat)
                pnlUnit.Text = clsEagle.譯縮寫("Unit: ") + .psUnitSign
            End If
        End With

        bItemChanged = False
        bToTextSub = False

    End Sub

    ''' <summary>
    ''' Looks up the current iPriceID among the rows of dtCustomerOrder_Price and copies that item's
    ''' order values into the variables and boxes. Nothing happens unless bNotInitialize is True.
    ''' </summary>
    Private Sub sbrReadDataSet_CustomerOrderGrid()

        If bNotInitialize = True Then
            ' Resets first, so a price with no matching row leaves bPriceInOrder False and the ID
            ' and quantities at 0. The price, fee, charge and note boxes keep whatever the caller
            ' last wrote.
            bPriceInOrder = False
            iOrderID = 0
            dOrderQuantity = 0
            dDeliveryQuantity = 0
            bOrderClear = False

            If grdCustomerOrder.RowCount > 0 Then

                ' The loop does not stop at a match, so if several rows share the PriceID the last
                ' one wins. rwCustomerOrder is declared outside this method, not as a local.
                For Each rwCustomerOrder In grdCustomerOrder.DataSet.Tables("dtCustomerOrder_Price").Rows
                    If iPriceID = CInt(rwCustomerOrder("PriceID")) Then
                        bPriceInOrder = True
                        iOrderID = rwCustomerOrder("OrderID")
                        dOrderQuantity = rwCustomerOrder("OrderQuantity")
                        dDeliveryQuantity = rwCustomerOrder("ClearQuantity")
                        numOrderPrice.Text = Format(CDec(rwCustomerOrder("OrderPrice")), sUnitPriceFormat)
                        numOrderFee.Text = Format(CDec(rwCustomerOrder("OrderFee")), sCurrencyFormat)
                        With nudOrderCharge
                            .Text = 0
                            .Value = CDec(rwCustomerOrder("OrderCharge")) * 100
                        End With
                        txtOrderNote.Text = rwCustomerOrder("OrderNote")
                        bOrderClear = rwCustomerOrder("OrderClear")
                    End If
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the pre-tax extended amount and the after-tax discounted sum from the editor
    ''' boxes through the clsEagle calculators. If any of the five inputs is not a number, both
    ''' totals show 0 instead.
    ''' </summary>
    Private Sub sbrCalculateExtendedDiscountSum()

        If nudOrderDiscount.IsNumber = True And _
            numOrderQuantity.IsNumber = True And _
            numOrderPrice.IsNumber = True And _
            numOrderFee.IsNumber = True And _
            nudOrderCharge.IsNumber = True Then

            '計算總額和優惠總額
            numOrderExtended.Text = Format(clsEagle.算稅前項目小計(numOrderPrice.Text, _
                                                    numOrderFee.Text, _
                                                    nudOrderCharge.Value / 100, _
                                                    numOrderQuantity.Text), _
                                                    sCurrencyFormat)

            ' The charge and discount are divided by 100 to turn the spin-box values back into
            ' fractions, so a discount box of 5 is passed as 0.05. The offer's tax and GST rates
            ' are applied as well.
            numOrderDiscountSum.Text = Format(clsEagle.算稅後項目折扣小計(numOrderPrice.Text, _
                                                    numOrderFee.Text, _
                                                    nudOrderCharge.Value / 100, _
                                                    numOrderQuantity.Text, _
                                                    nudOrderDiscount.Value / 100, _
                                                    cOfferTax, _
                                                    cOfferGST), _
                                             sCurrencyFormat)
        Else

            numOrderExtended.Text = Format(0, sCurrencyFormat)
            numOrderDiscountSum.Text = Format(0, sCurrencyFormat)

        End If

    End Sub

#End Region

#Region " 函式（Function）函式 "

    ''' <summary>
    ''' Returns True only when the discount box reports an error. With no other Return, the function
    ''' otherwise ends with VB's default Boolean False.
    ''' </summary>
    Private Function fxInstructionDataError() As Boolean

        If nudOrderDiscount.IsError Then Return True

    End Function

    Private Function fxItemDataError() As Boolean

        ' Returns True if any item input is in error or the discounted sum has overflowed.
        ' sbrDataGuard needs a False result before it allows Add or Correct.
        If numOrderQuantity.IsError Or _
            numOrderPrice.IsError Or _
            numOrderFee.IsError Or _
            nudOrderCharge.IsError Or _
            numOrderDiscountSum.IsOverflow _
            Then Return True

    End Function
#End Region

#Region " 資料防衛（Data Guard）事件 "

    ''' <summary>
    ''' Sets Enabled on the form's selectors and buttons from the instruction's state. It does
    ''' nothing while a ToText routine is loading, while an instruction is being read or reset, or
    ''' before bNotInitialize becomes True.
    ''' </summary>
    Private Sub sbrDataGuard()

        If bToTextSub = False And _
            bReadInstruction = False And _
            bReset = False And _
            bNotInitialize = True Then

            ' An order number of 0 or less means no instruction is open.
            If CInt(fcbOrderNo.SelectedValue) <= 0 Then

                '訂單指示未開啟時的資料防衛
                fcbFieldWithCustomer.Enabled = True
                fcbCustomerWithOfferOrder.Enabled = True
                fcbOrderNo.Enabled = True
                fcbDeliveryCustomer.Enabled = True
                fcbInvoiceCustomer.Enabled = True
                fcbPaymentMode.Enabled = True
                fcbShipMethod.Enabled = True
                dteOrderDate.Enabled = True
                nudOrderDiscount.Enabled = True
                chkInvoiceAfterInstClear.Enabled = True
                btnNext.Enabled = False

                ' New needs a selected customer, at least one price-offer row and a discount
                ' without error.
                If CInt(fcbCustomerWithOfferOrder.SelectedValue) > 0 And _
                    grdProductPrice.RowCount > 0 And _
                    fxInstructionDataError() = False Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                gbxOrderItem.Enabled = False
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnOrderDeposit.Enabled = False
                btnPrint.Enabled = False

            Else

                '訂單指示開啟時的通用資料防衛
                fcbFieldWithCustomer.Enabled = False
                fcbCustomerWithOfferOrder.Enabled = False
                fcbOrderNo.Enabled = False
                btnNew.Enabled = False
                gbxOrderItem.Enabled = True

                ' Editing stays open only while no deposit has been received, the instruction is
                ' unprinted, delivery has not started and it is not cleared. Any one of these
                ' flags moves it to the locked branch below.
                If bDepositReceive = False And bOrderInstPrint = False And bInstStartDelivery = False And bOrderInstClear = False Then

                    '訂單指示開啟後的未列印、未投入運送、未清空資料防衛
                    fcbDeliveryCustomer.Enabled = True
                    fcbInvoiceCustomer.Enabled = True
                    nudOrderDiscount.Enabled = True
                    chkInvoiceAfterInstClear.Enabled = True

                    ' With no visible offer rows, no further price can be added, so only existing
                    ' items can be corrected or deleted.
                    If grdProductPrice.VisibleRowCount <= 0 Then
                        '項目不許再添加
                        btnAdd.Enabled = False

                        If grdCustomerOrder.VisibleRowCount > 0 Then
                            '有項目時的資料防衛
                            dteOrderDate.Enabled = False
                            btnNext.Enabled = True
                            btnPrint.Enabled = True

                            ' A non-zero deposit amount freezes item removal and edits even though
                            ' bDepositReceive is still False here.
                            If CDec(numOrderInstDeposit.Text) = 0 Then
                                '未收到訂金時的資料防衛
                                btnRemove.Enabled = True
                                If bPriceInOrder = True Then
                                    '已包含在項目
                                    btnCorrect.Enabled = True
                                    btnDelete.Enabled = True
                                Else
                                    '未包括在項目
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                '收到訂金的資料防衛
                                btnRemove.Enabled = False
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            '沒有項目時的資料防衛
                            dteOrderDate.Enabled = True
                            btnNext.Enabled = False
                            btnPrint.Enabled = False
                            btnRemove.Enabled = True
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                    Else
                        '項目可再添加
                        dteOrderDate.Enabled = True

                        ' The order date enabled just above is turned off again when items exist,
                        ' so the date can change only while the instruction has no items.
                        If grdCustomerOrder.VisibleRowCount > 0 Then
                            '有項目時的資料防衛
                            dteOrderDate.Enabled = False
                            btnNext.Enabled = True
                            btnPrint.Enabled = True

                            If CDec(numOrderInstDeposit.Text) = 0 Then
                                '未收到訂金時的資料防衛
                                btnRemove.Enabled = True
                                ' A price already among the items can only be corrected, never
                                ' added again. A new price can be added only when fxItemDataError
                                ' is False.
                                If bPriceInOrder = True Then
                                    '已包含在項目
                                    btnAdd.Enabled = False
                                    If fxItemDataError() = False Then
                                        btnCorrect.Enabled = True
                                    Else
                                        btnCorrect.Enabled = False
                                    End If
                                    btnDelete.Enabled = True
                                Else
                                    '未包含在項目
                                    If fxItemDataError() = False Then
                                        btnAdd.Enabled = True
                                    Else
                                        btnAdd.Enabled = False
                                    End If
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                '收到訂金的資料防衛
                                btnRemove.Enabled = False
                                btnAdd.Enabled = False
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            '沒有項目時的資料防衛
                            dteOrderDate.Enabled = True
                            btnNext.Enabled = False
                            btnRemove.Enabled = True
                            If fxItemDataError() = False Then
                                btnAdd.Enabled = True
                            Else
                                btnAdd.Enabled = False
                            End If
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                            btnPrint.Enabled = False
                        End If
                    End If

                    ' The lock flags keep payment mode and ship method fixed on an open, still
                    ' editable instruction.
                    If bLockPayment = True Then
                        fcbPaymentMode.Enabled = False
                    Else
                        fcbPaymentMode.Enabled = True
                    End If
                    If bLockShip = True Then
                        fcbShipMethod.Enabled = False
                    Else
                        fcbShipMethod.Enabled = True
                    End If
                    If fxInstructionDataError() = False Then
                        btnUpdate.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                    End If

                Else

                    ' Once the instruction is deposited, printed, delivering or cleared, header
                    ' and item edits are locked while Next stays on.
                    fcbDeliveryCustomer.Enabled = False
                    fcbInvoiceCustomer.Enabled = False
                    fcbPaymentMode.Enabled = False
                    fcbShipMethod.Enabled = False
                    dteOrderDate.Enabled = False
                    nudOrderDiscount.Enabled = False
                    chkInvoiceAfterInstClear.Enabled = False
                    btnNext.Enabled = True
                    btnRemove.Enabled = False
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False

                    ' An unprinted instruction, for example one that only has a deposit, can still
                    ' be printed, and can be updated unless delivery has started. Once it is
                    ' printed, neither is allowed.
                    If bOrderInstPrint = False Then
                        If fxInstructionDataError() = False And bInstStartDelivery = False Then
                            btnUpdate.Enabled = True
                        Else
                            btnUpdate.Enabled = False
                        End If
                        btnPrint.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                        btnPrint.Enabled = False
                    End If

                End If
                ' A deposit needs a positive instruction amount, a discount without error, an
                ' unprinted instruction with no delivery started, and an alFinanceTool value of at
                ' least 3. This check runs for every open instruction, whether editable or locked.
                If CDec(numOrderInstAmount.Text) > 0 And fxInstructionDataError() = False And bOrderInstPrint = False And bInstStartDelivery = False And alFinanceTool >= 3 Then
                    btnOrderDeposit.Enabled = True
                Else
                    btnOrderDeposit.Enabled = False
                End If
            End If

        End If

    End Sub

#End Region

End Class
