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
        ' The account is inserted with raw SQL, and SCOPE_IDENTITY returns its new ID in the same
        ' batch; CShort fits the Short account IDs used below. The number is the name plus "-001",
        ' for example "Cash" gives "Cash-001". CurrencyID 1 matches the riInstCurrencyID = 1 that
        ' the instalment tests pass.
        Return CShort(oOrg.fcnSql("INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, OrganizationID, AccountName, AccountNo) VALUES (1, @CompanyID, 1, 0, @Name, @No); SELECT SCOPE_IDENTITY()", _
                                  "@CompanyID", oOrg.CompanyID, "@Name", sName, "@No", sName & "-001"))
    End Function

    <Fact>
    Public Sub Instalment_ACollectionOfASale_GivesTheCollectedTotal_AndUpdatesTheSale()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("instal")
        Dim iAccountID As Short = fcnNewAccount(oOrg, "Cash")
        Dim iSaleInstID As Integer = CInt(oOrg.fcnSql("INSERT INTO ProductSaleInstruction (CurrencyID, OrganizationID, SaleNo, SaleDate, SaleInstAmount) VALUES (1, 0, 's0001', @Date, 250); SELECT SCOPE_IDENTITY()", "@Date", Today))
        ' Sign-in happens after the direct inserts and before the form is created.
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        ' rmInstAmount equals the sale's 250, and no amount is typed in numPayCollect. The
        ' expected credit of 250 therefore comes from the amount the form was opened with.
        Dim frm As New frmInstalment With {.riSaleInstID = iSaleInstID, .riInstCurrencyID = 1, .rmInstAmount = 250D}
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         ' This fcnRun takes only a lambda, so the form is
                                                                         ' shown inside it, unlike MasterFormTests.fcnRun,
                                                                         ' which is handed the form.
                                                                         frm.Show()
                                                                         frm.dcbToTransactionDescription.Text = "Sale s0001"
                                                                         frm.fcbToAccountNo.SelectedValue = iAccountID
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Assert.Equal(250D, frm.rdTotalInstCredit)
        ' The Instalment row is joined to its Transact row by ToTransactID. Exactly one row must
        ' credit 250 to the chosen account for this sale.
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Instalment i INNER JOIN Transact t ON i.ToTransactID = t.TransactID WHERE i.SaleInstID = @ID AND t.AccountID = @AccountID AND t.TransactCredit = 250", _
                                         "@ID", iSaleInstID, "@AccountID", iAccountID)))
        Assert.Equal(250D, CDec(oOrg.fcnSql("SELECT SaleInstReceived FROM ProductSaleInstruction WHERE SaleInstID = @ID", "@ID", iSaleInstID)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Instalment_ADepositOfACustomerOrder_IsKeptOnTheOrder_AndShownOnItsSheet()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("deposit")
        Dim iAccountID As Short = fcnNewAccount(oOrg, "Cash")
        Dim clsEagle As EagleClassLibrary.EagleClass = oOrg.fcnEagle()
        Dim iOrderInstID As Integer
        With clsEagle
            .增客戶(oOrg.CompanyID, 1, 0, 0, "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
            ' The customer ID read from piCustomerID is passed in each customer slot of the order,
            ' and the order's ID is read back straight after.
            .新客戶訂單指示(.piCustomerID, 0, 0, 0, oOrg.EmployeeID, 0, "c0001", Today, 0D, 0D, "", .piCustomerID, 0, "", "", "", .piCustomerID, 0, "", "", "", "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
            iOrderInstID = .piOrderInstID
            Dim iCustomerID As Integer = .piCustomerID
            ' One line of 10 x 10.00, at the price of an offer to the customer.
            .增單位("pc", "Piece", EagleClassLibrary.EagleClass.ePOP.NONE)
            .增項目(.piUnitID, 0, "", "Widget", "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
            .增產品(.piItemID, 0, 0, "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
            .新產品出價(iCustomerID, 0, 0, 0, oOrg.EmployeeID, 0, "o0001", Today, 0, "", 0D, 0D, "", EagleClassLibrary.EagleClass.ePOP.NONE)
            ' The price of 10 is tied to the offer just made and the product read from
            ' piProductID, so this must follow 新產品出價 and 增產品.
            .增產品價格(.piOfferID, .piProductID, iCustomerID, 0, 1, 10D, 0D, 0D, 1D, 0D, 0, Today, #12/31/2078#, "", EagleClassLibrary.EagleClass.ePOP.NONE)
            ' The price ID comes from the first row of the dtUnitPrice table for the offer. The
            ' line is 10 × 10.00 = 100.
            .增客戶訂單(iOrderInstID, CInt(.選產品價格_非舊價格(.piOfferID, EagleClassLibrary.EagleClass.ePOP.NONE).Tables("dtUnitPrice").Rows(0)("PriceID")), 10D, 10D, 0D, 0D, Today, "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
            ' The order total of 100 is set directly, so the deposit below can be checked against
            ' a known total.
            .更客戶訂單指示總額(iOrderInstID, 100D, EagleClassLibrary.EagleClass.ePOP.NONE)
        End With
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        ' Customer Order's Deposit button opens the form so.
        Dim frm As New frmInstalment With {.riOrderInstID = iOrderInstID, .riFromCompanyID = oOrg.CompanyID, .riInstCurrencyID = 1, .rmInstAmount = 100D}
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         frm.dcbToTransactionDescription.Text = "Deposit for CO# c0001"
                                                                         frm.fcbToAccountNo.SelectedValue = iAccountID
                                                                         ' A part deposit of 30 is typed over the 100 passed
                                                                         ' in rmInstAmount. Both the form total and the
                                                                         ' order's deposit are expected to be 30, not 100.
                                                                         frm.numPayCollect.Text = "30"
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)
        frm.Close()
        Assert.Empty(alOpened)
        Assert.Equal(30D, frm.rdTotalInstCredit)
        clsEagle.讀客戶訂單指示(iOrderInstID)
        Assert.Equal(30D, clsEagle.pmOrderInstDeposit)

        ' A new GUID gives the sheet its own parameter file path in the temp folder for this run.
        mdiBusinessSuite.PARAMETER_PATH = Path.Combine(Path.GetTempPath(), "deposit-" & Guid.NewGuid().ToString("N") & ".bin")
        Dim frmSheet As New frmCustomerOrderSheet With {.riCustomerID = clsEagle.piCustomerID, .riOrderInstID = iOrderInstID}
        Dim sPage As String = Nothing
        alOpened = AdministrationTests.fcnRun(Sub()
                                                  frmSheet.Show()
                                                  ' fcnPage reads the text of the viewer's page while
                                                  ' the sheet is shown. The regex then needs
                                                  ' "Deposit", whitespace, and "30.00".
                                                  sPage = ListFormTests.fcnPage(frmSheet.crvReportViewer)
                                              End Sub)
        frmSheet.Close()
        Assert.Empty(alOpened)
        Assert.Matches("Deposit\s+30\.00", sPage)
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
                                                                         ' Only the From debit is typed. The join below
                                                                         ' expects a To credit of 120 as well, so the form
                                                                         ' fills the To side from the From side.
                                                                         frm.numFromDebit.Text = "120"
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Remittance r INNER JOIN Transact f ON r.FromTransactID = f.TransactID INNER JOIN Transact t ON r.ToTransactID = t.TransactID " & _
                                         "WHERE f.AccountID = @FromID AND f.TransactDebit = 120 AND t.AccountID = @ToID AND t.TransactCredit = 120", "@FromID", iFromID, "@ToID", iToID)))
        Dim clsEagle As EagleClassLibrary.EagleClass = oOrg.fcnEagle()
        ' The debit of 120 leaves the Bank at -120, and the credit leaves Cash at +120.
        Assert.Equal(-120D, clsEagle.算戶口結存(iFromID))
        Assert.Equal(120D, clsEagle.算戶口結存(iToID))
        ' After a save, Add is disabled until the form has new input.
        Assert.False(frm.btnAdd.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Remittance_AToNumberUsedOnTheToAccount_LeavesNoTransferOutPosted()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("remitused")
        Dim iFromID As Short = fcnNewAccount(oOrg, "Bank")
        Dim iToID As Short = fcnNewAccount(oOrg, "Cash")
        oOrg.fcnEagle().增交易(iToID, 0, 0, 0, Today, "R-1", "Cash sale", 0D, 50D, 0D, 50D, "", False, EagleClassLibrary.EagleClass.ePOP.NONE)
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmRemittance
        AdministrationTests.fcnRun(Sub()
                                       frm.Show()
                                       frm.fcbFromAccountNo.SelectedValue = iFromID
                                       frm.fcbToAccountNo.SelectedValue = iToID
                                       frm.txtToTransactNo.Text = "R-1"
                                       frm.dcbFromTransactionDescription.Text = "To cash"
                                       frm.dcbToTransactionDescription.Text = "From bank"
                                       frm.numFromDebit.Text = "120"
                                       frm.btnAdd.PerformClick()
                                       frm.Close()
                                   End Sub, "Yes")

        ' The Cash account refuses the number it holds already, so the Bank keeps no transfer out either.
        Assert.Equal(0, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Transact WHERE AccountID = @FromID", "@FromID", iFromID)))
        ' Cash still holds only the transaction added in setup.
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM Transact WHERE AccountID = @ToID", "@ToID", iToID)))
    End Sub

    <Fact>
    Public Sub MaterialBuy_AddOnABuy_AddsTheLine_AndItsAmount()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("buy")
        Dim iUnitID As Short = CShort(oOrg.fcnSql("INSERT INTO Unit (UnitSign, UnitName) VALUES ('pc', 'Piece'); SELECT SCOPE_IDENTITY()"))
        Dim iItemID As Integer = CInt(oOrg.fcnSql("INSERT INTO Item (UnitID, ItemName) VALUES (@UnitID, 'Screw'); SELECT SCOPE_IDENTITY()", "@UnitID", iUnitID))
        Dim iMaterialID As Integer = CInt(oOrg.fcnSql("INSERT INTO Material (ItemID, OrganizationID) VALUES (@ItemID, 0); SELECT SCOPE_IDENTITY()", "@ItemID", iItemID))
        ' The only material has a cost of 2.5 with a minimum quantity of 1. The line below expects
        ' that cost on the buy.
        oOrg.fcnSql("INSERT INTO UnitCost (MaterialID, OrganizationID, CurrencyID, Cost, MaterialMOQ, CostWEFrom, CostWETill) VALUES (@MaterialID, 0, 1, 2.5, 1, @From, @Till)", _
                    "@MaterialID", iMaterialID, "@From", #1/1/2000#, "@Till", #12/31/2078#)
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmMaterialBuy
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         ' No material is chosen after New, so the form fills
                                                                         ' in the one material on its own; the assert below
                                                                         ' finds it by iMaterialID.
                                                                         frm.btnNew.PerformClick()
                                                                         frm.numBuyQuantity.Text = "40"
                                                                         frm.btnAdd.PerformClick()
                                                                     End Sub)

        Assert.Empty(alOpened)
        Dim iBuyInstID As Integer = CInt(frm.fcbBuyNo.SelectedValue)
        Assert.True(iBuyInstID > 0)
        Assert.Equal(1, CInt(oOrg.fcnSql("SELECT COUNT(*) FROM MaterialBuy WHERE BuyInstID = @ID AND MaterialID = @MaterialID AND BuyQuantity = 40 AND BuyCost = 2.5", _
                                         "@ID", iBuyInstID, "@MaterialID", iMaterialID)))
        ' The buy's amount is 40 × 2.5 = 100, stored on the instruction.
        Assert.Equal(100D, CDec(oOrg.fcnSql("SELECT BuyInstAmount FROM MaterialBuyInstruction WHERE BuyInstID = @ID", "@ID", iBuyInstID)))
        ' The grid shows the single line that was added.
        Assert.Equal(1, frm.grdMaterialBuy.RowCount)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Instalment_ThePayAmountCleared_ThenANewTransactionDate_LeavesTheAmountsAlone()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("instaldate")
        Dim iAccountID As Short = fcnNewAccount(oOrg, "Cash")
        Dim iSaleInstID As Integer = CInt(oOrg.fcnSql("INSERT INTO ProductSaleInstruction (CurrencyID, OrganizationID, SaleNo, SaleDate, SaleInstAmount) VALUES (1, 0, 's0001', @Date, 250); SELECT SCOPE_IDENTITY()", "@Date", Today))
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmInstalment With {.riSaleInstID = iSaleInstID, .riInstCurrencyID = 1, .rmInstAmount = 250D}
        ' The flag starts as True, so the assert fails if the read inside the run never happens.
        Dim bAddEnabled As Boolean = True
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         frm.fcbToAccountNo.SelectedValue = iAccountID
                                                                         ' The pay amount is cleared before the date changes.
                                                                         ' Add must stay disabled, and the only dialog is the
                                                                         ' question asked on Close.
                                                                         frm.numPayCollect.Text = ""
                                                                         frm.dteToTransactDate.Value = Today.AddDays(1)
                                                                         bAddEnabled = frm.btnAdd.Enabled
                                                                         frm.Close()
                                                                     End Sub, "Yes")

        ' Only the question on leaving the unsaved change.
        Assert.Equal(1, alOpened.Count)
        Assert.False(bAddEnabled)
    End Sub

    <Fact>
    Public Sub MaterialBuy_AnotherReceptionOrganization_IsAnUnsavedChange_AskedOnExit()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("buyreception")
        Dim iCompanyID As Integer = CInt(oOrg.fcnSql("INSERT INTO Company (CompanyName) VALUES ('Branch'); SELECT SCOPE_IDENTITY()"))
        ' A second organization, ID 1, gets its own company, so the reception box has a value
        ' other than the default to choose.
        oOrg.fcnSql("INSERT INTO Organization (OrganizationID, CompanyID, CurrencyID) VALUES (1, @CompanyID, 1)", "@CompanyID", iCompanyID)
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmMaterialBuy
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub()
                                                                         frm.Show()
                                                                         ' Choosing the other organization is the only change
                                                                         ' made. Close then asks one question, which is
                                                                         ' answered "Yes".
                                                                         frm.fcbReceptionOrganization.SelectedValue = CShort(1)
                                                                         frm.Close()
                                                                     End Sub, "Yes")

        Assert.Equal(1, alOpened.Count)
        ' After "Yes", the form has closed and been disposed.
        Assert.True(frm.IsDisposed)
    End Sub

End Class
