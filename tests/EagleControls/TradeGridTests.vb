' Tests of the purchasing, sales and finance grids of EagleControlLibrary (ProductPriceGrid,
' SupplierBillGrid, CustomerInvoiceGrid, ...) on the SQL Server stand-in, each on a fresh Eagle1
' database with its rows inserted here.

Imports System.Data.SqlClient
Imports EagleControlLibrary

''' <summary>
''' Checks the purchasing, sales and finance grids, each set up as the named form sets it, against
''' rows in a new database, and checks the values TransferToVariable copies from the current row.
''' NewDatabase stores the database name in sDatabase, which Connect and NewEagle read, so it runs
''' first in every test. Rows puts the shared ITEMS rows ahead of a test's own rows, so the unit,
''' products, companies, customers and currency exist, and their IDs follow insertion order. Money
''' movements are written through EagleClass calls, where each link call takes the piTransactID the
''' call before it left. Most tests then reload with a changed filter to show the filter alone
''' decides the rows.
''' </summary>
Public Class TradeGridTests

    ''' <summary>
    ''' Set by NewDatabase and read by Connect and NewEagle. xUnit gives each test its own instance,
    ''' so the value never carries over between tests.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>A fresh database with the rows of the given INSERTs.</summary>
    Private Sub NewDatabase(ByVal ParamArray sInserts() As String)
        ' Connect and NewEagle use the returned name, so calling this twice in one test moves them
        ' to the second database.
        sDatabase = StandIn.NewDatabase("trade")
        Using scn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            scn.Open()
            ' The INSERTs run in order on one connection. Later rows name earlier ones by the
            ' order-based IDs in the fixture comments, and any failing INSERT throws before the
            ' grid is tried.
            For Each sSQL As String In sInserts
                Using cmd As New SqlCommand(sSQL, scn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>A grid with the connection settings the forms give it and a BindingContext as a form gives.</summary>
    Private Function Connect(Of T As DataGrid)(ByVal grd As T) As T
        ' A grid that is not on a form has no parent BindingContext, so it gets its own before it
        ' binds its loaded table.
        grd.BindingContext = New BindingContext
        ' T is bound only to DataGrid, which declares none of these properties, so CallByName sets
        ' them at run time. A grid without one of them fails here, not at compile time.
        CallByName(grd, "ServerName", CallType.Let, StandIn.ServerName)
        CallByName(grd, "Database", CallType.Let, sDatabase)
        CallByName(grd, "UserID", CallType.Let, "sa")
        CallByName(grd, "Password", CallType.Let, StandIn.SaPassword)
        Return grd
    End Function

    ''' <summary>The values of one column of the rows the grid shows, in order.</summary>
    Private Shared Function Column(ByVal grd As DataGrid, ByVal sColumn As String) As String()
        Dim l As New List(Of String)
        ' The cast expects a DataView source; before any load, DataSource is Nothing and the loop
        ' throws. The view's order and filter decide what is read, which the ViewBy checks rely
        ' on.
        For Each rv As DataRowView In CType(grd.DataSource, DataView)
            ' CStr throws on DBNull, so Column can only read columns that every shown row fills.
            ' The empty VoucherNo checked later therefore has to arrive as a string.
            l.Add(CStr(rv(sColumn)))
        Next
        Return l.ToArray
    End Function

    ' Unit 1 pcs; items/products 1 Bolt (B-1), 2 Nut, 3 Washer (discontinued product); companies 1 Acme,
    ' 2 Beta (branch KL); customers 1 Acme, 2 Beta; currency 1 HKD.
    Private Shared ReadOnly ITEMS() As String = { _
        "INSERT INTO Unit (UnitSign, UnitName) VALUES ('pcs', 'pieces')", _
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, 'Bolt', 'B-1')", _
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 2, 'Nut', '')", _
        "INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, 'Washer', '')", _
        "INSERT INTO Product (ItemID, OrganizationID) VALUES (1, 1)", _
        "INSERT INTO Product (ItemID, OrganizationID) VALUES (2, 1)", _
        "INSERT INTO Product (ItemID, OrganizationID, DisconProduct) VALUES (3, 1, 1)", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (1, 'Acme', '')", _
        "INSERT INTO Company (FieldID, CompanyName, CompanyBranch) VALUES (2, 'Beta', 'KL')", _
        "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (1, 1)", _
        "INSERT INTO Customer (CompanyID, OrganizationID) VALUES (2, 1)", _
        "INSERT INTO Currency (CurrencyID, Symbol, CurrencyName) VALUES (1, 'HK$', 'HKD')"}

    ''' <summary>
    ''' ITEMS always comes first, so its rows keep IDs 1 upward whatever the test adds. Passing a
    ''' String() such as INVOICES fills the ParamArray directly.
    ''' </summary>
    Private Shared Function Rows(ByVal ParamArray sMore() As String) As String()
        Dim l As New List(Of String)(ITEMS)
        l.AddRange(sMore)
        Return l.ToArray
    End Function

    <Fact>
    Public Sub ProductPriceGrid_StandardPricesAsAtADay_ListsThePricesInForceAndFillsTheFields()
        ' Standard prices (offer 0, customer 0): Bolt 5.00 till 1/31/2024 then 6.00; Nut 2.00 from
        ' 3/1/2024 (not yet in force on 2/15); Washer 1.00 (discontinued). Offer 1 to Acme: Bolt 4.50.
        NewDatabase(Rows( _
            "INSERT INTO Offer (CustomerID, PaymentID, ShipID, OrganizationID, OfferNo, OfferDate, OfferTax) VALUES (1, 2, 3, 1, 'OF-1', '1/5/2024', 0.1)", _
            "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, PriceWEFrom, PriceWETill, OldPrice) VALUES (0, 1, 0, 1, 1, 5, '1/1/2024', '1/31/2024', 1)", _
            "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, ProductMOQ, DeliveryIn, PriceWEFrom, PriceNote) VALUES (0, 1, 0, 1, 1, 6, 100, 7, '2/1/2024', 'new')", _
            "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, PriceWEFrom) VALUES (0, 2, 0, 1, 1, 2, '3/1/2024')", _
            "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, PriceWEFrom) VALUES (0, 3, 0, 1, 1, 1, '1/1/2024')", _
            "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, PriceWEFrom) VALUES (1, 1, 1, 1, 1, 4.5, '1/5/2024')"))
        ' On 2/15/2024 the 5.00 Bolt price has ended and the 6.00 price is in force. Nut's price
        ' only starts on 3/1, Washer is a discontinued product, and the 4.50 price belongs to
        ' offer 1 for customer 1, so the settings below leave one row.
        Dim grd As ProductPriceGrid = Connect(New ProductPriceGrid)
        With grd
            ' As frmProductSale sets it for a sale without a customer offer.
            .ShowColumn = ProductPriceGrid.eGridStyle.ProductPriceItem
            .SortBy = ProductPriceGrid.eSortOrder.PriceDateDescending
            .FindByORGANIZATION_ID = 1
            .FindByDisconProduct = ProductPriceGrid.eBoolean.F
            .FindByOfferID = -2
            .FindByCustomerID = 0
            .FindByPriceAsAt = #2/15/2024#
            .LoadProductPrice()
            Assert.True(.NotLoadDataSet)
            Assert.Equal(1, .RowCount)
            Assert.Equal(New String() {"Bolt (B-1)"}, Column(grd, "ProductNameNo"))
            .TransferToVariable()
            ' These values come from the 6.00 UnitPrice row (MOQ 100, delivery 7, note "new"). The
            ' unit sign comes from unit 1, which all items share.
            Assert.Equal(6D, .pmPrice)
            Assert.Equal(100D, .pdProductMOQ)
            Assert.Equal(CShort(7), .piDeliveryIn)
            Assert.Equal("pcs", .psUnitSign)
            Assert.Equal("new", .ptPriceNote)
            Assert.Equal(#2/1/2024#, .pyPriceWEFrom)

            ' The offer of one customer: -1 (no customer chosen) finds nothing.
            .FindByOfferID = 0
            .FindByDisconProduct = ProductPriceGrid.eBoolean.None
            ' FindByDisconProduct None and offer 0 stay in force across both reloads, so only the
            ' customer setting changes the count from 0 to 1.
            .FindByCustomerID = -1
            .LoadProductPrice()
            Assert.Equal(0, .RowCount)
            .FindByCustomerID = 1
            .LoadProductPrice()
            Assert.Equal(1, .RowCount)
            .TransferToVariable()
            ' Offer 1's row gives OF-1, payment 2 and tax 0.1. Customer 1 is company 1, which has
            ' an empty branch, so psCompanyNameBranch is the name alone.
            Assert.Equal(4.5D, .pmPrice)
            Assert.Equal("OF-1", .psOfferNo)
            Assert.Equal("Acme", .psCompanyNameBranch)
            Assert.Equal(CShort(2), .piPaymentID)
            Assert.Equal(0.1D, .pcOfferTax)
        End With
    End Sub

    ''' <summary>An EagleClass on the test database, as the forms set it.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        ' Each call gives a new instance. piTransactID is read from the same instance right after
        ' 增交易, so a test keeps one instance for a whole chain of calls.
        Dim clsEagle As New EagleClassLibrary.EagleClass
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ' Customer order 1 (CO-1, customer 1) of Bolt 10 at 2.00 and Nut 4 at 1.00, delivered on DO-1 and DO-2, invoiced on
    ' INV-1 (customer 1, open, 2/10/2024: the Bolt delivery) and INV-2 (customer 1, collected: the Nut delivery); INV-3 to
    ' customer 2.
    Private Shared ReadOnly INVOICES() As String = { _
        "INSERT INTO CustomerOrderInstruction (CustomerID, OrganizationID, OrderNo, OrderDate) VALUES (1, 1, 'CO-1', '2/1/2024')", _
        "INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, PriceWEFrom) VALUES (0, 1, 0, 1, 1, 2, '1/1/2024')", _
        "INSERT INTO CustomerOrder (OrderInstID, PriceID, ProductID, OrderQuantity, OrderPrice) VALUES (1, 1, 1, 10, 2)", _
        "INSERT INTO CustomerOrder (OrderInstID, PriceID, ProductID, OrderQuantity, OrderPrice) VALUES (1, 1, 2, 4, 1)", _
        "INSERT INTO DeliveryOrderInstruction (CustomerID, OrganizationID, DeliveryNo, DeliveryDate) VALUES (1, 1, 'DO-1', '2/5/2024')", _
        "INSERT INTO DeliveryOrderInstruction (CustomerID, OrganizationID, DeliveryNo, DeliveryDate) VALUES (1, 1, 'DO-2', '2/6/2024')", _
        "INSERT INTO DeliveryOrder (DeliveryInstID, OrderID, ProductID, OrganizationID, DeliveryQuantity, InvoiceDone) VALUES (1, 1, 1, 1, 10, 1)", _
        "INSERT INTO DeliveryOrder (DeliveryInstID, OrderID, ProductID, OrganizationID, DeliveryQuantity, InvoiceDone) VALUES (2, 2, 2, 1, 4, 1)", _
        "INSERT INTO CustomerInvoiceInstruction (CustomerID, OrganizationID, InvoiceNo, InvoiceDate, CollectionDate, InvoiceInstAmount) VALUES (1, 1, 'INV-1', '2/10/2024', '3/10/2024', 20)", _
        "INSERT INTO CustomerInvoiceInstruction (CustomerID, OrganizationID, InvoiceNo, InvoiceDate, CollectionDate, CollectionDone) VALUES (1, 1, 'INV-2', '2/11/2024', '3/11/2024', 1)", _
        "INSERT INTO CustomerInvoiceInstruction (CustomerID, OrganizationID, InvoiceNo, InvoiceDate, CollectionDate) VALUES (2, 1, 'INV-3', '2/12/2024', '3/12/2024')", _
        "INSERT INTO CustomerInvoice (InvoiceInstID, DeliveryID, InvoiceDiscountSum, InvoiceNote) VALUES (1, 1, 20, 'first')", _
        "INSERT INTO CustomerInvoice (InvoiceInstID, DeliveryID, InvoiceDiscountSum) VALUES (2, 2, 4)"}

    <Fact>
    Public Sub CustomerInvoiceGrid_QueryOfOpenInvoicesOfACustomer_ListsTheirLinesWithTheDelivery()
        ' Rows is given the INVOICES array, so ITEMS, which supplies products, customers and
        ' currency 1, is inserted first.
        NewDatabase(Rows(INVOICES))
        Dim grd As CustomerInvoiceGrid = Connect(New CustomerInvoiceGrid)
        With grd
            ' As frmCustomerInvoiceQuery sets and reloads it.
            .ShowColumn = CustomerInvoiceGrid.eGridStyle.Numeric
            .SortBy = CustomerInvoiceGrid.eSortOrder.InvoiceDate
            .FindByORGANIZATION_ID = 1
            .FindByPaymentID = -2
            .FindFromInvoiceDate = #2/1/2024#
            .FindTillInvoiceDate = #2/29/2024#
            .FindFromCollectionDate = #3/1/2024#
            .FindTillCollectionDate = #3/31/2024#
            .FindByFieldID = 0
            ' Of the three invoices, INV-2 is already collected and INV-3 belongs to customer 2.
            ' That leaves INV-1, dated 2/10 and due 3/10, inside both ranges.
            .FindByCustomerID = 1
            .FindByCollectionDone = CustomerInvoiceGrid.eBoolean.UnDone
            .LoadCustomerInvoice()
            Assert.Equal(1, .RowCount)
            Assert.Equal(New String() {"INV-1"}, Column(grd, "InvoiceNo"))
            .TransferToVariable()
            Assert.Equal("Bolt (B-1)", .psProductNameNo())
            Assert.Equal("CO-1", .psOrderNo)
            Assert.Equal(1, .piDeliveryInstID)
            ' 20 equals Bolt's delivery quantity 10 times its order price of 2.00, the line INV-1
            ' covers through delivery DO-1.
            Assert.Equal(20D, .pmInvoiceExtended)
            Assert.Equal("first", .ptInvoiceNote)
            ' The editor reads the lines of the data set by name.
            Assert.Equal(1, CInt(.DataSet.Tables("dtCustomerInvoice_Delivery").Rows(0)("OrderInstID")))

            ' Done picks the collected INV-2. None then drops the collection filter and lists both
            ' invoices of customer 1, but not INV-3.
            .FindByCollectionDone = CustomerInvoiceGrid.eBoolean.Done
            .LoadCustomerInvoice()
            Assert.Equal(New String() {"INV-2"}, Column(grd, "InvoiceNo"))
            .FindByCollectionDone = CustomerInvoiceGrid.eBoolean.None
            .LoadCustomerInvoice()
            Assert.Equal(2, .RowCount)
            ' The delivery view narrows the rows loaded.
            .ViewByDeliveryInstID = 2
            Assert.Equal(New String() {"INV-2"}, Column(grd, "InvoiceNo"))
        End With
    End Sub

    <Fact>
    Public Sub OrderAndDeliveryGrids_SortedByItemDescending_ListTheItemsFromZToA()
        NewDatabase(Rows(INVOICES))
        Dim grdOrder As CustomerOrderGrid = Connect(New CustomerOrderGrid)
        grdOrder.ShowColumn = CustomerOrderGrid.eGridStyle.CustomerOrder_Auto
        ' No Find settings are made, so both order lines of CO-1 load. "Nut" sorts after "Bolt
        ' (B-1)", which puts it first in descending order.
        grdOrder.SortBy = CustomerOrderGrid.eSortOrder.ItemNameNo_Desc
        grdOrder.LoadCustomerOrder()
        Assert.Equal(New String() {"Nut", "Bolt (B-1)"}, Column(grdOrder, "ProductNameNo"))
        Dim grdDelivery As DeliveryOrderGrid = Connect(New DeliveryOrderGrid)
        grdDelivery.ShowColumn = DeliveryOrderGrid.eGridStyle.DeliveryOrder_Auto
        grdDelivery.SortBy = DeliveryOrderGrid.eSortOrder.ItemNameNo_Desc
        grdDelivery.LoadDeliveryOrder()
        Assert.Equal(New String() {"Nut", "Bolt (B-1)"}, Column(grdDelivery, "ProductNameNo"))
    End Sub

    <Fact>
    Public Sub InvoiceCollectionGrid_OpenInvoicesDueBy_ListsTheBalanceToCollect()
        NewDatabase(Rows(INVOICES))
        Dim grd As InvoiceCollectionGrid = Connect(New InvoiceCollectionGrid)
        With grd
            ' As frmInvoiceCollection sets and reloads it for customer 1 and due by 3/31/2024.
            .ShowColumn = InvoiceCollectionGrid.eGridStyle.LastReceived
            ' Hide keeps the collected INV-2 out, and customer 1 keeps INV-3 out, so only INV-1 is
            ' listed.
            .SortBy = InvoiceCollectionGrid.eSortOrder.InvoiceNo
            .FindByORGANIZATION_ID = 1
            .FindFromInvoiceDate = #1/1/2024#
            .FindTillInvoiceDate = #12/31/2024#
            .FindByCollectionDone = InvoiceCollectionGrid.eBoolean.Hide
            .FindByCustomerID = 1
            .FindFromCollectionDate = #1/1/2000#
            .FindTillCollectionDate = #3/31/2024#
            .LoadInvoiceCollection()
            Assert.Equal(New String() {"INV-1"}, Column(grd, "InvoiceNo"))
            .TransferToVariable()
            ' The balance equals INV-1's InvoiceInstAmount of 20, because no collection is
            ' recorded against it.
            Assert.Equal(20D, .pmInvoiceInstBalance)
            Assert.Equal(#3/10/2024#, .pyCollectionDate)
            ' No customer chosen (-1): nothing.
            .FindByCustomerID = -1
            .LoadInvoiceCollection()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

    ' Material 1 (Bolt) of supplier 1 (Acme); purchase orders PO-1 and PO-2; receipt DO-9 of PO-1, billed on bill B-1
    ' and on debit note B-2 (DN-1); account 1 "Bank" in HK$.
    Private Shared ReadOnly PURCHASES() As String = { _
        "INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)", _
        "INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (1, 1)", _
        "INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (1, 1, 'PO-1', '1/10/2024')", _
        "INSERT INTO PurchaseOrderInstruction (SupplierID, OrganizationID, PurchaseNo, PurchaseDate) VALUES (1, 1, 'PO-2', '1/11/2024')", _
        "INSERT INTO PurchaseOrder (PurchaseInstID, MaterialID, PurchaseQuantity, PurchaseCost) VALUES (1, 1, 10, 3)", _
        "INSERT INTO PurchaseOrder (PurchaseInstID, MaterialID, PurchaseQuantity, PurchaseCost) VALUES (2, 1, 5, 3)", _
        "INSERT INTO MaterialReceiveInstruction (SupplierID, OrganizationID, ReceiveNo, ReceiveDate) VALUES (1, 1, 'DO-9', '1/20/2024')", _
        "INSERT INTO MaterialReceive (ReceiveInstID, PurchaseID, ReceiveQuantity) VALUES (1, 1, 10)", _
        "INSERT INTO SupplierBillInstruction (SupplierID, OrganizationID, BillNo, BillDate, PaymentDate) VALUES (1, 1, 'B-1', '1/25/2024', '2/25/2024')", _
        "INSERT INTO SupplierBillInstruction (SupplierID, OrganizationID, BillNo, DebitNo, BillDate, PaymentDate) VALUES (1, 1, 'B-2', 'DN-1', '1/26/2024', '2/26/2024')", _
        "INSERT INTO SupplierBill (BillInstID, ReceiveID, BillDiscountSum, BillNote) VALUES (1, 1, 30, 'billed')", _
        "INSERT INTO SupplierBill (BillInstID, ReceiveID, BillDiscountSum) VALUES (2, 1, 3)", _
        "INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (1, 1, 'Bank')"}

    <Fact>
    Public Sub SupplierBillDeposit_BillLinesAndTheDepositsOfItsPurchaseOrders_AreListed()
        ' PURCHASES relies on item 1 (Bolt) and company 1 from ITEMS, which Rows inserts first.
        NewDatabase(Rows(PURCHASES))
        ' Deposits paid on PO-1 (5.00) and PO-2 (7.00), and 2.00 of the PO-1 deposit used on bill B-1, written as the
        ' instalment forms write them.
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Each 增攤付 takes the piTransactID left by the 增交易 just before it, so the pairs can't
            ' be reordered or split.
            .增交易(1, 1, 0, 0, #1/12/2024#, "T-1", "Deposit PO-1", 5, 0, 5, 0, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增攤付(1, 0, 0, 0, 0, 0, .piTransactID, 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 1, 0, 0, #1/13/2024#, "T-2", "Deposit PO-2", 7, 0, 7, 0, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增攤付(2, 0, 0, 0, 0, 0, .piTransactID, 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 1, 0, 0, #1/27/2024#, "T-3", "Use deposit", 2, 0, 2, 0, "on B-1", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增攤付(1, 1, 0, 0, 0, 0, .piTransactID, 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        End With

        ' frmSupplierBill: the lines of bill B-1.
        Dim grdBill As SupplierBillGrid = Connect(New SupplierBillGrid)
        With grdBill
            .ShowColumn = SupplierBillGrid.eGridStyle.NORMAL
            .FindByORGANIZATION_ID = 1
            .FindFromBillDate = #1/1/2024#
            .FindTillBillDate = #12/31/2024#
            ' Bill instruction 1 is B-1, and its one line is the receipt of PO-1's 10 units.
            .FindByBillInstID = 1
            .LoadSupplierBill()
            Assert.Equal(1, .RowCount)
            .TransferToVariable()
            Assert.Equal("B-1", .psBillNo)
            Assert.Equal("PO-1", .psPurchaseNo)
            Assert.Equal(1, .piReceiveInstID)
            ' 30 equals the received quantity 10 times PO-1's cost of 3.00.
            Assert.Equal(30D, .pmBillExtended)
            Assert.Equal("billed", .ptBillNote)
            Assert.Equal(1, CInt(.DataSet.Tables("dtSupplierBill_MaterialReceive").Rows(0)("PurchaseInstID")))
            ' frmSupplierBillQuery: the bills (not debit notes) of supplier 1.
            .FindByBillInstID = 0
            .FindBySupplierID = 1
            .FindByBill = SupplierBillGrid.eBoolean.Yes
            .LoadSupplierBill()
            Assert.Equal(New String() {"B-1"}, Column(grdBill, "BillNo"))
        End With

        ' frmSupplierBillInstalment: the deposits of the bill's purchase orders, and the use made of them on the bill.
        Dim grdDeposit As PurchaseInstalmentGrid = Connect(New PurchaseInstalmentGrid)
        With grdDeposit
            .ShowColumn = PurchaseInstalmentGrid.eGridStyle.SMALL
            .FindByORGANIZATION_ID = 1
            .FindByBillInstID = 1
            ' B-1 reaches purchase orders only through receipt DO-9 of PO-1, so PO-1's deposit T-1
            ' is listed and PO-2's T-2 is not.
            .LoadPurchaseInstalment()
            Assert.Equal(New String() {"PO-1"}, Column(grdDeposit, "PurchaseNo"))
            .TransferToVariable()
            Assert.Equal(CShort(1), .piAccountID)
            ' T-1 was written on account 1, Bank, whose currency 1 has the symbol HK$.
            Assert.Equal("HK$", .psSymbol)
            Assert.Equal(#1/12/2024#, .pyTransactDate)
        End With
        Dim grdUsed As InstalmentGrid = Connect(New InstalmentGrid)
        With grdUsed
            .ShowColumn = InstalmentGrid.eGridStyle.FULL
            .FindByPurchaseInstID = -3
            ' The only instalment tied to bill 1 is the 2.00 use T-3, so exactly one row comes
            ' back, carrying that transaction's number and note.
            .FindByBillInstID = 1
            .LoadInstalment()
            Assert.Equal(1, .RowCount)
            .TransferToVariable()
            Assert.Equal(2D, .pmTransactDebit)
            Assert.Equal("T-3", .psFromTransactNo)
            Assert.Equal("B-1", .psBillNo)
            Assert.Equal("on B-1", .ptFromTransactNote)
        End With
    End Sub

    <Fact>
    Public Sub VoucherGrid_CollectionsAndReceipts_ListTheTransactionsWithAndWithoutVoucher()
        NewDatabase(Rows("INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (1, 1, 'Bank')"))
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iReceived As Integer
        With clsEagle
            ' 50.00 received from Acme with receipt R-1, 20.00 received from Beta without voucher, 30.00 paid to Acme.
            .增交易(1, 1, 0, 0, #2/1/2024#, "T-1", "Sale", 0, 50, 0, 50, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            iReceived = .piTransactID
            .增憑單(iReceived, 0, 1, #2/2/2024#, "R-1", 0, "Mr A", "Acme", "1 Road", "thanks", True, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 2, 0, 0, #2/3/2024#, "T-2", "Sale", 0, 20, 0, 20, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 1, 0, 0, #2/4/2024#, "T-3", "Purchase", 30, 0, 30, 0, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        End With
        Dim grd As VoucherGrid = Connect(New VoucherGrid)
        With grd
            ' frmVoucher for a user of invoicing only: the collections of the period.
            .ShowColumn = VoucherGrid.eGridStyle.All
            .SortBy = VoucherGrid.eSortOrder.TransactAt
            .FindByAccountOrgID = 1
            ' The rows are R-1 and then an empty voucher number for T-2, in date order. T-3, the
            ' 30.00 debit, is not among them.
            .FindByTransactType = VoucherGrid.eTransactType.Invoice_Vessel
            .FindFromTransactDate = #2/1/2024#
            .FindTillTransactDate = #2/29/2024#
            .FindByContra = VoucherGrid.eBoolean.No
            .LoadVoucher()
            Assert.Equal(New String() {"R-1", ""}, Column(grd, "VoucherNo"))
            .TransferToVariable()
            Assert.Equal(iReceived, .piTransactID)
            ' The voucher ID is assigned when 增憑單 writes the row, so the test checks only that one
            ' is set.
            Assert.True(.piVoucherID > 0)
            Assert.True(.pbIsReceipt)
            Assert.Equal("Acme", .psVoucherTo)
            Assert.Equal("thanks", .ptTransactVoucherNote)
            Assert.Equal(50D, .pmTransactCredit)

            ' frmVoucherQuery: the receipts only.
            .FindByTransactType = VoucherGrid.eTransactType.Both
            .FindByVoucherID = -3
            ' R-1 was written as a receipt, so Receipt finds one row and PaymentVoucher finds
            ' none.
            .FindByVoucherType = VoucherGrid.eVoucherType.Receipt
            .LoadVoucher()
            Assert.Equal(1, .RowCount)
            .FindByVoucherType = VoucherGrid.eVoucherType.PaymentVoucher
            .LoadVoucher()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

    <Fact>
    Public Sub RemittanceGrid_TransactionsOfAnAccount_ShowTheRemittanceTheyPay()
        NewDatabase(Rows( _
            "INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (1, 1, 'Bank')", _
            "INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (1, 2, 'Branch')"))
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iFrom, iTo As Integer
        With clsEagle
            ' 100.00 remitted from Bank to Branch, and a 40.00 deposit into Bank alone.
            .增交易(1, 0, 0, 0, #3/1/2024#, "R-1", "To branch", 100, 0, 100, 0, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            iFrom = .piTransactID
            .增交易(2, 0, 0, 0, #3/2/2024#, "R-1B", "From head office", 0, 100, 0, 100, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            iTo = .piTransactID
            ' 增匯款 links the outgoing and incoming transactions by the two IDs kept above. D-1 is
            ' written after it and is linked to nothing.
            .增匯款(iFrom, iTo, "monthly", EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 1, 0, 0, #3/3/2024#, "D-1", "Deposit", 0, 40, 0, 40, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        End With
        Dim grd As RemittanceGrid = Connect(New RemittanceGrid)
        With grd
            ' frmRemittanceQuery for account Bank.
            .ShowColumn = RemittanceGrid.eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
            .FindByFromORGANIZATION_ID = 1
            .SortBy = RemittanceGrid.eSortOrder.TransactDate_TransactID
            .FindFromTransactDate = #3/1/2024#
            .FindTillTransactDate = #3/31/2024#
            .FindByContra = RemittanceGrid.eBoolean.No
            ' Both transactions of account 1, R-1 and D-1, are listed by date. R-1B is on account
            ' 2, so it shows only as the far side of R-1.
            .FindByFromAccID = 1
            .LoadRemittance()
            Assert.Equal(New String() {"R-1", "D-1"}, Column(grd, "FromTransactNo"))
            .TransferToVariable()
            ' The first row is R-1, and its far-side values come from R-1B: account 2 of
            ' organization 2, dated 3/2.
            Assert.Equal(iTo, .piToTransactID)
            Assert.Equal(CShort(2), .piToAccountID)
            Assert.Equal(CShort(2), .piToOrgID)
            Assert.Equal("R-1B", .psToTransactNo)
            Assert.Equal(#3/2/2024#, .pyToTransactDate)
            Assert.Equal(100D, .pdFromTransactDebit)
            Assert.Equal(100D, .pdTransactCredit)
            Assert.Equal("monthly", .ptTransactRemitNote)
            ' The deposit is no remittance.
            Dim rw As DataRow = .DataSet.Tables("dtRemittance_Transact").Rows(1)
            Assert.Equal(0, CInt(rw("RemitID")))
            Assert.Equal(-1, CInt(rw("ToOrgID")))
            ' No account chosen (-1): nothing.
            .FindByFromAccID = -1
            .LoadRemittance()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

    <Fact>
    Public Sub ReportSettingGrid_ChequeLayout_ShowsTheObjectsInMillimetresAndInches()
        ' Cheque (report 1) of document 3 in organization 1: the payee at 1 inch by 0.5 inch, a hidden object, and an
        ' object of the back page.
        NewDatabase( _
            "INSERT INTO PrintSetting (OrganizationID, ReportID, DocumentID, ReportObject, ReportObjectName, ObjectLeft, ObjectTop, ObjectWidth, ObjectHeight, FontName, FontSize) VALUES (1, 1, 3, 'infPay', 'Pay', 1440, 720, 2880, 360, 'Arial', 10)", _
            "INSERT INTO PrintSetting (OrganizationID, ReportID, DocumentID, ReportObject, ReportObjectName, ShowObject) VALUES (1, 1, 3, 'infCross', 'Cross', 0)", _
            "INSERT INTO PrintSetting (OrganizationID, ReportID, DocumentID, ReportObject, ReportObjectName, BackPage) VALUES (1, 1, 3, 'infBack', 'Back', 1)")
        Dim grd As ReportSettingGrid = Connect(New ReportSettingGrid)
        With grd
            ' As frmChequePrinter sets and reloads it for the front page.
            .ShowColumn = ReportSettingGrid.eGridStyle.printmm
            .FindByORGANIZATION_ID = 1
            .FindByReportID = 1
            .FindByDocumentID = 3
            .FindByShowReport = ReportSettingGrid.eBoolean.TrueValue
            ' ShowReport TrueValue drops infCross, whose ShowObject is 0, and BackPage FalseValue
            ' drops infBack, which leaves the payee object.
            .FindByBackPage = ReportSettingGrid.eBoolean.FalseValue
            .LoadReportSetting()
            Assert.Equal(1, .RowCount)
            .TransferToVariable()
            Assert.Equal(1, .piReportObjectID)
            Dim rw As DataRow = .DataSet.Tables("dtReport_PrintSetting").Rows(0)
            ' The stored units run 1440 to the inch: left 1440 is 1 in, or 25.4 mm; width 2880 is
            ' 2 in, or 50.8 mm; top 720 is 0.5 in; height 360 is 0.25 in. Rounding to three places
            ' makes the comparisons exact.
            Assert.Equal(25.4D, Math.Round(CDec(rw("mmLeft")), 3))
            Assert.Equal(50.8D, Math.Round(CDec(rw("mmWidth")), 3))
            Assert.Equal(0.5D, Math.Round(CDec(rw("InchTop")), 3))
            Assert.Equal(0.25D, Math.Round(CDec(rw("InchHeight")), 3))
            Assert.Equal("infPay", CStr(rw("ReportObject")))
            Assert.False(.ReadOnly)
            ' No account chosen: -1 finds nothing.
            .FindByReportID = -1
            .FindByDocumentID = -1
            .LoadReportSetting()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

    <Fact>
    Public Sub MaterialBuyGrid_UnpaidBuyingOfASupplier_ListsItsLinesWithTheirAmounts()
        NewDatabase(Rows( _
            "INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)", _
            "INSERT INTO Material (ItemID, OrganizationID) VALUES (2, 1)", _
            "INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (1, 1)", _
            "INSERT INTO MaterialBuyInstruction (SupplierID, CurrencyID, OrganizationID, BuyNo, BuyDate, BuyTax, BuyGST, BuyDiscount) VALUES (1, 1, 1, 'BY-1', '4/1/2024', 0.1, 0.05, 0.2)", _
            "INSERT INTO MaterialBuyInstruction (SupplierID, CurrencyID, OrganizationID, BuyNo, BuyDate, BuyPaymentDone) VALUES (1, 1, 1, 'BY-2', '4/2/2024', 1)", _
            "INSERT INTO MaterialBuy (BuyInstID, MaterialID, BuyQuantity, BuyCost, BuyFee, BuyCharge, ShipToStock) VALUES (1, 1, 10, 2, 5, 0.5, 1)", _
            "INSERT INTO MaterialBuy (BuyInstID, MaterialID, BuyQuantity, BuyCost) VALUES (1, 2, 1, 1)", _
            "INSERT INTO MaterialBuy (BuyInstID, MaterialID, BuyQuantity, BuyCost) VALUES (2, 1, 3, 2)"))
        Dim grd As MaterialBuyGrid = Connect(New MaterialBuyGrid)
        With grd
            ' As frmMaterialBuyQuery sets and reloads it for supplier 1, not yet paid.
            .ShowColumn = MaterialBuyGrid.eGridStyle.ShowNameAndNo
            .SortBy = MaterialBuyGrid.eSortOrder.BuyInstID
            .FindByORGANIZATION_ID = 1
            .FindFromBuyDate = #4/1/2024#
            .FindTillBuyDate = #4/30/2024#
            .FindByFieldID = 0
            .FindBySupplierID = 1
            .FindByMaterialID = 0
            ' False leaves out BY-2, which is already paid, and BuyInstID order lists BY-1's two
            ' lines.
            .FindByBuyPaymentDone = MaterialBuyGrid.eBoolean.False
            .LoadMaterialBuy()
            Assert.Equal(New String() {"Bolt (B-1)", "Nut"}, Column(grd, "MaterialNameNo"))
            .TransferToVariable()
            ' 10 x 2.00 x 1.5 + 5.00 = 35.00; x 0.8 x 1.1 x 1.05 = 32.34.
            Assert.Equal(35D, .pmBuyExtended)
            ' The factors come from BY-1 and its Bolt line: BuyCharge 0.5 gives ×1.5 and BuyFee
            ' gives +5.00. BuyDiscount 0.2 gives ×0.8, BuyTax 0.1 gives ×1.1, and BuyGST 0.05
            ' gives ×1.05.
            Assert.Equal(32.34D, Math.Round(.pmBuyDiscountSum, 2))
            Assert.True(.pbShipToStock)
            ' The name view narrows the rows loaded.
            .ViewByMaterialNameNo = "nu"
            Assert.Equal(New String() {"Nut"}, Column(grd, "MaterialNameNo"))
        End With
    End Sub

    <Fact>
    Public Sub CustomerInvoiceDeposit_TheOrderDepositsOfAnInvoiceAndTheirUse_AreListed()
        ' The Deposits account is added after INVOICES. As the only Account row it gets ID 1,
        ' which is checked below.
        Dim l As New List(Of String)(INVOICES)
        l.Add("INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (1, 1, 'Deposits')")
        NewDatabase(Rows(l.ToArray))
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iDeposit, iUse As Integer
        With clsEagle
            ' 8.00 deposit received on order CO-1, and 3.00 of it used on invoice INV-1, as frmInstalment and
            ' frmCustomerInvoiceInstalment write them.
            .增交易(1, 1, 0, 0, #2/2/2024#, "DP-1", "Deposit CO-1", 0, 8, 0, 8, "", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            ' iDeposit and iUse go into different argument positions of 增攤付, which is how one call
            ' records the deposit and the other records its use.
            iDeposit = .piTransactID
            .增攤付(0, 0, 0, 1, 0, 0, 0, iDeposit, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            .增交易(1, 1, 0, 0, #2/15/2024#, "DU-1", "Use Deposit from Order No CO-1", 3, 0, 3, 0, "used", False, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
            iUse = .piTransactID
            .增攤付(0, 0, 0, 1, 1, 0, iUse, 0, EagleClassLibrary.EagleClass.ePOP.THROW_EX)
        End With

        Dim grdDeposit As OrderInstalmentGrid = Connect(New OrderInstalmentGrid)
        With grdDeposit
            .ShowColumn = OrderInstalmentGrid.eGridStyle.ForPurchaseDeposit
            .FindByORGANIZATION_ID = 1
            ' Invoice 1 (INV-1) covers delivery DO-1 of order CO-1, so CO-1's 8.00 deposit DP-1 is
            ' the one row.
            .FindByInvoiceInstID = 1
            .LoadOrderInstalment()
            Assert.Equal(1, .RowCount)
            .TransferToVariable()
            Assert.Equal(1, .piOrderInstID)
            Assert.Equal(CShort(1), .piAccountID)
            Assert.Equal("CO-1", .psOrderNo)
            ' The form sums the deposits of the data set by name.
            Dim rw As DataRow = .DataSet.Tables("dtCustomerOrder_Instalment").Rows(0)
            Assert.Equal(1, CInt(rw("InvoiceInstID")))
            Assert.Equal(8D, CDec(rw("TransactCredit")))
            ' No invoice chosen (-1): nothing.
            .FindByInvoiceInstID = -1
            .LoadOrderInstalment()
            Assert.Equal(0, .RowCount)
        End With

        Dim grdUsed As InstalmentGrid = Connect(New InstalmentGrid)
        With grdUsed
            .ShowColumn = InstalmentGrid.eGridStyle.InvoiceCollection
            .FindByOrderInstID = -3
            .FindByInvoiceInstID = 1
            ' Only DU-1's 3.00 use is tied to invoice 1, and it is a debit on account 1.
            .LoadInstalment()
            Assert.Equal(1, .RowCount)
            Dim rw As DataRow = .DataSet.Tables("dtInstalment_Transact").Rows(0)
            Assert.Equal(iUse, CInt(rw("FromTransactID")))
            Assert.Equal(1, CInt(rw("FromAccID")))
            Assert.Equal(3D, CDec(rw("TransactDebit")))
            Assert.Equal("DU-1", CStr(rw("FromTransactNo")))
            .TransferToVariable()
            Assert.Equal("INV-1", .psInvoiceNo)
        End With
    End Sub

    <Fact>
    Public Sub ProductSaleGrid_TheLinesOfASale_AreListedForTheSaleEditor()
        NewDatabase(Rows( _
            "INSERT INTO ProductSaleInstruction (CustomerID, CurrencyID, OrganizationID, SaleNo, SaleDate) VALUES (1, 1, 1, 'S-1', '5/1/2024')", _
            "INSERT INTO ProductSaleInstruction (CustomerID, CurrencyID, OrganizationID, SaleNo, SaleDate) VALUES (1, 1, 1, 'S-2', '5/2/2024')", _
            "INSERT INTO ProductSale (SaleInstID, ProductID, SaleQuantity, SalePrice, SaleFee, ShipFromStock) VALUES (1, 1, 2, 6, 1, 1)", _
            "INSERT INTO ProductSale (SaleInstID, ProductID, SaleQuantity, SalePrice) VALUES (1, 2, 3, 2)", _
            "INSERT INTO ProductSale (SaleInstID, ProductID, SaleQuantity, SalePrice) VALUES (2, 1, 1, 6)"))
        Dim grd As ProductSaleGrid = Connect(New ProductSaleGrid)
        With grd
            ' As frmProductSale sets and reloads it for sale S-1.
            .ShowColumn = ProductSaleGrid.eGridStyle.ProductSaleItem
            .SortBy = ProductSaleGrid.eSortOrder.ItemDescending
            .FindByORGANIZATION_ID = 1
            .FindFromSaleDate = #5/1/2024#
            .FindTillSaleDate = #5/31/2024#
            ' Sale 1 is S-1 with two lines. S-2's line is left out by the sale ID, not by the date
            ' range.
            .FindBySaleInstID = 1
            .LoadProductSale()
            Assert.Equal(New String() {"Nut", "Bolt (B-1)"}, Column(grd, "ProductNameNo"))
            ' The editor looks the product up in the data set by name.
            Dim rw As DataRow = .DataSet.Tables("dtProductSale").Rows(1)
            Assert.Equal(1, CInt(rw("ProductID")))
            Assert.Equal(6D, CDec(rw("SalePrice")))
            Assert.True(CBool(rw("ShipFromStock")))
            .TransferToVariable()
            ' The handed-over row is the first shown, Nut, whose 3 units at 2.00 give 6.00. Bolt
            ' would give 2 × 6.00 + 1.00 fee = 13.00.
            Assert.Equal(6D, .pmSaleExtended)
            Assert.Equal("S-1", .psSaleNo)
            ' No sale chosen (-1): nothing.
            .FindBySaleInstID = -1
            .LoadProductSale()
            Assert.Equal(0, .RowCount)
        End With
    End Sub

End Class
