' Handles data entry and the Add/Next/Reset actions for one instalment payment or collection on
' the instalment form. Change handlers on the description, date, amount, deposit and adjust
' controls set bDataChanged and call sbrDataGuard, and most also call sbrVariable; they are gated
' by the shared flags bNotInitialize, bReset and bToTextSub. batConvertDebitCredit turns the
' pay/collect amount into system and transact debit and credit figures using the from and to
' exchange rates plus adjustments. btnAdd_Click needs batGenerateTransactNo to run first, then
' adds the from and/or to transaction, links them with 增攤付 and reloads the instalment grid.
' batReset and btnNext_Click clear the form for the next entry.
Option Explicit On

Partial Public Class frmInstalment
    Inherits System.Windows.Forms.Form

    '要臨時儲存的資料

#Region " 當 Grammar 改變時"
    ''' <summary>
    ''' Handles both a pick from the list and typed text; it counts only as a user edit when the
    ''' control reports NotSystemChange, the form is initialized, and neither bReset nor bToTextSub
    ''' is set.
    ''' </summary>
    Private Sub dcbFromTransactionDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbFromTransactionDescription.SelectedIndexChanged, _
                                                                                                                                        dcbFromTransactionDescription.TextChanged
        If dcbFromTransactionDescription.NotSystemChange And bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the from-description handler for the receiving side, with the same four-condition
    ''' gate before marking the data changed.
    ''' </summary>
    Private Sub dcbToTransactionDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbToTransactionDescription.SelectedIndexChanged, _
                                                                                                                                      dcbToTransactionDescription.TextChanged
        If dcbToTransactionDescription.NotSystemChange And bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub
#End Region

#Region " 當 Tutorial 被 Click 時 "
    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        'To open a browser.
        Try
            ' Builds the tutorial address from the domain, product ID, version and topic 100 and
            ' hands it to the shell; if that throws, the same address is shown so the user can
            ' open it by hand.
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=100")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=100' with other browser")
        End Try
    End Sub
#End Region

#Region " 方便 Eagle 加 Transact 資料而設的 Subroutine"
    ''' <summary>
    ''' Reloads the organization and account-type combo boxes when the all-organizations box is
    ''' toggled, using filter value -2 only in the allowed case and the user's own organization
    ''' otherwise. The organization box uses -2 only for a global user; the to-account types use it
    ''' only for PAY and the from-account types only for COLLECT.
    ''' </summary>
    Private Sub chkAllOrganization_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllOrganization.CheckedChanged
        Dim fcbEachOrganization As EagleControlLibrary.FieldComboBox
        Dim fcbToAccount As EagleControlLibrary.FieldComboBox
        Dim fcbFromAccount As EagleControlLibrary.FieldComboBox

        If bNotInitialize Then
            fcbEachOrganization = fcbOrganization
            With fcbEachOrganization
                If bGlobalUser And chkAllOrganization.Checked Then
                    .FindByORGANIZATION_ID = -2
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.DIS_ORGANIZATION
                .LoadDataSet()
                ' After the reload the user's own organization is selected again, and the two
                ' batReload calls below filter by fcbOrganization.SelectedValue, so they pick up
                ' this selection.
                .SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
            End With
            fcbEachOrganization = Nothing

            fcbToAccount = fcbToAccountTypeWithAccount
            With fcbToAccount
                If chkAllOrganization.Checked And reTransactType = eTransactType.PAY Then
                    .FindByORGANIZATION_ID = -2
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_TYPE_NO
                .LoadDataSet()
            End With
            fcbToAccount = Nothing

            fcbFromAccount = fcbFromAccountTypeWithAccount
            With fcbFromAccount
                If chkAllOrganization.Checked And reTransactType = eTransactType.COLLECT Then
                    .FindByORGANIZATION_ID = -2
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_TYPE_NO
                .LoadDataSet()
            End With
            fcbFromAccount = Nothing

            ' These reload both account-type boxes again by the selected organization, then
            ' refilter the account-number boxes, so they must stay after the organization
            ' selection.
            batReload_fcbFromAccountTypeNo_ByOrganization()
            batReload_fcbToAccountTypeNo_ByOrganization()
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Shared by both date pickers, so changing either date recomputes both exchange rates from
    ''' fcbSymbol to the from and to symbols.
    ''' </summary>
    Private Sub dteTransactDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteFromTransactDate.ValueChanged, _
                                                                                                                dteToTransactDate.ValueChanged
        If bNotInitialize Then
            With clsEagle
                ' A new entry (iInstalmentID = 0) rates by the picker dates; an existing
                ' instalment rates by the dates stored on the grid row (pyFromTransactDate,
                ' pyToTransactDate).
                If iInstalmentID = 0 Then
                    numFromExchangeRate.Text = Format(.算日期之貨幣兌換率(CShort(fcbSymbol.SelectedValue), CShort(fcbFromSymbol.SelectedValue), dteFromTransactDate.Value), sExchangeRateFormat)
                    numToExchangeRate.Text = Format(.算日期之貨幣兌換率(CShort(fcbSymbol.SelectedValue), CShort(fcbToSymbol.SelectedValue), dteToTransactDate.Value), sExchangeRateFormat)
                Else
                    numFromExchangeRate.Text = Format(.算日期之貨幣兌換率(CShort(fcbSymbol.SelectedValue), CShort(fcbFromSymbol.SelectedValue), grdInstalment.pyFromTransactDate), sExchangeRateFormat)
                    numToExchangeRate.Text = Format(.算日期之貨幣兌換率(CShort(fcbSymbol.SelectedValue), CShort(fcbToSymbol.SelectedValue), grdInstalment.pyToTransactDate), sExchangeRateFormat)
                End If
                ' Only reconverts when the amount parses, because batConvertDebitCredit applies
                ' CDec to numPayCollect.Text.
                If Not bToTextSub And numPayCollect.IsNumber Then
                    batConvertDebitCredit()
                End If
            End With
            bDataChanged = True
            sbrDataGuard()
        End If

    End Sub

    Private Sub numPayCollect_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPayCollect.TextChanged
        Dim sName As String
        sName = CType(sender, RalleTro.NumberBox).Name

        ' All three boxes must be numeric before converting, since batConvertDebitCredit runs CDec
        ' on the amount and both rates and would throw on text that does not parse.
        If bNotInitialize And Not bToTextSub And _
           numPayCollect.IsNumber And _
           numFromExchangeRate.IsNumber And _
           numToExchangeRate.IsNumber Then
            batConvertDebitCredit()
            bDataChanged = True
            sbrDataGuard()
        End If

    End Sub

    Private Sub numFromTransact_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Marks the data changed only when both numSystemDebit and numToExchangeRate hold numbers;
        ' unlike the other handlers it does not call sbrVariable.
        If bNotInitialize And numSystemDebit.IsNumber And numToExchangeRate.IsNumber Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub nudDepositPercent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDepositPercent.TextChanged
        If bNotInitialize Then
            ' Sets the amount to a percentage of rmInstAmount, e.g. 2000 at 25% gives 500
            ' formatted by sCurrencyFormat; writing numPayCollect.Text then raises
            ' numPayCollect_TextChanged, which reconverts debit and credit.
            numPayCollect.Text = Format(rmInstAmount * nudDepositPercent.Value / 100, sCurrencyFormat)
        End If

    End Sub

    Private Sub nudFromAdjust_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFromAdjust.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            ' The adjustment is added after the exchange-rate multiplication, so the totals must
            ' be recomputed before the guards read them.
            batConvertDebitCredit()
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    Private Sub nudToAdjust_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudToAdjust.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            batConvertDebitCredit()
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Only the from transaction number is watched here; edits to txtToTransactNo do not set
    ''' bDataChanged through this handler.
    ''' </summary>
    Private Sub Mandate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFromTransactNo.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub Item_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransactNote.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            ' A note edit marks the data changed but refreshes neither the guards nor the
            ' variables.
            bDataChanged = True
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmThis As frmChangeLabel

        ' The dialog gets this form through rfrmScannedForm; an empty rsNewText after it closes
        ' means nothing is relabelled.
        frmThis = New frmChangeLabel()
        With frmThis
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                ' The affected control is retranslated first, then clsEagle.Translate is pointed
                ' at the shared TRANSLATE_DATASET; when rbReverse is set every control on the form
                ' is translated again.
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmThis = Nothing

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmThis As frmHelp
        Dim psbPerson As System.Windows.Forms.StatusBarPanel
        Dim psbIssue As System.Windows.Forms.StatusBarPanel
        Dim psbCheque As System.Windows.Forms.StatusBarPanel
        Dim pnl As System.Windows.Forms.StatusBarPanel

        frmThis = New frmHelp()

        With frmThis
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote on clsEagle, which are read straight
            ' after, so the call must come first.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            pnl = .pnlName
            ' The name panel shows the invoice number and falls back to the bill number when the
            ' invoice number is empty.
            If grdInstalment.psInvoiceNo = "" Then
                pnl.Text = grdInstalment.psBillNo
            Else
                pnl.Text = grdInstalment.psInvoiceNo
            End If
            pnl = Nothing

            ' Payee status applies only to payments; a payee counts as present when there is
            ' either a registered company ID or an unregistered company name.
            If reTransactType = eTransactType.PAY Then
                psbPerson = .pnlStatus1
                ' For company select from company combo
                If riToCompanyID = 0 And rsUnregCompany = "" Then
                    psbPerson.Text = clsEagle.譯句子("No payee")
                Else
                    psbPerson.Text = clsEagle.譯句子("With payee")
                End If
                psbPerson.ToolTipText = clsEagle.譯句子("Can't issue Cheque if no payee")
                psbPerson = Nothing
            End If

            ' Issue and cheque status are shown only for a saved instalment (iInstalmentID > 0);
            ' for a new one those panels keep whatever the help form set.
            If iInstalmentID > 0 Then
                psbIssue = .pnlStatus2
                Select Case reTransactType
                    Case eTransactType.PAY
                        If bPayVoucherIssued Then
                            psbIssue.Text = clsEagle.譯句子("Payment Voucher created")
                        Else
                            psbIssue.Text = clsEagle.譯句子("Payment Voucher not create")
                        End If
                        psbIssue.ToolTipText = clsEagle.譯句子("Can't Edit if Payment Voucher created")
                    Case eTransactType.COLLECT
                        If bReceiptIssued Then
                            psbIssue.Text = clsEagle.譯句子("Receipt created")
                        Else
                            psbIssue.Text = clsEagle.譯句子("Receipt not create")
                        End If
                        psbIssue.ToolTipText = clsEagle.譯句子("Can't Edit if Receipt created")
                End Select
                psbIssue = Nothing

                psbCheque = .pnlStatus3
                If bChequeOut Then
                    psbCheque.Text = clsEagle.譯句子("From Cheque Printer")
                Else
                    psbCheque.Text = clsEagle.譯句子("Not from Cheque Printer")
                End If
                psbCheque.ToolTipText = clsEagle.譯句子("Can't Correct if data printed on Cheque")
                psbCheque = Nothing
            End If

            .ShowDialog()
        End With
        frmThis = Nothing

    End Sub
#End Region


#Region " 重設此表格"
    ''' <summary>
    ''' Clears the entry for a new instalment line; bReset stays True throughout so the description,
    ''' adjust and transaction-number handlers ignore the control changes made here.
    ''' </summary>
    Private Sub batReset()

        bReset = True
        '連會計分錄的資料也不要了
        iInstalmentID = 0
        ' Zeroing iInstalmentID also makes dteTransactDate_ValueChanged take rates from the picker
        ' dates instead of the grid row.
        iFromTransactID = 0
        iToTransactID = 0
        iRemitID = 0

        chkAllOrganization.Enabled = True
        fcbOrganization.Enabled = True
        fcbFromAccountTypeWithAccount.Enabled = True
        fcbFromAccountNo.Enabled = True
        fcbToAccountTypeWithAccount.Enabled = True
        fcbToAccountNo.Enabled = True

        With dteFromTransactDate
            ' A DateTimePicker rejects a Value below MinDate, so today is used only when it is
            ' later; otherwise the picker is clamped to MinDate.
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With

        With dteToTransactDate
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With

        txtFromTransactNo.ResetText()
        txtToTransactNo.ResetText()
        numSystemDebit.Text = Format(0, sCurrencyFormat)
        nudFromAdjust.Value = 0
        numSystemCredit.Text = Format(0, sCurrencyFormat)
        nudToAdjust.Value = 0
        txtTransactNote.ResetText()
        ' Setting the deposit percent to 0 raises nudDepositPercent_ValueChanged, which zeroes
        ' numPayCollect without checking bReset.
        nudDepositPercent.Value = 0
        btnCheque.Enabled = False

        sbrSetBoxAmount_Limit()

        bTransactNoUsed = False
        bPayVoucherIssued = False
        bReceiptIssued = False
        bChequeOut = False
        ' Cleared last, after every control reset, because the date, deposit and amount handlers
        ' raised above do not check bReset and can set bDataChanged to True.
        bDataChanged = False
        bReset = False

    End Sub
#End Region

#Region " Convert Debit Credit"
    ''' <summary>
    ''' Computes each side only when its account is chosen (SelectedValue &gt; 0; CInt of Nothing is
    ''' 0). Debit = amount × from rate + from adjust, e.g. 100 × 7.8 + 0.5 = 780.5. The transact box
    ''' is locked, unlocked only when that side's currency differs, and then overwritten with the
    ''' system figure, so a manual transact amount is replaced on every recompute.
    ''' </summary>
    Private Sub batConvertDebitCredit()

        numTransactDebit.ReadOnly = True
        If CInt(fcbFromAccountNo.SelectedValue) > 0 Then
            If nudFromAdjust.IsNumber Then
                numSystemDebit.Text = Format((CDec(numPayCollect.Text) * CDec(numFromExchangeRate.Text)) + nudFromAdjust.Value, sCurrencyFormat)
            Else
                numSystemDebit.Text = Format(CDec(numPayCollect.Text) * CDec(numFromExchangeRate.Text), sCurrencyFormat)
            End If
            If Not bSameFromCurrency Then numTransactDebit.ReadOnly = False
        End If
        ' Runs even when no from account is chosen, so numTransactDebit then copies whatever
        ' numSystemDebit already holds.
        numTransactDebit.Text = numSystemDebit.Text

        numTransactCredit.ReadOnly = True
        If CInt(fcbToAccountNo.SelectedValue) > 0 Then
            If nudToAdjust.IsNumber Then
                numSystemCredit.Text = Format((CDec(numPayCollect.Text) * CDec(numToExchangeRate.Text)) + nudToAdjust.Value, sCurrencyFormat)
            Else
                numSystemCredit.Text = Format(CDec(numPayCollect.Text) * CDec(numToExchangeRate.Text), sCurrencyFormat)
            End If
            If Not bSameToCurrency Then numTransactCredit.ReadOnly = False
        End If
        numTransactCredit.Text = numSystemCredit.Text

    End Sub
#End Region

#Region " Reload Button Box Value"
    ''' <summary>
    ''' The account-type box always follows the selected organization; the account-number box
    ''' follows it only for a global user with all organizations checked on a payment, otherwise the
    ''' user's own organization. For a collection the list is then limited to riFromCompanyID, or -1
    ''' when there is no company, after LoadDataSet.
    ''' </summary>
    Private Sub batReload_fcbFromAccountTypeNo_ByOrganization()
        Dim fcbFromAccount As EagleControlLibrary.FieldComboBox

        With fcbFromAccountTypeWithAccount
            .FindByORGANIZATION_ID = CShort(fcbOrganization.SelectedValue)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_TYPE_NO
            .LoadDataSet()
        End With

        fcbFromAccount = fcbFromAccountNo
        With fcbFromAccount
            If bGlobalUser And chkAllOrganization.Checked And reTransactType = eTransactType.PAY Then
                .FindByORGANIZATION_ID = CShort(fcbOrganization.SelectedValue)
                .FindByMasterORGANIZATION_IDs = CShort(fcbOrganization.SelectedValue)
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_NO
            .LoadDataSet()
            If reTransactType = eTransactType.COLLECT Then
                If riFromCompanyID = 0 Then
                    .ViewByCompanyID = -1
                Else
                    .ViewByCompanyID = riFromCompanyID
                End If
            End If
        End With
        fcbFromAccount = Nothing

    End Sub

    ''' <summary>
    ''' Mirror of the from-side reload with the cases swapped: the organization choice applies to
    ''' collections and the company view (riToCompanyID, or -1) to payments.
    ''' </summary>
    Private Sub batReload_fcbToAccountTypeNo_ByOrganization()
        Dim fcbToAccount As EagleControlLibrary.FieldComboBox

        With fcbToAccountTypeWithAccount
            .FindByORGANIZATION_ID = CShort(fcbOrganization.SelectedValue)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_TYPE_NO
            .LoadDataSet()
        End With

        fcbToAccount = fcbToAccountNo
        With fcbToAccount
            If bGlobalUser And chkAllOrganization.Checked And reTransactType = eTransactType.COLLECT Then
                .FindByORGANIZATION_ID = CShort(fcbOrganization.SelectedValue)
                .FindByMasterORGANIZATION_IDs = CShort(fcbOrganization.SelectedValue)
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ACCOUNT_NO
            .LoadDataSet()
            If reTransactType = eTransactType.PAY Then
                If riToCompanyID = 0 Then
                    .ViewByCompanyID = -1
                Else
                    .ViewByCompanyID = riToCompanyID
                End If
            End If
        End With
        fcbToAccount = Nothing

    End Sub

#End Region

#Region " 局部 Transact No"
    Private Sub batGenerateTransactNo()
        Dim frmThis As EagleClass
        frmThis = clsEagle

        ' Starts as True, so a transact type other than PAY or COLLECT leaves it True and
        ' btnAdd_Click refuses to add.
        bTransactNoUsed = True
        iSecondAdd = 0

        Select Case reTransactType
            Case eTransactType.PAY
                ' A number the user typed is accepted as-is, clearing bTransactNoUsed without a
                ' lookup; only a blank box gets a generated number. Each try builds "t" plus
                ' 編自動日期碼 of the date and iSecondAdd, asks 查交易號碼_已使用 about that number for the
                ' from/to account pair, and adds one to iSecondAdd. It gives up after 300 tries,
                ' leaving bTransactNoUsed as the last check returned it.
                If txtFromTransactNo.Text.Trim = "" Then
                    Do
                        ' Transact NO.
                        txtFromTransactNo.Text = "t" & clsNebula.編自動日期碼(dteFromTransactDate.Value, iSecondAdd)

                        '檢查 Transact No 是否與 From_Account_ID 及 To_Account_ID 組合中重複
                        '假如是，則改 Transaction No.，再考試一遍，直至完全沒有重複為止。
                        bTransactNoUsed = frmThis.查交易號碼_已使用(CShort(fcbFromAccountNo.SelectedValue), CShort(fcbToAccountNo.SelectedValue), dteFromTransactDate.Value, txtFromTransactNo.Text)

                        '補加一秒後再試
                        iSecondAdd += 1
                    Loop Until iSecondAdd = 300 Or bTransactNoUsed = False
                    If iSecondAdd = 300 Then MsgBox(frmThis.譯句子("Error when attempt to generate Transaction No"))

                    ' To "Receiving Account" ID
                    If CShort(fcbToAccountNo.SelectedValue) > 0 And bTransactNoUsed = False And txtToTransactNo.Text.Trim = "" Then
                        ' The receiving side reuses the payment number only when a to account is
                        ' chosen, the number was free and the to box is still blank.
                        txtToTransactNo.Text = txtFromTransactNo.Text
                    End If
                Else
                    bTransactNoUsed = False
                End If

            Case eTransactType.COLLECT
                ' Collection case: the to-side number is the one generated and checked, with the
                ' to date, and copied to the from side under the same three conditions.
                If txtToTransactNo.Text.Trim = "" Then
                    Do
                        ' Transact NO.
                        txtToTransactNo.Text = "t" & clsNebula.編自動日期碼(dteToTransactDate.Value, iSecondAdd)

                        '檢查 Transact No 是否與 From_Account_ID 及 To_Account_ID 組合中重複
                        '假如是，則改 Transaction No.，再考試一遍，直至完全沒有重複為止。
                        bTransactNoUsed = frmThis.查交易號碼_已使用(CShort(fcbFromAccountNo.SelectedValue), CShort(fcbToAccountNo.SelectedValue), dteToTransactDate.Value, txtToTransactNo.Text)

                        '補加一秒後再試
                        iSecondAdd += 1
                    Loop Until iSecondAdd = 300 Or bTransactNoUsed = False
                    If iSecondAdd = 300 Then MsgBox(frmThis.譯句子("Error when attempt to generate Transaction No"))

                    ' From "Payment Account" ID
                    If CShort(fcbFromAccountNo.SelectedValue) > 0 And bTransactNoUsed = False And txtFromTransactNo.Text.Trim = "" Then
                        txtFromTransactNo.Text = txtToTransactNo.Text
                    End If
                Else
                    bTransactNoUsed = False
                End If
        End Select

        frmThis = Nothing

    End Sub

#End Region

#Region " Next & Add "
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Resets first, then refreshes the guards on the cleared values, then focuses the
        ' description box of the side this form enters.
        batReset()
        sbrDataGuard()
        sbrVariable()
        If reTransactType = eTransactType.PAY Then dcbFromTransactionDescription.Focus()
        If reTransactType = eTransactType.COLLECT Then dcbToTransactionDescription.Focus()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frmThis As EagleClass

        frmThis = clsEagle
        ' Must run before anything is added: it fills blank transaction numbers and sets
        ' bTransactNoUsed, which decides whether any transaction is written.
        batGenerateTransactNo()

        If bTransactNoUsed = False Then

            ' Zeroed so a side that is skipped or fails stays 0, which the check further down and
            ' 增攤付 rely on.
            iFromTransactID = 0
            iToTransactID = 0
            ' The payment side posts the debit figures to the from account against riToCompanyID;
            ' the receiving side posts the credit figures to the to account against
            ' riFromCompanyID. A description not yet in the list makes the box reload its distinct
            ' values.
            If CShort(fcbFromAccountNo.SelectedValue) > 0 Then
                ' Payment
                frmThis.增交易(CShort(fcbFromAccountNo.SelectedValue), riToCompanyID, riPersonID, mdiBusinessSuite.EMPLOYEE_ID, dteFromTransactDate.Value, txtFromTransactNo.Text, _
                            dcbFromTransactionDescription.Text, _
                            CDec(numSystemDebit.Text), 0, _
                            CDec(numTransactDebit.Text), 0, _
                            txtTransactNote.Text, False, EagleClass.ePOP.NONE)
                If frmThis.pbSuccess Then
                    iFromTransactID = frmThis.piTransactID
                    If dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) = False Then dcbFromTransactionDescription.LoadDistinctData()
                End If
            End If

            If CShort(fcbToAccountNo.SelectedValue) > 0 Then
                ' Receiving
                frmThis.增交易(CShort(fcbToAccountNo.SelectedValue), riFromCompanyID, riPersonID, mdiBusinessSuite.EMPLOYEE_ID, dteToTransactDate.Value, txtToTransactNo.Text, _
                            dcbToTransactionDescription.Text, 0, CDec(numSystemCredit.Text), _
                            0, CDec(numTransactCredit.Text), _
                            txtTransactNote.Text, False, EagleClass.ePOP.NONE)
                If frmThis.pbSuccess Then
                    iToTransactID = frmThis.piTransactID
                    If dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) = False Then dcbToTransactionDescription.LoadDistinctData()
                End If
            End If

            ' The instalment is linked when at least one transaction was added; 增攤付 is passed only
            ' the ID of the side matching reTransactType and 0 for the other.
            If iFromTransactID > 0 Or iToTransactID > 0 Then
                ' Instalment

                Select Case reTransactType
                    Case eTransactType.PAY
                        frmThis.增攤付(riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID, iFromTransactID, 0, EagleClass.ePOP.ALL)
                    Case eTransactType.COLLECT
                        frmThis.增攤付(riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID, 0, iToTransactID, EagleClass.ePOP.ALL)
                End Select

                ' bMultiCurrency is recomputed from the stored instalment before the grid and
                ' totals are refreshed.
                bMultiCurrency = clsEagle.查攤付_用多種貨幣(riInstCurrencyID, riPurchaseInstID, riBillInstID, riBuyInstID, riOrderInstID, riInvoiceInstID, riSaleInstID)

                With grdInstalment
                    .LoadInstalment()
                    'If any row is visible, move to the last row
                    If .VisibleRowCount > 0 Then
                        ' The last row index is RowCount - 1, e.g. 3 rows gives 2; the
                        ' VisibleRowCount check keeps an empty grid from being set to -1.
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With
                sbrSumTotalTransactAmount()
                sbrUpdateInstPayCollect()
                sbrToText_InstalmentGrid()
                ' Cleared only after the grid, totals and text boxes reflect the saved rows, then
                ' the guards are refreshed with that state.
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                '將 Focus 放在 Finish 掣的上面
                btnReceiptVoucher.Focus()
            Else
                ' Neither transaction was added, so no instalment link was made and the form keeps
                ' its entry.
                MsgBox(frmThis.譯句子("Transaction failed to Add"))
            End If

        Else
            ' Reached when a typed number was already in use or generation ran out of tries;
            ' nothing was written.
            MsgBox(frmThis.譯句子("Transaction No was used."), MsgBoxStyle.OKOnly)
        End If

        frmThis = Nothing
    End Sub
#End Region
End Class
