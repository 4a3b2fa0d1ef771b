' Handles user edits on the purchase order form: choosing a supplier, a purchase order number,
' organizations, attention persons, shipping and payment, item fields and the date. Most handlers
' act only when bNotInitialize is set, and many also require the control's NotSystemChange, so
' values set by code during setup are ignored. Shared flags coordinate the handlers:
' bReadInstruction is raised while a stored order is copied into controls, bChangeDate and
' bKeyUpEvent stop the supplier handler from clearing dependent boxes, and bTabSelect holds off
' the organization handlers while a tab switch restores selections. User edits are recorded in
' bInstructionChanged for order header fields or bItemChanged for line fields, and most handlers
' finish by calling sbrDataGuard and then sbrVariable.
Imports EagleControlLibrary

Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ' Update record change
    Private Sub fcbSupplierWithQuotePurchase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithQuotePurchase.SelectedIndexChanged
        ' Changes made by code (NotSystemChange false), changes while bFieldSelect is set and
        ' anything before bNotInitialize is set are all ignored.
        If fcbSupplierWithQuotePurchase.NotSystemChange And Not bFieldSelect And bNotInitialize Then
            With clsEagle
                ' A supplier value of 0 means no supplier: the currency ID drops to 0, the
                ' currency label shows only its caption with no symbol, and ship and payment go
                ' back to 0.
                If CInt(fcbSupplierWithQuotePurchase.SelectedValue) = 0 Then
                    iInstCurrencyID = 0
                    sCurrencySymbol = clsEagle.取貨幣符號(iInstCurrencyID)
                    pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
                    fcbShipMethod.SelectedValue = 0
                    fcbPaymentMode.SelectedValue = 0
                Else
                    ' The order matters: piCurrencyID, piShipID and piPaymentID are read from
                    ' clsEagle only after 讀供應商 has been called with the selected supplier ID.
                    .讀供應商(CInt(fcbSupplierWithQuotePurchase.SelectedValue))
                    iInstCurrencyID = .piCurrencyID
                    sCurrencySymbol = clsEagle.取貨幣符號(iInstCurrencyID)
                    pnlCurrency.Text = clsEagle.譯縮寫("Currency: ") & sCurrencySymbol

                    ' While the date handler reloads the supplier list (bChangeDate), the ship and
                    ' payment choices already on screen are kept instead of being replaced by the
                    ' supplier's.
                    If Not bChangeDate Then fcbShipMethod.SelectedValue = .piShipID
                    If Not bChangeDate Then fcbPaymentMode.SelectedValue = .piPaymentID

                End If
            End With

            ' This is also skipped during a date change, so the reload does not clear the chosen
            ' order number or attention person. With no supplier, the filters are set to -1 rather
            ' than 0.
            If Not bChangeDate Then
                With fcbPurchaseNo
                    If CInt(fcbSupplierWithQuotePurchase.SelectedValue) = 0 Then
                        .ViewBySupplierID = -1
                    Else
                        .ViewBySupplierID = CInt(fcbSupplierWithQuotePurchase.SelectedValue)
                    End If
                    ' When the supplier was set from a typed order number (bKeyUpEvent), that
                    ' order stays selected. Otherwise it is cleared to 0, so an order from the
                    ' previous supplier cannot stay selected.
                    If Not bKeyUpEvent Then .SelectedValue = 0
                End With

                With fcbPurchaseAttention
                    If CInt(fcbSupplierWithQuotePurchase.SelectedValue) = 0 Then
                        .ViewBySupplierIDMid = -1
                    Else
                        .ViewBySupplierIDMid = CInt(fcbSupplierWithQuotePurchase.SelectedValue)
                    End If
                    If Not bKeyUpEvent Then .SelectedValue = 0
                End With

            End If

            ' The material cost grid depends on supplier, payment and shipping, so it is reloaded
            ' only after those are settled. Its current row is then copied into the entry fields.
            batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

            sbrToText_MaterialCostGrid()

            ' Switching supplier drops any pending header change.
            bInstructionChanged = False

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If fcbCategoryWithMaterial.NotSystemChange And bNotInitialize Then
            With grdMaterialCost
                ' The category filter and the search text are applied together, so changing one
                ' keeps the other in effect. txtSearchMaterialNameNo_TextChanged does the same.
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                .ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
            End With
            sbrToText_MaterialCostGrid()

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    Private Sub fcbPurchaseNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPurchaseNo.SelectedIndexChanged
        If fcbPurchaseNo.NotSystemChange And bNotInitialize Then
            With clsEagle
                ' iPurchaseInstID keeps the selected order, with 0 meaning none. The tab switch
                ' handler restores fcbPurchaseNo from it.
                iPurchaseInstID = CInt(fcbPurchaseNo.SelectedValue)
                .讀採購訂單指示(iPurchaseInstID)

                ' bReadInstruction stays True until all the order's values have been copied. The
                ' control writes below fire their own handlers, and the flag stops them from
                ' setting bInstructionChanged or reloading the grid for ship and payment.
                bReadInstruction = True

                dtePurchaseDate.Value = .pyPurchaseDate

                batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

                If iPurchaseInstID = 0 Then
                    fcbShipMethod.SelectedValue = 0
                    fcbPaymentMode.SelectedValue = 0
                Else
                    fcbShipMethod.SelectedValue = .piShipID
                    fcbPaymentMode.SelectedValue = .piPaymentID
                End If
                numPurchaseInstAmount.Text = Format(.pmPurchaseInstAmount, sCurrencyFormat)
                numPurchaseInstDeposit.Text = Format(.pmPurchaseInstDeposit, sCurrencyFormat)
                ' bDepositPay is True only for a deposit above zero. The help dialog reports it as
                ' the deposit status.
                If .pmPurchaseInstDeposit > 0 Then bDepositPay = True Else bDepositPay = False

                With nudPurchaseDiscount
                    .Text = CStr(0)
                    ' The stored discount is a fraction shown as a percentage: 0.05 becomes 5.
                    .Value = clsEagle.pcPurchaseDiscount * 100
                End With

                With fcbPurchaseAttention

                    ' A person ID of 0 means the attention was stored as free text, so the box is
                    ' reset and that text is shown. Otherwise the person is selected by ID. Ship
                    ' and bill attention follow the same pattern.
                    If clsEagle.piPurchasePerID = 0 Then
                        .ResetBox()
                        sPurchaseAttention = clsEagle.psPurchaseAttention
                        .Text = sPurchaseAttention
                    Else
                        .SelectedValue = clsEagle.piPurchasePerID
                    End If

                End With

                ' Ship and bill details are filled only for an existing order. With ID 0, the
                ' controls keep what they already show.
                If iPurchaseInstID > 0 Then
                    fcbShipOrganization.SelectedValue = clsEagle.piShipOrgID
                    txtShipTo.Text = clsEagle.psShipTo

                    With fcbShipAttention

                        If clsEagle.piShipPerID = 0 Then
                            .ResetBox()
                            sShipAttention = clsEagle.psShipAttention
                            .Text = sShipAttention
                        Else
                            .SelectedValue = clsEagle.piShipPerID
                        End If

                    End With
                    ' The inner With block has ended here, so .ptShipAddress is read from
                    ' clsEagle, not from the attention box.
                    txtShipAddress.Text = .ptShipAddress
                    fcbBillOrganization.SelectedValue = clsEagle.piBillOrgID
                    txtBillTo.Text = clsEagle.psBillTo

                    With fcbBillAttention

                        If clsEagle.piBillPerID = 0 Then
                            .ResetBox()
                            sBillAttention = clsEagle.psBillAttention
                            .Text = sBillAttention
                        Else
                            .SelectedValue = clsEagle.piBillPerID
                        End If

                    End With
                    txtBillAddress.Text = .ptBillAddress

                End If

                txtPurchaseRemark.Text = .ptPurchaseRemark

                chkBillAfterInstClear.Checked = .pbBillAfterInstClear
                bPurchaseInstPrint = .pbPurchaseInstPrint
                bPurchaseInstClear = .pbPurchaseInstClear
                bReadInstruction = False

                ' The receipt state is looked up by the selected order ID. Together with the print
                ' and clear flags, it feeds the help dialog's status panels.
                bInstStartReceive = .查採購訂單指示已開始接收(CInt(fcbPurchaseNo.SelectedValue))

            End With

            ' Once the order is loaded, the material grid and then the order's line grid are
            ' reloaded. Line fields are copied from the order grid only when it has visible rows.
            batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

            sbrToText_MaterialCostGrid()

            batReload_grdPurchaseOrderByPurchaseInst()

            If grdPurchaseOrder.VisibleRowCount > 0 Then
                sbrToText_PurchaseOrderGrid()
            End If

            ' Loading an order is not itself an edit, so the flag is cleared after all the writes.
            bInstructionChanged = False

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    Private Sub fcbPurchaseNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The lookup runs only when the trimmed text is exactly iPurchaseNoLen characters long.
        ' Shorter or longer text does nothing.
        If Trim(fcbPurchaseNo.Text).Length = iPurchaseNoLen Then
            ' bKeyUpEvent stops the supplier handler, triggered by setting the supplier below,
            ' from clearing the order selection.
            bKeyUpEvent = True

            ' The typed number is turned into an ID by 取採購訂單指示證 and read by 讀採購訂單指示. pbDataRead
            ' then tells whether anything was read.
            clsEagle.讀採購訂單指示(clsEagle.取採購訂單指示證(fcbPurchaseNo.Text))
            sPurchaseNo = fcbPurchaseNo.Text

            If clsEagle.pbDataRead Then
                With clsEagle
                    bReadInstruction = True

                    ' The supplier is set before the order number, so its handler, if it runs,
                    ' filters the order list by that supplier before the order is selected.
                    fcbSupplierWithQuotePurchase.SelectedValue = .piSupplierID
                    fcbPurchaseNo.SelectedValue = .piPurchaseInstID
                    dtePurchaseDate.Value = .pyPurchaseDate
                    numPurchaseInstAmount.Text = Format(.pmPurchaseInstAmount, sCurrencyFormat)
                    nudPurchaseDiscount.ResetText()
                    nudPurchaseDiscount.Value = .pcPurchaseDiscount * 100
                    txtPurchaseRemark.Text = .ptPurchaseRemark
                    bPurchaseInstPrint = .pbPurchaseInstPrint
                    bPurchaseInstClear = .pbPurchaseInstClear
                    bReadInstruction = False

                    bInstStartReceive = .查採購訂單指示已開始接收(CInt(fcbPurchaseNo.SelectedValue))

                End With

                batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

                batReload_grdPurchaseOrderByPurchaseInst()
                sbrToText_PurchaseOrderGrid()

                ' The message appears only when both bPurchaseInstPrint and bPurchaseInstClear are
                ' True.
                If bPurchaseInstPrint And bPurchaseInstClear Then
                    MsgBox(clsEagle.譯句子("PO# '") & sPurchaseNo & clsEagle.譯句子("' either Printed or Cleared."))
                End If

                bKeyUpEvent = False

                sbrDataGuard()
                sbrVariable()

            Else
                ' When nothing is read, only this message is shown and no form controls are
                ' changed.
                MsgBox(clsEagle.譯句子("PO# '") & sPurchaseNo & "' not exist")
            End If

        End If

    End Sub

    Private Sub fcbShipOrganization_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbShipOrganization.SelectedIndexChanged
        ' bTabSelect blocks this handler while a tab switch restores selections.
        If fcbShipOrganization.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bTabSelect Then
            ' The organization's display text becomes the Ship To name. The attention list and
            ' address are then reloaded for that organization.
            txtShipTo.Text = fcbShipOrganization.Text
            iShipOrgID = CShort(fcbShipOrganization.SelectedValue)

            batView_fcbShipAttention_GetShipAddress_ByShipOrganization()
            ' A selection made while an order is being loaded does not count as an edit.
            If Not bReadInstruction Then
                bInstructionChanged = True
            End If

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    ''' <summary>
    ''' This mirrors the ship organization handler for the billing side, filling Bill To and
    ''' reloading the bill attention list and address.
    ''' </summary>
    Private Sub fcbBillOrganization_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillOrganization.SelectedIndexChanged
        If fcbBillOrganization.NotSystemChange And Not bFieldSelect And bNotInitialize And Not bTabSelect Then
            txtBillTo.Text = fcbBillOrganization.Text
            iBillOrgID = CShort(fcbBillOrganization.SelectedValue)

            batView_fcbBillAttention_GetBillAddress_ByBillOrganization()
            If Not bReadInstruction Then
                bInstructionChanged = True
            End If

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    Private Sub fcbShipOrganization_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbShipOrganization.TextChanged
    End Sub

    Private Sub fcbBillOrganization_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillOrganization.TextChanged
    End Sub

    ''' <summary>
    ''' It handles both selection and typing, so a free-text name is kept in sPurchaseAttention. The
    ''' tab switch handler writes it back when no person is selected.
    ''' </summary>
    Private Sub fcbPurchaseAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPurchaseAttention.SelectedIndexChanged, fcbPurchaseAttention.TextChanged
        If fcbPurchaseAttention.NotSystemChange And bNotInitialize Then
            sPurchaseAttention = fcbPurchaseAttention.Text

            ' Only user edits count as changes: edits during a reset, order loading or field
            ' selection do not set the flag.
            If Not bFieldSelect And Not bReset And Not bReadInstruction Then
                bInstructionChanged = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same as the purchase attention handler, for shipping. sShipAttention is restored on tab
    ''' switch.
    ''' </summary>
    Private Sub fcbShipAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbShipAttention.SelectedIndexChanged, fcbShipAttention.TextChanged
        If fcbShipAttention.NotSystemChange And bNotInitialize Then
            sShipAttention = fcbShipAttention.Text

            If Not bFieldSelect And Not bReset And Not bReadInstruction Then
                bInstructionChanged = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same as the purchase attention handler, for billing. sBillAttention is restored on tab
    ''' switch.
    ''' </summary>
    Private Sub fcbBillAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillAttention.SelectedIndexChanged, fcbBillAttention.TextChanged
        If fcbBillAttention.NotSystemChange And bNotInitialize Then
            sBillAttention = fcbBillAttention.Text

            If Not bFieldSelect And Not bReset And Not bReadInstruction Then
                bInstructionChanged = True
            End If

        End If

    End Sub

    Private Sub fcbShipMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbShipMethod.SelectedIndexChanged
        ' Changes made while an order is loaded or grid rows are copied (bToTextSub) do not reload
        ' the grid. The order loader reloads it itself.
        If fcbShipMethod.NotSystemChange And Not bReadInstruction And Not bToTextSub And bNotInitialize Then
            batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

            sbrToText_MaterialCostGrid()

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    Private Sub fcbPaymentMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPaymentMode.SelectedIndexChanged
        ' Same rule as the ship method handler: the grid is reloaded only for user changes.
        If fcbPaymentMode.NotSystemChange And Not bReadInstruction And Not bToTextSub And bNotInitialize Then
            batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()

            sbrToText_MaterialCostGrid()

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub

    Private Sub txtSearchMaterialNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
        ' This runs on every keystroke once the form is initialized. There is no NotSystemChange
        ' check here.
        If bNotInitialize Then
            With grdMaterialCost
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                .ViewByMaterialNameNo = txtSearchMaterialNameNo.Text
            End With
            sbrToText_MaterialCostGrid()

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    Private Sub numPurchaseSurcharge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub numPurchaseItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseQuantity.TextChanged, numPurchaseCost.TextChanged, numPurchaseFee.TextChanged, nudPurchaseCharge.TextChanged, nudPurchaseDiscount.TextChanged
        ' Totals are recomputed by sbrCalculateExtendedDiscountSum only for user edits.
        ' sbrDataGuard runs in every case.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then

            sbrCalculateExtendedDiscountSum()

            ' The discount is a header field, so it sets bInstructionChanged. Quantity, cost, fee
            ' and charge are item fields and set bItemChanged only when an order with ID above 0
            ' is selected.
            If sender Is nudPurchaseDiscount Then
                bInstructionChanged = True
            Else
                If CInt(fcbPurchaseNo.SelectedValue) > 0 Then bItemChanged = True

            End If
        End If

        sbrDataGuard()

    End Sub

    Private Sub numPurchaseQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseQuantity.LostFocus
        ' On leaving the field, a valid number is reformatted with sMaterialQuantityFormat.
        ' Non-numeric text is left as typed.
        If numPurchaseQuantity.IsNumber Then numPurchaseQuantity.Text = Format(CDec(numPurchaseQuantity.Text), sMaterialQuantityFormat)

    End Sub
    Private Sub numPurchaseCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseCost.LostFocus
        ' Cost uses sUnitCostFormat and may show more decimals than currency amounts.
        If numPurchaseCost.IsNumber Then numPurchaseCost.Text = Format(CDec(numPurchaseCost.Text), sUnitCostFormat)

    End Sub

    Private Sub numPurchaseFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseFee.LostFocus
        ' The fee is a money amount, so it uses sCurrencyFormat.
        If numPurchaseFee.IsNumber Then numPurchaseFee.Text = Format(CDec(numPurchaseFee.Text), sCurrencyFormat)

    End Sub

    Private Sub numPurchaseCost_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseCost.DoubleClick
        ' The converter opens only when the field is editable. It converts into the order currency
        ' iInstCurrencyID at the rate as at the purchase date.
        If Not numPurchaseCost.ReadOnly Then
            Dim frmConvertCurrency As New frmConvertCurrency
            With frmConvertCurrency
                .Text = clsEagle.譯句子("Convert Cost")
                .infAmount.Text = lblPurchaseCost.Text
                .riToCurrencyID = iInstCurrencyID
                ' A non-numeric cost starts the converter at 0.
                If numPurchaseCost.IsNumber Then .rdToAmount = CDec(numPurchaseCost.Text) Else .rdToAmount = 0
                .ryRateAsAt = dtePurchaseDate.Value
                .rsAmountFormat = sUnitCostFormat
                .ShowDialog()
                ' Whatever rdToAmount holds after the dialog closes is written back in unit cost
                ' format.
                numPurchaseCost.Text = Format(.rdToAmount, sUnitCostFormat)
            End With

        End If

    End Sub

    Private Sub numPurchaseFee_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPurchaseFee.DoubleClick
        ' Same as the cost converter, but the fee is formatted with sCurrencyFormat.
        If Not numPurchaseFee.ReadOnly Then
            Dim frmConvertCurrency As New frmConvertCurrency
            With frmConvertCurrency
                .Text = clsEagle.譯句子("Convert Fee")
                .infAmount.Text = lblPurchaseFee.Text
                .riToCurrencyID = iInstCurrencyID
                If numPurchaseFee.IsNumber Then .rdToAmount = CDec(numPurchaseFee.Text) Else .rdToAmount = 0
                .ryRateAsAt = dtePurchaseDate.Value
                .rsAmountFormat = sCurrencyFormat
                .ShowDialog()
                numPurchaseFee.Text = Format(.rdToAmount, sCurrencyFormat)
            End With

        End If

    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' The help address is built from DOMAIN, PRODUCT_ID, PRODUCT_VERSION and a fixed topic
            ' ID. If the browser cannot be started, the same address is shown so it can be opened
            ' by hand.
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=96")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=96' with other browser")
        End Try
    End Sub

    Private Sub chkBillAfterInstClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBillAfterInstClear.CheckedChanged
        ' Toggling the option marks the header changed only for user clicks. sbrDataGuard runs in
        ' every case.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If

        sbrDataGuard()

    End Sub

    Private Sub chkLockPaymentShip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockShip.CheckedChanged, chkLockPayment.CheckedChanged
        If bNotInitialize Then
            ' Toggling either lock reloads the material grid and copies its current row into the
            ' fields.
            batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
            sbrToText_MaterialCostGrid()

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    Private Sub dtePurchaseDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtePurchaseDate.ValueChanged
        If bNotInitialize And Not bReadInstruction Then
            ' bChangeDate tells the supplier handler, fired when the list reloads and the supplier
            ' is reselected, to keep ship, payment, order number and attention.
            bChangeDate = True

            ' The ETA is the purchase date plus the grid's piShipIn days. For example, a purchase
            ' on day 10 with piShipIn 14 gives an ETA on day 24.
            dtePurchaseETA.Value = DateAdd(DateInterval.Day, grdMaterialCost.piShipIn, dtePurchaseDate.Value)

            ' The supplier list is reloaded for the new date, which can drop the selection. The
            ' previous supplier ID is therefore saved first and reselected if it was above 0.
            iLastSupplierID = CInt(fcbSupplierWithQuotePurchase.SelectedValue)

            With fcbSupplierWithQuotePurchase
                .DisplayField = FieldComboBox.eField.SupplierName
                .FindByDateAsAt = dtePurchaseDate.Value.Date
                .DisplayField = FieldComboBox.eField.SupplierName
                .LoadDataSet()
                .ViewOrSupplierIDZero = True
            End With

            If iLastSupplierID > 0 Then fcbSupplierWithQuotePurchase.SelectedValue = iLastSupplierID

            If Not bReset And Not bToTextSub And Not bReadInstruction Then
                bInstructionChanged = True
            End If

            ' The flag is cleared only after reselection, so the supplier handler has seen it.
            bChangeDate = False

            sbrDataGuard()

        End If

    End Sub

    Private Sub tbcPurchaseOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcPurchaseOrder.SelectedIndexChanged
        If bNotInitialize Then
            ' bTabSelect stops the organization handlers from overwriting the ship and bill names
            ' during the restore below.
            bTabSelect = True

            ' The order selection is restored from iPurchaseInstID. Free-text attention names are
            ' restored from their saved strings only where no person ID is selected.
            fcbPurchaseNo.SelectedValue = iPurchaseInstID

            With fcbPurchaseAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sPurchaseAttention
                End If
            End With

            With fcbShipOrganization
            End With

            With fcbShipAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sShipAttention
                End If
            End With

            With fcbBillOrganization
            End With

            With fcbBillAttention
                If CInt(.SelectedValue) = 0 Then
                    .ResetBox()
                    .Text = sBillAttention
                End If
            End With

            bTabSelect = False

        End If

    End Sub

    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchaseRemark.TextChanged
        ' The remark is a header field, so user edits set bInstructionChanged.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If

    End Sub

    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtePurchaseETA.ValueChanged, txtPurchaseNote.TextChanged
        ' ETA and note are item fields. They count as changes only while an existing order (ID
        ' above 0) is selected.
        If bNotInitialize And Not bReset And Not bToTextSub And CInt(fcbPurchaseNo.SelectedValue) > 0 Then
            bItemChanged = True

        End If

    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means there is nothing to apply.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

                ' When rbReverse is set, both grids go back to their Auto column styles and every
                ' control on the form is translated again.
                If .rbReverse Then
                    grdMaterialCost.ShowColumn = MaterialCostGrid.eGridStyle.MaterialCost_Auto
                    grdPurchaseOrder.ShowColumn = PurchaseOrderGrid.eGridStyle.PurchaseOrder_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

                End If

            End If

        End With

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New Business_Suite.frmHelp
        With frmHelp
            ' Help text is read with the form's name passed as both arguments.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                ' The order grid's material name is shown if it has one, otherwise the cost
                ' grid's.
                If grdPurchaseOrder.psMaterialNameNo = "" Then .Text = grdMaterialCost.psMaterialNameNo Else .Text = grdPurchaseOrder.psMaterialNameNo
            End With
            ' The status panels are filled only when the order grid has visible rows. They report
            ' deposit, print, receipt and clear state from the flags set when the order was
            ' loaded.
            If grdPurchaseOrder.VisibleRowCount > 0 Then
                With .pnlStatus1
                    If bDepositPay Then .Text = clsEagle.譯句子("Deposit Paid") Else .Text = clsEagle.譯句子("No Deposit")
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Deposit Paid")
                End With
                With .pnlStatus2
                    If bPurchaseInstPrint Then .Text = clsEagle.譯句子("Printed") Else .Text = clsEagle.譯句子("Not yet Print")
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if Printed")
                End With
                With .pnlStatus3
                    If bInstStartReceive Then .Text = clsEagle.譯句子("Start Receive") Else .Text = clsEagle.譯句子("Not yet Receive")
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if start Receive")
                End With
                With .pnlStatus4
                    If bPurchaseInstClear Then .Text = clsEagle.譯句子("PO Cleared") Else .Text = clsEagle.譯句子("PO open")
                    .ToolTipText = clsEagle.譯句子("Can't Edit or Deposit if Cleared")
                End With

            End If
            .ShowDialog()
        End With

    End Sub

End Class
