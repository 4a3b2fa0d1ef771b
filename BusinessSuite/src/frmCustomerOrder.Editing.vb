' Resets the customer order screen and carries out the button actions that create, update and
' remove an order instruction and add, correct and delete its item rows. batReset clears the
' fields and controls, then reloads the order grid and the product price grid through the two
' batReload helpers. Each button handler calls a clsEagle routine and acts only when pbSuccess is
' set. After a change to the items, it recomputes the instruction total and writes it back,
' reloads the grid and refreshes the text boxes. It then clears its change flag and calls
' sbrDataGuard and sbrVariable in that order.
Option Strict Off
Option Explicit On 
Imports RalleTro
Imports EagleControlLibrary

Partial Public Class frmCustomerOrder
	Inherits System.Windows.Forms.Form
#Region "Utilities"
    ''' <summary>
    ''' bReset is True while the controls below are changed and is cleared only as the last step, so
    ''' handlers fired by these changes can tell that a reset is running.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iPriceID = 0
        iOfferID = 0
        iProductID = 0
        iOrderID = 0
        iInstCurrencyID = -1
        iOrderInstID = 0
        sOrderNo = ""
        sOrderAttention = ""
        sDeliveryAttention = ""
        sInvoiceAttention = ""
        With dteOrderDate
            ' The date is kept at or above MinDate: today is used only if it is later than
            ' MinDate, otherwise MinDate itself.
            If Today() > .MinDate Then
                .Value = Today()
            Else
                .Value = .MinDate
            End If
        End With
        With nudOrderDiscount
            .Text = 0   'Clear NumberUpDown
            ' The discount goes back to cOrderDiscount rather than zero; it is a percentage that
            ' is divided by 100 when saved, so 5 is sent as 0.05.
            .Value = cOrderDiscount
        End With
        numOrderInstAmount.Text = Format(0, sCurrencyFormat)
        numOrderInstDeposit.Text = Format(0, sCurrencyFormat)
        txtDeliveryTo.ResetText()
        txtDeliveryAddress.ResetText()
        txtInvoiceTo.ResetText()
        txtInvoiceAddress.ResetText()
        txtOrderRemark.ResetText()
        fcbCategoryWithProduct.SelectedValue = 0
        With fcbCustomerWithOfferOrder      'After clear Combo Boxes, reload ComBox!
            ' The customer list is filtered by whatever the field combo currently holds, so that
            ' combo must already be set before this reset.
            .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
            .ResetBox()
        End With
        With fcbOrderNo
            ' Throughout this form, -1 on a ViewBy or FindBy property means no customer or order
            ' filter, while 0 on SelectedValue means nothing is chosen.
            .ViewByCustomerID = -1
        End With
        With fcbOrderAttention
            .ViewByCustomerIDMid = -1
            .ResetBox()                         'Added afterwards for no view by customer
            sOrderAttention = ""
        End With
        With fcbDeliveryCustomer
            .SelectedValue = 0
        End With
        With fcbDeliveryAttention
            .ViewByCustomerIDMid = -1
            .ResetBox()                         'Added afterwards for no view by customer
            sDeliveryAttention = ""
        End With
        With fcbInvoiceCustomer
            .SelectedValue = 0
        End With
        With fcbInvoiceAttention
            .ViewByCustomerIDMid = -1
            .ResetBox()                         'Added afterwards for no view by customer
            sInvoiceAttention = ""
        End With
        fcbPaymentMode.SelectedValue = 0
        fcbShipMethod.SelectedValue = 0
        numOrderQuantity.NumberMin = 0
        'OrderProduct
        batReload_grdCustomerOrderByOrderInst()
        batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
        sbrToText_CustomerOrderGrid()
        sbrToText_ProductPriceGrid()
        pnlCurrency.Text = clsEagle.譯縮寫("Currency: ")
        bDepositReceive = False
        bOrderInstPrint = False
        bOrderInstClear = False
        bOrderClear = False
        bPriceInOrder = False
        bInstStartDelivery = False
        bInstructionChanged = False
        bItemChanged = False
        bReset = False
    End Sub
    ''' <summary>
    ''' Sets up the product price grid filters and then loads it. With no customer, all three
    ''' filters are -1. With a customer, payment and shipping are pinned to the current combos only
    ''' when their lock flag is set and an order is selected; otherwise they are -2. For example,
    ''' with bLockPayment True, order 12 and payment 3, FindByPaymentID is 3, but with no order it
    ''' is -2.
    ''' </summary>
    Private Sub batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
        With grdProductPrice
            If CInt(fcbCustomerWithOfferOrder.SelectedValue) = 0 Then
                .FindByCustomerID = -1
                .FindByPaymentID = -1
                .FindByShipID = -1
            Else
                .FindByCustomerID = fcbCustomerWithOfferOrder.SelectedValue
                If bLockPayment And CInt(fcbOrderNo.SelectedValue) > 0 Then
                    .FindByPaymentID = CShort(fcbPaymentMode.SelectedValue)
                Else
                    .FindByPaymentID = -2
                End If
                If bLockShip And CInt(fcbOrderNo.SelectedValue) > 0 Then
                    .FindByShipID = CShort(fcbShipMethod.SelectedValue)
                Else
                    .FindByShipID = -2
                End If
            End If
            ' Only the date part of the order date is used as the price date; all Find filters are
            ' set before LoadProductPrice, while the category view is applied after the load.
            .FindByPriceAsAt = dteOrderDate.Value.Date
            .LoadProductPrice()
            .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
        End With
    End Sub
    ''' <summary>
    ''' Reloads the order item grid for the selected order instruction, or with -1 when no order
    ''' number is selected.
    ''' </summary>
    Private Sub batReload_grdCustomerOrderByOrderInst()
        With grdCustomerOrder
            If CInt(fcbOrderNo.SelectedValue) = 0 Then
                .FindByOrderInstID = -1
            Else
                .FindByOrderInstID = fcbOrderNo.SelectedValue
            End If
            .LoadCustomerOrder()
        End With
    End Sub

    ''' <summary>
    ''' Filters the delivery attention list by the delivery customer and fills the delivery address
    ''' from 取客戶通信處. The attention selection is cleared unless bKeyUpEvent is set, so a change
    ''' driven by typing keeps the current contact.
    ''' </summary>
    Private Sub batView_fcbDeliveryAttention_GetDeliveryAddress_ByDeliveryCusID()
        With fcbDeliveryAttention
            If CInt(fcbDeliveryCustomer.SelectedValue) = 0 Then
                .ViewByCustomerIDMid = -1
            Else
                .ViewByCustomerIDMid = fcbDeliveryCustomer.SelectedValue
            End If
            If Not bKeyUpEvent Then
                .SelectedValue = 0
            End If
        End With
        If CInt(fcbDeliveryCustomer.SelectedValue) = 0 Then
            txtDeliveryAddress.ResetText()
        Else
            txtDeliveryAddress.Text = clsEagle.取客戶通信處(fcbDeliveryCustomer.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Works the same way as the delivery version, but for the invoice customer, invoice attention
    ''' and invoice address.
    ''' </summary>
    Private Sub batView_fcbInvoiceAttention_GetInvoiceAddress_ByInvoiceCustomer()
        With fcbInvoiceAttention
            If CInt(fcbInvoiceCustomer.SelectedValue) = 0 Then
                .ViewByCustomerIDMid = -1
            Else
                .ViewByCustomerIDMid = fcbInvoiceCustomer.SelectedValue
            End If
            If Not bKeyUpEvent Then
                .SelectedValue = 0
            End If
        End With
        If CInt(fcbInvoiceCustomer.SelectedValue) = 0 Then
            txtInvoiceAddress.ResetText()
        Else
            txtInvoiceAddress.Text = clsEagle.取客戶通信處(fcbInvoiceCustomer.SelectedValue)
        End If
    End Sub
#End Region
#Region " Method Step "
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The reset runs before sbrApplyParameter so the parameters are applied to a cleared
        ' screen, and then sbrDataGuard and sbrVariable update the screen state.
        Call batReset()
        Call sbrApplyParameter()
        Call sbrDataGuard()
        Call sbrVariable()
        fcbCustomerWithOfferOrder.Focus()
    End Sub
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            ' A blank or whitespace-only order number makes the code generate one. A typed number
            ' is saved as it stands with ePOP.ALL, while the generated attempts use ePOP.NONE.
            If Trim(fcbOrderNo.Text) = "" Then
                iSecondAdd = 0
                ' Each try builds "c" followed by the date code for the order date with offset
                ' iSecondAdd, puts it in the combo and calls 新客戶訂單指示. The loop repeats with the
                ' next offset while pbExist stays set, up to 300 tries (offsets 0 to 299).
                Do
                    sOrderNo = "c" & clsNebula.編自動日期碼(dteOrderDate.Value, iSecondAdd)
                    iSecondAdd = iSecondAdd + 1
                    fcbOrderNo.Text = sOrderNo
                    .新客戶訂單指示(fcbCustomerWithOfferOrder.SelectedValue, fcbOrderAttention.SelectedValue, fcbShipMethod.SelectedValue, fcbPaymentMode.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sOrderNo, dteOrderDate.Value, 0, nudOrderDiscount.Value / 100, sOrderAttention, fcbDeliveryCustomer.SelectedValue, fcbDeliveryAttention.SelectedValue, sDeliveryAttention, txtDeliveryTo.Text, txtDeliveryAddress.Text, fcbInvoiceCustomer.SelectedValue, fcbInvoiceAttention.SelectedValue, sInvoiceAttention, txtInvoiceTo.Text, txtInvoiceAddress.Text, txtOrderRemark.Text, chkInvoiceAfterInstClear.Checked, EagleClass.ePOP.NONE)
                Loop Until Not .pbExist Or iSecondAdd = 300
                ' After 300 tries iSecondAdd equals 300 and the error message is shown.
                If iSecondAdd = 300 Then
                    MsgBox(.譯句子("Error when attempt to create Customer Order No"))
                End If
            Else
                .新客戶訂單指示(fcbCustomerWithOfferOrder.SelectedValue, fcbOrderAttention.SelectedValue, fcbShipMethod.SelectedValue, fcbPaymentMode.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, fcbOrderNo.Text, dteOrderDate.Value, 0, nudOrderDiscount.Value / 100, sOrderAttention, fcbDeliveryCustomer.SelectedValue, fcbDeliveryAttention.SelectedValue, sDeliveryAttention, txtDeliveryTo.Text, txtDeliveryAddress.Text, fcbInvoiceCustomer.SelectedValue, fcbInvoiceAttention.SelectedValue, sInvoiceAttention, txtInvoiceTo.Text, txtInvoiceAddress.Text, txtOrderRemark.Text, chkInvoiceAfterInstClear.Checked, EagleClass.ePOP.ALL)
            End If
            If .pbSuccess Then
                ' The order number list is reloaded and set to piOrderInstID from clsEagle, so the
                ' new instruction becomes the selected order.
                With fcbOrderNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piOrderInstID
                End With
                ' The price grid is reloaded because its payment and shipping filters depend on an
                ' order being selected.
                Call batReloadView_grdProductPriceByCustomerPaymentShip_ViewCategory()
                Call sbrToText_ProductPriceGrid()
                Call sbrSaveParameter()
                bInstructionChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                grdProductPrice.Focus()
            End If
        End With
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            ' The update is keyed on the selected order instruction, and the discount percentage
            ' is again divided by 100.
            .更客戶訂單指示(fcbOrderNo.SelectedValue, fcbOrderAttention.SelectedValue, fcbShipMethod.SelectedValue, fcbPaymentMode.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, dteOrderDate.Value, 0, nudOrderDiscount.Value / 100, sOrderAttention, fcbDeliveryCustomer.SelectedValue, fcbDeliveryAttention.SelectedValue, sDeliveryAttention, txtDeliveryTo.Text, txtDeliveryAddress.Text, fcbInvoiceCustomer.SelectedValue, fcbInvoiceAttention.SelectedValue, sInvoiceAttention, txtInvoiceTo.Text, txtInvoiceAddress.Text, txtOrderRemark.Text, chkInvoiceAfterInstClear.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The after-tax total is recomputed from the stored items, shown in the currency
                ' format, and then written back as that formatted text.
                numOrderInstAmount.Text = Format(clsEagle.算客戶訂單指示稅後總額(fcbOrderNo.SelectedValue), sCurrencyFormat)
                clsEagle.更客戶訂單指示總額(fcbOrderNo.SelectedValue, numOrderInstAmount.Text, EagleClass.ePOP.ALL)
                Call sbrSaveParameter()
                bInstructionChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                grdProductPrice.Focus()
            End If
        End With
    End Sub
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            ' Nothing changes unless the user answers OK.
            mbrOkCancel = MsgBox(.譯句子("Order No '" & fcbOrderNo.Text & "' will be Removed permanently!"), MsgBoxStyle.OKCancel, .譯句子("Remove Customer Order"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Only the item rows returned by 選客戶訂單_沒開始交貨 (table dtOrderID) are deleted one by
                ' one, and the total is then recomputed from what is left.
                If grdCustomerOrder.VisibleRowCount > 0 Then
                    dsOrderID = .選客戶訂單_沒開始交貨(fcbOrderNo.SelectedValue)
                    For Each rwOrderID In dsOrderID.Tables("dtOrderID").Rows
                        .刪客戶訂單(rwOrderID.Item("OrderID"), EagleClass.ePOP.ALL)
                    Next
                    numOrderInstAmount.Text = Format(.算客戶訂單指示稅後總額(fcbOrderNo.SelectedValue), sCurrencyFormat)
                    .更客戶訂單指示總額(fcbOrderNo.SelectedValue, numOrderInstAmount.Text, EagleClass.ePOP.ALL)
                End If
                Call batReload_grdCustomerOrderByOrderInst()
                ' If item rows remain after the reload, the instruction is kept and the first
                ' remaining item is shown. Only an empty grid leads to 除客戶訂單指示, which removes the
                ' instruction itself. After that the customer and order lists are reloaded and the
                ' screen is reset.
                If grdCustomerOrder.VisibleRowCount > 0 Then
                    Call sbrToText_CustomerOrderGrid()
                Else
                    Call sbrToText_ProductPriceGrid()
                    .除客戶訂單指示(fcbOrderNo.SelectedValue, EagleClass.ePOP.ALL)
                    If .pbSuccess Then
                        fcbCustomerWithOfferOrder.LoadDataSet()
                        fcbOrderNo.LoadDataSet()
                        batReset()
                    End If
                End If
                bItemChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                fcbCustomerWithOfferOrder.Focus()
            End If
        End With
    End Sub
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The new item uses iPriceID, which holds the selected price row. The quantity, price and
        ' fee are passed as control text, and the charge percentage is divided by 100.
        clsEagle.增客戶訂單(fcbOrderNo.SelectedValue, iPriceID, numOrderQuantity.Text, numOrderPrice.Text, numOrderFee.Text, nudOrderCharge.Value / 100, dteOrderETA.Value, txtOrderNote.Text, False, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            numOrderInstAmount.Text = Format(clsEagle.算客戶訂單指示稅後總額(fcbOrderNo.SelectedValue), sCurrencyFormat)
            clsEagle.更客戶訂單指示總額(fcbOrderNo.SelectedValue, numOrderInstAmount.Text, EagleClass.ePOP.ALL)
            Call batReload_grdCustomerOrderByOrderInst()
            With grdCustomerOrder
                ' After the reload, the last row becomes current.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            Call sbrToText_CustomerOrderGrid()
            bItemChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
            grdProductPrice.Focus()
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' The correction applies to the item in iOrderID, which is the item row last selected.
        clsEagle.改客戶訂單(iOrderID, numOrderQuantity.Text, numOrderPrice.Text, numOrderFee.Text, nudOrderCharge.Value / 100, dteOrderETA.Value, txtOrderNote.Text, False, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess Then
            numOrderInstAmount.Text = Format(clsEagle.算客戶訂單指示稅後總額(fcbOrderNo.SelectedValue), sCurrencyFormat)
            clsEagle.更客戶訂單指示總額(fcbOrderNo.SelectedValue, numOrderInstAmount.Text, EagleClass.ePOP.ALL)
            Call batReload_grdCustomerOrderByOrderInst()
            With grdCustomerOrder
                ' The current row is set from the previous RowIndex and the last valid index,
                ' RowCount - 1, through clsNebula.修超出為正整數.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            Call sbrToText_CustomerOrderGrid()
            bItemChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
            grdProductPrice.Focus()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' The confirmation shows the product name from the current grid row, and the delete
            ' uses iOrderID.
            mbrOkCancel = MsgBox(.譯句子("Product: " & grdCustomerOrder.psProductNameNo & vbCr & .譯句子("will be Deleted permanently!")), MsgBoxStyle.OKCancel, .譯句子("Delete Order Item"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪客戶訂單(iOrderID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    numOrderInstAmount.Text = Format(.算客戶訂單指示稅後總額(fcbOrderNo.SelectedValue), sCurrencyFormat)
                    .更客戶訂單指示總額(fcbOrderNo.SelectedValue, numOrderInstAmount.Text, EagleClass.ePOP.ALL)
                    batReload_grdCustomerOrderByOrderInst()
                    ' When the last item is deleted, the text boxes are filled from the product
                    ' price grid instead of the empty order grid.
                    If grdCustomerOrder.VisibleRowCount > 0 Then
                        sbrToText_CustomerOrderGrid()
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
    Private Sub btnOrderDeposit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrderDeposit.Click
        ' 讀客戶 is called first, before the company and currency values are read from clsEagle and
        ' passed to the instalment form.
        clsEagle.讀客戶(fcbCustomerWithOfferOrder.SelectedValue)
        Dim frmNewInstalment As New frmInstalment()

        With frmNewInstalment
            .Icon = Me.Icon
            .riOrderInstID = fcbOrderNo.SelectedValue
            .riFromCompanyID = clsEagle.piCompanyID
            .riPersonID = fcbOrderAttention.SelectedValue
            .riInstCurrencyID = clsEagle.piCurrencyID
            ' The instalment dates cannot be earlier than the order date, and the to-date starts
            ' on it.
            .dteFromTransactDate.MinDate = dteOrderDate.Value.Date
            .dteToTransactDate.MinDate = dteOrderDate.Value.Date
            .dteToTransactDate.Value = dteOrderDate.Value
            .dcbToTransactionDescription.Text = clsEagle.譯句子("Deposit for CO# ") & fcbOrderNo.Text
            .rmInstAmount = numOrderInstAmount.Text
            .pnlGrandTotal.Text = clsEagle.譯句子("Grand Total: ") & numOrderInstAmount.Text
            .pnlCurrency.Text = clsEagle.譯句子("Currency: ") & sCurrencySymbol
            ' ShowDialog is modal, so the totals below are read only after the user closes the
            ' form.
            .ShowDialog()
            ' The deposit shown is debit plus credit, but the flag is set only by credit: with
            ' debit 0 and credit 200, the deposit is 200 and bDepositReceive is True.
            numOrderInstDeposit.Text = Format(.rdTotalInstDebit + .rdTotalInstCredit, sCurrencyFormat)
            If .rdTotalInstCredit > 0 Then
                bDepositReceive = True
            Else
                bDepositReceive = False
            End If
        End With
        ' The dialog is disposed only after its totals have been read.
        frmNewInstalment.Dispose()

        Call sbrDataGuard()
        Call sbrVariable()
        btnPrint.Focus()
    End Sub
#End Region
End Class
