' Code-behind for the product sale form: it resets the form, rebuilds the combo box and grid
' filters from the current selections, and runs the New, Update, Remove, Add, Correct, Delete,
' Next and Settled buttons. Every button first writes through a clsEagle call, and on most paths
' goes on only when clsEagle.pbSuccess is True. It then recomputes the sale total with
' batCalculateTotal_CorrectSaleInstAmount_CollectionDone, reloads the grids from fcbSaleNo and
' fcbCustomer, and ends with sbrDataGuard followed by sbrVariable. Module-level flags (bReset,
' bReadInstruction, bInstructionChanged, bItemChanged, bSaleCollectionStart) and the selected
' item's iSaleID, iProductID and dSaleQuantity are shared between these handlers.
Partial Public Class frmProductSale
    Inherits System.Windows.Forms.Form

#Region "Bat - BATCHFILE PART FOR OTHER PROCEDURE OR FUNCTION CALL INVOLVED"

#Region "bat 1.Reset"
    Private Sub batReset()
        ' bReset is True for the whole body and cleared only on the last line, so it marks the
        ' span during which the controls below are being changed.
        bReset = True

        iSaleID = 0
        iSaleInstID = 0
        iProductID = 0

        sSaleNo = ""
        sSaleAttention = ""
        sSendAttention = ""

        btnSaleSettled.Visible = False
        chkCustomerOffer.Enabled = True
        chkCustomerOffer.Checked = False

        Dim numSaleQuantity_ As RalleTro.NumberBox = Me.numSaleQuantity
        Dim fcb As EagleControlLibrary.FieldComboBox
        Dim fcb1 As EagleControlLibrary.FieldComboBox
        Dim fcb2 As EagleControlLibrary.FieldComboBox
        Dim fcb4 As EagleControlLibrary.FieldComboBox
        Dim fcb6 As EagleControlLibrary.FieldComboBox
        Dim numSaleInstReceived_ As RalleTro.NumberBox = Me.numSaleInstReceived
        Dim numSaleInstAmount_ As RalleTro.NumberBox = Me.numSaleInstAmount
        Dim nudSaleDiscount_ As RalleTro.NumberUpDown = Me.nudSaleDiscount
        Dim nudSaleGST_ As RalleTro.NumberUpDown = Me.nudSaleGST
        Dim nudSaleTax_ As RalleTro.NumberUpDown = Me.nudSaleTax

        Dim dtpSaleDate As DateTimePicker = Me.dteSaleDate
        ' Keeps the picker inside its range: today is used when it is later than MinDate,
        ' otherwise MinDate itself, so assigning Value cannot fall below the allowed minimum.
        If Today > dtpSaleDate.MinDate Then
            dtpSaleDate.Value = Today
        Else
            dtpSaleDate.Value = dtpSaleDate.MinDate
        End If
        dtpSaleDate = Nothing

        txtCollectionNo.ResetText()

        With nudSaleTax_
            .Text = CStr(0)
            ' The up-down shows percentages while the stored rates are fractions, so a default
            ' rate of 0.05 is shown as 5; btnNew and btnUpdate divide by 100 to turn it back into
            ' 0.05.
            .Value = cOfferTax * 100
        End With
        nudSaleTax_ = Nothing

        With nudSaleGST_
            .Text = CStr(0)
            .Value = cOfferGST * 100
        End With
        nudSaleGST_ = Nothing

        numSaleSurcharge.Text = Format(dSaleSurcharge, sCurrencyFormat)

        With nudSaleDiscount_
            .Text = CStr(0)
            .Value = dSaleDiscount
        End With
        nudSaleDiscount_ = Nothing

        With numSaleInstAmount_
            .NumberMax = 9999999999999.99D
            .Text = Format(0, sCurrencyFormat)
        End With
        numSaleInstAmount_ = Nothing

        With numSaleInstReceived_
            .NumberMax = 9999999999999.99D
            .Text = Format(0, sCurrencyFormat)
        End With
        numSaleInstReceived_ = Nothing

        txtSaleTo.ResetText()
        txtSaleAddress.ResetText()
        txtSendTo.ResetText()
        txtSendAddress.ResetText()

        txtSaleRemark.ResetText()

        fcbCategoryWithProduct.SelectedValue = 0
        fcbPaymentMode.SelectedValue = 0
        fcbShipMethod.SelectedValue = 0

        fcb = Me.fcbCustomer
        fcb.LoadDataSet()
        fcb.ViewByFieldID = fcbFieldWithCustomer.SelectedValue
        fcb.ResetBox()
        fcb = Nothing

        ' The sale number list is reloaded only when bSaleCollectionStart is set; that flag is
        ' cleared near the end of this method, so it must be read here before it is reset.
        fcb6 = Me.fcbSaleNo

        If bSaleCollectionStart = True Then
            fcb6.LoadDataSet()
        End If

        ' Setting SelectedValue to 0 here matters below: batReload_grdProductSaleBySaleInst then
        ' sees 0 and filters the sale grid with FindBySaleInstID = -1.
        fcb6.ViewByCustomerID = -2
        fcb6.SelectedValue = 0
        fcb6 = Nothing

        fcb1 = Me.fcbSaleAttention
        ' -1 is the same value the batView methods use when no customer is selected.
        fcb1.ViewByCustomerIDMid = -1
        fcb1.ResetBox()
        fcb1 = Nothing

        fcb2 = Me.fcbSendCustomer
        fcb2.ResetBox()
        fcb2 = Nothing

        fcb4 = Me.fcbSendAttention
        fcb4.ViewByCustomerIDMid = -1
        fcb4.ResetBox()
        fcb4 = Nothing

        ' The quantity box restarts at a minimum order of 1, formatted with
        ' sProductQuantityFormat.
        dProductMOQ = 1
        With numSaleQuantity_
            .NumberMin = 0
            .NumberMax = 9999999999999.99D
            .Digit = Format(dProductMOQ, sProductQuantityFormat)
        End With
        numSaleQuantity_ = Nothing


        ' Runs after the combo boxes are cleared, so both grids and their status texts reflect an
        ' empty form.
        batReload_grdProductSaleBySaleInst()
        sbrToText_ProductSaleGrid()
        sbrToText_ProductPriceGrid()

        ' The form currency goes back to the default from mdiBusinessSuite, and the currency label
        ' is rebuilt from that same ID.
        iCustomerCurID = mdiBusinessSuite.CURRENCY_ID
        sCurrencySymbol = clsEagle.取貨幣符號(mdiBusinessSuite.CURRENCY_ID)
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol

        bSaleInstPrint = False
        bSaleCollectionDone = False
        bProductInSale = False
        bSaleCollectionStart = False

        bReadInstruction = False
        bInstructionChanged = False
        bItemChanged = False
        bReset = False
    End Sub
#End Region

#Region "bat 2.ComboBox ByDataSetFilter"
    ''' <summary>
    ''' Points the attention list and the address box at the chosen customer; a customer value of 0
    ''' means none, which maps to the -1 filter and an empty address.
    ''' </summary>
    Private Sub batView_fcbSaleAttention_GetSaleAddress_ByCustomer()
        With fcbSaleAttention
            If CInt(fcbCustomer.SelectedValue) = 0 Then
                .ViewByCustomerIDMid = -1
            Else
                .ViewByCustomerIDMid = CInt(fcbCustomer.SelectedValue)
            End If
            ' While bKeyUpEvent is set the current attention choice is kept; otherwise it is
            ' cleared so a contact from the previous customer cannot stay selected.
            If bKeyUpEvent = False Then
                .SelectedValue = 0
            End If
        End With

        If CInt(fcbCustomer.SelectedValue) = 0 Then
            txtSaleAddress.ResetText()
        Else
            txtSaleAddress.Text = clsEagle.取客戶通信處(CInt(fcbCustomer.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the sale side, driven by fcbSendCustomer and filling fcbSendAttention and
    ''' txtSendAddress.
    ''' </summary>
    Private Sub batView_fcbSendAttention_GetSendAddress_BySendCustomer()
        With fcbSendAttention
            If CInt(fcbSendCustomer.SelectedValue) = 0 Then
                .ViewByCustomerIDMid = -1
            Else
                .ViewByCustomerIDMid = CInt(fcbSendCustomer.SelectedValue)
            End If
            If bKeyUpEvent = False Then
                .SelectedValue = 0
            End If
        End With

        If CInt(fcbSendCustomer.SelectedValue) = 0 Then
            txtSendAddress.ResetText()
        Else
            txtSendAddress.Text = clsEagle.取客戶通信處(CInt(fcbSendCustomer.SelectedValue))
        End If
    End Sub
#End Region

#Region "bat 3.DataGrid ByDataSetFilter"
    ''' <summary>
    ''' Loads the item grid for the chosen sale number; with no sale chosen (0) the grid is filtered
    ''' by -1.
    ''' </summary>
    Private Sub batReload_grdProductSaleBySaleInst()
        With grdProductSale
            If CInt(fcbSaleNo.SelectedValue) = 0 Then
                .FindBySaleInstID = -1
            Else
                .FindBySaleInstID = CInt(fcbSaleNo.SelectedValue)
            End If
            .LoadProductSale()
        End With
    End Sub

    Private Sub batReload_grdProductPriceByCustomerIDPriceAsAt()
        ' Does nothing while bReadInstruction is True, so the price grid is left as it is.
        If bReadInstruction = False Then
            With grdProductPrice
                ' Customer-specific prices are asked for only when the offer box is ticked and a
                ' real customer (ID above 0) is chosen; every other case uses offer ID -2 with
                ' customer 0. Prices are taken as at the sale date.
                If chkCustomerOffer.Checked = True And CInt(fcbCustomer.SelectedValue) > 0 Then
                    .FindByOfferID = 0
                    .FindByCustomerID = CInt(fcbCustomer.SelectedValue)
                Else
                    .FindByOfferID = -2
                    .FindByCustomerID = 0
                End If
                .FindByPriceAsAt = dteSaleDate.Value
                .LoadProductPrice()
            End With
        End If
    End Sub
#End Region

#Region "bat 4.Calculate Correct"
    ''' <summary>
    ''' Must run after every change to a sale line or to the sale header, because it reads the
    ''' totals again from the store by the selected sale number.
    ''' </summary>
    Private Sub batCalculateTotal_CorrectSaleInstAmount_CollectionDone()
        ' Rounded to the currency's decimals with Math.Round's default to-even rule, so with 2
        ' decimals 123.456 becomes 123.46 and 0.125 becomes 0.12.
        mSaleInstAmount = Math.Round(clsEagle.算產品銷售指示稅後總額(CInt(fcbSaleNo.SelectedValue)), iCurrencyDecimal)
        ' The received box cannot go above the recomputed total.
        numSaleInstReceived.NumberMax = mSaleInstAmount
        numSaleInstAmount.Text = Format(mSaleInstAmount, sCurrencyFormat)
        ' The amount passed back is read from the formatted text, so the stored total is exactly
        ' what the box shows.
        clsEagle.更產品銷售指示總額_驗已收錢(CInt(fcbSaleNo.SelectedValue), CDec(numSaleInstAmount.Text), EagleClass.ePOP.ALL)

        mSaleTaxedTotal = Math.Round(clsEagle.算產品銷售指示稅後小計(CInt(fcbSaleNo.SelectedValue)), iCurrencyDecimal)
    End Sub
#End Region

#End Region

#Region "btn Buttons CircleUpon"
    ' [Next], [*SaleSettled*], [New], [Update], [Remove],
    ' [Add], [*Correct*], [Delete]
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Clears the form before sbrDataGuard and sbrVariable run, so both see the empty state.
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbCustomer.Focus()
    End Sub

    Private Sub btnBillSettled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaleSettled.Click
        With clsEagle
            ' Uses the current total text as the amount collected; only on success does the
            ' received box copy the total and the form refresh.
            .更產品銷售指示收錢_驗已收錢(CInt(fcbSaleNo.SelectedValue), txtCollectionNo.Text, CDec(numSaleInstAmount.Text), EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                numSaleInstReceived.Text = numSaleInstAmount.Text
                sbrDataGuard()
                sbrVariable()
                fcbCustomer.Focus()
            End If
        End With
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Unticks the show-collection-done box before a new sale number is made.
        chkShowCollectionDone.Checked = False

        Dim fcb6 As EagleControlLibrary.FieldComboBox

        With clsEagle
            ' Each pass asks for the next sale number and tries to create the sale with it; while
            ' clsEagle.pbExist reports that the number is taken, the loop tries again, up to 300
            ' passes. For example, if the first number is taken and the second is free, the loop
            ' ends after two passes.
            iCountAdd = 0
            Do
                iCountAdd = iCountAdd + 1
                sSaleNo = .取下銷售號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstSaleNo)
                fcbSaleNo.Text = sSaleNo
                .新產品銷售指示(CInt(fcbCustomer.SelectedValue), iCustomerCurID, CShort(fcbShipMethod.SelectedValue), CShort(fcbPaymentMode.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sSaleNo, dteSaleDate.Value, CDec(nudSaleTax.Value / 100), CDec(nudSaleGST.Value / 100), CDec(numSaleSurcharge.Text), CDec(nudSaleDiscount.Value / 100), CInt(fcbSaleAttention.SelectedValue), sSaleAttention, txtSaleTo.Text, txtSaleAddress.Text, CInt(fcbSendCustomer.SelectedValue), CInt(fcbSendAttention.SelectedValue), sSendAttention, txtSendTo.Text, txtSendAddress.Text, txtCollectionNo.Text, txtSaleRemark.Text, chkCustomerOffer.Checked, EagleClass.ePOP.NONE)
            Loop Until .pbExist = False Or iCountAdd = 300
            If iCountAdd = 300 Then
                MsgBox(.譯句子("Error when attempt to Add Sale No"))
            End If

            ' On success the sale number list is reloaded so the new sale's ID can be selected in
            ' it.
            If .pbSuccess = True Then
                fcb6 = Me.fcbSaleNo
                fcb6.LoadDataSet()
                fcb6.SelectedValue = clsEagle.piSaleInstID
                fcb6 = Nothing
                bInstructionChanged = False
            End If
            ' Runs whether or not the sale was created.
            sbrDataGuard()
            sbrVariable()
            grdProductPrice.Focus()
        End With
    End Sub


    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            ' Rates are saved as fractions (Value / 100). Because tax, GST, surcharge and discount
            ' can change here, the total is recomputed only after a successful update.
            .更產品銷售指示(CInt(fcbSaleNo.SelectedValue), CInt(fcbCustomer.SelectedValue), CShort(fcbShipMethod.SelectedValue), CShort(fcbPaymentMode.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, dteSaleDate.Value, CDec(nudSaleTax.Value / 100), CDec(nudSaleGST.Value / 100), CDec(numSaleSurcharge.Text), CDec(nudSaleDiscount.Value / 100), CInt(fcbSaleAttention.SelectedValue), sSaleAttention, txtSaleTo.Text, txtSaleAddress.Text, CInt(fcbSendCustomer.SelectedValue), CInt(fcbSendAttention.SelectedValue), sSendAttention, txtSendTo.Text, txtSendAddress.Text, txtCollectionNo.Text, txtSaleRemark.Text, chkCustomerOffer.Checked, EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batCalculateTotal_CorrectSaleInstAmount_CollectionDone()
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdProductPrice.Focus()
            End If
        End With
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Sale No '") & fcbSaleNo.Text & .譯句子("' will be Removed permanently!"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton1, .譯句子("Remove Product Sale"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Each saved line is deleted one at a time, and the total is recomputed after each
                ' delete. Lines marked ShipFromStock have their SaleQuantity put back into stock
                ' as "Sale Cancel".
                If grdProductSale.VisibleRowCount > 0 Then
                    dsSaleDetail = .選產品銷售(CInt(fcbSaleNo.SelectedValue))
                    For Each rwSaleDetail In dsSaleDetail.Tables("dtSaleDetail").Rows
                        .刪產品銷售(CInt(rwSaleDetail("SaleID")), EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            batCalculateTotal_CorrectSaleInstAmount_CollectionDone()

                            If CBool(rwSaleDetail("ShipFromStock")) Then
                                .增產品貨倉(CInt(rwSaleDetail("ProductID")), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteProductStoreDate.Value, CDec(rwSaleDetail("SaleQuantity")), 0, fcbSaleNo.Text, .譯句子("Sale Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
                            End If
                        End If
                    Next rwSaleDetail
                End If

                ' Both grids are reloaded so the price grid shows the stock that was put back and
                ' the sale grid shows any lines that are left.
                batReload_grdProductPriceByCustomerIDPriceAsAt()
                sbrToText_ProductPriceGrid()
                batReload_grdProductSaleBySaleInst()
                If grdProductSale.VisibleRowCount > 0 Then
                    sbrToText_ProductSaleGrid()
                End If

                ' The sale header is removed only when no lines are left, so if any line delete
                ' failed the sale is kept.
                If grdProductSale.VisibleRowCount = 0 Then
                    If CInt(fcbSaleNo.SelectedValue) < .取最後產品銷售指示證(mdiBusinessSuite.ORGANIZATION_ID) Then ' to ensure all the number between 1st init_No to last is been occupied.
                        mbrYesNo = MsgBox(.譯句子("Remove '") & fcbSaleNo.Text & "' will cause inconsecutive. It is recommended to reserve this number for future use." & vbNewLine & .譯句子("Remove anyway?"), MsgBoxStyle.YesNo, .譯句子("Remove Product Sale"))
                    Else
                        ' For a sale number that is not below the value returned by 取最後產品銷售指示證, no
                        ' second question is asked.
                        mbrYesNo = MsgBoxResult.Yes
                    End If
                    If mbrYesNo = MsgBoxResult.Yes Then
                        .除產品銷售指示(CInt(fcbSaleNo.SelectedValue), EagleClass.ePOP.ALL)
                        If .pbSuccess = True Then
                            ' After removal the number list is reloaded and the whole form is
                            ' reset.
                            fcbSaleNo.LoadDataSet()
                            batReset()
                        End If
                    End If
                End If
                bItemChanged = False

                sbrDataGuard()
                sbrVariable()
                fcbCustomer.Focus()
            End If
        End With
    End Sub


    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            ' The stock balance is read fresh before each add. With VB's And, every operand is
            ' evaluated, so the quantity text is converted even when shipping from stock is off.
            dProductBalance = clsEagle.取產品存貨(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
            ' Stock is checked only for tangible items shipped from stock: with a balance of 5,
            ' asking for 8 shows the message and nothing is saved.
            If chkShipFromStock.Checked = True And bIntangibleItem = False And CDec(numSaleQuantity.Text) > dProductBalance Then
                MsgBox(.譯句子("Insufficient Stock for Sale."), MsgBoxStyle.OkOnly, .譯句子("Add Sale Item"))
            Else
                ' Intangible items are always saved with ship-from-stock False, whatever the
                ' checkbox shows.
                If bIntangibleItem = True Then
                    .增產品銷售(CInt(fcbSaleNo.SelectedValue), iProductID, CDec(numSaleQuantity.Text), CDec(numSalePrice.Text), CDec(numSaleFee.Text), CDec(nudSaleCharge.Value / 100), txtSaleNote.Text, False, EagleClass.ePOP.ALL)
                Else
                    .增產品銷售(CInt(fcbSaleNo.SelectedValue), iProductID, CDec(numSaleQuantity.Text), CDec(numSalePrice.Text), CDec(numSaleFee.Text), CDec(nudSaleCharge.Value / 100), txtSaleNote.Text, chkShipFromStock.Checked, EagleClass.ePOP.ALL)
                End If
                If .pbSuccess = True Then
                    batCalculateTotal_CorrectSaleInstAmount_CollectionDone()

                    If chkShipFromStock.Checked = True And bIntangibleItem = False Then
                        ' The sold quantity goes in the second quantity argument, the one Remove
                        ' and Delete leave at 0; the price grid is then reloaded to show the new
                        ' balance.
                        .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteProductStoreDate.Value, 0, CDec(numSaleQuantity.Text), fcbSaleNo.Text, "New Sale", bDateMustSequent, EagleClass.ePOP.ALL)
                        batReload_grdProductPriceByCustomerIDPriceAsAt()
                        With grdProductPrice
                            If .VisibleRowCount > 0 Then
                                ' The old row index and the last valid index are passed to
                                ' clsNebula.修超出為正整數 to choose the row to select again after the
                                ' reload.
                                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                            End If
                        End With
                    End If

                    batReload_grdProductSaleBySaleInst()
                    With grdProductSale
                        If .VisibleRowCount > 0 Then
                            ' After an add the sale grid moves to its last row, for example index
                            ' 3 when there are 4 rows.
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With
                    sbrToText_ProductSaleGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdProductPrice.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            dProductBalance = clsEagle.取產品存貨(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
            ' Only the change against the saved quantity dSaleQuantity matters. Saved 10 and new
            ' 14 gives 4 more to take out, which is refused if the balance is 3; new 7 gives -3.
            dQuantityOut = CDec(numSaleQuantity.Text) - dSaleQuantity
            If chkShipFromStock.Checked = True And bIntangibleItem = False And dQuantityOut > dProductBalance Then
                MsgBox(.譯句子("Insufficient Stock for Increase Sale."), MsgBoxStyle.OkOnly, .譯句子("Correct Sale Item"))
            Else
                If bIntangibleItem = True Then
                    .改產品銷售(iSaleID, CDec(numSaleQuantity.Text), CDec(numSalePrice.Text), CDec(numSaleFee.Text), CDec(nudSaleCharge.Value / 100), txtSaleNote.Text, False, EagleClass.ePOP.ALL)
                Else
                    .改產品銷售(iSaleID, CDec(numSaleQuantity.Text), CDec(numSalePrice.Text), CDec(numSaleFee.Text), CDec(nudSaleCharge.Value / 100), txtSaleNote.Text, chkShipFromStock.Checked, EagleClass.ePOP.ALL)
                End If
                If .pbSuccess = True Then
                    batCalculateTotal_CorrectSaleInstAmount_CollectionDone()
                    ' Nothing moves in stock when the quantity is unchanged (0).
                    If chkShipFromStock.Checked = True And bIntangibleItem = False And dQuantityOut <> 0 Then
                        ' A positive change is taken out through the second quantity argument. A
                        ' negative one goes in as its absolute value through the first argument,
                        ' so -3 puts 3 back.
                        If dQuantityOut > 0 Then
                            .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteProductStoreDate.Value, 0, dQuantityOut, fcbSaleNo.Text, .譯句子("Sale amendment"), bDateMustSequent, EagleClass.ePOP.ALL)
                        Else
                            .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteProductStoreDate.Value, Math.Abs(dQuantityOut), 0, fcbSaleNo.Text, .譯句子("Sale amendment"), bDateMustSequent, EagleClass.ePOP.ALL)
                        End If
                        batReload_grdProductPriceByCustomerIDPriceAsAt()
                        With grdProductPrice
                            If .VisibleRowCount > 0 Then
                                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                            End If
                        End With
                    End If

                    batReload_grdProductSaleBySaleInst()
                    With grdProductSale
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                        End If
                    End With
                    sbrToText_ProductSaleGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdProductPrice.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works on the selected line's iSaleID, iProductID, dSaleQuantity and ship-from-stock box,
    ''' which must already hold that line's values.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Sale Receipt No: ") & grdProductSale.psSaleNo & vbNewLine & .譯句子("Product: ") & grdProductSale.psProductNameNo & vbNewLine & .譯句子("will be Deleted permanently!"), MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton1, clsEagle.譯句子("Delete Sale Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪產品銷售(iSaleID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    batCalculateTotal_CorrectSaleInstAmount_CollectionDone()
                    If chkShipFromStock.Checked = True And bIntangibleItem = False Then
                        ' The line's full saved quantity is put back into stock through the first
                        ' quantity argument, as "Sale Cancel".
                        .增產品貨倉(iProductID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteProductStoreDate.Value, dSaleQuantity, 0, fcbSaleNo.Text, .譯句子("Sale Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
                        batReload_grdProductPriceByCustomerIDPriceAsAt()
                        With grdProductPrice
                            If .VisibleRowCount > 0 Then
                                .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                            End If
                        End With
                    End If

                    batReload_grdProductSaleBySaleInst()
                    ' If lines remain, the status text follows the sale grid; if the sale is now
                    ' empty, it follows the price grid.
                    If grdProductSale.VisibleRowCount > 0 Then
                        sbrToText_ProductSaleGrid()
                    Else
                        sbrToText_ProductPriceGrid()
                    End If

                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdProductPrice.Focus()
                End If
            End If
        End With
    End Sub
#End Region

End Class
