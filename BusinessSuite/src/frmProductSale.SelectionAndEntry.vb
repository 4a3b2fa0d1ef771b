' Handles the user-input events of the product sale form: choosing the sale-to customer, a sale
' instruction, the ship-to customer, payment and shipping modes, dates, checkboxes, numeric entry
' fields and the context-menu commands. Most handlers are gated by the control's NotSystemChange
' and by form-level flags (bNotInitialize, bReset, bReadInstruction, bToTextSub, bFieldSelect,
' bTabSelect), so changes the form makes to itself are not treated as user edits. A user edit sets
' bInstructionChanged for sale-header fields or bItemChanged for the current line item, and most
' handlers then call sbrDataGuard and often sbrVariable. Choosing a sale number loads it through
' clsEagle, reads clsEagle's properties into the controls while bReadInstruction is True, and then
' reloads both grids.
Imports EagleControlLibrary

Partial Public Class frmProductSale
    Inherits System.Windows.Forms.Form

#Region "Instruction Control"

    Private Sub fcbCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbCustomer.SelectedIndexChanged
        ' Runs only for a user's choice. It is skipped while a field is being selected, while the
        ' form is resetting and before initialisation has finished.
        If fcbCustomer.NotSystemChange And Not bFieldSelect And Not bReset And bNotInitialize Then
            With fcbSaleNo
                ' Value 0 means no customer. The sale-number list is then filtered with -2, the
                ' sale-to text and offer checkbox are cleared, the currency falls back to
                ' mdiBusinessSuite.CURRENCY_ID, and the payment mode is set to 0.
                If CType(fcbCustomer.SelectedValue, Integer) = 0 Then
                    .ViewByCustomerID = -2
                    txtSaleTo.ResetText()
                    chkCustomerOffer.Checked = False
                    iCustomerCurID = mdiBusinessSuite.CURRENCY_ID
                    fcbPaymentMode.SelectedValue = 0
                Else
                    .ViewByCustomerID = CType(fcbCustomer.SelectedValue, Integer)

                    ' The company name, currency id and payment id are read from clsEagle's
                    ' properties right after this call, so the call must come before those reads.
                    clsEagle.讀客戶(CType(fcbCustomer.SelectedValue, Integer))

                    txtSaleTo.Text = clsEagle.psCompanyName
                    iCustomerCurID = clsEagle.piCurrencyID
                    fcbPaymentMode.SelectedValue = clsEagle.piPaymentID
                End If
                ' Both branches have set iCustomerCurID by this point. The symbol taken here is
                ' the one shown in pnlCurrency further down.
                sCurrencySymbol = clsEagle.取貨幣符號(iCustomerCurID)
                ' When the change came from a key-up, the current sale-number selection is kept.
                ' Otherwise it is set to 0, and fcbSaleNo_SelectedIndexChanged ignores that value
                ' because it loads only ids greater than 0.
                If Not bKeyUpEvent Then
                    .SelectedValue = 0
                End If
            End With
            batView_fcbSaleAttention_GetSaleAddress_ByCustomer()

            ' The ship-to customer follows the sale-to customer. Any handler this assignment
            ' raises runs before bInstructionChanged is cleared below, so an edit flag it sets
            ' does not survive.
            fcbSendCustomer.SelectedValue = CType(fcbCustomer.SelectedValue, Integer)
            '1.4.1
            batView_fcbSendAttention_GetSendAddress_BySendCustomer()

            ' Reloads the sale-item grid for the sale instruction now selected, then reloads the
            ' price grid for the new customer as at the sale date.
            batReload_grdProductSaleBySaleInst()
            batReload_grdProductPriceByCustomerIDPriceAsAt()
            sbrToText_ProductPriceGrid()

            ' Choosing a customer by itself is not counted as an unsaved change to the
            ' instruction.
            bInstructionChanged = False

            pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") + sCurrencySymbol

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' fcbCustomer.TextChanged is also handled by Instruction_Changed, so typing in the box runs
    ''' both handlers. Each can set the flag under its own guard.
    ''' </summary>
    Private Sub fcbCustomer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbCustomer.TextChanged
        If fcbCustomer.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bReset Then
            bInstructionChanged = True
        End If
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If fcbCategoryWithProduct.NotSystemChange And bNotInitialize Then
            With grdProductPrice
                ' The category id is converted to Int16. A SelectedValue outside the Int16 range
                ' would throw here.
                .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Int16)
                ' The price grid is filtered by both the category and the current product
                ' name/number search text.
                .ViewByProductNameNo = txtSearchProductNameNo.Text
            End With
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSaleNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbSaleNo.SelectedIndexChanged
        ' Only ids greater than 0 load a sale. Resetting the box to 0 leaves the form as it is.
        If fcbSaleNo.NotSystemChange And CType(fcbSaleNo.SelectedValue, Integer) > 0 And bNotInitialize Then
            With clsEagle
                iSaleInstID = CType(fcbSaleNo.SelectedValue, Integer)
                .讀產品銷售指示(iSaleInstID)
                ' bReadInstruction stays True while the saved values are copied into controls.
                ' Handlers that test Not bReadInstruction therefore do not count these assignments
                ' as edits. It is cleared before the grids are reloaded.
                bReadInstruction = True

                sCurrencySymbol = .取貨幣符號(.piCurrencyID)
                dteSaleDate.Value = .pySaleDate

                If iSaleInstID = 0 Then
                    fcbPaymentMode.SelectedValue = 0
                    fcbShipMethod.SelectedValue = 0
                Else
                    fcbPaymentMode.SelectedValue = .piPaymentID
                    fcbShipMethod.SelectedValue = .piShipID
                End If

                txtCollectionNo.Text = .psCollectionNo
                With nudSaleTax
                    .Text = 0
                    ' The stored rates are fractions that are shown as percentages. For example, a
                    ' pcSaleTax of 0.07 shows as 7 in the up-down box.
                    .Value = clsEagle.pcSaleTax * 100
                End With
                With nudSaleGST
                    .Text = 0
                    .Value = clsEagle.pcSaleGST * 100
                End With
                numSaleSurcharge.Text = Format(.pmSaleSurcharge, sCurrencyFormat)
                With nudSaleDiscount
                    .Text = 0
                    .Value = clsEagle.pcSaleDiscount * 100
                End With

                mSaleInstAmount = .pmSaleInstAmount
                numSaleInstAmount.Text = Format(mSaleInstAmount, sCurrencyFormat)
                ' The taxed subtotal is rounded to iCurrencyDecimal places. With 2 decimals,
                ' 12.3456 becomes 12.35.
                mSaleTaxedTotal = Math.Round(.算產品銷售指示稅後小計(CType(fcbSaleNo.SelectedValue, Integer)), iCurrencyDecimal)

                ' When the "FinanceToolLic" config entry converts to 0, the amount received is
                ' capped at the instruction amount. Otherwise no cap is set here.
                If CType(mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic"), Byte) = Byte.MinValue Then
                    numSaleInstReceived.NumberMax = mSaleInstAmount
                End If

                numSaleInstReceived.Text = Format(.pmSaleInstReceived, sCurrencyFormat)

                ' Any amount received above zero marks collection as started. An amount of exactly
                ' 0 does not.
                If .pmSaleInstReceived > Decimal.Zero Then
                    bSaleCollectionStart = True
                Else
                    bSaleCollectionStart = False
                End If

                txtSaleTo.Text = clsEagle.psSaleTo
                chkCustomerOffer.Checked = .pbUseOfferPrice
                With fcbSaleAttention
                    ' A person id of 0 means the attention was typed as free text. The box is
                    ' reset and the saved text is put back. That text is also kept in
                    ' sSaleAttention so a tab change can restore it.
                    If clsEagle.piSalePerID = 0 Then
                        .ResetBox()
                        sSaleAttention = clsEagle.psSaleAttention
                        .Text = sSaleAttention
                    Else
                        .SelectedValue = clsEagle.piSalePerID
                    End If
                End With
                txtSaleAddress.Text = .ptSaleAddress
                ' txtSendTo is assigned after the ship-to selection. The saved name therefore
                ' overwrites any name a handler raised by the selection writes.
                fcbSendCustomer.SelectedValue = clsEagle.piSendCusID
                txtSendTo.Text = clsEagle.psSendTo
                With fcbSendAttention
                    If clsEagle.piSendPerID = 0 Then
                        .ResetBox()
                        sSendAttention = clsEagle.psSendAttention
                        .Text = sSendAttention
                    Else
                        .SelectedValue = clsEagle.piSendPerID
                    End If
                End With
                txtSendAddress.Text = .ptSendAddress

                txtSaleRemark.Text = .ptSaleRemark

                bSaleInstPrint = .pbSaleInstPrint
                bSaleCollectionDone = .pbSaleCollectionDone
                bReadInstruction = False
            End With

            ' The adjustment limit uses the rate from the base currency to iCustomerCurID on the
            ' sale date. iCustomerCurID keeps whatever value the customer selection last set,
            ' because this handler does not assign it.
            mAdjustmentLimit = clsEagle.算兌換率調整值(clsEagle.算日期之貨幣兌換率(mdiBusinessSuite.CURRENCY_ID, iCustomerCurID, dteSaleDate.Value.Date), iCurrencyDecimal, 3)

            batReload_grdProductPriceByCustomerIDPriceAsAt()
            sbrToText_ProductPriceGrid()

            batReload_grdProductSaleBySaleInst()
            ' Text fields are filled from the sale grid only when it has rows. With an empty grid,
            ' the item fields keep their current contents.
            If grdProductSale.VisibleRowCount > 0 Then
                sbrToText_ProductSaleGrid()
            End If
            ' Loading a saved instruction leaves nothing unsaved.
            bInstructionChanged = False

            pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") + sCurrencySymbol
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSendCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbSendCustomer.SelectedIndexChanged
        ' Not bTabSelect stops this handler from running when the tab handler re-applies
        ' selections.
        If fcbSendCustomer.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bTabSelect Then
            With txtSendTo
                ' A positive id fills the ship-to name from clsEagle after reading that customer.
                ' Any other value clears the name.
                If CType(fcbSendCustomer.SelectedValue, Integer) > 0 Then
                    clsEagle.讀客戶(CType(fcbSendCustomer.SelectedValue, Integer))
                    .Text = clsEagle.psCompanyName
                Else
                    .ResetText()
                End If
            End With
            '1.4.1
            batView_fcbSendAttention_GetSendAddress_BySendCustomer()

            ' This counts as an edit only when the selection did not come from loading a saved
            ' instruction.
            If Not bReadInstruction Then bInstructionChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSendCustomer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbSendCustomer.TextChanged
        If fcbSendCustomer.NotSystemChange And Not bFieldSelect And bNotInitialize AndAlso Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

    Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbPaymentMode.SelectedIndexChanged
        If fcbPaymentMode.NotSystemChange And bNotInitialize Then
            ' The payment fee is recalculated even during a reset or a load. Only the edit flag is
            ' skipped in those cases.
            sbrAddFeeCharge_Payment()
            If Not bReset And Not bToTextSub And Not bReadInstruction Then bInstructionChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbShipMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbShipMethod.SelectedIndexChanged
        If fcbShipMethod.NotSystemChange And bNotInitialize Then
            ' The shipping fee is recalculated even during a reset or a load. Only the edit flag
            ' is skipped in those cases.
            sbrAddFeeCharge_Ship()
            If Not bReset And Not bToTextSub And Not bReadInstruction Then bInstructionChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles both typed text and list selections. The text is kept in sSaleAttention so
    ''' tbcProductSale_SelectedIndexChanged can restore free-typed text.
    ''' </summary>
    Private Sub fcbSaleAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbSaleAttention.TextChanged, fcbSaleAttention.SelectedIndexChanged
        If fcbSaleAttention.NotSystemChange And bNotInitialize Then
            sSaleAttention = fcbSaleAttention.Text
            If Not bReset And Not bReadInstruction Then bInstructionChanged = True
        End If
    End Sub

    Private Sub fcbSendAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fcbSendAttention.TextChanged, fcbSendAttention.SelectedIndexChanged
        If fcbSendAttention.NotSystemChange And bNotInitialize Then
            ' Keeps the typed or selected ship-to attention in sSaleAttention's counterpart,
            ' sSendAttention, for the same tab-change restore.
            sSendAttention = fcbSendAttention.Text
            If Not bReset And Not bReadInstruction Then bInstructionChanged = True
        End If
    End Sub

    Private Sub numSaleSurcharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleSurcharge.TextChanged
        If fcbSaleNo.NotSystemChange And Not bReset And Not bReadInstruction And bNotInitialize Then
            ' A surcharge edit marks the header as changed and runs sbrDataGuard, but not
            ' sbrVariable.
            bInstructionChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub numSaleSurcharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleSurcharge.LostFocus
        ' The text is converted only when the control reports no error, because CType to Decimal
        ' throws on non-numeric text. With a two-decimal format, 5 becomes 5.00.
        If numSaleSurcharge.NotError Then
            numSaleSurcharge.Text = Format(CType(numSaleSurcharge.Text, Decimal), sCurrencyFormat)
        End If
    End Sub

    Private Sub numSaleInstReceived_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleInstReceived.LostFocus
        If numSaleInstReceived.NotError Then
            numSaleInstReceived.Text = Format(CType(numSaleInstReceived.Text, Decimal), sCurrencyFormat)
        End If
    End Sub

    Private Sub numSaleItemNumber_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
     Handles numSaleQuantity.TextChanged, numSalePrice.TextChanged, numSaleFee.TextChanged, nudSaleCharge.TextChanged, nudSaleDiscount.TextChanged, nudSaleGST.TextChanged, nudSaleTax.TextChanged
        ' One handler serves the item fields and the header percentages. Totals are recalculated
        ' first on every user edit.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            sbrCalculateExtendedDiscountSum()
            Dim wSenderName As String = CType(sender, Control).Name
            ' Discount, tax and GST belong to the sale header, so they mark the instruction as
            ' changed. Every other sender, including nudSaleCharge, marks only the item, and only
            ' when a saved sale is selected.
            If wSenderName = "nudSaleDiscount" Or wSenderName = "nudSaleTax" Or wSenderName = "nudSaleGST" Then
                bInstructionChanged = True
            Else
                If CType(fcbSaleNo.SelectedValue, Integer) > 0 Then bItemChanged = True
            End If
        End If
        ' sbrDataGuard runs on every change, including changes made during a reset or a load.
        sbrDataGuard()
    End Sub

    Private Sub numSaleQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleQuantity.LostFocus
        If numSaleQuantity.NotError Then
            ' Quantity uses sProductQuantityFormat rather than the currency format. The text is
            ' converted only when NotError holds.
            numSaleQuantity.Text = Format(CType(numSaleQuantity.Text, Decimal), sProductQuantityFormat)
        End If
    End Sub

    Private Sub numSalePrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSalePrice.LostFocus
        If numSalePrice.NotError Then
            ' Unit price uses sUnitPriceFormat rather than the currency format. The text is
            ' converted only when NotError holds.
            numSalePrice.Text = Format(CType(numSalePrice.Text, Decimal), sUnitPriceFormat)
        End If
    End Sub

    Private Sub numSaleFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleFee.LostFocus
        If numSaleFee.NotError Then
            numSaleFee.Text = Format(CType(numSaleFee.Text, Decimal), sCurrencyFormat)
        End If
    End Sub

    Private Sub numSalePrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSalePrice.DoubleClick
        ' The conversion dialog opens only when the field is editable. The dialog receives the
        ' customer's currency as the target, the sale date for the rate, and the current price, or
        ' 0 if the field is not a number.
        If Not numSalePrice.ReadOnly Then
            Dim wfrmConvertCurrency As New frmConvertCurrency
            With wfrmConvertCurrency
                .Text = clsEagle.譯句子("Convert Price")
                .infAmount.Text = lblSalePrice.Text
                .riToCurrencyID = iCustomerCurID
                If numSalePrice.IsNumber Then
                    .rdToAmount = CDec(numSalePrice.Text)
                Else
                    .rdToAmount = 0
                End If
                .ryRateAsAt = dteSaleDate.Value
                .rsAmountFormat = sUnitPriceFormat
                .ShowDialog()
                ' ShowDialog blocks until the dialog closes. The price is overwritten only when
                ' the dialog sets rbConvert.
                If .rbConvert Then numSalePrice.Text = Format(.rdToAmount, sUnitPriceFormat)
            End With
        End If
    End Sub

    Private Sub numSaleFee_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numSaleFee.DoubleClick
        ' Works like the price conversion, but for the fee, using sCurrencyFormat.
        If Not numSaleFee.ReadOnly Then
            Dim wfrmConvertCurrency As New frmConvertCurrency
            With wfrmConvertCurrency
                .Text = clsEagle.譯句子("Convert Fee")
                .infAmount.Text = lblSaleFee.Text
                .riToCurrencyID = iCustomerCurID
                If numSaleFee.IsNumber Then
                    .rdToAmount = CDec(numSaleFee.Text)
                Else
                    .rdToAmount = 0
                End If
                .ryRateAsAt = dteSaleDate.Value
                .rsAmountFormat = sCurrencyFormat
                .ShowDialog()
                ' The fee is written back only when the dialog sets rbConvert.
                If .rbConvert Then numSaleFee.Text = Format(.rdToAmount, sCurrencyFormat)
            End With
        End If

    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' The tutorial address is built from mdiBusinessSuite's domain, product id and
            ' version. If the browser fails to start, the same address is shown in a message box
            ' so it can be opened by hand.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=98")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=98" & "' with other browser")
        End Try
    End Sub

#End Region

#Region "Date & Checkbox Control"

    Private Sub dteSaleDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dteSaleDate.ValueChanged
        If bNotInitialize Then
            ' Prices are reloaded as at the new sale date.
            batReload_grdProductPriceByCustomerIDPriceAsAt()
            sbrToText_ProductPriceGrid()
            If Not bDateMustSequent Then
                With dteProductStoreDate
                    ' MinDate is set before Value. Because Value.Date is never later than Value,
                    ' the new value always satisfies the new minimum. Setting this value also
                    ' raises the store-date handler that can mark the item as changed.
                    .MinDate = dteSaleDate.Value.Date
                    .Value = dteSaleDate.Value
                End With
            End If
            If Not bReset And Not bToTextSub And Not bReadInstruction Then bInstructionChanged = True

            sbrDataGuard()
        End If
    End Sub

    Private Sub chkCustomerOffer_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCustomerOffer.CheckedChanged
        If bNotInitialize Then
            ' The price grid is reloaded so that the new checkbox state takes effect in the shown
            ' prices.
            batReload_grdProductPriceByCustomerIDPriceAsAt()
            sbrToText_ProductPriceGrid()
            sbrDataGuard()
        End If
    End Sub

    Private Sub chkShowCollectionDone_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowCollectionDone.CheckedChanged
        If bNotInitialize Then
            With fcbSaleNo
                .DisplayField = FieldComboBox.eField.NoAndAmountDesc
                If chkShowCollectionDone.Checked Then
                    ' Switches the sale-number list between fully collected and open sales, then
                    ' reloads its data.
                    .FindByDone = FieldComboBox.eBoolean.TrueValue
                Else
                    .FindByDone = FieldComboBox.eBoolean.FalseValue
                End If
                .DisplayField = FieldComboBox.eField.NoAndAmountDesc
                .LoadDataSet()

                ' The customer filter is re-applied after the reload, using the same -2 rule as
                ' the customer selection.
                If CType(fcbCustomer.SelectedValue, Integer) = 0 Then
                    .ViewByCustomerID = -2
                Else
                    .ViewByCustomerID = CType(fcbCustomer.SelectedValue, Integer)
                End If
                If Not bKeyUpEvent Then
                    .SelectedValue = 0
                End If
            End With
        End If
    End Sub

    Private Sub chkShipFromStock_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShipFromStock.CheckedChanged
        If chkShipFromStock.Checked Then
            ' The store date can be edited only when goods ship from stock.
            dteProductStoreDate.Enabled = True
        Else
            dteProductStoreDate.Enabled = False
        End If

        If bNotInitialize And Not bReset Then
            With grdProductPrice
                If .VisibleRowCount > 0 Then
                    ' The product's MOQ becomes the minimum quantity whenever the price grid has
                    ' rows.
                    numSaleQuantity.NumberMin = .pdProductMOQ
                    numSaleQuantity.Text = Format("0", sProductQuantityFormat)
                    If chkShipFromStock.Checked And Not bIntangibleItem Then
                        ' When shipping a tangible item from stock, the maximum is the stock
                        ' balance plus any quantity already on this sale. For example, a balance
                        ' of 10 with 4 already in the sale allows up to 14.
                        If bProductInSale Then
                            numSaleQuantity.NumberMax = dSaleQuantity + dProductBalance
                            numSaleQuantity.Text = Format(dSaleQuantity, sProductQuantityFormat)
                        Else
                            numSaleQuantity.NumberMax = dProductBalance
                            numSaleQuantity.Text = Format(.pdProductMOQ, sProductQuantityFormat)
                        End If
                    Else
                        ' Without a stock limit, the maximum is set very high. The quantity shown
                        ' is the existing sale quantity, or else the MOQ.
                        numSaleQuantity.NumberMax = 9999999999999.99D
                        If bProductInSale Then
                            numSaleQuantity.Text = Format(dSaleQuantity, sProductQuantityFormat)
                        Else
                            numSaleQuantity.Text = Format(.pdProductMOQ, sProductQuantityFormat)
                        End If
                    End If
                Else
                    ' With no product rows there is no MOQ, so the limits are widened and the
                    ' quantity defaults to 1.
                    numSaleQuantity.NumberMax = 9999999999999.99D
                    numSaleQuantity.NumberMin = Decimal.Zero
                    numSaleQuantity.Text = Format(1, sProductQuantityFormat)
                End If
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub numSaleInstReceived_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numSaleInstReceived.TextChanged
        If bNotInitialize And Not bReset And Not bReadInstruction Then
            ' With bFinanceToolLic, a received-amount edit clears the flag, which also discards
            ' any earlier pending header change. Without it, the edit counts as a header change.
            If bFinanceToolLic Then
                bInstructionChanged = False
            Else
                bInstructionChanged = True
            End If
            sbrDataGuard()
        End If
    End Sub

#End Region

#Region "Total Control"

    Private Sub tbcProductSale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcProductSale.SelectedIndexChanged
        If bNotInitialize Then
            ' bTabSelect is held True while selections are re-applied, so the ship-to handler does
            ' not treat them as user choices.
            bTabSelect = True
            fcbSaleNo.SelectedValue = iSaleInstID
            With fcbSaleAttention
                ' When no person is selected, the free-typed attention is restored from
                ' sSaleAttention.
                If CType(.SelectedValue, Integer) = 0 Then
                    .ResetBox()
                    .Text = sSaleAttention
                End If
            End With

            With fcbSendCustomer

            End With

            With fcbSendAttention
                ' When no person is selected, the free-typed ship-to attention is restored from
                ' sSendAttention.
                If CType(.SelectedValue, Integer) = 0 Then
                    .ResetBox()
                    .Text = sSendAttention
                End If
            End With

            bTabSelect = False

            sbrDataGuard()
        End If
    End Sub

    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As EventArgs) _
     Handles txtSaleRemark.TextChanged, txtSendAddress.TextChanged, txtSaleAddress.TextChanged, txtCollectionNo.TextChanged, fcbCustomer.TextChanged
        ' Edits to these header text fields mark the instruction as changed, except during a
        ' reset, a text refresh or a load.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

    Private Sub txtSaleNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteProductStoreDate.ValueChanged, txtSaleNote.TextChanged
        ' The store date and item note belong to the line item. They mark it as changed only when
        ' a saved sale is selected.
        If bNotInitialize And Not bReset And Not bToTextSub And CType(fcbSaleNo.SelectedValue, Integer) > 0 Then bItemChanged = True
    End Sub

#End Region

#Region "Commands Control"

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim wfrmChangeLabel As New frmChangeLabel
        With wfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means nothing changed. Otherwise the dialog's results are applied
            ' to the affected control and clsEagle's translation set is refreshed.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' When rbReverse is set, both grids' column styles are re-applied and the whole
                ' form is translated again.
                If .rbReverse Then
                    grdProductPrice.ShowColumn = ProductPriceGrid.eGridStyle.Quantity_Unit_Credit_SellPriceTAX_Sur_DisPer
                    grdProductSale.ShowColumn = ProductSaleGrid.eGridStyle.OfferUnitNumber
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim wfrmHelp As New frmHelp
        With wfrmHelp
            ' Help is read by the form's name. The title and note are then read from clsEagle's
            ' properties.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                ' The product name comes from the sale grid, or from the price grid when the sale
                ' grid has none.
                If grdProductSale.psProductNameNo = "" Then
                    .Text = grdProductPrice.psProductNameNo
                Else
                    .Text = grdProductSale.psProductNameNo
                End If
            End With
            If numSaleQuantity.IsNumber Then
                With .pnlStatus1
                    ' Stock is lacking only when shipping a tangible item from stock and either
                    ' the entered quantity or dQuantityOut exceeds the balance. For example, a
                    ' balance of 5 and a quantity of 6 shows "Lack stock".
                    If chkShipFromStock.Checked And (CDec(numSaleQuantity.Text) > dProductBalance Or dQuantityOut > dProductBalance) And Not bIntangibleItem Then
                        .Text = clsEagle.譯句子("Lack stock")
                    Else
                        .Text = clsEagle.譯句子("Enough stock")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add or increase quantity if Lack stock.")
                End With
                With .pnlStatus2
                    ' The MOQ check compares with the entered quantity. An MOQ of 10 and a
                    ' quantity of 8 shows "Below MOQ".
                    If dProductMOQ > CDec(numSaleQuantity.Text) Then
                        .Text = clsEagle.譯句子("Below MOQ")
                    Else
                        .Text = clsEagle.譯句子("Meet MOQ")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Add or Correct if below MOQ (Minimum Order Quantity).")
                End With
            Else
                .pnlStatus1.Text = ""
                .pnlStatus2.Text = ""
            End If

            ' The print and payment status panels are filled only when the sale grid has rows.
            ' Otherwise they keep their default text.
            If grdProductSale.VisibleRowCount > 0 Then
                With .pnlStatus3
                    If bSaleInstPrint Then
                        .Text = clsEagle.譯句子("Sale Printed")
                    Else
                        .Text = clsEagle.譯句子("Not yet Print")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Printed")
                End With
                With .pnlStatus4
                    If bSaleCollectionStart Then
                        .Text = clsEagle.譯句子("Start Receive Payment")
                    Else
                        .Text = clsEagle.譯句子("Not yet Receive Payment")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Start Receive Payment")
                End With
                With .pnlStatus5
                    If bSaleCollectionDone Then
                        .Text = clsEagle.譯句子("Fully paid")
                    Else
                        .Text = clsEagle.譯句子("Not fully pay")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Fully paid")
                End With
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

End Class
