Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The document forms of purchasing (a purchase order printed on its sheet, an envelope addressed to a
''' company, a receiving discrepancy recorded and returned, a supplier bill paid), each driven as a user drives
''' it on a fresh Eagle1 database of the SQL Server stand-in (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class DocumentFormTests

    ''' <summary>
    ''' Both constants come from MasterFormTests, so the rows these tests add use the same
    ''' organization and ePOP value as the shared fixtures; changing them there changes every call
    ''' below.
    ''' </summary>
    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    ''' <summary>Company "Acme" (at 1 Jalan Acme) made a supplier of the organization; returns the supplier's ID.</summary>
    Private Shared Function fcnSupplier(ByVal clsEagle As EagleClass) As Integer
        ' The supplier is made from the company ID that fcnCompany returns for "Acme", in
        ' organization ORG, and its new ID is then read back from piSupplierID. No other supplier
        ' may be added between the call and that read.
        clsEagle.增供應商(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
        Return clsEagle.piSupplierID
    End Function

    ''' <summary>An unprinted purchase order PO0001 of the supplier, dated today; returns its ID.</summary>
    Private Shared Function fcnPurchaseOrder(ByVal clsEagle As EagleClass, ByVal iSupplierID As Integer) As Integer
        ' The order takes the number "PO0001", today's date and ORG in each organization slot. Its
        ' ID is read back from piPurchaseInstID straight after the call, in the same way
        ' fcnSupplier reads its ID.
        clsEagle.新採購訂單指示(iSupplierID, 0, 0, 0, 1, ORG, "PO0001", Today, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, NONE)
        Return clsEagle.piPurchaseInstID
    End Function

    <Fact>
    Public Sub PurchaseOrderSheet_Print_MarksTheOrderPrinted_AndLocksPrinting()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("posheet")
        Dim iSupplierID As Integer = fcnSupplier(clsEagle)
        Dim iPurchaseInstID As Integer = fcnPurchaseOrder(clsEagle, iSupplierID)

        ' The supplier and order are set through the ri properties in the initializer, so they are
        ' in place before fcnRun runs the form.
        Dim frm As New frmPurchaseOrderSheet With {.riSupplierID = iSupplierID, .riPurchaseInstID = iPurchaseInstID}
        Dim bPrintable, bPrintableAfter As Boolean
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Enabled is read once before and once after the
                                                                          ' click while the form is still running. The asserts
                                                                          ' below compare the two readings: enabled before
                                                                          ' printing, disabled after.
                                                                          bPrintable = frm.btnPrint.Enabled
                                                                          frm.btnPrint.PerformClick()
                                                                          bPrintableAfter = frm.btnPrint.Enabled
                                                                      End Sub)
        ' fcnRun returns the titles of the dialogs opened during the run (another test expects
        ' {"Delete Document"}). An empty list means printing raised no message, and the join puts
        ' any titles into the failure text.
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.True(bPrintable)
        Assert.True(frm.rbPrinted)
        Assert.False(bPrintableAfter)
        ' The order is read again from the database, so pbPurchaseInstPrint shows the stored print
        ' flag and not only the form's rbPrinted.
        clsEagle.讀採購訂單指示(iPurchaseInstID)
        Assert.True(clsEagle.pbPurchaseInstPrint)
    End Sub

    <Fact>
    Public Sub EnvelopePrinter_ChoosingACompany_FillsItsNameBranchAndAddress()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("envelope")
        Dim iCompanyID As Integer = MasterFormTests.fcnCompany(clsEagle, "Acme")

        Dim frm As New frmEnvelopePrinter
        Dim sCompany, sBranch, sDestination As String
        Dim bPrintable As Boolean
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Only SelectedValue is set and no button is
                                                                          ' clicked, so the three text boxes are filled when
                                                                          ' the box's value changes.
                                                                          frm.fcbCompany.SelectedValue = iCompanyID
                                                                          sCompany = frm.txtCompany.Text
                                                                          sBranch = frm.txtBranch.Text
                                                                          sDestination = frm.txtDestination.Text
                                                                          bPrintable = frm.btnPrint.Enabled
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal("Acme", sCompany)
        ' The test gives no branch, so "HQ" comes from what fcnCompany stores for the company.
        Assert.Equal("HQ", sBranch)
        ' The destination is one line that joins the stored address parts with ", ".
        Assert.Equal("1 Jalan Acme, 40000 Shah Alam", sDestination)
        Assert.True(bPrintable)
    End Sub

    <Fact>
    Public Sub ReceivingDiscrepancy_RecordedAgainstAReceipt_IsThenReturnedAndPrinted()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("discrepancy")
        Dim iSupplierID As Integer = fcnSupplier(clsEagle)
        Dim iPurchaseInstID As Integer = fcnPurchaseOrder(clsEagle, iSupplierID)
        Dim iReceiveInstID As Integer
        With clsEagle
            ' Unit, item, material and cost are chained: each call reads the ID of the one before
            ' it from a pi property, so these calls cannot be reordered.
            .增單位("kg", "Kilogram", NONE)
            .增項目(.piUnitID, 0, "", "Steel", "S-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            .增材料成本(0, .piMaterialID, iSupplierID, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
            ' The cost ID is taken from the first row of the dtUnitCost table returned by
            ' 選材料成本_非舊成本. It exists only because 增材料成本 ran on the line before.
            .增採購訂單(iPurchaseInstID, CInt(.選材料成本_非舊成本(0, NONE).Tables("dtUnitCost").Rows(0)("CostID")), 100D, 10D, 0D, 0D, Today, "", NONE)
            ' The order's line is read as the first row of dtPurchaseID from 選採購訂單_沒開始接收. 增材料接收
            ' needs it to tie the receipt of 100 to that line.
            Dim iPurchaseID As Integer = CInt(.選採購訂單_沒開始接收(iPurchaseInstID).Tables("dtPurchaseID").Rows(0)("PurchaseID"))
            .新材料接收指示(iSupplierID, 1, ORG, "DO-1", Today, "", False, NONE)
            iReceiveInstID = .piReceiveInstID
            .增材料接收(iReceiveInstID, iPurchaseID, 100D, "", False, NONE)
            ' Both numbering series are set before the forms run. The asserts expect their first
            ' numbers, "RD0001" and "RT0001".
            .維自動號碼("Discrepancy No", ORG, "RD0001", 2, 4, NONE)
            .維自動號碼("Return No", ORG, "RT0001", 2, 4, NONE)
        End With

        ' The discrepancy: 5 of the 100 received, to be returned.
        Dim frmDiscrepancy As New frmReceivingDiscrepancy
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frmDiscrepancy, Sub()
                                                                                     With frmDiscrepancy
                                                                                         .fcbSupplierWithReceive.SelectedValue = iSupplierID
                                                                                         .fcbReceiveNo.SelectedValue = iReceiveInstID
                                                                                         ' The receipt's lines are laid out before New moves the focus to them (Mono's DataGrid).
                                                                                         Application.DoEvents()
                                                                                         ' The discrepancy quantity is typed as text, as a
                                                                                         ' user types it. chkToReturn marks the line so the
                                                                                         ' return form below can take it.
                                                                                         .btnNew.PerformClick()
                                                                                         .numDiscrepancyQuantity.Text = "5"
                                                                                         .chkToReturn.Checked = True
                                                                                         .btnAdd.PerformClick()
                                                                                     End With
                                                                                 End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The discrepancy line is found as the MaterialReceive row with a DiscrepancyInstID above
        ' 0. fcnScalar returns the first value.
        Dim iLineID As Integer = CInt(MasterFormTests.fcnScalar("SELECT ReceiveID FROM MaterialReceive WHERE DiscrepancyInstID > 0"))
        ' The line stores -5, the typed 5 taken off the 100 received.
        Assert.Equal(-5D, CDec(MasterFormTests.fcnScalar("SELECT ReceiveQuantity FROM MaterialReceive WHERE ReceiveID = @ID", "@ID", iLineID)))
        Assert.Equal("RD0001", CStr(MasterFormTests.fcnScalar("SELECT DiscrepancyNo FROM MaterialDiscrepancyInstruction")))
        Assert.False(clsEagle.查材料接收差異已處理(iLineID))

        ' The return takes it and is printed.
        Dim frmReturn As New frmDiscrepancyReturn
        alOpened = MasterFormTests.fcnRun(frmReturn, Sub()
                                                         With frmReturn
                                                             ' Only the supplier is chosen and no line is picked
                                                             ' by hand, so New and Add take the pending
                                                             ' discrepancy themselves.
                                                             .fcbSupplierWithDiscrepancy.SelectedValue = iSupplierID
                                                             .btnNew.PerformClick()
                                                             .btnAdd.PerformClick()
                                                             .btnPrint.PerformClick()
                                                         End With
                                                     End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The return is found by "RT0001", the first number of the series set up above.
        Dim iReturnInstID As Integer = clsEagle.取材料差異退還指示證("RT0001")
        Assert.True(iReturnInstID > 0)
        ' The first line of the return must be the discrepancy line recorded earlier.
        Assert.Equal(iLineID, CInt(clsEagle.選材料接收_依退還指示(iReturnInstID).Tables(0).Rows(0)("ReceiveID")))
        Assert.True(clsEagle.查材料接收差異已處理(iLineID))
        clsEagle.讀材料退還指示(iReturnInstID)
        Assert.True(clsEagle.pbReturnInstPrint)
    End Sub

    <Fact>
    Public Sub BillPayment_ThePaidAmountTyped_PaysTheBill()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("billpayment")
        Dim iSupplierID As Integer = fcnSupplier(clsEagle)
        With clsEagle
            .新供應商帳單指示(iSupplierID, 0, 1, ORG, "B-1", Today, Today.AddDays(30), "", NONE)
            ' The bill's total of 1000 is stored before the form opens, so the form loads it with
            ' the bill.
            .更供應商帳單指示總額_驗已付款(.piBillInstID, 1000D, NONE)
        End With
        Dim iBillInstID As Integer = clsEagle.piBillInstID
        ' CONFIG_HASHTABLE is reached through the type name, so it is shared state. The value set
        ' here stays for any later test in the same run.
        mdiBusinessSuite.CONFIG_HASHTABLE("FinanceToolLic") = CByte(0)

        Dim frm As New frmBillPayment
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.fcbSupplierWithBill.SelectedValue = iSupplierID
                                                                          ' The amount typed equals the whole total of 1000,
                                                                          ' so BillPaymentDone is expected to be true
                                                                          ' afterwards.
                                                                          frm.numBillInstPaid.Text = "1000"
                                                                          frm.btnPay.PerformClick()
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(1000D, CDec(MasterFormTests.fcnScalar("SELECT BillInstPaid FROM SupplierBillInstruction WHERE BillInstID = @ID", "@ID", iBillInstID)))
        Assert.True(CBool(MasterFormTests.fcnScalar("SELECT BillPaymentDone FROM SupplierBillInstruction WHERE BillInstID = @ID", "@ID", iBillInstID)))
    End Sub

End Class
