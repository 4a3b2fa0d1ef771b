' Recomputes which controls on the product offer form are enabled, based on the selected offer
' number, form-level flags and the row counts of the product and price grids. sbrDataGuard changes
' only Enabled properties and never touches data, so it can be called again after any change.
' Because it reads flags such as bOfferUsed, bOldOffer, bOfferExpired, bPriceUsed and
' bProductInOffer, and calls the validators fxItemDataError and fxInstructionDataError, those
' flags must be set before it runs. The first split is between no saved offer selected and an
' existing one; inside each case, nested checks decide whether the header, the price lines, or
' neither may be edited.
Imports NebulaClassLibrary
Imports EagleControlLibrary

Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Data Guard"

    Private Sub sbrDataGuard()

        ' Because = binds tighter than Or, the last test is (bNotInitialize = False). The routine
        ' therefore leaves every control as it is while any of bToTextSub, bReadInstruction or
        ' bReset is True, or while bNotInitialize is False.
        If bToTextSub Or bReadInstruction Or bReset Or bNotInitialize = False Then Exit Sub

        ' CInt of Nothing gives 0, so an empty selection also takes this branch. Here no saved
        ' offer is selected, and Next and Update stay off because there is nothing to navigate
        ' from or update.
        If CInt(fcbOfferNo.SelectedValue) <= 0 Then

            If bEnableOfferTax Then nudOfferTax.Enabled = True
            If bEnableOfferGST Then nudOfferGST.Enabled = True

            btnNext.Enabled = False
            btnUpdate.Enabled = False

            ' chkStandardPrice can only be switched on when alProductSale is 3 or more. Below that
            ' it is disabled, though its Checked value is left as it is.
            If alProductSale >= 3 Then
                chkStandardPrice.Enabled = True
            Else
                chkStandardPrice.Enabled = False
            End If
            ' When the standard-price box is unchecked, the header fields can be edited and all
            ' price-line buttons are off. When it is checked, the header is locked and the
            ' unit-price group opens instead.
            If chkStandardPrice.Checked = False Then
                fcbFieldWithCustomer.Enabled = True
                fcbCustomer.Enabled = True
                btnEditCompany.Enabled = True
                fcbOfferNo.Enabled = True
                dteOfferDate.Enabled = True
                fcbPaymentMode.Enabled = True
                fcbShipMethod.Enabled = True
                nudOfferValid.Enabled = True
                ' VB's And does not short-circuit, so fxInstructionDataError runs on every pass
                ' even when no customer is chosen. New needs a customer id above 0, valid
                ' instruction data and at least one product row.
                If CInt(fcbCustomer.SelectedValue) > 0 And fxInstructionDataError() = False And grdProduct.RowCount > 0 Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnRemove.Enabled = False
                gbxUnitPrice.Enabled = False
                dtePriceWEFrom.Enabled = True

                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnImport.Enabled = False
                btnPrint.Enabled = False
            Else
                fcbFieldWithCustomer.Enabled = False
                fcbCustomer.Enabled = False
                btnEditCompany.Enabled = False
                fcbOfferNo.Enabled = False
                dteOfferDate.Enabled = False
                fcbPaymentMode.Enabled = False
                fcbShipMethod.Enabled = False
                nudOfferValid.Enabled = False
                gbxUnitPrice.Enabled = True
                dtePriceWEFrom.Enabled = False
                btnNew.Enabled = False
                btnImport.Enabled = True
                ' Remove and Print follow the price grid: they need at least one visible price
                ' row.
                If grdProductPrice.VisibleRowCount > 0 Then
                    btnRemove.Enabled = True
                    btnPrint.Enabled = True
                    ' A discontinued product or invalid item data turns off Add, Correct and
                    ' Delete together.
                    If bDisconProduct = False And fxItemDataError() = False Then
                        If grdProduct.VisibleRowCount > 0 Then
                            ' bProductInOffer makes Add exclusive with Correct/Delete: a product
                            ' already in the offer can be corrected or deleted but not added
                            ' again, and the reverse holds when it is not in the offer.
                            If bProductInOffer = True Then
                                btnAdd.Enabled = False
                                btnCorrect.Enabled = True
                                btnDelete.Enabled = True
                            Else
                                btnAdd.Enabled = True
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            ' With no visible product rows Add is always off, but Correct and
                            ' Delete still follow bProductInOffer, so a line that is already
                            ' present can still be changed.
                            btnAdd.Enabled = False
                            If bProductInOffer = True Then
                                btnCorrect.Enabled = True
                                btnDelete.Enabled = True
                            Else
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        End If
                    Else
                        btnAdd.Enabled = False
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                    End If
                Else
                    btnRemove.Enabled = False
                    btnPrint.Enabled = False
                    ' With no price rows yet, only Add can be enabled, and only when item data is
                    ' valid and a product row is visible.
                    If fxItemDataError() = False And grdProduct.VisibleRowCount > 0 Then
                        btnAdd.Enabled = True
                    Else
                        btnAdd.Enabled = False
                    End If
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If
            End If
        Else
            ' An existing offer is selected, so its customer, number and date are locked, and the
            ' standard-price mode cannot be entered.
            fcbFieldWithCustomer.Enabled = False
            fcbCustomer.Enabled = False
            btnEditCompany.Enabled = False
            fcbOfferNo.Enabled = False
            dteOfferDate.Enabled = False
            btnNew.Enabled = False
            chkStandardPrice.Enabled = False
            gbxUnitPrice.Enabled = True
            dtePriceWEFrom.Enabled = True

            If bOldOffer = False Then
                If bOfferExpired = False Then
                    ' When the offer is current and has price rows, Next and Print are on. Editing
                    ' further depends on whether the offer has been used.
                    If grdProductPrice.VisibleRowCount > 0 Then
                        btnNext.Enabled = True
                        btnPrint.Enabled = True
                        If bOfferUsed = False Then
                            fcbPaymentMode.Enabled = True
                            fcbShipMethod.Enabled = True
                            If bEnableOfferTax Then nudOfferTax.Enabled = True
                            If bEnableOfferGST Then nudOfferGST.Enabled = True
                            btnRemove.Enabled = True
                            ' Example of the fallback below: bDisconProduct True with bOldPrice,
                            ' bPriceUsed and item errors all False gives Add off, Correct off and
                            ' Delete on. This lets a discontinued line be removed but not edited.
                            If bDisconProduct = False And bOldPrice = False And bPriceUsed = False And fxItemDataError() = False Then
                                If grdProduct.VisibleRowCount > 0 Then
                                    If bProductInOffer = True Then
                                        btnAdd.Enabled = False
                                        btnCorrect.Enabled = True
                                        btnDelete.Enabled = True
                                    Else
                                        btnAdd.Enabled = True
                                        btnCorrect.Enabled = False
                                        btnDelete.Enabled = False
                                    End If
                                Else
                                    btnAdd.Enabled = False
                                    If bProductInOffer = True Then
                                        btnCorrect.Enabled = True
                                        btnDelete.Enabled = True
                                    Else
                                        btnCorrect.Enabled = False
                                        btnDelete.Enabled = False
                                    End If
                                End If
                            Else
                                btnAdd.Enabled = False
                                btnCorrect.Enabled = False
                                If bOldPrice = True Or bPriceUsed = True Or fxItemDataError() = True Then
                                    btnDelete.Enabled = False
                                Else
                                    btnDelete.Enabled = True
                                End If
                            End If
                        Else
                            ' A used offer is read-only here apart from Next and Print, which stay
                            ' enabled from above.
                            fcbPaymentMode.Enabled = False
                            fcbShipMethod.Enabled = False
                            nudOfferTax.Enabled = False
                            nudOfferGST.Enabled = False
                            btnRemove.Enabled = False
                            btnAdd.Enabled = False
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                    Else
                        fcbPaymentMode.Enabled = True
                        fcbShipMethod.Enabled = True
                        If bEnableOfferTax Then nudOfferTax.Enabled = True
                        If bEnableOfferGST Then nudOfferGST.Enabled = True
                        ' Next is disabled when the selected offer number equals the value
                        ' returned by clsEagle.取最後產品出價證 for the current organization.
                        If CInt(fcbOfferNo.SelectedValue) = clsEagle.取最後產品出價證(mdiBusinessSuite.ORGANIZATION_ID) Then
                            btnNext.Enabled = False
                        Else
                            btnNext.Enabled = True
                        End If
                        btnRemove.Enabled = True
                        btnPrint.Enabled = False
                        If fxItemDataError() = False And grdProduct.VisibleRowCount > 0 Then
                            btnAdd.Enabled = True
                        Else
                            btnAdd.Enabled = False
                        End If
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                    End If
                    btnImport.Enabled = True
                Else
                    ' An expired offer keeps Next on, and keeps Remove on only while it is unused.
                    ' Delete stays possible only when price rows exist and no price has been used.
                    fcbPaymentMode.Enabled = False
                    fcbShipMethod.Enabled = False
                    nudOfferTax.Enabled = False
                    nudOfferGST.Enabled = False
                    btnNext.Enabled = True

                    If bOfferUsed = False Then
                        btnRemove.Enabled = True
                    Else
                        btnRemove.Enabled = False
                    End If
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    If grdProductPrice.VisibleRowCount > 0 And bPriceUsed = False Then
                        btnDelete.Enabled = True
                    Else
                        btnDelete.Enabled = False
                    End If
                    btnImport.Enabled = False
                    btnPrint.Enabled = False
                End If
                ' Update is reached only for offers that are not old, and it is gated solely by
                ' the instruction data check.
                If fxInstructionDataError() = False Then
                    btnUpdate.Enabled = True
                Else
                    btnUpdate.Enabled = False
                End If
            Else
                ' An old offer can never be updated or have its lines edited. Only Next, and
                ' Remove while unused, stay available.
                fcbPaymentMode.Enabled = False
                fcbShipMethod.Enabled = False
                nudOfferTax.Enabled = False
                nudOfferGST.Enabled = False
                btnNext.Enabled = True
                btnUpdate.Enabled = False
                If bOfferUsed = False Then
                    btnRemove.Enabled = True
                Else
                    btnRemove.Enabled = False
                End If
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnImport.Enabled = False
                btnPrint.Enabled = False
            End If
            ' The validity period can be edited while the offer has no price rows, or whenever
            ' clsEagle.piOfferValid is positive. Both operands of Or are evaluated.
            If grdProductPrice.VisibleRowCount = 0 Or clsEagle.piOfferValid > 0 Then
                nudOfferValid.Enabled = True
            Else
                nudOfferValid.Enabled = False
            End If
        End If
    End Sub

#End Region

End Class
