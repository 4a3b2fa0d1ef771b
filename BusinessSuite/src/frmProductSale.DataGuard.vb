' Sets which controls on the product sale form are enabled or visible, based on the selected sale
' number, several status flags, the rows in the price and sale grids, and the results of
' fxInstructionDataError and fxItemDataError. sbrDataGuard does nothing unless bToTextSub,
' bReadInstruction and bReset are all False and bNotInitialize is True. With no sale selected, the
' header fields can be edited and item actions are turned off. With a sale selected, the header is
' locked and the item and receive actions depend on collection and print status, stock balance and
' validation. Visibility of the settle button is decided last, from a licence flag and an
' adjustment limit.
Imports EagleControlLibrary
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Math
Imports CrystalDecisions.ReportSource
Imports System.Management

Partial Public Class frmProductSale
	Inherits System.Windows.Forms.Form
	
''' <summary>
''' Recomputes every guarded control state in one pass, so it can be called after any field change
''' without tracking which control changed.
''' </summary>
Private Sub sbrDataGuard()

    ' The flag checks come first so that nothing is toggled while one of the three flags is True
    ' or before bNotInitialize is True.
    If bToTextSub = False And bReadInstruction = False And bReset = False And bNotInitialize = True Then 
        
        ' A SelectedValue of zero or less counts as no sale chosen. CInt of Nothing yields 0, so
        ' an empty selection also takes this branch.
        If CInt(fcbSaleNo.SelectedValue) <= 0 Then
            
            ' The customer offer checkbox is usable only once a customer with a positive id is
            ' selected.
            If CInt(fcbCustomer.SelectedValue) > 0 Then
                chkCustomerOffer.Enabled = True
            Else
                chkCustomerOffer.Enabled = False
            End If
            
            fcbFieldWithCustomer.Enabled = True
            fcbCustomer.Enabled = True
            btnEditCompany.Enabled = True
            chkShowCollectionDone.Enabled = True
            fcbSaleNo.Enabled = True
            dteSaleDate.Enabled = True
            fcbPaymentMode.Enabled = True
            fcbShipMethod.Enabled = True

            btnReceive.Enabled = False
            btnSaleSettled.Visible = False
            btnNext.Enabled = False

            ' New is allowed only when the price grid has rows and the instruction data passes
            ' validation. VB's And evaluates both sides, so fxInstructionDataError runs even when
            ' the grid is empty.
            If grdProductPrice.RowCount > 0 And fxInstructionDataError() = False Then
                btnNew.Enabled = True
            Else
                btnNew.Enabled = False
            End If

            btnUpdate.Enabled = False
            btnRemove.Enabled = False
            gbxSaleItem.Enabled = False
            btnAdd.Enabled = False
            btnCorrect.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False

        Else

            ' An existing sale is loaded, so its header identity is locked and only its item group
            ' is editable.
            fcbFieldWithCustomer.Enabled = False
            fcbCustomer.Enabled = False
            btnEditCompany.Enabled = False
            chkShowCollectionDone.Enabled = False
            fcbSaleNo.Enabled = False
            btnNew.Enabled = False
            gbxSaleItem.Enabled = True

            ' The sale stays editable only while collection has not started, is not done and the
            ' instruction has not been printed.
            If bSaleCollectionStart = False And bSaleCollectionDone = False And bSaleInstPrint = False Then

                fcbPaymentMode.Enabled = True
                fcbShipMethod.Enabled = True
                btnRemove.Enabled = True
                
                ' With no sale lines yet, the date and offer can still change, and there is
                ' nothing to correct, delete or print.
                If grdProductSale.VisibleRowCount <= 0 Then
                    chkCustomerOffer.Enabled = True
                    dteSaleDate.Enabled = True
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False     
                    btnPrint.Enabled = False

                    If grdProductPrice.VisibleRowCount > 0 And fxItemDataError() = False Then

                        ' Add needs enough stock unless shipping is not from stock or the item is
                        ' intangible. For example, a balance of 10 and a quantity of 12 with
                        ' ship-from-stock checked disables Add, and unchecking ship-from-stock
                        ' enables it.
                        If dProductBalance >= CDec(numSaleQuantity.Text) Or chkShipFromStock.Checked = False Or bIntangibleItem = True Then
                            btnAdd.Enabled = True
                        Else
                            btnAdd.Enabled = False
                        End If

                    Else
                        btnAdd.Enabled = False
                    End If
                    
                    ' Next is disabled when the selected sale number equals the value returned by
                    ' clsEagle.取最後產品銷售指示證 for the current organization.
                    If CInt(fcbSaleNo.SelectedValue) = clsEagle.取最後產品銷售指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                        btnNext.Enabled = False
                    Else
                        btnNext.Enabled = True
                    End If

                Else

                    chkCustomerOffer.Enabled = False
                    dteSaleDate.Enabled = False
                    btnNext.Enabled = True
                    btnPrint.Enabled = True
                    
                    If grdProductPrice.VisibleRowCount > 0 Then

                        If fxItemDataError() = False Then

                            ' Correct compares the balance with dQuantityOut rather than the
                            ' entered quantity, and Delete is offered only when bProductInSale is
                            ' True.
                            If bProductInSale = True Then
                                
                                If dProductBalance >= CDec(numSaleQuantity.Text) Or chkShipFromStock.Checked = False Or bIntangibleItem = True Then
                                    btnAdd.Enabled = True
                                Else
                                    btnAdd.Enabled = False
                                End If
                                
                                If dProductBalance >= dQuantityOut Or chkShipFromStock.Checked = False Or bIntangibleItem = True Then
                                    btnCorrect.Enabled = True
                                Else
                                    btnCorrect.Enabled = False
                                End If


                                btnDelete.Enabled = True

                            Else

                                If dProductBalance >= CDec(numSaleQuantity.Text) Or chkShipFromStock.Checked = False Or bIntangibleItem = True Then
                                    btnAdd.Enabled = True
                                Else
                                    btnAdd.Enabled = False
                                End If
                                
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False

                            End If

                        Else

                            btnAdd.Enabled = False
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False

                        End If

                    Else

                        ' With an empty price grid nothing new can be added, but an existing line
                        ' can still be corrected or deleted.
                        btnAdd.Enabled = False
                        
                        If fxItemDataError() = False Then
                            
                            If dProductBalance >= dQuantityOut Or chkShipFromStock.Checked = False Or bIntangibleItem = True Then
                                btnCorrect.Enabled = True
                            Else
                                btnCorrect.Enabled = False
                            End If
                            
                        Else
                            btnCorrect.Enabled = False
                        End If
                        
                        btnDelete.Enabled = True

                    End If

                End If
                
                If fxInstructionDataError() = False Then
                    
                    ' Receive requires a positive instruction amount, while Update only requires
                    ' valid instruction data.
                    If CDec(numSaleInstAmount.Text) > 0 Then
                        btnReceive.Enabled = True
                    Else
                        btnReceive.Enabled = False
                    End If

                    btnUpdate.Enabled = True

                Else

                    btnReceive.Enabled = False
                    btnUpdate.Enabled = False

                End If

            Else

                ' When collection has started or finished, or the instruction is printed, all
                ' editing is locked and only navigation, receive and print remain possible.
                chkCustomerOffer.Enabled = False
                dteSaleDate.Enabled = False
                fcbPaymentMode.Enabled = False
                fcbShipMethod.Enabled = False

                btnNext.Enabled = True
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                
                ' Receive stays on unless the instruction is both printed and collected. For
                ' example, printed but not yet collected still allows Receive.
                If fxInstructionDataError() = False And (bSaleInstPrint = False Or bSaleCollectionDone = False) Then
                    btnReceive.Enabled = True
                Else
                    btnReceive.Enabled = False
                End If
                
                ' Printing is allowed only while the instruction has not been printed.
                If bSaleInstPrint = False Then
                    btnPrint.Enabled = True
                Else
                    btnPrint.Enabled = False
                End If

            End If

            If bFinanceToolLic = True Then

                ' Settle appears when the outstanding difference is nonzero and within
                ' mAdjustmentLimit. For example, a limit of 5, an amount of 100 and 97 received
                ' gives a difference of 3, so Settle is shown. With 100 received the difference is
                ' 0 and it is hidden, and with 110 received the absolute difference of 10 exceeds
                ' the limit, so it is hidden.
                If mAdjustmentLimit >= Abs(CDec(numSaleInstAmount.Text) - CDec(numSaleInstReceived.Text)) And (CDec(numSaleInstAmount.Text) - CDec(numSaleInstReceived.Text)) <> 0 Then
                    btnSaleSettled.Visible = True
                Else
                    btnSaleSettled.Visible = False
                End If

            Else

                ' Without the bFinanceToolLic flag, Settle is always hidden.
                btnSaleSettled.Visible = False

            End If

        End If

    End If

End Sub
End Class
