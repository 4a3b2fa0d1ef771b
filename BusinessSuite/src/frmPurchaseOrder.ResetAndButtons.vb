' Resets the purchase-order form to a blank instruction and handles its buttons for creating,
' updating and removing a purchase instruction, adding, correcting and deleting its item lines,
' recording a deposit, printing and closing. Most handlers follow one sequence: call a clsEagle
' operation, check pbSuccess, recompute the instruction's after-tax total and store it back,
' reload the purchase-order grid, then call sbrDataGuard and sbrVariable to refresh the controls.
' The two reload helpers turn combo selections into grid filters, using -1 or -2 in place of an ID
' when nothing applies. Form fields such as iPurchaseID, iCostID, the attention strings and the
' boolean flags carry state from one handler to the next.
Option Explicit On 

Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EagleControlLibrary

Partial Public Class frmPurchaseOrder
    Inherits System.Windows.Forms.Form
#Region "Routine"
    ''' <summary>
    ''' Returns the form to an empty instruction owned by the logged-in organization. bReset is True
    ''' for the whole routine and set back to False only on its last line. iInstCurrencyID is set to
    ''' -1 while the other IDs go to 0.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iCostID = 0
        iQuoteID = 0
        iMaterialID = 0
        iPurchaseID = 0
        iInstCurrencyID = -1
        iPurchaseInstID = 0
        sPurchaseAttention = "" : sShipAttention = "" : sBillAttention = ""

        Dim bofPurchaseAttention As FieldComboBox
        Dim bofShipAttention As FieldComboBox
        Dim bofBillAttention As FieldComboBox

        With dtePurchaseDate
            ' Keeps the control from receiving a date earlier than its MinDate; if today is not
            ' later than MinDate, MinDate itself is used.
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With
        nudPurchaseDiscount.Text = CStr(0)
        numPurchaseInstAmount.Text = Format(0, sCurrencyFormat)
        numPurchaseInstDeposit.Text = Format(0, sCurrencyFormat)
        ' The ship address defaults to the address clsEagle returns for the own organization, and
        ' the bill address copies it.
        txtShipAddress.Text = clsEagle.取組織通信處(mdiBusinessSuite.ORGANIZATION_ID)
        txtBillAddress.Text = txtShipAddress.Text
        txtPurchaseRemark.ResetText()

        fcbCategoryWithMaterial.SelectedValue = 0
        ' The supplier list is reloaded and filtered by the field chosen in fcbFieldWithSupplier
        ' before being cleared.
        With fcbSupplierWithQuotePurchase
            .LoadDataSet()
            .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            .ResetBox()
        End With

        With fcbPurchaseNo
            .LoadDataSet()
            ' With -1 here, the purchase-number list is not narrowed to any supplier.
            .ViewBySupplierID = -1
        End With

        ' The purchase attention list gets -1 as its supplier filter and is cleared, because no
        ' supplier is selected after a reset.
        bofPurchaseAttention = fcbPurchaseAttention
        With bofPurchaseAttention
            .ViewBySupplierIDMid = -1
            .ResetBox()
            sPurchaseAttention = ""
        End With

        ' Ship and bill attention are limited to the own organization and preselected to the
        ' logged-in person. The displayed name is copied into the matching attention string, which
        ' btnNew later sends with the instruction.
        bofShipAttention = fcbShipAttention
        With bofShipAttention
            .ViewByOrganizationIDMid = mdiBusinessSuite.ORGANIZATION_ID
            .ResetBox()
            fcbShipAttention.SelectedValue = mdiBusinessSuite.LOGIN_PERSON_ID
            sShipAttention = fcbShipAttention.Text
        End With

        bofBillAttention = fcbBillAttention
        With bofBillAttention
            .ViewByOrganizationIDMid = mdiBusinessSuite.ORGANIZATION_ID
            .ResetBox()
            fcbBillAttention.SelectedValue = mdiBusinessSuite.LOGIN_PERSON_ID
            sBillAttention = fcbBillAttention.Text
        End With

        ' Ship-to and bill-to default to the own organization, and their text boxes take the
        ' combo's displayed name.
        fcbShipOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
        txtShipTo.Text = fcbShipOrganization.Text

        fcbBillOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
        txtBillTo.Text = fcbBillOrganization.Text

        fcbShipMethod.SelectedValue = 0
        fcbPaymentMode.SelectedValue = 0
        dReceiveQuantity = 0
        numPurchaseQuantity.NumberMin = 0
        ' The grids are reloaded only after every combo is reset, because the filter helper reads
        ' those selections. With supplier 0 and no purchase number, this yields supplier filter -1
        ' and ship and payment filters -2.
        batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
        batReload_grdPurchaseOrderByPurchaseInst()
        sbrToText_PurchaseOrderGrid()
        sbrToText_MaterialCostGrid()
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        ' The flags are cleared so the form starts with nothing marked changed, printed or paid.
        bDepositPay = False
        bPurchaseInstPrint = False
        bPurchaseInstClear = False
        bCostInPurchase = False
        bInstStartReceive = False
        bPurchaseClear = False
        bInstructionChanged = False
        bItemChanged = False
        bReset = False
    End Sub
    ''' <summary>
    ''' Builds the material-cost filter from the current selections and reloads the grid. For
    ''' example, supplier 0 gives FindBySupplierID -1, and supplier 12 gives 12.
    ''' </summary>
    Private Sub batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
        Dim bogMaterialCost As MaterialCostGrid

        bogMaterialCost = grdMaterialCost

        With bogMaterialCost
            If CInt(fcbSupplierWithQuotePurchase.SelectedValue) = 0 Then
                .FindBySupplierID = -1
            Else
                .FindBySupplierID = CInt(fcbSupplierWithQuotePurchase.SelectedValue)
            End If

            ' Ship method is a filter only when the lock box is checked and an existing
            ' instruction is selected, meaning SelectedValue is above 0. Otherwise -2 is used.
            ' Payment mode below follows the same rule.
            If chkLockShip.Checked And CInt(fcbPurchaseNo.SelectedValue) > 0 Then
                .FindByShipID = CShort(fcbShipMethod.SelectedValue)
            Else
                .FindByShipID = -2
            End If

            If chkLockPayment.Checked And CInt(fcbPurchaseNo.SelectedValue) > 0 Then
                .FindByPaymentID = CShort(fcbPaymentMode.SelectedValue)
            Else
                .FindByPaymentID = -2
            End If

            ' Costs are taken as at the purchase date with its time part dropped. The category
            ' view is applied after LoadMaterialCost, so it works on the newly loaded data.
            .FindByCostAsAt = dtePurchaseDate.Value.Date()
            .LoadMaterialCost()
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
        End With
    End Sub
    ''' <summary>
    ''' Reloads the item grid for the selected instruction; a purchase number of 0 is sent as -1.
    ''' </summary>
    Private Sub batReload_grdPurchaseOrderByPurchaseInst()
        Dim bogPurchaseOrder As PurchaseOrderGrid

        bogPurchaseOrder = grdPurchaseOrder

        With bogPurchaseOrder
            If CInt(fcbPurchaseNo.SelectedValue) = 0 Then
                .FindByPurchaseInstID = -1
            Else
                .FindByPurchaseInstID = CInt(fcbPurchaseNo.SelectedValue)
            End If
            .LoadPurchaseOrder()
        End With
    End Sub
    ''' <summary>
    ''' Makes the ship attention list and ship address follow the ship organization. A negative
    ''' organization gives filter -1 and an empty address. The attention box is not reset while
    ''' bKeyUpEvent is set.
    ''' </summary>
    Private Sub batView_fcbShipAttention_GetShipAddress_ByShipOrganization()
        With fcbShipAttention
            If CShort(fcbShipOrganization.SelectedValue) < 0 Then
                .ViewByOrganizationIDMid = -1
            Else
                .ViewByOrganizationIDMid = CShort(fcbShipOrganization.SelectedValue)
            End If
            If Not bKeyUpEvent Then .ResetBox()
        End With

        If CShort(fcbShipOrganization.SelectedValue) < 0 Then
            txtShipAddress.ResetText()
        Else
            txtShipAddress.Text = clsEagle.取組織通信處(CShort(fcbShipOrganization.SelectedValue))
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the ship routine for the bill organization, bill attention and bill address.
    ''' </summary>
    Private Sub batView_fcbBillAttention_GetBillAddress_ByBillOrganization()
        With fcbBillAttention
            If CShort(fcbBillOrganization.SelectedValue) < 0 Then
                .ViewByOrganizationIDMid = -1
            Else
                .ViewByOrganizationIDMid = CShort(fcbBillOrganization.SelectedValue)
            End If
            If Not bKeyUpEvent Then .ResetBox()
        End With

        If CShort(fcbBillOrganization.SelectedValue) < 0 Then
            txtBillAddress.ResetText()
        Else
            txtBillAddress.Text = clsEagle.取組織通信處(CShort(fcbBillOrganization.SelectedValue))
        End If
    End Sub
#End Region
#Region "Event Handler"
    ''' <summary>
    ''' Starts a fresh entry. sbrApplyParameter runs after batReset, so whatever it sets is applied
    ''' on top of the reset defaults. The guard and variable refresh follow, and then focus moves to
    ''' the supplier box.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrApplyParameter()
        sbrDataGuard()
        sbrVariable()
        fcbSupplierWithQuotePurchase.Focus()
    End Sub
    ''' <summary>
    ''' Creates a new instruction under a freshly generated purchase number. The amount is sent as
    ''' 0, and the discount percent is divided by 100, so 7.5 becomes 0.075.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            iCountAdd = 0
            Do
                iCountAdd += 1
                sPurchaseNo = .取下採購號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstPurchaseNo)
                fcbPurchaseNo.Text = sPurchaseNo
                .新採購訂單指示(CInt(fcbSupplierWithQuotePurchase.SelectedValue), CInt(fcbPurchaseAttention.SelectedValue), CShort(fcbShipMethod.SelectedValue), CShort(fcbPaymentMode.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sPurchaseNo, dtePurchaseDate.Value, 0D, nudPurchaseDiscount.Value / 100, sPurchaseAttention, iShipOrgID, CInt(fcbShipAttention.SelectedValue), sShipAttention, txtShipTo.Text, txtShipAddress.Text, iBillOrgID, CInt(fcbBillAttention.SelectedValue), sBillAttention, txtBillTo.Text, txtBillAddress.Text, txtPurchaseRemark.Text, chkBillAfterInstClear.Checked, EagleClass.ePOP.NONE)
                ' When pbExist reports that the number is already taken, another number is
                ' requested and the create is tried again. iCountAdd stops the loop at 300
                ' attempts.
                If Not .pbExist Or iCountAdd = 300 Then Exit Do
            Loop

            If iCountAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Purchase Order No"))

            ' On success, the purchase-number list is reloaded and set to
            ' clsEagle.piPurchaseInstID. The cost grid is then refiltered, because the ship and
            ' payment locks can now apply to a real purchase number.
            If .pbSuccess Then
                With fcbPurchaseNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piPurchaseInstID
                End With

                batReloadView_grdMaterialCostBySupplierPaymentShip_ViewCategory()
                sbrToText_MaterialCostGrid()
                sbrSaveParameter()
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdMaterialCost.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Saves header changes to the selected instruction and, on success, recomputes the after-tax
    ''' total. The total is formatted into numPurchaseInstAmount and stored back from that text.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            clsEagle.更採購訂單指示(CInt(fcbPurchaseNo.SelectedValue), CInt(fcbPurchaseAttention.SelectedValue), CShort(fcbShipMethod.SelectedValue), CShort(fcbPaymentMode.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, dtePurchaseDate.Value, 0D, nudPurchaseDiscount.Value / 100, sPurchaseAttention, iShipOrgID, CInt(fcbShipAttention.SelectedValue), sShipAttention, txtShipTo.Text, txtShipAddress.Text, iBillOrgID, CInt(fcbBillAttention.SelectedValue), sBillAttention, txtBillTo.Text, txtBillAddress.Text, txtPurchaseRemark.Text, chkBillAfterInstClear.Checked, EagleClass.ePOP.ALL)

            If .pbSuccess Then
                numPurchaseInstAmount.Text = Format(clsEagle.算採購訂單指示稅後總額(CInt(fcbPurchaseNo.SelectedValue)), sCurrencyFormat)
                clsEagle.更採購訂單指示總額(CInt(fcbPurchaseNo.SelectedValue), CDec(numPurchaseInstAmount.Text), EagleClass.ePOP.ALL)
                sbrSaveParameter()
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdMaterialCost.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Removes the selected instruction after confirmation. Only the item rows returned by
    ''' clsEagle.選採購訂單_沒開始接收 are deleted first, and the total is recomputed for the rows that
    ''' remain.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("PO # '") & fcbPurchaseNo.Text & .譯句子("' will be Removed permanently!"), MsgBoxStyle.OKCancel, .譯句子("Remove Purchase Order"))
            If mbrOkCancel = MsgBoxResult.OK Then
                If grdPurchaseOrder.VisibleRowCount > 0 Then
                    dsPurchaseID = .選採購訂單_沒開始接收(CInt(fcbPurchaseNo.SelectedValue))
                    For Each rwPurchaseID In dsPurchaseID.Tables("dtPurchaseID").Rows
                        .刪採購訂單(CInt(rwPurchaseID("PurchaseID")), EagleClass.ePOP.ALL)
                    Next
                    numPurchaseInstAmount.Text = Format(.算採購訂單指示稅後總額(CInt(fcbPurchaseNo.SelectedValue)), sCurrencyFormat)
                    .更採購訂單指示總額(CInt(fcbPurchaseNo.SelectedValue), CDec(numPurchaseInstAmount.Text), EagleClass.ePOP.ALL)
                End If

                batReload_grdPurchaseOrderByPurchaseInst()

                ' If item rows are still visible after the reload, the instruction is kept and
                ' only the item view is refreshed.
                If grdPurchaseOrder.VisibleRowCount > 0 Then
                    sbrToText_PurchaseOrderGrid()
                Else
                    sbrToText_MaterialCostGrid()

                    ' Removing an instruction whose ID is below the value from clsEagle.取最後採購訂單指示證
                    ' needs a second Yes. For example, ID 40 against 45 prompts the user, while 45
                    ' against 45 goes ahead without asking.
                    If CInt(fcbPurchaseNo.SelectedValue) < .取最後採購訂單指示證(mdiBusinessSuite.ORGANIZATION_ID) Then
                        mbrYesNo = MsgBox(.譯句子("Remove '") & fcbPurchaseNo.Text & "' will cause inconsecutive. It is recommended to reserve this number for future use." & ControlChars.CrLf & .譯句子("Remove anyway?"), MsgBoxStyle.YesNo, .譯句子("Remove Purchase Order"))
                    Else
                        mbrYesNo = MsgBoxResult.Yes
                    End If
                    If mbrYesNo = MsgBoxResult.Yes Then
                        .除採購訂單指示(CInt(fcbPurchaseNo.SelectedValue), EagleClass.ePOP.ALL)
                        ' After a successful removal, the supplier and purchase-number lists are
                        ' reloaded before batReset, so the removed number no longer appears.
                        If .pbSuccess Then
                            fcbSupplierWithQuotePurchase.LoadDataSet()
                            fcbPurchaseNo.LoadDataSet()
                            batReset()
                        End If
                    End If
                End If
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                fcbSupplierWithQuotePurchase.Focus()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Adds an item line for the cost row in iCostID to the selected instruction. The charge
    ''' percent is divided by 100, so 5 becomes 0.05.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        clsEagle.增採購訂單(CInt(fcbPurchaseNo.SelectedValue), iCostID, CDec(numPurchaseQuantity.Text), CDec(numPurchaseCost.Text), CDec(numPurchaseFee.Text), nudPurchaseCharge.Value / 100, dtePurchaseETA.Value, txtPurchaseNote.Text, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            ' The instruction total is recomputed and stored after each item change, so the header
            ' amount tracks the items.
            numPurchaseInstAmount.Text = Format(clsEagle.算採購訂單指示稅後總額(CInt(fcbPurchaseNo.SelectedValue)), sCurrencyFormat)
            clsEagle.更採購訂單指示總額(CInt(fcbPurchaseNo.SelectedValue), CDec(numPurchaseInstAmount.Text), EagleClass.ePOP.ALL)

            batReload_grdPurchaseOrderByPurchaseInst()
            With grdPurchaseOrder
                ' After the reload, selection moves to the last row; with 4 rows, CurrentRowIndex
                ' becomes 3.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrToText_PurchaseOrderGrid()
            bItemChanged = False
            sbrDataGuard()
            sbrVariable()
            grdMaterialCost.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Corrects the item in iPurchaseID with the edited quantity, cost, fee, charge percent divided
    ''' by 100, ETA and note.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        clsEagle.改採購訂單(iPurchaseID, CDec(numPurchaseQuantity.Text), CDec(numPurchaseCost.Text), CDec(numPurchaseFee.Text), nudPurchaseCharge.Value / 100, dtePurchaseETA.Value, txtPurchaseNote.Text, EagleClass.ePOP.ALL)

        If clsEagle.pbSuccess Then
            numPurchaseInstAmount.Text = Format(clsEagle.算採購訂單指示稅後總額(CInt(fcbPurchaseNo.SelectedValue)), sCurrencyFormat)
            clsEagle.更採購訂單指示總額(CInt(fcbPurchaseNo.SelectedValue), CDec(numPurchaseInstAmount.Text), EagleClass.ePOP.ALL)

            batReload_grdPurchaseOrderByPurchaseInst()
            With grdPurchaseOrder
                ' The row to select comes from clsNebula.修超出為正整數, given the previous RowIndex and
                ' RowCount - 1.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_PurchaseOrderGrid()
            bItemChanged = False
            sbrDataGuard()
            sbrVariable()
            grdMaterialCost.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the single item in iPurchaseID after confirmation, then recomputes and stores the
    ''' instruction total.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Material '") & grdPurchaseOrder.psMaterialNameNo & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Purchase Item"))
            If mbrOkCancel = MsgBoxResult.OK Then
                .刪採購訂單(iPurchaseID, EagleClass.ePOP.ALL)

                If .pbSuccess Then
                    numPurchaseInstAmount.Text = Format(.算採購訂單指示稅後總額(CInt(fcbPurchaseNo.SelectedValue)), sCurrencyFormat)
                    .更採購訂單指示總額(CInt(fcbPurchaseNo.SelectedValue), CDec(numPurchaseInstAmount.Text), EagleClass.ePOP.ALL)
                    batReload_grdPurchaseOrderByPurchaseInst()

                    ' When no item rows are left, the text fields are filled from the
                    ' material-cost grid instead.
                    If grdPurchaseOrder.VisibleRowCount > 0 Then
                        sbrToText_PurchaseOrderGrid()
                    Else
                        sbrToText_MaterialCostGrid()
                    End If
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdMaterialCost.Focus()
                End If
            End If

        End With
    End Sub
    ''' <summary>
    ''' Opens the instalment dialog for a deposit. clsEagle.讀供應商 runs first because the dialog's
    ''' company and currency come from piCompanyID and piCurrencyID, which are read after that call.
    ''' </summary>
    Private Sub btnDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseDeposit.Click
        clsEagle.讀供應商(CInt(fcbSupplierWithQuotePurchase.SelectedValue))

        Dim bofInstalment As New frmInstalment
        With bofInstalment
            .Icon = Me.Icon
            .riPurchaseInstID = CInt(fcbPurchaseNo.SelectedValue)
            .riToCompanyID = clsEagle.piCompanyID
            .riPersonID = CInt(fcbPurchaseAttention.SelectedValue)
            .riInstCurrencyID = clsEagle.piCurrencyID
            ' The deposit date cannot be earlier than the purchase date.
            .dteFromTransactDate.MinDate = dtePurchaseDate.Value.Date
            .dteFromTransactDate.Value = dtePurchaseDate.Value
            .dcbFromTransactionDescription.Text = clsEagle.譯句子("Deposit for PO# ") & fcbPurchaseNo.Text
            .rmInstAmount = CDec(numPurchaseInstAmount.Text)
            .pnlGrandTotal.Text = clsEagle.譯句子("Grand Total: ") & numPurchaseInstAmount.Text
            .pnlCurrency.Text = clsEagle.譯句子("Currency: ") & sCurrencySymbol
            .ShowDialog()
            ' ShowDialog blocks, so these lines read the totals only after the dialog closes. The
            ' deposit shown is debit plus credit, while bDepositPay is True only when the debit
            ' total is above 0.
            numPurchaseInstDeposit.Text = Format(.rdTotalInstDebit + .rdTotalInstCredit, sCurrencyFormat)
            If .rdTotalInstDebit > 0 Then
                bDepositPay = True
            Else
                bDepositPay = False
            End If
        End With

        sbrDataGuard()
        sbrVariable()
        btnPrint.Focus()
    End Sub
    ''' <summary>
    ''' Opens the printable sheet modally for the selected instruction, with its supplier,
    ''' purchase-number and status controls disabled.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim bofPurchaseOrderSheet As New frmPurchaseOrderSheet

        With bofPurchaseOrderSheet
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Purchase Order for ") & fcbPurchaseNo.Text
            .riSupplierID = CInt(fcbSupplierWithQuotePurchase.SelectedValue)
            .riPurchaseInstID = CInt(fcbPurchaseNo.SelectedValue)
            .riPurchasePerID = CInt(fcbPurchaseAttention.SelectedValue)
            .riShipPerID = CInt(fcbShipAttention.SelectedValue)
            .riBillPerID = CInt(fcbBillAttention.SelectedValue)
            .fcbSupplierWithPurchase.Enabled = False
            .fcbPurchaseNo.Enabled = False
            .aynPurchaseInstClear.Enabled = False
            .aynPurchaseInstPrint.Enabled = False
            .ShowDialog()
        End With


        ' bPurchaseInstPrint is only ever set to True here, never cleared.
        If bofPurchaseOrderSheet.rbPrinted Then bPurchaseInstPrint = True

        With clsEagle
            ' The instruction is read again after the sheet closes, and attention boxes are
            ' refreshed from the stored values.
            .讀採購訂單指示(CInt(fcbPurchaseNo.SelectedValue))
        End With
        With fcbPurchaseAttention
            ' When the stored person ID is 0, the box is cleared and shows the stored attention
            ' text instead of a list selection. The ship and bill attention boxes below follow the
            ' same rule.
            If CInt(clsEagle.piPurchasePerID) = 0 Then
                .ResetBox()
                sPurchaseAttention = clsEagle.psPurchaseAttention
                .Text = sPurchaseAttention
            End If
        End With
        With fcbShipAttention
            If CInt(clsEagle.piShipPerID) = 0 Then
                .ResetBox()
                sShipAttention = clsEagle.psShipAttention
                .Text = sShipAttention
            End If
        End With
        With fcbBillAttention
            If CInt(clsEagle.piBillPerID) = 0 Then
                .ResetBox()
                sBillAttention = clsEagle.psBillAttention
                .Text = sBillAttention
            End If
        End With
        ' Both change flags are cleared before the guard runs, so the instruction is treated as
        ' unchanged after printing.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region
End Class
