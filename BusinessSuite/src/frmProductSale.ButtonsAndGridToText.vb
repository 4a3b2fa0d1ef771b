' Handles the product-sale form's buttons for editing a customer, printing, receiving payment and
' closing. It also fills the item entry fields from the current row of either the price-offer grid
' or the sale-item grid. Each button handler opens a modal child form and reads its result
' properties after ShowDialog returns. It then refreshes form state and ends with sbrDataGuard,
' and often sbrVariable, so controls and totals match the new state. The two ToText routines hold
' bToTextSub True only while they copy a grid row into the fields, and they clear bItemChanged
' when done. The price-grid routine runs sbrReadDataSet_ProductSaleGrid to find a matching
' existing sale line, then sets the quantity limits and recomputes totals through
' sbrCalculateExtendedDiscountSum.
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary.NebulaClass

Partial Public Class frmProductSale
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Class Wide Declaration "
    ' Components, Variables, Objects, Collection

    'Initialization

    'Variables

    'Boolean

    'Unit Format

    'Non Variable

#End Region

#Region " DataGuard "
    ' General Action or Condition to disable object

    Private Sub btnEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click
        Dim clsSub As New frmBasicCompany
        With clsSub
            .Icon = Me.Icon
            .reCompanyType = frmBasicCompany.eCompanyType.Customer
            .ShowDialog()
        End With
        ' Only when the dialog reports a change is the customer list reloaded. The field selector
        ' is set to 0 and ViewByFieldID cleared before the customer returned in riCustomerID is
        ' reselected by ID.
        If clsSub.rbChanged Then
            fcbFieldWithCustomer.SelectedValue = 0
            With fcbCustomer
                .LoadDataSet()
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = 0
                .SelectedValue = clsSub.riCustomerID
            End With
            sbrDataGuard()
            sbrVariable()
            btnNew.Focus()
        End If
        ' Dispose comes last because rbChanged and riCustomerID are read from the closed dialog,
        ' and a form shown with ShowDialog is not disposed by closing it.
        clsSub.Dispose()
    End Sub

    'Print by Instruction
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim clsSub As New frmProductSaleSheet
        With clsSub
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Product Sale for ") & fcbSaleNo.Text
            .riCustomerID = fcbCustomer.SelectedValue
            .riSaleInstID = fcbSaleNo.SelectedValue
            .riSalePerID = fcbSaleAttention.SelectedValue
            .riSendPerID = fcbSendAttention.SelectedValue
            ' The sheet is preset to this customer, sale and attention persons, and its own sale
            ' selectors and print toggle are disabled, so the user cannot switch it to another
            ' sale.
            .fcbCustomerWithSale.Enabled = False
            .fcbSaleNo.Enabled = False
            .aynSalePrint.Enabled = False
            .ShowDialog()
        End With
        If clsSub.rbPrinted Then
            bSaleInstPrint = True
            batReload_grdProductSaleBySaleInst()
            With grdProductSale
                ' The old RowIndex and the last valid index, RowCount - 1, are passed to
                ' clsNebula.修超出為正整數, and the result becomes the current row after the reload.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_ProductSaleGrid()
        End If
        clsSub.Dispose()
        With clsEagle
            ' Whether or not anything printed, the instruction is read again. When no person ID is
            ' stored for an attention field (ID 0), the box is reset and the stored free text is
            ' shown instead.
            .讀產品銷售指示(fcbSaleNo.SelectedValue)
            With fcbSaleAttention
                If clsEagle.piSalePerID = 0 Then
                    .ResetBox()
                    sSaleAttention = clsEagle.psSaleAttention
                    .Text = sSaleAttention
                End If
            End With
            With fcbSendAttention
                If clsEagle.piSendPerID = 0 Then
                    .ResetBox()
                    sSendAttention = clsEagle.psSendAttention
                    .Text = sSendAttention
                End If
            End With
        End With
        ' Both change flags are cleared on every path through this handler, not only after a
        ' successful print.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        btnNext.Focus()
    End Sub

    'Receive
    Private Sub btnReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceive.Click
        ' With the finance tool licence, receipts are entered in the instalment form. Without it,
        ' the received amount typed on this form is passed directly to 更產品銷售指示收錢_驗已收錢 along with
        ' the collection number.
        If bFinanceToolLic Then
            Dim clsSub As New frmInstalment
            With clsSub
                .Icon = Me.Icon
                .riSaleInstID = fcbSaleNo.SelectedValue
                .riFromCompanyID = clsEagle.取客戶公司證(fcbCustomer.SelectedValue)
                .riPersonID = fcbSaleAttention.SelectedValue
                .riInstCurrencyID = iCustomerCurID
                .dteFromTransactDate.Value = dteSaleDate.Value.Date
                ' The to-date cannot be earlier than the sale day. Its value keeps the sale's time
                ' of day, while the from-date keeps only the date part.
                .dteToTransactDate.MinDate = dteSaleDate.Value.Date
                .dteToTransactDate.Value = dteSaleDate.Value
                .txtToTransactNo.Text = txtCollectionNo.Text
                .dcbToTransactionDescription.Text = clsEagle.譯句子("Receive for Sale No# ") & fcbSaleNo.Text
                .rmInstAmount = numSaleInstAmount.Text
                .pnlGrandTotal.Text = clsEagle.譯句子("Grand Total: ") & numSaleInstAmount.Text
                .pnlCurrency.Text = clsEagle.譯句子("Currency: ") & sCurrencySymbol
                .ShowDialog()
                ' After the dialog closes, the taxed subtotal is recomputed and rounded to
                ' iCurrencyDecimal places, and the received box shows the dialog's total credit.
                mSaleTaxedTotal = Math.Round(clsEagle.算產品銷售指示稅後小計(fcbSaleNo.SelectedValue), iCurrencyDecimal)
                numSaleInstReceived.Text = Format(.rdTotalInstCredit, sCurrencyFormat)
                ' Any credit starts collection. Collection is done only when the received amount
                ' exactly equals the instalment amount. Example: amount 100.00 and credit 60.00
                ' give start True and done False, while credit 0 gives both False.
                If .rdTotalInstCredit > 0 Then
                    bSaleCollectionStart = True
                    If CDec(numSaleInstAmount.Text) = CDec(numSaleInstReceived.Text) Then
                        bSaleCollectionDone = True
                    Else
                        bSaleCollectionDone = False
                    End If
                Else
                    bSaleCollectionStart = False
                    bSaleCollectionDone = False
                End If
            End With
        Else
            'Without Finance Tool
            With clsEagle
                .更產品銷售指示收錢_驗已收錢(fcbSaleNo.SelectedValue, txtCollectionNo.Text, numSaleInstReceived.Text, EagleClass.ePOP.ALL)
                If CDec(numSaleInstReceived.Text) > 0 Then
                    bSaleCollectionStart = True
                    If CDec(numSaleInstAmount.Text) = CDec(numSaleInstReceived.Text) Then
                        bSaleCollectionDone = True
                    Else
                        bSaleCollectionDone = False
                    End If
                Else
                    bSaleCollectionStart = False
                    bSaleCollectionDone = False
                End If
            End With
            ' bInstructionChanged is cleared here only on the path without the finance tool.
            bInstructionChanged = False
        End If
        sbrDataGuard()
        sbrVariable()
        btnPrint.Focus()
    End Sub

    'Close Form
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'To Close
        Me.Close()
    End Sub
#End Region

#Region " Subroutines "

    'Fee/Charge from Modes
    Private Sub sbrAddFeeCharge_Payment()
        With clsEagle
            .讀付款(fcbPaymentMode.SelectedValue)
            ' The fee is applied as a difference from the last applied fee. Example: surcharge
            ' 15.00, old fee 5 and new fee 8 give a surcharge of 18.00. mPaymentFee changes only
            ' when the difference is applied.
            If mPaymentFee <> .pmPaymentFee And numSaleFee.IsNumber Then
                numSaleSurcharge.Text = Format(CDec(numSaleSurcharge.Text) + (.pmPaymentFee - mPaymentFee), sCurrencyFormat)
                mPaymentFee = .pmPaymentFee
            End If
            If cPaymentCharge <> .pcPaymentCharge Then
                ' Charges are fractions, and the control holds percent. Example: a charge that
                ' goes from 0.02 to 0.05 adds 3 to the discount box.
                nudSaleDiscount.Value = nudSaleDiscount.Value + ((.pcPaymentCharge - cPaymentCharge) * 100)
                cPaymentCharge = .pcPaymentCharge
            End If
        End With
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Uses its own remembered fee and charge (mShipFee, cShipCharge), so ship and payment
    ''' adjustments are tracked separately in the same surcharge and discount boxes.
    ''' </summary>
    Private Sub sbrAddFeeCharge_Ship()
        With clsEagle
            .讀運送(fcbShipMethod.SelectedValue)
            If mShipFee <> .pmShipFee And numSaleFee.IsNumber Then
                numSaleSurcharge.Text = Format(CDec(numSaleSurcharge.Text) + (.pmShipFee - mShipFee), sCurrencyFormat)
                mShipFee = .pmShipFee
            End If
            If cShipCharge <> .pcShipCharge Then
                nudSaleDiscount.Value = nudSaleDiscount.Value + ((.pcShipCharge - cShipCharge) * 100)
                cShipCharge = .pcShipCharge
            End If
        End With
        sbrVariable()
    End Sub

#Region " Datagrid to Text "
    'ToText for Selected DataGrid
    Private Sub sbrToText_ProductPriceGrid()
        bToTextSub = True
        With grdProductPrice
            ' TransferToVariable loads the current row into the grid's ps/pi/pm/pc properties,
            ' which are read below.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Offer No: ") & .psOfferNo
            iProductID = .piProductID
            ' The offer's ship method and payment mode become the defaults only while no sale is
            ' selected (value 0).
            If .VisibleRowCount > 0 And CInt(fcbSaleNo.SelectedValue) = 0 Then
                fcbShipMethod.SelectedValue = .piShipID
                fcbPaymentMode.SelectedValue = .piPaymentID
            End If

            ' Only Tangible Product allow Shipping from Stock
            bIntangibleItem = .pbIntangibleItem
            sbrDisableShipFromStock(bIntangibleItem)

            ' To decide the MinDate
            With dteProductStoreDate
                ' The store date may not be earlier than the date returned by 取產品貨倉_最後存貨日. The
                ' target is the sale day plus piDeliveryIn days, raised to MinDate if it falls
                ' earlier. Example: sale day plus 3 days is used unless the floor is later.
                If bDateMustSequent Then
                    .MinDate = clsEagle.取產品貨倉_最後存貨日(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
                    If DateAdd(DateInterval.Day, grdProductPrice.piDeliveryIn, dteSaleDate.Value.Date) >= .MinDate Then
                        .Value = DateAdd(DateInterval.Day, grdProductPrice.piDeliveryIn, dteSaleDate.Value.Date)
                    Else
                        .Value = .MinDate
                    End If
                Else
                    ' Without sequential dates, the floor drops to a fixed early date and the
                    ' target is used as is.
                    .MinDate = #1/1/2000#
                    .Value = DateAdd(DateInterval.Day, grdProductPrice.piDeliveryIn, dteSaleDate.Value.Date)
                End If
            End With

            ' To decide Shipping from Stock
            With chkShipFromStock
                ' Overrides the check set by sbrDisableShipFromStock: it is checked, following
                ' bOptionShipFromStock, only for tangible items with a warehousing licence.
                If Not bIntangibleItem And bWarehousingLic Then
                    .Checked = bOptionShipFromStock
                Else
                    .Checked = False
                End If
            End With

            ' 以參加報價是否給予來作價錢兌換
            If Not chkCustomerOffer.Checked And .piCurrencyID <> iCustomerCurID Then
                ' Price and fee are converted at the sale date only when the customer-offer box is
                ' unchecked and the offer currency differs from the customer's. Otherwise they are
                ' copied unchanged.
                numSalePrice.Text = Format(clsEagle.算日期之貨幣兌換(.piCurrencyID, .pmPrice, iCustomerCurID, dteSaleDate.Value), sUnitPriceFormat)
                numSaleFee.Text = Format(clsEagle.算日期之貨幣兌換(.piCurrencyID, .pmProductFee, iCustomerCurID, dteSaleDate.Value), sCurrencyFormat)
            Else
                numSalePrice.Text = Format(.pmPrice, sUnitPriceFormat)
                numSaleFee.Text = Format(.pmProductFee, sCurrencyFormat)
            End If

            With nudSaleCharge
                .Text = "0"
                ' The charge is stored as a fraction and shown as percent, so 0.05 displays as 5.
                .Value = grdProductPrice.pcProductCharge * 100
            End With

            ' Tax and GST are preset only for a new sale. Offer values are scaled by 100, while
            ' cOfferTax and cOfferGST are assigned without scaling.
            If CInt(fcbSaleNo.SelectedValue) <= 0 Then
                With nudSaleTax
                    .Text = "0"
                    If chkCustomerOffer.Checked Then
                        .Value = grdProductPrice.pcOfferTax * 100
                    Else
                        .Value = cOfferTax
                    End If
                End With
                With nudSaleGST
                    .Text = "0"
                    If chkCustomerOffer.Checked Then
                        .Value = grdProductPrice.pcOfferGST * 100
                    Else
                        .Value = cOfferGST
                    End If
                End With
            End If

            'To decide if the Sale is already Exist
            sbrReadDataSet_ProductSaleGrid()

            If .VisibleRowCount > 0 Then
                If CInt(fcbSaleNo.SelectedValue) <= 0 Then
                    fcbPaymentMode.SelectedValue = .piPaymentID
                    fcbShipMethod.SelectedValue = .piShipID
                End If
                dProductBalance = clsEagle.取產品存貨(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
                'Find out the Max of Quantity in Sale
                numSaleQuantity.NumberMin = .pdProductMOQ
                If chkShipFromStock.Checked And Not bIntangibleItem Then
                    ' Locked the unique MOQ if the Item is in Sale (Double Combobox MOQ)
                    If bProductInSale Then
                        numSaleQuantity.NumberMax = dSaleQuantity + dProductBalance
                        numSaleQuantity.Digit = Format(dSaleQuantity, sProductQuantityFormat)
                    Else
                        numSaleQuantity.NumberMax = dProductBalance
                        numSaleQuantity.Digit = Format(grdProductPrice.pdProductMOQ, sProductQuantityFormat)
                    End If
                Else
                    ' When stock does not limit the sale, the same large fixed ceiling is used as
                    ' the maximum.
                    numSaleQuantity.NumberMax = 9999999999999.99D
                    If bProductInSale Then
                        numSaleQuantity.Digit = Format(dSaleQuantity, sProductQuantityFormat)
                    Else
                        numSaleQuantity.Digit = Format(grdProductPrice.pdProductMOQ, sProductQuantityFormat)
                    End If
                End If
            Else
                ' With no offer rows, any quantity from 0 up to the ceiling is allowed, and it
                ' defaults to 1.
                numSaleQuantity.NumberMax = 9999999999999.99D
                numSaleQuantity.NumberMin = 0
                numSaleQuantity.Digit = Format(1, sProductQuantityFormat)
            End If
            ' Totals are recomputed from the values just loaded.
            sbrCalculateExtendedDiscountSum()

            txtSaleNote.Text = grdProductPrice.ptPriceNote
            pnlProductNameNo.Text = clsEagle.譯縮寫("Product: ") & grdProductPrice.psProductNameNo
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & grdProductPrice.psUnitSign
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub
    Private Sub sbrToText_ProductSaleGrid()
        bToTextSub = True
        With grdProductSale
            ' Loads the current sale line into the grid's properties. Price and fee below are
            ' taken as stored, with no currency conversion.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Sale Item: ")
            iSaleID = .piSaleID
            bIntangibleItem = .pbIntangibleItem
            sbrDisableShipFromStock(bIntangibleItem)

            ' On an empty grid, iProductID and bProductInSale keep their previous values.
            If .VisibleRowCount > 0 Then
                iProductID = .piProductID
                bProductInSale = True
            End If

            numSalePrice.Text = Format(.pmSalePrice, sUnitPriceFormat)
            numSaleFee.Text = Format(.pmSaleFee, sCurrencyFormat)
            With nudSaleCharge
                .Text = "0"
                .Value = grdProductSale.pcSaleCharge * 100
            End With

            If .VisibleRowCount > 0 Then
                If bWarehousingLic Then chkShipFromStock.Checked = .pbShipFromStock
                dSaleQuantity = .pdSaleQuantity
                dProductBalance = clsEagle.取產品存貨(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
                ' The minimum quantity comes from 取產品最少售賣數 for this customer, product and sale
                ' date, not from the offer's MOQ.
                dProductMOQ = clsEagle.取產品最少售賣數(fcbCustomer.SelectedValue, iProductID, dteSaleDate.Value)
                numSaleQuantity.NumberMin = dProductMOQ
                ' With sequential dates, only the floor is moved. Otherwise the floor drops and
                ' the store date is reset to the sale date.
                If bDateMustSequent Then
                    dteProductStoreDate.MinDate = clsEagle.取產品貨倉_最後存貨日(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
                Else
                    dteProductStoreDate.MinDate = #1/1/2000#
                    dteProductStoreDate.Value = dteSaleDate.Value
                End If

                'Locked the unique MOQ if the Item is in Sale (Double Combobox)
                If chkShipFromStock.Checked And Not bIntangibleItem Then
                    ' The line's own quantity is added to the stock balance, as in the price-grid
                    ' routine.
                    numSaleQuantity.NumberMax = dSaleQuantity + dProductBalance
                Else
                    numSaleQuantity.NumberMax = 9999999999999.99D
                End If
                numSaleQuantity.Digit = Format(dSaleQuantity, sProductQuantityFormat)

            Else
                ' On an empty grid the quantity defaults to 1, and ship-from-stock follows the
                ' option when the warehousing licence is held.
                numSaleQuantity.Digit = Format(1, sProductQuantityFormat)
                If bWarehousingLic Then chkShipFromStock.Checked = bOptionShipFromStock

            End If
            dQuantityOut = 0
            txtSaleNote.Text = .ptSaleNote

            '顯示項目小計及折扣小計
            numSaleExtended.Text = Format(.pmSaleExtended, sCurrencyFormat)
            ' Totals are shown from the stored row values rather than recomputed.
            numSaleDiscountSum.Text = Format(.pmSaleDiscountSum, sCurrencyFormat)

            If grdProductSale.VisibleRowCount > 0 Then
                pnlProductNameNo.Text = clsEagle.譯縮寫("Product: ") & .psProductNameNo
                pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub
    Private Sub sbrReadDataSet_ProductSaleGrid()
        'To decide if the Sale is already Exist
        If bNotInitialize Then
            bProductInSale = False
            iSaleID = 0
            dSaleQuantity = 0
            If grdProductSale.RowCount > 0 Then
                For Each rwProductSale In grdProductSale.DataSet.Tables("dtProductSale").Rows
                    ' A line matches only when product, price, fee, charge and ship-from-stock all
                    ' agree. The stored fraction charge is compared after scaling by 100. The loop
                    ' does not stop at a match, so with duplicates the last matching row wins.
                    If iProductID = CInt(rwProductSale("ProductID")) _
                            And CDec(numSalePrice.Text) = CDec(rwProductSale("SalePrice")) _
                            And CDec(numSaleFee.Text) = CDec(rwProductSale("SaleFee")) _
                            And nudSaleCharge.Value = CDec(rwProductSale("SaleCharge")) * 100 _
                            And chkShipFromStock.Checked = CBool(rwProductSale("ShipFromStock")) Then
                        bProductInSale = True
                        iSaleID = CInt(rwProductSale("SaleID"))
                        dSaleQuantity = CDec(rwProductSale("SaleQuantity"))
                    End If
                Next
            End If
        End If
    End Sub
#End Region

#Region " Calculate Extended/Discount Sum "
    Private Sub sbrCalculateExtendedDiscountSum()
        ' All seven inputs must be numeric. If any is not, both totals show 0 instead of raising a
        ' conversion error.
        If nudSaleDiscount.IsNumber And nudSaleTax.IsNumber And nudSaleGST.IsNumber And numSaleQuantity.IsNumber And numSalePrice.IsNumber And numSaleFee.IsNumber And nudSaleCharge.IsNumber Then
            ' The percent controls are divided by 100 back to fractions. The extended total uses
            ' price, fee, charge and quantity, and the discount sum also uses discount, tax and
            ' GST. The trailing 0 is passed to both calls.
            numSaleExtended.Text = Format(clsEagle.算稅前項目小計(CDec(numSalePrice.Text), CDec(numSaleFee.Text), nudSaleCharge.Value / 100, CDec(numSaleQuantity.Text), 0), sCurrencyFormat)
            numSaleDiscountSum.Text = Format(clsEagle.算稅後項目折扣小計(CDec(numSalePrice.Text), CDec(numSaleFee.Text), nudSaleCharge.Value / 100, CDec(numSaleQuantity.Text), nudSaleDiscount.Value / 100, nudSaleTax.Value / 100, nudSaleGST.Value / 100, 0), sCurrencyFormat)
        Else
            numSaleExtended.Text = Format(0, sCurrencyFormat)
            numSaleDiscountSum.Text = Format(0, sCurrencyFormat)
        End If
    End Sub
#End Region

#Region " Properties DataGuard/Locker Actions "
    ''' <summary>
    ''' Does nothing without a warehousing licence. For an intangible item it disables the store
    ''' date and unchecks ship-from-stock. When bOptionLockShipFromStock is set, the check box's
    ''' enabled state is left as it is.
    ''' </summary>
    Private Sub sbrDisableShipFromStock(ByVal _IntangibleProduct As Boolean)
        If bWarehousingLic Then
            dteProductStoreDate.Enabled = Not _IntangibleProduct
            chkShipFromStock.Checked = Not _IntangibleProduct
            If Not bOptionLockShipFromStock Then chkShipFromStock.Enabled = Not _IntangibleProduct
        End If
    End Sub

    Private Function fxInstructionDataError() As Boolean
        ' The received amount is checked for overflow only without the finance tool, but it must
        ' be a number on both paths.
        If nudSaleTax.IsError Or nudSaleGST.IsError Or numSaleSurcharge.IsError Or nudSaleDiscount.IsError Or numSaleInstReceived.NotNumber Or (Not bFinanceToolLic And numSaleInstReceived.IsOverflow) Then
            Return True
        End If
        Return False
    End Function

    Private Function fxItemDataError() As Boolean
        ' Besides the entry fields, the computed discount sum counts as an item error when it
        ' overflows.
        If numSaleQuantity.IsError Or numSalePrice.IsError Or numSaleFee.IsError Or nudSaleCharge.IsError Or numSaleDiscountSum.IsOverflow Then
            Return True
        End If
        Return False
    End Function

#End Region

#End Region

End Class
