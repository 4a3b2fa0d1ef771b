' Tests of EagleClass's finance tool members (EagleClass.Finance.vb) on the SQL Server stand-in, each on a
' fresh Eagle1 database.

Public Class FinanceTests

    Private Const ORG As Short = 1
    Private Const EMPLOYEE As Integer = 1
    Private Const ACCOUNT_A As Short = 1
    Private Const ACCOUNT_B As Short = 2
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    ''' <summary>
    ''' NewEagle sets this; the direct connection in the deposit test reads it.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>An EagleClass on a fresh database, signed in as sa.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        Dim clsEagle As New EagleClassLibrary.EagleClass
        sDatabase = StandIn.NewDatabase("finance")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ''' <summary>500.00 paid into account A, then 200.00 moved from A to B as a remittance; returns the two transactions.</summary>
    Private Shared Function NewTransfer(ByVal clsEagle As EagleClassLibrary.EagleClass) As Integer()
        With clsEagle
            ' Each transaction carries four amounts. These calls put money in with the second and
            ' fourth (500 in) and take it out with the first and third (200 out).
            .增交易(ACCOUNT_A, 0, 0, EMPLOYEE, #3/1/2024#, "t0001", "Opening", 0D, 500D, 0D, 500D, "", False, NONE)
            .增交易(ACCOUNT_A, 0, 0, EMPLOYEE, #3/2/2024#, "t0002", "Transfer", 200D, 0D, 200D, 0D, "", False, NONE)
            ' piTransactID holds the ID of the latest transaction added, so each leg's ID is
            ' copied before the next call.
            Dim iFromTransactID As Integer = .piTransactID
            .增交易(ACCOUNT_B, 0, 0, EMPLOYEE, #3/2/2024#, "t0002", "Transfer", 0D, 200D, 0D, 200D, "", False, NONE)
            Dim iToTransactID As Integer = .piTransactID
            ' 增匯款 links the outgoing leg on A to the incoming leg on B. Both legs share the number
            ' "t0002".
            .增匯款(iFromTransactID, iToTransactID, "", NONE)
            Return New Integer() {iFromTransactID, iToTransactID}
        End With
    End Function

    <Fact>
    Public Sub Transfer_BetweenTwoAccounts_MovesTheAmountFromOneBalanceToTheOther()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim aTransact() As Integer = NewTransfer(clsEagle)
        With clsEagle
            Assert.True(.pbSuccess)
            ' 500 in minus 200 out leaves 300 on A, and B holds the 200 received.
            Assert.Equal(300D, .算戶口結存(ACCOUNT_A))
            Assert.Equal(200D, .算戶口結存(ACCOUNT_B))
            Assert.True(.查交易_已使用(aTransact(0)))
            ' The number "t0002" on that day counts as used on the pair of accounts.
            Assert.True(.查交易號碼_已使用(ACCOUNT_A, ACCOUNT_B, #3/2/2024#, "t0002"))
        End With
    End Sub

    <Fact>
    Public Sub Voucher_OnATransferTransaction_HasItsAmount_AndIsPrintedOnce()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim aTransact() As Integer = NewTransfer(clsEagle)
        With clsEagle
            Assert.False(.查交易_已憑單(aTransact(0), aTransact(1)))
            ' Voucher "p0001" on the outgoing leg covers the transfer. Both legs then count as
            ' vouchered, and its amount is the 200 moved.
            .增憑單(aTransact(0), EMPLOYEE, ORG, #3/2/2024#, "p0001", 0, "", "", "", "", False, NONE)
            Assert.True(.pbSuccess)
            Assert.True(.查交易_已憑單(aTransact(0), aTransact(1)))
            Assert.Equal(200D, .算交易款額(aTransact(0)))

            Dim iVoucherID As Integer = .取憑單證("p0001")
            Assert.False(.查交易憑單_已列印(aTransact(0), aTransact(1)))
            ' Marking the voucher printed sets pbVoucherPrint, and both legs then report a printed
            ' voucher.
            .標憑單已列印(iVoucherID, True)
            .讀憑單(iVoucherID)
            Assert.True(.pbVoucherPrint)
            Assert.True(.查交易憑單_已列印(aTransact(0), aTransact(1)))

            ' A second voucher with the same number is refused.
            .增憑單(aTransact(1), EMPLOYEE, ORG, #3/2/2024#, "p0001", 0, "", "", "", "", True, NONE)
            ' The second voucher reuses "p0001", so it sets pbExist, and the incoming leg stays
            ' without a printed voucher.
            Assert.True(.pbExist)
            Assert.False(.查交易憑單_已列印(aTransact(1)))
        End With
    End Sub

    <Fact>
    Public Sub OrderDeposit_UsedOnItsInvoice_AndTheRestCollected_SettlesTheInvoice()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        ' This test needs an Account row of its own (currency 0, organization 1), inserted on a
        ' direct connection.
        Using cnConnection As New SqlClient.SqlConnection(StandIn.SaConnectionString(sDatabase))
            cnConnection.Open()
            Call New SqlClient.SqlCommand("INSERT INTO Account (CurrencyID, OrganizationID, AccountName) VALUES (0, 1, 'Bank')", cnConnection).ExecuteNonQuery()
        End Using
        With clsEagle
            ' An order of 10 at 10.00 (no discount or tax: 100.00) with a deposit of 30.00, delivered in full.
            .增產品價格(0, 1, 1, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #1/1/2024#, #12/31/2078#, "", NONE)
            .新客戶訂單指示(1, 0, 0, 0, EMPLOYEE, ORG, "c0001", #3/2/2024#, 0D, 0D, "", 1, 0, "", "", "", 1, 0, "", "", "", "", False, NONE)
            Dim iOrderInstID As Integer = .piOrderInstID
            .增客戶訂單(iOrderInstID, 1, 10D, 10D, 0D, 0D, #3/20/2024#, "", False, NONE)
            .增交易(ACCOUNT_A, 1, 0, EMPLOYEE, #3/2/2024#, "t0001", "Deposit", 0D, 30D, 0D, 30D, "", False, NONE)
            ' 增攤付 ties the 30.00 deposit transaction to the order instruction. The invoice made
            ' from that order then shows 30.00 of allocations.
            .增攤付(0, 0, 0, iOrderInstID, 0, 0, 0, .piTransactID, NONE)
            .新產品交貨指示(1, 0, EMPLOYEE, ORG, "d0001", #3/10/2024#, 0, "", "", "", "", NONE)
            .增產品交貨(.piDeliveryInstID, 1, 1, ORG, 10D, "", False, NONE)

            .新客戶發票指示(1, 0, EMPLOYEE, ORG, "v0001", #3/11/2024#, #4/10/2024#, 0, "", "", "", "", NONE)
            Dim iInvoiceInstID As Integer = .piInvoiceInstID
            ' The invoice takes the order's delivered line, and its total is set from
            ' 算客戶發票指示_稅後小總額.
            .增加客戶發票_依客戶訂單指示_標產品交貨_已發票及解決(iInvoiceInstID, iOrderInstID, "", NONE)
            .更客戶發票指示總額_驗已收款(iInvoiceInstID, .算客戶發票指示_稅後小總額(iInvoiceInstID), NONE)
            Assert.Equal(30D, .算客戶發票指示_指示貨幣_總攤付(iInvoiceInstID, 0))

            ' The deposit is used on the invoice (a contra transaction), then the rest is collected.
            .增交易(ACCOUNT_A, 1, 0, EMPLOYEE, #3/12/2024#, "t0002", "Use Deposit", 30D, 30D, 30D, 30D, "", True, NONE)
            .增攤付(0, 0, 0, iOrderInstID, iInvoiceInstID, 0, .piTransactID, .piTransactID, NONE)
            ' Allocated minus used on the order is 30 - 30 = 0. The invoice shows 30 used by its
            ' due date, leaving 100 - 30 = 70 owing.
            Assert.Equal(0D, .算客戶訂單指示_戶口_指示貨幣_總攤付(iOrderInstID, ACCOUNT_A, 0) - .算客戶訂單指示_戶口_指示貨幣_攤付已使用(iOrderInstID, ACCOUNT_A, 0))
            Assert.Equal(30D, .算客戶發票指示_指示貨幣_收款日_攤付已使用(0, iInvoiceInstID, ORG, #4/10/2024#, True, False, 0))
            .更客戶發票指示收款_驗已收款(0, iInvoiceInstID, ORG, #3/12/2024#, .算客戶發票指示_指示貨幣_已收款額(iInvoiceInstID, 0), NONE)
            Assert.Equal(70D, .算客戶發票指示_收款日_總餘額(1, 0, ORG, #4/10/2024#, False))

            ' Collecting the remaining 70 brings the amount received to 30 + 70 = 100 and the
            ' balance owing to 0. The account holds 30 + 70 = 100, because the contra pair nets
            ' out.
            .增交易(ACCOUNT_A, 1, 0, EMPLOYEE, #4/1/2024#, "t0003", "Collect", 0D, 70D, 0D, 70D, "", False, NONE)
            .增攤付(0, 0, 0, 0, iInvoiceInstID, 0, 0, .piTransactID, NONE)
            .更客戶發票指示收款_驗已收款(0, iInvoiceInstID, ORG, #4/1/2024#, .算客戶發票指示_指示貨幣_已收款額(iInvoiceInstID, 0), NONE)
            .讀客戶發票指示(iInvoiceInstID)
            Assert.Equal(100D, .pmInvoiceInstReceived)
            Assert.Equal(0D, .算客戶發票指示_收款日_總餘額(1, 0, ORG, #4/10/2024#, False))
            Assert.Equal(100D, .算戶口結存(ACCOUNT_A))
        End With
    End Sub

    <Fact>
    Public Sub Cheque_RecordedTwice_IsOneTransaction_AndCancellingItClearsItsAmount()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Cheque "100001" on account A, 120 out, with the last flag on in both calls.
            .維支票交易(ACCOUNT_A, 0, 0, EMPLOYEE, #3/4/2024#, "100001", "Supplier", 120D, 0D, "", True, NONE)
            Dim iTransactID As Integer = .piTransactID
            ' Recording the same cheque number again with 150 updates the same transaction. The
            ' balance is therefore -150, not -270, and the next cheque number is "100002".
            .維支票交易(ACCOUNT_A, 0, 0, EMPLOYEE, #3/4/2024#, "100001", "Supplier", 150D, 0D, "", True, NONE)
            Assert.Equal(iTransactID, .piTransactID)
            Assert.Equal(-150D, .算戶口結存(ACCOUNT_A))
            Assert.Equal("100002", .取下支票號碼(ACCOUNT_A))

            ' Cancelling sets the cheque's amount to 0, which brings the balance back to 0.
            .取消支票交易(iTransactID, EMPLOYEE, "** CANCELLED **", "** CANCELLED **", NONE)
            Assert.Equal(0D, .算戶口結存(ACCOUNT_A))
            Assert.Equal(0D, .算交易款額(iTransactID))
        End With
    End Sub

    <Fact>
    Public Sub Conversion_BetweenTwoCurrencies_UsesTheRatesInForceOnTheDate()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Local currency 1 unit = 1; USD = 8.00 local from 1/1/2024, 7.50 from 3/1/2024; EUR = 10.00 local from 1/1/2024.
            .新貨幣兌換(0, "US$", "US Dollar", "Cent", 8D, #1/1/2024#, NONE)
            Dim iUSD As Short = .piCurrencyID
            .新貨幣兌換(0, "EUR", "Euro", "Cent", 10D, #1/1/2024#, NONE)
            Dim iEUR As Short = .piCurrencyID
            Assert.True(.pbSuccess)
            .換兌換(iUSD, 7.5D, #3/1/2024#, NONE)

            ' Before the second rate, 100 EUR = 1000 local = 1000 / 8 = 125 USD. After it, 100 USD
            ' = 750 local = 750 / 10 = 75 EUR. Currency 0 is local, so 100 USD gives 800 at the
            ' first rate, and a currency against itself gives 1.
            Assert.Equal(125D, .算日期之貨幣兌換(iEUR, 100D, iUSD, #2/15/2024#))
            Assert.Equal(75D, .算日期之貨幣兌換(iUSD, 100D, iEUR, #3/15/2024#))
            Assert.Equal(800D, .算日期之貨幣兌換(iUSD, 100D, 0, #2/15/2024#))
            Assert.Equal(1D, .算日期之貨幣兌換率(iUSD, iUSD, #3/15/2024#))
        End With
    End Sub

    <Fact>
    Public Sub Transaction_WithANumberUsedOnTheAccount_IsRefused()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        NewTransfer(clsEagle)
        With clsEagle
            ' Kept to check that the refused call leaves piTransactID as it was.
            Dim iLastTransactID As Integer = .piTransactID
            ' "t0001" is already used on account A, so the call sets pbExist and fails, and the
            ' balance stays at 300.
            .增交易(ACCOUNT_A, 0, 0, EMPLOYEE, #3/3/2024#, "t0001", "Again", 0D, 50D, 0D, 50D, "", False, NONE)
            Assert.True(.pbExist)
            Assert.False(.pbSuccess)
            Assert.Equal(iLastTransactID, .piTransactID)
            Assert.Equal(300D, .算戶口結存(ACCOUNT_A))
        End With
    End Sub

End Class
