' Sets up the cheque-printing form and wires its controls to each other. On load, sbrApplyOption
' pushes connection details and organization options into clsEagle and clsMDI, and sbrApplyConfig
' then configures and fills the data-bound lists. The load then adds tooltips and translation,
' lists the installed printers and, when opened by a caller, preselects that caller's group,
' company, payee and source account. The bNotInitialize flag keeps selection handlers idle during
' early loading, and each handler ends with sbrDataGuard then sbrVariable. Choosing a source
' account drives most of the work: it loads that account's report, font, currency and saved
' parameters, and sbrSaveParameter writes them back per organization, form and account.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel

Imports EagleControlLibrary
Imports Business_Suite.mdiBusinessSuite

Partial Public Class frmChequePrinter
    Inherits Form

    ''' <summary>
    ''' Only when DESIGN is on does this write the current IDs, the account and the employee's
    ''' organization into the title bar; every handler calls it last so the title always shows the
    ''' latest selection.
    ''' </summary>
    Private Sub sbrVariable()
        If DESIGN Then Me.Text = "RptID:" & iReportID & _
        "  DocID:" & iDocumentID & _
        "   ObjID:" & iReportObjectID & _
        "    AccNo:" & sAccountNo & _
        "    FrAccID:" & CShort(fcbFromAccountNo.SelectedValue) & _
        "   Emp:" & EMPLOYEE_ID & " - " & clsEagle.取組織名稱(ORGANIZATION_ID)
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, because it sets sDateFormat, bmm and bGlobalUser, which the
    ''' list setup reads.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' The format strings are built by prefixing "n" to the stored decimal count, so a
            ' stored 2 gives "n2", which is a .NET numeric format with two decimals and group
            ' separators.
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", ORGANIZATION_ID)
            sCentFormat = "n" & .取選擇值("nudSmallerUnitDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
            ' These read the same two keys as the format strings above, but keep them as numbers.
            iCentDigit = .取選擇值("nudCurrencyDecimal", ORGANIZATION_ID)
            iCentDecimal = .取選擇值("nudSmallerUnitDecimal", ORGANIZATION_ID)
            sJoin = .取選擇值("txtJoin", ORGANIZATION_ID)
            sEnding = .取選擇值("txtEnding", ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", ORGANIZATION_ID)

            bmm = .取選擇值("radmm", ORGANIZATION_ID)
            If bmm Then
                sMeasurement = "mm"
            Else
                sMeasurement = "Inch"

                ' Only inch mode changes the offset spinners (3 decimals, maximum 21.65); in mm
                ' mode they keep their designer settings.
                nudLeftOffset.DecimalPlaces = 3
                nudLeftOffset.Maximum = 21.65D
                nudTopOffset.DecimalPlaces = 3
                nudTopOffset.Maximum = 21.65D
            End If
            infUnit.Text = "Unit: " & sMeasurement

            ' bGlobalUser also decides below whether the transaction description list is limited
            ' to this organization.
            bGlobalUser = .取用戶全球權限(.取員工人物證(EMPLOYEE_ID))

            ' The all-organization box appears only when the licence value is above 1, or in demo
            ' or design mode, and then only for a global user.
            If CByte(CONFIG_HASHTABLE("FinanceToolLic")) > 1 Or CBool(CONFIG_HASHTABLE("Demo")) Or CBool(CONFIG_HASHTABLE("Design Mode")) Then
                If bGlobalUser Then 'cause slow
                    chkAllOrganization.Visible = True
                Else
                    chkAllOrganization.Visible = False
                End If
            Else
                chkAllOrganization.Visible = False
            End If
        End With

        ' clsMDI needs the help-tip dataset before sbrControlSetting asks it for tooltip text.
        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Each list gets its connection and filter properties before its Load call, so the filters
    ''' apply to the rows that get fetched.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDate.CustomFormat = sDateFormat
        dteToRemitDate.CustomFormat = sDateFormat

        With dfbDateFormat
            .LoadDate()
        End With

        With fcbCompany
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = 29
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .FindByDisconMasters = 0
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.All
            .DisplayField = 29

            .LoadDataSet()
            .ViewOrCompanyIDZero = True
        End With

        With fcbPay
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = 31
            .FindByORGANIZATION_ID = -2
            .FindByMasterORGANIZATION_IDs = -2
            .DisplayField = 31

            .LoadDataSet()
            .ViewByPersonID = -2
        End With

        With dcbToTransactionDescription
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = DistinctComboBox.eField.TransactionDescriptionID
            If Not bGlobalUser Then .FindByORGANIZATION_ID = ORGANIZATION_ID
            ' Transaction descriptions are limited to the start and end dates that clsNebula
            ' returns for DATA_PERIOD.
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = DistinctComboBox.eField.TransactionDescriptionID

            .LoadDistinctData()
        End With

        With fcbFromAccountNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = FieldComboBox.eField.AccountNo
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            ' This reads as (Not Free Version) Or Demo, so the currency filter is 0 only for a
            ' free version that is not a demo; every other case gives -2.
            If Not CBool(CONFIG_HASHTABLE("Free Version")) Or CBool(CONFIG_HASHTABLE("Demo")) Then .FindByCurrencyID = -2 Else .FindByCurrencyID = 0
            .FindByChequeBook = 1
            .FindByDiscon = 2
            .DisplayField = FieldComboBox.eField.AccountNo

            .LoadDataSet()
        End With

        With fcbSymbol
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = 25

            .LoadDataSet()
        End With

        With grdReportSetting
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            ' The grid is not filled here; it is filled when the setup tab is chosen or when an
            ' account without saved settings is picked.
            If bmm Then .ShowColumn = ReportSettingGrid.eGridStyle.printmm Else .ShowColumn = ReportSettingGrid.eGridStyle.printinch

            .FindByORGANIZATION_ID = ORGANIZATION_ID

            If bmm Then .ShowColumn = ReportSettingGrid.eGridStyle.printmm Else .ShowColumn = ReportSettingGrid.eGridStyle.printinch
            .CaptionText = clsEagle.譯句子("Print Setting: ")
        End With

        With crvReportViewer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            ' The report date format is stored as an index under the "rfbReportDateFormat|Index"
            ' key and passed on as an integer.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", ORGANIZATION_ID))
        End With
    End Sub

    ''' <summary>
    ''' Walks the top-level controls; sbrScanControl handles the nested ones.
    ''' </summary>
    Private Sub sbrControlSetting()
        Dim ctlForm As Control
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Each control's tooltip is its help text, keyed by form name and control name and then
    ''' translated. The method only descends into a control whose exact runtime type is listed in
    ''' clsMDI.ContainerType, because Array.IndexOf compares Type objects by equality, so a subclass
    ''' of a listed container is not searched.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlContainer As Control

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            'container
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Needs rptTargetReport, which sbrDeclareReport sets first. It restores the last settings
    ''' stored for this report key and the selected source account, then forces the add-after-print
    ''' box on when a caller opened the form, overriding any restored value.
    ''' </summary>
    Private Sub sbrApplyParameter()
        With clsEagle
            If Not (rptTargetReport Is Nothing) Then
                clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, clsNebula.取最後資料(rptTargetReport.ToString, "."), _
                CStr(fcbFromAccountNo.SelectedValue), PARAMETER_HASHTABLE)
                If rbFromCaller Then chkAddAfterPrint.Checked = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Nothing is saved if no report is declared or a preview click is in progress.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            If Not (rptTargetReport Is Nothing) And Not bPreviewClick Then
                ' Every key combines the organization, the form name, a report key or control
                ' name, and the source account, so each account keeps its own settings. The
                ' offsets pass through clsNebula.變長度為點 with sMeasurement, so the stored value
                ' depends on the current unit.
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, .取最後資料(rptTargetReport.ToString, "."), CStr(fcbFromAccountNo.SelectedValue)), clsEagle.編最後列印設定值碼(.變長度為點(nudLeftOffset.Value, sMeasurement), .變長度為點(nudTopOffset.Value, sMeasurement), True, False, cbxPrinter.Text))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkAddAfterPrint.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkAddAfterPrint.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkNameOnly.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkNameOnly.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkCrossOrBearer.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkCrossOrBearer.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkPad.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkPad.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, dfbDateFormat.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(dfbDateFormat.SelectedIndex))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, nudDateSpace.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(nudDateSpace.Value))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, nudAccountSpace.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(nudAccountSpace.Value))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkIncludeLabel.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkIncludeLabel.Checked))
                .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, chkByOrganization.Name, CStr(fcbFromAccountNo.SelectedValue)), CStr(chkByOrganization.Checked))

                ' The whole table goes to PARAMETER_PATH only after all ten entries are updated.
                .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters: options, then lists, then optional tooltips, then translation of every
    ''' control, and only after that the printer list and the initialization flag.
    ''' </summary>
    Private Sub frmChequePrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        fcbPay.Enabled = False

        'load printer list 
        Dim icCollection As PrinterSettings.StringCollection
        ' Printer names are added in the order InstalledPrinters gives them; no printer is
        ' selected here.
        icCollection = PrinterSettings.InstalledPrinters
        For iPrinterCount = 0 To icCollection.Count - 1
            cbxPrinter.Items.Add(icCollection.Item(iPrinterCount))
        Next

        ' From here on, the handlers that check bNotInitialize may act; the list handlers still
        ' also check their own NotSystemChange.
        bNotInitialize = True

        'surpress event, hence must pre
        iOrganizationCurID = clsEagle.取組織貨幣證(ORGANIZATION_ID)

        fcbSymbol.SelectedValue = iOrganizationCurID

        If rbFromCaller Then
            'surpress event, hence set sgroup, riPayid... before company
            sGroup = rsGroup
            batReload_fcbCompany()
            ' An unknown or empty group ticks radAccountNameNo but leaves sGroup unchanged, so an
            ' empty rsGroup still checks that button while sGroup stays "".
            Select Case sGroup
                Case "radAll"
                    radAll.Checked = True
                Case "radBankNameBranch"
                    radBankNameBranch.Checked = True
                Case "radSupplierNameBranch"
                    radSupplierNameBranch.Checked = True
                Case "radCustomerNameBranch"
                    radCustomerNameBranch.Checked = True
                Case "radOrganizationNameBranch"
                    radOrganizationNameBranch.Checked = True
                Case "radAccountNameNo"
                    radAccountNameNo.Checked = True
                Case Else
                    radAccountNameNo.Checked = True
            End Select

            ' The company is locked to the caller's choice; the payee and account are set after
            ' it.
            fcbCompany.SelectedValue = riCompanyID
            fcbCompany.Enabled = False

            If riPayID > 0 Then fcbPay.Enabled = False
            If riPersonID > 0 Then chkIndividual.Checked = True

            fcbPay.SelectedValue = riPayID
            fcbFromAccountNo.SelectedValue = riFromAccountID

            sbrReadOrganizationContact()
            ' The caller's cheque number replaces the generated one only if it is not blank, and
            ' company ID 0 means the caller's unregistered company name is used as the payee text.
            If rsTransactNo.Trim <> "" Then numChequeNo.Text = rsTransactNo
            If riCompanyID = 0 Then txtPay.Text = rsUnregCompany
        Else
            ' When opened on its own, the form starts with the all-company grouping.
            sGroup = "radAll"
            infGroup.Text = clsEagle.譯句子("All Company")
        End If

        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub frmChequePrinter_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Removes this form's name from FORM_OPEN_ARRAYLIST.
        FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

    ''' <summary>
    ''' Sets bCellChange so the MouseUp that follows does not refresh a second time. Clicking a new
    ''' cell refreshes once here and MouseUp then clears the flag; clicking the current cell
    ''' refreshes only in MouseUp.
    ''' </summary>
    Private Sub grdReportSetting_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReportSetting.CurrentCellChanged
        If grdReportSetting.NotLoadDataSet Then
            bCellChange = True
            sbrToText_ReportSettingGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdReportSetting_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdReportSetting.MouseUp
        If Not bCellChange Then
            sbrToText_ReportSettingGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' After initialization, a resize reapplies the mm or inch column set.
    ''' </summary>
    Private Sub grdReportSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReportSetting.SizeChanged
        With grdReportSetting
            If bNotInitialize Then
                If bmm Then .ShowColumn = ReportSettingGrid.eGridStyle.printmm Else .ShowColumn = ReportSettingGrid.eGridStyle.printinch
            End If
        End With
    End Sub

    Private Sub grdReportSetting_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReportSetting.Leave
        ' Clears the flag so the next MouseUp after coming back to the grid refreshes.
        bCellChange = False
    End Sub

    Private Sub fcbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged
        ' Skipped during name-only checking. The payee list is reloaded only for individuals or
        ' for the account-name grouping.
        If fcbCompany.NotSystemChange And bNotInitialize And Not bNameOnlyChecking Then
            With fcbPay
                If chkIndividual.Checked Or sGroup = "radAccountNameNo" Then batReload_fcbPay()
            End With

            sbrFillPayText()
            sbrReadOrganizationContact()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbPay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbPay.SelectedIndexChanged
        If fcbPay.NotSystemChange And bNotInitialize Then
            sbrFillPayText()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Changing the source account sets a new cheque number and reads that account. Only a
    ''' successful read with an ID above 0 shows the viewer and loads the account's report, font,
    ''' currency and saved parameters.
    ''' </summary>
    Private Sub fcbFromAccountNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFromAccountNo.SelectedIndexChanged
        If fcbFromAccountNo.NotSystemChange And bNotInitialize Then

            With clsEagle

                numChequeNo.Text = .取下支票號碼(CShort(fcbFromAccountNo.SelectedValue))

                .讀戶口(CShort(fcbFromAccountNo.SelectedValue))
                If .pbDataRead And CShort(fcbFromAccountNo.SelectedValue) > 0 Then
                    crvReportViewer.Visible = True
                    'in case chequebook is not selected in frmaccount
                    iReportID = .piReportID
                    iDocumentID = .piDocumentID

                    Try
                        ' With no configured font name, the font of the report's "infSentence1"
                        ' object is used; any failure here leaves the measuring label's font
                        ' unchanged.
                        If sFontName = "" Then
                            nblMeasureCharacterWidth.Font = New Font(.取列印物件字型(ORGANIZATION_ID, iReportID, iDocumentID, "infSentence1"), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Else
                            nblMeasureCharacterWidth.Font = New Font(sFontName, 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        End If
                    Catch e1 As Exception
                    End Try

                    .讀貨幣(.piCurrencyID)

                    fcbSymbol.SelectedValue = .piCurrencyID

                    ' Smaller-unit wording comes from this setting: an empty value gives the
                    ' prefix "Cent", True puts the currency's smaller unit before the amount, and
                    ' False puts it after.
                    If .取選擇值("radPrefixSmallerUnit", ORGANIZATION_ID) = "" Then
                        sPrefixSmallerUnit = "Cent"
                        sSuffixSmallerUnit = ""
                    ElseIf .取選擇值("radPrefixSmallerUnit", ORGANIZATION_ID) Then
                        sPrefixSmallerUnit = .psSmallerUnit
                        sSuffixSmallerUnit = ""
                    Else
                        sPrefixSmallerUnit = ""
                        sSuffixSmallerUnit = .psSmallerUnit
                    End If

                    'if not to load reprotsown cause frmaccount already load reportsown
                    sbrDeclareReport()
                    ' Has to follow sbrDeclareReport, because it reads rptTargetReport.
                    sbrApplyParameter()

                    ' If the organization has no print settings saved for this report and
                    ' document, the grid is reloaded and defaults are applied; otherwise the form
                    ' just previews.
                    If CShort(fcbFromAccountNo.SelectedValue) > 0 And Not .查列印設定是否已設(ORGANIZATION_ID, iReportID, iDocumentID) Then
                        batReload_grdReportSettingByReportDocument() ' surpress event, must load dbsetting because of rfmaccount

                        batSetDefault()
                    Else
                        sbrPreview()
                    End If
                Else
                    fcbSymbol.SelectedValue = iOrganizationCurID
                    crvReportViewer.Visible = False
                End If
                ' Runs whether or not the account was read successfully.
                batConvertPassedAmount()
            End With

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub dfbDateFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dfbDateFormat.SelectedIndexChanged
        dteDate.CustomFormat = dfbDateFormat.psDateFormat
        ' The first choice, the culture's short date, gives "", which Mono's DateTimePicker draws as nothing.
        If dfbDateFormat.psDateFormat = "" Then dteDate.CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
    End Sub

    ''' <summary>
    ''' The setup tab reloads the grid before previewing; every other tab only previews.
    ''' </summary>
    Private Sub tbcCheque_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcCheque.SelectedIndexChanged
        If bNotInitialize Then
            If tbcCheque.SelectedTab.Name = "tabSetup" Then
                batReload_grdReportSettingByReportDocument()
            End If
            sbrPreview()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' If the browser cannot be started, the message shows the same address for the user to
            ' open by hand.
            Process.Start(DOMAIN + "/tutorial/tutorial.aspx?TopicID=104")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & DOMAIN & "/tutorial/tutorial.aspx?TopicID=104' with other browser", MsgBoxStyle.OKOnly)
        End Try
    End Sub

End Class
