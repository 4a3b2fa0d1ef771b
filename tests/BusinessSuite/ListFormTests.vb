Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The list forms as the List menu opens them (New, Show), previewing their page on a fresh Eagle1
''' database of the SQL Server stand-in (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class ListFormTests

    ''' <summary>
    ''' These aliases keep the EagleClass calls short and tie them to the organization that
    ''' fcnNewDatabase signs the form into.
    ''' </summary>
    Private Const ORG As Short = MasterFormTests.ORG
    Private Const NONE As EagleClass.ePOP = MasterFormTests.NONE

    ''' <summary>The text of the page the form's report viewer shows.</summary>
    Friend Shared Function fcnPage(ByVal ctlParent As Control) As String
        ' Depth-first search for the first Crystal Reports PageView under ctlParent. Its text is
        ' returned as the page shown.
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is CrystalDecisions.Windows.Forms.PageView Then Return ctl.Text
            Dim sText As String = fcnPage(ctl)
            ' Nothing from a branch means no PageView was found there. An empty string would still
            ' be returned, so it stops the search.
            If sText IsNot Nothing Then Return sText
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub PurchaseOrderList_OpensFromItsMenu_AndPreviewsTheOrder()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("polist")
        With clsEagle
            .增供應商(MasterFormTests.fcnCompany(clsEagle, "Acme"), 0, ORG, 0, "", False, NONE)
            ' The supplier ID is kept in a local, because it is passed to both the cost and the
            ' order instruction below.
            Dim iSupplierID As Integer = .piSupplierID
            .增單位("kg", "Kilogram", NONE)
            .增項目(.piUnitID, 0, "", "Steel", "S-1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            ' The cost starts thirty days back, so it is in force today when the order is placed.
            .增材料成本(0, .piMaterialID, iSupplierID, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, Today.AddDays(-30), #12/31/2078#, "", NONE)
            .新採購訂單指示(iSupplierID, 0, 0, 0, 1, ORG, "PO0001", Today, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, NONE)
            ' The only cost added is the first row of table "dtUnitCost", and the order line uses
            ' that cost ID with quantity 100.
            .增採購訂單(.piPurchaseInstID, CInt(.選材料成本_非舊成本(0, NONE).Tables("dtUnitCost").Rows(0)("CostID")), 100D, 10D, 0D, 0D, Today, "", NONE)
        End With

        Dim frm As New frmPurchaseOrderList
        Dim sPage As String = Nothing
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.btnPreview.PerformClick()
                                                                          sPage = fcnPage(frm.crvReportViewer)
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The supplier is followed by the order number, then further on by the item name and
        ' quantity 100. \s+ lets the report's spacing between them vary.
        Assert.Matches("Acme\s+PO0001\s.*Steel\s+100", sPage)
    End Sub

End Class
