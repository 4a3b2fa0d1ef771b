' Tests of EagleClass's purchasing and warehousing members (EagleClass.Purchasing.vb) on the SQL Server
' stand-in, each on a fresh Eagle1 database.

Public Class PurchasingTests

    Private Const ORG As Short = 1
    ''' <summary>
    ''' IDs the tests use without creating them. Tests that need joined names add these rows first
    ''' with AddMasterRows; the others only write rows that point at them.
    ''' </summary>
    Private Const EMPLOYEE As Integer = 1
    Private Const SUPPLIER As Integer = 1
    Private Const MATERIAL As Integer = 1
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    ''' <summary>
    ''' The running test's database, set by NewEagle and read by StandInScalar and the grid setup.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>An EagleClass on a fresh database, signed in as sa.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        Dim clsEagle As New EagleClassLibrary.EagleClass
        ' Each call makes a new database. AddMasterRows and StandInScalar must come after it
        ' because they use sDatabase.
        sDatabase = StandIn.NewDatabase("purchasing")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ''' <summary>A purchase order with one line of a quoted cost; returns the line's PurchaseID.</summary>
    Private Shared Function NewPurchaseOrder(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal sPurchaseNo As String, ByVal dQuantity As Decimal, _
                                             ByVal cTolerance As Decimal, Optional ByVal mFee As Decimal = 0D) As Integer
        With clsEagle
            ' A standard cost (quotation 0) of 10 for MATERIAL from SUPPLIER. The caller's
            ' tolerance is the tenth argument; the receipt tests later pass the same value to
            ' 驗採購訂單已收清.
            .增材料成本(0, MATERIAL, SUPPLIER, ORG, 0, 10D, 0D, 0D, 1D, cTolerance, 7, #1/1/2020#, #12/31/2078#, "", NONE)
            ' The first non-old cost of quotation 0 is taken as the one just added, which relies
            ' on it being the only standard cost so far.
            Dim iCostID As Integer = CInt(.選材料成本_非舊成本(0, NONE).Tables("dtUnitCost").Rows(0)("CostID"))
            ' The order header. It sets piPurchaseInstID, which callers read from the instance
            ' after this function returns.
            .新採購訂單指示(SUPPLIER, 0, 0, 0, EMPLOYEE, ORG, sPurchaseNo, #3/1/2024#, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, NONE)
            ' One line on that cost: quantity, unit price 10, the optional fee and a due date.
            .增採購訂單(.piPurchaseInstID, iCostID, dQuantity, 10D, mFee, 0D, #3/15/2024#, "", NONE)
            ' The new line has no receipt yet, so it is the only row this list returns, and its
            ' PurchaseID is the result.
            Return CInt(.選採購訂單_沒開始接收(.piPurchaseInstID).Tables("dtPurchaseID").Rows(0)("PurchaseID"))
        End With
    End Function

    <Fact>
    Public Sub Quote_WithTwoCostLines_GivesTheAverageCostAndRange()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' A quotation valid for 30, read back as piQuoteValid, with 0.07 read back as
            ' pcQuoteGST. Its ID stays in piQuoteID.
            .新材料報價(SUPPLIER, 0, 0, EMPLOYEE, ORG, "q0001", #3/1/2024#, 30, 0.05D, 0.07D, "", NONE)
            Assert.True(.pbSuccess)
            Dim iQuoteID As Integer = .piQuoteID
            ' Material 1 at 10, with 5 as the minimum purchase that 取材料最少購買數 returns below. The
            ' cost is in force only over the quotation's dates.
            .增材料成本(iQuoteID, MATERIAL, SUPPLIER, ORG, 0, 10D, 1D, 0D, 5D, 0D, 7, #3/1/2024#, #3/30/2024#, "", NONE)
            ' A second line, for material 2 at 4, so the quotation carries two cost rows.
            .增材料成本(iQuoteID, 2, SUPPLIER, ORG, 0, 4D, 0D, 0D, 1D, 0D, 7, #3/1/2024#, #3/30/2024#, "", NONE)
            ' A second supplier's cost of the same material, as a standard cost (quotation 0).
            .增材料成本(0, MATERIAL, 2, ORG, 0, 14D, 0D, 0D, 1D, 0D, 7, #2/1/2024#, #12/31/2078#, "", NONE)
            ' Only this quotation's two lines count; the standard cost belongs to quotation 0.
            Assert.Equal(2, .選材料成本_非舊成本(iQuoteID, NONE).Tables("dtUnitCost").Rows.Count)

            ' Both costs are in force on the date, so (10 + 14) / 2 = 12. The range runs from the
            ' lowest cost to the highest, formatted with the given pattern.
            Assert.Equal(12D, .算平均成本(MATERIAL, 0, ORG, #3/10/2024#))
            Assert.Equal("10.00 - 14.00", .取成本範圍(MATERIAL, 0, ORG, "0.00", #3/10/2024#))
            ' Before the quotation takes effect only the standard cost counts.
            Assert.Equal(14D, .算平均成本(MATERIAL, 0, ORG, #2/15/2024#))
            ' The minimum purchase is looked up by supplier, material and date.
            Assert.Equal(5D, .取材料最少購買數(SUPPLIER, MATERIAL, #3/10/2024#))

            ' The quotation is found by supplier, organization and number before it is read.
            .讀材料報價(.取材料報價證(SUPPLIER, ORG, "q0001"))
            Assert.True(.pbDataRead)
            Assert.Equal(CShort(30), .piQuoteValid)
            Assert.Equal(0.07D, .pcQuoteGST)
        End With
    End Sub

    <Fact>
    Public Sub NewerCost_MakesTheEarlierOneOld_AndDeletingItRestoresIt()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .新材料報價(SUPPLIER, 0, 0, EMPLOYEE, ORG, "q0001", #1/1/2024#, 0, 0D, 0D, "", NONE)
            Dim iFirstQuoteID As Integer = .piQuoteID
            ' The first quotation's cost of 10, with no end before the far end date.
            .增材料成本(iFirstQuoteID, MATERIAL, SUPPLIER, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #1/1/2024#, #12/31/2078#, "", NONE)
            ' Called after each cost change for the supplier and material. Its last flag is False
            ' after an add and True after a delete. The test expects it to mark the older
            ' quotation old.
            .驗供應商材料報價已舊(MATERIAL, SUPPLIER, ORG, False)

            .新材料報價(SUPPLIER, 0, 0, EMPLOYEE, ORG, "q0002", #3/1/2024#, 0, 0D, 0D, "", NONE)
            Dim iSecondQuoteID As Integer = .piQuoteID
            ' A newer cost of 12 from a later date, for the same supplier and material.
            .增材料成本(iSecondQuoteID, MATERIAL, SUPPLIER, ORG, 0, 12D, 0D, 0D, 1D, 0D, 7, #3/1/2024#, #12/31/2078#, "", NONE)
            .驗供應商材料報價已舊(MATERIAL, SUPPLIER, ORG, False)

            ' The first cost now ends the day before the second takes effect, and its quotation is old.
            Assert.Equal(0, .選材料成本_非舊成本(iFirstQuoteID, NONE).Tables("dtUnitCost").Rows.Count)
            ' The day before the new date still gives 10; from that date on it gives 12.
            Assert.Equal(10D, .算平均成本(MATERIAL, 0, ORG, #2/29/2024#))
            Assert.Equal(12D, .算平均成本(MATERIAL, 0, ORG, #3/1/2024#))
            ' The current and previous effective dates are the start dates of the second and first
            ' costs.
            Assert.Equal(#3/1/2024#, .取成本生效日(ORG, SUPPLIER, MATERIAL))
            Assert.Equal(#1/1/2024#, .取上成本生效日(ORG, SUPPLIER, MATERIAL))
            .讀材料報價(iFirstQuoteID)
            Assert.True(.pbOldQuote)

            ' The second cost is the only non-old cost of its quotation.
            Dim iSecondCostID As Integer = CInt(.選材料成本_非舊成本(iSecondQuoteID, NONE).Tables("dtUnitCost").Rows(0)("CostID"))
            .刪材料成本(iSecondCostID, MATERIAL, SUPPLIER, ORG, NONE)
            ' Re-checked with True after the delete. The first cost is in force again on later
            ' dates, and its quotation is no longer old.
            .驗供應商材料報價已舊(MATERIAL, SUPPLIER, ORG, True)
            Assert.Equal(10D, .算平均成本(MATERIAL, 0, ORG, #6/1/2024#))
            .讀材料報價(iFirstQuoteID)
            Assert.False(.pbOldQuote)
        End With
    End Sub

    <Fact>
    Public Sub MaterialBuy_PaidInFull_IsPaymentDone()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' A buy instruction whose 0.1 and 5 are the VAT rate and surcharge the totals below
            ' use.
            .新材料購買指示(SUPPLIER, 0, 0, 0, EMPLOYEE, ORG, "Supplier", "u0001", #3/1/2024#, 0D, 0.1D, 5D, 0D, ORG, 0, "", "", "", "", "", False, NONE)
            Dim iBuyInstID As Integer = .piBuyInstID
            ' 10 at 2 and 5 at 4, 20 each.
            .增材料購買(iBuyInstID, MATERIAL, 10D, 2D, 0D, 0D, "", True, NONE)
            .增材料購買(iBuyInstID, 2, 5D, 4D, 0D, 0D, "", False, NONE)
            ' Lines 20 + 20 with 10 % VAT make 44; the surcharge 5 is added once to the total.
            Assert.Equal(44D, .算材料購買指示稅後小計(iBuyInstID))
            ' 44 plus the surcharge of 5 gives 49. The total is then stored on the instruction,
            ' and payments are checked against it.
            Dim mTotal As Decimal = .算材料購買指示稅後總額(iBuyInstID)
            Assert.Equal(49D, mTotal)
            .更材料購買指示總額_驗已付錢(iBuyInstID, mTotal, NONE)

            ' A payment of 20 against a total of 49 leaves pbBuyPaymentDone False.
            .更材料購買指示付錢_驗已付錢(iBuyInstID, "CHQ-1", 20D, NONE)
            .讀材料購買指示(iBuyInstID)
            Assert.False(.pbBuyPaymentDone)

            ' Paying the full 49 sets it True, and pmBuyInstAmount holds the stored total.
            .更材料購買指示付錢_驗已付錢(iBuyInstID, "CHQ-1", mTotal, NONE)
            .讀材料購買指示(iBuyInstID)
            Assert.True(.pbBuyPaymentDone)
            Assert.Equal(mTotal, .pmBuyInstAmount)
            Assert.Equal(2, .選材料購買(iBuyInstID).Tables("dtBuyDetail").Rows.Count)
        End With
    End Sub

    <Fact>
    Public Sub StockInAndOut_CarriesTheBalanceAndTheLastStockDates()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' 10 received, then 3 issued on a later date. The balance is 7; the last date is the
            ' issue's and the previous date the receipt's.
            .增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/1/2024#, 10D, 0D, "GRN-1", "", True, NONE)
            .增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/5/2024#, 0D, 3D, "ISS-1", "", True, NONE)
            Assert.True(.pbSuccess)
            Assert.Equal(7D, .取材料庫存(MATERIAL, ORG))
            Assert.Equal(#3/5/2024#, .取材料倉庫_最後庫存日(MATERIAL, ORG))
            Assert.Equal(#3/1/2024#, .取材料倉庫_上最後庫存日(MATERIAL, ORG))

            ' Dates must run in sequence: a movement before the last stock date is refused.
            .增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/2/2024#, 1D, 0D, "GRN-2", "", True, NONE)
            Assert.False(.pbSuccess)
            Assert.Equal(7D, .取材料庫存(MATERIAL, ORG))

            ' Product store: a transfer books the same quantity into the product's store.
            .增產品貨倉(1, EMPLOYEE, ORG, #3/6/2024#, 3D, 0D, "TRF-1", "", True, NONE)
            ' True once product 1 has any store row.
            Assert.True(.查產品貨倉有紀錄(1))
            Assert.Equal(#3/6/2024#, .取產品貨倉_最後存貨日(1, ORG))
        End With
    End Sub

    <Fact>
    Public Sub StockCorrectAndDelete_RecountFromThePreviousMovement()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/1/2024#, 10D, 0D, "GRN-1", "", True, NONE)
            .增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/5/2024#, 0D, 3D, "ISS-1", "", True, NONE)
            ' The newest Warehouse row, which is the issue of 3.
            Dim iLastID As Integer = CInt(StandInScalar("SELECT MAX(WarehouseID) FROM Warehouse"))
            ' Correcting the issue to 4 recounts from the receipt before it, so 10 - 4 = 6.
            .改材料倉庫(iLastID, MATERIAL, EMPLOYEE, ORG, #3/5/2024#, 0D, 4D, "ISS-1", "", NONE)
            Assert.Equal(6D, .取材料庫存(MATERIAL, ORG))
            ' Deleting the issue leaves the receipt as the last movement, with a balance of 10 and
            ' its date as the last stock date.
            .刪材料倉庫(iLastID, MATERIAL, ORG, NONE)
            Assert.Equal(10D, .取材料庫存(MATERIAL, ORG))
            Assert.Equal(#3/1/2024#, .取材料倉庫_最後庫存日(MATERIAL, ORG))
        End With
    End Sub

    <Fact>
    Public Sub PurchaseOrder_ReceivedInTwoReceipts_IsCleared()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Ordered 100 with tolerance 0. piPurchaseInstID is still on the instance after the
            ' helper returns.
            Dim iPurchaseID As Integer = NewPurchaseOrder(clsEagle, "PO0001", 100D, 0D)
            Dim iPurchaseInstID As Integer = .piPurchaseInstID

            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            ' 60 of the 100 received under receipt v1.
            .增材料接收(.piReceiveInstID, iPurchaseID, 60D, "", True, NONE)
            ' Checks the line, then the whole order. With 60 of 100 and tolerance 0 the order
            ' stays open, although receiving has started.
            .驗採購訂單已收清(iPurchaseID, 0D)
            .驗採購訂單指示已收清(iPurchaseInstID)
            .讀採購訂單指示(iPurchaseInstID)
            Assert.False(.pbPurchaseInstClear)
            Assert.True(.查採購訂單指示已開始接收(iPurchaseInstID))

            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v2", #3/12/2024#, "", False, NONE)
            ' A second receipt of 40 brings the total to 100, and the same two checks now clear
            ' the order.
            .增材料接收(.piReceiveInstID, iPurchaseID, 40D, "", True, NONE)
            .驗採購訂單已收清(iPurchaseID, 0D)
            .驗採購訂單指示已收清(iPurchaseInstID)
            ' The order is also found by its number.
            .讀採購訂單指示(.取採購訂單指示證("PO0001"))
            Assert.True(.pbDataRead)
            Assert.True(.pbPurchaseInstClear)

            ' A receipt number already used in the organization is refused with pbExist.
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v2", #3/12/2024#, "", False, NONE)
            Assert.True(.pbExist)
            Assert.False(.pbSuccess)
        End With
    End Sub

    <Fact>
    Public Sub PurchaseOrder_ClearedWithinTheTolerance_AndReopenedWhenAReceiptIsDeleted()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            Dim iPurchaseID As Integer = NewPurchaseOrder(clsEagle, "PO0001", 100D, 0.05D)
            Dim iPurchaseInstID As Integer = .piPurchaseInstID
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            ' 95 of 100 received, 5 % short. With the 0.05 tolerance passed to the check, the test
            ' expects the order to clear.
            .增材料接收(.piReceiveInstID, iPurchaseID, 95D, "", False, NONE)
            .驗採購訂單已收清(iPurchaseID, 0.05D)
            .驗採購訂單指示已收清(iPurchaseInstID)
            .讀採購訂單指示(iPurchaseInstID)
            Assert.True(.pbPurchaseInstClear)

            ' The only MaterialReceive row, which is the receipt of 95.
            Dim iReceiveID As Integer = CInt(StandInScalar("SELECT MAX(ReceiveID) FROM MaterialReceive"))
            ' After the receipt is deleted, the same checks reopen the order, and it no longer
            ' counts as started.
            .刪材料接收(iReceiveID, NONE)
            .驗採購訂單已收清(iPurchaseID, 0.05D)
            .驗採購訂單指示已收清(iPurchaseInstID)
            .讀採購訂單指示(iPurchaseInstID)
            Assert.False(.pbPurchaseInstClear)
            Assert.False(.查採購訂單指示已開始接收(iPurchaseInstID))
        End With
    End Sub

    <Fact>
    Public Sub DeletePurchaseLine_AlreadyReceived_IsRefused()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            Dim iPurchaseID As Integer = NewPurchaseOrder(clsEagle, "PO0001", 100D, 0D)
            Dim iPurchaseInstID As Integer = .piPurchaseInstID
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            ' 10 received, so the line has started receiving.
            .增材料接收(.piReceiveInstID, iPurchaseID, 10D, "", False, NONE)

            ' Deleting a line that has a receipt is refused. The line is gone from the not-started
            ' list but still in PurchaseOrder.
            .刪採購訂單(iPurchaseID, NONE)
            Assert.False(.pbSuccess)
            Assert.Equal(0, .選採購訂單_沒開始接收(iPurchaseInstID).Tables("dtPurchaseID").Rows.Count)
            Assert.Equal(1, CInt(StandInScalar("SELECT COUNT(*) FROM PurchaseOrder")))
        End With
    End Sub

    <Fact>
    Public Sub SupplierBill_FromAWholeReceipt_MarksItBilled_AndRemovingItUnmarks()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        ' Must follow NewEagle, which sets the sDatabase these inserts use.
        AddMasterRows()
        With clsEagle
            ' A quotation with 10 % VAT, a PO of 100 at 10 on it, received whole: 1,100 after tax.
            .新材料報價(SUPPLIER, 0, 0, EMPLOYEE, ORG, "q0001", #3/1/2024#, 0, 0D, 0.1D, "", NONE)
            .增材料成本(.piQuoteID, MATERIAL, SUPPLIER, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #3/1/2024#, #12/31/2078#, "", NONE)
            ' The quotation's only cost row, whose ID the order line needs.
            Dim iCostID As Integer = CInt(.選材料成本_非舊成本(.piQuoteID, NONE).Tables("dtUnitCost").Rows(0)("CostID"))
            .新採購訂單指示(SUPPLIER, 0, 0, 0, EMPLOYEE, ORG, "PO0001", #3/1/2024#, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, NONE)
            Dim iPurchaseInstID As Integer = .piPurchaseInstID
            ' 100 at 10 is 1,000, and the quotation's 10 % VAT makes 1,100. Totals are rounded to
            ' cents before comparing.
            .增採購訂單(iPurchaseInstID, iCostID, 100D, 10D, 0D, 0D, #3/15/2024#, "", NONE)
            Assert.Equal(1100D, Math.Round(.算採購訂單指示稅後總額(iPurchaseInstID), 2))
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            Dim iReceiveInstID As Integer = .piReceiveInstID
            ' Receives each uncleared line's whole balance, here one line of 100, so the receipt
            ' covers the order.
            For Each rwLine As DataRow In .選採購訂單_沒收清(iPurchaseInstID).Tables("dtPurchaseMaterialIDBalance").Rows
                .增材料接收(iReceiveInstID, CInt(rwLine("PurchaseID")), CDec(rwLine("PurchaseBalance")), "", False, NONE)
            Next

            .新供應商帳單指示(SUPPLIER, 0, EMPLOYEE, ORG, "b0001", #3/20/2024#, #4/20/2024#, "", NONE)
            Dim iBillInstID As Integer = .piBillInstID
            ' Bills every line of the receipt and marks them billed. The check after it sets
            ' BillDone on the receipt instruction.
            .增加供應商帳單_依材料接收指示_標材料接收_已帳單及處理(iBillInstID, iReceiveInstID, "", NONE)
            .驗材料接收指示_已帳單(iReceiveInstID)
            Assert.True(.pbSuccess)
            Assert.True(.查材料接收指示_已開始帳單(iReceiveInstID))
            Assert.True(CBool(StandInScalar("SELECT BillDone FROM MaterialReceiveInstruction")))
            Assert.Equal(1100D, Math.Round(.算供應商帳單指示_稅後小總額(iBillInstID), 2))
            ' Billed lines are no longer offered for another bill.
            Assert.Equal(0, .選材料接收_非差異未帳單(iReceiveInstID, NONE).Tables("dtMaterialReceive_Value").Rows.Count)

            ' Removing the bill by the same receipt unmarks the lines. The check then clears
            ' BillDone, and the bill total drops to 0.
            .刪去供應商帳單_依材料接收指示_標材料接收_已帳單及處理(iBillInstID, iReceiveInstID, NONE)
            .驗材料接收指示_已帳單(iReceiveInstID)
            Assert.False(.查材料接收指示_已開始帳單(iReceiveInstID))
            Assert.False(CBool(StandInScalar("SELECT BillDone FROM MaterialReceiveInstruction")))
            Assert.Equal(0D, .算供應商帳單指示_稅後小總額(iBillInstID))
        End With
    End Sub

    <Fact>
    Public Sub SupplierBill_ByPurchaseOrder_BillsEveryReceipt_AndDeletingByPurchaseOrderUnbillsThem()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        AddMasterRows()
        With clsEagle
            ' 100 at 10 with a line fee of 20, received in two parts: each receipt bears its share of the fee.
            Dim iPurchaseID As Integer = NewPurchaseOrder(clsEagle, "PO0001", 100D, 0D, 20D)
            Dim iPurchaseInstID As Integer = .piPurchaseInstID
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
            ' Receipts of 60 and 40 on two separate receipt instructions.
            .增材料接收(.piReceiveInstID, iPurchaseID, 60D, "", False, NONE)
            .新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v2", #3/12/2024#, "", False, NONE)
            .增材料接收(.piReceiveInstID, iPurchaseID, 40D, "", False, NONE)

            .新供應商帳單指示(SUPPLIER, 0, EMPLOYEE, ORG, "b0001", #3/20/2024#, #4/20/2024#, "", NONE)
            Dim iBillInstID As Integer = .piBillInstID
            ' Bills every receipt of the order in one call, one SupplierBill row per receipt. The
            ' per-order check then marks both instructions billed.
            .增加供應商帳單_依採購訂單指示_標材料接收_已帳單及處理(iBillInstID, iPurchaseInstID, "", NONE)
            .驗材料接收指示_已帳單_依採購訂單指示(iPurchaseInstID)
            Assert.Equal(2, CInt(StandInScalar("SELECT COUNT(*) FROM SupplierBill")))
            Assert.Equal(2, CInt(StandInScalar("SELECT COUNT(*) FROM MaterialReceiveInstruction WHERE BillDone = 1")))
            ' 1,000 plus the fee of 20 gives 1,020. Matching the order's after-tax total shows
            ' that the two receipts' fee shares add up to the whole 20.
            Assert.Equal(1020D, Math.Round(.算供應商帳單指示_稅後小總額(iBillInstID), 2))
            Assert.Equal(Math.Round(.算採購訂單指示稅後總額(iPurchaseInstID), 2), Math.Round(.算供應商帳單指示_稅後小總額(iBillInstID), 2))

            ' One call removes the bill lines, unmarks the receipt lines and re-checks their
            ' instructions.
            .刪去供應商帳單_依採購訂單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單(iBillInstID, iPurchaseInstID, NONE)
            Assert.Equal(0, CInt(StandInScalar("SELECT COUNT(*) FROM SupplierBill")))
            Assert.Equal(0, CInt(StandInScalar("SELECT COUNT(*) FROM MaterialReceive WHERE BillDone = 1")))
            Assert.Equal(0, CInt(StandInScalar("SELECT COUNT(*) FROM MaterialReceiveInstruction WHERE BillDone = 1")))
        End With
    End Sub

    <Fact>
    Public Sub PurchaseOrderGrid_LoadsTheLinesWrittenThroughTheMembers()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        AddMasterRows()
        ' Runs after AddMasterRows, so material 1 is Steel S-1 and supplier 1 is Acme, Kowloon, in
        ' the grid's joined columns.
        Dim iPurchaseID As Integer = NewPurchaseOrder(clsEagle, "PO0001", 100D, 0D)
        Dim iPurchaseInstID As Integer = clsEagle.piPurchaseInstID
        clsEagle.新材料接收指示(SUPPLIER, EMPLOYEE, ORG, "v1", #3/10/2024#, "", False, NONE)
        ' 30 of 100 received, and the same 30 booked into the warehouse, so the grid shows both
        ' balances.
        clsEagle.增材料接收(clsEagle.piReceiveInstID, iPurchaseID, 30D, "", True, NONE)
        clsEagle.增材料倉庫(MATERIAL, EMPLOYEE, ORG, #3/10/2024#, 30D, 0D, "v1", "", True, NONE)
        ' The view must answer before the grid loads it (a failing grid load opens a message box).
        Assert.Equal(1, CInt(StandInScalar("SELECT COUNT(*) FROM vPurchaseOrder_Cost_Warehouse")))

        ' Late bound, so that this folder also compiles in builds without the EagleControls part.
        Dim grdPurchaseOrder As Object = Activator.CreateInstance(Type.GetType("EagleControlLibrary.PurchaseOrderGrid, EagleControlLibrary", True))
        ' Members called on an Object are bound at run time, which needs Option Strict Off for
        ' this file.
        With grdPurchaseOrder
            .BindingContext = New BindingContext
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
            ' Empty formats for quantity, percent, currency, unit cost and date.
            .MaterialQuantityFormat = "" : .PercentFormat = "" : .CurrencyFormat = "" : .UnitCostFormat = "" : .DateFormat = ""
            .ShowColumn = 2 ' eGridStyle.MaterialReceive_Auto
            ' The order header and organization select the rows; the single line gives a RowCount
            ' of 1.
            .FindByPurchaseInstID = iPurchaseInstID
            .FindByORGANIZATION_ID = ORG
            .LoadPurchaseOrder()
            ' Late-bound members return Object, hence the conversions before comparing.
            Assert.Equal(1, CInt(.RowCount))
            .TransferToVariable()
            Assert.Equal(iPurchaseID, CInt(.piPurchaseID))
            Assert.Equal("PO0001", CStr(.psPurchaseNo))
            ' The material name with its number in brackets, and the company and branch joined by
            ' a dash, come from AddMasterRows.
            Assert.Equal("Steel (S-1)", CStr(.psMaterialNameNo))
            Assert.Equal("Acme - Kowloon", CStr(.psCompanyNameBranch))
            ' 30 received of 100 ordered gives cleared 30 and balance 70. The warehouse holds 30.
            ' The extended value is 100 x 10 = 1,000, since the fee is 0 here.
            Assert.Equal(30D, CDec(.pdClearQuantity))
            Assert.Equal(70D, CDec(.pdPurchaseBalance))
            Assert.Equal(30D, CDec(.pdMaterialBalance))
            Assert.Equal(1000D, CDec(.pmPurchaseExtended))
        End With
    End Sub

    ''' <summary>The master rows the views join: material 1 and 2 (unit "kg"), supplier 1 (company "Acme", branch "Kowloon").</summary>
    Private Sub AddMasterRows()
        ' The constants rely on these rows getting IDs 1 and 2 in insert order in a new database;
        ' StandInScalar's return value is ignored for inserts.
        StandInScalar("INSERT INTO Unit (UnitSign, UnitName) VALUES ('kg', 'Kilogram')")
        StandInScalar("INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, 'Steel', 'S-1')")
        StandInScalar("INSERT INTO Item (UnitID, CategoryID, ItemName, ItemNo) VALUES (1, 1, 'Glue', '')")
        ' Material 1 is the Steel item and material 2 the Glue item, both in organization 1.
        StandInScalar("INSERT INTO Material (ItemID, OrganizationID) VALUES (1, 1)")
        StandInScalar("INSERT INTO Material (ItemID, OrganizationID) VALUES (2, 1)")
        StandInScalar("INSERT INTO Company (CompanyName, CompanyBranch) VALUES ('Acme', 'Kowloon')")
        ' Supplier 1 is company 1, Acme, in organization 1.
        StandInScalar("INSERT INTO Supplier (CompanyID, OrganizationID) VALUES (1, 1)")
    End Sub

    ''' <summary>Reads one value with the test's own connection (sa) on the test's database.</summary>
    Private Function StandInScalar(ByVal sSQL As String) As Object
        ' Opened per call and closed by Using, even though Return leaves inside the block.
        Using cn As New System.Data.SqlClient.SqlConnection(StandIn.SaConnectionString(sDatabase))
            cn.Open()
            Return New System.Data.SqlClient.SqlCommand(sSQL, cn).ExecuteScalar()
        End Using
    End Function

End Class
