' Event handlers and helpers for the cheque printer form. Radio buttons and check boxes pick which
' group of companies, people or accounts fills the mail-to list (fcbCompany) and the pay-to list
' (fcbPay), and then sbrFillPayText, sbrDataGuard and sbrVariable refresh the form. Most handlers
' do nothing until bNotInitialize is True, so events raised while the form loads are ignored.
' sGroup holds the Name of the last checked radio button and steers both list reloads, the
' cheque-number handler and printing. btnPrint_Click rebuilds the preview and prints it; when
' chkAddAfterPrint is checked it also records one cheque transaction, or for the account group two
' transactions linked as a remittance.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmChequePrinter

    Inherits System.Windows.Forms.Form


    '********************************************************************************************************************************************
    '
    ' ON SELECTING DIFFERENT RADIO BOX OR CHECK BOX RESPECTIVELY
    '
    'SELECTING DIFFERENT RADIO BUTTONS
    Private Sub radGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAll.CheckedChanged, radBankNameBranch.CheckedChanged, radUnspecified.CheckedChanged, radOrganizationNameBranch.CheckedChanged, radAccountNameNo.CheckedChanged, radCustomerNameBranch.CheckedChanged, radSupplierNameBranch.CheckedChanged, chkDiscontinued.CheckedChanged, chkAllOrganization.CheckedChanged

        ' Only radio buttons update bRadioBoxCheckStatus. A radio switch raises this event twice,
        ' once for the button that was cleared and once for the one that was checked, and only the
        ' checked one passes the test below. The two check boxes keep the last radio status, so
        ' toggling them reloads the lists under the current sGroup.
        If sender.GetType Is GetType(RadioButton) Then bRadioBoxCheckStatus = CType(sender, RadioButton).Checked

        If bNotInitialize = True And bRadioBoxCheckStatus = True Then

            ' sGroup takes the control's Name, such as "radAccountNameNo". Every comparison and
            ' Select Case in this class tests these literal names, so renaming a radio button
            ' silently changes behaviour.
            If sender.GetType Is GetType(RadioButton) Then sGroup = CType(sender, RadioButton).Name

            ' The unspecified group paying an individual has no company to choose, so the mail-to
            ' list is locked.
            If sGroup = "radUnspecified" And chkIndividual.Checked() = True Then
                fcbCompany.Enabled = False
            Else
                fcbCompany.Enabled = True
            End If


            With chkIndividual
                ' The account group pays into an account, not a person, so the individual option
                ' is cleared and hidden.
                If sGroup = "radAccountNameNo" Then
                    .Checked = False
                    .Visible = False
                Else
                    .Visible = True

                End If
            End With

            ' chkByOrganization is offered only for all organizations in the account group.
            ' Otherwise it is unchecked, so a hidden tick cannot steer btnPrint_Click.
            If chkAllOrganization.Checked = True And sGroup = "radAccountNameNo" Then

                chkByOrganization.Visible = True
            Else
                chkByOrganization.Checked = False
                chkByOrganization.Visible = False
            End If

            ' The remit-to group box is usable only in the account group, the one case where
            ' printing records a remittance.
            If sGroup = "radAccountNameNo" Then
                gbxRemitTo.Enabled = True
            Else
                gbxRemitTo.Enabled = False
            End If


            ' The order matters. batReload_fcbPay reads fcbCompany.SelectedValue, which
            ' batReload_fcbCompany has just reset to 0, and it reads the chkIndividual state set
            ' above.
            batReload_fcbCompany()
            batReload_fcbPay()
            sbrFillPayText()
            sbrDataGuard()
            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' Only the display member changes here, so the current company index and pay ID are saved
    ''' before the reloads and restored after them, because each reload selects value 0.
    ''' bNameOnlyChecking is raised around the reloads and lowered before the guard and variable
    ''' routines run.
    ''' </summary>
    Private Sub chkNameOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNameOnly.CheckedChanged
        If bNotInitialize = True Then
            bNameOnlyChecking = True
            iLastMailToIndex = fcbCompany.SelectedIndex
            iLastPayID = fcbPay.SelectedValue
            batReload_fcbCompany()
            fcbCompany.SelectedIndex = iLastMailToIndex
            ' When no individual is chosen, fcbPay is disabled and takes its text from the
            ' company, so it is not reloaded.
            If chkIndividual.Checked Then
                batReload_fcbPay()
                fcbPay.SelectedValue = iLastPayID
            End If
            sbrFillPayText()
            bNameOnlyChecking = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ' SELECTING CHECKBOX INDIVIDUAL CHECKED OR NOT
    Private Sub chkIndividualLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIndividual.CheckedChanged, chkLeft.CheckedChanged

        ' This handler has no bNotInitialize check and also fires for chkLeft. A nonzero
        ' riCompanyID leaves fcbCompany's Enabled state as it is.
        If sGroup = "radUnspecified" And chkIndividual.Checked() = True Then
            fcbCompany.SelectedIndex = 0
            fcbCompany.Enabled = False
        Else
            If riCompanyID = 0 Then
                fcbCompany.Enabled = True
            End If
        End If

        ' The account list in fcbPay does not depend on the individual or left filters, so the
        ' account group skips the reload.
        If sGroup <> "radAccountNameNo" Then batReload_fcbPay()


        sbrFillPayText()
    End Sub

    Private Sub chkByOrganization_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkByOrganization.CheckedChanged
        If bNotInitialize Then
            sbrReadOrganizationContact()
        End If
    End Sub

    Private Sub chkPad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPad.CheckedChanged
        ' Before initialization sStarPad keeps whatever value it already had.
        If bNotInitialize Then
            If chkPad.Checked() = True Then
                sStarPad = " *** "
            Else
                sStarPad = ""
            End If

        End If
    End Sub

    Private Sub chkIncludeLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeLabel.CheckedChanged
        ' Each label string is the caption plus ": ", so a caption "Name" gives "Name: ". This
        ' runs even before initialization. Without labels, the account number is shown after
        ' passing through clsNebula.取淨數字.
        If chkIncludeLabel.Checked Then
            sAccountNoLabel = lblAccountNo.Text & ": "
            sNameLabel = lblName.Text & ": "
            sPhoneNoLabel = lblPhoneNo.Text & ": "
            txtAccountNo.Text = sAccountNo
        Else
            sAccountNoLabel = ""
            sNameLabel = ""
            sPhoneNoLabel = ""
            txtAccountNo.Text = clsNebula.取淨數字(sAccountNo)
        End If
    End Sub

    Private Sub chkAddAfterPrint_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAddAfterPrint.CheckedChanged
        ' While adding after print, the viewer's own print button is hidden. Printing then goes
        ' through btnPrint_Click, which is where the transaction is recorded, and the cheque
        ' number becomes editable.
        If chkAddAfterPrint.Checked Then
            numChequeNo.ReadOnly = False
            btnNext.Enabled = True
            crvReportViewer.ShowPrintButton = False
        Else
            numChequeNo.ReadOnly = True
            btnNext.Enabled = False

            crvReportViewer.ShowPrintButton = True
        End If
        sbrDataGuard()

    End Sub

    '*************************************************************************************
    ' 選擇背頁
    '
    Private Sub chkBackPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBackPage.CheckedChanged
        ' The back-page choice is a filter on the settings grid, so the settings reload first and
        ' the preview is rebuilt from them.
        batReload_grdReportSettingByReportDocument()
        sbrPreview()
        sbrDataGuard()
    End Sub

    '* 用作所有需要檢查種類，間接作Extra Guard
    '
    Private Sub nudSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bNotInitialize Then sbrDataGuard()
    End Sub

    Private Sub numChequeNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numChequeNo.TextChanged
        If bNotInitialize Then
            ' In the account group the receiving transaction number follows the cheque number.
            ' Other groups clear it, and btnPrint_Click generates a number when it is blank.
            If sGroup = "radAccountNameNo" Then
                txtToTransactNo.Text = numChequeNo.Text
            Else : txtToTransactNo.ResetText()
            End If
        End If
    End Sub

    Private Sub numPayAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPay.TextChanged, numAmount.TextChanged
        If bNotInitialize Then
            sbrDataGuard()
        End If
    End Sub
    Private Sub numAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numAmount.LostFocus
        ' The IsNumber check keeps CDec from failing on text that is not a number.
        If numAmount.IsNumber Then numAmount.Text = Format(CDec(numAmount.Text), Me.sCurrencyFormat)
    End Sub
    Private Sub dteDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDate.ValueChanged
        If bNotInitialize Then
            With dteToRemitDate
                ' MinDate is set before Value so that the new value is never below the old
                ' minimum. The time part is dropped, so the remittance date can equal, but never
                ' precede, the cheque date.
                .MinDate = dteDate.Value.Date
                .Value = dteDate.Value.Date
            End With
            sbrDataGuard()
        End If
    End Sub

    '*******************************************************************************************************************
    ' LABEL CHANGE
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText means the dialog closed without a change, so nothing is
            ' retranslated.
            If .rsNewText <> "" Then

                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)

                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

                ' In reverse mode the grid shows abbreviation plus description, and every grid
                ' object is retranslated from the dataset.
                If .rbReverse = True Then
                    grdReportSetting.ShowColumn = EagleControlLibrary.ReportSettingGrid.eGridStyle.AbbreviationAndDescription
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If

            End If
        End With

    End Sub
    '*******************************************************************************************************************
    ' HELP FORM COMMON DIALOGUE
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' The call loads psHelpTipTitle and psHelpTipNote, so it must come before they are
            ' read. The form Name is passed for both arguments.
            clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim ItemList As System.Windows.Forms.ListBox.ObjectCollection
            ItemList = .lstStatus.Items
            ItemList = Nothing

            .ShowDialog()

        End With
    End Sub
    '* For Transfer Form and Change Convertion Tools
    '
    Private Sub batConvertPassedAmount()
        With clsEagle
            ' A zero or negative rmAmount leaves numAmount untouched. The same currency is only
            ' formatted; otherwise the amount is converted from riPayCurID to the selected
            ' currency at the cheque date through clsEagle.算日期之貨幣兌換.
            If Me.rmAmount > 0 Then
                If Me.riPayCurID = CType(fcbSymbol.SelectedValue, Short) Then
                    numAmount.Text = Format(rmAmount, Me.sCurrencyFormat)

                Else
                    numAmount.Text = Format(.算日期之貨幣兌換(Me.riPayCurID, Me.rmAmount, CType(fcbSymbol.SelectedValue, Short), dteDate.Value), Me.sCurrencyFormat)


                End If
            End If
        End With
    End Sub


    ' MAIL TO
    Private Sub batReload_fcbCompany()
        With fcbCompany
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBusinessRegistryBranchALL
            ' The name-only option switches only the shown column; CompanyID stays the value.
            If chkNameOnly.Checked Then
                .DisplayMember = "CompanyName"
            Else : .DisplayMember = "CompanyNameRegistrationNo"
            End If

            .ValueMember = "CompanyID"

            ' -2 is the value used here for all organizations; otherwise the list is limited to
            ' the current organization.
            If chkAllOrganization.Checked = True Then
                .FindByMasterORGANIZATION_IDs = -2
            Else
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            End If

            If chkDiscontinued.Checked Then
                .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
            Else : .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.FalseValue
            End If

            ' Each group sets a translated caption and a company-group filter. The account group
            ' reuses the organization filter, and "radUnspecified" falls to Case Else.
            Select Case sGroup
                Case "radAll"
                    infGroup.Text = clsEagle.譯句子("All Company")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.DisplayAll
                Case "radBankNameBranch"
                    infGroup.Text = clsEagle.譯句子("Bank")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptBankValue
                Case "radSupplierNameBranch"
                    infGroup.Text = clsEagle.譯句子("Supplier")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptSupplierValue
                Case "radCustomerNameBranch"
                    infGroup.Text = clsEagle.譯句子("Customer")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptCustomerValue
                Case "radOrganizationNameBranch"
                    infGroup.Text = clsEagle.譯句子("Organization")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptOrganizationValue

                Case "radAccountNameNo"

                    infGroup.Text = clsEagle.譯句子("Account Holder")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptOrganizationValue

                Case Else
                    infGroup.Text = clsEagle.譯句子("Unspecified Company")
                    .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.UnSpecifiedValue
            End Select
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBusinessRegistryBranchALL
            ' Every reload ends with value 0 selected. Callers that must keep a choice, as
            ' chkNameOnly_CheckedChanged does, restore it afterwards.
            .LoadDataSet()
            .SelectedValue = 0
        End With
    End Sub
    '
    ' PAY TO
    Private Sub batReload_fcbPay()
        With fcbPay
            ' The data source is cleared before the display and value members switch from persons
            ' to accounts.
            If sGroup = "radAccountNameNo" Then
                .DataSource = Nothing
                inflSelectPay.Text = clsEagle.譯句子("Account")
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountCodeNo
                .DisplayMember = "AccountCodeNo"
                .ValueMember = "AccountID"
                If chkAllOrganization.Checked = True Then
                    ' With all organizations and no company chosen (0), the filter is -2. With a
                    ' company chosen, the filter is that company's organization, taken from
                    ' clsEagle.取公司之組織證.
                    If CInt(fcbCompany.SelectedValue) = 0 Then
                        .FindByORGANIZATION_ID = -2
                    Else
                        .FindByORGANIZATION_ID = clsEagle.取公司之組織證(CInt(fcbCompany.SelectedValue))
                    End If
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                If chkDiscontinued.Checked Then
                    .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
                Else : .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.FalseValue
                End If

                .FindByMasterORGANIZATION_IDs = -2
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountCodeNo
                .LoadDataSet()
                .ViewOrAccountIDZero = True
                .Enabled = True
                ' The left filter applies only to persons, so it is disabled for accounts.
                chkLeft.Enabled = False

            Else

                ' Persons are filtered by fcbCompany.SelectedValue, so the company list must be
                ' current before this runs.
                If chkIndividual.Checked Then
                    .DataSource = Nothing
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.PersonNameFullIdentity
                    If chkNameOnly.Checked Then
                        .DisplayMember = "FullName"
                    Else : .DisplayMember = "FullNameIdentity"
                    End If
                    .ValueMember = "PersonID"
                    .FindByORGANIZATION_ID = -2
                    .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.All
                    ' chkLeft picks discontinued masters when checked and non-discontinued ones
                    ' otherwise.
                    If chkLeft.Checked Then
                        .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
                    Else : .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.FalseValue
                    End If
                    If chkAllOrganization.Checked = True Then
                        .FindByMasterORGANIZATION_IDs = -2
                    Else
                        .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
                    End If

                    Select Case sGroup
                        Case "radAll"
                            inflSelectPay.Text = clsEagle.譯句子("All Person")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.DisplayAll
                        Case "radBankNameBranch"
                            inflSelectPay.Text = clsEagle.譯句子("Bank Staff")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptBankValue
                        Case "radSupplierNameBranch"
                            inflSelectPay.Text = clsEagle.譯句子("Supplier Staff")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptSupplierValue
                        Case "radCustomerNameBranch"
                            inflSelectPay.Text = clsEagle.譯句子("Customer Staff")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptCustomerValue
                        Case "radOrganizationNameBranch"
                            inflSelectPay.Text = clsEagle.譯句子("Employee")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ExceptOrganizationValue
                        Case Else
                            inflSelectPay.Text = clsEagle.譯句子("Unspecified Person")
                            .濾PersonGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.UnSpecifiedValue
                    End Select
                    .FindByMasterCompanyID = fcbCompany.SelectedValue
                    .DisplayField = EagleControlLibrary.FieldComboBox.eField.PersonNameFullIdentity
                    .LoadDataSet()
                    .ViewByPersonID = 0
                    .ViewOrPersonIDZero = True
                    .Enabled = True
                    chkLeft.Enabled = True
                    txtPay.Text = fcbPay.Text

                Else : .ViewByPersonID = -2
                    .Enabled = False
                    chkLeft.Enabled = False
                    txtPay.Text = fcbCompany.Text

                End If

            End If
            .SelectedValue = 0
        End With
    End Sub
    '
    ' RELOAD for Find By File ID
    Private Sub batReload_grdReportSettingByReportDocument()
        With grdReportSetting
            ' Below for Unspecified Account
            If CShort(fcbFromAccountNo.SelectedValue) = 0 Or iReportID = 0 Then
                .FindByReportID = -1
                .FindByDocumentID = -1
            Else
                .FindByReportID = iReportID
                .FindByDocumentID = iDocumentID
            End If
            .FindByShowReport = EagleControlLibrary.ReportSettingGrid.eBoolean.TrueValue

            If chkBackPage.Checked Then
                .FindByBackPage = EagleControlLibrary.ReportSettingGrid.eBoolean.TrueValue
            Else : .FindByBackPage = EagleControlLibrary.ReportSettingGrid.eBoolean.FalseValue
            End If

            .LoadReportSetting()
        End With
    End Sub

    Private Sub batSetDefault()

        ' bSetDefault stays True through the first preview and the settings reload. The viewer is
        ' hidden so the partly rebuilt report is never shown.
        bSetDefault = True
        htReportObjectSetting.Clear() ' 為講防Ｆ５
        crvReportViewer.Visible = False

        sbrPreview()
        ' This call sets the print settings of the report objects, so iLine1Length is read from
        ' infSentence1's width only after it.
        clsMDI.維所有報告物件列印設定(rptTargetReport, mdiBusinessSuite.ORGANIZATION_ID, iReportID, iDocumentID, clsMDIClass.eReport.Cheque2Side)

        Call batReload_grdReportSettingByReportDocument()

        iLine1Length = rptTargetReport.ReportDefinition.ReportObjects.Item("infSentence1").Width
        crvReportViewer.Refresh()
        bSetDefault = False

        ' The second preview runs with bSetDefault False, on the settings just loaded.
        sbrPreview()


        crvReportViewer.Visible = True

    End Sub
    '
    ' PREVIEW
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' bPreviewClick is True only for the length of this sbrPreview call.
        bPreviewClick = True
        sbrPreview()
        bPreviewClick = False
    End Sub
    '
    ' PRINT
    ' ADD DIFFERENTLY FOR Non-Remittance and Remittance
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim clsExceptionError As Exception
        ' rbPrinted is cleared first and set only at the end, so any exception leaves it False.
        ' The preview is rebuilt so the printout matches the current fields.
        rbPrinted = False
        sbrPreview()


        Try
            With rptTargetReport

                .PrintOptions.PaperOrientation = PaperOrientation.Portrait
                .PrintOptions.PrinterName = cbxPrinter.Text

                ' This prints one collated copy of page 1 only, on the printer named in
                ' cbxPrinter.
                .PrintToPrinter(1, True, 1, 1)

            End With


            ' Transactions are recorded only when chkAddAfterPrint is checked and printing did not
            ' throw.
            If chkAddAfterPrint.Checked Then
                With clsEagle
                    ' The account group first records the outgoing cheque against the company of
                    ' the paid account. The amount goes in the first amount position and 0 in the
                    ' second; the receiving entry below swaps them. Each ID is read from
                    ' piTransactID right after its own call, so the order of the calls matters.
                    If sGroup = "radAccountNameNo" Then
                        'ADDED in this Part to write a NO PAY MONEY CHEUE WHEN IN Account
                        .維支票交易(fcbFromAccountNo.SelectedValue, .取戶口公司證(fcbPay.SelectedValue), _
                                             0, mdiBusinessSuite.EMPLOYEE_ID, dteDate.Value, _
                                             numChequeNo.Text, txtPay.Text, numAmount.Text, 0, _
                                             fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), True, EagleClass.ePOP.ALL)
                        riFromTransactID = .piTransactID

                        ' A blank number is replaced by "t" plus clsNebula.編自動日期碼 on the remit
                        ' date and iSecondAdd, which rises until the number is unused or reaches
                        ' 300. For example, if the candidate for 0 is taken and the one for 1 is
                        ' free, the text uses 1 and iSecondAdd ends at 2. iSecondAdd is a field,
                        ' so its count carries over between prints.
                        If txtToTransactNo.Text.Trim = "" Then
                            Do
                                txtToTransactNo.Text = "t" & clsNebula.編自動日期碼(dteToRemitDate.Value, iSecondAdd)
                                iSecondAdd += 1
                            Loop Until iSecondAdd = (1 * 300) Or .查交易號碼_已使用(fcbFromAccountNo.SelectedValue, fcbPay.SelectedValue, dteToRemitDate.Value, txtToTransactNo.Text) = False

                            ' After 300 tries the cheque number is used as the transaction number.
                            If iSecondAdd = 1 * 300 Then
                            txtToTransactNo.Text = numChequeNo.Text
                            End If
                        End If

                        'To Check whether the transacion description is empty.  if it's empty, set it equals to PayTo (vendor, supplier. etc.)
                        If dcbToTransactionDescription.Text.Trim = "" Then 'transaction description is empty
                            ' An empty description falls back to the payee text.
                            dcbToTransactionDescription.Text = txtPay.Text
                        End If


                        ' By organization, the receiving entry's counterparty is the mail-to
                        ' company; otherwise it is the company that owns the from-account.
                        If chkByOrganization.Checked = True Then
                            .維支票交易(fcbPay.SelectedValue, fcbCompany.SelectedValue, _
                                                     0, mdiBusinessSuite.EMPLOYEE_ID, dteToRemitDate.Value, _
                                                     txtToTransactNo.Text, dcbToTransactionDescription.Text, 0, numAmount.Text, _
                                                     fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), False, EagleClass.ePOP.ALL)
                        Else


                            .維支票交易(fcbPay.SelectedValue, .取戶口公司證(fcbFromAccountNo.SelectedValue), _
                                                     0, mdiBusinessSuite.EMPLOYEE_ID, dteToRemitDate.Value, _
                                                     txtToTransactNo.Text, dcbToTransactionDescription.Text, 0, numAmount.Text, _
                                                     fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), False, EagleClass.ePOP.ALL)


                        End If

                        ' A new description reloads the combo's distinct list so that it can be
                        ' picked next time.
                        If Not dcbToTransactionDescription.Items.Contains(dcbToTransactionDescription.Text) Then
                            dcbToTransactionDescription.LoadDistinctData()
                        End If
                        riToTransactID = .piTransactID

                        ' The two transaction IDs are linked as one remittance, with the same
                        ' merged four-line note.
                        .維匯款(Me.riFromTransactID, Me.riToTransactID, fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), EagleClass.ePOP.ALL)

                    Else


                    ' Other groups record a single transaction with account, company, person,
                    ' cheque date and amount. riToTransactID is 0 because there is no receiving
                    ' side.
                    .維支票交易(fcbFromAccountNo.SelectedValue, fcbCompany.SelectedValue, fcbPay.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, dteDate.Value, numChequeNo.Text, txtPay.Text, numAmount.Text, 0, _
                                         fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), True, EagleClass.ePOP.ALL)
                    riFromTransactID = .piTransactID
                    riToTransactID = 0
                    End If

                End With
            End If
            ' Parameters are saved only after printing and any recording have succeeded.
            sbrSaveParameter()
            rbPrinted = True

        Catch clsExceptionError
            ' On any failure the message is shown and the method exits with rbPrinted still False.
            ' If printing succeeded but recording failed, the cheque is already printed.
            MsgBox(clsExceptionError.Message)

            Exit Sub
        End Try

    End Sub


End Class
