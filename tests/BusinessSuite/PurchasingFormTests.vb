Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The purchasing and warehousing forms as their users work them (material buy, stock transfer, supplier
''' bill list), each on a fresh Eagle1 database of the SQL Server stand-in (MasterFormTests.fcnNewDatabase /
''' fcnRun); the rows a form needs first are written through EagleClass as the editors write them.
''' </summary>
<Collection("Business Suite forms")>
Public Class PurchasingFormTests

    ''' <summary>
    ''' Copies of MasterFormTests' organization and ePOP values, passed to every EagleClass call in
    ''' these tests.
    ''' </summary>
    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    <Fact>
    Public Sub MaterialBuy_TwoQuotedMaterials_AreBoughtAndOneCorrected_AndTheListPrintsThem()
        ' Each 增... call leaves the new row's ID in a pi property (piUnitID, piItemID,
        ' piMaterialID, piQuoteID), which the next call reads, so the order of the calls below
        ' matters.
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("buyquote")
        Dim iSupplierID, iScrewID, iNutID As Integer
        With clsEagle
            .增供應商(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            iSupplierID = .piSupplierID
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Screw", "", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            iScrewID = .piMaterialID
            ' piItemID and piMaterialID now take the Nut's IDs; the Screw's material ID was saved
            ' in iScrewID before they were overwritten.
            .增項目(.piUnitID, 0, "", "Nut", "", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            iNutID = .piMaterialID
            ' Material Quotation: a quotation of the supplier with a cost of each material.
            .新材料報價(iSupplierID, 0, 0, 1, ORG, "q0001", Today, 0, 0D, 0D, "", NONE)
            ' Both costs, 2.5 for the Screw and 0.5 for the Nut, go on the quotation just made
            ' through piQuoteID, with the same literal end date long after Today.
            .增材料成本(.piQuoteID, iScrewID, iSupplierID, ORG, 0, 2.5D, 0D, 0D, 1D, 0D, 0, Today, #12/31/2078#, "", NONE)
            .驗供應商材料報價已舊(iScrewID, iSupplierID, ORG, False)
            .增材料成本(.piQuoteID, iNutID, iSupplierID, ORG, 0, 0.5D, 0D, 0D, 1D, 0D, 0, Today, #12/31/2078#, "", NONE)
            .驗供應商材料報價已舊(iNutID, iSupplierID, ORG, False)
        End With

        Dim frm As New frmMaterialBuy
        Dim iBuyInstID As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Supplier and quote box are set before btnNew, as a
                                                                          ' user would; the new buy number is then the
                                                                          ' selected value of fcbBuyNo, kept for the database
                                                                          ' checks.
                                                                          frm.fcbSupplier.SelectedValue = iSupplierID
                                                                          frm.chkSupplierQuote.Checked = True
                                                                          frm.btnNew.PerformClick()
                                                                          iBuyInstID = CInt(frm.fcbBuyNo.SelectedValue)
                                                                          ' Rows 0 and 1 of the cost grid are the two quoted
                                                                          ' materials; each is added with quantity 10, making
                                                                          ' two MaterialBuy rows.
                                                                          For iRow As Integer = 0 To 1
                                                                              frm.grdMaterialCost.CurrentRowIndex = iRow
                                                                              frm.numBuyQuantity.Text = "10"
                                                                              frm.btnAdd.PerformClick()
                                                                          Next
                                                                          ' Row 0 of the bought list is corrected to 4, so the
                                                                          ' buy should end with one row at 4 and one at 10.
                                                                          frm.grdMaterialBuy.CurrentRowIndex = 0
                                                                          frm.numBuyQuantity.Text = "4"
                                                                          frm.btnCorrect.PerformClick()
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.True(iBuyInstID > 0)
        ' A count of 2 shows Correct changed a row rather than adding one; a MIN of 4 shows the
        ' correction was saved (10 and 4 give 4).
        Assert.Equal(2, CInt(MasterFormTests.fcnScalar("SELECT COUNT(*) FROM MaterialBuy WHERE BuyInstID = @ID", "@ID", iBuyInstID)))
        Assert.Equal(4D, CDec(MasterFormTests.fcnScalar("SELECT MIN(BuyQuantity) FROM MaterialBuy WHERE BuyInstID = @ID", "@ID", iBuyInstID)))

        Dim frmList As New frmMaterialBuyList
        Dim sPage As String = Nothing
        alOpened = MasterFormTests.fcnRun(frmList, Sub()
                                                       frmList.btnPreview.PerformClick()
                                                       ' ListFormTests.fcnPage gives the viewer's page as
                                                       ' text, which must name both materials bought above.
                                                       sPage = ListFormTests.fcnPage(frmList.crvReportViewer)
                                                   End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Contains("Screw", sPage)
        Assert.Contains("Nut", sPage)
    End Sub

    <Fact>
    Public Sub StockTransfer_FourOfTenMoveFromTheMaterialToTheProductOfTheSameItem()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("transfer")
        Dim iMaterialID, iProductID As Integer
        With clsEagle
            ' Item Editor: one item, both a material and a product of the organization.
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Gear", "", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            iMaterialID = .piMaterialID
            ' The same piItemID goes to both 增材料 and 增產品, so one item is both a material and a
            ' product; the transfer moves stock between these two IDs.
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            iProductID = .piProductID
            ' Material Warehouse: 10 in.
            .增材料倉庫(iMaterialID, 1, ORG, Today, 10D, 0D, "", "", False, NONE)
        End With

        Dim frm As New frmStockTransfer
        Dim iListed As Integer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' RowCount is read on open, before any transfer: the
                                                                          ' one warehouse row written above.
                                                                          iListed = frm.grdWarehouse.RowCount
                                                                          ' Moving 4 of the 10: the material stock should fall
                                                                          ' to 6 and the product's current balance should be
                                                                          ' 4.
                                                                          frm.numMaterialToTransfer.Text = "4"
                                                                          frm.btnTransferToProduct.PerformClick()
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(1, iListed)
        ' 取材料庫存 gives the material's stock after the move: 10 − 4 = 6.
        Assert.Equal(6D, clsEagle.取材料庫存(iMaterialID, ORG))
        ' OldRecord = 0 picks the product's current ProductStore row, so the scalar is its balance
        ' after the transfer.
        Assert.Equal(4D, CDec(MasterFormTests.fcnScalar("SELECT ProductBalance FROM ProductStore WHERE ProductID = @ID AND OldRecord = 0", "@ID", iProductID)))
    End Sub

    <Fact>
    Public Sub SupplierBillList_ListsABillSavedBySupplierBill_WithItsTotal()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("billlist")
        With clsEagle
            .增供應商(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            ' What Supplier Bill saves: the bill, then its total.
            .新供應商帳單指示(.piSupplierID, 0, 1, ORG, "B-101", Today, Today, "", NONE)
            .更供應商帳單指示總額_驗已付款(.piBillInstID, 101D, NONE)
        End With

        Dim frm As New frmSupplierBillList
        Dim sPage As String = Nothing
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.btnPreview.PerformClick()
                                                                          sPage = ListFormTests.fcnPage(frm.crvReportViewer)
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The pattern needs the bill number and then the total with two decimals; '.' in a .NET
        ' regex does not match a line feed by default, so both must fall on one line of the page,
        ' as in "B-101 ... 101.00".
        Assert.Matches("B-101.*101\.00", sPage)
    End Sub

    <Fact>
    Public Sub StockTransfer_ToAMaterialWhoseLastWarehouseDateIsLater_KeepsTheProductStock()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("transferback")
        Dim iMaterialID, iProductID As Integer
        With clsEagle
            .增單位("pc", "piece", NONE)
            .增項目(.piUnitID, 0, "", "Gear", "", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            iMaterialID = .piMaterialID
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            iProductID = .piProductID
            ' Product Store: 10 in today. Material Warehouse: 5 in tomorrow. Stock dates must run in order.
            .增產品貨倉(iProductID, 1, ORG, Today, 10D, 0D, "", "", False, NONE)
            ' The material's only warehouse row is dated tomorrow, a day after the transfer date
            ' set below, and 維選擇 then turns on the option for stock dates in sequence.
            .增材料倉庫(iMaterialID, 1, ORG, Today.AddDays(1), 5D, 0D, "", "", False, NONE)
            .維選擇(ORG, "chkInventoryDateMustSequent", True, NONE)
        End With

        Dim frm As New frmStockTransfer
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' The transfer is dated Today, before the material's
                                                                          ' last warehouse row, so with the date-sequence
                                                                          ' option on the move of 4 from product to material
                                                                          ' is expected to be refused.
                                                                          frm.dteTransferDate.Value = Today
                                                                          frm.numProductToTransfer.Text = "4"
                                                                          frm.btnTransferToMaterial.PerformClick()
                                                                      End Sub)
        ' Something must come up in fcnRun's list when the transfer is refused, and both stocks
        ' stay as written: material 5, product 10.
        Assert.NotEmpty(alOpened)
        Assert.Equal(5D, clsEagle.取材料庫存(iMaterialID, ORG))
        Assert.Equal(10D, CDec(MasterFormTests.fcnScalar("SELECT ProductBalance FROM ProductStore WHERE ProductID = @ID AND OldRecord = 0", "@ID", iProductID)))
    End Sub

End Class
