' Prints the back of a cheque bank-in slip through a Crystal Reports viewer, filled with the
' account number, company name, phone and remark, and can record a bank-in transaction once the
' slip has printed. Load runs sbrApplyOption, sbrApplyConfig, the organization read, the printer
' list and sbrDeclareReport before it sets bNotInitialize, so change handlers ignore events raised
' during setup. Edits pass through sbrDataGuard, which enables Preview and Print only when
' fxDataError finds nothing missing. A caller can preset the Friend fields before showing the
' form, and the form exposes rbPrinted and riToTransactID. Print settings are kept per report and
' account in PARAMETER_HASHTABLE: they are applied when the account changes and saved after a
' successful print.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Business_Suite.mdiBusinessSuite

Public Class frmChequeBankIn
    Inherits System.Windows.Forms.Form

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    Private iPrinterCount As Int16
    Private iDocumentID As Int16
    ''' <summary>
    ''' Organization currency, used as the symbol whenever no account is selected or the account
    ''' cannot be read.
    ''' </summary>
    Private iOrganizationCurID As Int16
    Private iCountAdd As Integer
    ''' <summary>
    ''' Company of the organization, passed to 增交易 when a transaction is recorded after printing.
    ''' </summary>
    Private iCompanyID As Integer

    ''' <summary>
    ''' Rebuilt by sbrPreview (font first, then offsets) and handed to the viewer in sbrLoadReport.
    ''' </summary>
    Private htReportObjectSetting As Hashtable = New Hashtable
    Private htReportObjectText As Hashtable = New Hashtable

    ''' <summary>
    ''' Stays False until the end of Load; the change handlers check it so they skip events fired
    ''' while controls are being filled.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only while btnPreview_Click runs; sbrSaveParameter checks it and does not save during a
    ''' preview.
    ''' </summary>
    Private bPreviewClick As Boolean
    Private bmm As Boolean
    ''' <summary>
    ''' When True, the description list in sbrApplyConfig is not limited to this organization.
    ''' </summary>
    Private bGlobalUser As Boolean

    ''' <summary>
    ''' Raw account number of the selected account, kept so toggling chkIncludeLabel can switch the
    ''' shown number between its full and 取淨數字 forms without reading the account again.
    ''' </summary>
    Private sAccountNo As String
    ''' <summary>
    ''' The three label prefixes stay Nothing until chkIncludeLabel changes; VB's &amp; treats
    ''' Nothing as an empty string, so sbrLoadReport prints no prefix until then.
    ''' </summary>
    Private sAccountNoLabel As String
    Private sPhoneNoLabel As String
    Private sNameLabel As String
    ''' <summary>
    ''' "mm" or "Inch"; passed with the offset values to 變長度為點 in both sbrPreview and
    ''' sbrSaveParameter.
    ''' </summary>
    Private sMeasurement As String
    Private sFontName As String

    ''' <summary>
    ''' Loop variables for sbrControlSetting and sbrScanControl; each For Each takes its values from
    ''' its own enumerator, so the recursive reuse of ctlContainer does not disturb the outer loop.
    ''' </summary>
    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control

    ''' <summary>
    ''' Replaced in sbrDeclareReport by either the organization's .rpt file or the built-in
    ''' prChequeBack report.
    ''' </summary>
    Private rptTargetReport As New ReportDocument

    ''' <summary>
    ''' Set False when Print starts and True only after printing, the optional record and the
    ''' settings save have all succeeded.
    ''' </summary>
    Friend rbPrinted As Boolean
    ''' <summary>
    ''' When True, sbrApplyParameter checks chkAddAfterPrint after the saved settings are applied,
    ''' overriding any saved unchecked state.
    ''' </summary>
    Friend rbFromCaller As Boolean

    ''' <summary>
    ''' Above zero, Load preselects this account and batEnableDisable_CheckAddRecord locks date,
    ''' description and amount when a record is added.
    ''' </summary>
    Friend riToAccountID As Int16
    Friend riToTransactID As Integer

    ''' <summary>
    ''' Must not be Nothing when riToAccountID is above zero, because Load calls Trim on it.
    ''' </summary>
    Friend rsDescription As String
    Friend riCollectCurID As Int16

    ''' <summary>
    ''' Amount in currency riCollectCurID; only a positive value is copied into numTransactCredit by
    ''' batConvertPassedAmount.
    ''' </summary>
    Friend rmAmount As Decimal

    ''' <summary>
    ''' "n" plus the decimal option, e.g. an option of 2 gives "n2", so 1234.5 is shown as 1,234.50
    ''' with the current culture's separators.
    ''' </summary>
    Private sCurrencyFormat As String
    Private sDateFormat As String

    Private MDI As mdiBusinessSuite = New mdiBusinessSuite

    Private Sub sbrVariable()
    End Sub

    ''' <summary>
    ''' Reads the organization options into fields; it must run before sbrApplyConfig, which uses
    ''' sDateFormat and bGlobalUser.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", ORGANIZATION_ID)
            ' The radmm option is stored as text and must convert to a Boolean, otherwise CBool
            ' throws during Load.
            bmm = CBool(.取選擇值("radmm", ORGANIZATION_ID))
            If bmm Then
                sMeasurement = "mm"
            Else
                sMeasurement = "Inch"
            End If
            bGlobalUser = .取用戶全球權限(.取員工人物證(EMPLOYEE_ID))
            infUnit.Text = "Unit: " & sMeasurement
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .翻譯表格所有物件(Me, TRANSLATE_DATASET)
            .HelpTipDataSet = HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Points each lookup control at the database, sets its filters and loads its list.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDate.CustomFormat = sDateFormat

        With fcbAccountTypeWithAccount
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeWithAccount
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountTypeWithAccount
            .LoadDataSet()
        End With

        With fcbToAccountNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountNo
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            ' Not binds tighter than Or, so the filter is -2 unless the build is a free version
            ' that is not a demo, which gets 0.
            If Not CBool(CONFIG_HASHTABLE("Free Version")) Or CBool(CONFIG_HASHTABLE("Demo")) Then
                .FindByCurrencyID = -2
            Else
                .FindByCurrencyID = 0
            End If
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountNo
            .LoadDataSet()
            .ViewOrAccountIDZero = True
        End With

        With dcbDescription
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            ' Descriptions are drawn from the DATA_PERIOD date range, and from this organization
            ' only unless the user has global rights.
            If Not bGlobalUser Then
                .FindByORGANIZATION_ID = ORGANIZATION_ID
            End If
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.TransactionDescription
            .LoadDistinctData()
        End With

        With fcbSymbol
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Symbol
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", ORGANIZATION_ID))
        End With
    End Sub

    ''' <summary>
    ''' Called from Load only when SHOW_TOOL_TIP is set.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a help tooltip on the control, then recurses only into controls whose type is listed in
    ''' clsMDI.ContainerType; children of other control types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saved settings are keyed by organization, the report key and fcbToAccountNo.Text, so each
    ''' account keeps its own offsets and printer; it runs on every account change.
    ''' </summary>
    Private Sub sbrApplyParameter()
        If Not rptTargetReport Is Nothing Then
            clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, clsNebula.取最後資料(rptTargetReport.ToString, "."c), fcbToAccountNo.Text, PARAMETER_HASHTABLE)
            If rbFromCaller Then
                chkAddAfterPrint.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the print settings (offsets converted with sMeasurement, printer name), the account
    ''' spacing and both check boxes under the same keys sbrApplyParameter reads, then stores the
    ''' whole table in PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            If Not rptTargetReport Is Nothing And Not bPreviewClick Then
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, .取最後資料(rptTargetReport.ToString, "."c), fcbToAccountNo.Text), clsEagle.編最後列印設定值碼(.變長度為點(nudLeftOffset.Value, sMeasurement), .變長度為點(nudTopOffset.Value, sMeasurement), True, False, cbxPrinter.Text))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, nudAccountSpace.Name, fcbToAccountNo.Text), CStr(nudAccountSpace.Value))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkIncludeLabel.Name, fcbToAccountNo.Text), CStr(chkIncludeLabel.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkAddAfterPrint.Name, fcbToAccountNo.Text), CStr(chkAddAfterPrint.Checked))
                .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
            End If
        End With
    End Sub

    'rbPrinted: Printed from Cheque Bank In form(True)
    Private Sub frmChequeBankInLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()    'Angry: Cannot change from frmTransact, because object cannot fire event
        ' Check whether tooltip is on or off
        If SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        'Manual translation: No multilinguage. Please manual translate by parent control.
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        'Angry: Padding control cannot parse through designer, so include a top for CrystalReportViewer
        crvReportViewer.DockPadding.Top = 144

        ' Get company/org data(ID/Currency) into Public
        With clsEagle
            .讀組織(ORGANIZATION_ID)
            If .pbDataRead Then
                iCompanyID = .piCompanyID
                iOrganizationCurID = .piCurrencyID
                txtName.Text = .psCompanyName
                ' Phone No
                .讀通訊(.piCommunicationID)
                If .pbDataRead Then
                    ' A phone number that is blank or only spaces falls back to the handphone
                    ' number.
                    If Trim(.psPhoneNo) = "" Then
                        txtPhoneNo.Text = .psHandphone
                    Else
                        txtPhoneNo.Text = .psPhoneNo
                    End If
                End If
            End If
        End With
        ' The organization currency is the default symbol until an account is chosen.
        fcbSymbol.SelectedValue = iOrganizationCurID

        'Initialize print available printer
        Dim printersCollection As System.Drawing.Printing.PrinterSettings.StringCollection
        printersCollection = System.Drawing.Printing.PrinterSettings.InstalledPrinters

        ' The printer chosen in cbxPrinter by name is the one btnPrint_Click prints to.
        For iPrinterCount = 0 To printersCollection.Count - 1
            cbxPrinter.Items.Add(printersCollection(iPrinterCount))
        Next
        sbrDeclareReport()

        bNotInitialize = True

        ' Set after bNotInitialize is True, so the account handler is not blocked by the setup
        ' flag and can load that account's data and settings.
        If riToAccountID > 0 Then  'Coming from frmTransact
            fcbToAccountNo.SelectedValue = riToAccountID

            'Set DescriptionBank In description is that description input in frmTransact
            '  ( frmTransact input iCurCollect compare iOrganizationCurrency )
            If rsDescription.Trim <> "" Then
                dcbDescription.Text = rsDescription
            End If
            chkAddAfterPrint.Checked = True
        Else    'Normal
            dcbDescription.ResetBox()
        End If
        ' Sets the lock state for the current check box and caller, then enables or disables the
        ' buttons.
        batEnableDisable_CheckAddRecord()
        sbrDataGuard()
        sbrVariable()

    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmChequeBankInLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Filters the account list by the chosen account type and clears the selection to 0, so with
    ''' Add After Print checked fxDataError blocks the buttons until a new account is picked.
    ''' </summary>
    Private Sub fcbAccountTypeName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccountTypeWithAccount.SelectedIndexChanged
        'change account type, fcbToAccountNo will change by DataView
        If fcbAccountTypeWithAccount.NotSystemChange And bNotInitialize Then
            With fcbToAccountNo
                If .SelectedIndex > 0 Then
                    .SelectedIndex = 0
                End If
                .ViewByAccountTypeIDMid = fcbAccountTypeWithAccount.SelectedValue
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A read that succeeds for an ID above zero takes that account's number and currency;
    ''' otherwise the symbol returns to the organization currency. The passed amount is then
    ''' converted again, because the target currency may have changed.
    ''' </summary>
    Private Sub fcbAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbToAccountNo.SelectedIndexChanged
        If fcbToAccountNo.NotSystemChange And bNotInitialize Then
            Dim hsh As New Hashtable

            With clsEagle
                .讀戶口(fcbToAccountNo.SelectedValue)
                If .pbDataRead And (CShort(fcbToAccountNo.SelectedValue) > 0) Then
                    ' Get Data
                    iDocumentID = .piDocumentID
                    sAccountNo = .psAccountNo
                    If chkIncludeLabel.Checked Then
                        txtAccountNo.Text = sAccountNo
                    Else
                        ' Same choice between full and 取淨數字 forms that
                        ' chkIncludeLabel_CheckedChanged makes.
                        txtAccountNo.Text = clsNebula.取淨數字(sAccountNo)
                    End If

                    fcbSymbol.SelectedValue = .piCurrencyID
                Else
                    fcbSymbol.SelectedValue = iOrganizationCurID
                End If

                batConvertPassedAmount()
            End With

            sbrApplyParameter()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Handles both TextChanged and SelectedIndexChanged, so typed descriptions are checked as well
    ''' as picked ones.
    ''' </summary>
    Private Sub dcbDescription_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbDescription.TextChanged, dcbDescription.SelectedIndexChanged
        If dcbDescription.NotSystemChange And bNotInitialize Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub numBankCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransactCredit.TextChanged
        If bNotInitialize Then
            sbrDataGuard()
        End If
    End Sub
    Private Sub numBankCredit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTransactCredit.LostFocus
        ' Reformats only a numeric value, e.g. 1234.5 with "n2" becomes 1,234.50; non-numbers are
        ' left for fxDataError to reject.
        If numTransactCredit.IsNumber Then numTransactCredit.Text = Format(CDec(numTransactCredit.Text), sCurrencyFormat)
    End Sub
    ''' <summary>
    ''' A blank cheque number blocks the buttons whenever Add After Print is checked.
    ''' </summary>
    Private Sub Data_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNo.TextChanged, txtChequeNo.TextChanged
        If bNotInitialize Then
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' Opens the tutorial page in the default browser; on failure the message shows the address to
    ''' open by hand.
    ''' </summary>
    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Process.Start(DOMAIN + "/tutorial/tutorial.aspx?TopicID=111")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" + DOMAIN + "/tutorial/tutorial.aspx?TopicID=111' with other browser")
        End Try
    End Sub
    ''' <summary>
    ''' Updates the lock state first, because fxDataError only checks fields when the box is
    ''' checked.
    ''' </summary>
    Private Sub chkAddAfterPrint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAddAfterPrint.CheckedChanged
        batEnableDisable_CheckAddRecord()
        sbrDataGuard()
    End Sub
    ''' <summary>
    ''' Prefixes are built from the on-screen label text, e.g. a label "Phone" gives "Phone: ";
    ''' unchecking clears them and shows the 取淨數字 form of the account number.
    ''' </summary>
    Private Sub chkIncludeLabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeLabel.CheckedChanged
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
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDate.ValueChanged
        If bNotInitialize Then
            batConvertPassedAmount()
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' A non-empty rsNewText means a label was changed; the change is applied to the affected
    ''' control, and TRANSLATE_DATASET is assigned to clsEagle again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim changeLabel As New frmChangeLabel
        With changeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                ' The Dialog will change the returned object into Value OR Empty string("")
                'Manual translation: No multilinguage. Please manual translate by parent control.
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
            End If
        End With
    End Sub
    ''' <summary>
    ''' Shows the help title and note stored for this form's own name.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        ' Initialize the Help dialog
        Dim HelpTip As New frmHelp
        With HelpTip
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Runs on account and date changes. With the same currency the amount is only formatted, e.g.
    ''' 500 becomes 500.00; otherwise it is converted from riCollectCurID at dteDate. A zero or
    ''' negative rmAmount leaves the credit field as it is.
    ''' </summary>
    Private Sub batConvertPassedAmount()
        With clsEagle
            'Amount manipulate by Bank Date
            If rmAmount > 0 Then
                If riCollectCurID = CShort(fcbSymbol.SelectedValue) Then
                    numTransactCredit.Text = Format(rmAmount, sCurrencyFormat)
                Else
                    numTransactCredit.Text = Format(.算日期之貨幣兌換(riCollectCurID, rmAmount, fcbSymbol.SelectedValue, dteDate.Value), sCurrencyFormat)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Three states: unchecked locks every transaction field and shows the viewer's print button;
    ''' checked without a caller account unlocks them and hides that button, leaving btnPrint as the
    ''' only print path, which can record; checked with a caller account keeps the caller's values
    ''' fixed.
    ''' </summary>
    Private Sub batEnableDisable_CheckAddRecord()
        If chkAddAfterPrint.Checked Then    'Checked
            With txtChequeNo
                .ReadOnly = False
                .BackColor = Color.LightYellow
            End With

            If riToAccountID = 0 Then           'Button Print
                dteDate.Enabled = True
                dcbDescription.Enabled = True
                numTransactCredit.ReadOnly = False
                crvReportViewer.ShowPrintButton = False
            Else                                'Property Print
                dteDate.Enabled = False
                dcbDescription.Enabled = False
                numTransactCredit.ReadOnly = True
                crvReportViewer.ShowPrintButton = True
            End If
        Else                                'Uncheck
            With txtChequeNo
                .ReadOnly = True
                .BackColor = System.Drawing.SystemColors.Control
            End With
            dteDate.Enabled = False
            dcbDescription.Enabled = False
            numTransactCredit.ReadOnly = True
            crvReportViewer.ShowPrintButton = True
        End If
    End Sub
    ''' <summary>
    ''' The flag keeps a preview from saving settings; it is cleared again once the preview
    ''' finishes.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bPreviewClick = True

        sbrPreview()

        bPreviewClick = False
    End Sub
    ''' <summary>
    ''' Renders the report, prints one collated copy of page 1, adds the transaction if requested,
    ''' saves settings and only then sets rbPrinted. Any exception shows its message and leaves
    ''' rbPrinted False, and the settings are not saved.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        rbPrinted = False

        sbrPreview()

        Try
            With rptTargetReport
                .PrintOptions.PaperOrientation = PaperOrientation.Portrait
                .PrintOptions.PrinterName = cbxPrinter.Text
                .PrintToPrinter(1, True, 1, 1)
            End With

            ' Compulsory print checking
            If chkAddAfterPrint.Checked Then
                ' The credit text is passed in two argument positions; the four address lines are
                ' merged by fxMerge4Line, and the new ID is kept in riToTransactID.
                With clsEagle
                    ' Update into Database
                    ' Single transaction for Bank In
                    .增交易(fcbToAccountNo.SelectedValue, iCompanyID, 0, EMPLOYEE_ID, dteDate.Value, txtChequeNo.Text, dcbDescription.Text, 0, numTransactCredit.Text, 0, numTransactCredit.Text, fxMerge4Line(txtAccountNo.Text, txtName.Text, txtPhoneNo.Text, txtRemark.Text), False, EagleClass.ePOP.ALL)
                    riToTransactID = .piTransactID
                End With
            End If

            sbrSaveParameter()

            rbPrinted = True
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' After the account dialog closes, a reported change reloads the account list and selects the
    ''' returned account ID.
    ''' </summary>
    Private Sub btnEditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccount.Click
        Dim frmInsAccount As New frmBasicAccount
        With frmInsAccount
            .Icon = Me.Icon
            .ShowDialog()
        End With
        'Change Account sometimes
        If frmInsAccount.rbChanged Then
            With fcbToAccountNo
                .LoadDataSet()
                .SelectedValue = frmInsAccount.riAccountID
            End With

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'unload current form
        Me.Close()
        'Manual translation: No multilinguage. Please manual translate by parent control.
    End Sub
    ''' <summary>
    ''' Font settings are applied before offsets, both into htReportObjectSetting, and sbrLoadReport
    ''' then pushes the result to the viewer.
    ''' </summary>
    Private Sub sbrPreview()
        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, Me.sFontName)

        ' 把資料放入表格內
        'Modified: Convert mm/Inch into Point for Report Object's distance
        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, clsNebula.變長度為點(nudLeftOffset.Value, Me.sMeasurement), clsNebula.變長度為點(nudTopOffset.Value, Me.sMeasurement), False)

        'Crystal Report Control
        sbrLoadReport()
    End Sub
    ''' <summary>
    ''' An organization file overrides the built-in report, e.g. organization 7 looks for
    ''' "07prChequeBack.rpt" in EAGLE_PROGRAM_DIRECTORY.
    ''' </summary>
    Private Sub sbrDeclareReport()
        With crvReportViewer
            '如果檔案存在, 開啟檔案製作該表格
            '如果檔案不存在, 開啟原來的預設表格
            If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prChequeBack.rpt") Then
                rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prChequeBack.rpt")
            Else
                rptTargetReport = New prChequeBack
            End If

        End With

        ' 如果沒有列印設定, 先用預設的地方列印.
        With clsEagle
            If Not .查列印設定是否已設(ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c)) Then
                ' Hiding the viewer keeps the two setup renders out of sight until the second one
                ' is done.
                crvReportViewer.Visible = False

                '套用第一次列印設定
                sbrPreview()

                '按照原有的列印設定 套用在所有報告之內
                clsMDI.維所有報告物件列印設定(Me.rptTargetReport, ORGANIZATION_ID, .取報告證(clsNebula.取最後資料(rptTargetReport.ToString, "."c)), 0, clsMDIClass.eReport.General)

                crvReportViewer.Refresh()

                '按照已定位好的物件, 重新由物件位置 再列印一次
                sbrPreview()

                crvReportViewer.Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' The selection formula is fixed to DocumentID 0. The account, name and phone are set only
    ''' when not blank, each with its label prefix, and the account gets nudAccountSpace spacing
    ''' through 加字間空格.
    ''' </summary>
    Private Sub sbrLoadReport()
        With crvReportViewer
            .ReportObjectText = htReportObjectText
            .ReportObjectSetting = htReportObjectSetting
            If Not rptTargetReport Is Nothing Then btnPrint.Enabled = True
            .SelectionFormula = "{Document.DocumentID} =" & 0
            If Trim(Me.txtAccountNo.Text) <> "" Then .Account = sAccountNoLabel & clsNebula.加字間空格(Me.txtAccountNo.Text, nudAccountSpace.Value)
            If Trim(txtName.Text) <> "" Then .Organization = sNameLabel & txtName.Text
            If Trim(txtPhoneNo.Text) <> "" Then .Phone = sPhoneNoLabel & txtPhoneNo.Text
            .Remark = txtRemark.Text
            .ReportName = Me.rptTargetReport
            .CrystalReportSetting()
        End With
    End Sub
    ''' <summary>
    ''' Trims each line, skips blank ones and ends every kept line with CR LF, e.g. ("12", "",
    ''' "Ann", "x") gives "12", "Ann" and "x" each followed by CR LF; if all four lines are blank
    ''' the result is Nothing.
    ''' </summary>
    Private Function fxMerge4Line(ByVal sLine1 As String, ByVal sLine2 As String, ByVal sLine3 As String, ByVal sLine4 As String) As String
        ' Merge 4 line into one ADRESS field
        Dim asLines(3) As String
        Dim i As Integer

        asLines(0) = sLine1
        asLines(1) = sLine2
        asLines(2) = sLine3
        asLines(3) = sLine4

        For i = 0 To UBound(asLines)
            If Trim(asLines(i)) <> "" Then fxMerge4Line = fxMerge4Line & Trim(asLines(i)) & Chr(13) & Chr(10)
        Next
    End Function
    ''' <summary>
    ''' Reports an error only with Add After Print checked, when the account is 0, the description
    ''' is blank, the cheque number is empty or the credit is invalid; CShort of a Nothing selection
    ''' gives 0, so no selection counts as missing.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If chkAddAfterPrint.Checked Then
            If CShort(fcbToAccountNo.SelectedValue) = 0 Or dcbDescription.IsBlank Or txtChequeNo.Text = "" Or numTransactCredit.IsError Then
                fxDataError = True
            Else
                fxDataError = False
            End If
        Else
            fxDataError = False
        End If
    End Function

    ''' <summary>
    ''' Preview and Print are enabled or disabled together, based on fxDataError.
    ''' </summary>
    Private Sub sbrDataGuard()
        If fxDataError() Then
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        Else
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        End If
    End Sub
End Class
