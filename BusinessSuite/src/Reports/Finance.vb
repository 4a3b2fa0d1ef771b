' Lists of accounts and transactions, the receipt and payment voucher sheets, and the cheques and
' envelopes printed on paper positions.

#Region "Accounts and transactions"

''' <summary>
''' Declares the account and transaction lists, the two voucher sheets, and the cheque, envelope and
''' error layouts, each built in its constructor from tables, joins, sorts and positioned objects.
''' The lists follow EagleReport's order: list header, columns, totals where money is summed, and
''' footer. The voucher sheets add the organization's letterhead through the Voucher table and place
''' their objects by hand. The cheque, envelope and error layouts inherit ReportClass directly, so
''' they use none of EagleReport's helpers, and they draw parameters ({?pfn...}) and document images
''' on one secPage. Positions are twips from a section's top left, and the envelope subclasses
''' differ only in the addressee position they hand to the shared constructor.
''' </summary>
Public Class lsAccountByCompany : Inherits EagleReport
    Public Sub New()
        AddTable("Account")
        ' Company, AccountType and Currency are all passed True, and each is reached straight from
        ' the Account row.
        AddTable("Company", "{Account.CompanyID} = {Company.CompanyID}", True)
        AddTable("AccountType", "{Account.AccountTypeID} = {AccountType.AccountTypeID}", True)
        AddTable("Currency", "{Account.CurrencyID} = {Currency.CurrencyID}", True)
        ' Sorted by company name, then by account name within each company.
        AddSort("{Company.CompanyName}")
        AddSort("{Account.AccountName}")
        sbrAddListHeader()
        ' The widths total 11040. Lefts run Account 2880, Account No. 5760, Type 7920, Currency
        ' 9600.
        sbrAddColumns(720, "CompanyName|Company|{Company.CompanyName}|2880", "AccountName|Account|{Account.AccountName}|2880", _
            "AccountNo|Account No.|{Account.AccountNo}|2160", "AccountTypeName|Type|{AccountType.AccountTypeName}|1680", _
            "CurrencyName|Currency|{Currency.CurrencyName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>
''' Same tables and joins as lsAccountByCompany; only the sort and the column order differ.
''' </summary>
Public Class lsAccountByType : Inherits EagleReport
    Public Sub New()
        AddTable("Account")
        AddTable("Company", "{Account.CompanyID} = {Company.CompanyID}", True)
        AddTable("AccountType", "{Account.AccountTypeID} = {AccountType.AccountTypeID}", True)
        AddTable("Currency", "{Account.CurrencyID} = {Currency.CurrencyID}", True)
        ' Sorted by type name first, so accounts group by type.
        AddSort("{AccountType.AccountTypeName}")
        AddSort("{Account.AccountName}")
        sbrAddListHeader()
        sbrAddColumns(720, "AccountTypeName|Type|{AccountType.AccountTypeName}|1680", "AccountName|Account|{Account.AccountName}|2880", _
            "AccountNo|Account No.|{Account.AccountNo}|2160", "CompanyName|Company|{Company.CompanyName}|2880", _
            "CurrencyName|Currency|{Currency.CurrencyName}|1440")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>Transactions of each account: money out is a debit, money in a credit, in the account's currency.</summary>
Public Class lsTransactByAccount : Inherits EagleReport
    Public Sub New()
        AddTable("Transact")
        ' Account is joined without True, while Company, a transaction's counterpart, is passed
        ' True.
        AddTable("Account", "{Transact.AccountID} = {Account.AccountID}")
        AddTable("Company", "{Transact.CompanyID} = {Company.CompanyID}", True)
        ' Sorted by account, then date, then TransactID, so transactions on the same day keep a
        ' fixed order.
        AddSort("{Account.AccountName}")
        AddSort("{Transact.TransactDate}")
        AddSort("{Transact.TransactID}")
        sbrAddListHeader()
        ' The widths total 12120, above PAGE_WIDTH, so linHeading is 12120 long. Debit starts at
        ' 9720 (1920+1080+1200+1920+2400+1200) and Credit at 10920.
        sbrAddColumns(720, "AccountName|Account|{Account.AccountName}|1920", "TransactDate|Date|{Transact.TransactDate}|1080", _
            "TransactNo|No.|{Transact.TransactNo}|1200", "CompanyName|Company|{Company.CompanyName}|1920", _
            "TransactionDescription|Description|{Transact.TransactionDescription}|2400", "ChequeNo|Cheque No.|{Transact.ChequeNo}|1200", _
            "TransactDebit|Debit|{Transact.TransactDebit}|1200", "TransactCredit|Credit|{Transact.TransactCredit}|1200")
        ' Must follow sbrAddColumns, because it reads the source, left and width stored there
        ' under these same stems. The result is sumTransactDebit = Sum({Transact.TransactDebit})
        ' at left 9720, width 1200, under the Debit heading, and sumTransactCredit at 10920.
        sbrAddTotals("TransactDebit", "TransactCredit")
        sbrAddPageFooter()
    End Sub
End Class

''' <summary>Transactions with each company, in the system (instruction) currency.</summary>
Public Class lsTransactByCompany : Inherits EagleReport
    Public Sub New()
        AddTable("Transact")
        AddTable("Account", "{Transact.AccountID} = {Account.AccountID}")
        AddTable("Company", "{Transact.CompanyID} = {Company.CompanyID}", True)
        ' Sorted by company name first, then by date and TransactID, as lsTransactByAccount sorts
        ' by account.
        AddSort("{Company.CompanyName}")
        AddSort("{Transact.TransactDate}")
        AddSort("{Transact.TransactID}")
        sbrAddListHeader()
        ' The widths match lsTransactByAccount (12120) with the account and company columns
        ' swapped, so the Debit and Credit columns again start at 9720 and 10920.
        sbrAddColumns(720, "CompanyName|Company|{Company.CompanyName}|1920", "TransactDate|Date|{Transact.TransactDate}|1080", _
            "TransactNo|No.|{Transact.TransactNo}|1200", "AccountName|Account|{Account.AccountName}|1920", _
            "TransactionDescription|Description|{Transact.TransactionDescription}|2400", "ChequeNo|Cheque No.|{Transact.ChequeNo}|1200", _
            "SystemDebit|Debit|{Transact.SystemDebit}|1200", "SystemCredit|Credit|{Transact.SystemCredit}|1200")
        ' Sums the System amounts, not the account-currency amounts, at the same positions, 9720
        ' and 10920.
        sbrAddTotals("SystemDebit", "SystemCredit")
        sbrAddPageFooter()
    End Sub
End Class

#End Region

#Region "Vouchers"

''' <summary>
''' A payment voucher: money paid out of an account (the transaction's debit). infAttention carries
''' the amount in words.
''' </summary>
Public Class shPaymentVoucher : Inherits EagleReport
    Public Sub New()
        ' Voucher leads to its transaction, then to the account and the account's currency.
        ' Employee and Person are passed True and supply the name under the signature.
        AddTable("Voucher")
        AddTable("Transact", "{Voucher.TransactID} = {Transact.TransactID}")
        AddTable("Account", "{Transact.AccountID} = {Account.AccountID}")
        AddTable("Currency", "{Account.CurrencyID} = {Currency.CurrencyID}", True)
        AddTable("Employee", "{Voucher.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        ' Called after Voucher is added, because the join it builds reads
        ' {Voucher.OrganizationID}. It also declares secReportHeader, so the page header must be
        ' declared after it.
        sbrAddLetterHead("Voucher")
        AddSection("secPageHeader")
        ' The title spans 0 to 7200. On the right, each label at 7200 (1680 wide) is followed by
        ' its value at 8880 (2640 wide), ending at 11520.
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        AddText("nblVoucherNo", "Voucher No.", 7200, 0, 1680)
        AddField("fieVoucherNo", "{Voucher.VoucherNo}", 8880, 0, 2640)
        AddText("nblVoucherDate", "Date", 7200, 240, 1680)
        AddField("fieVoucherDate", "{Voucher.VoucherDate}", 8880, 240, 2640)
        AddText("nblVoucherTo", "Pay To", 0, 480, 1440)
        AddField("fieVoucherTo", "{Voucher.VoucherTo}", 1440, 480, 5760)
        AddText("nblVoucherAttention", "Attention", 0, 720, 1440)
        AddField("fieVoucherAttention", "{Voucher.VoucherAttention}", 1440, 720, 5760)
        AddField("fieVoucherAddress", "{Voucher.VoucherAddress}", 1440, 960, 5760)
        ' Row 0 of the detail holds the description (1440 to 7200), the currency symbol (7200 to
        ' 7920) and the debit (7920 to 9600).
        AddSection("secDetail", True)
        AddText("nblDescription", "Description", 0, 0, 1440)
        AddField("fieTransactionDescription", "{Transact.TransactionDescription}", 1440, 0, 5760)
        AddField("fieSymbol", "{Currency.Symbol}", 7200, 0, 720)
        AddField("fieTransactDebit", "{Transact.TransactDebit}", 7920, 0, 1680)
        AddText("nblAccountName", "Account", 0, 240, 1440)
        AddField("fieAccountName", "{Account.AccountName}", 1440, 240, 3600)
        AddText("nblChequeNo", "Cheque No.", 5040, 240, 1200)
        AddField("fieChequeNo", "{Transact.ChequeNo}", 6240, 240, 1680)
        AddText("nblAmountInSentence", "The sum of", 0, 480, 1440)
        ' Starts at 1440 and is 10080 wide, so it reaches the right edge at 11520, as does the
        ' voucher note below it.
        AddField("infAttention", "{?pfnAttention}", 1440, 480, 10080)
        AddField("fieVoucherNote", "{Voucher.VoucherNote}", 1440, 720, 10080)
        AddSection("secReportFooter")
        AddField("infRemark", "{?pfnRemark}", 0, 240, 7200)
        ' The signature image spans 7920 to 10800 from top 480. The label at 1200 and the
        ' approver's name at 1440 sit below it.
        AddBlobField("imgSignature", 7920, 480, 2880)
        AddText("nblApprovedBy", "Approved By", 7920, 1200, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1440, 2880)
    End Sub
End Class

''' <summary>
''' A receipt: money received into an account (the transaction's credit). infAttention carries the
''' amount in words.
''' </summary>
Public Class shReceipt : Inherits EagleReport
    ''' <summary>
    ''' Identical positions to shPaymentVoucher. Only the headings (Receipt No., Received From,
    ''' Received By) differ, and it reads TransactCredit instead of TransactDebit, so a layout
    ''' change must be made in both classes.
    ''' </summary>
    Public Sub New()
        AddTable("Voucher")
        AddTable("Transact", "{Voucher.TransactID} = {Transact.TransactID}")
        AddTable("Account", "{Transact.AccountID} = {Account.AccountID}")
        AddTable("Currency", "{Account.CurrencyID} = {Currency.CurrencyID}", True)
        AddTable("Employee", "{Voucher.EmployeeID} = {Employee.EmployeeID}", True)
        AddTable("Person", "{Employee.PersonID} = {Person.PersonID}", True)
        sbrAddLetterHead("Voucher")
        AddSection("secPageHeader")
        AddField("infTitle", "{?pfnTitle}", 0, 0, 7200)
        AddText("nblVoucherNo", "Receipt No.", 7200, 0, 1680)
        AddField("fieVoucherNo", "{Voucher.VoucherNo}", 8880, 0, 2640)
        AddText("nblVoucherDate", "Date", 7200, 240, 1680)
        AddField("fieVoucherDate", "{Voucher.VoucherDate}", 8880, 240, 2640)
        AddText("nblVoucherTo", "Received From", 0, 480, 1440)
        AddField("fieVoucherTo", "{Voucher.VoucherTo}", 1440, 480, 5760)
        AddText("nblVoucherAttention", "Attention", 0, 720, 1440)
        AddField("fieVoucherAttention", "{Voucher.VoucherAttention}", 1440, 720, 5760)
        AddField("fieVoucherAddress", "{Voucher.VoucherAddress}", 1440, 960, 5760)
        AddSection("secDetail", True)
        AddText("nblDescription", "Description", 0, 0, 1440)
        AddField("fieTransactionDescription", "{Transact.TransactionDescription}", 1440, 0, 5760)
        AddField("fieSymbol", "{Currency.Symbol}", 7200, 0, 720)
        ' The credit takes the place the payment voucher gives the debit, 7920 to 9600.
        AddField("fieTransactCredit", "{Transact.TransactCredit}", 7920, 0, 1680)
        AddText("nblAccountName", "Account", 0, 240, 1440)
        AddField("fieAccountName", "{Account.AccountName}", 1440, 240, 3600)
        AddText("nblChequeNo", "Cheque No.", 5040, 240, 1200)
        AddField("fieChequeNo", "{Transact.ChequeNo}", 6240, 240, 1680)
        AddText("nblAmountInSentence", "The sum of", 0, 480, 1440)
        AddField("infAttention", "{?pfnAttention}", 1440, 480, 10080)
        AddField("fieVoucherNote", "{Voucher.VoucherNote}", 1440, 720, 10080)
        AddSection("secReportFooter")
        AddField("infRemark", "{?pfnRemark}", 0, 240, 7200)
        AddBlobField("imgSignature", 7920, 480, 2880)
        AddText("nblReceivedBy", "Received By", 7920, 1200, 2880)
        AddField("fieFullName", "{Person.FullName}", 7920, 1440, 2880)
    End Sub
End Class

#End Region

#Region "Cheques"

''' <summary>
''' The front of a cheque on the cheque's paper positions: the payee, date, amount in figures and in
''' words (two lines), the crossing, and on a two-sided cheque the back's account, organization,
''' phone and remark. The document's images show the cheque in setup.
''' </summary>
Public Class prCheque : Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Sub New()
        ' Document is the only table; its images show the cheque as a background.
        AddTable("Document")
        AddSection("secPage")
        ' The front image fills the width at 0,0, and the front fields are drawn over it at fixed
        ' positions.
        AddBlobField("imgDocumentImageFront", 0, 0, 11520)
        AddField("infCross", "{?pfnCross}", 240, 0, 3600)
        AddField("infIssueDate", "{?pfnIssueDate}", 8640, 240, 2160)
        AddField("infPay", "{?pfnPay}", 720, 720, 7200)
        AddField("infSentence1", "{?pfnSentence1}", 1440, 1200, 6480)
        AddField("infSentence2", "{?pfnSentence2}", 240, 1560, 6480)
        AddField("infAmount", "{?pfnAmount}", 8640, 1560, 1515)
        ' The back image starts at 3600. The back fields follow 240 below it in 240-twip steps:
        ' 3840, 4080, 4320, 4560.
        AddBlobField("imgDocumentImageBack", 0, 3600, 11520)
        AddField("infAccount", "{?pfnAccount}", 720, 3840, 5760)
        AddField("infOrganization", "{?pfnOrganization}", 720, 4080, 5760)
        AddField("infPhone", "{?pfnPhone}", 720, 4320, 5760)
        AddField("infRemark", "{?pfnRemark}", 720, 4560, 5760)
    End Sub
End Class

''' <summary>The back of a cheque paid in: the account, its holder, phone and a remark.</summary>
Public Class prChequeBack : Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' Prints only the back. Its fields run from 240 to 960, the same offsets from the back image's
    ''' top as in prCheque (3840 - 3600 = 240), so the two classes must be moved together.
    ''' </summary>
    Public Sub New()
        AddTable("Document")
        AddSection("secPage")
        AddBlobField("imgDocumentImageBack", 0, 0, 11520)
        AddField("infAccount", "{?pfnAccount}", 720, 240, 5760)
        AddField("infOrganization", "{?pfnOrganization}", 720, 480, 5760)
        AddField("infPhone", "{?pfnPhone}", 720, 720, 5760)
        AddField("infRemark", "{?pfnRemark}", 720, 960, 5760)
    End Sub
End Class

#End Region

#Region "Envelopes"

''' <summary>
''' An envelope: the sender's letterhead (images, or title, organization and address in text) at the
''' top left and the addressee (attention, company, branch, destination) in the middle.
''' </summary>
Public MustInherit Class prEnvelope : Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' The sender block stays at left 120. Only the addressee block moves, by the left and top each
    ''' subclass passes.
    ''' </summary>
    Protected Sub New(ByVal iAddresseeLeft As Integer, ByVal iAddresseeTop As Integer)
        AddSection("secPage")
        ' The images sit in a row, each starting where the one before ends: 120+720=840,
        ' 840+2160=3000, then 3720 and 4440.
        AddBlobField("imgLogo", 120, 0, 720)
        AddBlobField("imgArtisticName", 840, 0, 2160)
        AddBlobField("imgAccreditor", 3000, 0, 720)
        AddBlobField("imgCertificationBody", 3720, 0, 720)
        AddBlobField("imgTradeMark", 4440, 0, 720)
        AddField("infTitle", "{?pfnTitle}", 120, 240, 4320)
        AddField("infOrganization", "{?pfnOrganization}", 120, 480, 4320)
        AddField("infAddress", "{?pfnAddress}", 120, 720, 4320)
        ' The four addressee lines sit at iAddresseeTop, +240, +480 and +720, each 5040 wide.
        AddField("infAttention", "{?pfnAttention}", iAddresseeLeft, iAddresseeTop, 5040)
        AddField("infCompany", "{?pfnCompany}", iAddresseeLeft, iAddresseeTop + 240, 5040)
        AddField("infBranch", "{?pfnBranch}", iAddresseeLeft, iAddresseeTop + 480, 5040)
        AddField("infDestination", "{?pfnDestination}", iAddresseeLeft, iAddresseeTop + 720, 5040)
        ' The remark returns to the sender's left, 120, at 1920 below the addressee's top, for
        ' example 2400+1920 = 4320 on No. 10.
        AddField("infRemark", "{?pfnRemark}", 120, iAddresseeTop + 1920, 4320)
    End Sub
End Class

''' <summary>Envelope No. 10 (9.5 by 4.125 inches).</summary>
Public Class prEnvelope_10 : Inherits prEnvelope
    Public Sub New()
        ' The addressee starts 5760 twips (four inches) from the left. Its lines fall at 2400,
        ' 2640, 2880 and 3120, and the remark at 4320.
        MyBase.New(5760, 2400)
    End Sub
End Class

''' <summary>Envelope C4 (324 by 229 mm).</summary>
Public Class prEnvelope_C4 : Inherits prEnvelope
    Public Sub New()
        ' Addressee lines at 6000 to 6720 from left 8640, with the remark at 7920.
        MyBase.New(8640, 6000)
    End Sub
End Class

''' <summary>Envelope C5 (229 by 162 mm).</summary>
Public Class prEnvelope_C5 : Inherits prEnvelope
    Public Sub New()
        ' Addressee lines at 4320 to 5040 from left 6480, with the remark at 6240.
        MyBase.New(6480, 4320)
    End Sub
End Class

''' <summary>Envelope C6 (162 by 114 mm).</summary>
Public Class prEnvelope_C6 : Inherits prEnvelope
    Public Sub New()
        ' Addressee lines at 3000 to 3720 from left 4320, with the remark at 4920; the addressee
        ' block ends at 4320+5040 = 9360.
        MyBase.New(4320, 3000)
    End Sub
End Class

#End Region

''' <summary>Shown in place of a report that is not there (an unknown report name or report ID).</summary>
Public Class rpError : Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' No table is added, so the page prints the same fixed message whatever data is passed.
    ''' </summary>
    Public Sub New()
        AddSection("secPage")
        AddText("nblError", "This report is not available.", 0, 0, 7200)
    End Sub
End Class
