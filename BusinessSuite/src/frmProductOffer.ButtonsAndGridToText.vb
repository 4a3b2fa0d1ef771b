' Handles the product offer form's buttons and copies the selected grid rows into the
' price-editing controls. Handlers that change data first call a clsEagle method and go on only
' when its pbSuccess is True. They then reload grdProductPrice with
' batReload_grdProductPriceByOfferStandard, copy the current row into the controls through
' sbrToText_ProductPriceGrid or sbrToText_ProductGrid, clear bItemChanged, and call sbrDataGuard
' and sbrVariable. Charge and tolerance are kept as fractions but edited as percentages, so a
' stored 0.05 shows as 5 and a shown 5 is saved as 0.05. The two fx functions check the controls'
' IsError flags together with date and sign rules.
Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Removes an offer in two stages. First it deletes each price row of the offer that 查產品價格已使用
    ''' reports as not yet used. The offer itself is removed only when no price rows remain
    ''' afterwards and the standard-price box is unchecked.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Offer No '") & fcbOfferNo.Text & .譯句子("' will be Removed permanently!"), MsgBoxStyle.OKCancel, .譯句子("Remove Offer"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                If grdProductPrice.VisibleRowCount > 0 Then
                    ' The price rows are read again from clsEagle rather than taken from the grid,
                    ' and each deleted row's product is passed to 驗客戶產品出價已舊 with True.
                    dsUnitPrice = .選產品價格_非舊價格(fcbOfferNo.SelectedValue, EagleClass.ePOP.ALL)
                    For Each rwUnitPrice In dsUnitPrice.Tables("dtUnitPrice").Rows
                        If .查產品價格已使用(rwUnitPrice("PriceID")) = False Then
                            .刪產品價格(rwUnitPrice("PriceID"), rwUnitPrice("ProductID"), fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                            If .pbSuccess = True Then
                                .驗客戶產品出價已舊(rwUnitPrice("ProductID"), fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, True)
                            End If
                        End If
                    Next
                End If
                batReload_grdProductPriceByOfferStandard()
                sbrToText_ProductPriceGrid()
                ' If any used prices survived the loop, the grid still has rows and the offer
                ' stays in place.
                If grdProductPrice.VisibleRowCount > 0 Then
                    sbrToText_ProductPriceGrid()
                Else
                    sbrToText_ProductGrid()
                    If chkStandardPrice.Checked = False Then
                        ' The offer id is compared with the value from 取最後產品出價證. With offer 5 and
                        ' a result of 8, the user is warned about a gap in numbering. With offer 8
                        ' the question is skipped and treated as Yes.
                        If CInt(fcbOfferNo.SelectedValue) < .取最後產品出價證(mdiBusinessSuite.ORGANIZATION_ID) Then
                            mbrYesNo = MsgBox(.譯句子("Remove '") & fcbOfferNo.Text & .譯句子("' will cause Offer No inconsecutive. It is recommended to reserve this number for future use.") & ControlChars.CrLf & .譯句子("Remove anyway?"), MsgBoxStyle.YesNo, .譯句子("Remove Offer"))
                        Else
                            mbrYesNo = MsgBoxResult.Yes
                        End If
                        If mbrYesNo = MsgBoxResult.Yes Then
                            .除產品出價(fcbOfferNo.SelectedValue, EagleClass.ePOP.ALL)
                            If .pbSuccess = True Then
                                ' The offer list is reloaded after a successful removal, so the
                                ' removed number no longer appears, and the form is then reset.
                                fcbOfferNo.LoadDataSet()
                                batReset()
                            End If
                        End If
                    End If
                End If
                ' The change flag is cleared before sbrDataGuard and sbrVariable run, so they see
                ' a form with no pending edits.
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                fcbCustomer.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds a price for the selected product to the current offer using the values in the editing
    ''' controls. Charge and tolerance are divided by 100, turning the percentages shown back into
    ''' fractions.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            .增產品價格(fcbOfferNo.SelectedValue, iProductID, fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, iCurrencyID, numPrice.Text, numProductFee.Text, nudProductCharge.Value / 100, numMOQ.Text, nudProductTolerance.Value / 100, nudDeliveryIn.Value, dtePriceWEFrom.Value, yPriceWETill, txtPriceNote.Text, EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                ' Passes False here, whereas the delete paths pass True for the same product and
                ' customer.
                .驗客戶產品出價已舊(iProductID, fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, False)
                batReload_grdProductPriceByOfferStandard()
                With grdProductPrice
                    If .VisibleRowCount > 0 Then
                        ' After the reload, the last row becomes current and its values are copied
                        ' back into the controls.
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With
                sbrToText_ProductPriceGrid()
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                ' Focus returns to the product grid so the next product can be picked.
                grdProduct.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves the edited values over the price identified by iPriceID, converting charge and
    ''' tolerance from percentages the same way btnAdd does.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            .改產品價格(iPriceID, iProductID, fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, numPrice.Text, numProductFee.Text, nudProductCharge.Value / 100, numMOQ.Text, nudProductTolerance.Value / 100, nudDeliveryIn.Value, dtePriceWEFrom.Value, yPriceWETill, txtPriceNote.Text, EagleClass.ePOP.ALL)
            If .pbSuccess = True Then
                batReload_grdProductPriceByOfferStandard()
                With grdProductPrice
                    If .VisibleRowCount > 0 Then
                        ' The previous row index and the last valid index (RowCount - 1) are
                        ' passed to clsNebula.修超出為正整數, and its result becomes the current row
                        ' after the reload.
                        .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End If
                End With
                sbrToText_ProductPriceGrid()
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                grdProductPrice.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes only the price row currently loaded into iPriceID and iProductID, after the user
    ''' confirms.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Price for '") & grdProductPrice.psProductNameNo & .譯句子("' will be deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Product Price"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪產品價格(iPriceID, iProductID, fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    .驗客戶產品出價已舊(iProductID, fcbCustomer.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID, True)
                    batReload_grdProductPriceByOfferStandard()
                    sbrToText_ProductPriceGrid()
                    ' When the offer has no prices left, the controls are refilled from the
                    ' product grid instead.
                    If grdProductPrice.VisibleRowCount > 0 Then
                        sbrToText_ProductPriceGrid()
                    Else
                        sbrToText_ProductGrid()
                    End If
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdProduct.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the product maintenance dialog. The product grid is reloaded only when that dialog
    ''' reports a change through rbChanged.
    ''' </summary>
    Private Sub btnEditProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditProduct.Click
        Dim infP As New frmBasicItem
        With infP
            .Icon = Me.Icon
            .reItemType = frmBasicItem.eItemType.Product
            .ShowDialog()
        End With
        If infP.rbChanged = True Then
            With grdProduct
                .LoadProduct()
                ' The category and search-text filters are applied again after LoadProduct, so the
                ' reloaded grid shows the same subset as before.
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                .ViewByItemNameNo = txtSearchProductNameNo.Text
            End With
            sbrToText_ProductGrid()
            bItemChanged = False
            sbrDataGuard()
            sbrVariable()
            grdProduct.Focus()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' its result properties have been read.
        infP.Dispose()
    End Sub

    ''' <summary>
    ''' Opens customer maintenance and then selects the customer id the dialog returns, clearing the
    ''' field filters first so that customer can appear in the list.
    ''' </summary>
    Private Sub btnEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click
        Dim infC As New frmBasicCompany
        With infC
            .Icon = Me.Icon
            .reCompanyType = frmBasicCompany.eCompanyType.Customer
            .ShowDialog()
        End With
        If infC.rbChanged = True Then
            fcbFieldWithCustomer.SelectedValue = 0
            With fcbCustomer
                .LoadDataSet()
                ' Moves the list back to its first entry before the filter is cleared and the
                ' returned customer is selected.
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByFieldID = 0
                .SelectedValue = infC.riCustomerID
            End With
            sbrDataGuard()
            sbrVariable()
            btnNew.Focus()
        End If
        infC.Dispose()
    End Sub

    ''' <summary>
    ''' Lets the user pick another offer to copy prices from, converting from the organisation
    ''' currency to this offer's currency.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim inf As New frmIdentitySelecter
        With inf
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Offer No to Import")
            .lblMasterName.Text = clsEagle.譯句子("Customer")
            .lblIdentityNo.Text = clsEagle.譯句子("Source Offer No")
            .chkCheckBox.Text = clsEagle.譯句子("Expired Offer")
            .pnlToCurrency.Text = clsEagle.譯句子("To: ") & sCurrencySymbol
            .riFromCurID = mdiBusinessSuite.CURRENCY_ID
            .riToCurID = iCurrencyID
            ' Standard-price offers are converted at today's rate, while customer offers use the
            ' rate on the offer date.
            If chkStandardPrice.Checked = True Then
                .ryRateAsAt = Today
            Else
                .ryRateAsAt = dteOfferDate.Value
            End If
            ' The current offer is passed in as the one to hide, so it cannot be picked as its own
            ' source.
            .riHideIdentity = fcbOfferNo.SelectedValue
            .IdentityNo = frmIdentitySelecter.eIdentityNo.OfferNo
            .ShowDialog()
            ' The selections are read even when the dialog is cancelled, but they are used only
            ' when rbSelected is True.
            iFrCustomerID = .fcbMasterName.SelectedValue
            iFrOfferID = .fcbIdentityNo.SelectedValue
            mExchangeRate = .rmExchangeRate
        End With
        With clsEagle
            If inf.rbSelected = True Then
                ' A rate of exactly 1 means no currency change, so the confirmation leaves out the
                ' exchange-rate line.
                If mExchangeRate = 1 Then
                    mbrOkCancel = MsgBox(.譯句子("Import from Offer '") & inf.fcbIdentityNo.Text & "' to '" & fcbOfferNo.Text & "'" & ControlChars.CrLf & .譯句子("Effective Date ") & dtePriceWEFrom.Value.Date, MsgBoxStyle.OKCancel, .譯句子("Import Offer"))
                Else
                    mbrOkCancel = MsgBox(.譯句子("Import from Offer '") & inf.fcbIdentityNo.Text & "' to '" & fcbOfferNo.Text & "'" & ControlChars.CrLf & .譯句子("Exchange Rate ") & Format(mExchangeRate, sExchangeRateFormat) & ControlChars.CrLf & .譯句子("Effective Date ") & dtePriceWEFrom.Value.Date, MsgBoxStyle.OKCancel, .譯句子("Import Offer"))
                End If
                If mbrOkCancel = MsgBoxResult.Ok Then
                    ' The imported prices take effect from the date in dtePriceWEFrom and carry
                    ' yPriceWETill as their end date.
                    .入產品價格(iFrOfferID, fcbOfferNo.SelectedValue, fcbCustomer.SelectedValue, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, dtePriceWEFrom.Value, yPriceWETill, mExchangeRate)
                    ' 驗產品出價已舊 is called only for a positive source offer id.
                    If iFrOfferID > 0 Then
                        .驗產品出價已舊(iFrOfferID)
                    End If
                    batReload_grdProductPriceByOfferStandard()
                    With grdProductPrice
                        If .VisibleRowCount > 0 Then
                            .CurrentRowIndex = .RowCount - 1
                        End If
                    End With
                    sbrToText_ProductPriceGrid()
                    bItemChanged = False
                End If
                ' sbrDataGuard and sbrVariable run whenever an offer was selected, even if the
                ' user then cancels the confirmation.
                sbrDataGuard()
                sbrVariable()
            End If
        End With
        inf.Dispose()
    End Sub

    ''' <summary>
    ''' Printing is offered only when the offer has at least one price row.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If grdProductPrice.RowCount > 0 Then
            Dim inf As New frmProductOfferSheet
            With inf
                .Icon = Me.Icon
                .rbFormCall = True
                .riCustomerID = fcbCustomer.SelectedValue
                .riOfferInstID = fcbOfferNo.SelectedValue
                .riPersonID = fcbOfferAttention.SelectedValue
                .chkShowAllCustomer.Checked = chkStandardPrice.Checked
                .rbStandardPrice = chkStandardPrice.Checked
                ' In standard-price mode the sheet may change the customer and show photos. A
                ' customer offer is locked to its customer and shows the signature option instead.
                If chkStandardPrice.Checked = True Then
                    .fcbCustomerWithOffer.Enabled = True
                Else
                    .fcbCustomerWithOffer.Enabled = False
                End If
                .chkShowAllCustomer.Enabled = False
                .chkShowPhoto.Visible = chkStandardPrice.Checked
                .chkShowSignature.Visible = Not chkStandardPrice.Checked
                .fcbOfferNo.Enabled = False
                .ShowDialog()
            End With
            inf.Dispose()
            With clsEagle
                ' After printing, the offer is read again so the attention text can be refreshed.
                ' When piOfferPerID is 0, the box is cleared and filled with the free text
                ' psOfferAttention instead of a selected person.
                .讀產品出價(fcbOfferNo.SelectedValue)
                With fcbOfferAttention
                    If clsEagle.piOfferPerID = 0 Then
                        .ResetBox()
                        sOfferAttention = clsEagle.psOfferAttention
                        .Text = sOfferAttention
                    End If
                End With
            End With
            ' Both change flags are cleared because the offer was just read back.
            bInstructionChanged = False
            bItemChanged = False
            sbrDataGuard()
            sbrVariable()
            btnNext.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Copies the selected product into the editing controls. If the current offer already prices
    ''' that product, its stored values are loaded instead of defaults.
    ''' </summary>
    Private Sub sbrToText_ProductGrid()
        ' bToTextSub stays True while the controls are written and is set back to False at the
        ' end.
        bToTextSub = True
        With grdProduct
            .TransferToVariable()
            grdProduct.CaptionText = clsEagle.譯句子("Product: ") & .psItemNameNo
            iProductID = .piProductID
            nudDeliveryIn.ResetText()
            nudDeliveryIn.Value = .piProduceTime
            txtPriceNote.Text = .ptProductNote
            bIntangibleProduct = .pbIntangibleItem
            bDisconProduct = .pbDisconProduct
        End With
        ' This must run after iProductID is set, because it matches price rows against iProductID
        ' and sets bProductInOffer, which is tested next.
        sbrReadDataSet_ProductPriceGrid()
        If bProductInOffer = False Then
            ' A product without a price in this offer gets the value from 算平均價格 for the offer
            ' currency and date as its suggested price.
            numPrice.Text = Format(clsEagle.算平均價格(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, dteOfferDate.Value), sUnitPriceFormat)
        End If
        ' Replaces the product caption set above with the average cost from 算今日產品成本.
        grdProduct.CaptionText = clsEagle.譯句子("Average Product Cost: ") & sCurrencySymbol & Format(clsEagle.算今日產品成本(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID), sCurrencyFormat)
        pnlProductNameNo.Text = clsEagle.譯縮寫("Selected Product: ") & grdProduct.psItemNameNo
        pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & grdProduct.psUnitSign
        pnlPriceRange.Text = clsEagle.譯縮寫("Price range: ") & clsEagle.取價格範圍(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, sUnitPriceFormat, dteOfferDate.Value)
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Copies the current price row into the editing controls, turning stored fractions into
    ''' percentages, so 0.125 shows as 12.5.
    ''' </summary>
    Private Sub sbrToText_ProductPriceGrid()
        bToTextSub = True
        With grdProductPrice
            .TransferToVariable()
            grdProductPrice.CaptionText = clsEagle.譯句子("Unit Price: ")
            iPriceID = .piPriceID
            ' iProductID and bProductInOffer change only when the grid has rows. On an empty grid
            ' they keep their earlier values.
            If .VisibleRowCount > 0 Then
                iProductID = .piProductID
                bProductInOffer = True
                ' A DateTimePicker throws when given a value below MinDate, so earlier dates are
                ' clamped to MinDate.
                If .pyPriceWEFrom > dtePriceWEFrom.MinDate Then
                    dtePriceWEFrom.Value = .pyPriceWEFrom
                Else
                    dtePriceWEFrom.Value = dtePriceWEFrom.MinDate
                End If
            End If
            numPrice.Text = Format(.pmPrice, sUnitPriceFormat)
            With nudProductCharge
                .Text = 0
                .Value = grdProductPrice.pcProductCharge * 100
            End With
            numProductFee.Text = Format(.pmProductFee, sUnitPriceFormat)
            With nudProductTolerance
                .Text = 0
                .Value = grdProductPrice.pcProductTolerance * 100
            End With
            numMOQ.Text = Format(.pdProductMOQ, sProductQuantityFormat)
            With nudDeliveryIn
                .Text = 0
                .Value = grdProductPrice.piDeliveryIn
            End With
            txtPriceNote.Text = .ptPriceNote
            bOldPrice = .pbOldPrice
            ' The used flag is looked up from clsEagle for each row rather than read from the
            ' grid.
            bPriceUsed = clsEagle.查產品價格已使用(iPriceID)
            bIntangibleProduct = .pbIntangibleItem
            bDisconProduct = .pbDisconProduct
            If .VisibleRowCount > 0 Then
                pnlProductNameNo.Text = clsEagle.譯縮寫("Selected Product: ") & .psProductNameNo
                pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
                pnlPriceRange.Text = clsEagle.譯縮寫("Price range: ") & clsEagle.取價格範圍(iProductID, iCurrencyID, mdiBusinessSuite.ORGANIZATION_ID, sUnitPriceFormat, dteOfferDate.Value)
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Sets the price controls for iProductID. Nothing happens unless bNotInitialize is True.
    ''' </summary>
    Private Sub sbrReadDataSet_ProductPriceGrid()
        If bNotInitialize = True Then
            bProductInOffer = False
            iPriceID = 0
            ' Defaults for a product not yet in the offer are price 0, fee 0, minimum order 1, and
            ' an effective date equal to the offer date.
            numPrice.Text = Format(0, sUnitPriceFormat)
            nudProductCharge.ResetText()
            numProductFee.Text = Format(0, sUnitPriceFormat)
            nudProductTolerance.ResetText()
            numMOQ.Text = Format(1, sProductQuantityFormat)
            dtePriceWEFrom.Value = dteOfferDate.Value
            bOldPrice = False
            bPriceUsed = False
            bDisconProduct = False
            If grdProductPrice.RowCount > 0 Then
                ' The loop does not stop at the first match, so if several rows share the
                ' ProductID the last one's values remain.
                For Each rwProductPrice In grdProductPrice.DataSet.Tables("dtProduct_Price_Store").Rows
                    If iProductID = CInt(rwProductPrice("ProductID")) Then
                        bProductInOffer = True
                        iPriceID = rwProductPrice("PriceID")
                        numPrice.Text = Format(CDec(rwProductPrice("Price")), sUnitPriceFormat)
                        With nudProductCharge
                            .Text = 0
                            .Value = CDec(rwProductPrice("ProductCharge")) * 100
                        End With
                        numProductFee.Text = Format(CDec(rwProductPrice("ProductFee")), sUnitPriceFormat)
                        With nudProductTolerance
                            .Text = 0
                            .Value = CDec(rwProductPrice("ProductTolerance")) * 100
                        End With
                        numMOQ.Text = Format(CDec(rwProductPrice("ProductMOQ")), sProductQuantityFormat)
                        With nudDeliveryIn
                            .Text = 0
                            .Value = CShort(rwProductPrice("DeliveryIn"))
                        End With
                        If CDate(rwProductPrice("PriceWEFrom")) > dtePriceWEFrom.MinDate Then
                            dtePriceWEFrom.Value = rwProductPrice("PriceWEFrom")
                        Else
                            dtePriceWEFrom.Value = dtePriceWEFrom.MinDate
                        End If
                        bOldPrice = rwProductPrice("OldPrice")
                        bPriceUsed = clsEagle.查產品價格已使用(iPriceID)
                    End If
                Next
            End If
            ' yMinPriceWEFrom comes from 取上價格生效日 when the product is already priced in this offer,
            ' and from 取價格生效日 otherwise. fxItemDataError requires the effective date to be later
            ' than this value.
            If bProductInOffer = True Then
                yMinPriceWEFrom = clsEagle.取上價格生效日(mdiBusinessSuite.ORGANIZATION_ID, fcbCustomer.SelectedValue, iProductID)
            Else
                yMinPriceWEFrom = clsEagle.取價格生效日(mdiBusinessSuite.ORGANIZATION_ID, fcbCustomer.SelectedValue, iProductID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes each stored price row's id and effective-from and effective-till dates to 改產品價格失效日.
    ''' </summary>
    Private Sub sbrCorrectPriceWETillByOffer()
        For Each rwProductPrice In grdProductPrice.DataSet.Tables("dtProduct_Price_Store").Rows
            clsEagle.改產品價格失效日(rwProductPrice("PriceID"), rwProductPrice("PriceWEFrom"), rwProductPrice("PriceWETill"), EagleClass.ePOP.ALL)
        Next
    End Sub

    ''' <summary>
    ''' Returns True when any of the three offer-level numeric inputs reports an error.
    ''' </summary>
    Private Function fxInstructionDataError() As Boolean
        If nudOfferValid.IsError = True Or _
            nudOfferTax.IsError = True Or _
            nudOfferGST.IsError = True Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns True when a price input reports an error, when the effective date is not strictly
    ''' later than yMinPriceWEFrom, or when price plus fee is negative.
    ''' </summary>
    Private Function fxItemDataError() As Boolean
        If numMOQ.IsError = True Or _
         numPrice.IsError = True Or _
         numProductFee.IsError = True Or _
         nudDeliveryIn.IsError = True Or _
         nudProductCharge.IsError = True Or _
         nudProductTolerance.IsError = True Or _
         yMinPriceWEFrom >= dtePriceWEFrom.Value Then Return True
        ' This line is reached only when numPrice and numProductFee both pass their IsError
        ' checks. A price of 10 with a fee of -12 sums to -2 and is rejected, while a fee of -10
        ' sums to 0 and is accepted.
        If CDec(numPrice.Text) + CDec(numProductFee.Text) < 0 Then Return True
        Return False
    End Function

End Class
