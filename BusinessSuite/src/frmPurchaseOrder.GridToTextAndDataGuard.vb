' Copies the selected material-cost row or purchase-order row into the form's editing controls,
' recomputes the item totals, and then enables or disables controls and buttons to match the
' order's state. Both ToText routines set bToTextSub while they run, and sbrDataGuard does nothing
' while that flag is True. sbrToText_MaterialCostGrid calls sbrReadDataSet_PurchaseOrderGrid to
' overlay any existing purchase line with the same cost ID, then calls
' sbrCalculateExtendedDiscountSum. Shared fields such as iCostID, dReceiveQuantity,
' bCostInPurchase, cQuoteTax and cQuoteGST carry state between these routines and the guard.
Imports System.Data.OleDb
Imports EagleControlLibrary.EagleConstantLibrary
Imports RalleTro.SharedFunctions

Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form

#Region " Windows Form 設計工具產生的程式碼 "

#End Region

    ''' <summary>
    ''' Fills the item controls from the current material-cost row. iCostID must be set before
    ''' sbrReadDataSet_PurchaseOrderGrid runs, because that routine searches the purchase rows by
    ''' it.
    ''' </summary>
    Private Sub sbrToText_MaterialCostGrid()
        ' sbrDataGuard returns without changing anything while this is True, so button states are
        ' not worked out from half-filled controls.
        bToTextSub = True

        With grdMaterialCost
            .TransferToVariable()

            .CaptionText = clsEagle.譯句子("Quotation No: ") & .psQuoteNo
            iCostID = .piCostID
            iMaterialID = .piMaterialID
            iQuoteID = .piQuoteID

            ' Ship method and payment mode are taken from the quote only when the grid has visible
            ' rows, no purchase order is selected (SelectedValue 0), and the matching lock box is
            ' checked; otherwise the user's current choices stay.
            If .VisibleRowCount > 0 And CInt(fcbPurchaseNo.SelectedValue) = 0 Then
                If chkLockShip.Checked = True Then
                    fcbShipMethod.SelectedValue = .piShipID
                End If

                If chkLockPayment.Checked = True Then
                    fcbPaymentMode.SelectedValue = .piPaymentID
                End If
            End If
            numPurchaseFee.Text = Format(.pmMaterialFee, sCurrencyFormat)
            numPurchaseCost.Text = Format(.pmCost, sUnitCostFormat)
            With nudPurchaseCharge
                ' The control holds a percentage while the grid holds a fraction, so a charge of
                ' 0.05 shows as 5; sbrCalculateExtendedDiscountSum divides by 100 again.
                .Text = 0
                .Value = grdMaterialCost.pcMaterialCharge * 100
            End With
            ' If this cost is already a line on the purchase order, this overwrites the cost, fee,
            ' charge and note just written and sets dReceiveQuantity, so it must run before the
            ' quantity minimum below is set.
            Call sbrReadDataSet_PurchaseOrderGrid()

            ' ETA is the purchase date plus piShipIn days; a ship-in of 14 gives an ETA 14 days
            ' after the purchase date.
            dtePurchaseETA.Value = DateAdd(DateInterval.Day, .piShipIn, dtePurchaseDate.Value)
            If .VisibleRowCount > 0 Then
                ' Minimum quantity is the larger of the MOQ and the quantity already received: an
                ' MOQ of 100 with 150 received gives 150, so the quantity cannot go below what was
                ' received.
                numPurchaseQuantity.NumberMin = Math.Max(.pdMaterialMOQ, dReceiveQuantity)
            End If
            ' The default quantity uses the same larger value even when no rows are visible,
            ' although the minimum is then left unchanged.
            numPurchaseQuantity.Digit = Format(Math.Max(.pdMaterialMOQ, dReceiveQuantity), sMaterialQuantityFormat)
            cQuoteTax = .pcQuoteTax
            cQuoteGST = .pcQuoteGST
            ' Runs only after quantity, cost, fee, charge and both tax rates are set, because it
            ' reads all of them.
            Call sbrCalculateExtendedDiscountSum()
            txtPurchaseNote.Text = .ptCostNote

            pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
            pnlTax.Text = clsEagle.譯縮寫("Duty: ") & Format(cQuoteTax, sPercentFormat)
            pnlGST.Text = clsEagle.譯縮寫("VAT: ") & Format(cQuoteGST, sPercentFormat)
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With
        ' The controls now match the row, so no pending edit is recorded.
        bItemChanged = False

        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Fills the item controls from the current purchase-order row. Unlike the material-cost
    ''' routine, it takes the ETA, quantity and both totals as stored on the row and does not
    ''' recompute them.
    ''' </summary>
    Private Sub sbrToText_PurchaseOrderGrid()
        bToTextSub = True
        With grdPurchaseOrder
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Purchase Item: ")
            iPurchaseID = .piPurchaseID

            ' The cost, material and quote IDs and bCostInPurchase change only when a row is
            ' visible; with an empty grid they keep their earlier values, while iPurchaseID is
            ' still overwritten.
            If .VisibleRowCount > 0 Then
                iCostID = .piCostID
                iMaterialID = .piMaterialID
                iQuoteID = .piQuoteID
                bCostInPurchase = True
            End If
            ' This cleared quantity becomes the lower bound in the quantity minimum a few lines
            ' below.
            dReceiveQuantity = .pdClearQuantity
            numPurchaseCost.Text = Format(.pmPurchaseCost, sUnitCostFormat)
            numPurchaseFee.Text = Format(.pmPurchaseFee, sCurrencyFormat)
            With nudPurchaseCharge
                .Text = 0
                .Value = grdPurchaseOrder.pcPurchaseCharge * 100
            End With
            dtePurchaseETA.Value = .pyPurchaseETA
            If .VisibleRowCount > 0 Then
                numPurchaseQuantity.NumberMin = Math.Max(.pdMaterialMOQ, dReceiveQuantity)
            End If
            txtPurchaseNote.Text = .ptPurchaseNote
            numPurchaseQuantity.Digit = Format(.pdPurchaseQuantity, sMaterialQuantityFormat)
            cQuoteTax = .pcQuoteTax
            cQuoteGST = .pcQuoteGST

            numPurchaseExtended.Text = Format(.pmPurchaseExtended, sCurrencyFormat)
            numPurchaseDiscountSum.Text = Format(.pmPurchaseDiscountSum, sCurrencyFormat)

            txtPurchaseNote.Text = .ptPurchaseNote
            bPurchaseClear = .pbPurchaseClear

            ' With no visible row the status panels keep their previous text.
            If .VisibleRowCount > 0 Then
                pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
                pnlTax.Text = clsEagle.譯縮寫("Duty: ") & Format(cQuoteTax, sPercentFormat)
                pnlGST.Text = clsEagle.譯縮寫("VAT: ") & Format(cQuoteGST, sPercentFormat)
                pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
            End If
        End With
        bItemChanged = False

        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Runs only once bNotInitialize is True. It first resets the purchase-line state, then scans
    ''' every row of dtPurchaseOrder_Cost for a CostID equal to iCostID. The loop does not stop at a
    ''' match, so if several rows share a CostID, the last one's values remain.
    ''' </summary>
    Private Sub sbrReadDataSet_PurchaseOrderGrid()
        If bNotInitialize = True Then
            bCostInPurchase = False
            iPurchaseID = 0
            dReceiveQuantity = 0
            bPurchaseClear = False

            ' The test uses the grid's RowCount. When it is zero, only the reset fields change and
            ' the cost, fee, charge and note controls keep their values.
            If grdPurchaseOrder.RowCount > 0 Then
                For Each rwPurchaseOrder In grdPurchaseOrder.DataSet.Tables("dtPurchaseOrder_Cost").Rows
                    If iCostID = CInt(rwPurchaseOrder.Item("CostID")) Then
                        bCostInPurchase = True
                        iPurchaseID = rwPurchaseOrder.Item("PurchaseID")
                        dReceiveQuantity = rwPurchaseOrder.Item("ClearQuantity")
                        numPurchaseCost.Text = Format(CDec(rwPurchaseOrder.Item("PurchaseCost")), sUnitCostFormat)
                        numPurchaseFee.Text = Format(CDec(rwPurchaseOrder.Item("PurchaseFee")), sUnitCostFormat)
                        With nudPurchaseCharge
                            .Text = 0
                            .Value = CDec(rwPurchaseOrder.Item("PurchaseCharge")) * 100
                        End With
                        txtPurchaseNote.Text = rwPurchaseOrder.Item("PurchaseNote")
                        bPurchaseClear = rwPurchaseOrder.Item("PurchaseClear")
                    End If
                Next rwPurchaseOrder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both totals are computed only when all five inputs hold numbers; otherwise both show a
    ''' formatted zero. Discount and charge are kept as percentages and divided by 100 here, so 5 is
    ''' passed as 0.05.
    ''' </summary>
    Private Sub sbrCalculateExtendedDiscountSum()

        If nudPurchaseDiscount.IsNumber And numPurchaseQuantity.IsNumber And numPurchaseCost.IsNumber And _
            numPurchaseFee.IsNumber And nudPurchaseCharge.IsNumber Then
            numPurchaseExtended.Text = Format(clsEagle.算稅前項目小計(numPurchaseCost.Text, numPurchaseFee.Text, nudPurchaseCharge.Value / 100, numPurchaseQuantity.Text, _
                0), sCurrencyFormat)
            numPurchaseDiscountSum.Text = Format(clsEagle.算稅後項目折扣小計(numPurchaseCost.Text, numPurchaseFee.Text, nudPurchaseCharge.Value / 100, numPurchaseQuantity.Text, nudPurchaseDiscount.Value / 100, _
                                                                cQuoteTax, cQuoteGST, 0), sCurrencyFormat)
        Else
            numPurchaseExtended.Text = Format(0, sCurrencyFormat)
            numPurchaseDiscountSum.Text = Format(0, sCurrencyFormat)
        End If
    End Sub

    ''' <summary>
    ''' Only the discount is checked. The result gates btnNew, btnUpdate and btnPurchaseDeposit in
    ''' sbrDataGuard.
    ''' </summary>
    Private Function fxInstructionDataError() As Boolean
        If nudPurchaseDiscount.IsError Then Return True

        Return False
    End Function

    ''' <summary>
    ''' True if any item input is in error or the discounted sum overflows. The result gates btnAdd
    ''' and btnCorrect.
    ''' </summary>
    Private Function fxItemDataError() As Boolean
        If numPurchaseQuantity.IsError Or numPurchaseCost.IsError Or numPurchaseFee.IsError Or nudPurchaseCharge.IsError Or _
            numPurchaseDiscountSum.IsOverflow Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Sets Enabled on the header controls and the item buttons. It acts only after initialization
    ''' and when no fill, instruction read or reset is in progress. With no purchase order selected,
    ''' the header fields are editable, the item group is disabled, and only btnNew can be enabled.
    ''' With an order selected, the selectors are locked and the item group is enabled. Header
    ''' editing and item buttons then depend on the deposit, print, receive and clear flags.
    ''' </summary>
    Private Sub sbrDataGuard()
        '' 表示已初始化完畢
        If bToTextSub = False And bReadInstruction = False And _
            bReset = False And bNotInitialize = True Then
            If CInt(fcbPurchaseNo.SelectedValue) <= 0 Then
                fcbFieldWithSupplier.Enabled = True
                fcbSupplierWithQuotePurchase.Enabled = True
                fcbPurchaseNo.Enabled = True

                ' Ship and bill organizations can be edited only by global users; the same rule is
                ' repeated in the selected-order branch.
                If bGlobalUser = True Then
                    fcbShipOrganization.Enabled = True
                    fcbBillOrganization.Enabled = True
                Else
                    fcbShipOrganization.Enabled = False
                    fcbBillOrganization.Enabled = False
                End If
                fcbShipMethod.Enabled = True
                fcbPaymentMode.Enabled = True
                chkLockShip.Enabled = True
                chkLockPayment.Enabled = True
                dtePurchaseDate.Enabled = True
                nudPurchaseDiscount.Enabled = True
                chkBillAfterInstClear.Enabled = True

                btnNext.Enabled = False

                '' 密封紙條尚未列印之前，不允許任何指示證項目操作

                If CInt(fcbSupplierWithQuotePurchase.SelectedValue) <= 0 Or grdMaterialCost.RowCount <= 0 Or _
                    fxInstructionDataError() Then
                    ' A new order needs a supplier selected, at least one material-cost row, and a
                    ' valid discount.
                    btnNew.Enabled = False
                Else
                    btnNew.Enabled = True
                End If

                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                gbxPurchaseItem.Enabled = False
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnPurchaseDeposit.Enabled = False
                btnPrint.Enabled = False
            Else
                fcbFieldWithSupplier.Enabled = False
                fcbSupplierWithQuotePurchase.Enabled = False
                fcbPurchaseNo.Enabled = False

                btnNew.Enabled = False

                gbxPurchaseItem.Enabled = True

                '' 密封紙條尚未列印之前，不允許任何指示證項目操作
                If bDepositPay = False And bPurchaseInstPrint = False And bInstStartReceive = False And _
                    bPurchaseInstClear = False Then

                    ' This branch applies only while none of the deposit-paid, printed,
                    ' receiving-started or cleared flags is set.
                    If bGlobalUser = True Then
                        fcbShipOrganization.Enabled = True
                        fcbBillOrganization.Enabled = True
                    Else
                        fcbShipOrganization.Enabled = False
                        fcbBillOrganization.Enabled = False
                    End If
                    fcbShipMethod.Enabled = True
                    fcbPaymentMode.Enabled = True
                    chkLockShip.Enabled = True
                    chkLockPayment.Enabled = True
                    nudPurchaseDiscount.Enabled = True
                    chkBillAfterInstClear.Enabled = True

                    If grdMaterialCost.VisibleRowCount <= 0 Then
                        btnAdd.Enabled = False
                        If grdPurchaseOrder.VisibleRowCount > 0 Then
                            ' The purchase date is locked once the order has lines.
                            dtePurchaseDate.Enabled = False

                            btnNext.Enabled = True
                            btnPrint.Enabled = True

                            ' Remove, correct and delete are possible only while the instruction
                            ' deposit is zero; correct and delete also need the current cost to be
                            ' on the order.
                            If CDec(numPurchaseInstDeposit.Text) = 0 Then
                                btnRemove.Enabled = True
                                If bCostInPurchase = True Then
                                    btnCorrect.Enabled = True
                                    btnDelete.Enabled = True
                                Else
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                btnRemove.Enabled = False
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            dtePurchaseDate.Enabled = True

                            btnRemove.Enabled = True

                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False

                            ' Next is disabled when the selected order equals the value that
                            ' clsEagle.取最後採購訂單指示證 returns for this organization; any other order
                            ' enables it.
                            If CInt(fcbPurchaseNo.SelectedValue) = clsEagle.取最後採購訂單指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                                btnNext.Enabled = False
                            Else
                                btnNext.Enabled = True
                            End If
                            btnPrint.Enabled = False
                        End If
                    Else
                        ' With material rows present, a cost already on the order can be corrected
                        ' (if the item data is valid) or deleted, while a cost not yet on it can
                        ' only be added.
                        If grdPurchaseOrder.VisibleRowCount > 0 Then
                            dtePurchaseDate.Enabled = False

                            btnNext.Enabled = True
                            btnPrint.Enabled = True

                            If CDec(numPurchaseInstDeposit.Text) = 0 Then
                                btnRemove.Enabled = True
                                If bCostInPurchase = True Then
                                    btnAdd.Enabled = False

                                    '' 設計在密封紙條列印之前，指示證項目都可以修改
                                    If fxItemDataError() = False Then
                                        btnCorrect.Enabled = True
                                    Else
                                        btnCorrect.Enabled = False
                                    End If

                                    btnDelete.Enabled = True
                                Else
                                    '' 設計在密封紙條列印之前，指示證項目都可以修改
                                    If fxItemDataError() = False Then
                                        btnAdd.Enabled = True
                                    Else
                                        btnAdd.Enabled = False
                                    End If

                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                btnRemove.Enabled = False
                                btnAdd.Enabled = False
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            ' An order with no lines keeps its date editable, and adding is gated
                            ' only by valid item data.
                            dtePurchaseDate.Enabled = True

                            btnRemove.Enabled = True

                            '' 設計在密封紙條列印之前，指示證項目都可以修改
                            If fxItemDataError() = False Then
                                btnAdd.Enabled = True
                            Else
                                btnAdd.Enabled = False
                            End If

                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                            btnPrint.Enabled = False

                            If CInt(fcbPurchaseNo.SelectedValue) = clsEagle.取最後採購訂單指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                                btnNext.Enabled = False
                            Else
                                btnNext.Enabled = True
                            End If
                        End If
                    End If

                    ' Update depends only on the discount being valid.
                    If fxInstructionDataError() = False Then
                        btnUpdate.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                    End If

                Else
                    ' Once any of the four flags is set, the header is read-only, all item buttons
                    ' are off and only Next stays available.
                    fcbShipOrganization.Enabled = False
                    fcbBillOrganization.Enabled = False
                    fcbShipMethod.Enabled = False
                    fcbPaymentMode.Enabled = False
                    chkLockShip.Enabled = False
                    chkLockPayment.Enabled = False
                    dtePurchaseDate.Enabled = False
                    nudPurchaseDiscount.Enabled = False
                    chkBillAfterInstClear.Enabled = False

                    btnNext.Enabled = True

                    btnRemove.Enabled = False
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False

                    ' Update needs the order unprinted and not yet receiving; Print needs it
                    ' unprinted.
                    If bPurchaseInstPrint = False Then
                        If bInstStartReceive = False Then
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

                ' Applies to every selected order, whatever the state flags above. A deposit needs
                ' a positive instruction amount, a valid discount, no print, no receiving, and an
                ' alFinanceTool of at least 3, so a level of 2 keeps the button disabled.
                If CDec(numPurchaseInstAmount.Text) > 0 And fxInstructionDataError() = False And _
                        bPurchaseInstPrint = False And bInstStartReceive = False And alFinanceTool >= 3 Then
                    btnPurchaseDeposit.Enabled = True
                Else
                    btnPurchaseDeposit.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
