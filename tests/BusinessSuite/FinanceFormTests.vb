Imports Business_Suite

''' <summary>
''' The finance tool and buying forms as their users work them: a collection of a product sale, a
''' transfer between two accounts and a line of a material buy, each on a fresh database of the SQL
''' Server stand-in, signed in as sa (AdministrationTests' form run and data).
''' </summary>
<Collection("Business Suite forms")>
Public Class FinanceFormTests

    ''' <summary>An account of the head office in its local currency.</summary>
    Private Shared Function fcnNewAccount(ByVal oOrg As AdministrationTests.FormData, ByVal sName As String) As Short
        Return CShort(oOrg.fcnSql("INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, OrganizationID, AccountName, AccountNo) VALUES (1, @CompanyID, 1, 0, @Name, @No); SELECT SCOPE_IDENTITY()", _
                                  "@CompanyID", oOrg.CompanyID, "@Name", sName, "@No", sName & "-001"))
    End Function

    <Fact>
    Public Sub Instalment_ACollectionOfASale_GivesTheCollectedTotal_AndUpdatesTheSale()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("instal")
        Dim iAccountID As Short = fcnNewAccount(oOrg, "Cash")
        Dim iSaleInstID As Integer = CInt(oOrg.fcnSql("INSERT INTO ProductSaleInstruction (CurrencyID, OrganizationID, SaleNo, SaleDate, SaleInstAmount) VALUES (1, 0, 's0001', @Date, 250); SELECT SCOPE_IDENTITY()", "@Date", Today))
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmInstalment With {.riSaleInstID = iSaleInstID, .riInstCurrencyID = 1, .rmInstAmount = 250D}
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         frm.dcbToTransactionDescription.Text = "Sale s0001"
                                                                         frm.fcbToAccountNo.SelectedValue = iAccountID
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Assert.Equal(250D, frm.rdTotalInstCredit)
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Instalment i INNER JOIN Transact t ON i.ToTransactID = t.TransactID WHERE i.SaleInstID = @ID AND t.AccountID = @AccountID AND t.TransactCredit = 250", _
                                         "@ID", iSaleInstID, "@AccountID", iAccountID)))
        Assert.Equal(250D, CDec(oOrg.fcnSql("SELECT SaleInstReceived FROM ProductSaleInstruction WHERE SaleInstID = @ID", "@ID", iSaleInstID)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Remittance_ATransferBetweenTwoAccounts_AddsTwoTransactionsAndTheRemittance()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("remit")
        Dim iFromID As Short = fcnNewAccount(oOrg, "Bank")
        Dim iToID As Short = fcnNewAccount(oOrg, "Cash")
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmRemittance
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         frm.fcbFromAccountNo.SelectedValue = iFromID
                                                                         frm.fcbToAccountNo.SelectedValue = iToID
                                                                         frm.dcbFromTransactionDescription.Text = "To cash"
                                                                         frm.dcbToTransactionDescription.Text = "From bank"
                                                                         frm.numFromDebit.Text = "120"
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Remittance r INNER JOIN Transact f ON r.FromTransactID = f.TransactID INNER JOIN Transact t ON r.ToTransactID = t.TransactID " & _
                                         "WHERE f.AccountID = @FromID AND f.TransactDebit = 120 AND t.AccountID = @ToID AND t.TransactCredit = 120", "@FromID", iFromID, "@ToID", iToID)))
        Dim clsEagle As EagleClassLibrary.EagleClass = oOrg.fcnEagle()
        Assert.Equal(-120D, clsEagle.算戶口結存(iFromID))
        Assert.Equal(120D, clsEagle.算戶口結存(iToID))
        Assert.False(frm.btnAdd.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub MaterialBuy_AddOnABuy_AddsTheLine_AndItsAmount()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("buy")
        Dim iUnitID As Short = CShort(oOrg.fcnSql("INSERT INTO Unit (UnitSign, UnitName) VALUES ('pc', 'Piece'); SELECT SCOPE_IDENTITY()"))
        Dim iItemID As Integer = CInt(oOrg.fcnSql("INSERT INTO Item (UnitID, ItemName) VALUES (@UnitID, 'Screw'); SELECT SCOPE_IDENTITY()", "@UnitID", iUnitID))
        Dim iMaterialID As Integer = CInt(oOrg.fcnSql("INSERT INTO Material (ItemID, OrganizationID) VALUES (@ItemID, 0); SELECT SCOPE_IDENTITY()", "@ItemID", iItemID))
        oOrg.fcnSql("INSERT INTO UnitCost (MaterialID, OrganizationID, CurrencyID, Cost, MaterialMOQ, CostWEFrom, CostWETill) VALUES (@MaterialID, 0, 1, 2.5, 1, @From, @Till)", _
                    "@MaterialID", iMaterialID, "@From", #1/1/2000#, "@Till", #12/31/2078#)
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmMaterialBuy
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         frm.btnNew.PerformClick()
                                                                         frm.numBuyQuantity.Text = "40"
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Dim iBuyInstID As Integer = CInt(frm.fcbBuyNo.SelectedValue)
        Assert.True(iBuyInstID > 0)
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM MaterialBuy WHERE BuyInstID = @ID AND MaterialID = @MaterialID AND BuyQuantity = 40 AND BuyCost = 2.5", _
                                         "@ID", iBuyInstID, "@MaterialID", iMaterialID)))
        Assert.Equal(100D, CDec(oOrg.fcnSql("SELECT BuyInstAmount FROM MaterialBuyInstruction WHERE BuyInstID = @ID", "@ID", iBuyInstID)))
        Assert.Equal(1, frm.grdMaterialBuy.RowCount)
        frm.Close()
    End Sub

End Class
