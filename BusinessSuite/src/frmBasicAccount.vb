' Edits one account record. The user picks a company, account name and account number, and the
' form looks up a matching account through clsEagle. If one is found, it fills the currency, type,
' code and cheque-book fields from it, then enables Add, Correct or Delete to suit. Load passes
' the connection settings to clsEagle, clsMDI and the combo boxes, sets tooltips and translates
' the form; only then does it set bNotInitialize, so the change handlers start reacting.
' bDataChanged drives the unsaved-changes prompt on closing, and sbrDataGuard recomputes which
' buttons are enabled after nearly every state change.
Imports Business_Suite.mdiBusinessSuite
Public Class frmBasicAccount
    Inherits System.Windows.Forms.Form

#Region " Vars "
    ''' <summary>
    ''' Shared by all handlers: each call such as 讀戶口, 增戶口 or 刪戶口 leaves its outcome in properties
    ''' like pbSuccess, piAccountID and piCurrencyID, which the caller reads straight after the
    ''' call.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Mirrors the cheque-book box, 0 when unchecked and 1 when checked, and is passed to 增戶口 and
    ''' 改戶口.
    ''' </summary>
    Private iReportID As Short
    Private MDI As New mdiBusinessSuite

    Private sSupportName As String

    ''' <summary>
    ''' Stays False until the end of Load, so events raised while the combo boxes load and select
    ''' values during setup neither run the account lookup nor mark the data as changed.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only inside batReset, so the change events its field assignments raise are not counted
    ''' as user edits.
    ''' </summary>
    Private bReset As Boolean
    Private bErrorCaught As Boolean
    Private bDataChanged As Boolean
    ''' <summary>
    ''' bAccountExist is True while the current company, name and number match a stored account.
    ''' bAccountUsed comes from 查戶口已使用 and, when True, disables Delete and the currency box.
    ''' </summary>
    Private bAccountExist As Boolean
    Private bAccountUsed As Boolean
    Private bAllowChangeCurrency As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' Holds 0 when no account is selected; it is set by the lookup or by a successful Add and
    ''' cleared by batReset. Correct and Delete act on this ID, and callers can read it because it
    ''' is Friend.
    ''' </summary>
    Friend riAccountID As Short
    Friend rbChanged As Boolean
    ''' <summary>
    ''' Holds the Name of the company-group radio button last raised, and selects the filter in
    ''' batReload_fcbCompany.
    ''' </summary>
    Friend rsGroup As String

    Private Sub sbrVariable()
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' Currency may be changed when the FinanceToolLic value is 2 or more, or when Demo or
            ' Design Mode is set. Because Or does not short-circuit, all three entries are
            ' converted every time.
            If CByte(CONFIG_HASHTABLE("FinanceToolLic")) >= 2 Or CBool(CONFIG_HASHTABLE("Demo")) Or CBool(CONFIG_HASHTABLE("Design Mode")) Then
                bAllowChangeCurrency = True
            Else
                bAllowChangeCurrency = False
            End If
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
        End With
    End Sub

    ''' <summary>
    ''' Each combo box gets its connection and filter properties before LoadDataSet or
    ''' LoadDistinctData, because the load runs with whatever settings are already in place.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With fcbCompany
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.All
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Valid
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCompanyIDZero = True
        End With

        With fcbCurrencyName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CurrencyName
            .LoadDataSet()
            ' Starts the currency box on the default CURRENCY_ID, the same value batReset
            ' restores.
            .SelectedValue = CURRENCY_ID
        End With

        With fcbAccountTypeName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeName
            .LoadDataSet()
        End With

        With dcbAccountName
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.AccountName
            .LoadDistinctData()
            ' ResetBox after loading leaves the name box unselected, so the user starts from an
            ' empty entry.
            .ResetBox()
        End With

        With dcbAccountNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.AccountNo
            .LoadDistinctData()
            .ResetBox()
        End With

    End Sub

    Private Sub sbrControlSetting()
        ' ctlForm is a field reused as the loop variable, and sbrScanControl walks each top-level
        ' control from here.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives the control a tooltip taken from clsMDI.載幫助 for this form and control name. It
    ''' recurses only into controls whose exact type is listed in clsMDI.ContainerType, because
    ''' Array.IndexOf matches the Type object itself and not subclasses.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " control "

    Private Sub frmFormTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The option and config steps must run before anything is translated or scanned, since
        ' they fill the combo boxes that tooltips and translation then work on.
        sbrApplyOption()
        sbrApplyConfig()
        sbrControlSetting()
        'load language last because new language might have come with config or control setting
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        'control setting after translation because shortform is specific to the language
        Me.Text = clsEagle.譯句子("Edit Account")

        ' Matches the radAll button and the company list that sbrApplyConfig loaded with
        ' eCompanyGroup.All.
        rsGroup = "radAll"
        infGroup.Text = clsEagle.譯句子("All Company")

        ' Set only after all setup, and then sbrDataGuard, which also checks this flag, computes
        ' the first button states.
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
        fcbCompany.Focus()

    End Sub

    ''' <summary>
    ''' With unsaved changes, answering No cancels the close. The form is removed from
    ''' FORM_OPEN_ARRAYLIST only when the close goes ahead.
    ''' </summary>
    Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Name))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Handles selection changes in the company, name and number boxes. The gate always checks
    ''' dcbAccountName.NotSystemChange, whichever of the three boxes raised the event.
    ''' </summary>
    Private Sub dcbAccountName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbAccountName.SelectedIndexChanged, fcbCompany.SelectedIndexChanged, dcbAccountNo.SelectedIndexChanged
        If bNotInitialize And Not bReset And dcbAccountName.NotSystemChange Then

            infExist.ResetText()
            bAccountExist = False

            With clsEagle
                ' Looks the account up by company, organization, name and number. A result above 0
                ' is an existing account ID, and 0 or less means no match.
                riAccountID = .取戶口證(fcbCompany.SelectedValue, ORGANIZATION_ID, dcbAccountName.Text, dcbAccountNo.Text)
                If riAccountID > 0 Then
                    bAccountExist = True
                    bAccountUsed = .查戶口已使用(riAccountID)

                    infExist.Text = .譯句子("Account exists.")
                    bAccountExist = True

                    ' 讀戶口 loads the record into clsEagle, and the next four lines copy its fields
                    ' onto the form.
                    .讀戶口(riAccountID)
                    fcbCurrencyName.SelectedValue = .piCurrencyID
                    fcbAccountTypeName.SelectedValue = .piAccountTypeID
                    txtAccountCode.Text = .psAccountCode
                    chkChequeBook.Checked = .pbChequeBook
                Else
                    bAccountExist = False
                    bAccountUsed = False
                    infExist.ResetText()
                End If
            End With
            ' Every lookup marks the form as changed, even when it only displayed an existing
            ' account.
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " Action based "

    Private Sub radchk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAll.CheckedChanged, radSupplierNameBranch.CheckedChanged, radOrganizationNameBranch.CheckedChanged, radCustomerNameBranch.CheckedChanged, radBankNameBranch.CheckedChanged, radUnspecified.CheckedChanged
        ' The handler does not test Checked, so it runs for any radio button whose state changes.
        ' Each run sets rsGroup from the sender and reloads the company list.
        If bNotInitialize Then
            If sender.GetType Is GetType(RadioButton) Then
                rsGroup = CType(sender, System.Windows.Forms.RadioButton).Name
            End If
            batReload_fcbCompany()
        End If
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub chkChequeBook_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkChequeBook.CheckedChanged
        If Not chkChequeBook.Checked Then
            iReportID = 0
        Else
            iReportID = 1
        End If

        ' Ticking or clearing the box always updates iReportID, but it marks data as changed only
        ' outside setup and reset.
        If bNotInitialize And Not bReset Then
            bDataChanged = True
        End If
        sbrDataGuard()
    End Sub

    ''' <summary>
    ''' Typing into name, number or account type marks the form dirty and re-runs sbrDataGuard, so
    ''' the buttons follow the typed text.
    ''' </summary>
    Private Sub Mandate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbAccountNo.TextChanged, dcbAccountName.TextChanged, fcbAccountTypeName.TextChanged
        If bNotInitialize And Not bReset Then
            bDataChanged = True
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' fcbCompany.SelectedIndexChanged is also handled by the lookup handler above, so a company
    ''' change runs both handlers.
    ''' </summary>
    Private Sub GeneralComboBox_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCurrencyName.SelectedIndexChanged, fcbCompany.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bDataChanged = True
        End If
    End Sub

    Private Sub GeneralText_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountCode.TextChanged
        If bNotInitialize And Not bReset Then
            bDataChanged = True
        End If
    End Sub

    ' General Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' Opens the label-change dialog on this form. A non-empty new text is applied to the
        ' affected controls, and when rbReverse is set the whole form is translated again.
        Dim frmChgLabel As New frmChangeLabel()
        With frmChgLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Passes TRANSLATE_DATASET to clsEagle again, so later 譯句子 calls use the dataset
                ' after the label change.
                clsEagle.Translate = TRANSLATE_DATASET
                If .rbReverse Then clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
            End If
            .Dispose()

        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelpNote As New frmHelp()
        With frmHelpNote
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote, which the next two lines copy into the
            ' help dialog.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub
#End Region

#Region " Sub and Function "

    ''' <summary>
    ''' Runs before Add and Correct. It registers the typed account type through 增戶口類別名稱, reloads
    ''' the type list on success and selects piAccountTypeID. Any exception is shown and sets
    ''' bErrorCaught, which makes the caller abort.
    ''' </summary>
    Private Sub batSupportAdd()
        bErrorCaught = False
        Try
            With fcbAccountTypeName
                sSupportName = "Account Type"
                clsEagle.增戶口類別名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                ' The selection is set even when pbSuccess is False, using whatever
                ' piAccountTypeID clsEagle holds at that point.
                .SelectedValue = clsEagle.piAccountTypeID
            End With
        Catch ex As Exception
            MsgBox(clsEagle.譯句子(sSupportName) & vbNewLine & ex.Message)
            bErrorCaught = True
        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry back to its start state. It does not touch bDataChanged, so callers that
    ''' need it cleared do so themselves.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        riAccountID = 0
        txtAccountCode.ResetText()
        chkChequeBook.Checked = False
        ' Company 0 makes fxDataError return True, so all three action buttons stay disabled until
        ' a company is chosen.
        fcbCompany.SelectedValue = 0
        fcbCurrencyName.SelectedValue = CURRENCY_ID
        fcbAccountTypeName.ResetBox()
        dcbAccountName.ResetBox()
        dcbAccountNo.ResetBox()
        bAccountExist = False
        bAccountUsed = False
        infExist.ResetText()
        bReset = False
    End Sub

    ''' <summary>
    ''' Reloads the company list filtered by the radio group in rsGroup, and then clears the
    ''' selection.
    ''' </summary>
    Private Sub batReload_fcbCompany()
        With fcbCompany
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .DisplayMember = "CompanyNameBranch"
            .ValueMember = "CompanyID"

            If rsGroup = "radUnspecified" Then
                ' The unspecified group uses -2 in place of ORGANIZATION_ID for this filter.
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            End If

            Select Case rsGroup
                Case "radAll" : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.All
                Case "radBankNameBranch" : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Bank
                Case "radSupplierNameBranch" : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
                Case "radCustomerNameBranch" : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
                Case "radOrganizationNameBranch" : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Corporation
                ' Of the six radio names handled in radchk_CheckedChanged, only radUnspecified
                ' reaches this branch.
                Case Else : .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.General
            End Select

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Starts a fresh entry: the fields are cleared, sbrDataGuard then disables all actions because
    ''' the company is 0, and focus returns to the company box.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbCompany.Focus()
    End Sub

    ''' <summary>
    ''' The account type is saved first; the account is added only if that step raised no exception.
    ''' On success the new ID is kept, and rbChanged tells the opener that data was written.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        batSupportAdd()
        If Not bErrorCaught Then

            With clsEagle
                ' Passes the type, company, currency, iReportID, organization, code, name, number
                ' and cheque-book flag, with fixed 0 and empty-string arguments in the remaining
                ' positions.
                .增戶口(fcbAccountTypeName.SelectedValue, fcbCompany.SelectedValue, fcbCurrencyName.SelectedValue, iReportID, 0, ORGANIZATION_ID, txtAccountCode.Text, dcbAccountName.Text, dcbAccountNo.Text, "", "", "", chkChequeBook.Checked, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' Reloads a distinct list only when the saved text is not already among its
                    ' items, so the new name or number becomes selectable.
                    If Not dcbAccountName.Items.Contains(dcbAccountName.Text) Then dcbAccountName.LoadDistinctData()
                    If Not dcbAccountNo.Items.Contains(dcbAccountNo.Text) Then dcbAccountNo.LoadDistinctData()
                    riAccountID = .piAccountID
                    bAccountExist = True
                    rbChanged = True
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" successfully Added."))
                    bDataChanged = False
                Else
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" fail to Add."))
                End If
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End With
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, new Account adding aborted!"))
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Add, but updates the account in riAccountID, which the lookup set when the
    ''' entry matched an existing account.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        batSupportAdd()
        If Not bErrorCaught Then

            With clsEagle
                .改戶口(riAccountID, fcbAccountTypeName.SelectedValue, fcbCompany.SelectedValue, fcbCurrencyName.SelectedValue, iReportID, 0, ORGANIZATION_ID, txtAccountCode.Text, dcbAccountName.Text, dcbAccountNo.Text, "", "", "", chkChequeBook.Checked, False, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    If Not dcbAccountName.Items.Contains(dcbAccountName.Text) Then dcbAccountName.LoadDistinctData()
                    If Not dcbAccountNo.Items.Contains(dcbAccountNo.Text) Then dcbAccountNo.LoadDistinctData()
                    rbChanged = True
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" successfully Corrected."))
                    bDataChanged = False
                Else
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" fail to Correct."))
                End If

                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            End With
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Account correction aborted!"))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Nothing is deleted unless the user answers OK. Delete is enabled only for an
            ' existing account that 查戶口已使用 did not report as used.
            mbrOkCancel = MsgBox("'" & dcbAccountName.Text & .譯句子("' will be deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Account"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                .刪戶口(riAccountID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    bAccountExist = False
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" successfully Deleted."))
                    ' Both lists are reloaded after a deletion, since the removed name or number
                    ' may no longer exist in any account.
                    dcbAccountName.LoadDistinctData()
                    dcbAccountNo.LoadDistinctData()
                    bDataChanged = False
                    rbChanged = True
                    batReset()
                Else
                    MsgBox(dcbAccountName.Text & " (" & dcbAccountNo.Text & ")" & .譯句子(" fail to Delete."))
                End If
                sbrDataGuard()
                sbrVariable()
                fcbCompany.Focus()
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when no company is selected or the name or number box is blank. Otherwise
    ''' control reaches End Function and returns the default False. For example, company 5 with a
    ''' blank number gives True.
    ''' </summary>
    Private Function fxDataError() As Boolean
        With Me
            If CShort(fcbCompany.SelectedValue) = 0 Or dcbAccountName.IsBlank Or dcbAccountNo.IsBlank Then Return True
        End With
    End Function

#End Region

    ''' <summary>
    ''' Does nothing during setup or reset. For a valid entry, an existing account enables Correct,
    ''' and enables Delete only when the account is unused; a new entry enables only Add. An invalid
    ''' entry disables all three.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bReset And bNotInitialize Then
            If Not fxDataError() Then
                If bAccountExist Then
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = True
                    btnDelete.Enabled = Not bAccountUsed
                Else
                    btnAdd.Enabled = True
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            End If

            ' The currency box is enabled only when changing currency is allowed and the account
            ' is not used. For example, a used account keeps it locked even with FinanceToolLic at
            ' 2.
            If bAllowChangeCurrency Then
                If bAccountUsed Then
                    fcbCurrencyName.Enabled = False
                Else
                    fcbCurrencyName.Enabled = True
                End If
            Else
                fcbCurrencyName.Enabled = False
            End If
        End If
    End Sub

End Class
