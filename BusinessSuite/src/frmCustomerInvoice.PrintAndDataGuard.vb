' Handles the delete-by-order, deposit-deduction, print and exit buttons of the customer invoice
' form. It copies the current row of the delivery-order grid or the invoice grid into the form's
' fields and panels, and it decides which controls are enabled. Every data-changing handler here
' ends by calling sbrDataGuard, which reads shared form flags such as bToTextSub,
' bInvoiceInstPrint, bInstCollectionStart and bLockPayment together with the selected invoice,
' order and delivery numbers. The sbrToText routines hold bToTextSub True while they write fields,
' so sbrDataGuard makes no changes if it is reached during that time. The four fx...In_grd
' functions scan the DataSet tables behind the grids to gate the add and delete buttons.
Partial Public Class frmCustomerInvoice
    Inherits System.Windows.Forms.Form

#Region " Global Variable "

#End Region

#Region " Controls "

#End Region

#Region " event code "

    ''' <summary>
    ''' The prompt describes deleting all of the selected order's lines from the selected invoice.
    ''' The clsEagle call receives both selected IDs and EagleClass.ePOP.ALL. Refreshing happens
    ''' only when clsEagle.pbSuccess is True, so a failed delete leaves the grids and fields as they
    ''' were.
    ''' </summary>
    Private Sub btnDeleteByOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteByOrder.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("All Order No'") & fcbOrderNoToInvoice.Text & .譯句子("' will be Deleted from Invoice No '") & fcbInvoiceNo.Text & "' permanently!", MsgBoxStyle.OkCancel, .譯句子("Delete Customer Invoice By Customer Order"))
            ' Any answer other than OK, including closing the box, leaves the data untouched.
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪去客戶發票_依客戶訂單指示_標產品交貨_已發票及解決_驗產品交貨指示_已發票(fcbInvoiceNo.SelectedValue, fcbOrderNoToInvoice.SelectedValue, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    ' Amounts are recalculated before the grids reload, and both grids reload
                    ' before the sbrToText calls, so the fields show the rows that remain.
                    ' bItemChanged is cleared before sbrDataGuard recomputes the buttons.
                    batCalculateUpdate_InvoiceInstAmount_TotalDeposit()
                    batReloadView_grdDeliveryOrder_ByCustomerPayment_ViewDeliveryOrderNo()
                    batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                    sbrToText_CustomerInvoiceGrid()
                    sbrToText_DeliveryOrderGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdDeliveryOrder.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub DeductFromDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeductFromDeposit.Click
        ' This call runs before the dialog is built, so the clsEagle.piCompanyID and piCurrencyID
        ' read below come after it.
        clsEagle.讀客戶(fcbCustomerWithDeliveryUnCollect.SelectedValue)

        'Check Balance
        Dim fDeposit As New frmCustomerInvoiceInstalment
        With fDeposit
            .Icon = Me.Icon
            .riInvoiceInstID = fcbInvoiceNo.SelectedValue
            .riCompanyID = clsEagle.piCompanyID
            .riInstCurrencyID = clsEagle.piCurrencyID
            .numInvoiceInstAmount.Text = numInvoiceInstAmount.Text
            .numInvoiceInstReceived.Text = numInvoiceInstReceived.Text
            ' The balance is the amount minus the amount received, e.g. 1,000.00 less 250.00 gives
            ' 750.00, shown in sCurrencyFormat. CDec throws if either text is not a number.
            .numInvoiceInstBalance.Text = Format(CDec(numInvoiceInstAmount.Text) - CDec(numInvoiceInstReceived.Text), sCurrencyFormat)
            .chkShowCollectionDone.Checked = chkShowCollectionDone.Checked
            ' The transaction date cannot be earlier than the invoice date, and it starts on that
            ' date.
            .dteTransactDate.MinDate = dteInvoiceDate.Value.Date
            .dteTransactDate.Value = dteInvoiceDate.Value.Date
            ' The invoice and the collection filter are fixed in the dialog, so the instalment
            ' stays tied to this invoice.
            .fcbInvoiceNo.Enabled = False
            .chkShowCollectionDone.Enabled = False
            .ShowDialog()
            ' ShowDialog blocks, so this line runs after the dialog closes, however it was closed,
            ' and copies back whatever received amount it holds.
            numInvoiceInstReceived.Text = .numInvoiceInstReceived.Text
        End With

        'can print after receive
        If CDec(numInvoiceInstReceived.Text) <> 0 Then
            ' Any nonzero received amount marks collection as started, e.g. 250.00 sets True and
            ' 0.00 sets False. sbrDataGuard then moves the invoice out of its editable state.
            bInstCollectionStart = True
        Else
            bInstCollectionStart = False
        End If
        sbrDataGuard()
        sbrVariable()
        btnPrint.Focus()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A prompt appears only when the total deposit exceeds the amount received. For example,
        ' deposit 500.00 and received 300.00 give 200.00 > 0, so the user is asked. Deposit 300.00
        ' and received 300.00 give 0, so the flow goes straight to printing.
        If CDec(numTotalDeposit.Text) - CDec(numInvoiceInstReceived.Text) > 0 Then
            mbrYesNo = MsgBox(clsEagle.譯句子("This Invoice still have balance Deposit, you will not able to use it after Print." & vbNewLine & "Continue anyway?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Customer Invoice"))
        Else
            mbrYesNo = MsgBoxResult.Yes
        End If

        If mbrYesNo = MsgBoxResult.Yes Then
            ' The print sheet opens for this customer, invoice and attention person, with those
            ' selectors locked.
            Dim fPrintInvoice As New frmCustomerInvoiceSheet
            With fPrintInvoice
                .Icon = Me.Icon
                .Text = clsEagle.譯句子("Customer Invoice for ") & fcbInvoiceNo.Text
                .riCustomerID = fcbCustomerWithDeliveryUnCollect.SelectedValue
                .riInvoiceInstID = fcbInvoiceNo.SelectedValue
                .riPersonID = fcbInvoiceAttention.SelectedValue
                .fcbCustomerWithInvoice.Enabled = False
                .fcbInvoiceNo.Enabled = False
                .aynInvoicePrint.Enabled = False
                .ShowDialog()
            End With
            ' rbPrinted is read after the dialog closes. Only a completed print sets
            ' bInvoiceInstPrint, and in sbrDataGuard that disables update, print and deposit
            ' deduction.
            If fPrintInvoice.rbPrinted = True Then
                bInvoiceInstPrint = True
                batReload_grdCustomerInvoice_ViewDeliveryOrderNo()
                sbrToText_CustomerInvoiceGrid()
            End If
            With clsEagle
                'refresh deficit invoice attention
                .讀客戶發票指示(fcbInvoiceNo.SelectedValue)
                With fcbInvoiceAttention
                    ' When clsEagle.piInvoicePerID is 0, the combo is reset and shows the free
                    ' text from psInvoiceAttention instead of a selected entry.
                    If clsEagle.piInvoicePerID = 0 Then
                        .ResetBox()
                        sInvoiceAttention = clsEagle.psInvoiceAttention
                        .Text = sInvoiceAttention
                    End If
                End With
            End With
            ' Both change flags are cleared before sbrDataGuard, so the recomputed button states
            ' do not count the print as a pending edit.
            bInstructionChanged = False
            bItemChanged = False
            sbrDataGuard()
            btnNext.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " sub Procedure "

    ''' <summary>
    ''' Calls TransferToVariable so the grid's ps/pi/pm properties hold the current delivery row,
    ''' then copies them into the form. bToTextSub stays True throughout so sbrDataGuard ignores the
    ''' field changes it causes. iInvoiceID is set to 0 so sbrDataGuard sees no invoice line
    ''' selected, which lets btnAdd enable when delivery rows exist.
    ''' </summary>
    Private Sub sbrToText_DeliveryOrderGrid()
        bToTextSub = True
        With grdDeliveryOrder
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("DO No: ") & .psDeliveryNo
            iDeliveryID = .piDeliveryID
            iDeliveryInstID = .piDeliveryInstID
            iInvoiceID = 0
            ' Invoice-to details are filled only when delivery rows exist and neither an order
            ' number nor an invoice number is selected. An invoice or order already chosen
            ' therefore keeps its own header fields.
            If .VisibleRowCount > 0 And CInt(fcbOrderNoToInvoice.SelectedValue) = 0 And CInt(fcbInvoiceNo.SelectedValue) = 0 Then

                ' Payment mode follows the delivery row only while bLockPayment is True.
                If bLockPayment = True Then fcbPaymentMode.SelectedValue = .piPaymentID
                txtInvoiceTo.Text = .psInvoiceTo
                fcbInvoiceAttention.SelectedValue = .piInvoicePerID
                sInvoiceAttention = .psInvoiceAttention
                fcbInvoiceAttention.Text = sInvoiceAttention
                txtInvoiceAddress.Text = .ptInvoiceAddress
            End If
            ' The totals and status panels are written even when the grid has no visible rows.
            numInvoiceExtended.Text = Format(.pmDeliveryExtended, sCurrencyFormat)
            numInvoiceDiscountSum.Text = Format(.pmDeliveryDiscountSum, sCurrencyFormat)
            pnlProductNameNo.Text = clsEagle.譯縮寫("Product :") & .psProductNameNo
            pnlOrderNo.Text = clsEagle.譯縮寫("CO # ") & .psOrderNo
            pnlTax.Text = clsEagle.譯縮寫("Tax: ") & Format(.pcOfferTax, sPercentFormat)
            pnlGST.Text = clsEagle.譯縮寫("GST: ") & Format(.pcOfferGST, sPercentFormat)
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Mirrors sbrToText_DeliveryOrderGrid but reads the invoice grid. iInvoiceID and the totals
    ''' are always taken from it. The delivery IDs and product panels change only when rows are
    ''' visible, so with an empty invoice grid they keep their previous values.
    ''' </summary>
    Private Sub sbrToText_CustomerInvoiceGrid()
        bToTextSub = True
        With grdCustomerInvoice
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Invoice Item: ")
            iInvoiceID = .piInvoiceID
            If .VisibleRowCount > 0 Then
                iDeliveryID = .piDeliveryID
                iDeliveryInstID = .piDeliveryInstID
            End If
            numInvoiceExtended.Text = Format(.pmInvoiceExtended, sCurrencyFormat)
            numInvoiceDiscountSum.Text = Format(.pmInvoiceDiscountSum, sCurrencyFormat)
            txtInvoiceNote.Text = .ptInvoiceNote
            If .VisibleRowCount > 0 Then
                pnlProductNameNo.Text = clsEagle.譯縮寫("Product: ") & .psProductNameNo
                pnlOrderNo.Text = clsEagle.譯縮寫("CO # ") & .psOrderNo
                pnlTax.Text = clsEagle.譯縮寫("Tax: ") & Format(.pcOfferTax, sPercentFormat)
                pnlGST.Text = clsEagle.譯縮寫("GST: ") & Format(.pcOfferGST, sPercentFormat)
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region " Function Procedure "

    ''' <summary>
    ''' Returns True when any row of dtDeliveryOrder_CustomerOrder has the given OrderInstID. The
    ''' loop checks every row and does not stop at the first match. It returns False before
    ''' bNotInitialize is True or when the grid has no rows. sbrDataGuard uses the result to enable
    ''' btnAddByOrder.
    ''' </summary>
    Private Function fxOrderInstIDIn_grdDeliveryOrder(ByVal iOrderInstID As Int32) As Boolean
        ' bContainInDataSet is a form-level field that all four lookup functions reuse as their
        ' result holder.
        bContainInDataSet = False
        If bNotInitialize = True And grdDeliveryOrder.RowCount > 0 Then
            For Each rwDeliveryOrder In grdDeliveryOrder.DataSet.Tables("dtDeliveryOrder_CustomerOrder").Rows
                If iOrderInstID = CInt(rwDeliveryOrder("OrderInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        fxOrderInstIDIn_grdDeliveryOrder = bContainInDataSet
    End Function

    ''' <summary>
    ''' This function does the same scan as the one above but matches DeliveryInstID, and its result
    ''' gates btnAddByDelivery.
    ''' </summary>
    Private Function fxDeliveryInstIDIn_grdDeliveryOrder(ByVal iDeliveryInstID As Int32) As Boolean
        bContainInDataSet = False
        If bNotInitialize = True And grdDeliveryOrder.RowCount > 0 Then
            For Each rwDeliveryOrder In grdDeliveryOrder.DataSet.Tables("dtDeliveryOrder_CustomerOrder").Rows
                If iDeliveryInstID = CInt(rwDeliveryOrder("DeliveryInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        fxDeliveryInstIDIn_grdDeliveryOrder = bContainInDataSet
    End Function

    ''' <summary>
    ''' This function scans dtCustomerInvoice_Delivery behind the invoice grid for the OrderInstID,
    ''' and its result gates btnDeleteByOrder.
    ''' </summary>
    Private Function fxOrderInstIDIn_grdCustomerInvoice(ByVal iOrderInstID As Int32) As Boolean
        If bNotInitialize = True And grdCustomerInvoice.RowCount > 0 Then
            bContainInDataSet = False
            For Each rwCustomerInvoice In grdCustomerInvoice.DataSet.Tables("dtCustomerInvoice_Delivery").Rows
                If iOrderInstID = CInt(rwCustomerInvoice("OrderInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        fxOrderInstIDIn_grdCustomerInvoice = bContainInDataSet
    End Function

    ''' <summary>
    ''' This function scans the invoice grid's table for the DeliveryInstID, and its result gates
    ''' btnDeleteByDelivery.
    ''' </summary>
    Private Function fxDeliveryInstIDIn_grdCustomerInvoice(ByVal iDeliveryInstID As Int32) As Boolean
        If bNotInitialize = True And grdCustomerInvoice.RowCount > 0 Then
            bContainInDataSet = False
            For Each rwCustomerInvoice In grdCustomerInvoice.DataSet.Tables("dtCustomerInvoice_Delivery").Rows
                If iDeliveryInstID = CInt(rwCustomerInvoice("DeliveryInstID")) Then
                    bContainInDataSet = True
                End If
            Next
        End If
        fxDeliveryInstIDIn_grdCustomerInvoice = bContainInDataSet
    End Function

    ''' <summary>
    ''' Asks clsEagle for the total only when an invoice ID above 0 is selected; otherwise it
    ''' returns 0 without calling.
    ''' </summary>
    Private Function fxCustomerInvoiceInstGrandTotal() As Decimal
        If CInt(fcbInvoiceNo.SelectedValue) > 0 Then
            Return clsEagle.算客戶發票指示_稅後小總額(fcbInvoiceNo.SelectedValue)
        Else
            Return 0
        End If
    End Function

#End Region

#Region " Data Control "

    ''' <summary>
    ''' Sets the enabled state of the editing controls from the current selection and flags. Nothing
    ''' changes while bToTextSub, bReadInstruction or bReset is True, or before bNotInitialize is
    ''' True. There are three states: no invoice selected, invoice editable, and invoice locked
    ''' after printing or collection.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReadInstruction = False And bReset = False And bNotInitialize = True Then
            ' With no invoice selected, the user picks a field, customer and invoice, and item
            ' editing is off. btnNew needs a customer ID above 0 and at least one delivery-order
            ' row.
            If CInt(fcbInvoiceNo.SelectedValue) <= 0 Then
                fcbFieldWithCustomer.Enabled = True
                fcbCustomerWithDeliveryUnCollect.Enabled = True
                fcbDeliveryNoToInvoice.Enabled = False
                fcbOrderNoToInvoice.Enabled = False
                fcbInvoiceNo.Enabled = True
                dteInvoiceDate.Enabled = True
                dteCollectionDate.Enabled = True
                fcbPaymentMode.Enabled = True
                chkShowCollectionDone.Enabled = True
                btnDeductFromDeposit.Enabled = False
                btnNext.Enabled = False
                If CInt(fcbCustomerWithDeliveryUnCollect.SelectedValue) > 0 And grdDeliveryOrder.RowCount > 0 Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                gbxInvoiceItem.Enabled = False
                btnAddByDelivery.Enabled = False
                btnDeleteByDelivery.Enabled = False
                btnAdd.Enabled = False
                btnDelete.Enabled = False
                btnAddByOrder.Enabled = False
                btnDeleteByOrder.Enabled = False
                btnPrint.Enabled = False
            Else
                fcbFieldWithCustomer.Enabled = False
                fcbCustomerWithDeliveryUnCollect.Enabled = False
                fcbInvoiceNo.Enabled = False
                chkShowCollectionDone.Enabled = False
                btnNew.Enabled = False
                gbxInvoiceItem.Enabled = True
                ' The invoice is editable only while it is neither printed nor has started
                ' collection.
                If bInvoiceInstPrint = False And bInstCollectionStart = False Then
                    fcbDeliveryNoToInvoice.Enabled = True
                    fcbOrderNoToInvoice.Enabled = True
                    dteInvoiceDate.Enabled = True
                    dteCollectionDate.Enabled = True
                    btnUpdate.Enabled = True
                    btnRemove.Enabled = True
                    ' When the invoice has lines, each add button requires its selected order or
                    ' delivery to be in the delivery-order grid. Each delete button requires it to
                    ' be in the invoice grid. For example, an order with rows in both grids
                    ' enables btnAddByOrder and btnDeleteByOrder together.
                    If grdCustomerInvoice.VisibleRowCount > 0 Then
                        btnNext.Enabled = True
                        btnPrint.Enabled = True
                        If CInt(fcbOrderNoToInvoice.SelectedValue) > 0 Then
                            If fxOrderInstIDIn_grdDeliveryOrder(fcbOrderNoToInvoice.SelectedValue) = True Then
                                btnAddByOrder.Enabled = True
                            Else
                                btnAddByOrder.Enabled = False
                            End If
                            If fxOrderInstIDIn_grdCustomerInvoice(fcbOrderNoToInvoice.SelectedValue) = True Then
                                btnDeleteByOrder.Enabled = True
                            Else
                                btnDeleteByOrder.Enabled = False
                            End If
                        Else
                            btnAddByOrder.Enabled = False
                            btnDeleteByOrder.Enabled = False
                        End If
                        If CInt(fcbDeliveryNoToInvoice.SelectedValue) > 0 Then
                            If fxDeliveryInstIDIn_grdDeliveryOrder(fcbDeliveryNoToInvoice.SelectedValue) = True Then
                                btnAddByDelivery.Enabled = True
                            Else
                                btnAddByDelivery.Enabled = False
                            End If
                            If fxDeliveryInstIDIn_grdCustomerInvoice(fcbDeliveryNoToInvoice.SelectedValue) = True Then
                                btnDeleteByDelivery.Enabled = True
                            Else
                                btnDeleteByDelivery.Enabled = False
                            End If
                        Else
                            btnAddByDelivery.Enabled = False
                            btnDeleteByDelivery.Enabled = False
                        End If
                        ' Deleting a single line needs an invoice line selected, which
                        ' sbrToText_CustomerInvoiceGrid sets through iInvoiceID.
                        If iInvoiceID > 0 Then
                            btnDelete.Enabled = True
                        Else
                            btnDelete.Enabled = False
                        End If
                        ' Payment mode is frozen by bLockPayment only once the invoice has lines.
                        If bLockPayment = True Then
                            fcbPaymentMode.Enabled = False
                        Else
                            fcbPaymentMode.Enabled = True
                        End If
                    Else
                        ' An empty invoice cannot be printed and has nothing to delete, but it can
                        ' still receive lines by order or delivery.
                        fcbPaymentMode.Enabled = True
                        btnDeleteByDelivery.Enabled = False
                        btnDelete.Enabled = False
                        btnDeleteByOrder.Enabled = False
                        btnPrint.Enabled = False
                        If CInt(fcbOrderNoToInvoice.SelectedValue) > 0 Then
                            If fxOrderInstIDIn_grdDeliveryOrder(fcbOrderNoToInvoice.SelectedValue) = True Then
                                btnAddByOrder.Enabled = True
                            Else
                                btnAddByOrder.Enabled = False
                            End If
                        Else
                            btnAddByOrder.Enabled = False
                        End If
                        If CInt(fcbDeliveryNoToInvoice.SelectedValue) > 0 Then
                            If fxDeliveryInstIDIn_grdDeliveryOrder(fcbDeliveryNoToInvoice.SelectedValue) = True Then
                                btnAddByDelivery.Enabled = True
                            Else
                                btnAddByDelivery.Enabled = False
                            End If
                        Else
                            btnAddByDelivery.Enabled = False
                        End If
                        'not top invoice
                        If CInt(fcbInvoiceNo.SelectedValue) = clsEagle.取最後客戶發票指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                            btnNext.Enabled = False
                        Else
                            btnNext.Enabled = True
                        End If
                    End If
                    ' btnAdd needs delivery rows and no selected invoice line. After
                    ' sbrToText_DeliveryOrderGrid sets iInvoiceID to 0, e.g., it enables when
                    ' delivery rows exist.
                    If grdDeliveryOrder.VisibleRowCount > 0 Then
                        If iInvoiceID > 0 Then
                            btnAdd.Enabled = False
                        Else
                            btnAdd.Enabled = True
                        End If
                    Else
                        btnAdd.Enabled = False
                    End If
                    ' Deposit deduction needs both the total deposit and the invoice amount above
                    ' zero. For example, a deposit of 500.00 with an amount of 0.00 keeps it
                    ' disabled.
                    If CDec(numTotalDeposit.Text) > 0 And CDec(numInvoiceInstAmount.Text) > 0 Then
                        btnDeductFromDeposit.Enabled = True
                    Else
                        btnDeductFromDeposit.Enabled = False
                    End If
                Else
                    ' In the locked state, all line editing, dates and payment mode are off, and
                    ' btnNext is always enabled.
                    fcbDeliveryNoToInvoice.Enabled = False
                    fcbOrderNoToInvoice.Enabled = False
                    dteInvoiceDate.Enabled = False
                    dteCollectionDate.Enabled = False
                    fcbPaymentMode.Enabled = False
                    btnNext.Enabled = True
                    btnRemove.Enabled = False
                    btnAddByDelivery.Enabled = False
                    btnDeleteByDelivery.Enabled = False
                    btnAdd.Enabled = False
                    btnDelete.Enabled = False
                    btnAddByOrder.Enabled = False
                    btnDeleteByOrder.Enabled = False
                    ' Before printing, deduction also needs alFinanceTool of at least 3. Update
                    ' depends on whether collection has started, and printing stays available.
                    If bInvoiceInstPrint = False Then
                        If alFinanceTool >= 3 Then
                            btnDeductFromDeposit.Enabled = True
                        Else
                            btnDeductFromDeposit.Enabled = False
                        End If
                        If bInstCollectionStart = False Then
                            btnUpdate.Enabled = True
                        Else
                            btnUpdate.Enabled = False
                        End If
                        btnPrint.Enabled = True
                    Else
                        ' After printing, deduction, update and print are all disabled, so the
                        ' printed invoice cannot be changed from this form.
                        btnDeductFromDeposit.Enabled = False
                        btnUpdate.Enabled = False
                        btnPrint.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
