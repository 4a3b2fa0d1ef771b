' Tests of EagleClass's sales members (EagleClass.Sales.vb) on the SQL Server stand-in, each on a fresh
' Eagle1 database.

Public Class SalesTests

    ''' <summary>
    ''' Fixed IDs that every helper and test passes, so all documents in one test refer to the same
    ''' customer, employee, organization and product.
    ''' </summary>
    Private Const ORG As Short = 1
    Private Const EMPLOYEE As Integer = 1
    Private Const CUSTOMER As Integer = 1
    Private Const PRODUCT As Integer = 1
    ''' <summary>
    ''' The ePOP value given as the last argument of each EagleClass call in this class.
    ''' </summary>
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    ''' <summary>
    ''' Name of the database that the last NewEagle call created; the grid test reads it for its raw
    ''' SQL and for LoadGrid, so NewEagle has to run before either.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>An EagleClass on a fresh database, signed in as sa.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        Dim clsEagle As New EagleClassLibrary.EagleClass
        ' Each call creates a new database, so no test sees rows that another test wrote.
        sDatabase = StandIn.NewDatabase("sales")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ''' <summary>An offer "o0001" (5 % tax) with one price of 10.00 for PRODUCT; returns the PriceID.</summary>
    Private Shared Function NewOfferPrice(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal cTolerance As Decimal) As Integer
        With clsEagle
            .新產品出價(CUSTOMER, 0, 0, 0, EMPLOYEE, ORG, "o0001", #3/1/2024#, 30, "", 0.05D, 0D, "", NONE)
            ' The price is added to .piOfferID, which the call above has just set, so the two
            ' calls must keep this order; 10D is the unit price, and cTolerance is the only
            ' argument the tests vary.
            .增產品價格(.piOfferID, PRODUCT, CUSTOMER, ORG, 0, 10D, 0D, 0D, 1D, cTolerance, 7, #3/1/2024#, #3/30/2024#, "", NONE)
            ' The PriceID is read back from row 0 of the offer's dtUnitPrice table, which on this
            ' new offer holds only the price just added.
            Return CInt(.選產品價格_非舊價格(.piOfferID, NONE).Tables("dtUnitPrice").Rows(0)("PriceID"))
        End With
    End Function

    ''' <summary>A customer order with one line of the price; returns the line's OrderID.</summary>
    Private Shared Function NewOrder(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal iPriceID As Integer, ByVal dQuantity As Decimal) As Integer
        With clsEagle
            ' The 0.1 here is the order discount that the totals below take off before tax.
            .新客戶訂單指示(CUSTOMER, 0, 0, 0, EMPLOYEE, ORG, "c0001", #3/2/2024#, 0D, 0.1D, "", CUSTOMER, 0, "", "", "", CUSTOMER, 0, "", "", "", "", False, NONE)
            ' The line goes onto .piOrderInstID from the call above, for dQuantity of the given
            ' price.
            .增客戶訂單(.piOrderInstID, iPriceID, dQuantity, 10D, 0D, 0D, #3/20/2024#, "", False, NONE)
            ' Row 0 of dtOrderID is this line, since the instruction is new, has no other line and
            ' has nothing delivered.
            Return CInt(.選客戶訂單_沒開始交貨(.piOrderInstID).Tables("dtOrderID").Rows(0)("OrderID"))
        End With
    End Function

    ''' <summary>A delivery order of the quantity for the order line; returns its DeliveryInstID.</summary>
    Private Shared Function NewDelivery(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal sDeliveryNo As String, ByVal iOrderID As Integer, _
                                        ByVal dQuantity As Decimal) As Integer
        With clsEagle
            .新產品交貨指示(CUSTOMER, 0, EMPLOYEE, ORG, sDeliveryNo, #3/10/2024#, 0, "", "", "", "", NONE)
            ' The delivered quantity is booked against the order line on .piDeliveryInstID, which
            ' the call above set; that same ID is what the helper returns.
            .增產品交貨(.piDeliveryInstID, iOrderID, PRODUCT, ORG, dQuantity, "", False, NONE)
            Return .piDeliveryInstID
        End With
    End Function

    ''' <summary>
    ''' An order of 10 at 10.00 gives 100.00; less the 10 % order discount that is 90.00, and 5 %
    ''' tax on that gives 94.50.
    ''' </summary>
    <Fact>
    Public Sub OfferPrice_IsUsedByAnOrder_AndTaxedInItsTotal()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iPriceID As Integer = NewOfferPrice(clsEagle, 0D)
        With clsEagle
            Dim iOfferID As Integer = .piOfferID
            ' Before any order refers to the price it counts as unused; one order line then marks
            ' both the price and its offer as used.
            Assert.False(.查產品價格已使用(iPriceID))
            NewOrder(clsEagle, iPriceID, 10D)
            Assert.True(.查產品價格已使用(iPriceID))
            Assert.True(.查產品出價已使用(iOfferID))
            ' 10 x 10.00 less the 10 % order discount, with the offer's 5 % tax.
            Assert.Equal(94.5D, .算客戶訂單指示稅後總額(.piOrderInstID))
            ' On a date inside the price's window, the lowest and highest unit prices of PRODUCT
            ' are formatted with "0.00"; with one price of 10, both ends are 10.00.
            Assert.Equal("10.00 - 10.00", .取價格範圍(PRODUCT, 0, ORG, "0.00", #3/15/2024#))
            ' A date after the price's window finds no price, so no range text comes back.
            Assert.Equal("", .取價格範圍(PRODUCT, 0, ORG, "0.00", #4/15/2024#))
        End With
    End Sub

    ''' <summary>
    ''' A 10-unit order line with 5 % tolerance, delivered as 6 and then 4.
    ''' </summary>
    <Fact>
    Public Sub Order_DeliveredInTwoDeliveries_IsClearedBySecond()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        ' The 0.05 tolerance goes onto the price here and is given again to the clearing check
        ' below.
        Dim iOrderID As Integer = NewOrder(clsEagle, NewOfferPrice(clsEagle, 0.05D), 10D)
        With clsEagle
            Dim iOrderInstID As Integer = .piOrderInstID
            Dim iFirstDeliveryInstID As Integer = NewDelivery(clsEagle, "d0001", iOrderID, 6D)
            ' The two checks update the order line and then its instruction, and only after them
            ' does 讀客戶訂單指示 fill pbOrderInstClear; 6 is below 10 less 5 %, which is 9.5, so the
            ' flag stays off.
            .驗客戶訂單已清完(iOrderID, 0.05D)
            .驗客戶訂單指示已清完(iOrderInstID)
            .讀客戶訂單指示(iOrderInstID)
            Assert.False(.pbOrderInstClear)
            ' A partial delivery already counts as a started delivery.
            Assert.True(.查客戶訂單指示已開始交貨(iOrderInstID))

            ' 6 + 4 = 10 reaches the ordered 10 (less 5 % tolerance), so the order is cleared.
            NewDelivery(clsEagle, "d0002", iOrderID, 4D)
            ' The same check, check, read order as after the first delivery; without the checks,
            ' the read would still show the earlier state.
            .驗客戶訂單已清完(iOrderID, 0.05D)
            .驗客戶訂單指示已清完(iOrderInstID)
            .讀客戶訂單指示(iOrderInstID)
            Assert.True(.pbOrderInstClear)

            ' The customer signs the first delivery off.
            Assert.False(.查產品交貨指示_已開始簽收(iFirstDeliveryInstID))
            ' The first delivery is marked signed, and the instruction-level check after it must
            ' run before the query can report the signing.
            .標產品交貨已簽收(0, iFirstDeliveryInstID, True)
            .驗產品交貨指示已簽收(iFirstDeliveryInstID)
            Assert.True(.查產品交貨指示_已開始簽收(iFirstDeliveryInstID))
        End With
    End Sub

    ''' <summary>
    ''' The order line wants 10; stock arrives as 6 and then 4.
    ''' </summary>
    <Fact>
    Public Sub OrderLines_ShippedFromStock_AreOfferedOnlyWhenTheStockCoversTheirBalance()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        NewOrder(clsEagle, NewOfferPrice(clsEagle, 0D), 10D)
        With clsEagle
            Dim iOrderInstID As Integer = .piOrderInstID
            .增產品貨倉(PRODUCT, EMPLOYEE, ORG, #3/1/2024#, 6D, 0D, "", "", False, NONE)
            ' 6 in stock is short of the balance of 10, so the instruction is not wholly in stock.
            Assert.False(.查客戶訂單指示全有存貨(iOrderInstID, ORG))
            ' With True, only lines that the stock covers are listed, and there are none yet; with
            ' False, the uncovered line is listed as well.
            Assert.Equal(0, .選客戶訂單全有存貨_沒清完(iOrderInstID, ORG, True).Tables("dtOrderProductIDBalance").Rows.Count)
            Assert.Equal(1, .選客戶訂單全有存貨_沒清完(iOrderInstID, ORG, False).Tables("dtOrderProductIDBalance").Rows.Count)

            ' 6 + 4 = 10 now equals the balance, so the line is covered.
            .增產品貨倉(PRODUCT, EMPLOYEE, ORG, #3/2/2024#, 4D, 0D, "", "", False, NONE)
            Assert.True(.查客戶訂單指示全有存貨(iOrderInstID, ORG))
            Dim dtLines As DataTable = .選客戶訂單全有存貨_沒清完(iOrderInstID, ORG, True).Tables("dtOrderProductIDBalance")
            Assert.Equal(1, dtLines.Rows.Count)
            ' The whole 10 is still the balance, as nothing has been delivered.
            Assert.Equal(10D, CDec(dtLines.Rows(0)("OrderBalance")))
        End With
    End Sub

    ''' <summary>
    ''' The whole 10 is delivered and then invoiced in one step by delivery instruction.
    ''' </summary>
    <Fact>
    Public Sub Invoice_FromAWholeDelivery_MarksItInvoiced_AndRemovingTheDeliveryUndoesIt()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iOrderID As Integer = NewOrder(clsEagle, NewOfferPrice(clsEagle, 0D), 10D)
        With clsEagle
            Dim iDeliveryInstID As Integer = NewDelivery(clsEagle, "d0001", iOrderID, 10D)
            ' The invoice instruction must exist first; its ID is taken from .piInvoiceInstID
            ' right after.
            .新客戶發票指示(CUSTOMER, 0, EMPLOYEE, ORG, "v0001", #3/11/2024#, #4/10/2024#, 0, "", "", "", "", NONE)
            Dim iInvoiceInstID As Integer = .piInvoiceInstID

            ' Adds invoice lines for the delivery and marks it invoiced; pbSuccess tells whether
            ' the call went through.
            .增加客戶發票_依產品交貨指示_標產品交貨_已發票及解決(iInvoiceInstID, iDeliveryInstID, "", NONE)
            Assert.True(.pbSuccess)
            ' Check and then read, as with the order flags, so that pbInstInvoiceDone reflects the
            ' marking.
            .驗產品交貨指示_已發票(iDeliveryInstID)
            .讀產品交貨指示(iDeliveryInstID)
            Assert.True(.pbInstInvoiceDone)
            Assert.True(.查產品交貨指示_已開發票(iDeliveryInstID))
            ' No line of the delivery is left uninvoiced.
            Assert.Equal(0, .選產品交貨_未發票(iDeliveryInstID).Tables("dtDeliveryOrder_Value").Rows.Count)
            ' 10 x 10.00 less the 10 % order discount, with the offer's 5 % tax.
            Assert.Equal(94.5D, .算客戶發票指示_稅後小總額(iInvoiceInstID))

            ' Removing the invoice lines by delivery clears the mark, and the check and read must
            ' run again before pbInstInvoiceDone shows it.
            .刪去客戶發票_依產品交貨指示_標產品交貨_已發票及解決(iInvoiceInstID, iDeliveryInstID, NONE)
            .驗產品交貨指示_已發票(iDeliveryInstID)
            .讀產品交貨指示(iDeliveryInstID)
            Assert.False(.pbInstInvoiceDone)
            ' With its lines gone, the invoice totals 0.00, and the one delivery line is
            ' uninvoiced again.
            Assert.Equal(0D, .算客戶發票指示_稅後小總額(iInvoiceInstID))
            Assert.Equal(1, .選產品交貨_未發票(iDeliveryInstID).Tables("dtDeliveryOrder_Value").Rows.Count)
        End With
    End Sub

    ''' <summary>
    ''' Stock of 10 goes out by 4 on a sale of 4 at 25.00, which is then paid in two steps.
    ''' </summary>
    <Fact>
    Public Sub ProductSale_PaidInFull_IsCollected_AndItsStockGoesOut()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增產品貨倉(PRODUCT, EMPLOYEE, ORG, #3/1/2024#, 10D, 0D, "", "", False, NONE)
            ' Among the arguments are the 5 % tax, the 2.00 surcharge and the 10 % discount that
            ' the totals below use.
            .新產品銷售指示(CUSTOMER, 0, 0, 0, EMPLOYEE, ORG, "s0001", #3/5/2024#, 0.05D, 0D, 2D, 0.1D, 0, "", "", "", 0, 0, "", "", "", "", "", True, NONE)
            Dim iSaleInstID As Integer = .piSaleInstID
            .增產品銷售(iSaleInstID, PRODUCT, 4D, 25D, 0D, 0D, "", True, NONE)
            ' The outgoing 4 is booked as its own stock row quoting the sale number, leaving 10 -
            ' 4 = 6.
            .增產品貨倉(PRODUCT, EMPLOYEE, ORG, #3/5/2024#, 0D, 4D, "s0001", "Ship From Stock", False, NONE)
            Assert.Equal(6D, .取產品存貨(PRODUCT, ORG))

            ' 4 x 25.00 less 10 % with 5 % tax is 94.50, and the 2.00 surcharge makes 96.50.
            Assert.Equal(94.5D, .算產品銷售指示稅後小計(iSaleInstID))
            Dim mAmount As Decimal = .算產品銷售指示稅後總額(iSaleInstID)
            Assert.Equal(96.5D, mAmount)
            ' The total is stored first, so the collection checks have an amount to compare the
            ' received money with.
            .更產品銷售指示總額_驗已收錢(iSaleInstID, mAmount, NONE)
            ' 50.00 of 96.50 leaves the sale not yet collected.
            .更產品銷售指示收錢_驗已收錢(iSaleInstID, "r0001", 50D, NONE)
            .讀產品銷售指示(iSaleInstID)
            Assert.False(.pbSaleCollectionDone)

            ' The same receipt number with the full amount sets the received sum to 96.50 rather
            ' than adding it to the 50.00, as pmSaleInstReceived shows.
            .更產品銷售指示收錢_驗已收錢(iSaleInstID, "r0001", mAmount, NONE)
            .讀產品銷售指示(iSaleInstID)
            Assert.True(.pbSaleCollectionDone)
            Assert.Equal(mAmount, .pmSaleInstReceived)
            Assert.Equal("r0001", .psCollectionNo)
        End With
    End Sub

    ''' <summary>
    ''' A grid of EagleControlLibrary loaded through its own Load member, late bound so that this folder also
    ''' builds without the EagleControls part; Nothing when that part is not built.
    ''' </summary>
    Private Shared Function LoadGrid(ByVal sGrid As String, ByVal sLoad As String, ByVal sDatabase As String) As Object
        Dim asmControls As Reflection.Assembly
        Try
            ' The control library is loaded by its assembly name; only a missing file is caught.
            asmControls = Reflection.Assembly.Load("EagleControlLibrary")
        Catch ex As IO.FileNotFoundException
            Return Nothing
        End Try
        ' The type name is EagleControlLibrary plus sGrid, and the grid is made with its
        ' parameterless constructor.
        Dim grdGrid As Object = Activator.CreateInstance(asmControls.GetType("EagleControlLibrary." & sGrid))
        ' These property sets are late bound on Object, so they resolve by name at run time and
        ' give the grid the same server, database and sa sign-in as NewEagle.
        grdGrid.ServerName = StandIn.ServerName
        grdGrid.Database = sDatabase
        grdGrid.UserID = "sa"
        grdGrid.Password = StandIn.SaPassword
        ' ShowColumn is set before the load method runs.
        grdGrid.ShowColumn = 0
        ' CallByName calls the method named sLoad with no arguments.
        CallByName(grdGrid, sLoad, CallType.Method)
        Return grdGrid
    End Function

    ''' <summary>
    ''' The grids show names from company, customer, unit, item and product rows, so the test
    ''' inserts those by SQL and then checks that each shown column exists in the loaded data.
    ''' </summary>
    <Fact>
    Public Sub OrderAndDeliveryGrids_ReadEveryColumnTheyShow()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Using cnConnection As New SqlClient.SqlConnection(StandIn.SaConnectionString(sDatabase))
            cnConnection.Open()
            ' The company name and branch come back joined as "name branch" and the item as "name
            ' (number)", as the assertions below expect.
            For Each sSQL As String In New String() {"INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Acme', 'Kowloon')", _
                    "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (1, 1)", "INSERT INTO Unit (UnitSign) VALUES ('pcs')", _
                    "INSERT INTO Item (UnitID, ItemName, ItemNo) VALUES (1, 'Widget', 'W-1')", "INSERT INTO Product (ItemID, OrganizationID) VALUES (1, 1)"}
                ' Each INSERT runs on the open connection in array order, so the customer and
                ' product rows can refer to the company, unit and item rows made before them.
                Call New SqlClient.SqlCommand(sSQL, cnConnection).ExecuteNonQuery()
            Next
        End Using
        Dim iOrderID As Integer = NewOrder(clsEagle, NewOfferPrice(clsEagle, 0D), 10D)
        NewDelivery(clsEagle, "d0001", iOrderID, 4D)
        ' With zero tolerance, 4 of 10 does not clear the order, so the line stays in the order
        ' grid.
        clsEagle.驗客戶訂單已清完(iOrderID, 0D)

        Dim grdOrder As Object = LoadGrid("CustomerOrderGrid", "LoadCustomerOrder", sDatabase)
        ' Without the control library the test ends here; the delivery grid below comes from the
        ' same assembly, so once this load has worked, that one is expected to load too.
        If grdOrder Is Nothing Then Exit Sub
        Dim dtOrder As DataTable = CType(grdOrder.DataSet, DataSet).Tables("dtCustomerOrder_Price")
        Assert.Equal(1, dtOrder.Rows.Count)
        Assert.Equal("Acme Kowloon", dtOrder.Rows(0)("CompanyNameBranch"))
        Assert.Equal("Widget (W-1)", dtOrder.Rows(0)("ProductNameNo"))
        ' 10 ordered less 4 delivered leaves 6.
        Assert.Equal(6D, CDec(dtOrder.Rows(0)("OrderBalance")))
        ' Each column style of the first table style must map to a column of the loaded table, and
        ' a missing one is reported by its mapping name.
        For Each csColumn As DataGridColumnStyle In CType(grdOrder.TableStyles(0), DataGridTableStyle).GridColumnStyles
            Assert.True(dtOrder.Columns.Contains(csColumn.MappingName), csColumn.MappingName)
        Next

        Dim grdDelivery As Object = LoadGrid("DeliveryOrderGrid", "LoadDeliveryOrder", sDatabase)
        Dim dtDelivery As DataTable = CType(grdDelivery.DataSet, DataSet).Tables("dtDeliveryOrder_CustomerOrder")
        ' One delivery row: 40.00 before the discount, 36.00 after it.
        Assert.Equal(1, dtDelivery.Rows.Count)
        ' 4 of 10 at 10.00 less the 10 % order discount.
        Assert.Equal(36D, CDec(dtDelivery.Rows(0)("DeliveryDiscountSum")))
        For Each csColumn As DataGridColumnStyle In CType(grdDelivery.TableStyles(0), DataGridTableStyle).GridColumnStyles
            Assert.True(dtDelivery.Columns.Contains(csColumn.MappingName), csColumn.MappingName)
        Next
    End Sub

    ''' <summary>
    ''' A second offer under the number that the first offer already uses.
    ''' </summary>
    <Fact>
    Public Sub NewOffer_WithATakenNumber_IsRefused()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        NewOfferPrice(clsEagle, 0D)
        With clsEagle
            Dim iOfferID As Integer = .piOfferID
            .新產品出價(CUSTOMER, 0, 0, 0, EMPLOYEE, ORG, "o0001", #3/1/2024#, 30, "", 0D, 0D, "", NONE)
            ' pbExist marks the taken number, pbSuccess stays False, and the last offer ID is
            ' still the first offer's.
            Assert.True(.pbExist)
            Assert.False(.pbSuccess)
            Assert.Equal(iOfferID, .取最後產品出價證(ORG))
        End With
    End Sub

End Class
