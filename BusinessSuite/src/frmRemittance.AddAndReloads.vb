' Adds remittances and plain deposit or withdrawal transactions, and reloads the combo boxes and
' grid that supply the form's inputs. btnAdd_Click first calls batGenerateTransactNo, which fills
' empty transaction numbers and sets the shared bTransactNoUsed flag; posting only goes ahead when
' that flag ends up False. After a successful post, it reloads grdRemittance and refreshes the
' form through sbrUpdateNumberBoxPanel, sbrToText_RemittanceGrid, sbrDataGuard and sbrVariable.
' The shared flags bNotInitialize, bReset, bToTextSub and bRemoteEdit gate the change handlers, so
' text the code sets itself does not mark the form as changed. Each reload routine sets its
' FieldComboBox filter and display properties before calling LoadDataSet.
Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the form for a new entry. bReset stays True through all the resets, so
    ''' General_Changed and Mandate_TextChanged ignore the change events they raise; it is set back
    ''' to False before sbrDataGuard reads the clean state.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'Initialize several focal form variables
        bReset = True
        ' Zero IDs mean no remittance or transaction is selected; cmnHelp_Click fills its status
        ' panels only when iFromTransactID is above zero.
        iRemitID = 0
        iFromTransactID = 0
        iToTransactID = 0

        'Initialize object/variables
        radOrganizationNameBranch.Checked = True
        fcbCompany.SelectedValue = iOrganizationCompanyID
        ' A To account of 0 is what btnAdd_Click reads as "no destination", so it posts a single
        ' transaction instead of a remittance pair.
        fcbToAccountNo.SelectedValue = 0
        fcbToSymbol.SelectedValue = 0
        dcbFromTransactionDescription.ResetBox()
        dcbToTransactionDescription.ResetBox()
        ' The amount boxes are reset to a formatted zero rather than emptied, because btnAdd_Click
        ' passes their text straight to CDec.
        With numFromDebit : .Text = Format(0, sCurrencyFormat) : End With
        With numFromCredit : .Text = Format(0, sCurrencyFormat) : End With
        With numCreditTo : .Text = Format(0, sCurrencyFormat) : End With
        With numExchangeRate : .Text = Format(0, sExchangeRateFormat) : End With
        With dteFromRemitDate
            ' A DateTimePicker throws if Value is set below MinDate, so today's date is used only
            ' when it is later than the From picker's minimum.
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With
        With dteToRemitDate
            ' MinDate is lowered to a fixed early date before Value is set, so assigning today's
            ' date cannot fall below the minimum.
            .MinDate = #1/1/2000#
            .Value = Today
        End With
        txtFromTransactNo.ResetText()
        txtToTransactNo.ResetText()
        txtRemitNote.ResetText()
        sbrUpdateNumberBoxPanel()
        ' A blank entry has no printed voucher, outside origin, use or cheque, so these status
        ' flags are all cleared; cmnHelp_Click reports them.
        bTransactUsed = False
        bVoucherPrint = False
        bTransactByOther = False
        bChequeOut = False
        bTransactNoUsed = False
        bDataChanged = False
        bReset = False
        sbrDataGuard()
        fcbFromAccountNo.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Works on a local reference to the form's clsEagle; setting it to Nothing at the end
        ' clears only this local reference.
        Dim clsEagle As EagleClass : clsEagle = Me.clsEagle

        ' Must run first: it fills blank transaction numbers and leaves bTransactNoUsed False only
        ' when the numbers can be posted.
        batGenerateTransactNo()
        If Not bTransactNoUsed Then

            'Reinitialize two variables which to store the value
            iFromTransactID = 0
            ' The IDs are cleared so that the failure cleanup below deletes only transactions
            ' created by this click.
            iToTransactID = 0

            'Start From Add Deposit / Withdrawal
            If CShort(fcbToAccountNo.SelectedValue) = 0 Then
                ' With no To account, one transaction is posted on the From account for the chosen
                ' company and person, with the same debit and credit values passed as both amount
                ' pairs and ePOP.NONE.
                clsEagle.增交易(CShort(fcbFromAccountNo.SelectedValue), CInt(fcbCompany.SelectedValue), CInt(fcbPersonAccount.SelectedValue), mdiBusinessSuite.EMPLOYEE_ID, dteFromRemitDate.Value, _
                txtFromTransactNo.Text, dcbFromTransactionDescription.Text, CDec(numFromDebit.Text), CDec(numFromCredit.Text), _
                CDec(numFromDebit.Text), CDec(numFromCredit.Text), txtRemitNote.Text, False, EagleClass.ePOP.NONE)
                If Not clsEagle.pbSuccess Then MsgBox(clsEagle.譯句子("Transaction failed to Add"))

                'Start From Add Remittance
            Else
                'From TransactNo
                clsEagle.增交易(CShort(fcbFromAccountNo.SelectedValue), clsEagle.取戶口公司證(CShort(fcbToAccountNo.SelectedValue)), _
                0, mdiBusinessSuite.EMPLOYEE_ID, dteFromRemitDate.Value, txtFromTransactNo.Text, dcbFromTransactionDescription.Text, CDec(numFromDebit.Text), Decimal.Zero, _
                CDec(numFromDebit.Text), Decimal.Zero, txtRemitNote.Text, False, EagleClass.ePOP.ALL)
                ' The From side has already been posted for the company of the To account, with
                ' the debit only. Its ID is kept so the To side and 增匯款 can refer to it, and so it
                ' can be removed if a later step fails.
                If clsEagle.pbSuccess Then
                    iFromTransactID = clsEagle.piTransactID
                    'and to TransactNo
                    clsEagle.增交易(CShort(fcbToAccountNo.SelectedValue), clsEagle.取戶口公司證(CShort(fcbFromAccountNo.SelectedValue)), _
                    0, mdiBusinessSuite.EMPLOYEE_ID, dteToRemitDate.Value, txtToTransactNo.Text, dcbToTransactionDescription.Text, Decimal.Zero, CDec(numCreditTo.Text), _
                    Decimal.Zero, CDec(numCreditTo.Text), txtRemitNote.Text, False, EagleClass.ePOP.ALL)
                    If clsEagle.pbSuccess Then
                        ' The To side posts only numCreditTo as a credit, dated by dteToRemitDate.
                        ' The two amounts are stored as entered: a From debit of 100.00 and a To
                        ' credit of 95.00 stay 100.00 and 95.00.
                        iToTransactID = clsEagle.piTransactID
                        'Then, add Remittance here
                        clsEagle.增匯款(iFromTransactID, iToTransactID, txtRemitNote.Text, EagleClass.ePOP.ALL)
                        ' The description list is reloaded only when the typed text is new, so a
                        ' reused description does not trigger a reload.
                        If Not dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) Then
                            dcbToTransactionDescription.LoadDistinctData()
                        End If
                    End If
                End If
                ' If the To side or the link fails, the transactions already added are deleted
                ' again, so nothing of the remittance stays posted.
                If Not clsEagle.pbSuccess Then
                    MsgBox(clsEagle.譯句子("Remittance failed to Add"))
                    ' Deletes run in reverse order of creation: To first, then From.
                    If iToTransactID > 0 Then clsEagle.刪交易(iToTransactID, EagleClass.ePOP.ALL)
                    If iFromTransactID > 0 Then clsEagle.刪交易(iFromTransactID, EagleClass.ePOP.ALL)
                    ' pbSuccess is forced False because a successful delete could leave it True,
                    ' which would run the refresh block below as if the add had worked.
                    iFromTransactID = 0 : iToTransactID = 0 : clsEagle.pbSuccess = False
                End If
            End If

            ' At this point pbSuccess holds the result of the last clsEagle call in whichever
            ' branch ran.
            If clsEagle.pbSuccess Then
                If Not dcbFromTransactionDescription.Items.Contains(dcbFromTransactionDescription.Text) Then
                    dcbFromTransactionDescription.LoadDistinctData()
                End If

                'Then, update grdRemittance record (NOTE: user will be hard to SELECT which record while ADD)
                With grdRemittance
                    .LoadRemittance()
                    ' After the reload the last row is made current; with 5 rows, that is index 4.
                    ' The row-count check avoids setting an index on an empty grid.
                    If .VisibleRowCount > 0 Then
                        .CurrentRowIndex = .RowCount - 1
                    End If
                End With
                sbrUpdateNumberBoxPanel()
                sbrToText_RemittanceGrid()
                ' The new data is now posted, so the changed flag is cleared before sbrDataGuard
                ' updates the buttons.
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End If
        Else
            ' Shown when batGenerateTransactNo left bTransactNoUsed True, either because a number
            ' was taken or because 300 generated numbers were all in use.
            MsgBox(clsEagle.譯句子("Transaction No was used."))
        End If 'IF used
        clsEagle = Nothing
    End Sub

    ''' <summary>
    ''' bRemoteEdit is held True while the text is reformatted, so Mandate_TextChanged does not
    ''' count the reformat as a user edit.
    ''' </summary>
    Private Sub numCreditTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCreditTo.LostFocus
        bRemoteEdit = True
        If numCreditTo.NotError Then
            ' Valid input is rewritten in sCurrencyFormat; for example, typed "1234.5" is shown in
            ' that currency format.
            With numCreditTo : .Text = Format(CDec(.Text), sCurrencyFormat) : End With
            bRemoteEdit = False
        Else
            ' Invalid input is replaced by a formatted zero, and only this branch calls
            ' sbrDataGuard again.
            With numCreditTo : .Text = Format(0, sCurrencyFormat) : End With
            bRemoteEdit = False
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Opens help topic 102 in the default browser through Process.Start, building the address from
    ''' DOMAIN, PRODUCT_ID and PRODUCT_VERSION; if the launch throws, the same address is shown so
    ''' it can be opened by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=102")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & _
            mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=102' with other browser")
        End Try
    End Sub
    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCreditTo.TextChanged
        ' The amount counts as a user edit only when initialisation has finished and no reset,
        ' grid-to-text fill or reformat is in progress; only then is the form marked dirty and the
        ' guard refreshed.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bRemoteEdit Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub
    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemitNote.TextChanged, txtToTransactNo.TextChanged, dteToRemitDate.ValueChanged
        ' Uses the same four-flag gate as Mandate_TextChanged, but it only marks the form dirty
        ' and leaves sbrDataGuard to run elsewhere.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bRemoteEdit Then
            bDataChanged = True
        End If
    End Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objNewLabel As frmChangeLabel : objNewLabel = New frmChangeLabel
        With objNewLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText after the modal dialog means nothing was chosen, so no labels are
            ' changed.
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' clsEagle.Translate is pointed at the shared TRANSLATE_DATASET again, so later
                ' 譯句子 calls on this form use the updated labels.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    ' When rbReverse is set, every control on the form is retranslated, not just
                    ' the affected one.
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        objNewLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objHelpForm As frmHelp : objHelpForm = New frmHelp
        With objHelpForm
            ' 讀幫助 must run before psHelpTipTitle and psHelpTipNote are read, because it fills them
            ' for this form's name.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            'Upper Panel Info
            If iFromTransactID > 0 Then
                ' The status panels are filled only when a From transaction is selected. Each
                ' panel shows one of the record flags, and its tooltip names the action that flag
                ' blocks.
                Dim pnl As StatusBarPanel
                ' The pnl variable is reused for each panel in turn and set to Nothing after each
                ' one.
                pnl = .pnlName : pnl.Text = grdRemittance.psFromTransactNo : pnl = Nothing
                pnl = .pnlStatus1
                If bVoucherPrint Then
                    pnl.Text = clsEagle.譯句子("Printed")
                Else
                    pnl.Text = clsEagle.譯句子("Not yet Print")
                End If
                pnl.ToolTipText = clsEagle.譯句子("Can't Edit if Receipt or Payment Voucher Printed") : pnl = Nothing
                pnl = .pnlStatus2
                If bTransactByOther Then
                    pnl.Text = clsEagle.譯句子("Create from other")
                Else
                    pnl.Text = clsEagle.譯句子("Create from here")
                End If
                pnl.ToolTipText = clsEagle.譯句子("Can't Edit if Transaction made from Instalment / Payment.") : pnl = Nothing
                pnl = .pnlStatus3
                If bTransactUsed Then
                    pnl.Text = clsEagle.譯句子("Transaction used")
                Else
                    pnl.Text = clsEagle.譯句子("Transaction never use")
                End If
                pnl.ToolTipText = clsEagle.譯句子("Can't Delete if Added to Receipt or Payment Voucher") : pnl = Nothing
                pnl = .pnlStatus4
                If bChequeOut Then
                    pnl.Text = clsEagle.譯句子("From Cheque Printer")
                Else
                    pnl.Text = clsEagle.譯句子("Not from Cheque Printer")
                End If
                pnl.ToolTipText = clsEagle.譯句子("Can't Correct if data printed on Cheque") : pnl = Nothing
            End If

            .ShowDialog()
        End With
        objHelpForm.Dispose()
    End Sub

    Private Sub batReload_fcbToAccountTypeNo_ByRemitOrganization()
        '-Load Company & Account data set for fcbToAccountNo combobox
        Dim objCombo As EagleControlLibrary.FieldComboBox

        '-Get data while Cross Company Account
        With fcbToAccountTypeWithAccount
            ' The account-type combo is always filtered by the selected remit organization,
            ' whatever the user's scope.
            .FindByORGANIZATION_ID = CShort(fcbRemitOrganization.SelectedValue)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountType
            .LoadDataSet()
        End With

        '------
        '<CrossCompanyAccount>
        '-Get data while Cross Company Account
        objCombo = fcbToAccountNo
        ' The organization selected in fcbRemitOrganization is used only for a global user with
        ' All Organization checked; otherwise the user's own ORGANIZATION_ID is used. Both filter
        ' properties always get the same value.
        If bGlobalUser And chkAllOrganization.Checked Then
            objCombo.FindByORGANIZATION_ID = CShort(fcbRemitOrganization.SelectedValue)
            objCombo.FindByMasterORGANIZATION_IDs = CShort(fcbRemitOrganization.SelectedValue)
        Else
            objCombo.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            objCombo.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
        End If
        objCombo.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyCodeAccountNameNo
        objCombo.LoadDataSet()
        objCombo = Nothing
        '</CrossCompanyAccount>
        '------

    End Sub

    Private Sub batReload_fcbCompany()
        '-Load Company data set for fcbCompany combobox
        With fcbCompany
            ' sGroup holds the name of the chosen radio button and selects both the caption and
            ' the company-group filter below.
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Company
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "CompanyID"

            ' chkDiscontinued switches the discontinued filter between Yes and No, so the list
            ' shows either one set or the other, not both.
            If chkDiscontinued.Checked Then
                .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If

            Select Case sGroup
                Case "radAll"
                    infGroup.Text = clsEagle.譯句子("All Company")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
                Case "radBankNameBranch"
                    infGroup.Text = clsEagle.譯句子("Bank")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Bank
                Case "radSupplierNameBranch"
                    infGroup.Text = clsEagle.譯句子("Supplier")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Suppiler
                Case "radCustomerNameBranch"
                    infGroup.Text = clsEagle.譯句子("Customer")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
                Case "radOrganizationNameBranch"
                    infGroup.Text = clsEagle.譯句子("Organization")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Organization
                ' radAccountNameNo uses the Organization group, the same as
                ' radOrganizationNameBranch; only the caption differs.
                Case "radAccountNameNo"
                    infGroup.Text = clsEagle.譯句子("Account Holder")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Organization
                ' Any other sGroup value gets the None group and an "Unspecified Company" caption.
                Case Else
                    infGroup.Text = clsEagle.譯句子("Unspecified Company")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.None
            End Select

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Company
            .LoadDataSet()
            ' After each load the selection is reset to 0, so no company is preselected from the
            ' previous filter.
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Rebinds fcbPersonAccount in one of three modes: accounts when sGroup is radAccountNameNo;
    ''' persons filtered by group and company when chkIndividual is checked; otherwise disabled.
    ''' chkLeft is enabled only in the person mode.
    ''' </summary>
    Private Sub batReload_fcbPersonAccount()

        Dim objCombo As EagleControlLibrary.FieldComboBox
        objCombo = fcbPersonAccount

        If sGroup = "radAccountNameNo" Then

            ' DataSource is cleared before DisplayMember and ValueMember are switched, so the
            ' members change while nothing is bound.
            objCombo.DataSource = Nothing
            infPersonAccount.Text = clsEagle.譯句子("Account")
            objCombo.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyCodeAccountNameNo
            objCombo.DisplayMember = "CompanyCodeAccountNameNo"
            objCombo.ValueMember = "AccountID"
            If chkDiscontinued.Checked Then
                objCombo.FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                objCombo.FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            objCombo.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyCodeAccountNameNo
            objCombo.LoadDataSet()
            objCombo.ViewOrAccountIDZero = True
            objCombo.Enabled = True
            chkLeft.Enabled = False
        Else

            If chkIndividual.Checked Then

                '-Load data for fcbPersonAccount Combobox
                objCombo.DataSource = Nothing
                objCombo.DisplayField = EagleControlLibrary.FieldComboBox.eField.FullName
                objCombo.DisplayMember = "FullName"
                objCombo.ValueMember = "PersonID"

                ' In person mode the ORGANIZATION_ID filter is -2 and the discontinued filter is
                ' None; chkLeft alone decides the master discontinued filter.
                objCombo.FindByORGANIZATION_ID = -2
                objCombo.FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.None
                If chkLeft.Checked Then
                    objCombo.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                Else
                    objCombo.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.No
                End If
                ' The master-organization filter is -2 when All Organization is checked; otherwise
                ' it is the user's ORGANIZATION_ID.
                If chkAllOrganization.Checked Then
                    objCombo.FindByMasterORGANIZATION_IDs = -2
                Else
                    objCombo.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
                End If
                Select Case sGroup
                    Case "radAll"
                        infPersonAccount.Text = clsEagle.譯句子("All Person")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
                    Case "radBankNameBranch"
                        infPersonAccount.Text = clsEagle.譯句子("Bank Staff")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Bank
                    Case "radSupplierNameBranch"
                        infPersonAccount.Text = clsEagle.譯句子("Supplier Staff")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Suppiler
                    Case "radCustomerNameBranch"
                        infPersonAccount.Text = clsEagle.譯句子("Customer Staff")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
                    Case "radOrganizationNameBranch"
                        infPersonAccount.Text = clsEagle.譯句子("Employee")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Organization
                    Case Else
                        infPersonAccount.Text = clsEagle.譯句子("Unspecified Person")
                        objCombo.濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.None
                End Select

                ' Persons are further limited to the company currently selected in fcbCompany, so
                ' batReload_fcbCompany has to run first for this filter to match.
                objCombo.FindByMasterCompanyID = CInt(fcbCompany.SelectedValue)
                objCombo.DisplayField = EagleControlLibrary.FieldComboBox.eField.FullName
                objCombo.LoadDataSet()
                objCombo.ViewByPersonID = 0
                objCombo.ViewOrPersonIDZero = True

                '2010-04-26, if person account no is -2, disable fcbPersonAccount
                'Now we enable it..., let user decide by themself..., (system admin)
                objCombo.Enabled = True
                chkLeft.Enabled = True
            Else
                ' In neither account nor person mode, the view is set to person -2 and the combo
                ' and chkLeft are both disabled.
                objCombo.ViewByPersonID = -2
                objCombo.Enabled = False
                chkLeft.Enabled = False
            End If
        End If
        ' Every mode ends with the selection reset to 0.
        objCombo.SelectedValue = 0
        objCombo = Nothing

    End Sub
    ''' <summary>
    ''' Fills blank transaction numbers with a "t" prefix plus 編自動日期碼 of the date and an offset,
    ''' trying offsets 0, 1, 2 and so on until 查交易號碼_已使用 reports the number free or 300 tries are
    ''' spent. bGenerateTransactNo is True for the duration, and bTransactNoUsed ends with the last
    ''' check made.
    ''' </summary>
    Private Sub batGenerateTransactNo()
        '-Generate Transaction No (SP limit up to 300)
        bGenerateTransactNo = True
        Dim clsEagle As EagleClass : clsEagle = Me.clsEagle
        ' The flag starts True, so if no check clears it, btnAdd_Click treats the number as used.
        bTransactNoUsed = True

        If txtFromTransactNo.Text.Trim = "" Then
            iSecondAdd = 0
            Do
                txtFromTransactNo.Text = "t" & clsNebula.編自動日期碼(dteFromRemitDate.Value, iSecondAdd)
                bTransactNoUsed = clsEagle.查交易號碼_已使用(CShort(fcbFromAccountNo.SelectedValue), CShort(fcbToAccountNo.SelectedValue), dteFromRemitDate.Value, txtFromTransactNo.Text)
                iSecondAdd += 1
                ' Example: if offsets 0 and 1 are taken and 2 is free, the loop exits with
                ' iSecondAdd at 3 and the flag False. Only 300 attempts all in use leave
                ' iSecondAdd at 300 with the flag True.
                If iSecondAdd = 300 Or Not bTransactNoUsed Then
                    Exit Do
                End If
            Loop
            If iSecondAdd = 300 And bTransactNoUsed Then MsgBox(clsEagle.譯句子("Error when attempt to generate Transaction No"))
        End If

        ' A To number is generated only for a remittance, meaning a To account above 0; its check
        ' overwrites the From result.
        If CShort(fcbToAccountNo.SelectedValue) > 0 Then
            If txtToTransactNo.Text.Trim = "" Then
                iSecondAdd = 0
                Do
                    txtToTransactNo.Text = "t" & clsNebula.編自動日期碼(dteToRemitDate.Value, iSecondAdd)
                    bTransactNoUsed = clsEagle.查交易號碼_已使用(CShort(fcbFromAccountNo.SelectedValue), CShort(fcbToAccountNo.SelectedValue), dteToRemitDate.Value, txtToTransactNo.Text)
                    iSecondAdd += 1
                    If iSecondAdd = 300 Or Not bTransactNoUsed Then
                        Exit Do
                    End If
                Loop
                If iSecondAdd = 300 And bTransactNoUsed Then MsgBox(clsEagle.譯句子("Error when attempt to generate Transaction No"))
            Else
                bTransactNoUsed = False
            End If
        Else
            ' With no To account, the check runs with the To date and the current To text. The To
            ' number is then cleared, because a single deposit or withdrawal has no To side.
            bTransactNoUsed = clsEagle.查交易號碼_已使用(CShort(fcbFromAccountNo.SelectedValue), CShort(fcbToAccountNo.SelectedValue), dteToRemitDate.Value, txtToTransactNo.Text)
            txtToTransactNo.ResetText()
        End If
        clsEagle = Nothing
        bGenerateTransactNo = False
    End Sub

    ''' <summary>
    ''' Filters the grid by the selected From account and makes the last row current.
    ''' </summary>
    Private Sub batReload_grdRemittanceByAccount()

        '-Load and DataBind Remittance Mandate Data
        With grdRemittance
            With fcbFromAccountNo
                If CShort(.SelectedValue) = 0 Then
                    ' A From account of 0 becomes a filter value of -1; any other value is passed
                    ' through as the account ID.
                    grdRemittance.FindByFromAccID = -1
                Else : grdRemittance.FindByFromAccID = CShort(.SelectedValue)
                End If
            End With
            .LoadRemittance()

            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
        End With

    End Sub
End Class
