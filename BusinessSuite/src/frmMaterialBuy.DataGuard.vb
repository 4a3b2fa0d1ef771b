' Keeps the purchase-entry part of frmMaterialBuy consistent. Two transfer routines copy the
' selected row of grdMaterialCost (a supplier quotation) or of grdMaterialBuy (an item already in
' the buy) into the editing controls, deriving a warehouse date, a converted cost, percentage
' fields and a minimum quantity from stock figures. Both set bToTextSub while they work, so
' sbrDataGuard, which enables or disables inputs and buttons from the current state, does nothing
' while the controls are being filled. Form-level fields such as bMaterialInBuy, dBuyQuantity,
' dQuantityOut, dMaterialBalance and bIntangibleItem carry state from the transfers to the guard.
Option Explicit On 

Partial Public Class frmMaterialBuy
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " TransferToText "

    ''' <summary>
    ''' Loads the selected quotation row into the item and instruction controls. It also decides,
    ''' from the stock balance, how far the quantity may be lowered when this material is already in
    ''' the buy.
    ''' </summary>
    Private Sub sbrToText_MaterialCostGrid()

        ' sbrDataGuard returns at once while this flag is True, so the many control assignments
        ' below cannot re-run it halfway through loading. The flag is cleared again at the end.
        bToTextSub = True
        With grdMaterialCost
            ' The grid's p-prefixed properties read below are only meaningful after
            ' TransferToVariable has filled them from the current row.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Quotation No: ") & .psQuoteNo
            iMaterialID = .piMaterialID
            'Instruction Data
            If .VisibleRowCount > 0 And CInt(fcbBuyNo.SelectedValue) = 0 Then
                fcbShipMethod.SelectedValue = .piShipID
                fcbPaymentMode.SelectedValue = .piPaymentID
            End If

            bIntangibleItem = .pbIntangibleItem
            ' Disable Ship_to_Stock if material is Service or asset
            sbrDisableShipToStock(bIntangibleItem)
            With dteWarehouseDate
                If bDateMustSequent Then
                    ' With sequential dates, the warehouse date may not precede the MinDate
                    ' returned by clsEagle for this material. The default is the buy date plus
                    ' piShipIn days, raised to MinDate if that is later. With ship-in 7 and
                    ' MinDate 5 days after the buy date, the value becomes buy date plus 7; with
                    ' MinDate 10 days after, it becomes MinDate.
                    .MinDate = clsEagle.取材料倉庫_最後庫存日(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
                    If .MinDate <= DateAdd(DateInterval.Day, grdMaterialCost.piShipIn, dteBuyDate.Value.Date) Then
                        .Value = DateAdd(DateInterval.Day, grdMaterialCost.piShipIn, dteBuyDate.Value.Date)
                    Else
                        .Value = .MinDate
                    End If
                Else
                    .MinDate = #1/1/2000#
                    .Value = DateAdd(DateInterval.Day, grdMaterialCost.piShipIn, dteBuyDate.Value.Date)
                End If
            End With
            With chkShipToStock
                ' Stock shipping is possible only for tangible items under the warehousing
                ' licence. In that case the configured default bOptionShipToStock applies.
                If bIntangibleItem = False And bWarehousingLic Then
                    .Checked = bOptionShipToStock
                Else
                    .Checked = False
                End If
            End With
            ' Must run before the quantity logic below, because it sets bMaterialInBuy,
            ' dBuyQuantity and the ship-to-stock box for a material already in the buy.
            sbrReadDataSet_MaterialBuyGrid()
            ' get current currency cost
            If chkSupplierQuote.Checked = False And .piCurrencyID <> iSupplierCurID Then
                numBuyCost.Text = Format(clsEagle.算日期之貨幣兌換(.piCurrencyID, .pmCost, iSupplierCurID, dteBuyDate.Value), sUnitCostFormat)
                numBuyFee.Text = Format(clsEagle.算日期之貨幣兌換(.piCurrencyID, .pmMaterialFee, iSupplierCurID, dteBuyDate.Value), sCurrencyFormat)
            Else
                numBuyCost.Text = Format(.pmCost, sUnitCostFormat)
                numBuyFee.Text = Format(.pmMaterialFee, sCurrencyFormat)
            End If
            With nudBuyCharge
                .Text = 0
                ' Charges, tax and GST are held as fractions but edited as percentages. A charge
                ' of 0.05 shows as 5, and sbrCalculateExtendedDiscountSum divides by 100 again.
                .Value = grdMaterialCost.pcMaterialCharge * 100
            End With
            nudBuyCharge.ResetText()
            ' Tax and GST from the quotation are copied only for a buy that has not been saved
            ' yet.
            If CInt(fcbBuyNo.SelectedValue) <= 0 Then
                With nudBuyTax
                    .Text = 0
                    .Value = grdMaterialCost.pcQuoteTax * 100
                End With
                With nudBuyGST
                    .Text = 0
                    .Value = grdMaterialCost.pcQuoteGST * 100
                End With
            End If
            If .VisibleRowCount > 0 Then
                If CInt(fcbBuyNo.SelectedValue) <= 0 Then
                    fcbPaymentMode.SelectedValue = .piPaymentID
                    fcbShipMethod.SelectedValue = .piShipID
                End If

                ' The value from clsEagle.取材料庫存 is kept in dMaterialBalance. sbrDataGuard compares
                ' it with dQuantityOut and dBuyQuantity to allow Correct and Delete.
                dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
                ' not all material/item was ship to stock or All item in buy is cancel, so the amount can't over
                If chkShipToStock.Checked And bIntangibleItem = False Then
                    If bMaterialInBuy Then
                        ' When the item is already bought into stock, lowering the quantity
                        ' removes stock, so the minimum is raised until the removal fits the
                        ' balance. For example, with dBuyQuantity 10, MOQ 2 and balance 5: 5 >= 8
                        ' fails, so the minimum is 10 - 5 = 5. With balance 9 the minimum stays at
                        ' the MOQ of 2.
                        If dMaterialBalance >= dBuyQuantity - .pdMaterialMOQ Then
                            numBuyQuantity.NumberMin = .pdMaterialMOQ
                        Else
                            numBuyQuantity.NumberMin = dBuyQuantity - dMaterialBalance
                        End If
                        numBuyQuantity.Digit = Format(dBuyQuantity, sMaterialQuantityFormat)
                    Else
                        numBuyQuantity.NumberMin = .pdMaterialMOQ
                        numBuyQuantity.Digit = Format(.pdMaterialMOQ, sMaterialQuantityFormat)
                    End If
                    'All material/item was Ship to stock or Service
                Else
                    numBuyQuantity.NumberMin = .pdMaterialMOQ
                    If bMaterialInBuy Then
                        numBuyQuantity.Digit = Format(dBuyQuantity, sMaterialQuantityFormat)
                    Else
                        numBuyQuantity.Digit = Format(.pdMaterialMOQ, sMaterialQuantityFormat)
                    End If

                End If
            Else
                ' With no quotation rows there is no MOQ, so any quantity is allowed and 1 is
                ' shown.
                numBuyQuantity.NumberMin = 0
                numBuyQuantity.Digit = Format(1, sMaterialQuantityFormat)
            End If

            ' Recomputes the totals and dQuantityOut from the values just loaded.
            sbrCalculateExtendedDiscountSum()
            txtBuyNote.Text = .ptCostNote
            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With

        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Loads the selected buy-item row into the item controls and sets bMaterialInBuy, dBuyQuantity
    ''' and the stock-based quantity minimum used later by sbrDataGuard.
    ''' </summary>
    Private Sub sbrToText_MaterialBuyGrid()

        bToTextSub = True
        With grdMaterialBuy
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Buy Item:")
            iBuyID = .piBuyID
            bIntangibleItem = .pbIntangibleItem
            sbrDisableShipToStock(bIntangibleItem)
            ' bMaterialInBuy is only ever set True here. An empty grid leaves it and iMaterialID
            ' at their previous values.
            If .VisibleRowCount > 0 Then
                iMaterialID = .piMaterialID
                bMaterialInBuy = True
            End If
            numBuyCost.Text = Format(.pmBuyCost, sUnitCostFormat)
            numBuyFee.Text = Format(.pmBuyFee, sCurrencyFormat)
            With nudBuyCharge
                .Text = 0
                .Value = grdMaterialBuy.pcBuyCharge * 100
            End With
            If .VisibleRowCount > 0 Then
                If bWarehousingLic Then
                    chkShipToStock.Checked = .pbShipToStock
                End If
                dBuyQuantity = .pdBuyQuantity
                dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
                ' The MOQ here is looked up from clsEagle for the current supplier, material and
                ' buy date, unlike the quotation transfer, which uses the grid's pdMaterialMOQ.
                dMaterialMOQ = clsEagle.取材料最少購買數(fcbSupplier.SelectedValue, iMaterialID, dteBuyDate.Value)
                If bDateMustSequent Then
                    dteWarehouseDate.MinDate = clsEagle.取材料倉庫_最後庫存日(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
                Else
                    ' Without sequential dates the warehouse date is reset to the buy date itself,
                    ' with no ship-in offset. With sequential dates only the lower bound is moved
                    ' and the value is kept.
                    dteWarehouseDate.MinDate = #1/1/2000#
                    dteWarehouseDate.Value = dteBuyDate.Value
                End If
                ' not all material/item was ship to stock or All item in buy is cancel, so the amount can't over
                If chkShipToStock.Checked And bIntangibleItem = False Then
                    ' Same bound as in the quotation transfer, using the saved pdBuyQuantity. With
                    ' 10 bought, MOQ 2 and balance 3, the minimum becomes 7, so at most 3 units
                    ' can be taken back out of stock.
                    If dMaterialBalance >= .pdBuyQuantity - dMaterialMOQ Then
                        numBuyQuantity.NumberMin = dMaterialMOQ
                    Else
                        numBuyQuantity.NumberMin = .pdBuyQuantity - dMaterialBalance
                    End If
                    'All material/item was Ship to stock or Service
                Else
                    numBuyQuantity.NumberMin = dMaterialMOQ
                End If

                numBuyQuantity.Digit = Format(dBuyQuantity, sMaterialQuantityFormat)
            Else
                If bWarehousingLic Then
                    chkShipToStock.Checked = bOptionShipToStock
                End If
                numBuyQuantity.Digit = Format(1, sMaterialQuantityFormat)
            End If

            ' Right after loading, the entered quantity equals the saved one, so no quantity is
            ' pending removal.
            dQuantityOut = 0
            txtBuyNote.Text = .ptBuyNote

            numBuyExtended.Text = Format(.pmBuyExtended, sCurrencyFormat)
            numBuyDiscountSum.Text = Format(.pmBuyDiscountSum, sCurrencyFormat)
            If grdMaterialBuy.VisibleRowCount > 0 Then
                pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
                pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
            End If
        End With

        bItemChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region "item / instruction sub"

    ''' <summary>
    ''' Recalculates the pre-tax extended amount and the after-tax discounted sum through clsEagle.
    ''' It also sets dQuantityOut, the amount by which the entered quantity is below the saved
    ''' dBuyQuantity.
    ''' </summary>
    Private Sub sbrCalculateExtendedDiscountSum()

        ' If any input is not a number, both totals show zero and dQuantityOut is 0, so a
        ' half-typed value never reaches the calculation.
        If nudBuyDiscount.IsNumber And nudBuyTax.IsNumber And nudBuyGST.IsNumber And numBuyQuantity.IsNumber And numBuyCost.IsNumber And numBuyFee.IsNumber And nudBuyCharge.IsNumber Then
            numBuyExtended.Text = Format(clsEagle.算稅前項目小計(CDec(numBuyCost.Text), CDec(numBuyFee.Text), nudBuyCharge.Value / 100, CDec(numBuyQuantity.Text), 0), sCurrencyFormat)
            numBuyDiscountSum.Text = Format(clsEagle.算稅後項目折扣小計(CDec(numBuyCost.Text), CDec(numBuyFee.Text), nudBuyCharge.Value / 100, CDec(numBuyQuantity.Text), nudBuyDiscount.Value / 100, nudBuyTax.Value / 100, nudBuyGST.Value / 100, 0), sCurrencyFormat)
            ' With 10 already bought and 7 entered, dQuantityOut is 3. sbrDataGuard enables
            ' Correct only if dMaterialBalance covers those 3.
            dQuantityOut = dBuyQuantity - CDec(numBuyQuantity.Text)
        Else
            numBuyExtended.Text = Format(0, sCurrencyFormat)
            numBuyDiscountSum.Text = Format(0, sCurrencyFormat)
            dQuantityOut = 0
        End If

    End Sub

    ''' <summary>
    ''' Finds whether the current iMaterialID already has a row in the buy's dtMaterialBuy table and
    ''' copies its BuyID, quantity and ship-to-stock flag. If several rows match, the last one wins.
    ''' </summary>
    Private Sub sbrReadDataSet_MaterialBuyGrid()

        ' Does nothing before initialization. In that case the previous bMaterialInBuy, iBuyID and
        ' dBuyQuantity stay as they were.
        If bNotInitialize Then
            ' Resets first so that a material not found in the buy leaves no stale values from an
            ' earlier selection.
            bMaterialInBuy = False
            iBuyID = 0
            dBuyQuantity = 0
            If grdMaterialBuy.RowCount > 0 Then
                For Each rwMaterialBuy In grdMaterialBuy.DataSet.Tables("dtMaterialBuy").Rows
                    If iMaterialID = CInt(rwMaterialBuy("MaterialID")) Then
                        bMaterialInBuy = True
                        iBuyID = rwMaterialBuy("BuyID")
                        dBuyQuantity = rwMaterialBuy("BuyQuantity")
                        chkShipToStock.Checked = rwMaterialBuy("ShipToStock")
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Under the warehousing licence, an intangible item unticks and disables stock shipping and
    ''' the warehouse date. A tangible item ticks the box. The box stays disabled whenever
    ''' bOptionLockShipToStock is set.
    ''' </summary>
    Private Sub sbrDisableShipToStock(ByVal _IntangibleMaterial As Boolean)
        If bWarehousingLic Then
            dteWarehouseDate.Enabled = Not _IntangibleMaterial
            chkShipToStock.Checked = Not _IntangibleMaterial
            If bOptionLockShipToStock = False Then chkShipToStock.Enabled = Not _IntangibleMaterial
        End If
    End Sub

    ''' <summary>
    ''' True when any instruction input (tax, GST, surcharge, discount, amount paid) is in error. An
    ''' overflowing paid amount counts as an error only without the finance tool licence.
    ''' </summary>
    Private Function fxInstructionDataError() As Boolean
        If nudBuyTax.IsError Or nudBuyGST.IsError Or numBuySurcharge.IsError Or _
        nudBuyDiscount.IsError Or numBuyInstPaid.NotNumber Or (bFinanceToolLic = False And numBuyInstPaid.IsOverflow) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' True when an item input is in error or the discounted sum has overflowed. sbrDataGuard uses
    ''' this to block Add, Correct and Delete.
    ''' </summary>
    Private Function fxItemDataError() As Boolean
        If numBuyQuantity.IsError Or numBuyCost.IsError Or numBuyFee.IsError Or nudBuyCharge.IsError Or numBuyDiscountSum.IsOverflow Then
            Return True
        End If

        Return False
    End Function

#End Region

    ''' <summary>
    ''' Sets which controls and buttons are usable. A new buy (no buy number) allows choosing the
    ''' supplier and buy. An open buy allows item editing until payment starts. A paid buy is
    ''' read-only apart from Next and Pay.
    ''' </summary>
    Private Sub sbrDataGuard()

        ' Skipped while a transfer routine, instruction reading or a reset is running, and before
        ' initialization, so the states it reads are never half-loaded.
        If bToTextSub = False And bReadInstruction = False And bReset = False And bNotInitialize = True Then
            If CInt(fcbBuyNo.SelectedValue) <= 0 Then
                If CInt(fcbSupplier.SelectedValue) > 0 Then
                    chkSupplierQuote.Enabled = True
                Else
                    chkSupplierQuote.Enabled = False
                End If

                fcbFieldWithSupplier.Enabled = True
                fcbSupplier.Enabled = True
                btnEditCompany.Enabled = True
                chkShowBillPaymentDone.Enabled = True

                fcbBuyNo.Enabled = True
                dteBuyDate.Enabled = True
                fcbPaymentMode.Enabled = True
                fcbShipMethod.Enabled = True
                btnPay.Enabled = False
                btnBuySettled.Visible = False
                btnNext.Enabled = False

                ' A new buy can be created only when quotations exist and the instruction fields
                ' are valid.
                If grdMaterialCost.RowCount > 0 And fxInstructionDataError() = False Then btnNew.Enabled = True Else btnNew.Enabled = False
                btnUpdate.Enabled = False
                btnRemove.Enabled = False

                gbxItem.Enabled = False
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False

            Else
                fcbFieldWithSupplier.Enabled = False
                btnEditCompany.Enabled = False
                chkShowBillPaymentDone.Enabled = False

                fcbBuyNo.Enabled = False
                btnNew.Enabled = False

                gbxItem.Enabled = True
                If bBuyPaymentStart = False And bBuyPaymentDone = False Then
                    fcbPaymentMode.Enabled = True
                    fcbShipMethod.Enabled = True
                    ' With no items yet, the buy date and supplier-quote choice stay editable.
                    ' After the first item they are frozen, presumably because the item costs were
                    ' derived from them.
                    If grdMaterialBuy.VisibleRowCount <= 0 Then
                        chkSupplierQuote.Enabled = True
                        dteBuyDate.Enabled = True
                        btnNext.Enabled = False
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                        'NOTE: during correction or delete, it wont need to check  item data error
                        If grdMaterialCost.VisibleRowCount > 0 And fxItemDataError() = False Then
                            btnAdd.Enabled = True
                        Else
                            btnAdd.Enabled = False
                        End If
                    Else
                        chkSupplierQuote.Enabled = False
                        dteBuyDate.Enabled = False
                        btnNext.Enabled = True
                        If fxItemDataError() = False Then
                            If grdMaterialCost.VisibleRowCount > 0 Then
                                btnAdd.Enabled = True
                            Else
                                btnAdd.Enabled = False
                            End If
                            If bMaterialInBuy Then
                                ' Correcting downward needs the stock balance to cover
                                ' dQuantityOut. Deleting needs it to cover the whole dBuyQuantity.
                                ' Neither check applies when the item is not shipped to stock or
                                ' is intangible.
                                If dMaterialBalance >= dQuantityOut Or chkShipToStock.Checked = False Or bIntangibleItem Then
                                    btnCorrect.Enabled = True
                                Else
                                    btnCorrect.Enabled = False
                                End If
                                If dMaterialBalance >= dBuyQuantity Or chkShipToStock.Checked = False Or bIntangibleItem Then
                                    btnDelete.Enabled = True
                                Else
                                    btnDelete.Enabled = False
                                End If
                            Else
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            btnAdd.Enabled = False
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                    End If

                    If fxInstructionDataError() = False Then
                        btnUpdate.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                    End If

                    ' Removing the buy is allowed when bBuyInstAllHaveStock is set or stock
                    ' shipping is off.
                    If bBuyInstAllHaveStock Or chkShipToStock.Checked = False Then
                        btnRemove.Enabled = True
                    Else
                        btnRemove.Enabled = False
                    End If
                Else
                    chkSupplierQuote.Enabled = False
                    dteBuyDate.Enabled = False
                    fcbPaymentMode.Enabled = False
                    fcbShipMethod.Enabled = False
                    btnNext.Enabled = True

                    btnUpdate.Enabled = False
                    btnRemove.Enabled = False

                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If

                ' After a supplier is chosen for an existing buy, it can no longer be changed.
                If CInt(fcbSupplier.SelectedValue) <= 0 Then
                    fcbSupplier.Enabled = True
                Else
                    fcbSupplier.Enabled = False
                End If

                ' Pay needs a positive instruction amount and valid instruction fields.
                If CDec(numBuyInstAmount.Text) > 0 And fxInstructionDataError() = False Then
                    btnPay.Enabled = True
                Else
                    btnPay.Enabled = False
                End If

                If bFinanceToolLic Then
                    ' Settle appears only under the finance tool licence, when the unpaid
                    ' difference is non-zero and within mAdjustmentLimit. With amount 100.00, paid
                    ' 99.50 and a limit of 1, the difference is 0.50 and the button shows. A
                    ' difference of 0 hides it.
                    If mAdjustmentLimit >= Math.Abs(CDec(numBuyInstAmount.Text) - CDec(numBuyInstPaid.Text)) And CDec(numBuyInstAmount.Text) - CDec(numBuyInstPaid.Text) <> 0 Then
                        btnBuySettled.Visible = True
                    Else
                        btnBuySettled.Visible = False
                    End If
                Else
                    btnBuySettled.Visible = False
                End If

            End If
        End If

    End Sub

End Class
