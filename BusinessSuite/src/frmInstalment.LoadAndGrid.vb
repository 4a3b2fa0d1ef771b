Imports NebulaClassLibrary
Imports EagleControlLibrary

Partial Public Class frmInstalment
    Inherits System.Windows.Forms.Form

    ''' <summary>Whether the form pays out (from an account) or collects (into one).</summary>
    Public Enum eTransactType
        ''' <summary>
        ''' As the first member, PAY has the value 0, which an unassigned enum field holds, so an
        ''' unset reTransactType reads as PAY.
        ''' </summary>
        PAY
        ''' <summary>
        ''' COLLECT switches the grid to the Collection style, labels the form "Collect", makes the
        ''' To side the required one in fxDataError, and makes the voucher button issue from the To
        ''' transaction.
        ''' </summary>
        COLLECT
    End Enum

#Region " Sub Routine "

    ''' <summary>
    ''' Only in DESIGN mode does the title show the current IDs.
    ''' </summary>
    Private Sub sbrVariable()
        ' Outside DESIGN mode the title is left as it is. Nearly every handler calls this last, so
        ' in DESIGN mode the title follows the IDs after each change.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Ins:" & iInstalmentID & "   FrTrn:" & iFromTransactID & "   ToTrn:" & iToTransactID & _
                "   Pur:" & riPurchaseInstID & "   Buy:" & riBuyInstID & "   Ord:" & riOrderInstID & _
                "   Inv:" & riInvoiceInstID & "   Sal:" & riSaleInstID & "   " & reTransactType.ToString
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig. That method hands the date, currency and exchange-rate
    ''' formats set here to the date pickers and the grid, and clsEagle must be connected before any
    ''' later lookup.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' A setting of 2 gives iCurrencyDecimal 2 and sCurrencyFormat "n2", so amounts show as
            ' 1,234.50, and every Math.Round in this form uses the same 2 places. CByte fails on a
            ' value that is not numeric or lies outside 0 to 255.
            iCurrencyDecimal = CByte(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            sCurrencyFormat = "n" & iCurrencyDecimal
            ' The exchange-rate precision only builds a format string; it is not kept as a number,
            ' so rates are formatted but never rounded here.
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)

            ' The result of 取員工人物證 for the logged-in employee goes to 取用戶全球權限, and that result
            ' sets bGlobalUser.
            bGlobalUser = .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID))
            ' All Organization is offered to a global user only.
            chkAllOrganization.Visible = bGlobalUser
        End With

        ' clsMDI supplies the help texts read by sbrScanControl and does the form translation at
        ' the end of Load, so it needs the connection and the help-tip data set first.
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Binds every data control to the database and loads its list. The two description texts are
    ''' saved first because LoadDistinctData refills those boxes.
    ''' </summary>
    Private Sub sbrApplyConfig()
        Dim sFromDescription As String = dcbFromTransactionDescription.Text
        Dim sToDescription As String = dcbToTransactionDescription.Text

        dteFromTransactDate.CustomFormat = sDateFormat
        dteToTransactDate.CustomFormat = sDateFormat

        ' The three symbol boxes share one setup and list every symbol. fcbSymbol shows the
        ' instruction currency, while fcbFromSymbol and fcbToSymbol show the currency of the
        ' chosen account on each side.
        For Each fcbSymbolBox As FieldComboBox In New FieldComboBox() {fcbSymbol, fcbFromSymbol, fcbToSymbol}
            With fcbSymbolBox
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                .DisplayField = FieldComboBox.eField.Symbol
                .LoadDataSet()
            End With
        Next

        ' Load later selects mdiBusinessSuite.ORGANIZATION_ID in this box, and the account lists
        ' are reloaded for whatever organization it holds.
        With fcbOrganization
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.DIS_ORGANIZATION
            .LoadDataSet()
        End With

        ' The account lists are filled by batReload_fcbFromAccountTypeNo_ByOrganization and
        ' batReload_fcbToAccountTypeNo_ByOrganization once the organization is chosen.
        For Each fcbAccount As FieldComboBox In New FieldComboBox() {fcbFromAccountTypeWithAccount, fcbFromAccountNo, fcbToAccountTypeWithAccount, fcbToAccountNo}
            With fcbAccount
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
            End With
        Next

        ' The caller may have put a default description in the boxes before ShowDialog; it is kept
        ' over the reload of the lists.
        For Each dcbDescription As DistinctComboBox In New DistinctComboBox() {dcbFromTransactionDescription, dcbToTransactionDescription}
            With dcbDescription
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                .DisplayField = DistinctComboBox.eField.TransactionDescription
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .DisplayField = DistinctComboBox.eField.TransactionDescription
                .LoadDistinctData()
            End With
        Next
        ' Puts back the texts saved at the top of this method, after the reload of both lists.
        dcbFromTransactionDescription.Text = sFromDescription
        dcbToTransactionDescription.Text = sToDescription

        ' The grid is only configured here. Load calls LoadInstalment once the organization and
        ' the accounts are set.
        With grdInstalment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .CurrencyFormat = sCurrencyFormat
            .ExchangeRateFormat = sExchangeRateFormat
            .DateFormat = sDateFormat
            ' Exactly one instruction ID is set by the caller; a 0 leaves its term out.
            .FindByPurchaseInstID = riPurchaseInstID
            .FindByBillInstID = riBillInstID
            .FindByBuyInstID = riBuyInstID
            .FindByOrderInstID = riOrderInstID
            .FindByInvoiceInstID = riInvoiceInstID
            .FindBySaleInstID = riSaleInstID
            ' btnCheque selects the last row (RowCount - 1) after adding an instalment, so this
            ' sort order matters there.
            .SortBy = InstalmentGrid.eSortOrder.Ascending
            ' Called inside the With block, after reTransactType is final, because the column
            ' style depends on it.
            sbrShowColumn()
        End With
    End Sub

    ''' <summary>
    ''' Also re-run from grdInstalment_SizeChanged, so the column layout is reapplied after every
    ''' resize once Load has finished.
    ''' </summary>
    Private Sub sbrShowColumn()
        If reTransactType = eTransactType.COLLECT Then
            grdInstalment.ShowColumn = InstalmentGrid.eGridStyle.Collection
        Else
            grdInstalment.ShowColumn = InstalmentGrid.eGridStyle.Payment
        End If
    End Sub

    ''' <summary>
    ''' Runs only when SHOW_TOOL_TIP is set, and starts from the form's top-level controls.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives each control a tooltip: the help text for this form's name and the control's name,
    ''' passed through 譯句子. It recurses only into controls whose exact type is listed in
    ''' clsMDI.ContainerType, so children of any other control get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlChild As Control = ctlAllControl

        ' ctlChild is the same reference as ctlAllControl.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlChild.Name)))
        If Array.IndexOf(clsMDI.ContainerType, ctlChild.GetType) >= 0 Then
            For Each ctlContainer In ctlChild.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub

#End Region

#Region " Initial Setting in Form Load and Closing "

    ''' <summary>
    ''' The order matters. The transaction type is fixed first because sbrShowColumn, the label and
    ''' the payee depend on it. Options come before config. bNotInitialize turns True only near the
    ''' end, so the change events raised while the boxes are filled here do nothing.
    ''' </summary>
    Private Sub frmInstalment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The callers do not set reTransactType: an order deposit, an invoice collection or a
        ' product sale receives money, every other instruction pays it.
        If riOrderInstID > 0 Or riInvoiceInstID > 0 Or riSaleInstID > 0 Then reTransactType = eTransactType.COLLECT

        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        ' Translation runs after the tooltips are set and before the Pay/Collect label is written.
        ' That label is translated on its own with 譯句子.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        If reTransactType = eTransactType.COLLECT Then
            lblPayCollect.Text = clsEagle.譯句子("Collect")
        Else
            lblPayCollect.Text = clsEagle.譯句子("Pay")
        End If

        ' The payee (PAY) or the payer (COLLECT) and the address the voucher or receipt is sent to.
        iInstalmentPerID = riPersonID
        ' On PAY the voucher goes to rsUnregCompany, with the registered company's address when
        ' riToCompanyID is set. On COLLECT only the address is taken, from riFromCompanyID, and
        ' sInstalmentTo is not assigned here.
        If reTransactType = eTransactType.PAY Then
            sInstalmentTo = rsUnregCompany
            If riToCompanyID > 0 Then tInstalmentAddress = clsEagle.取公司通信處(riToCompanyID)
        Else
            If riFromCompanyID > 0 Then tInstalmentAddress = clsEagle.取公司通信處(riFromCompanyID)
        End If

        ' Shows the instruction currency, which every amount in the grid totals and the balance is
        ' converted into.
        fcbSymbol.SelectedValue = riInstCurrencyID
        fcbOrganization.SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
        ' The account lists are reloaded directly here, because
        ' fcbOrganization_SelectedIndexChanged ignores the change while bNotInitialize is still
        ' False.
        batReload_fcbFromAccountTypeNo_ByOrganization()
        batReload_fcbToAccountTypeNo_ByOrganization()
        ' A value of 0 means no account. fxDataError treats 0 or less as missing, so Add stays
        ' disabled until the user picks the required account.
        fcbFromAccountNo.SelectedValue = 0
        fcbToAccountNo.SelectedValue = 0

        ' Must come before sbrSumTotalTransactAmount, which reads the grid's dtInstalment_Transact
        ' table. Without the load the totals stay 0.
        grdInstalment.LoadInstalment()
        ' All six instruction IDs are passed. The result both sets bMultiCurrency and shows or
        ' hides infMultiCurrencyWarning.
        bMultiCurrency = clsEagle.查攤付_用多種貨幣(riInstCurrencyID, riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID)
        infMultiCurrencyWarning.Visible = bMultiCurrency
        ' Totals first, because sbrSetBoxAmount_Limit reads them through fcnInstBalance. With
        ' iInstalmentID 0, an instruction of 1,000 with 600 paid gives a limit of 400 and fills
        ' the box with "400.00" under n2.
        sbrSumTotalTransactAmount()
        sbrSetBoxAmount_Limit()

        ' From here on the event handlers and sbrDataGuard act. It is set before sbrDataGuard,
        ' which does nothing while the flag is False.
        bNotInitialize = True
        ' The form opens on a new payment; the grid only lists the earlier ones.
        batConvertDebitCredit()
        ' Cleared after all setup, so closing at once raises no unsaved-change prompt.
        bDataChanged = False
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' The callers read rdTotalInstDebit and rdTotalInstCredit after ShowDialog returns.
    ''' </summary>
    Private Sub frmInstalment_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Only unsaved edits prompt. Answering No cancels the close and skips the rest, so the
        ' form stays listed in FORM_OPEN_ARRAYLIST while it remains open.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Recomputed from the grid's current rows, so the totals the caller reads match what is
        ' saved even after deletes or cheques.
        sbrSumTotalTransactAmount()
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

#End Region

#Region " Handle Events "

    ''' <summary>
    ''' NotLoadDataSet keeps grid reloads out, and bNotInitialize keeps Load out. Setting
    ''' bCellChange lets the MouseUp of the same click skip a second reload of the fields.
    ''' </summary>
    Private Sub grdInstalment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.CurrentCellChanged
        ' Not bReset stops btnNext's reset from reloading the fields it has just cleared.
        If grdInstalment.NotLoadDataSet And Not bReset And bNotInitialize Then
            bCellChange = True
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks that leave the current cell unchanged, which raise no CurrentCellChanged.
    ''' </summary>
    Private Sub grdInstalment_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdInstalment.MouseUp
        ' Acts only when no CurrentCellChanged came first in this click. VisibleRowCount > 0
        ' avoids reading an empty grid.
        If bCellChange = False And bNotInitialize And grdInstalment.VisibleRowCount > 0 Then
            sbrToText_InstalmentGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        ' Reset after every mouse-up, so the next click on the same cell reloads the fields again.
        bCellChange = False
    End Sub

    Private Sub grdInstalment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.SizeChanged
        ' Before Load finishes, sbrApplyConfig has already applied the style.
        If bNotInitialize Then sbrShowColumn()
    End Sub

    Private Sub grdInstalment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInstalment.Leave
        ' Leaving the grid clears the flag, so the first click after returning is not skipped.
        bCellChange = False
    End Sub

    Private Sub fcbOrganization_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbOrganization.SelectedIndexChanged
        ' Reacts only to a user's choice: not to system changes, Load, the field fill in
        ' sbrToText_InstalmentGrid or batReset. Once an instalment is loaded, the box is disabled
        ' anyway.
        If fcbOrganization.NotSystemChange And bNotInitialize And Not bToTextSub And Not bReset Then
            batReload_fcbFromAccountTypeNo_ByOrganization()
            batReload_fcbToAccountTypeNo_ByOrganization()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbFromAccountTypeWithAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFromAccountTypeWithAccount.SelectedIndexChanged
        ' IsNumeric skips a SelectedValue that is not a number, such as Nothing, which CShort
        ' would reject. Choosing a type narrows fcbFromAccountNo to that type and clears its
        ' selection to 0.
        If IsNumeric(fcbFromAccountTypeWithAccount.SelectedValue) And fcbFromAccountTypeWithAccount.NotLoadDataSet And bNotInitialize And Not bToTextSub Then
            With fcbFromAccountNo
                .ViewByAccountTypeIDMid = CShort(fcbFromAccountTypeWithAccount.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbToAccountTypeWithAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbToAccountTypeWithAccount.SelectedIndexChanged
        ' Same as the From side: narrows fcbToAccountNo to the chosen type and clears its
        ' selection.
        If IsNumeric(fcbToAccountTypeWithAccount.SelectedValue) And fcbToAccountTypeWithAccount.NotLoadDataSet And bNotInitialize And Not bToTextSub Then
            With fcbToAccountNo
                .ViewByAccountTypeIDMid = CShort(fcbToAccountTypeWithAccount.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' The account's currency gives the symbol and the rate from the instruction currency; the
    ''' actual (transaction) amount may only differ from the system amount between two currencies.
    ''' </summary>
    Private Sub fcbFromAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFromAccountNo.SelectedIndexChanged
        ' After 讀戶口 reads the account, pbDataRead tells whether it was found and piCurrencyID is
        ' the account's currency. The rate is taken from riInstCurrencyID to that currency on the
        ' From date.
        If fcbFromAccountNo.NotSystemChange And bNotInitialize And Not bToTextSub Then
            With clsEagle
                .讀戶口(CShort(fcbFromAccountNo.SelectedValue))
                If .pbDataRead Then
                    fcbFromSymbol.SelectedValue = .piCurrencyID
                    ' True when the account already uses the instruction currency, so no
                    ' conversion is needed on the From side.
                    bSameFromCurrency = (.piCurrencyID = riInstCurrencyID)
                    numFromExchangeRate.Text = Format(.算日期之貨幣兌換率(riInstCurrencyID, .piCurrencyID, dteFromTransactDate.Value), sExchangeRateFormat)
                Else
                    ' No account read, for example with 0 selected: the symbol is cleared, the
                    ' side counts as the same currency, and the rate shows as 0.
                    fcbFromSymbol.SelectedValue = 0
                    bSameFromCurrency = True
                    numFromExchangeRate.Text = Format(0, sExchangeRateFormat)
                End If
            End With
            ' batConvertDebitCredit runs only when numPayCollect holds a number. Otherwise the
            ' debit and credit boxes keep their values until an amount is entered.
            If numPayCollect.IsNumber Then batConvertDebitCredit()
            ' Marks an unsaved change, so Closing will ask before quitting.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbToAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbToAccountNo.SelectedIndexChanged
        ' Mirrors the From handler, using the To account, fcbToSymbol, bSameToCurrency and the To
        ' date.
        If fcbToAccountNo.NotSystemChange And bNotInitialize And Not bToTextSub Then
            With clsEagle
                .讀戶口(CShort(fcbToAccountNo.SelectedValue))
                If .pbDataRead Then
                    fcbToSymbol.SelectedValue = .piCurrencyID
                    bSameToCurrency = (.piCurrencyID = riInstCurrencyID)
                    numToExchangeRate.Text = Format(.算日期之貨幣兌換率(riInstCurrencyID, .piCurrencyID, dteToTransactDate.Value), sExchangeRateFormat)
                Else
                    fcbToSymbol.SelectedValue = 0
                    bSameToCurrency = True
                    numToExchangeRate.Text = Format(0, sExchangeRateFormat)
                End If
            End With
            If numPayCollect.IsNumber Then batConvertDebitCredit()
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " Correct, Delete and other buttons "

    ''' <summary>
    ''' pbSuccess is preset True so that an instalment with no From transaction still lets the To
    ''' step below run. The From transaction is rewritten with debit only (system and actual) and
    ''' zero credit, with riToCompanyID as its company.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            .pbSuccess = True
            If iFromTransactID > 0 Then
                .改交易(iFromTransactID, CShort(fcbFromAccountNo.SelectedValue), riToCompanyID, riPersonID, mdiBusinessSuite.EMPLOYEE_ID, _
                    dteFromTransactDate.Value, txtFromTransactNo.Text, dcbFromTransactionDescription.Text, _
                    CDec(numSystemDebit.Text), 0, CDec(numTransactDebit.Text), 0, txtTransactNote.Text, EagleClass.ePOP.ALL)
                ' The description list is reloaded only when a new text was saved, so the next
                ' pick offers it.
                If .pbSuccess And Not dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) Then dcbFromTransactionDescription.LoadDistinctData()
            End If
            ' The To step runs only if the From step succeeded, so a failure there leaves the To
            ' transaction untouched. It is written with credit only and riFromCompanyID as its
            ' company.
            If .pbSuccess And iToTransactID > 0 Then
                .改交易(iToTransactID, CShort(fcbToAccountNo.SelectedValue), riFromCompanyID, riPersonID, mdiBusinessSuite.EMPLOYEE_ID, _
                    dteToTransactDate.Value, txtToTransactNo.Text, dcbToTransactionDescription.Text, _
                    0, CDec(numSystemCredit.Text), 0, CDec(numTransactCredit.Text), txtTransactNote.Text, EagleClass.ePOP.ALL)
                If .pbSuccess And Not dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) Then dcbToTransactionDescription.LoadDistinctData()
            End If

            ' After a reload, 修超出為正整數 receives the previous RowIndex and the last valid index
            ' RowCount - 1 before the row is reselected. The fields are then refilled from that
            ' row.
            If .pbSuccess Then
                With grdInstalment
                    .LoadInstalment()
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                sbrSumTotalTransactAmount()
                ' Runs after sbrSumTotalTransactAmount because it writes the just-computed
                ' rdTotalInstDebit and rdTotalInstCredit back to the instruction.
                sbrUpdateInstPayCollect()
                sbrToText_InstalmentGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim sTransactNo As String

        ' The prompt names the transaction number of the required side: From on PAY, To on
        ' COLLECT.
        If reTransactType = eTransactType.PAY Then sTransactNo = txtFromTransactNo.Text Else sTransactNo = txtToTransactNo.Text
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("Transaction No ") & sTransactNo & .譯句子(" will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Instalment"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' The instalment goes first, its transactions only when that succeeded.
                .刪攤付(iInstalmentID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' Each transaction is deleted only if one exists on that side. The results of
                    ' these two deletes are not checked before the refresh.
                    If iFromTransactID > 0 Then .刪交易(iFromTransactID, EagleClass.ePOP.ALL)
                    If iToTransactID > 0 Then .刪交易(iToTransactID, EagleClass.ePOP.ALL)

                    ' Rechecked because the set of instalments has changed.
                    bMultiCurrency = .查攤付_用多種貨幣(riInstCurrencyID, riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID)
                    infMultiCurrencyWarning.Visible = bMultiCurrency
                    grdInstalment.LoadInstalment()
                    sbrSumTotalTransactAmount()
                    sbrUpdateInstPayCollect()
                    ' Called after the totals, so the cleared form offers the new balance.
                    ' Afterwards the form is back to a new instalment with free account boxes.
                    batReset()
                    sbrDataGuard()
                    sbrVariable()
                    btnNext.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' PAY prints a cheque from the paying account (frmChequePrinter), COLLECT books a cheque in
    ''' (frmChequeBankIn). The transaction the cheque form adds becomes this instalment.
    ''' </summary>
    Private Sub btnCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheque.Click
        ' Stays 0 unless the cheque form reports rbPrinted. A 0 means no transaction is linked and
        ' no refresh happens.
        Dim iChequeTransactID As Integer

        If reTransactType = eTransactType.PAY Then
            Dim frmCheque As New frmChequePrinter
            With frmCheque
                .Icon = Me.Icon
                .rbFromCaller = True
                ' Adding after print is forced on and locked. riFromTransactID, read back when
                ' rbPrinted is set, is the transaction this form links.
                .chkAddAfterPrint.Checked = True
                .chkAllOrganization.Checked = chkAllOrganization.Checked
                .riFromAccountID = CShort(fcbFromAccountNo.SelectedValue)
                .rsGroup = .radAll.Name
                ' The payee company is passed as both riCompanyID and riPayID.
                .riCompanyID = riToCompanyID
                .riPayID = riToCompanyID
                .riPersonID = riPersonID
                .rsUnregCompany = rsUnregCompany
                .riPayCurID = riInstCurrencyID
                .rsTransactNo = txtFromTransactNo.Text
                If numPayCollect.IsNumber Then .rmAmount = CDec(numPayCollect.Text)
                .numAmount.Text = numTransactDebit.Text
                .chkAddAfterPrint.Enabled = False
                .ShowDialog()
                If .rbPrinted Then iChequeTransactID = .riFromTransactID
            End With
            ' Links the cheque's transaction as the From transaction with 0 for To, across all six
            ' instruction IDs. The COLLECT branch below links it as the To transaction instead.
            If iChequeTransactID > 0 Then clsEagle.增攤付(riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID, iChequeTransactID, 0, EagleClass.ePOP.ALL)
        Else
            Dim frmCheque As New frmChequeBankIn
            With frmCheque
                .Icon = Me.Icon
                .rbFromCaller = True
                .chkAddAfterPrint.Checked = True
                .riToAccountID = CShort(fcbToAccountNo.SelectedValue)
                .riCollectCurID = riInstCurrencyID
                .rsDescription = dcbToTransactionDescription.Text
                If numPayCollect.IsNumber Then .rmAmount = CDec(numPayCollect.Text)
                .numTransactCredit.Text = numTransactCredit.Text
                .chkAddAfterPrint.Enabled = False
                .ShowDialog()
                If .rbPrinted Then iChequeTransactID = .riToTransactID
            End With
            If iChequeTransactID > 0 Then clsEagle.增攤付(riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID, 0, iChequeTransactID, EagleClass.ePOP.ALL)
        End If

        ' AndAlso checks pbSuccess only after a link was attempted.
        If iChequeTransactID > 0 AndAlso clsEagle.pbSuccess Then
            bMultiCurrency = clsEagle.查攤付_用多種貨幣(riInstCurrencyID, riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID)
            infMultiCurrencyWarning.Visible = bMultiCurrency
            With grdInstalment
                .LoadInstalment()
                ' Selects the last row, which holds the cheque just linked under the ascending
                ' order set in sbrApplyConfig.
                If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            End With
            sbrSumTotalTransactAmount()
            sbrUpdateInstPayCollect()
            sbrToText_InstalmentGrid()
            ' bChequeOut makes sbrDataGuard keep Correct disabled. Delete is not affected by it.
            bChequeOut = True
            bDataChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only enabled while no instalment is loaded. The account lists reload only if frmBasicAccount
    ''' reports rbChanged.
    ''' </summary>
    Private Sub btnEditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccount.Click
        Dim frmAccount As New frmBasicAccount
        With frmAccount
            .Icon = Me.Icon
            .ShowDialog()
        End With
        If frmAccount.rbChanged Then
            batReload_fcbFromAccountTypeNo_ByOrganization()
            batReload_fcbToAccountTypeNo_ByOrganization()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Issues the payment voucher (PAY) or the receipt (COLLECT) of the selected instalment.
    ''' </summary>
    Private Sub btnReceiptVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiptVoucher.Click
        Dim frmThis As New frmVoucher
        With frmThis
            .Icon = Me.Icon
            If reTransactType = eTransactType.PAY Then
                .riTransactID = iFromTransactID
                .rsTransactionDescription = dcbFromTransactionDescription.Text
            Else
                .riTransactID = iToTransactID
                .rsTransactionDescription = dcbToTransactionDescription.Text
            End If
            .riLoginPersonID = mdiBusinessSuite.LOGIN_PERSON_ID
            .riVoucherPerID = iInstalmentPerID
            .rsVoucherTo = sInstalmentTo
            .rsVoucherAttention = sInstalmentAttention
            ' The address is passed only when one was found in Load, otherwise frmVoucher keeps
            ' its own.
            If tInstalmentAddress <> "" Then .rtVoucherAddress = tInstalmentAddress
            .ShowDialog()
        End With
        ' Issuing is rechecked only for the side just printed. A voucher or receipt now on record
        ' locks Correct and Delete through sbrDataGuard.
        If reTransactType = eTransactType.PAY Then
            bPayVoucherIssued = clsEagle.查交易_已憑單(iFromTransactID, 0)
        Else
            bReceiptIssued = clsEagle.查交易_已憑單(0, iToTransactID)
        End If
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Temp Variable to TextBox / ComboBox "

    ''' <summary>
    ''' Loads the selected instalment; its accounts stay locked until Next (batReset) frees them.
    ''' </summary>
    Private Sub sbrToText_InstalmentGrid()
        ' While bToTextSub is True, the combo handlers ignore the SelectedValue changes made here
        ' and sbrDataGuard does nothing. The callers run sbrDataGuard after this returns.
        bToTextSub = True
        With grdInstalment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Payment / Instalment: ")
            iInstalmentID = .piInstalmentID
            iFromTransactID = .piFromTransactID
            iToTransactID = .piToTransactID

            ' Cleared first and then set to the matching row, the last one if several match. With
            ' no match the description boxes keep their current text.
            rwInstalmentTransact = Nothing
            For Each rw As DataRow In .DataSet.Tables("dtInstalment_Transact").Rows
                If CInt(rw("InstalmentID")) = iInstalmentID Then rwInstalmentTransact = rw
            Next

            fcbFromAccountNo.SelectedValue = .piFromAccountID
            fcbFromSymbol.SelectedValue = .piFromCurrencyID
            fcbToAccountNo.SelectedValue = .piToAccountID
            fcbToSymbol.SelectedValue = .piToCurrencyID
            ' A currency of 0, meaning no account on that side, counts as the instruction
            ' currency.
            bSameFromCurrency = (.piFromCurrencyID = riInstCurrencyID Or .piFromCurrencyID = 0)
            bSameToCurrency = (.piToCurrencyID = riInstCurrencyID Or .piToCurrencyID = 0)

            ' Dates before the picker's MinDate, such as that of a side with no transaction, are
            ' skipped, because DateTimePicker.Value rejects them with an exception.
            If .pyFromTransactDate >= dteFromTransactDate.MinDate Then dteFromTransactDate.Value = .pyFromTransactDate
            If .pyToTransactDate >= dteToTransactDate.MinDate Then dteToTransactDate.Value = .pyToTransactDate
            txtFromTransactNo.Text = .psFromTransactNo
            txtToTransactNo.Text = .psToTransactNo
            If Not rwInstalmentTransact Is Nothing Then
                dcbFromTransactionDescription.Text = CStr(rwInstalmentTransact("FromTransactDescription"))
                dcbToTransactionDescription.Text = CStr(rwInstalmentTransact("ToTransactDescription"))
            End If
            ' The note comes from the required side's transaction.
            If reTransactType = eTransactType.PAY Then txtTransactNote.Text = .ptFromTransactNote Else txtTransactNote.Text = .ptToTransactNote

            ' Rates are recalculated from each side's currency and date rather than read from the
            ' saved row.
            numFromExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(riInstCurrencyID, .piFromCurrencyID, .pyFromTransactDate), sExchangeRateFormat)
            numToExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(riInstCurrencyID, .piToCurrencyID, .pyToTransactDate), sExchangeRateFormat)

            ' The amount paid or collected is shown back in the instruction currency.
            If reTransactType = eTransactType.PAY Then
                ' For example, 780.00 paid in the account's currency converts at the From date
                ' into the instruction currency, say 100.00, rounded to iCurrencyDecimal.
                mThisInstDebit = Math.Round(clsEagle.算日期之貨幣兌換(.piFromCurrencyID, .pmTransactDebit, riInstCurrencyID, .pyFromTransactDate), iCurrencyDecimal)
                mThisInstCredit = 0
            Else
                mThisInstDebit = 0
                mThisInstCredit = Math.Round(clsEagle.算日期之貨幣兌換(.piToCurrencyID, .pmTransactCredit, riInstCurrencyID, .pyToTransactDate), iCurrencyDecimal)
            End If
            ' The limit is set before the text, which the box checks against it.
            sbrSetBoxAmount_Limit()
            numPayCollect.Text = Format(mThisInstDebit + mThisInstCredit, sCurrencyFormat)
            ' System and actual amounts both come from the saved transaction amount, so right
            ' after loading they are equal.
            numSystemDebit.Text = Format(.pmTransactDebit, sCurrencyFormat)
            numTransactDebit.Text = Format(.pmTransactDebit, sCurrencyFormat)
            numSystemCredit.Text = Format(.pmTransactCredit, sCurrencyFormat)
            numTransactCredit.Text = Format(.pmTransactCredit, sCurrencyFormat)
            ' Only a side whose account currency differs from the instruction currency can have
            ' its actual amount edited.
            numTransactDebit.ReadOnly = bSameFromCurrency
            numTransactCredit.ReadOnly = bSameToCurrency
        End With

        ' Both flags are refreshed whatever the type, since either one locks Correct and Delete.
        bPayVoucherIssued = clsEagle.查交易_已憑單(iFromTransactID, 0)
        bReceiptIssued = clsEagle.查交易_已憑單(0, iToTransactID)

        ' Locks the organization and accounts of a saved instalment.
        chkAllOrganization.Enabled = False
        fcbOrganization.Enabled = False
        fcbFromAccountTypeWithAccount.Enabled = False
        fcbFromAccountNo.Enabled = False
        fcbToAccountTypeWithAccount.Enabled = False
        fcbToAccountNo.Enabled = False

        bDataChanged = False
        bToTextSub = False
    End Sub

#End Region

#Region " Temp Variable Calculation "

    ''' <summary>
    ''' Totals paid (debit) and collected (credit) so far, each converted into the instruction
    ''' currency at its transaction date. The callers read them after ShowDialog.
    ''' </summary>
    Private Sub sbrSumTotalTransactAmount()
        Dim mDebit As Decimal = 0
        Dim mCredit As Decimal = 0

        ' Without the table, for example before LoadInstalment, both totals stay 0.
        If grdInstalment.DataSet.Tables.Contains("dtInstalment_Transact") Then
            For Each rw As DataRow In grdInstalment.DataSet.Tables("dtInstalment_Transact").Rows
                ' Each row converts at its own transaction date, and zero amounts are skipped. The
                ' sum is rounded once, so rows of 33.333 and 33.333 give 66.666 and then 66.67 at
                ' 2 decimals.
                If CDec(rw("TransactDebit")) <> 0 Then mDebit += clsEagle.算日期之貨幣兌換(CShort(rw("FromCurrencyID")), CDec(rw("TransactDebit")), riInstCurrencyID, CDate(rw("FromTransactDate")))
                If CDec(rw("TransactCredit")) <> 0 Then mCredit += clsEagle.算日期之貨幣兌換(CShort(rw("ToCurrencyID")), CDec(rw("TransactCredit")), riInstCurrencyID, CDate(rw("ToTransactDate")))
            Next
        End If
        rdTotalInstDebit = Math.Round(mDebit, iCurrencyDecimal)
        rdTotalInstCredit = Math.Round(mCredit, iCurrencyDecimal)

        ' The Total panel shows debit plus credit together.
        pnlTotalInstalment.Text = clsEagle.譯縮寫("Total: ") & Format(rdTotalInstDebit + rdTotalInstCredit, sCurrencyFormat)
        pnlTotalBalance.Text = clsEagle.譯縮寫("Balance: ") & Format(fcnInstBalance(), sCurrencyFormat)
    End Sub

    ''' <summary>
    ''' What is left to pay or collect. rmInstAmount comes already less any deposit used
    ''' (rdInstDepositUsed), whose uses are among the instalments summed, so it is added back.
    ''' </summary>
    Private Function fcnInstBalance() As Decimal
        ' With rmInstAmount 800, rdInstDepositUsed 200 and 600 paid, the balance is 800 + 200 -
        ' 600 = 400. Overpayment makes it negative, and sbrSetBoxAmount_Limit clamps that at 0.
        If reTransactType = eTransactType.PAY Then
            Return rmInstAmount + rdInstDepositUsed - rdTotalInstDebit
        Else
            Return rmInstAmount + rdInstDepositUsed - rdTotalInstCredit
        End If
    End Function

    ''' <summary>
    ''' A new payment may take up to the balance (offered as its default); a payment being
    ''' corrected up to the balance plus its own amount.
    ''' </summary>
    Private Sub sbrSetBoxAmount_Limit()
        Dim mLimit As Decimal

        ' A balance of -50 gives a limit and default of 0. numPayCollect.IsZero then keeps Add
        ' disabled through fxDataError.
        If iInstalmentID = 0 Then
            mLimit = Math.Max(fcnInstBalance(), 0)
            numPayCollect.NumberMax = mLimit
            numPayCollect.Text = Format(mLimit, sCurrencyFormat)
        Else
            ' With a balance of 400 and this instalment worth 600, the amount can be corrected up
            ' to 1,000.
            numPayCollect.NumberMax = Math.Max(fcnInstBalance(), 0) + mThisInstDebit + mThisInstCredit
        End If
    End Sub

    ''' <summary>
    ''' Writes the total paid or collected back to the instruction where it keeps one (material
    ''' buy, product sale, customer invoice, customer order deposit).
    ''' </summary>
    Private Sub sbrUpdateInstPayCollect()
        ' Only the first instruction ID above 0 is written, checked in the order buy, sale,
        ' invoice, order. Purchase and bill instructions get no write-back here.
        With clsEagle
            If riBuyInstID > 0 Then
                .更材料購買指示付錢_驗已付錢(riBuyInstID, txtFromTransactNo.Text, rdTotalInstDebit, EagleClass.ePOP.ALL)
            ElseIf riSaleInstID > 0 Then
                .更產品銷售指示收錢_驗已收錢(riSaleInstID, txtToTransactNo.Text, rdTotalInstCredit, EagleClass.ePOP.ALL)
            ElseIf riInvoiceInstID > 0 Then
                ' The invoice amount is recomputed by 算客戶發票指示_指示貨幣_已收款額 in the instruction
                ' currency rather than taken from rdTotalInstCredit, and is dated by the To date.
                .更客戶發票指示收款_驗已收款(0, riInvoiceInstID, mdiBusinessSuite.ORGANIZATION_ID, dteToTransactDate.Value, _
                    Math.Round(.算客戶發票指示_指示貨幣_已收款額(riInvoiceInstID, riInstCurrencyID), iCurrencyDecimal), EagleClass.ePOP.ALL)
            ElseIf riOrderInstID > 0 Then
                ' The deposit as Customer Order shows it from this form: debit plus credit.
                .更客戶訂單指示訂金(riOrderInstID, rdTotalInstDebit + rdTotalInstCredit, EagleClass.ePOP.ALL)
            End If
        End With
    End Sub

#End Region

#Region " Set Button Enabled "

    ''' <summary>
    ''' Returns True when the entry can't be saved. For example, PAY with From account 5,
    ''' description "Rent" and To account 0 passes, but choosing To account 3 with a blank To
    ''' description fails.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If numPayCollect.IsError Or numPayCollect.IsZero Or numTransactDebit.IsError Or numTransactCredit.IsError Then Return True
        ' The paying side on PAY and the receiving side on COLLECT are required; the other side
        ' is optional, but needs its description when its account is chosen.
        If reTransactType = eTransactType.PAY Then
            If CShort(fcbFromAccountNo.SelectedValue) <= 0 Or dcbFromTransactionDescription.Text.Trim = "" Then Return True
            If CShort(fcbToAccountNo.SelectedValue) > 0 And dcbToTransactionDescription.Text.Trim = "" Then Return True
        Else
            If CShort(fcbToAccountNo.SelectedValue) <= 0 Or dcbToTransactionDescription.Text.Trim = "" Then Return True
            If CShort(fcbFromAccountNo.SelectedValue) > 0 And dcbFromTransactionDescription.Text.Trim = "" Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Nothing changes while fields are filled, during batReset or before Load ends. A saved
    ''' instalment can't be edited once its voucher or receipt exists, nor corrected once its
    ''' cheque is out.
    ''' </summary>
    Private Sub sbrDataGuard()
        ' All buttons keep their state while the guard is false.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            Dim bIssued As Boolean = bPayVoucherIssued Or bReceiptIssued

            ' With nothing saved yet, only Add, Cheque and Edit Account can be offered.
            If iInstalmentID = 0 Then
                btnAdd.Enabled = Not fxDataError()
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnReceiptVoucher.Enabled = False
                btnEditAccount.Enabled = True
                ' A cheque out needs a payee.
                If reTransactType = eTransactType.PAY Then
                    ' A cheque out needs valid data and a payee, either a registered company or an
                    ' unregistered name.
                    btnCheque.Enabled = Not fxDataError() And (riToCompanyID > 0 Or rsUnregCompany <> "")
                Else
                    btnCheque.Enabled = Not fxDataError()
                End If
            Else
                btnAdd.Enabled = False
                ' Correct needs valid data, no voucher or receipt on record, and no cheque out.
                btnCorrect.Enabled = Not fxDataError() And Not bIssued And Not bChequeOut
                ' Only an issued voucher or receipt blocks Delete.
                btnDelete.Enabled = Not bIssued
                ' Stays available for a saved instalment, so its voucher or receipt can be issued
                ' again.
                btnReceiptVoucher.Enabled = True
                btnEditAccount.Enabled = False
                btnCheque.Enabled = False
            End If
        End If
    End Sub

#End Region

End Class
