''' <summary>
''' Finance tools: account transactions and transfers between accounts (remittances), the instalments that
''' pay or collect an instruction, receipt and payment vouchers, cheques, account balances and the
''' exchange rates in force on a date.
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Result fields of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    ''' <summary>The transaction 增交易 or 維支票交易 added last.</summary>
    Public piTransactID As Integer
    Public pbVoucherPrint As Boolean

    Public pmBillInstPaid As Decimal, pmBuyInstPaid As Decimal
    Public pmInvoiceInstReceived As Decimal, pyCollectionDate As Date
    Public pmSaleInstReceived As Decimal, psCollectionNo As String = "", pbSaleCollectionDone As Boolean

    Public psRepay As String = "", ptRepayNote As String = "", pbChequeBook As Boolean
    Public piCollectionTerm As Short

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Private helpers of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    ''' <summary>
    ''' The sum, in the given currency, of the instalment transactions that the WHERE text picks. sSide is
    ''' "To" for collections (the credit of the receiving transaction) or "From" for payments (the debit of the
    ''' paying transaction); each amount is converted from its account's currency on its transaction date.
    ''' </summary>
    Private Function fcnFinInstalmentSum(ByVal sSide As String, ByVal iCurrencyID As Short, ByVal sWhere As String, _
                                         ByVal ParamArray aParameter() As Object) As Decimal
        Dim sAmount As String = "TransactCredit"
        If sSide = "From" Then sAmount = "TransactDebit"
        Dim mSum As Decimal = 0
        For Each rwAmount As DataRow In fcnDataTable("SELECT t." & sAmount & " AS Amount, t.TransactDate, COALESCE(a.CurrencyID, 0) AS CurrencyID " & _
                "FROM Instalment i INNER JOIN Transact t ON i." & sSide & "TransactID = t.TransactID LEFT JOIN Account a ON t.AccountID = a.AccountID " & _
                "WHERE " & sWhere, aParameter).Rows
            mSum += 算日期之貨幣兌換(CShort(rwAmount("CurrencyID")), fcnDecimal(rwAmount("Amount")), iCurrencyID, _
                                     CDate(fcnValue(rwAmount("TransactDate"), Today)))
        Next
        Return mSum
    End Function

    ''' <summary>SQL choosing the customer's invoices in the organization due by a date, or with CustomerID 0 the one invoice.</summary>
    Private Function fcnFinInvoicesDue(ByVal iCustomerID As Integer, ByVal bByDueDate As Boolean) As String
        If iCustomerID = 0 Then Return "InvoiceInstID = @InvoiceInstID"
        Dim sWhere As String = "CustomerID = @CustomerID AND OrganizationID = @OrganizationID AND CollectionDone = @CollectionDone"
        If bByDueDate Then sWhere &= " AND CollectionDate <= @DueBy"
        Return sWhere
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Account transactions and remittances
    '-----------------------------------------------------------------------------------------------------
#Region "Transaction and remittance"

    ''' <summary>
    ''' Adds a transaction to an account and keeps its ID in piTransactID; pbExist tells that the
    ''' transaction number is already used on the account (nothing is added then).
    ''' </summary>
    Public Sub 增交易(ByVal iAccountID As Short, ByVal iCompanyID As Integer, ByVal iPersonID As Integer, ByVal iEmployeeID As Integer, _
                      ByVal yTransactDate As Date, ByVal sTransactNo As String, ByVal sTransactionDescription As String, _
                      ByVal mSystemDebit As Decimal, ByVal mSystemCredit As Decimal, ByVal mTransactDebit As Decimal, _
                      ByVal mTransactCredit As Decimal, ByVal tTransactNote As String, ByVal bContra As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            If sTransactNo.Trim <> "" AndAlso CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Transact WHERE AccountID = @AccountID AND TransactNo = @TransactNo", _
                                                                       "@AccountID", iAccountID, "@TransactNo", sTransactNo), 0)) > 0 Then
                pbExist = True
                Throw New Exception("Transaction No '" & sTransactNo & "' already exists.")
            End If
            piTransactID = fcnInsert("INSERT INTO Transact (AccountID, CompanyID, PersonID, EmployeeID, TransactDate, TransactNo, TransactionDescription, " & _
                "SystemDebit, SystemCredit, TransactDebit, TransactCredit, TransactNote, Contra) VALUES (@AccountID, @CompanyID, @PersonID, @EmployeeID, " & _
                "@TransactDate, @TransactNo, @Description, @SystemDebit, @SystemCredit, @TransactDebit, @TransactCredit, @Note, @Contra)", _
                "@AccountID", iAccountID, "@CompanyID", iCompanyID, "@PersonID", iPersonID, "@EmployeeID", iEmployeeID, _
                "@TransactDate", yTransactDate.Date, "@TransactNo", sTransactNo, "@Description", sTransactionDescription, _
                "@SystemDebit", mSystemDebit, "@SystemCredit", mSystemCredit, "@TransactDebit", mTransactDebit, "@TransactCredit", mTransactCredit, _
                "@Note", tTransactNote, "@Contra", bContra)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增交易")
        End Try
    End Sub

    Public Sub 改交易(ByVal iTransactID As Integer, ByVal iAccountID As Short, ByVal iCompanyID As Integer, ByVal iPersonID As Integer, _
                      ByVal iEmployeeID As Integer, ByVal yTransactDate As Date, ByVal sTransactNo As String, ByVal sTransactionDescription As String, _
                      ByVal mSystemDebit As Decimal, ByVal mSystemCredit As Decimal, ByVal mTransactDebit As Decimal, _
                      ByVal mTransactCredit As Decimal, ByVal tTransactNote As String, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "改交易", "UPDATE Transact SET AccountID = @AccountID, CompanyID = @CompanyID, PersonID = @PersonID, " & _
            "EmployeeID = @EmployeeID, TransactDate = @TransactDate, TransactNo = @TransactNo, TransactionDescription = @Description, " & _
            "SystemDebit = @SystemDebit, SystemCredit = @SystemCredit, TransactDebit = @TransactDebit, TransactCredit = @TransactCredit, " & _
            "TransactNote = @Note WHERE TransactID = @TransactID", _
            "@AccountID", iAccountID, "@CompanyID", iCompanyID, "@PersonID", iPersonID, "@EmployeeID", iEmployeeID, _
            "@TransactDate", yTransactDate.Date, "@TransactNo", sTransactNo, "@Description", sTransactionDescription, _
            "@SystemDebit", mSystemDebit, "@SystemCredit", mSystemCredit, "@TransactDebit", mTransactDebit, "@TransactCredit", mTransactCredit, _
            "@Note", tTransactNote, "@TransactID", iTransactID)
    End Sub

    Public Sub 刪交易(ByVal iTransactID As Integer, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "刪交易", "DELETE FROM Transact WHERE TransactID = @TransactID", "@TransactID", iTransactID)
    End Sub

    ''' <summary>Cancels a cheque: its amounts become 0 and its description and note tell it was cancelled.</summary>
    Public Sub 取消支票交易(ByVal iTransactID As Integer, ByVal iEmployeeID As Integer, ByVal sTransactionDescription As String, _
                            ByVal tTransactNote As String, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "取消支票交易", "UPDATE Transact SET EmployeeID = @EmployeeID, TransactionDescription = @Description, " & _
            "TransactNote = @Note, SystemDebit = 0, SystemCredit = 0, TransactDebit = 0, TransactCredit = 0 WHERE TransactID = @TransactID", _
            "@EmployeeID", iEmployeeID, "@Description", sTransactionDescription, "@Note", tTransactNote, "@TransactID", iTransactID)
    End Sub

    ''' <summary>
    ''' Records a cheque (or, with bCheque False, the transaction it pays into): the transaction of the account
    ''' with that number is corrected, or added when there is none. Its ID is kept in piTransactID.
    ''' </summary>
    Public Sub 維支票交易(ByVal iAccountID As Short, ByVal iCompanyID As Integer, ByVal iPersonID As Integer, ByVal iEmployeeID As Integer, _
                          ByVal yTransactDate As Date, ByVal sTransactNo As String, ByVal sTransactionDescription As String, _
                          ByVal mTransactDebit As Decimal, ByVal mTransactCredit As Decimal, ByVal tTransactNote As String, _
                          ByVal bCheque As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim sChequeNo As String = ""
            Dim iFromAccountID As Short = 0
            If bCheque Then sChequeNo = sTransactNo : iFromAccountID = iAccountID
            Dim oID As Object = Nothing
            If sTransactNo.Trim <> "" Then
                oID = fcnScalar("SELECT MAX(TransactID) FROM Transact WHERE AccountID = @AccountID AND TransactNo = @TransactNo", _
                                "@AccountID", iAccountID, "@TransactNo", sTransactNo)
            End If
            If oID Is Nothing Then
                piTransactID = fcnInsert("INSERT INTO Transact (AccountID, CompanyID, PersonID, EmployeeID, TransactDate, TransactNo, TransactionDescription, " & _
                    "SystemDebit, SystemCredit, TransactDebit, TransactCredit, TransactNote, Contra, Cheque, ChequeNo, FromAccountID) VALUES (@AccountID, " & _
                    "@CompanyID, @PersonID, @EmployeeID, @TransactDate, @TransactNo, @Description, @Debit, @Credit, @Debit, @Credit, @Note, 0, @Cheque, " & _
                    "@ChequeNo, @FromAccountID)", _
                    "@AccountID", iAccountID, "@CompanyID", iCompanyID, "@PersonID", iPersonID, "@EmployeeID", iEmployeeID, _
                    "@TransactDate", yTransactDate.Date, "@TransactNo", sTransactNo, "@Description", sTransactionDescription, _
                    "@Debit", mTransactDebit, "@Credit", mTransactCredit, "@Note", tTransactNote, "@Cheque", bCheque, "@ChequeNo", sChequeNo, _
                    "@FromAccountID", iFromAccountID)
            Else
                piTransactID = CInt(oID)
                fcnExecute("UPDATE Transact SET CompanyID = @CompanyID, PersonID = @PersonID, EmployeeID = @EmployeeID, TransactDate = @TransactDate, " & _
                    "TransactionDescription = @Description, SystemDebit = @Debit, SystemCredit = @Credit, TransactDebit = @Debit, TransactCredit = @Credit, " & _
                    "TransactNote = @Note, Cheque = @Cheque, ChequeNo = @ChequeNo, FromAccountID = @FromAccountID WHERE TransactID = @TransactID", _
                    "@CompanyID", iCompanyID, "@PersonID", iPersonID, "@EmployeeID", iEmployeeID, "@TransactDate", yTransactDate.Date, _
                    "@Description", sTransactionDescription, "@Debit", mTransactDebit, "@Credit", mTransactCredit, "@Note", tTransactNote, _
                    "@Cheque", bCheque, "@ChequeNo", sChequeNo, "@FromAccountID", iFromAccountID, "@TransactID", piTransactID)
            End If
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "維支票交易")
        End Try
    End Sub

    ''' <summary>The account's balance: what came in (credits) less what went out (debits).</summary>
    Public Function 算戶口結存(ByVal iAccountID As Short) As Decimal
        Try
            Return fcnDecimal(fcnScalar("SELECT SUM(TransactCredit - TransactDebit) FROM Transact WHERE AccountID = @AccountID", "@AccountID", iAccountID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算戶口結存")
            Return 0
        End Try
    End Function

    ''' <summary>The amount of a transaction: its debit or its credit, whichever is larger.</summary>
    Public Function 算交易款額(ByVal iTransactID As Integer) As Decimal
        Try
            Return fcnDecimal(fcnScalar("SELECT CASE WHEN TransactDebit > TransactCredit THEN TransactDebit ELSE TransactCredit END FROM Transact " & _
                                           "WHERE TransactID = @TransactID", "@TransactID", iTransactID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算交易款額")
            Return 0
        End Try
    End Function

    ''' <summary>True when the transaction number is already used on either account.</summary>
    Public Function 查交易號碼_已使用(ByVal iFromAccountID As Short, ByVal iToAccountID As Short, ByVal yTransactDate As Date, _
                                      ByVal sTransactNo As String) As Boolean
        If sTransactNo.Trim = "" Then
            pbExist = False
            Return False
        End If
        Return fcnCheck("查交易號碼_已使用", "SELECT COUNT(*) FROM Transact WHERE (AccountID = @FromAccountID OR AccountID = @ToAccountID) " & _
                           "AND TransactNo = @TransactNo", "@FromAccountID", iFromAccountID, "@ToAccountID", iToAccountID, "@TransactNo", sTransactNo)
    End Function

    ''' <summary>True when another part of the program made the transaction: it pays or collects an instruction.</summary>
    Public Function 查交易_其他程式產生(ByVal iTransactID As Integer) As Boolean
        Return fcnCheck("查交易_其他程式產生", "SELECT COUNT(*) FROM Instalment WHERE FromTransactID = @TransactID OR ToTransactID = @TransactID", _
                           "@TransactID", iTransactID)
    End Function

    ''' <summary>True when the transaction has a voucher or is part of a remittance or an instalment.</summary>
    Public Function 查交易_已使用(ByVal iTransactID As Integer) As Boolean
        Return fcnCheck("查交易_已使用", "SELECT (SELECT COUNT(*) FROM Voucher WHERE TransactID = @TransactID) + (SELECT COUNT(*) FROM Remittance " & _
                           "WHERE FromTransactID = @TransactID OR ToTransactID = @TransactID) + (SELECT COUNT(*) FROM Instalment WHERE FromTransactID = " & _
                           "@TransactID OR ToTransactID = @TransactID)", "@TransactID", iTransactID)
    End Function

    ''' <summary>True when either transaction of a remittance has a voucher.</summary>
    Public Function 查交易_已憑單(ByVal iFromTransactID As Integer, ByVal iToTransactID As Integer) As Boolean
        Return fcnCheck("查交易_已憑單", "SELECT COUNT(*) FROM Voucher WHERE TransactID = @FromTransactID OR TransactID = @ToTransactID", _
                           "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID)
    End Function

    ''' <summary>True when the voucher of the transaction (or of either transaction) is printed.</summary>
    Public Function 查交易憑單_已列印(ByVal iFromTransactID As Integer, Optional ByVal iToTransactID As Integer = 0) As Boolean
        Return fcnCheck("查交易憑單_已列印", "SELECT COUNT(*) FROM Voucher WHERE VoucherPrint = 1 AND (TransactID = @FromTransactID OR " & _
                           "(TransactID = @ToTransactID AND @ToTransactID > 0))", "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID)
    End Function

    ''' <summary>Links the paying and the receiving transaction of a transfer.</summary>
    Public Sub 增匯款(ByVal iFromTransactID As Integer, ByVal iToTransactID As Integer, ByVal tRemitNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            fcnInsert("INSERT INTO Remittance (FromTransactID, ToTransactID, RemitNote) VALUES (@FromTransactID, @ToTransactID, @Note)", _
                      "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID, "@Note", tRemitNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增匯款")
        End Try
    End Sub

    Public Sub 改匯款(ByVal iRemitID As Integer, ByVal iFromTransactID As Integer, ByVal iToTransactID As Integer, ByVal tRemitNote As String, _
                      ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "改匯款", "UPDATE Remittance SET FromTransactID = @FromTransactID, ToTransactID = @ToTransactID, RemitNote = @Note " & _
                      "WHERE RemitID = @RemitID", "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID, "@Note", tRemitNote, "@RemitID", iRemitID)
    End Sub

    Public Sub 刪匯款(ByVal iRemitID As Integer, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "刪匯款", "DELETE FROM Remittance WHERE RemitID = @RemitID", "@RemitID", iRemitID)
    End Sub

    ''' <summary>Links a cheque to the transaction it pays into: the note is corrected when they are linked already.</summary>
    Public Sub 維匯款(ByVal iFromTransactID As Integer, ByVal iToTransactID As Integer, ByVal tRemitNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            If fcnCheck("維匯款", "SELECT COUNT(*) FROM Remittance WHERE FromTransactID = @FromTransactID AND ToTransactID = @ToTransactID", _
                           "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID) Then
                fcnExecute("UPDATE Remittance SET RemitNote = @Note WHERE FromTransactID = @FromTransactID AND ToTransactID = @ToTransactID", _
                           "@Note", tRemitNote, "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID)
            Else
                增匯款(iFromTransactID, iToTransactID, tRemitNote, ePopMessage)
            End If
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "維匯款")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Instalments: payments (from transaction) and collections (to transaction) of an instruction
    '-----------------------------------------------------------------------------------------------------
#Region "Instalment"

    Public Sub 增攤付(ByVal iPurchaseInstID As Integer, ByVal iBillInstID As Integer, ByVal iBuyInstID As Integer, ByVal iOrderInstID As Integer, _
                      ByVal iInvoiceInstID As Integer, ByVal iSaleInstID As Integer, ByVal iFromTransactID As Integer, ByVal iToTransactID As Integer, _
                      ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            fcnInsert("INSERT INTO Instalment (PurchaseInstID, BillInstID, BuyInstID, OrderInstID, InvoiceInstID, SaleInstID, FromTransactID, ToTransactID) " & _
                      "VALUES (@PurchaseInstID, @BillInstID, @BuyInstID, @OrderInstID, @InvoiceInstID, @SaleInstID, @FromTransactID, @ToTransactID)", _
                      "@PurchaseInstID", iPurchaseInstID, "@BillInstID", iBillInstID, "@BuyInstID", iBuyInstID, "@OrderInstID", iOrderInstID, _
                      "@InvoiceInstID", iInvoiceInstID, "@SaleInstID", iSaleInstID, "@FromTransactID", iFromTransactID, "@ToTransactID", iToTransactID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增攤付")
        End Try
    End Sub

    Public Sub 刪攤付(ByVal iInstalmentID As Integer, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "刪攤付", "DELETE FROM Instalment WHERE InstalmentID = @InstalmentID", "@InstalmentID", iInstalmentID)
    End Sub

    ''' <summary>True when an instalment of the instruction is in an account of another currency than the instruction's.</summary>
    Public Function 查攤付_用多種貨幣(ByVal iInstCurrencyID As Short, ByVal iPurchaseInstID As Integer, ByVal iBillInstID As Integer, _
                                      ByVal iBuyInstID As Integer, ByVal iOrderInstID As Integer, ByVal iInvoiceInstID As Integer, _
                                      ByVal iSaleInstID As Integer) As Boolean
        Return fcnCheck("查攤付_用多種貨幣", "SELECT COUNT(*) FROM Instalment i INNER JOIN Transact t ON t.TransactID = i.FromTransactID OR " & _
            "t.TransactID = i.ToTransactID INNER JOIN Account a ON t.AccountID = a.AccountID WHERE a.CurrencyID <> @CurrencyID AND " & _
            "i.PurchaseInstID = @PurchaseInstID AND i.BillInstID = @BillInstID AND i.BuyInstID = @BuyInstID AND i.OrderInstID = @OrderInstID AND " & _
            "i.InvoiceInstID = @InvoiceInstID AND i.SaleInstID = @SaleInstID", "@CurrencyID", iInstCurrencyID, "@PurchaseInstID", iPurchaseInstID, _
            "@BillInstID", iBillInstID, "@BuyInstID", iBuyInstID, "@OrderInstID", iOrderInstID, "@InvoiceInstID", iInvoiceInstID, "@SaleInstID", iSaleInstID)
    End Function

    ''' <summary>The deposits collected for the customer order into the account, in the instruction's currency.</summary>
    Public Function 算客戶訂單指示_戶口_指示貨幣_總攤付(ByVal iOrderInstID As Integer, ByVal iAccountID As Short, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("To", iInstCurrencyID, "i.OrderInstID = @OrderInstID AND i.InvoiceInstID = 0 AND t.AccountID = @AccountID", _
                                       "@OrderInstID", iOrderInstID, "@AccountID", iAccountID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶訂單指示_戶口_指示貨幣_總攤付")
            Return 0
        End Try
    End Function

    ''' <summary>The part of the customer order's deposit in the account already used on invoices, in the instruction's currency.</summary>
    Public Function 算客戶訂單指示_戶口_指示貨幣_攤付已使用(ByVal iOrderInstID As Integer, ByVal iAccountID As Short, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("To", iInstCurrencyID, "i.OrderInstID = @OrderInstID AND i.InvoiceInstID > 0 AND t.AccountID = @AccountID", _
                                       "@OrderInstID", iOrderInstID, "@AccountID", iAccountID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶訂單指示_戶口_指示貨幣_攤付已使用")
            Return 0
        End Try
    End Function

    ''' <summary>The deposits paid for the purchase order from the account, in the instruction's currency.</summary>
    Public Function 算採購訂單指示_戶口_指示貨幣_總攤付(ByVal iPurchaseInstID As Integer, ByVal iAccountID As Short, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("From", iInstCurrencyID, "i.PurchaseInstID = @PurchaseInstID AND i.BillInstID = 0 AND t.AccountID = @AccountID", _
                                       "@PurchaseInstID", iPurchaseInstID, "@AccountID", iAccountID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算採購訂單指示_戶口_指示貨幣_總攤付")
            Return 0
        End Try
    End Function

    ''' <summary>The part of the purchase order's deposit from the account already used on bills, in the instruction's currency.</summary>
    Public Function 算採購訂單指示_戶口_指示貨幣_已使用攤付(ByVal iPurchaseInstID As Integer, ByVal iAccountID As Short, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("From", iInstCurrencyID, "i.PurchaseInstID = @PurchaseInstID AND i.BillInstID > 0 AND t.AccountID = @AccountID", _
                                       "@PurchaseInstID", iPurchaseInstID, "@AccountID", iAccountID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算採購訂單指示_戶口_指示貨幣_已使用攤付")
            Return 0
        End Try
    End Function

    ''' <summary>The deposits paid for the purchase orders whose receipts are on the bill, in the bill's currency.</summary>
    Public Function 算供應商帳單指示_指示貨幣_總攤付(ByVal iBillInstID As Integer, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("From", iInstCurrencyID, "i.BillInstID = 0 AND i.PurchaseInstID > 0 AND i.PurchaseInstID IN (SELECT po.PurchaseInstID " & _
                "FROM SupplierBill sb INNER JOIN MaterialReceive mr ON sb.ReceiveID = mr.ReceiveID INNER JOIN PurchaseOrder po ON mr.PurchaseID = " & _
                "po.PurchaseID WHERE sb.BillInstID = @BillInstID)", "@BillInstID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算供應商帳單指示_指示貨幣_總攤付")
            Return 0
        End Try
    End Function

    ''' <summary>The deposits collected for the customer orders whose deliveries are on the invoice, in the invoice's currency.</summary>
    Public Function 算客戶發票指示_指示貨幣_總攤付(ByVal iInvoiceInstID As Integer, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("To", iInstCurrencyID, "i.InvoiceInstID = 0 AND i.OrderInstID > 0 AND i.OrderInstID IN (SELECT co.OrderInstID " & _
                "FROM CustomerInvoice ci INNER JOIN DeliveryOrder d ON ci.DeliveryID = d.DeliveryID INNER JOIN CustomerOrder co ON d.OrderID = " & _
                "co.OrderID WHERE ci.InvoiceInstID = @InvoiceInstID)", "@InvoiceInstID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶發票指示_指示貨幣_總攤付")
            Return 0
        End Try
    End Function

    ''' <summary>What the invoice has collected, deposits used included, in the invoice's currency.</summary>
    Public Function 算客戶發票指示_指示貨幣_已收款額(ByVal iInvoiceInstID As Integer, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("To", iInstCurrencyID, "i.InvoiceInstID = @InvoiceInstID", "@InvoiceInstID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶發票指示_指示貨幣_已收款額")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The order deposits used on the invoice (CustomerID 0), or on the customer's invoices due by the date
    ''' (bByDueDate) that are collected or not as bCollectionDone says, in the given currency.
    ''' </summary>
    Public Function 算客戶發票指示_指示貨幣_收款日_攤付已使用(ByVal iCustomerID As Integer, ByVal iInvoiceInstID As Integer, _
                                                           ByVal iOrganizationID As Short, ByVal yDueBy As Date, ByVal bByDueDate As Boolean, _
                                                           ByVal bCollectionDone As Boolean, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Return fcnFinInstalmentSum("To", iInstCurrencyID, "i.OrderInstID > 0 AND i.InvoiceInstID IN (SELECT InvoiceInstID FROM CustomerInvoiceInstruction " & _
                "WHERE " & fcnFinInvoicesDue(iCustomerID, bByDueDate) & ")", "@InvoiceInstID", iInvoiceInstID, "@CustomerID", iCustomerID, _
                "@OrganizationID", iOrganizationID, "@CollectionDone", bCollectionDone, "@DueBy", yDueBy.Date)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶發票指示_指示貨幣_收款日_攤付已使用")
            Return 0
        End Try
    End Function

    ''' <summary>The total of the invoice (CustomerID 0) or of the customer's invoices due by the date.</summary>
    Public Function 算客戶發票指示_收款日_稅後總額(ByVal iCustomerID As Integer, ByVal iInvoiceInstID As Integer, ByVal iOrganizationID As Short, _
                                                   ByVal yDueBy As Date, ByVal bCollectionDone As Boolean) As Decimal
        Return fcnFinInvoiceSum("算客戶發票指示_收款日_稅後總額", "InvoiceInstAmount", iCustomerID, iInvoiceInstID, iOrganizationID, yDueBy, bCollectionDone)
    End Function

    ''' <summary>What is still to collect on the invoice (CustomerID 0) or on the customer's invoices due by the date.</summary>
    Public Function 算客戶發票指示_收款日_總餘額(ByVal iCustomerID As Integer, ByVal iInvoiceInstID As Integer, ByVal iOrganizationID As Short, _
                                                 ByVal yDueBy As Date, ByVal bCollectionDone As Boolean) As Decimal
        Return fcnFinInvoiceSum("算客戶發票指示_收款日_總餘額", "InvoiceInstAmount - InvoiceInstReceived", iCustomerID, iInvoiceInstID, iOrganizationID, _
                                yDueBy, bCollectionDone)
    End Function

    Private Function fcnFinInvoiceSum(ByVal sTitle As String, ByVal sAmount As String, ByVal iCustomerID As Integer, ByVal iInvoiceInstID As Integer, _
                                      ByVal iOrganizationID As Short, ByVal yDueBy As Date, ByVal bCollectionDone As Boolean) As Decimal
        Try
            Return fcnDecimal(fcnScalar("SELECT SUM(" & sAmount & ") FROM CustomerInvoiceInstruction WHERE " & fcnFinInvoicesDue(iCustomerID, True), _
                "@InvoiceInstID", iInvoiceInstID, "@CustomerID", iCustomerID, "@OrganizationID", iOrganizationID, _
                "@CollectionDone", bCollectionDone, "@DueBy", yDueBy.Date))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
            Return 0
        End Try
    End Function

    ''' <summary>Stores the invoice's total and marks it collected when what is received covers it.</summary>
    Public Sub 更客戶發票指示總額_驗已收款(ByVal iInvoiceInstID As Integer, ByVal mInvoiceInstAmount As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim mReceived As Decimal = fcnDecimal(fcnScalar("SELECT InvoiceInstReceived FROM CustomerInvoiceInstruction WHERE InvoiceInstID = @ID", _
                                                               "@ID", iInvoiceInstID))
            fcnExecute("UPDATE CustomerInvoiceInstruction SET InvoiceInstAmount = @Amount, CollectionDone = @Done WHERE InvoiceInstID = @ID", _
                       "@Amount", mInvoiceInstAmount, "@Done", mReceived >= mInvoiceInstAmount And mInvoiceInstAmount > 0, "@ID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更客戶發票指示總額_驗已收款")
        End Try
    End Sub

    ''' <summary>Stores what the invoice has received and marks it collected when that covers its total.</summary>
    Public Sub 更客戶發票指示收款_驗已收款(ByVal iCustomerID As Integer, ByVal iInvoiceInstID As Integer, ByVal iOrganizationID As Short, _
                                           ByVal yCollectionDate As Date, ByVal mInvoiceInstReceived As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim mAmount As Decimal = fcnDecimal(fcnScalar("SELECT InvoiceInstAmount FROM CustomerInvoiceInstruction WHERE InvoiceInstID = @ID", _
                                                             "@ID", iInvoiceInstID))
            fcnExecute("UPDATE CustomerInvoiceInstruction SET InvoiceInstReceived = @Received, CollectionDone = @Done WHERE InvoiceInstID = @ID", _
                       "@Received", mInvoiceInstReceived, "@Done", mInvoiceInstReceived >= mAmount And mAmount > 0, "@ID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更客戶發票指示收款_驗已收款")
        End Try
    End Sub

    ''' <summary>Stores what the bill has paid and marks it paid when that covers its total.</summary>
    Public Sub 更供應商帳單指示付款_驗已付款(ByVal iSupplierID As Integer, ByVal iBillInstID As Integer, ByVal iOrganizationID As Short, _
                                             ByVal yPaymentDate As Date, ByVal mBillInstPaid As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim mAmount As Decimal = fcnDecimal(fcnScalar("SELECT BillInstAmount FROM SupplierBillInstruction WHERE BillInstID = @ID", "@ID", iBillInstID))
            fcnExecute("UPDATE SupplierBillInstruction SET BillInstPaid = @Paid, BillPaymentDone = @Done WHERE BillInstID = @ID", _
                       "@Paid", mBillInstPaid, "@Done", mBillInstPaid >= mAmount And mAmount > 0, "@ID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更供應商帳單指示付款_驗已付款")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Receipts and payment vouchers
    '-----------------------------------------------------------------------------------------------------
#Region "Voucher"

    ''' <summary>The VoucherType of a receipt (1) or a payment voucher (2).</summary>
    Private Function fcnFinVoucherType(ByVal bIsReceipt As Boolean) As Short
        If bIsReceipt Then Return 1
        Return 2
    End Function

    ''' <summary>Adds the voucher of a transaction, to the transaction's company; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 增憑單(ByVal iTransactID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal yVoucherDate As Date, _
                      ByVal sVoucherNo As String, ByVal iVoucherPerID As Integer, ByVal sVoucherAttention As String, ByVal sVoucherTo As String, _
                      ByVal tVoucherAddress As String, ByVal tVoucherNote As String, ByVal bIsReceipt As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            If CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Voucher WHERE VoucherNo = @VoucherNo AND OrganizationID = @OrganizationID", _
                                       "@VoucherNo", sVoucherNo, "@OrganizationID", iOrganizationID), 0)) > 0 Then
                pbExist = True
                Throw New Exception("Voucher No '" & sVoucherNo & "' already exists.")
            End If
            Dim iCompanyID As Integer = CInt(fcnValue(fcnScalar("SELECT CompanyID FROM Transact WHERE TransactID = @TransactID", "@TransactID", iTransactID), 0))
            fcnInsert("INSERT INTO Voucher (TransactID, CompanyID, EmployeeID, OrganizationID, VoucherDate, VoucherNo, VoucherPerID, VoucherAttention, " & _
                      "VoucherTo, VoucherAddress, VoucherNote, VoucherType, VoucherPrint) VALUES (@TransactID, @CompanyID, @EmployeeID, @OrganizationID, " & _
                      "@VoucherDate, @VoucherNo, @VoucherPerID, @Attention, @VoucherTo, @Address, @Note, @VoucherType, 0)", _
                      "@TransactID", iTransactID, "@CompanyID", iCompanyID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, _
                      "@VoucherDate", yVoucherDate.Date, "@VoucherNo", sVoucherNo, "@VoucherPerID", iVoucherPerID, "@Attention", sVoucherAttention, _
                      "@VoucherTo", sVoucherTo, "@Address", tVoucherAddress, "@Note", tVoucherNote, "@VoucherType", fcnFinVoucherType(bIsReceipt))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增憑單")
        End Try
    End Sub

    Public Sub 改憑單(ByVal iVoucherID As Integer, ByVal iEmployeeID As Integer, ByVal yVoucherDate As Date, ByVal iVoucherPerID As Integer, _
                      ByVal sVoucherAttention As String, ByVal sVoucherTo As String, ByVal tVoucherAddress As String, ByVal tVoucherNote As String, _
                      ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "改憑單", "UPDATE Voucher SET EmployeeID = @EmployeeID, VoucherDate = @VoucherDate, VoucherPerID = @VoucherPerID, " & _
            "VoucherAttention = @Attention, VoucherTo = @VoucherTo, VoucherAddress = @Address, VoucherNote = @Note WHERE VoucherID = @VoucherID", _
            "@EmployeeID", iEmployeeID, "@VoucherDate", yVoucherDate.Date, "@VoucherPerID", iVoucherPerID, "@Attention", sVoucherAttention, _
            "@VoucherTo", sVoucherTo, "@Address", tVoucherAddress, "@Note", tVoucherNote, "@VoucherID", iVoucherID)
    End Sub

    Public Sub 刪憑單(ByVal iVoucherID As Integer, ByVal iOrganizationID As Short, ByVal bIsReceipt As Boolean, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "刪憑單", "DELETE FROM Voucher WHERE VoucherID = @VoucherID AND OrganizationID = @OrganizationID AND VoucherType = @VoucherType", _
                      "@VoucherID", iVoucherID, "@OrganizationID", iOrganizationID, "@VoucherType", fcnFinVoucherType(bIsReceipt))
    End Sub

    ''' <summary>Reads whether the voucher is printed into pbVoucherPrint; pbDataRead tells that it was found.</summary>
    Public Sub 讀憑單(ByVal iVoucherID As Integer)
        pbDataRead = False
        pbVoucherPrint = False
        Try
            Dim oPrint As Object = fcnScalar("SELECT VoucherPrint FROM Voucher WHERE VoucherID = @VoucherID", "@VoucherID", iVoucherID)
            If Not oPrint Is Nothing Then
                pbVoucherPrint = CBool(oPrint)
                pbDataRead = True
            End If
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀憑單")
        End Try
    End Sub

    Public Function 取憑單證(ByVal sVoucherNo As String) As Integer
        Try
            Return CInt(fcnValue(fcnScalar("SELECT VoucherID FROM Voucher WHERE VoucherNo = @VoucherNo", "@VoucherNo", sVoucherNo), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取憑單證")
            Return 0
        End Try
    End Function

    Public Sub 標憑單已列印(ByVal iVoucherID As Integer, ByVal bVoucherPrint As Boolean)
        sbrExecute(ePOP.ALL, "標憑單已列印", "UPDATE Voucher SET VoucherPrint = @Print WHERE VoucherID = @VoucherID", _
                      "@Print", bVoucherPrint, "@VoucherID", iVoucherID)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Exchange rates: each rate tells how much local currency one unit buys from its first effective day on
    '-----------------------------------------------------------------------------------------------------
#Region "Exchange"

    ''' <summary>The currency's rate in force on the date (the last to take effect by then, else its first); 1 with none.</summary>
    Private Function fcnFinRate(ByVal iCurrencyID As Short, ByVal yAsAt As Date) As Decimal
        Dim oRate As Object = fcnScalar("SELECT ExchangeRate FROM Forex WHERE CurrencyID = @CurrencyID AND RateWEFrom <= @AsAt " & _
                                        "ORDER BY RateWEFrom DESC, RateID DESC", "@CurrencyID", iCurrencyID, "@AsAt", yAsAt.Date)
        If oRate Is Nothing Then
            oRate = fcnScalar("SELECT ExchangeRate FROM Forex WHERE CurrencyID = @CurrencyID ORDER BY RateWEFrom, RateID", "@CurrencyID", iCurrencyID)
        End If
        If oRate Is Nothing OrElse CDec(oRate) = 0 Then Return 1
        Return CDec(oRate)
    End Function

    ''' <summary>How many units of the to-currency one unit of the from-currency buys on the date.</summary>
    Public Function 算日期之貨幣兌換率(ByVal iFromCurrencyID As Short, ByVal iToCurrencyID As Short, ByVal yAsAt As Date) As Decimal
        If iFromCurrencyID = iToCurrencyID Then Return 1
        Try
            Return fcnFinRate(iFromCurrencyID, yAsAt) / fcnFinRate(iToCurrencyID, yAsAt)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算日期之貨幣兌換率")
            Return 1
        End Try
    End Function

    ''' <summary>An amount in the from-currency converted into the to-currency at the rates in force on the date.</summary>
    Public Function 算日期之貨幣兌換(ByVal iFromCurrencyID As Short, ByVal mAmount As Decimal, ByVal iToCurrencyID As Short, ByVal yAsAt As Date) As Decimal
        Return mAmount * 算日期之貨幣兌換率(iFromCurrencyID, iToCurrencyID, yAsAt)
    End Function

    ''' <summary>
    ''' The rounding a conversion at the rate may leave: iTimes of the smallest unit of the currency converted
    ''' at the rate (rate 7.8, 2 decimals, 3 times: 0.23).
    ''' </summary>
    Public Function 算兌換率調整值(ByVal mExchangeRate As Decimal, ByVal iCurrencyDecimal As Integer, ByVal iTimes As Integer) As Decimal
        Return Math.Round(mExchangeRate * iTimes / CDec(10 ^ iCurrencyDecimal), iCurrencyDecimal)
    End Function

    ''' <summary>The first effective day of the currency's last old rate (1/1/1990 with none).</summary>
    Public Function 取最後舊兌換率生效日(ByVal iCurrencyID As Short) As Date
        Try
            Return CDate(fcnValue(fcnScalar("SELECT MAX(RateWEFrom) FROM Forex WHERE CurrencyID = @CurrencyID AND OldRate = 1", _
                                            "@CurrencyID", iCurrencyID), #1/1/1990#)).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取最後舊兌換率生效日")
            Return #1/1/1990#
        End Try
    End Function

    ''' <summary>Adds a currency with its first exchange rate; its ID is kept in piCurrencyID.</summary>
    Public Sub 新貨幣兌換(ByVal iCountryID As Short, ByVal sSymbol As String, ByVal sCurrencyName As String, ByVal sSmallerUnit As String, _
                          ByVal mExchangeRate As Decimal, ByVal yRateWEFrom As Date, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim iCurrencyID As Short = CShort(CInt(fcnValue(fcnScalar("SELECT MAX(CurrencyID) FROM Currency"), 0)) + 1)
            fcnExecute("INSERT INTO Currency (CurrencyID, CountryID, Symbol, CurrencyName, SmallerUnit) VALUES (@CurrencyID, @CountryID, @Symbol, " & _
                       "@CurrencyName, @SmallerUnit)", "@CurrencyID", iCurrencyID, "@CountryID", iCountryID, "@Symbol", sSymbol, _
                       "@CurrencyName", sCurrencyName, "@SmallerUnit", sSmallerUnit)
            fcnInsert("INSERT INTO Forex (CurrencyID, ExchangeRate, RateWEFrom, OldRate) VALUES (@CurrencyID, @Rate, @WEFrom, 0)", _
                      "@CurrencyID", iCurrencyID, "@Rate", mExchangeRate, "@WEFrom", yRateWEFrom.Date)
            piCurrencyID = iCurrencyID
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新貨幣兌換")
        End Try
    End Sub

    ''' <summary>Removes a currency with its exchange rates.</summary>
    Public Sub 除貨幣兌換(ByVal iCurrencyID As Short, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            fcnExecute("DELETE FROM Forex WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID)
            fcnExecute("DELETE FROM Currency WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除貨幣兌換")
        End Try
    End Sub

#End Region

End Class
