' Tests of EagleClass's receiving-discrepancy, return, dispose, replacement, debit-note and bill-payment members
' (EagleClass.Discrepancy.vb) on the SQL Server stand-in, each on a fresh Eagle1 database.

Public Class DiscrepancyTests

    ''' <summary>
    ''' SUPPLIER and MATERIAL match the identity 1 of the first Supplier and Material rows that
    ''' NewEagleWithReceipt inserts.
    ''' </summary>
    Private Const ORG As Short = 1
    Private Const EMPLOYEE As Integer = 1
    Private Const SUPPLIER As Integer = 1
    Private Const MATERIAL As Integer = 1
    ''' <summary>
    ''' With NONE, a refused call sets pbSuccess False and psMessage instead of raising. The tests
    ''' below check those fields after each call.
    ''' </summary>
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    ''' <summary>
    ''' NewEagleWithReceipt sets this before StandInScalar reads it, so no direct statement can run
    ''' before that setup.
    ''' </summary>
    Private sDatabase As String
    ''' <summary>
    ''' The IDs of the order line, its instruction, the receipt instruction and the receipt line.
    ''' NewEagleWithReceipt fills them for the test that follows.
    ''' </summary>
    Private iPurchaseID, iPurchaseInstID, iReceiveInstID, iReceiveID As Integer

    ''' <summary>
    ''' An EagleClass (sa) on a fresh database with material 1 of supplier 1 ordered (100 at 10.00) and received
    ''' (100 on receipt "v1").
    ''' </summary>
    Private Function NewEagleWithReceipt() As EagleClassLibrary.EagleClass
        Dim clsEagle As New EagleClassLibrary.EagleClass
        ' Each call makes a new database and repoints sDatabase at it.
        sDatabase = StandIn.NewDatabase("discrepancy")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        ' Seed rows on an empty database take identity 1, which the constants and the literal IDs
        ' 1 in later inserts depend on.
        StandInScalar("INSERT INTO Unit (UnitSign, UnitName) VALUES ('kg', 'Kilogram')")
        StandInScalar("INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, 'Steel', 'S-1')")
        StandInScalar("INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)")
        StandInScalar("INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Acme', '')")
        StandInScalar("INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (1, 1)")
        With clsEagle
            ' This sets a unit cost of 10.00 for the material from the supplier, valid until well
            ' ahead. Its CostID is read back from the first row of 選材料成本_非舊成本.
            .增材料成本(0, MATERIAL, SUPPLIER, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #1/1/2020#, #12/31/2078#, "", NONE)
            Dim iCostID As Integer = CInt(.選材料成本_非舊成本(0, NONE).Tables("dtUnitCost").Rows(0)("CostID"))
            ' Order instruction "PO0001". Its ID is copied from piPurchaseInstID before further
            ' calls set other fields.
            .新採購訂單指示(SUPPLIER, 0, 0, 0, EMPLOYEE, ORG, "PO0001", #3/1/2024#, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, NONE)
            iPurchaseInstID = .piPurchaseInstID
            ' One order line of 100 at 10.00. With nothing received yet, 選採購訂單_沒開始接收 lists it,
            ' which gives its PurchaseID.
            .增採購訂單(iPurchaseInstID, iCostID, 100D, 10D, 0D, 0D, #3/15/2024#, "", NONE)
            iPurchaseID = CInt(.選採購訂單_沒開始接收(iPurchaseInstID).Tables("dtPurchaseID").Rows(0)("PurchaseID"))
            ' Receipt "v1" takes all 100 of the line. MaterialReceive holds only this row, so
            ' MAX(ReceiveID) is its ID.
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            iReceiveInstID = .piReceiveInstID
            .增材料接收(iReceiveInstID, iPurchaseID, 100D, "", True, NONE)
            iReceiveID = CInt(StandInScalar("SELECT MAX(ReceiveID) FROM MaterialReceive"))
            ' Clearing with 0 recomputes the order's cleared quantity, 100 here; setup stops if it
            ' fails.
            .驗採購訂單已收清(iPurchaseID, 0D)
            Assert.True(.pbSuccess)
        End With
        Return clsEagle
    End Function

    ''' <summary>A discrepancy note "D1" with one line of dQuantity; returns the line's ReceiveID.</summary>
    Private Function NewDiscrepancy(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal dQuantity As Decimal, ByVal bToDebit As Boolean, _
                                    ByVal bToReturn As Boolean, ByVal bToReplace As Boolean, ByVal bToDispose As Boolean) As Integer
        With clsEagle
            .新材料差異指示(SUPPLIER, EMPLOYEE, ORG, "D1", #3/11/2024#, "broken", NONE)
            ' The line is recorded against receipt iReceiveID, with flags for what is done with
            ' the quantity: debit, return, replace or dispose.
            .增材料接收差異(.piDiscrepancyInstID, iReceiveID, dQuantity, "cracked", bToDebit, bToReturn, bToReplace, bToDispose, NONE)
            Assert.True(.pbSuccess, .psMessage)
        End With
        ' The discrepancy line is also a MaterialReceive row. Requiring DiscrepancyInstID > 0
        ' leaves out the ordinary receipt line.
        Return CInt(StandInScalar("SELECT MAX(ReceiveID) FROM MaterialReceive WHERE DiscrepancyInstID > 0"))
    End Function

    <Fact>
    Public Sub Discrepancy_AgainstAReceipt_ReopensTheOrder_AndMayNotExceedTheQuantityReceived()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        With clsEagle
            Dim iLineID As Integer = NewDiscrepancy(clsEagle, 30D, False, True, False, False)
            ' A discrepancy of 30 is stored as a receive quantity of -30. Clearing the order again
            ' therefore gives 100 - 30 = 70 and reopens it.
            Assert.Equal(-30D, CDec(StandInScalar("SELECT ReceiveQuantity FROM MaterialReceive WHERE ReceiveID = " & iLineID)))
            Assert.True(.查材料接收含接收差異(iReceiveInstID, iPurchaseID))
            .驗採購訂單已收清(iPurchaseID, 0D)
            Assert.Equal(70D, CDec(StandInScalar("SELECT ClearQuantity FROM PurchaseOrder WHERE PurchaseID = " & iPurchaseID)))

            ' 30 + 80 is more than the 100 received.
            .增材料接收差異(.piDiscrepancyInstID, iReceiveID, 80D, "", False, True, False, False, NONE)
            ' The note already holds 30, and 30 + 80 = 110 is more than the 100 received, so the
            ' line is refused.
            Assert.False(.pbSuccess)
            ' Changing the existing line to 100 is accepted: its own 30 is replaced, not added, so
            ' the total equals the 100 received.
            .改材料接收差異(iLineID, 100D, "all", False, True, False, False, NONE)
            Assert.True(.pbSuccess, .psMessage)

            ' The note keeps its lines; with them gone it may be removed.
            .除材料差異指示(.piDiscrepancyInstID, NONE)
            ' The note still holds a line, so removing it is refused. Once the line is deleted,
            ' the removal succeeds.
            Assert.False(.pbSuccess)
            .刪材料接收差異(iLineID, NONE)
            .除材料差異指示(.piDiscrepancyInstID, NONE)
            Assert.True(.pbSuccess, .psMessage)
        End With
    End Sub

    <Fact>
    Public Sub Return_TakesTheLineOffTheListToReturn_LocksIt_AndGivesItBack()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        ' The return form's list of the supplier's items to return.
        Dim grdToReturn As New EagleControlLibrary.MaterialReceiveGrid
        ' The grid lists lines of organization 1 and supplier 1 that are flagged to return.
        With grdToReturn
            .BindingContext = New BindingContext
            .ServerName = StandIn.ServerName : .Database = sDatabase : .UserID = "sa" : .Password = StandIn.SaPassword
            .FindByORGANIZATION_ID = ORG : .FindBySupplierID = SUPPLIER : .FindByDiscrepancyInstID = -3
            .FindByToReturn = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
            .ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        End With
        With clsEagle
            ' A discrepancy of 5 flagged to return puts one row on the list.
            Dim iLineID As Integer = NewDiscrepancy(clsEagle, 5D, False, True, False, False)
            grdToReturn.LoadMaterialReceive()
            Assert.Equal(1, grdToReturn.RowCount)

            .新材料退還指示(SUPPLIER, EMPLOYEE, ORG, "R1-00001", #3/12/2024#, "by truck", NONE)
            Dim iReturnInstID As Integer = .piReturnInstID
            ' Adding the line to return instruction "R1-00001" takes it off the list, lists it
            ' under the instruction and sets its DiscrepancyClear.
            .增材料差異退還(iReturnInstID, iLineID, NONE)
            Assert.True(.pbSuccess, .psMessage)
            grdToReturn.LoadMaterialReceive()
            Assert.Equal(0, grdToReturn.RowCount)
            Assert.Equal(1, .選材料接收_依退還指示(iReturnInstID).Tables("dtMaterialReceive_PurchaseOrder").Rows.Count)
            Assert.True(CBool(StandInScalar("SELECT DiscrepancyClear FROM MaterialReceive WHERE ReceiveID = " & iLineID)))
            ' With prefix length 1 and digit length 5, the highest return number "R1-00001" gives
            ' "R1-00002".
            Assert.Equal("R1-00002", .取下退還號碼(ORG, 1, 5, "R1-00001"))

            ' A returned line is neither returned twice nor changed, and its note is not removed.
            .增材料差異退還(iReturnInstID, iLineID, NONE)
            ' A returned line is locked: a second return, deleting the line and removing the
            ' instruction are each refused.
            Assert.False(.pbSuccess)
            .刪材料接收差異(iLineID, NONE)
            Assert.False(.pbSuccess)
            .除材料退還指示(iReturnInstID, NONE)
            Assert.False(.pbSuccess)

            ' Undoing the return keeps ToReturn True, so the line goes back on the list. The
            ' instruction, now empty, can then be removed.
            .刪材料差異退還(iLineID, NONE)
            Assert.True(CBool(StandInScalar("SELECT ToReturn FROM MaterialReceive WHERE ReceiveID = " & iLineID)))
            .除材料退還指示(iReturnInstID, NONE)
            Assert.True(.pbSuccess, .psMessage)
        End With
    End Sub

    <Fact>
    Public Sub Dispose_TakesTheLineToDispose_UnderTheNextDisposeNo()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        With clsEagle
            Dim iLineID As Integer = NewDiscrepancy(clsEagle, 5D, False, False, False, True)
            ' No dispose instruction exists yet, so 取下破棄號碼 returns the first number "X1-0001".
            ' Once that instruction holds a line, the next number is "X1-0002".
            .新材料破棄指示(SUPPLIER, EMPLOYEE, ORG, .取下破棄號碼(ORG, 1, 4, "X1-0001"), #3/12/2024#, "", NONE)
            .增材料差異破棄(.piDisposeInstID, iLineID, NONE)
            Assert.True(.pbSuccess, .psMessage)
            ' Disposing writes the instruction's ID into the line's DisposeInstID.
            Assert.Equal(.piDisposeInstID, CInt(StandInScalar("SELECT DisposeInstID FROM MaterialReceive WHERE ReceiveID = " & iLineID)))
            Assert.Equal("X1-0002", .取下破棄號碼(ORG, 1, 4, "X1-0001"))
            Assert.Equal(1, .選材料破棄指示(SUPPLIER, ORG).Tables("dtMaterialDisposeInstruction").Rows.Count)
        End With
    End Sub

    <Fact>
    Public Sub Replace_ReceivesTheDiscrepantQuantityAgain_AndClearsTheOrder()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        With clsEagle
            Dim iLineID As Integer = NewDiscrepancy(clsEagle, 20D, False, False, True, False)
            ' The discrepancy of 20 reopens the order, which clears 80 of 100.
            .驗採購訂單已收清(iPurchaseID, 0D)
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v2", #3/20/2024#, "", False, NONE)
            ' The replacement is received under the new receipt "v2". Clearing the line and then
            ' its instruction shows the order instruction cleared in full.
            .增材料差異更換(.piReceiveInstID, iLineID, True, "", NONE)
            Assert.True(.pbSuccess, .psMessage)
            .驗採購訂單已收清(iPurchaseID, 0D)
            .驗採購訂單指示已收清(iPurchaseInstID)
            .讀採購訂單指示(iPurchaseInstID)
            Assert.True(.pbPurchaseInstClear)
            Assert.Equal(1, .選材料接收_依更換指示(.piReceiveInstID).Tables("dtMaterialReceive_PurchaseOrder").Rows.Count)

            ' Removing the replacement and clearing again returns the order to 80.
            .刪材料差異更換(iLineID, NONE)
            .驗採購訂單已收清(iPurchaseID, 0D)
            Assert.Equal(80D, CDec(StandInScalar("SELECT ClearQuantity FROM PurchaseOrder WHERE PurchaseID = " & iPurchaseID)))
        End With
    End Sub

    <Fact>
    Public Sub DebitNote_BillsTheLineToDebitAtItsValue()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        With clsEagle
            ' A discrepancy of 3 flagged to debit. Debit note "DN-001" is a supplier bill
            ' instruction, and its ID comes back in piBillInstID.
            Dim iLineID As Integer = NewDiscrepancy(clsEagle, 3D, True, False, False, False)
            .新材料差異索款指示(SUPPLIER, EMPLOYEE, ORG, "DN-001", #3/12/2024#, "short", NONE)
            Dim iDebitInstID As Integer = .piBillInstID
            .增材料差異索款(iDebitInstID, iLineID, "", NONE)
            Assert.True(.pbSuccess, .psMessage)
            .讀供應商帳單指示(.取材料差異索款指示證("DN-001"))
            ' The bill is valued at the order's unit price: 3 × 10.00 = 30.00. The line then
            ' counts as handled.
            Assert.Equal(30D, .pmBillInstAmount)
            Assert.True(.查材料接收差異已處理(iLineID))

            ' The debit line is the newest SupplierBill row. Deleting it brings the amount to 0,
            ' and the line no longer counts as handled.
            .刪材料差異索款(CInt(StandInScalar("SELECT MAX(BillID) FROM SupplierBill")), NONE)
            Assert.True(.pbSuccess, .psMessage)
            .讀供應商帳單指示(iDebitInstID)
            Assert.Equal(0D, .pmBillInstAmount)
            Assert.False(.查材料接收差異已處理(iLineID))
        End With
    End Sub

    <Fact>
    Public Sub BillPayment_ListsTheUnpaidBills_WithTheirBalance()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagleWithReceipt()
        With clsEagle
            ' Bill "b1" takes the whole receipt, and its total is set from 算供應商帳單指示_稅後小總額. A
            ' balance of 600 after 400 paid means a total of 1000, the 100 received at 10.00.
            .新供應商帳單指示(SUPPLIER, 0, EMPLOYEE, ORG, "b1", #3/12/2024#, #4/12/2024#, "", NONE)
            .增加供應商帳單_依材料接收指示_標材料接收_已帳單及處理(.piBillInstID, iReceiveInstID, "", NONE)
            .更供應商帳單指示總額_驗已付款(.piBillInstID, .算供應商帳單指示_稅後小總額(.piBillInstID), NONE)
            .更供應商帳單指示付款_驗已付款(SUPPLIER, .piBillInstID, ORG, #4/1/2024#, 400D, NONE)
            ' The debit note added here has no lines, and it is not listed with the bills to pay.
            .新材料差異索款指示(SUPPLIER, EMPLOYEE, ORG, "DN-001", #3/12/2024#, "", NONE)

            Dim dtBills As DataTable = .選供應商帳單指示_付款(SUPPLIER, ORG, False).Tables("dtSupplierBillInstruction")
            Assert.Equal(1, dtBills.Rows.Count)
            Assert.Equal(600D, CDec(dtBills.Rows(0)("BillInstBalance")))

            ' Paying 1000 on the bill settles it. It then leaves the list when the last argument
            ' is False and appears when it is True.
            .更供應商帳單指示付款_驗已付款(SUPPLIER, CInt(dtBills.Rows(0)("BillInstID")), ORG, #4/2/2024#, 1000D, NONE)
            Assert.Equal(0, .選供應商帳單指示_付款(SUPPLIER, ORG, False).Tables("dtSupplierBillInstruction").Rows.Count)
            Assert.Equal(1, .選供應商帳單指示_付款(SUPPLIER, ORG, True).Tables("dtSupplierBillInstruction").Rows.Count)
        End With
    End Sub

    ''' <summary>Runs one statement with the test's own connection (sa) on the test's database.</summary>
    Private Function StandInScalar(ByVal sSQL As String) As Object
        Using cn As New System.Data.SqlClient.SqlConnection(StandIn.SaConnectionString(sDatabase))
            cn.Open()
            Return New System.Data.SqlClient.SqlCommand(sSQL, cn).ExecuteScalar()
        End Using
    End Function

End Class
