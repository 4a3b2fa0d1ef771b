Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The sale forms (product sale, customer invoice), opened as the menu opens them and driven as a user drives
''' them on a fresh Eagle1 database of the SQL Server stand-in (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class SaleFormTests

    ''' <summary>
    ''' ORG and NONE are taken from MasterFormTests, so every clsEagle call and SQL parameter here
    ''' uses the same organization value and the same final NONE argument as those tests.
    ''' </summary>
    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    <Fact>
    Public Sub ProductSale_AnActiveCustomerBuysTwoProducts_TakenOutOfStock()
        ' Each test passes its own name to fcnNewDatabase and works through the EagleClass it
        ' returns, so no test here sees another test's rows.
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("productsale")
        Dim iCustomerID As Integer
        Dim alProductID As New List(Of Integer)
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            .增單位("pc", "piece", NONE)
            For Each sName As String In New String() {"Gadget", "Widget"}
                ' Each call takes the ID that the call before it left in a pi property (piUnitID,
                ' then piItemID, then piProductID), so 增單位, 增項目, 增產品, 增產品價格 and 增產品貨倉 must keep
                ' this order inside the loop.
                .增項目(.piUnitID, 0, "", sName, "", False, NONE)
                .增產品(.piItemID, ORG, 0, "", False, NONE)
                alProductID.Add(.piProductID)
                ' The two dates, thirty days back and #12/31/2078#, bracket today, so the form
                ' offers this price on the day the test runs.
                .增產品價格(0, .piProductID, 0, ORG, 0, 5D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
                ' The 10D given here, less the 4 sold on each line, is the 6 that the check at the
                ' end expects.
                .增產品貨倉(.piProductID, 1, ORG, Today.AddDays(-1), 10D, 0D, "", "", False, NONE)
            Next
        End With

        Dim frm As New frmProductSale
        ' Everything in the lambda acts on the form while fcnRun has it open; the list fcnRun
        ' returns is checked after the form has gone.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.fcbCustomer.SelectedValue = iCustomerID
                                                                          ' Two rows are expected before New is pressed, one
                                                                          ' for each product priced in the loop above.
                                                                          Assert.Equal(2, frm.grdProductPrice.RowCount)
                                                                          frm.btnNew.PerformClick()
                                                                          For i As Integer = 0 To 1
                                                                              frm.grdProductPrice.CurrentRowIndex = i
                                                                              ' Ship from stock is ticked again on each row before
                                                                              ' Add, so both lines are taken out of stock.
                                                                              frm.chkShipFromStock.Checked = True
                                                                              frm.numSaleQuantity.Text = "4"
                                                                              frm.btnAdd.PerformClick()
                                                                          Next
                                                                      End Sub)
        ' An empty list passes; otherwise its entries, joined by line feeds, become the failure
        ' message.
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Only one sale instruction exists for this customer, so fcnScalar's single value is that
        ' sale's ID.
        Dim iSaleInstID As Integer = CInt(MasterFormTests.fcnScalar("SELECT SaleInstID FROM ProductSaleInstruction WHERE CustomerID = @ID", "@ID", iCustomerID))
        ' One ProductSale row is expected for each of the two Add presses.
        Assert.Equal(2, CInt(MasterFormTests.fcnScalar("SELECT COUNT(*) FROM ProductSale WHERE SaleInstID = @ID", "@ID", iSaleInstID)))
        For Each iProductID As Integer In alProductID
            ' Each product started with 10 and had 4 sold from stock, so 10 - 4 = 6.
            Assert.Equal(6D, clsEagle.取產品存貨(iProductID, ORG))
        Next
    End Sub

    <Fact>
    Public Sub CustomerInvoice_AnInvoicedNotCollectedInvoice_CanBePickedAgain()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("invoiceagain")
        Dim iCustomerID, iInvoiceInstID As Integer
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            ' This row is written by SQL, not through clsEagle: the same customer ID fills both
            ' CustomerID and InvoiceCusID, and DeliveryInstPrint and InvoiceDone are both 1.
            MasterFormTests.fcnScalar("INSERT INTO DeliveryOrderInstruction (CustomerID, InvoiceCusID, OrganizationID, DeliveryNo, DeliveryDate, DeliveryInstPrint, InvoiceDone) " & _
                                      "VALUES (@ID, @ID, @Org, 'D1', @Date, 1, 1)", "@ID", iCustomerID, "@Org", ORG, "@Date", Today)
            .新客戶發票指示(iCustomerID, 0, 1, ORG, "INV1", Today, Today.AddDays(30), 0, "", "", "", "", NONE)
            iInvoiceInstID = .piInvoiceInstID
            .更客戶發票指示總額_驗已收款(iInvoiceInstID, 100D, NONE)
        End With

        Dim frm As New frmCustomerInvoice
        Dim iPickedCustomerID, iPickedInvoiceInstID As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' The customer is picked before the invoice number,
                                                                          ' in the order a user would work the two combos.
                                                                          frm.fcbCustomerWithDeliveryUnCollect.SelectedValue = iCustomerID
                                                                          ' The value is read back at once, so the assertions
                                                                          ' below can tell whether the combo took the ID given
                                                                          ' to it.
                                                                          iPickedCustomerID = CInt(frm.fcbCustomerWithDeliveryUnCollect.SelectedValue)
                                                                          frm.fcbInvoiceNo.SelectedValue = iInvoiceInstID
                                                                          iPickedInvoiceInstID = CInt(frm.fcbInvoiceNo.SelectedValue)
                                                                          ' This invoice has no lines, which the form asks to remove on exit.
                                                                          frm.fcbInvoiceNo.SelectedValue = 0
                                                                      End Sub)
        ' Because the invoice number is set back to 0 before the form closes, no prompt is
        ' expected here.
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(iCustomerID, iPickedCustomerID)
        Assert.Equal(iInvoiceInstID, iPickedInvoiceInstID)
    End Sub

    <Fact>
    Public Sub ProductSale_UnderTheDefaultDateFormat_ShowsTodayInTheSaleDate()
        ' The returned EagleClass is not needed; the test only needs a new, empty database for the
        ' form to open on.
        MasterFormTests.fcnNewDatabase("saledate")

        Dim frm As New frmProductSale
        Dim sSaleDate As String = Nothing
        ' The date text is read while the form is still open, before anything on it is changed.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub() sSaleDate = frm.dteSaleDate.Text)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The comparison uses the current culture's short date format, the same format the form is
        ' expected to show.
        Assert.Equal(Today.ToShortDateString, sSaleDate)
    End Sub

    <Fact>
    Public Sub ProductSale_AProductWithACharge_PickedAgain_IsFoundInTheSale()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("salecharge")
        Dim iCustomerID As Integer
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            .增單位("pc", "piece", NONE)
            For Each sName As String In New String() {"Gadget", "Widget"}
                .增項目(.piUnitID, 0, "", sName, "", False, NONE)
                .增產品(.piItemID, ORG, 0, "", False, NONE)
                ' A charge of 5 percent, stored as 0.05.
                .增產品價格(0, .piProductID, 0, ORG, 0, 5D, 0D, 0.05D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
                .增產品貨倉(.piProductID, 1, ORG, Today.AddDays(-1), 10D, 0D, "", "", False, NONE)
            Next
        End With

        Dim frm As New frmProductSale
        Dim bCorrect As Boolean
        Dim sQuantity As String = Nothing
        ' The first product is added with a quantity of 4, and then the grid leaves row 0 and
        ' comes back to it.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.fcbCustomer.SelectedValue = iCustomerID
                                                                          frm.btnNew.PerformClick()
                                                                          frm.grdProductPrice.CurrentRowIndex = 0
                                                                          frm.numSaleQuantity.Text = "4"
                                                                          frm.btnAdd.PerformClick()
                                                                          ' Moving to row 1 and back to row 0 makes the
                                                                          ' current row change, so the form reads row 0's
                                                                          ' details again.
                                                                          frm.grdProductPrice.CurrentRowIndex = 1
                                                                          frm.grdProductPrice.CurrentRowIndex = 0
                                                                          ' Correct is taken to be enabled only when the
                                                                          ' picked product is already a line of the sale; the
                                                                          ' message on the assertion below says so.
                                                                          bCorrect = frm.btnCorrect.Enabled
                                                                          sQuantity = frm.numSaleQuantity.Text
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.True(bCorrect, "the line already in the sale is not found")
        ' The quantity shown again should be the 4 entered for that line.
        Assert.Equal(4D, CDec(sQuantity))
    End Sub

    <Fact>
    Public Sub ProductOffer_AnOfferDatedLater_PicksAProductPricedBeforeIt()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("offerdate")
        Dim iCustomerID As Integer
        Dim alOfferID As New List(Of Integer)
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Gadget", "", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            .增項目(.piUnitID, 0, "", "Widget", "", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            For Each sOfferNo As String In New String() {"O1", "O2"}
                .新產品出價(iCustomerID, 0, 0, 0, 1, ORG, sOfferNo, Today.AddDays(-30), 0, "", 0D, 0D, "", NONE)
                alOfferID.Add(.piOfferID)
                ' The range covers piProductID and the ID before it, which the test takes to be
                ' Widget and Gadget from the two 增產品 calls above; each of the offers O1 and O2
                ' gets a price for both.
                For iProductID As Integer = .piProductID - 1 To .piProductID
                    .增產品價格(.piOfferID, iProductID, iCustomerID, ORG, 0, 5D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
                Next
            Next
        End With

        Dim frm As New frmProductOffer
        Dim yPriceWEFrom As Date
        ' The list fcnRun returns is not kept here, so any window that opens is not checked.
        MasterFormTests.fcnRun(frm, Sub()
                                        frm.fcbCustomer.SelectedValue = iCustomerID
                                        ' Offer O2 is picked before O1, so picking O1 is a real
                                        ' change and its products load.
                                        frm.fcbOfferNo.SelectedValue = alOfferID(1)
                                        frm.fcbOfferNo.SelectedValue = alOfferID(0)
                                        ' The offer date is corrected to today, after its prices began.
                                        frm.dteOfferDate.Value = Today
                                        ' Row 1 and then row 0 change the current row, so row 0's
                                        ' price dates are read again after the offer date has
                                        ' moved.
                                        frm.grdProduct.CurrentRowIndex = 1
                                        frm.grdProduct.CurrentRowIndex = 0
                                        yPriceWEFrom = frm.dtePriceWEFrom.Value
                                    End Sub)
        ' The prices began thirty days ago, but with the offer dated today the form is expected to
        ' show today in dtePriceWEFrom.
        Assert.Equal(Today, yPriceWEFrom.Date)
    End Sub

    <Fact>
    Public Sub ProductSaleQuery_AfterThePeriodIsWidened_AnOlderSaleIsPicked()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("salequery")
        Dim alSaleInstID As New List(Of Integer)
        Dim iCustomerID As Integer
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iCustomerID = .piCustomerID
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Widget", "", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            ' There are two sales, one dated two years ago and one dated today; only the older one
            ' falls outside "This Month".
            For Each ySaleDate As Date In New Date() {Today.AddYears(-2), Today}
                ' Here + binds tighter than &, so the sale numbers come out as "S1" and then "S2".
                .新產品銷售指示(iCustomerID, 0, 0, 0, 1, ORG, "S" & alSaleInstID.Count + 1, ySaleDate, 0D, 0D, 0D, 0D, 0, "", "", "", 0, 0, "", "", "", "", "", False, NONE)
                alSaleInstID.Add(.piSaleInstID)
                .增產品銷售(.piSaleInstID, .piProductID, 4D, 5D, 0D, 0D, "", False, NONE)
            Next
        End With
        ' The form opens on this month, which leaves the older sale out until the period is widened.
        mdiBusinessSuite.DATA_PERIOD = "This Month"

        Dim frm As New frmProductSaleQuery
        Dim oPicked As Object = Nothing
        Dim iLines As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.fcbCustomerWithSale.SelectedValue = iCustomerID
                                                                          ' "<All>" widens the period, so the sale from two
                                                                          ' years back can be chosen next.
                                                                          frm.pcbPeriod.SelectedItem = "<All>"
                                                                          frm.fcbSaleNo.SelectedValue = alSaleInstID(0)
                                                                          oPicked = frm.fcbSaleNo.SelectedValue
                                                                          ' One visible row is expected, the single 增產品銷售 line
                                                                          ' of the older sale.
                                                                          iLines = frm.grdProductSale.VisibleRowCount
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(alSaleInstID(0), CInt(oPicked))
        Assert.Equal(1, iLines)
    End Sub

    ''' <summary>
    ''' A customer "Acme HQ" with an order delivered to sDeliveryTo of 10 of each product named, each product with 20
    ''' in stock; returns the customer's ID and fills alProductID. Delivery orders ship from stock only under the
    ''' warehousing licence.
    ''' </summary>
    Private Shared Function fcnOrderInStock(ByVal clsEagle As EagleClass, ByVal sDeliveryTo As String, ByVal alProductID As List(Of Integer), ByVal ParamArray aName() As String) As Integer
        ' The licence value is written into the shared CONFIG_HASHTABLE before any data is made,
        ' and this function does not reset it.
        mdiBusinessSuite.CONFIG_HASHTABLE("WarehousingLic") = CByte(1)
        With clsEagle
            .增客戶(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            Dim iCustomerID As Integer = .piCustomerID
            .增單位("pc", "piece", NONE)
            ' sDeliveryTo goes only into this order instruction, which is where the delivery-to
            ' test below reads it back from.
            .新客戶訂單指示(iCustomerID, 0, 0, 0, 1, ORG, "c0001", Today, 0D, 0D, "", iCustomerID, 0, "", sDeliveryTo, "", iCustomerID, 0, "", "", "", "", False, NONE)
            Dim iOrderInstID As Integer = .piOrderInstID
            For Each sName As String In aName
                .增項目(.piUnitID, 0, "", sName, "", False, NONE)
                .增產品(.piItemID, ORG, 0, "", False, NONE)
                alProductID.Add(.piProductID)
                .增產品價格(0, .piProductID, 0, ORG, 0, 5D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
                .增產品貨倉(.piProductID, 1, ORG, Today.AddDays(-1), 20D, 0D, "", "", False, NONE)
                ' The highest PriceID in UnitPrice is taken to be the price added two lines up, so
                ' each order line of 10 points at its own product's price.
                .增客戶訂單(iOrderInstID, CInt(MasterFormTests.fcnScalar("SELECT MAX(PriceID) FROM UnitPrice")), 10D, 5D, 0D, 0D, Today.AddDays(7), "", False, NONE)
            Next
            ' The customer's ID is read into a local straight after 增客戶 and returned here.
            Return iCustomerID
        End With
    End Function

    ''' <summary>Opens a delivery order for the customer and adds 4 of each order line, shipped from stock or not.</summary>
    Private Shared Sub sbrDeliverFour(ByVal frm As frmDeliveryOrder, ByVal iCustomerID As Integer, ByVal bShipFromStock As Boolean)
        ' Choosing the customer comes before New, so the new delivery order is made for that
        ' customer's open order.
        frm.fcbCustomerWithOrderUnPrint.SelectedValue = iCustomerID
        frm.btnNew.PerformClick()
        ' The loop runs once for each order line in grdCustomerOrder, so every ordered product
        ' gets a delivery of 4.
        For i As Integer = 0 To frm.grdCustomerOrder.RowCount - 1
            frm.grdCustomerOrder.CurrentRowIndex = i
            ' The box is set on each row before Add, so every line is delivered from stock, or
            ' none is.
            frm.chkShipFromStock.Checked = bShipFromStock
            frm.numDeliveryQuantity.Text = "4"
            frm.btnAdd.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub DeliveryOrder_ShipFromStockTurnedOnThenOffByCorrect_MovesTheWholeQuantity()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("deliverycorrect")
        Dim alProductID As New List(Of Integer)
        ' The one order line is 10 Widgets with 20 in stock.
        Dim iCustomerID As Integer = fcnOrderInStock(clsEagle, "Acme HQ", alProductID, "Widget")

        Dim frm As New frmDeliveryOrder
        Dim alStock As New List(Of Decimal)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          sbrDeliverFour(frm, iCustomerID, False)
                                                                          alStock.Add(clsEagle.取產品存貨(alProductID(0), ORG))
                                                                          ' The first pass corrects the line with ship from
                                                                          ' stock ticked, and the second corrects it again
                                                                          ' with the box unticked, each time with the same
                                                                          ' quantity of 4.
                                                                          For Each bShipFromStock As Boolean In New Boolean() {True, False}
                                                                              frm.grdDeliveryOrder.CurrentRowIndex = 0
                                                                              frm.chkShipFromStock.Checked = bShipFromStock
                                                                              frm.numDeliveryQuantity.Text = "4"
                                                                              frm.btnCorrect.PerformClick()
                                                                              alStock.Add(clsEagle.取產品存貨(alProductID(0), ORG))
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The delivery not from stock leaves 20, the correct with the box ticked takes out 4 (16),
        ' and the correct with it unticked puts the 4 back (20).
        Assert.Equal(New Decimal() {20D, 16D, 20D}, alStock.ToArray)
    End Sub

    <Fact>
    Public Sub DeliveryOrder_ALineShippedFromStock_DeletedWithTheBoxUnticked_ReturnsItsQuantity()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("deliverydelete")
        Dim alProductID As New List(Of Integer)
        Dim iCustomerID As Integer = fcnOrderInStock(clsEagle, "Acme HQ", alProductID, "Widget")

        Dim frm As New frmDeliveryOrder
        Dim dStock As Decimal
        AdministrationTests.fcnRun(Sub() MasterFormTests.fcnRun(frm, Sub()
                                                                         sbrDeliverFour(frm, iCustomerID, True)
                                                                         dStock = clsEagle.取產品存貨(alProductID(0), ORG)
                                                                         frm.grdDeliveryOrder.CurrentRowIndex = 0
                                                                         frm.chkShipFromStock.Checked = False
                                                                         frm.btnDelete.PerformClick()
                                                                     End Sub), "OK")
        ' Taken before the delete: 20 in stock less 4 shipped gives 16.
        Assert.Equal(16D, dStock)
        Assert.Equal(0, CInt(MasterFormTests.fcnScalar("SELECT COUNT(*) FROM DeliveryOrder")))
        ' The box is unticked before Delete, yet the 4 shipped from stock are expected back: 16 +
        ' 4 = 20.
        Assert.Equal(20D, clsEagle.取產品存貨(alProductID(0), ORG))
    End Sub

    <Fact>
    Public Sub DeliveryOrder_AnOrderLinePickedWhileTheDeliveryGridIsOnAnother_IsDeletedWithItsOwnQuantity()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("deliveryline")
        Dim alProductID As New List(Of Integer)
        Dim iCustomerID As Integer = fcnOrderInStock(clsEagle, "Acme HQ", alProductID, "Gadget", "Widget")

        Dim frm As New frmDeliveryOrder
        AdministrationTests.fcnRun(Sub() MasterFormTests.fcnRun(frm, Sub()
                                                                         sbrDeliverFour(frm, iCustomerID, True)
                                                                         ' Delivery row 1 is Widget; its quantity is
                                                                         ' corrected from 4 to 3, which leaves Widget at 20 -
                                                                         ' 3 = 17.
                                                                         frm.grdDeliveryOrder.CurrentRowIndex = 1
                                                                         frm.numDeliveryQuantity.Text = "3"
                                                                         frm.btnCorrect.PerformClick()
                                                                         ' The order grid is moved to row 0, Gadget, while
                                                                         ' the delivery grid still stands on row 1, Widget.
                                                                         frm.grdCustomerOrder.CurrentRowIndex = 0
                                                                         frm.btnDelete.PerformClick()
                                                                     End Sub), "OK")
        ' Only Gadget's delivery line is deleted, so one row is left.
        Assert.Equal(1, CInt(MasterFormTests.fcnScalar("SELECT COUNT(*) FROM DeliveryOrder")))
        ' Gadget goes back to 16 + 4 = 20, and Widget keeps 17 from its correct to 3.
        Assert.Equal(New Decimal() {20D, 17D}, alProductID.Select(Function(i) clsEagle.取產品存貨(i, ORG)).ToArray)
    End Sub

    <Fact>
    Public Sub DeliveryOrder_AnOrderLinePickedWhileTheDeliveryGridIsOnAnother_IsTheOneNamedForDelete()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("deliveryname")
        Dim iCustomerID As Integer = fcnOrderInStock(clsEagle, "Acme HQ", New List(Of Integer), "Gadget", "Widget")

        Dim frm As New frmDeliveryOrder
        ' The message box is closed unanswered, which deletes nothing.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' With no "OK" passed, the delete's message box is
                                                                          ' closed unanswered, and its text becomes the only
                                                                          ' entry in alOpened.
                                                                          sbrDeliverFour(frm, iCustomerID, True)
                                                                          frm.grdDeliveryOrder.CurrentRowIndex = 1
                                                                          frm.grdCustomerOrder.CurrentRowIndex = 0
                                                                          frm.btnDelete.PerformClick()
                                                                      End Sub)
        Assert.Equal(1, alOpened.Count)
        ' The message is expected to name Gadget, the product at order row 0, and not Widget,
        ' which stands at delivery row 1.
        Assert.Contains("Gadget", alOpened(0))
        Assert.DoesNotContain("Widget", alOpened(0))
    End Sub

    <Fact>
    Public Sub DeliveryOrder_TheDeliveryToOfTheOrder_EditedThenSavedByNewAndUpdate_IsStoredAndShownAgain()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("deliveryto")
        ' The order is stored with "Acme Store 1", the first text the form should show.
        Dim iCustomerID As Integer = fcnOrderInStock(clsEagle, "Acme Store 1", New List(Of Integer), "Widget")

        Dim frm As New frmDeliveryOrder
        Dim alShown As New List(Of String)
        Dim alStored As New List(Of String)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Picking the customer fills txtDeliveryTo from the
                                                                          ' order, and that text is logged next to the
                                                                          ' customer's ID.
                                                                          frm.fcbCustomerWithOrderUnPrint.SelectedValue = iCustomerID
                                                                          alShown.Add(CStr(frm.fcbCustomerWithOrderUnPrint.SelectedValue) & " " & frm.txtDeliveryTo.Text)
                                                                          frm.txtDeliveryTo.Text = "Acme Store 2"
                                                                          frm.btnNew.PerformClick()
                                                                          ' No WHERE clause is needed, because only one
                                                                          ' delivery order instruction exists in this
                                                                          ' database; New is expected to have saved "Acme
                                                                          ' Store 2".
                                                                          alStored.Add(CStr(MasterFormTests.fcnScalar("SELECT DeliveryTo FROM DeliveryOrderInstruction")))
                                                                          frm.txtDeliveryTo.Text = "Acme Store 3"
                                                                          frm.btnUpdate.PerformClick()
                                                                          alStored.Add(CStr(MasterFormTests.fcnScalar("SELECT DeliveryTo FROM DeliveryOrderInstruction")))
                                                                          frm.grdCustomerOrder.CurrentRowIndex = 0
                                                                          frm.numDeliveryQuantity.Text = "4"
                                                                          frm.btnAdd.PerformClick()
                                                                          ' The user goes on to the next delivery order and comes back to this one.
                                                                          Dim iDeliveryInstID As Integer = CInt(frm.fcbDeliveryNo.SelectedValue)
                                                                          ' Next leaves this delivery order, so on the way
                                                                          ' back txtDeliveryTo has to be read again from what
                                                                          ' was stored.
                                                                          frm.btnNext.PerformClick()
                                                                          frm.fcbCustomerWithOrderUnPrint.SelectedValue = iCustomerID
                                                                          ' The expected "1 Acme Store 3" below takes this
                                                                          ' first delivery order's ID to be 1 on the new
                                                                          ' database.
                                                                          frm.fcbDeliveryNo.SelectedValue = iDeliveryInstID
                                                                          alShown.Add(CStr(frm.fcbDeliveryNo.SelectedValue) & " " & frm.txtDeliveryTo.Text)
                                                                          ' Picking the order number takes the order's delivery details.
                                                                          frm.fcbOrderNo.SelectedValue = 1
                                                                          alShown.Add(CStr(frm.fcbCustomerWithOrderUnPrint.SelectedValue) & " " & frm.txtDeliveryTo.Text)
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(New String() {"Acme Store 2", "Acme Store 3"}, alStored.ToArray)
        ' The checks expect the order's text first, then the delivery order's stored text once it
        ' is picked again, then the order's text again after order number 1 is picked.
        Assert.Equal(New String() {iCustomerID & " Acme Store 1", "1 Acme Store 3", iCustomerID & " Acme Store 1"}, alShown.ToArray)
    End Sub

End Class
