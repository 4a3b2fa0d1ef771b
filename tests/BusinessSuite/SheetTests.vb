Imports Business_Suite

''' <summary>
''' The program's sheets (Reports/Sheets.vb) shown as its sheet forms show them (RalleTro.ReportViewer over the
''' SQL Server stand-in, AdministrationTests' form data), read as the page's text.
''' </summary>
<Collection("Business Suite forms")>
Public Class SheetTests

    ''' <summary>The page the viewer shows of rptSheet with the selection sSelection.</summary>
    Private Shared Function fcnPage(ByVal rptSheet As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal sSelection As String) As String
        ' The viewer is only needed for this one read; ListFormTests.fcnPage takes its page text
        ' before the Using block disposes it.
        Using crvReport As New Global.RalleTro.ReportViewer
            With crvReport
                .ServerName = StandIn.ServerName
                .Database = mdiBusinessSuite.DATABASE
                ' The viewer signs in as sa with the StandIn password against the database named
                ' by mdiBusinessSuite.DATABASE, so the report reads the rows the test writes
                ' there.
                .UserID = "sa"
                .Password = StandIn.SaPassword
                .ReportName = rptSheet
                .SelectionFormula = sSelection
                ' CrystalReportSetting is called after every setting above is assigned, and the
                ' page is read only after it.
                .CrystalReportSetting()
            End With
            Return ListFormTests.fcnPage(crvReport)
        End Using
    End Function

    <Fact>
    Public Sub DiscrepancyReturn_PrintsTheQuantityReturned_AndTheInvoiceHeadsItsLineAmountAmount()
        ' Each insert below returns its new id through SCOPE_IDENTITY, which the next row uses:
        ' supplier, then item and material, then purchase order and return instruction.
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("sheet")
        Dim iSupplierID As Integer = CInt(oOrg.fcnSql("INSERT INTO Supplier (CompanyID) VALUES (@CompanyID); SELECT SCOPE_IDENTITY()", "@CompanyID", oOrg.CompanyID))
        Dim iItemID As Integer = CInt(oOrg.fcnSql("INSERT INTO Item (ItemName, ItemNo) VALUES ('Steel', 'S-1'); SELECT SCOPE_IDENTITY()"))
        Dim iMaterialID As Integer = CInt(oOrg.fcnSql("INSERT INTO Material (ItemID) VALUES (@ItemID); SELECT SCOPE_IDENTITY()", "@ItemID", iItemID))
        Dim iPurchaseID As Integer = CInt(oOrg.fcnSql("INSERT INTO PurchaseOrder (MaterialID, PurchaseQuantity) VALUES (@MaterialID, 100); SELECT SCOPE_IDENTITY()", "@MaterialID", iMaterialID))
        Dim iReturnInstID As Integer = CInt(oOrg.fcnSql("INSERT INTO MaterialReturnInstruction (SupplierID, ReturnNo) VALUES (@SupplierID, 'RT0001'); SELECT SCOPE_IDENTITY()", "@SupplierID", iSupplierID))
        ' A discrepancy line is kept as a negative receipt: 5 found wrong and returned.
        oOrg.fcnSql("INSERT INTO MaterialReceive (PurchaseID, ReceiveQuantity, DiscrepancyInstID, ToReturn, ReturnInstID) VALUES (@PurchaseID, -5, 1, 1, @ReturnInstID)", _
                    "@PurchaseID", iPurchaseID, "@ReturnInstID", iReturnInstID)

        ' Selecting by the new ReturnInstID limits the sheet to this test's return.
        Dim sReturn As String = fcnPage(New shDiscrepancyReturn, "{MaterialReturnInstruction.ReturnInstID}=" & iReturnInstID)
        ' The invoice is shown with a selection of id 0, and only its column heading is checked,
        ' not any row.
        Dim sInvoice As String = fcnPage(New shCustomerInvoice, "{CustomerInvoiceInstruction.InvoiceInstID}=0")

        ' (?m) lets ^ and $ match at each line; the row must be item name, item number and 5,
        ' optionally with decimal zeros such as 5.00, although the stored receipt quantity is -5.
        Assert.Matches("(?m)^Steel\s+S-1\s+5(\.0+)?\s*$", sReturn)
        ' The heading's columns must appear in this order, with any spacing between them.
        Assert.Matches("(?m)^Delivery No\.\s*Product\s+Item No\.\s+Quantity\s+Unit\s+Price\s+Fee\s+Amount\s*$", sInvoice)
    End Sub

End Class
