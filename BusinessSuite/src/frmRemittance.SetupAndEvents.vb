Imports EagleControlLibrary
Imports NebulaClassLibrary

Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

#Region " Sub Routine "

    ''' <summary>
    ''' Only in DESIGN mode does the title show the current IDs.
    ''' </summary>
    Private Sub sbrVariable()
        ' The title is rebuilt from scratch on each call, so every handler that changes a row, an
        ' account, the company, the person or sGroup calls this afterwards to keep the DESIGN
        ' title current.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Rem:" & iRemitID & "   FrTrn:" & iFromTransactID & "   ToTrn:" & iToTransactID & _
                "   FrAcc:" & CShort(fcbFromAccountNo.SelectedValue) & "   ToAcc:" & CShort(fcbToAccountNo.SelectedValue) & _
                "   Com:" & CInt(fcbCompany.SelectedValue) & "   Per:" & CInt(fcbPersonAccount.SelectedValue) & "   " & sGroup
        End If
    End Sub

    ''' <summary>
    ''' The row index kept within 0 .. iMax after a reload (clsNebula's rule).
    ''' </summary>
    Private Function 修超出為正整數(ByVal iValue As Integer, ByVal iMax As Integer) As Integer
        Return clsNebula.修超出為正整數(iValue, iMax)
    End Function

    ''' <summary>
    ''' The number in a box, 0 when it holds none (empty or not a number).
    ''' </summary>
    Private Function 翻無為零數(ByVal sText As String) As Decimal
        ' IsNumeric and CDec both follow the current culture, so under a culture that uses a comma
        ' for thousands "1,234.50" gives 1234.50, while "" or "abc" gives 0 instead of raising an
        ' error from CDec.
        If IsNumeric(sText) Then Return CDec(sText)
        Return 0
    End Function

    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads sDateFormat and sCurrencyFormat set here, and
    ''' before anything that reads bGlobalUser or iOrganizationCompanyID.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The option value is appended to "n" to build a standard numeric format string: a
            ' stored 2 gives "n2", so Format(1234.5, "n2") shows 1,234.50 with the culture's
            ' separators.
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sExchangeRateFormat = "n" & .取選擇值("nudExchangeRateDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)

            ' bGlobalUser is kept in a field because sbrLoad_fcbRemitOrganization reads it again
            ' each time All Organization is toggled.
            bGlobalUser = .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID))
            ' All Organization is offered to a global user only.
            chkAllOrganization.Visible = bGlobalUser

            ' piCompanyID is read right after .讀組織, so it holds this organization's company;
            ' radGroup_CheckedChanged selects it whenever the organization group is checked.
            .讀組織(mdiBusinessSuite.ORGANIZATION_ID)
            iOrganizationCompanyID = .piCompanyID
        End With

        ' clsMDI gets its connection and HelpTipDataSet here, before sbrControlSetting and the
        ' translation in the Load handler use it.
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Needs sbrApplyOption to have run first: the date pickers and the grid take the formats it
    ''' sets.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteFromRemitDate.CustomFormat = sDateFormat
        dteToRemitDate.CustomFormat = sDateFormat

        ' The connection is set on all nine boxes in one pass, including the company, person and
        ' to-account boxes that are loaded later by the batReload routines.
        For Each fcbBox As FieldComboBox In New FieldComboBox() {fcbFromSymbol, fcbToSymbol, fcbRemitOrganization, fcbFromAccountTypeWithAccount, _
                                                                  fcbFromAccountNo, fcbToAccountTypeWithAccount, fcbToAccountNo, fcbCompany, fcbPersonAccount}
            With fcbBox
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
            End With
        Next

        ' The symbol boxes are loaded once here; afterwards only their SelectedValue changes, set
        ' from an account's currency ID when an account is chosen.
        For Each fcbSymbolBox As FieldComboBox In New FieldComboBox() {fcbFromSymbol, fcbToSymbol}
            With fcbSymbolBox
                .DisplayField = FieldComboBox.eField.Symbol
                .LoadDataSet()
            End With
        Next

        ' bGlobalUser must already be set by sbrApplyOption, because the list's organization
        ' filter depends on it.
        sbrLoad_fcbRemitOrganization()

        With fcbFromAccountTypeWithAccount
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.AccountType
            .LoadDataSet()
        End With

        ' The from-accounts are limited to this organization; choosing an account type later
        ' narrows them through ViewByAccountTypeIDMid.
        With fcbFromAccountNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CompanyCodeAccountNameNo
            .LoadDataSet()
        End With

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

        ' The grid's date window runs from the start to the end of the period in DATA_PERIOD, so
        ' entries outside the current period are not found.
        With grdRemittance
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindFromTransactDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillTransactDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .ShowColumn = RemittanceGrid.eGridStyle.Customize
        End With
    End Sub

    ''' <summary>
    ''' A global user with All Organization checked may remit to any organization (-2).
    ''' </summary>
    Private Sub sbrLoad_fcbRemitOrganization()
        With fcbRemitOrganization
            If bGlobalUser And chkAllOrganization.Checked Then
                .FindByORGANIZATION_ID = -2
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .DisplayField = FieldComboBox.eField.DIS_ORGANIZATION
            .LoadDataSet()
            ' After each reload the selection goes back to the user's own organization, whichever
            ' filter was used.
            .SelectedValue = mdiBusinessSuite.ORGANIZATION_ID
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Only the form's top-level controls are walked here; sbrScanControl descends into the
        ' containers.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlChild As Control = ctlAllControl

        ' Every control visited gets a translated tooltip; a control's children are visited only
        ' when its exact type is listed in ContainerType, because Array.IndexOf compares the Type
        ' objects, so a subclass of a listed container is not searched.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlChild.Name)))
        If Array.IndexOf(clsMDI.ContainerType, ctlChild.GetType) >= 0 Then
            For Each ctlContainer In ctlChild.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The from-account's and the to-account's currencies give the rate of a transfer.
    ''' </summary>
    Private Sub sbrExchangeRate()
        ' A to-account of 0 or less means a payment rather than a transfer, and the rate box is
        ' then left as it is; the rate is taken on the to-date.
        If CShort(fcbToAccountNo.SelectedValue) > 0 Then
            numExchangeRate.Text = Format(clsEagle.算日期之貨幣兌換率(CShort(fcbFromSymbol.SelectedValue), CShort(fcbToSymbol.SelectedValue), dteToRemitDate.Value), sExchangeRateFormat)
        End If
    End Sub

    ''' <summary>
    ''' A transfer credits the to-account with the debit at the rate (100 at 1.5 gives 150.00); a
    ''' payment to a company or person credits it the debit itself, the amount its cheque is written for.
    ''' </summary>
    Private Sub sbrConvertCreditTo()
        ' If the debit is not a number, or it is a transfer with no numeric rate, numCreditTo
        ' keeps its old text; for a payment of 250 with "n2" the credit becomes 250.00.
        If CShort(fcbToAccountNo.SelectedValue) > 0 And numFromDebit.IsNumber And numExchangeRate.IsNumber Then
            numCreditTo.Text = Format(CDec(numFromDebit.Text) * CDec(numExchangeRate.Text), sCurrencyFormat)
        ElseIf CShort(fcbToAccountNo.SelectedValue) <= 0 And numFromDebit.IsNumber Then
            numCreditTo.Text = Format(CDec(numFromDebit.Text), sCurrencyFormat)
        End If
    End Sub

    Private Sub sbrChanged()
        ' Changes are counted only after loading and outside a reset, a grid-row fill or a
        ' reformat; bDataChanged is what the Closing handler asks about.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bRemoteEdit Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " Initial Setting in Form Load and Closing "

    ''' <summary>
    ''' The order matters: the options give the formats and bGlobalUser, the config loads the boxes
    ''' with them, and only then are tooltips and translation applied to the finished controls.
    ''' </summary>
    Private Sub frmRemittance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' sGroup is set before the company and person lists are loaded, because those lists are
        ' chosen by group.
        sGroup = "radOrganizationNameBranch"
        batReload_fcbCompany()
        batReload_fcbPersonAccount()
        batReload_fcbToAccountTypeNo_ByRemitOrganization()
        batReload_grdRemittanceByAccount()

        ' Set only after the lists and the grid are loaded, so the selection events raised while
        ' loading are ignored; set before btnNext so that its changes run the handlers, such as
        ' fcbCompany's person reload.
        bNotInitialize = True
        ' Next clears the boxes for a new entry and puts the organization's own company in.
        btnNext_Click(btnNext, EventArgs.Empty)
        sbrVariable()
    End Sub

    Private Sub frmRemittance_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Answering No cancels the close and the form stays in FORM_OPEN_ARRAYLIST; answering Yes
        ' or having no change removes it from the list and drops the edits.
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

#End Region

#Region " Handle Events "

    Private Sub grdRemittance_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.CurrentCellChanged
        ' bCellChange is set so that the MouseUp following the same click does not fill the boxes
        ' from the row a second time.
        If grdRemittance.NotLoadDataSet And Not bReset And bNotInitialize Then
            bCellChange = True
            sbrToText_RemittanceGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdRemittance_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdRemittance.MouseUp
        ' Clicking the row that is already current raises no CurrentCellChanged, so MouseUp fills
        ' the boxes instead; bCellChange is cleared at the end so the next click is handled again.
        If bCellChange = False And bNotInitialize And grdRemittance.VisibleRowCount > 0 Then
            sbrToText_RemittanceGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdRemittance_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.SizeChanged
        ' Each resize reapplies the Customize column style once loading is done.
        If bNotInitialize Then grdRemittance.ShowColumn = RemittanceGrid.eGridStyle.Customize
    End Sub

    Private Sub grdRemittance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemittance.Leave
        ' Clearing the flag when the grid loses focus keeps a flag left from an earlier click from
        ' blocking the next MouseUp.
        bCellChange = False
    End Sub

    ''' <summary>
    ''' sGroup keeps the name of the checked group; batReload_fcbCompany and
    ''' batReload_fcbPersonAccount list that group's companies and persons.
    ''' </summary>
    Private Sub radGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAll.CheckedChanged, radBankNameBranch.CheckedChanged, _
        radSupplierNameBranch.CheckedChanged, radCustomerNameBranch.CheckedChanged, radOrganizationNameBranch.CheckedChanged, _
        radAccountNameNo.CheckedChanged, radUnspecified.CheckedChanged
        ' sbrToText_RemittanceGrid reloads the lists itself when it switches the group.
        If CType(sender, RadioButton).Checked And bNotInitialize And Not bToTextSub Then
            ' sGroup takes the radio button's Name, such as "radSupplierNameBranch", and is later
            ' compared by that exact string.
            sGroup = CType(sender, RadioButton).Name
            batReload_fcbCompany()
            batReload_fcbPersonAccount()
            ' Checking the organization group preselects the organization's own company read in
            ' sbrApplyOption.
            If sGroup = "radOrganizationNameBranch" Then fcbCompany.SelectedValue = iOrganizationCompanyID
            sbrChanged()
            sbrDataGuard()
        End If
    End Sub

    Private Sub chkDiscontinued_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDiscontinued.CheckedChanged
        ' Unlike the person filters, this is skipped while a grid row is being filled.
        If bNotInitialize And Not bToTextSub Then
            batReload_fcbCompany()
            batReload_fcbPersonAccount()
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Runs also while a grid row is loaded, so the row's person is in the list.
    ''' </summary>
    Private Sub chkIndividualLeft_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIndividual.CheckedChanged, chkLeft.CheckedChanged
        If bNotInitialize Then
            batReload_fcbPersonAccount()
            sbrChanged()
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Runs also while a grid row is loaded: the row's organization must be in the list before
    ''' it is selected.
    ''' </summary>
    Private Sub chkAllOrganization_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllOrganization.CheckedChanged
        If bNotInitialize Then
            sbrLoad_fcbRemitOrganization()
            batReload_fcbToAccountTypeNo_ByRemitOrganization()
            ' While a row is being filled the person list is not reloaded here; only the
            ' organization and to-account lists are.
            If Not bToTextSub Then batReload_fcbPersonAccount()
            sbrDataGuard()
        End If
    End Sub

    Private Sub fcbRemitOrganization_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbRemitOrganization.SelectedIndexChanged
        ' Choosing another organization reloads the to-account type and account lists for that
        ' organization.
        If fcbRemitOrganization.NotSystemChange And bNotInitialize Then
            batReload_fcbToAccountTypeNo_ByRemitOrganization()
            sbrChanged()
        End If
    End Sub

    Private Sub fcbFromAccountTypeWithAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFromAccountTypeWithAccount.SelectedIndexChanged
        ' IsNumeric keeps CShort from being given a SelectedValue that is not a number; setting
        ' the account to 0 clears any account chosen under the previous type.
        If IsNumeric(fcbFromAccountTypeWithAccount.SelectedValue) And fcbFromAccountTypeWithAccount.NotLoadDataSet And bNotInitialize And Not bToTextSub Then
            With fcbFromAccountNo
                .ViewByAccountTypeIDMid = CShort(fcbFromAccountTypeWithAccount.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
        End If
    End Sub

    Private Sub fcbToAccountTypeWithAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbToAccountTypeWithAccount.SelectedIndexChanged
        ' Mirrors the from-side handler for the to-account boxes.
        If IsNumeric(fcbToAccountTypeWithAccount.SelectedValue) And fcbToAccountTypeWithAccount.NotLoadDataSet And bNotInitialize And Not bToTextSub Then
            With fcbToAccountNo
                .ViewByAccountTypeIDMid = CShort(fcbToAccountTypeWithAccount.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' The grid lists the chosen account's entries; the boxes keep what is being entered
    ''' (bReset keeps the grid's row change from loading them).
    ''' </summary>
    Private Sub fcbFromAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFromAccountNo.SelectedIndexChanged
        If fcbFromAccountNo.NotSystemChange And bNotInitialize And Not bToTextSub Then
            With clsEagle
                ' When the account cannot be read, the symbol goes to 0 and cheque-book use is
                ' turned off.
                .讀戶口(CShort(fcbFromAccountNo.SelectedValue))
                If .pbDataRead Then
                    fcbFromSymbol.SelectedValue = .piCurrencyID
                    bChequeBook = .pbChequeBook
                Else
                    fcbFromSymbol.SelectedValue = 0
                    bChequeBook = False
                End If
            End With
            ' The earlier bReset is saved and restored, not simply cleared, so a caller that was
            ' already resetting stays in reset; while it is True, the grid's CurrentCellChanged
            ' during the reload is ignored and the boxes keep their entry.
            Dim bResetBefore As Boolean = bReset
            bReset = True
            batReload_grdRemittanceByAccount()
            bReset = bResetBefore
            ' This runs after the from-symbol is set, because the rate is read from fcbFromSymbol
            ' and fcbToSymbol.
            sbrExchangeRate()
            sbrUpdateNumberBoxPanel()
            sbrChanged()
            sbrDataGuard()
        End If
    End Sub

    Private Sub fcbToAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbToAccountNo.SelectedIndexChanged
        If fcbToAccountNo.NotSystemChange And bNotInitialize Then
            ' The to-symbol is set even while a row is being filled, so any rate worked out
            ' afterwards uses the right currency.
            If CShort(fcbToAccountNo.SelectedValue) > 0 Then
                clsEagle.讀戶口(CShort(fcbToAccountNo.SelectedValue))
                fcbToSymbol.SelectedValue = clsEagle.piCurrencyID
            Else
                fcbToSymbol.SelectedValue = 0
            End If
            ' While a row is loaded, sbrToText_RemittanceGrid sets the amounts and the locks itself.
            If Not bToTextSub Then
                ' The rate is worked out before the credit, because sbrConvertCreditTo multiplies
                ' by the rate box.
                sbrDisableForRemittance()
                sbrExchangeRate()
                sbrConvertCreditTo()
                sbrUpdateNumberBoxPanel()
                sbrChanged()
            End If
            sbrDataGuard()
        End If
    End Sub

    Private Sub fcbCompany_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged
        If fcbCompany.NotSystemChange And bNotInitialize Then
            ' Persons are listed by the chosen company (also for a loaded row or btnNext's reset).
            If sGroup <> "radAccountNameNo" Then batReload_fcbPersonAccount()
            sbrChanged()
            sbrDataGuard()
        End If
    End Sub

    Private Sub fcbPersonAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPersonAccount.SelectedIndexChanged
        If fcbPersonAccount.NotSystemChange And bNotInitialize Then sbrChanged()
    End Sub

    Private Sub dcbTransactionDescription_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbFromTransactionDescription.SelectedIndexChanged, _
        dcbFromTransactionDescription.TextChanged, dcbToTransactionDescription.SelectedIndexChanged, dcbToTransactionDescription.TextChanged
        ' Typing in a description box and picking from its list both count as a change.
        If CType(sender, DistinctComboBox).NotSystemChange Then sbrChanged()
    End Sub

    ''' <summary>
    ''' The to-date can't come before the from-date; the rate follows the date.
    ''' </summary>
    Private Sub dteFromRemitDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteFromRemitDate.ValueChanged
        If bNotInitialize And Not bToTextSub And Not bReset Then
            With dteToRemitDate
                ' A to-date earlier than the from-date is raised to match it; for example, a
                ' from-date of the 10th and a to-date of the 5th both end up as the 10th, and
                ' MinDate then stops earlier dates from being picked.
                If .Value.Date < dteFromRemitDate.Value.Date Then .Value = dteFromRemitDate.Value
                .MinDate = dteFromRemitDate.Value.Date
            End With
            ' The rate follows the to-date, which may have just changed, and the credit is
            ' recomputed from it.
            sbrExchangeRate()
            sbrConvertCreditTo()
            sbrChanged()
        End If
    End Sub

    Private Sub numExchangeRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numExchangeRate.TextChanged
        ' Typing a rate by hand recomputes the credit from the current debit.
        If bNotInitialize And Not bReset And Not bToTextSub And Not bRemoteEdit Then
            sbrConvertCreditTo()
            sbrChanged()
        End If
    End Sub

    Private Sub numFrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFromDebit.TextChanged, numFromCredit.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bRemoteEdit Then
            ' Only the debit feeds the credit; a change to the from-credit only marks the form as
            ' changed.
            If sender Is numFromDebit Then sbrConvertCreditTo()
            sbrChanged()
        End If
    End Sub

    ''' <summary>
    ''' bRemoteEdit keeps the reformatting from counting as a change; text that is no number
    ''' becomes a formatted zero.
    ''' </summary>
    Private Sub numFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numFromDebit.LostFocus, numFromCredit.LostFocus
        Dim numBox As RalleTro.NumberBox = CType(sender, RalleTro.NumberBox)
        ' bRemoteEdit stays True while the box is rewritten, so numFrom_TextChanged ignores it; it
        ' is cleared in both branches.
        bRemoteEdit = True
        If numBox.NotError Then
            numBox.Text = Format(CDec(numBox.Text), sCurrencyFormat)
            bRemoteEdit = False
        Else
            numBox.Text = Format(0, sCurrencyFormat)
            bRemoteEdit = False
            sbrDataGuard()
        End If
    End Sub

    Private Sub txtFromTransactNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromTransactNo.TextChanged
        ' sbrChanged applies the loading and reset flags itself, so this handler needs no guard.
        sbrChanged()
    End Sub

#End Region

End Class
