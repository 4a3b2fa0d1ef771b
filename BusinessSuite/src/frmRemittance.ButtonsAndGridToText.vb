' Handles the remittance form's save, delete, company and account editing, and cheque buttons, and
' copies the grid's current row into the editing controls. The current row's ids go into iRemitID,
' iFromTransactID and iToTransactID, and its flags into shared fields, all in
' sbrToText_RemittanceGrid; the button handlers then use those values to choose between the
' update, insert and delete calls on clsEagle. After a successful write, each handler reloads
' grdRemittance, reselects a row and runs sbrUpdateNumberBoxPanel, sbrToText_RemittanceGrid,
' sbrDataGuard and sbrVariable, in that order. While a row is being copied in, bToTextSub is True
' so that sbrUpdateNumberBoxPanel does not recompute the amounts.
Imports EagleClass
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Imports System.Math

Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

#Region " Correct / Add to database "

    ''' <summary>
    ''' Saves the edited row. The from transaction always goes through 改交易 with iFromTransactID. The
    ''' to side then takes one of four paths, depending on whether a remittance exists (iRemitID
    ''' &gt; 0) and whether a to-account is selected.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            ' batGenerateTransactNo runs before the bTransactNoUsed check. When that flag is True,
            ' only the message is shown and nothing is written.
            Call batGenerateTransactNo()
            If bTransactNoUsed = True Then
                MsgBox(.譯句子("Transaction No was used."))
            Else
                ' For an existing remittance, the from side is written with the company from
                ' 取戶口公司證 of the to-account, a person id of 0 and a credit of 0. A plain
                ' transaction instead takes the company, person and both amounts from the form.
                If iRemitID > 0 Then
                    Call .改交易( _
                            iFromTransactID, _
                            fcbFromAccountNo.SelectedValue, _
                            .取戶口公司證(fcbToAccountNo.SelectedValue), _
                            0, _
                            mdiBusinessSuite.EMPLOYEE_ID, _
                            dteFromRemitDate.Value, _
                            txtFromTransactNo.Text, _
                            dcbFromTransactionDescription.Text, _
                            CDec(numFromDebit.Text), _
                            0, _
                            CDec(numFromDebit.Text), _
                            0, _
                            txtRemitNote.Text, _
                            .ePOP.ALL)
                Else
                    Call .改交易( _
                        iFromTransactID, _
                        fcbFromAccountNo.SelectedValue, _
                        fcbCompany.SelectedValue, _
                        fcbPersonAccount.SelectedValue, _
                        mdiBusinessSuite.EMPLOYEE_ID, _
                        dteFromRemitDate.Value, _
                        txtFromTransactNo.Text, _
                        dcbFromTransactionDescription.Text, _
                        CDec(numFromDebit.Text), _
                        CDec(numFromCredit.Text), _
                        CDec(numFromDebit.Text), _
                        CDec(numFromCredit.Text), _
                        txtRemitNote.Text, _
                        .ePOP.ALL)
                End If
                ' The description combo is reloaded only when the typed text is not already in its
                ' list, so a new description appears next time without reloading on every save.
                If dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) = False Then dcbFromTransactionDescription.LoadDistinctData()

                ' An existing remittance whose to-account is still set gets both the link and the
                ' to transaction updated. If the to-account was cleared (value 0 or less), 刪匯款 and
                ' 刪交易 are called on iRemitID and iToTransactID instead.
                If iRemitID > 0 Then
                    If CShort(fcbToAccountNo.SelectedValue) > 0 Then
                        Call .改匯款(iRemitID, iFromTransactID, iToTransactID, txtRemitNote.Text, .ePOP.ALL)
                        Call .改交易(iToTransactID, fcbToAccountNo.SelectedValue, .取戶口公司證(fcbFromAccountNo.SelectedValue), 0, mdiBusinessSuite.EMPLOYEE_ID, dteToRemitDate.Value, txtToTransactNo.Text, dcbToTransactionDescription.Text, 0, CDec(numCreditTo.Text), 0, CDec(numCreditTo.Text), txtRemitNote.Text, .ePOP.ALL)
                    Else
                        Call .刪匯款(iRemitID, .ePOP.ALL)
                        Call .刪交易(iToTransactID, .ePOP.ALL)
                    End If
                    If dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) = False Then dcbToTransactionDescription.LoadDistinctData()
                Else
                    ' A new remittance is created only when a to-account is chosen. 增交易 must
                    ' succeed first, because its piTransactID becomes iToTransactID, which 增匯款
                    ' needs to link the two transactions.
                    If CShort(fcbToAccountNo.SelectedValue) > 0 Then
                        Call .增交易(fcbToAccountNo.SelectedValue, .取戶口公司證(fcbFromAccountNo.SelectedValue), 0, mdiBusinessSuite.EMPLOYEE_ID, dteToRemitDate.Value, txtToTransactNo.Text, dcbToTransactionDescription.Text, 0, CDec(numCreditTo.Text), 0, CDec(numCreditTo.Text), txtRemitNote.Text, False, .ePOP.ALL)
                        If .pbSuccess = True Then
                            iToTransactID = .piTransactID
                            Call .增匯款(iFromTransactID, iToTransactID, txtRemitNote.Text, .ePOP.ALL)
                            If dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) = False Then dcbToTransactionDescription.LoadDistinctData()
                        End If
                    End If
                End If

                ' The grid is reloaded so it shows the saved values. The current row is then set
                ' from .RowIndex and RowCount - 1 through 修超出為正整數, and the row is copied back into
                ' the controls.
                Dim myGrid As RemittanceGrid = grdRemittance
                With myGrid
                    Call .LoadRemittance()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = 修超出為正整數(.RowIndex, .RowCount - 1)
                End With

                Call sbrUpdateNumberBoxPanel()
                Call sbrToText_RemittanceGrid()
                ' The form is marked unchanged before sbrDataGuard and sbrVariable run after the
                ' save.
                bDataChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                btnNext.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the row after an OK/Cancel confirmation that shows the grid's from transaction
    ''' number and date.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            Me.mbrOkCancel = MsgBox(.譯句子("Tranction No ") & grdRemittance.psFromTransactNo & " on " & grdRemittance.pyFromTransactDate & .譯句子(" will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Remittance"))
            If Me.mbrOkCancel = MsgBoxResult.OK Then
                ' Without a remittance there is no link to remove, so pbSuccess is set to True
                ' directly, letting the transaction step below run.
                If iRemitID > 0 Then
                    Call .刪匯款(iRemitID, .ePOP.ALL)
                Else
                    .pbSuccess = True
                End If
                If .pbSuccess = True Then
                    ' For an outgoing cheque the user chooses: Yes calls 取消支票交易 with "** CANCELLED
                    ' **" texts, which keeps the cheque number sequence; No calls 刪交易. Non-cheque
                    ' rows take the No path without asking.
                    If bChequeOut Then
                        Me.mbrYesNo = MsgBox(.譯句子("Delete '") & txtFromTransactNo.Text & .譯句子("' will cause inconsecutive Cheque number. It is recommended to remark this record as cancellation.") & vbCrLf & .譯句子("Click 'Yes' to remark as cancel.") & vbCrLf & .譯句子("Click 'No' to Delete."), MsgBoxStyle.YesNo, .譯句子("Delete Transaction"))
                    Else
                        Me.mbrYesNo = MsgBoxResult.No
                    End If
                    If Me.mbrYesNo = MsgBoxResult.Yes Then
                        Call .取消支票交易(iFromTransactID, mdiBusinessSuite.EMPLOYEE_ID, "** CANCELLED **", "** CANCELLED **", .ePOP.ALL)
                    Else
                        Call .刪交易(iFromTransactID, .ePOP.ALL)
                    End If
                    ' Only a remittance has a to transaction, so iToTransactID is handled only
                    ' when iRemitID > 0.
                    If iRemitID > 0 Then Call .刪交易(iToTransactID, .ePOP.ALL)
                    Dim myGrid As RemittanceGrid = grdRemittance
                    With myGrid
                        Call .LoadRemittance()
                        ' After deletion the last row is selected rather than the deleted row's
                        ' position.
                        If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                    End With
                    Call sbrUpdateNumberBoxPanel()
                    Call sbrToText_RemittanceGrid()
                    Call sbrDataGuard()
                    Call sbrVariable()
                    btnNext.Focus()
                End If
            End If
        End With
        ' This runs even when the user cancels, so the changed flag is cleared in every case.
        bDataChanged = False
    End Sub

#End Region



#Region " Account "

    ''' <summary>
    ''' Opens the company editor, preset to the company type that matches the selected group radio
    ''' in sGroup.
    ''' </summary>
    Private Sub btnAddCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCompany.Click
        Dim myCompany As New frmBasicCompany
        With myCompany
            .Icon = Me.Icon
            Select Case sGroup
                Case "radAll"
                    .reCompanyType = frmBasicCompany.eCompanyType.Company
                Case "radBankNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Bank
                Case "radSupplierNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Supplier
                Case "radCustomerNameBranch"
                    .reCompanyType = frmBasicCompany.eCompanyType.Customer
                ' "radOrganizationNameBranch" has an empty case, so reCompanyType keeps whatever
                ' value frmBasicCompany starts with.
                Case "radOrganizationNameBranch"
                Case Else
                    .reCompanyType = frmBasicCompany.eCompanyType.Company
            End Select
            .ShowDialog()
        End With
        ' The company list is reloaded before riCompanyID is selected, so a newly added company is
        ' present in the combo when it is selected.
        If myCompany.rbChanged Then
            batReload_fcbCompany()
            With fcbCompany
                .SelectedValue = myCompany.riCompanyID
            End With ' fcbCompany
            sbrDataGuard()
            sbrVariable()
            fcbFromAccountNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the account editor. If it reports a change, the from-account list is reloaded, the
    ''' returned account is selected, and the to-account list is rebuilt for the remittance
    ''' organization.
    ''' </summary>
    Private Sub btnEditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccount.Click
        Dim myAccount As New frmBasicAccount
        With myAccount
            .Icon = Me.Icon
            .ShowDialog()
        End With
        If myAccount.rbChanged Then
            With fcbFromAccountNo
                .LoadDataSet()
                .SelectedValue = myAccount.riAccountID
            End With ' fcbFromAccountNo
            batReload_fcbToAccountTypeNo_ByRemitOrganization()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " To other SubForm "

    ''' <summary>
    ''' A zero from-credit means money goes out, so frmChequePrinter opens; otherwise
    ''' frmChequeBankIn opens. Each dialog is prefilled from this form, and its key fields are
    ''' locked so the cheque matches the row being edited.
    ''' </summary>
    Private Sub btnCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheque.Click
        If CDec(numFromCredit.Text) = 0 Then
            Dim myChequePrinter As New frmChequePrinter
            With myChequePrinter
                .Icon = Me.Icon
                .rbFromCaller = True
                .chkAllOrganization.Checked = chkAllOrganization.Checked
                .chkAddAfterPrint.Checked = True
                .riFromAccountID = fcbFromAccountNo.SelectedValue
                ' For a transfer, the payee is the to-account under the radAccountNameNo group.
                ' Its company comes from clsEagle.piCompanyID, read after 讀組織 runs on the remit
                ' organization.
                If CInt(fcbToAccountNo.SelectedValue) > 0 Then
                    .rsGroup = .radAccountNameNo.Name
                    clsEagle.讀組織(fcbRemitOrganization.SelectedValue)
                    .riCompanyID = clsEagle.piCompanyID
                    .riPayID = CShort(fcbToAccountNo.SelectedValue)
                    .dcbToTransactionDescription.Text = dcbToTransactionDescription.Text
                Else
                    .rsGroup = sGroup
                    .riCompanyID = fcbCompany.SelectedValue
                    ' Without a to-account, the payee is the selected person if one is chosen,
                    ' otherwise the company.
                    If CInt(fcbPersonAccount.SelectedValue) > 0 Then
                        .riPersonID = fcbPersonAccount.SelectedValue
                        .riPayID = fcbPersonAccount.SelectedValue
                    Else
                        .riPayID = fcbCompany.SelectedValue
                    End If
                End If
                ' MinDate is set before Value on each date picker so the copied date is within the
                ' dialog's allowed range.
                .dteDate.MinDate = dteFromRemitDate.MinDate
                .dteDate.Value = dteFromRemitDate.Value
                .dteToRemitDate.MinDate = dteFromRemitDate.MinDate
                .dteToRemitDate.Value = dteToRemitDate.Value
                .rsTransactNo = txtFromTransactNo.Text
                .numAmount.Text = numFromDebit.Text
                .txtRemark.Text = dcbFromTransactionDescription.Text & vbCrLf & txtRemitNote.Text
                .gbxGroup.Enabled = False
                .chkDiscontinued.Enabled = False
                .chkAllOrganization.Enabled = False
                .chkAddAfterPrint.Enabled = False
                .fcbFromAccountNo.Enabled = False
                .btnEditAccount.Enabled = False
                .txtPay.ReadOnly = True
                .txtPay.BackColor = SystemColors.Control
                .numAmount.ReadOnly = True
                .ShowDialog()
            End With
            ' The form refreshes only when the dialog reports rbPrinted. Closing it without
            ' printing leaves this form untouched.
            If myChequePrinter.rbPrinted Then
                If dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) = False Then dcbFromTransactionDescription.LoadDistinctData()
                If dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) = False Then dcbToTransactionDescription.LoadDistinctData()
                Dim myGrid As RemittanceGrid = grdRemittance
                With myGrid
                    Call .LoadRemittance()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                Call sbrUpdateNumberBoxPanel()
                Call sbrToText_RemittanceGrid()
                bDataChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                btnNext.Focus()
            End If
        Else
            Dim myChequeBankIn As New frmChequeBankIn
            With myChequeBankIn
                .rbFromCaller = True
                .chkAddAfterPrint.Checked = True
                ' The bank-in dialog deposits into this form's from-account, with the from-credit
                ' amount locked read-only.
                .riToAccountID = fcbFromAccountNo.SelectedValue
                .dteDate.MinDate = dteFromRemitDate.MinDate
                .dteDate.Value = dteFromRemitDate.Value
                .rsDescription = dcbFromTransactionDescription.Text
                .txtChequeNo.Text = txtFromTransactNo.Text
                .numTransactCredit.Text = numFromCredit.Text
                .txtRemark.Text = txtRemitNote.Text
                .chkAddAfterPrint.Enabled = False
                .fcbAccountTypeWithAccount.Enabled = False
                .fcbToAccountNo.Enabled = False
                .btnEditAccount.Enabled = False
                .dcbDescription.Enabled = False
                .numTransactCredit.ReadOnly = True
                .ShowDialog()
            End With
            If myChequeBankIn.rbPrinted Then
                If dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) = False Then dcbFromTransactionDescription.LoadDistinctData()
                Dim myGrid As RemittanceGrid = grdRemittance
                With myGrid
                    Call .LoadRemittance()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                Call sbrUpdateNumberBoxPanel()
                Call sbrToText_RemittanceGrid()
                bDataChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                btnNext.Focus()
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Sub "

    ''' <summary>
    ''' Copies the grid's current row into the editing controls and the shared fields that the save,
    ''' delete and cheque handlers read.
    ''' </summary>
    Private Sub sbrToText_RemittanceGrid()
        ' While this flag is True, sbrUpdateNumberBoxPanel shows balances but does not overwrite
        ' the amount boxes, and other handlers can tell the change came from loading.
        bToTextSub = True ' Turn on for Other Subroutine
        Dim myGrid As RemittanceGrid = grdRemittance
        With myGrid
            ' TransferToVariable is called before the grid's pi/ps/pd properties are read below.
            Call .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Transaction / Remittance: ")
            ' A global user sees the row's own organization. If that is the user's organization,
            ' or -1, the all-organization box is cleared; otherwise it is checked. Other users are
            ' always pinned to their own organization.
            If bGlobalUser Then
                If mdiBusinessSuite.ORGANIZATION_ID = .piToOrgID Or .piToOrgID = -1 Then
                    chkAllOrganization.Checked = False
                    fcbRemitOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
                Else
                    chkAllOrganization.Checked = True
                    fcbRemitOrganization.SelectedValue = .piToOrgID
                End If
            Else
                chkAllOrganization.Checked = False
                fcbRemitOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
            End If
            iRemitID = .piRemitID
            iFromTransactID = .piFromTransactID
            iToTransactID = .piToTransactID
            ' Dates at or before the picker's MinDate are shown as MinDate. The to-date's minimum
            ' is set to the from-date, so the to-date can never be earlier than the from-date. For
            ' example, a to-date earlier than the from-date is shown as the from-date.
            If .pyFromTransactDate > dteFromRemitDate.MinDate Then
                dteFromRemitDate.Value = .pyFromTransactDate
            Else
                dteFromRemitDate.Value = dteFromRemitDate.MinDate
            End If
            With dteToRemitDate
                .MinDate = dteFromRemitDate.Value.Date
                If grdRemittance.pyToTransactDate > .MinDate Then
                    .Value = grdRemittance.pyToTransactDate
                Else
                    .Value = .MinDate
                End If
            End With
            txtFromTransactNo.Text = .psFromTransactNo
            txtToTransactNo.Text = .psToTransactNo
            ' The account-type filter is reset to 0 before the to-account is selected.
            fcbToAccountTypeWithAccount.SelectedValue = 0
            fcbToAccountNo.SelectedValue = .piToAccountID
            ' Without a to-account, the group switches to radAll, reloading the company and person
            ' lists only if it was not already selected, so the row's company and person can be
            ' found. chkIndividual is checked when piPersonID is above 0.
            If .piToAccountID <= 0 Then
                If radAll.Checked = False Then
                    radAll.Checked = True
                    sGroup = "radAll"
                    batReload_fcbCompany()
                    batReload_fcbPersonAccount()
                End If
                fcbCompany.SelectedValue = .piCompanyID
                If .piPersonID > 0 Then
                    chkIndividual.Checked = True
                Else
                    chkIndividual.Checked = False
                End If
                fcbPersonAccount.SelectedValue = .piPersonID
                ' A to-account id of 0 is shown as -1 in the combo.
                If .piToAccountID = 0 Then
                    fcbToAccountNo.SelectedValue = -1
                End If
            End If
            numFromDebit.Text = Format(.pdFromTransactDebit, sCurrencyFormat)
            numFromCredit.Text = Format(.pdFromTransactCredit, sCurrencyFormat)
            numCreditTo.Text = Format(.pdTransactCredit, sCurrencyFormat)
            ' Descriptions are copied only for a stored from transaction; a new row resets both
            ' boxes.
            If iFromTransactID > 0 Then
                dcbFromTransactionDescription.Text = .psFromTransactDescription
                dcbToTransactionDescription.Text = .psToTransactDescription
            Else
                dcbFromTransactionDescription.ResetBox()
                dcbToTransactionDescription.ResetBox()
            End If
            txtRemitNote.Text = .ptTransactRemitNote
            ' A remittance is checked on both transaction ids and is never treated as created
            ' elsewhere. A plain transaction is checked only on its from id, with 查交易_其他程式產生
            ' deciding bTransactByOther.
            If iRemitID > 0 Then
                bTransactByOther = False
                bTransactUsed = clsEagle.查交易_已憑單(iFromTransactID, iToTransactID)
                bVoucherPrint = clsEagle.查交易憑單_已列印(iFromTransactID, iToTransactID)
            Else
                bTransactByOther = clsEagle.查交易_其他程式產生(iFromTransactID)
                bTransactUsed = clsEagle.查交易_已使用(iFromTransactID)
                bVoucherPrint = clsEagle.查交易憑單_已列印(iFromTransactID)
            End If
            Call sbrDisableForRemittance()
            bChequeOut = .pbChequeOut
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Shows each side's account balance in the status panels, and for a transfer fills in the
    ''' missing amount from the to-account's balance and the exchange rate.
    ''' </summary>
    Private Sub sbrUpdateNumberBoxPanel()
        If CShort(fcbFromAccountNo.SelectedValue) > 0 Then
            pnlFromAccBal.Text = fcbFromAccountNo.Text & clsEagle.譯句子(" balance: ") & fcbFromSymbol.Text & Format(clsEagle.算戶口結存(fcbFromAccountNo.SelectedValue), sCurrencyFormat)
        Else
            pnlFromAccBal.Text = ""
        End If
        If CShort(fcbToAccountNo.SelectedValue) > 0 Then
            mToBalance = clsEagle.算戶口結存(fcbToAccountNo.SelectedValue)
            ' Amounts are recomputed only for user changes, not while sbrToText_RemittanceGrid is
            ' loading a row.
            If bToTextSub = False Then
                ' A negative to-balance is paid off. For example, with a balance of -250 and a
                ' zero debit, credit-to becomes 250, and with a rate of 2 the debit becomes 125. A
                ' non-zero debit is copied to credit-to as it stands.
                If mToBalance < 0 Then
                    If 翻無為零數(numFromDebit.Text) = 0 Then
                        numCreditTo.Text = Format(Math.Abs(mToBalance), sCurrencyFormat)
                    Else
                        numCreditTo.Text = numFromDebit.Text
                    End If
                    If numFromDebit.IsZero And numExchangeRate.IsNumber Then numFromDebit.Text = Format(Math.Abs(mToBalance) / CDec(numExchangeRate.Text), sCurrencyFormat)
                ElseIf numFromDebit.IsNumber And numExchangeRate.IsNumber Then
                    numCreditTo.Text = Format(CDec(numFromDebit.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
                Else
                    numCreditTo.Text = Format(0, sCurrencyFormat)
                End If
            End If
            pnlToAccBal.Text = fcbToAccountNo.Text & clsEagle.譯句子(" balance: ") & fcbToSymbol.Text & Format(mToBalance, sCurrencyFormat)
        Else
            pnlToAccBal.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Switches between transfer mode (a to-account is chosen) and plain-transaction mode. In
    ''' transfer mode the from-credit is forced to 0 and the company/person group is cleared and
    ''' disabled. In plain mode the exchange rate and credit-to are zeroed and locked.
    ''' </summary>
    Private Sub sbrDisableForRemittance()
        If CShort(fcbToAccountNo.SelectedValue) > 0 Then
            numFromCredit.Text = Format(0, sCurrencyFormat)
            numFromCredit.ReadOnly = True
            gbxForFrom.Enabled = False
            fcbCompany.SelectedValue = 0
            fcbPersonAccount.SelectedValue = 0
            numExchangeRate.ReadOnly = False
            numCreditTo.ReadOnly = False
        Else
            numFromCredit.ReadOnly = False
            gbxForFrom.Enabled = True
            numExchangeRate.Text = Format(0, sCurrencyFormat)
            numExchangeRate.ReadOnly = True
            numCreditTo.Text = Format(0, sCurrencyFormat)
            numCreditTo.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the form cannot be saved. The terms are joined with Or, not OrElse, so
    ''' every condition, including each CShort conversion, is evaluated.
    ''' </summary>
    Private Function fxDataError() As Boolean
        ' Exactly one of from-debit and from-credit must be non-zero, a from-account is required,
        ' and there must be a counterpart: a to-account, a company or a person.
        If _
            numFromDebit.IsError Or _
            numFromCredit.IsError Or _
            (numFromDebit.IsZero And numFromCredit.IsZero) Or _
            (numFromDebit.NotZero And numFromCredit.NotZero) Or _
            CShort(fcbFromAccountNo.SelectedValue) <= 0 Or _
            (CShort(fcbToAccountNo.SelectedValue) = 0 And CInt(fcbCompany.SelectedValue) <= 0 And CInt(fcbPersonAccount.SelectedValue) <= 0) Or _
            dcbFromTransactionDescription.Text.Trim = "" _
            Then Return True
        ' A transfer also needs a non-zero debit and credit-to, two different accounts and a to
        ' description. For example, from-account 3 and to-account 3 returns True.
        If CShort(fcbToAccountNo.SelectedValue) > 0 Then
            If _
                numCreditTo.IsError Or _
                numFromDebit.IsZero Or _
                numCreditTo.IsZero Or _
                CShort(fcbFromAccountNo.SelectedValue) = CShort(fcbToAccountNo.SelectedValue) Or _
                dcbToTransactionDescription.Text.Trim = "" _
                Then Return True
            Return False
        End If
        Return False
    End Function

#End Region

End Class
