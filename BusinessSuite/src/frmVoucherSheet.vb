''' <summary>
''' Shows one voucher as a receipt or payment voucher report, then prints it or exports it to PDF.
''' Form_Load reads the organization's options into fields, fills the printer list, reads the
''' voucher's printed flag, restores saved control values, picks the voucher type and title, and
''' then clicks btnPreview. sbrPreview uses either an organization-specific .rpt file on disk or a
''' built-in report class. It builds a hashtable of report object settings, passes everything to
''' crvReportViewer, and then saves the title and control values. sbrDataGuard runs after load,
''' preview and print, and disables both buttons when there is no voucher or the voucher is already
''' printed. bNotInitialize stays False until load is nearly done, so the title and radio handlers
''' ignore the changes made during setup.
''' </summary>
Public Class frmVoucherSheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " System defined and user defined procedures "

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Loop counter for filling cbxPrinter in Form_Load; as an Int16 it cannot count past 32767.
    ''' </summary>
    Dim iPrinterCount As Int16
    Dim htReportObjectSetting As New Hashtable
    Dim htReportObjectText As New Hashtable

    ''' <summary>
    ''' Read from the chkLetterHeadImage option. When it is False and Hide Letterhead is unchecked,
    ''' sbrPreview passes True to 維散列表_隱藏報告箋頭.
    ''' </summary>
    Private bLetterHeadImage As Boolean
    ''' <summary>
    ''' Stays False through most of Form_Load, so the Checked and Text assignments made there do not
    ''' run the title and radio handlers' logic.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    ''' <summary>
    ''' Set only by title edits made after initialization. It is never cleared here, so once set,
    ''' every later preview saves the title again.
    ''' </summary>
    Private bTitleChanged As Boolean
    ''' <summary>
    ''' Starts from the voucher record and becomes True after a successful print or export. While it
    ''' is True, sbrDataGuard keeps Preview and Print disabled.
    ''' </summary>
    Private bVoucherPrint As Boolean

    Private sCurrencyFormat As String
    Private sCentFormat As String
    Private sPrefixCurrency As String
    Private sSuffixCurrency As String
    Private sPrefixSmallerUnit As String
    Private sSuffixSmallerUnit As String
    Private sJoin As String
    Private sEnding As String
    Private sFontName As String
    ''' <summary>
    ''' Name of the checked voucher-type radio button. It is the fourth part of the title option
    ''' key, so receipts and payment vouchers keep separate saved titles.
    ''' </summary>
    Private sRadioBoxName As String

    ''' <summary>
    ''' Both are passed to 翻金額為拉丁文 when sbrPreview builds the Attention text.
    ''' </summary>
    Private iCentDigit As Byte
    Private iCentDecimal As Byte

    ''' <summary>
    ''' Loop variables for the control scan. ctlContainer is shared by every recursion level, but
    ''' each For Each assigns it before use.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Replaced by sbrPreview whenever the built-in report class is used. It is closed and disposed
    ''' when the form closes.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject

#End Region

#Region " Public declaration "
    ''' <summary>
    ''' Cleared at the start of btnPrint_Click and set True only when printing or export finishes
    ''' without an exception.
    ''' </summary>
    Friend rbPrinted As Boolean

    Friend riCurrencyID As Int16
    ''' <summary>
    ''' A value of 0 means no voucher: Form_Load forces the Receipt type, and sbrDataGuard disables
    ''' Preview and Print.
    ''' </summary>
    Friend riVoucherID As Int32
    Friend riTransactID As Int32
    Friend rsVoucherNo As String
    Friend rsVoucherType As String
#End Region

    Dim MDI As New mdiBusinessSuite

    '<------------------------------------------------------------------------------------------------------->
#Region " General Sub Routine "
    ''' <summary>
    ''' Only in design mode, puts the voucher, employee and organization IDs in the caption. It runs
    ''' after load, preview and print, so the caption follows riVoucherID.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "Receipt:" & riVoucherID.ToString & "   Emp:" & mdiBusinessSuite.EMPLOYEE_ID & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Copies the connection settings into clsEagle and clsMDI and loads the organization's
    ''' formatting options. It must run before sbrPreview, which reads these fields.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' This first title uses a key with an empty fourth part. Form_Load replaces it with
            ' the type-specific title.
            txtReportTitle.Text = .取選擇值(mdiBusinessSuite.ORGANIZATION_ID, .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), "Official Receipt")

            ' If the option returns 2, the format string is "n2", the standard numeric format with
            ' two decimals.
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCentFormat = "n" & .取選擇值("nudSmallerUnitDecimal", mdiBusinessSuite.ORGANIZATION_ID)

            ' The same two options as above, read as numbers for the amount-in-words conversion.
            iCentDigit = .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            iCentDecimal = .取選擇值("nudSmallerUnitDecimal", mdiBusinessSuite.ORGANIZATION_ID)

            sJoin = .取選擇值("txtJoin", mdiBusinessSuite.ORGANIZATION_ID)
            sEnding = .取選擇值("txtEnding", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)

            bLetterHeadImage = .取選擇值("chkLetterHeadImage", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        '----------------------------------------------------------------------------------------------------
        clsEagle.讀貨幣(riCurrencyID)
        ' Exactly one of the prefix and suffix strings gets the currency name; the other is empty.
        ' The smaller unit below follows the same rule.
        If clsEagle.取選擇值("radPrefixCurrency", mdiBusinessSuite.ORGANIZATION_ID) Then
            sPrefixCurrency = clsEagle.psCurrencyName
            sSuffixCurrency = ""
        Else
            sPrefixCurrency = ""
            sSuffixCurrency = clsEagle.psCurrencyName
        End If

        If clsEagle.取選擇值("radPrefixSmallerUnit", mdiBusinessSuite.ORGANIZATION_ID) Then
            sPrefixSmallerUnit = clsEagle.psSmallerUnit
            sSuffixSmallerUnit = ""
        Else
            sPrefixSmallerUnit = ""
            sSuffixSmallerUnit = clsEagle.psSmallerUnit
        End If
    End Sub

    ''' <summary>
    ''' Gives the viewer the same connection and the organization's report date format. It is called
    ''' once during load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With
    End Sub

    ''' <summary>
    ''' Sets a translated tooltip on every top-level control and, through sbrScanControl, on their
    ''' children.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Descends only into controls whose type is listed in clsMDI.ContainerType, so
            ' children of other control types get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer) ' Recursive call...
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Restores saved control values from PARAMETER_HASHTABLE. Load runs it after the printer list
    ''' is filled and before the voucher type is chosen.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Stores the printer (only when one is selected), the note and three check boxes in the shared
    ''' hashtable. Keys are built from the organization, form name and control name, and the table
    ''' is then written to PARAMETER_PATH. Every preview calls this, including the one made at load.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            If cbxPrinter.SelectedIndex >= 0 Then
                .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, "", ""), clsEagle.編最後列印設定值碼(0, 0, False, True, cbxPrinter.Text))
            End If

            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, ""), txtReportNote.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkHideLetterhead.Name, ""), chkHideLetterhead.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkShowSignature.Name, ""), chkShowSignature.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkExport.Name, ""), chkExport.Checked)

            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    ''' <summary>
    ''' Saves the title under the key for the current voucher type, but only after the user has
    ''' changed it since load.
    ''' </summary>
    Private Sub sbrSaveOption()
        With clsEagle
            If bTitleChanged Then
                .維選擇(mdiBusinessSuite.ORGANIZATION_ID, _
                                      .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sRadioBoxName), _
                                      txtReportTitle.Text, EagleClass.ePOP.NONE)
            End If
        End With
    End Sub

#End Region

#Region " Form Load and Close "


    ''' <summary>
    ''' The order matters: options and config come first, translation follows, and the printed flag
    ''' must be read before sbrDataGuard runs.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim printers As System.Drawing.Printing.PrinterSettings.StringCollection

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        printers = System.Drawing.Printing.PrinterSettings.InstalledPrinters
        For iPrinterCount = 0 To printers.Count - 1
            cbxPrinter.Items.Add(printers(iPrinterCount))
        Next

        ' 讀憑單 runs before pbVoucherPrint is read.
        clsEagle.讀憑單(riVoucherID)
        bVoucherPrint = clsEagle.pbVoucherPrint

        sbrApplyParameter()

        ' A zero voucher ID forces the Receipt type, whatever the caller set.
        If riVoucherID = 0 Then
            rsVoucherType = "Receipt"
        End If

        ' Any type other than exactly "Receipt" selects the payment voucher. The CheckedChanged
        ' events raised here do nothing because bNotInitialize is still False.
        If rsVoucherType = "Receipt" Then
            radReceipt.Checked = True
            sRadioBoxName = radReceipt.Name
        Else
            radPaymentVoucher.Checked = True
            sRadioBoxName = radPaymentVoucher.Name
        End If

        ' The default title is the translated type name. This change does not set bTitleChanged.
        txtReportTitle.Text = clsEagle.取選擇值(mdiBusinessSuite.ORGANIZATION_ID, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sRadioBoxName), clsEagle.譯句子(rsVoucherType))

        bNotInitialize = True

        ' Runs btnPreview_Click, which previews the report, applies sbrDataGuard and updates the
        ' caption.
        btnPreview.PerformClick()

        Call sbrDataGuard()

        sbrVariable()

    End Sub

    ''' <summary>
    ''' Removes this form from the open-form list and releases the report document.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()
    End Sub


#End Region

#Region " Report / Data Control "

    Private Sub txtReportTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportTitle.TextChanged
        If bNotInitialize Then bTitleChanged = True
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so a switch raises it twice. Both calls reach the
    ''' same result because they test radReceipt.Checked. Loading the new title counts as a title
    ''' change after initialization, so the next preview saves it.
    ''' </summary>
    Private Sub radVoucher_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReceipt.CheckedChanged, radPaymentVoucher.CheckedChanged
        If bNotInitialize Then
            If radReceipt.Checked Then
                rsVoucherType = "Receipt"
                sRadioBoxName = radReceipt.Name
            Else
                rsVoucherType = "Payment Voucher"
                sRadioBoxName = radPaymentVoucher.Name
            End If
            txtReportTitle.Text = clsEagle.取選擇值(mdiBusinessSuite.ORGANIZATION_ID, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sRadioBoxName), clsEagle.譯句子(rsVoucherType))
        End If
    End Sub

    ''' <summary>
    ''' Export mode unchecks and locks Hide Letterhead and relabels the print button.
    ''' </summary>
    Private Sub chkExport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExport.CheckedChanged
        If chkExport.Checked Then
            btnPrint.Text = "&Export"
            chkHideLetterhead.Checked = False
            chkHideLetterhead.Enabled = False
        Else
            btnPrint.Text = "&Print"
            chkHideLetterhead.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the new label only when text was entered. It then refreshes clsEagle.Translate from
    ''' the global dataset.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objfrmChangeLabel As New frmChangeLabel
        With objfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        objfrmChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objfrmHelp As New frmHelp
        Dim lstStatus As ListBox.ObjectCollection

        With objfrmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            lstStatus = .lstStatus.Items
            lstStatus = Nothing
            .ShowDialog()
        End With
        objfrmHelp.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Call sbrPreview()
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Previews first, so the report is built with the current title and options before output.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        rbPrinted = False
        sbrPreview()
        Try
            With rptTargetReport

                .PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
                If chkExport.Checked Then
                    btnPrint.Enabled = False
                    ' The file name is the title, a space and the voucher number passed through
                    ' 檢改檔名, plus ".pdf". The button is disabled during export; if export throws,
                    ' the re-enable step is skipped, but sbrDataGuard sets the state afterwards.
                    .ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & rsVoucherNo) & ".pdf")
                    MsgBox(clsEagle.譯句子("Report exported to '") & mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & rsVoucherNo) & ".pdf'")
                    btnPrint.Enabled = True
                Else
                    ' Prints one collated copy, pages 1 to 999, on the selected printer. The
                    ' record filter matches the one used in the preview.
                    .PrintOptions.PrinterName = cbxPrinter.Text
                    .PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                    .RecordSelectionFormula = "{Voucher.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {Voucher.VoucherID}=" & riVoucherID.ToString()
                    .PrintToPrinter(1, True, 1, 999)
                End If
            End With
            ' Reached only without an exception. The voucher is flagged as printed, so
            ' sbrDataGuard then disables both buttons and the voucher can be output only once from
            ' this form.
            rbPrinted = True
            clsEagle.標憑單已列印(riVoucherID, True)
            bVoucherPrint = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub sbrPreview()
        Dim htReport As New Hashtable
        With crvReportViewer
            '  Report Object Label Translation
            If rsVoucherType = "Receipt" Then
                ' For organization 7 the file name is "07shReceipt.rpt"; for 12 it is
                ' "12shReceipt.rpt". PadLeft never truncates, so 123 stays "123".
                If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shReceipt.rpt") Then
                    ' With a file-based report, only the logo settings are applied; font, decimal,
                    ' letterhead and object settings are skipped. Unchecking here means the
                    ' hide-letterhead branch below is never taken.
                    chkHideLetterhead.Checked = False
                    rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shReceipt.rpt")
                    htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                Else
                    ' The old document is released before it is replaced. The hashtable is then
                    ' built in order: fonts, decimals, logo, letterhead and object settings.
                    rptTargetReport.Close()
                    rptTargetReport.Dispose()
                    rptTargetReport = New shReceipt
                    ' Construct report object text
                    .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                    htReport = clsMDI.換所有報告物件字型(htReport, rptTargetReport, sFontName)
                    htReport = clsMDI.換數目報告物件小數點(htReport, rptTargetReport)

                    '-------------------------------------------------------------------------------------------------------
                    'For Report Object Resizing

                    htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                    htReport = clsEagle.維散列表_箋頭設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, 0, 0)
                    htReport = clsEagle.維散列表_報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)

                    '-------------------------------------------------------------------------------------------------------
                End If

            Else
                ' The same choice for payment vouchers, using "shPaymentVoucher.rpt".
                If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shPaymentVoucher.rpt") Then
                    chkHideLetterhead.Checked = False
                    rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shPaymentVoucher.rpt")
                    htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                Else
                    rptTargetReport.Close()
                    rptTargetReport.Dispose()
                    rptTargetReport = New shPaymentVoucher
                    ' Construct report object text
                    .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                    htReport = clsMDI.換所有報告物件字型(htReport, rptTargetReport, sFontName)
                    htReport = clsMDI.換數目報告物件小數點(htReport, rptTargetReport)

                    '-------------------------------------------------------------------------------------------------------
                    'For Report Object Resizing

                    htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                    htReport = clsEagle.維散列表_箋頭設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, 0, 0)
                    htReport = clsEagle.維散列表_報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)

                    '-------------------------------------------------------------------------------------------------------
                End If
            End If

            ' If Hide Letterhead is checked, False is passed; if the letterhead image option is
            ' off, True is passed; otherwise no letterhead call is made.
            If chkHideLetterhead.Checked Then
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, False)
            ElseIf Not bLetterHeadImage Then
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, True)
            End If
            htReport = clsMDI.維散列表_隱藏簽名(htReport, rptTargetReport, chkShowSignature.Checked)
            .ReportObjectSetting = htReport


            .ReportName = rptTargetReport
            .Title = txtReportTitle.Text
            ' Attention holds the transaction amount from 算交易款額(riTransactID), converted with the
            ' currency prefix, suffix, join and ending pieces.
            .Attention = clsNebula.翻金額為拉丁文(clsEagle.算交易款額(riTransactID), iCentDigit, iCentDecimal, sPrefixCurrency, sSuffixCurrency, sJoin, sPrefixSmallerUnit, sSuffixSmallerUnit, sEnding, "")
            .Remark = txtReportNote.Text
            ' For organization 3 and voucher 1502 the filter is "{Voucher.OrganizationID}=3 AND
            ' {Voucher.VoucherID}=1502".
            .SelectionFormula = "{Voucher.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {Voucher.VoucherID}=" & riVoucherID.ToString()

            ' Called last, after every viewer property is set.
            .CrystalReportSetting()

        End With

        ' Save Current Option
        sbrSaveOption()
        sbrSaveParameter()
    End Sub

    ''' <summary>
    ''' With voucher 0 or a printed voucher, both buttons are off; for an unprinted voucher such as
    ''' 15, both are on.
    ''' </summary>
    Private Sub sbrDataGuard()
        If riVoucherID = 0 Or bVoucherPrint Then
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        Else
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        End If
    End Sub


#End Region


End Class
