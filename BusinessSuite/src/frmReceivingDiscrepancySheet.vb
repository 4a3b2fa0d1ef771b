Imports EagleControlLibrary

''' <summary>
''' Shows, prints or exports to PDF one receiving discrepancy (the received lines found wrong and
''' what is to be done with them) on the organization's letterhead, chosen from the discrepancies of
''' the organization or of one supplier.
''' </summary>
Public Class frmReceivingDiscrepancySheet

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
    Dim iPrinterCount As Int16

    Private bLetterHeadImage As Boolean
    ''' <summary>
    ''' Stays False while the form loads, so the selection and title events raised then do nothing;
    ''' Form_Load sets it to True, and the supplier handler lowers it briefly around a list reload.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' It is raised only by a title edit after loading and is never cleared, so after one edit
    ''' every later preview stores the title again.
    ''' </summary>
    Private bTitleChanged As Boolean

    Private sFontName As String

    ''' <summary>
    ''' 0 means no discrepancy is chosen. This value drives the report's record selection, the
    ''' button state and the design-mode caption.
    ''' </summary>
    Private iDiscrepancyInstID As Int32

    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Each call to sbrPreview replaces this object. Print and export use the document that the
    ''' preceding sbrPreview call built.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument

#End Region

    '<------------------------------------------------------------------------------------------------------->
#Region " General Sub Routine "
    ''' <summary>
    ''' Runs after each selection, preview and print. It changes the caption only in design mode,
    ''' for example to "DisInstID:12   Org:3".
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "DisInstID:" & iDiscrepancyInstID.ToString & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Must run first in Form_Load, because it gives clsEagle its connection. Every later lookup,
    ''' including the decimal places copied to clsMDI, goes through clsEagle.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' The title is read under a key built from organisation, form name and control name.
            ' Setting it here raises TextChanged while bNotInitialize is still False, so it does
            ' not count as a user edit.
            txtReportTitle.Text = .取選擇值(mdiBusinessSuite.ORGANIZATION_ID, .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), .譯句子("Receiving Discrepancy"))

            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
            ' Read once at load. sbrPreview uses it to hide the letterhead when it is False.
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
    End Sub

    ''' <summary>
    ''' Both the viewer and the supplier combo need the same connection before LoadDataSet. Any
    ''' selection events that loading raises are ignored, because bNotInitialize is still False.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        ' The organization's suppliers.
        With fcbSupplierWithDiscrepancy
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.SupplierNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.SupplierNameBranch
            .LoadDataSet()
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' The field ctlForm serves as the loop variable. Only top-level controls are visited here;
        ' sbrScanControl descends into the nested ones.
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Each control gets a translated tooltip from the help text stored for this form and that
    ''' control's name. The method recurses only into controls whose type appears in
    ''' clsMDI.ContainerType, so children of other types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer) ' Recursive call...
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()
        ' Form_Load calls this after cbxPrinter is filled and before the discrepancy list is
        ' loaded.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Writes the printer (only when one is chosen), the note and three check boxes into the shared
    ''' parameter hashtable. Each key is built from the organisation, the form name and the control
    ''' name. The title is handled by sbrSaveOption instead.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            If cbxPrinter.SelectedIndex >= 0 Then
                .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, "", ""), clsEagle.編最後列印設定值碼(0, 0, True, False, cbxPrinter.Text))
            End If

            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, ""), txtReportNote.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkHideLetterhead.Name, ""), chkHideLetterhead.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkShowSignature.Name, ""), chkShowSignature.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkExport.Name, ""), chkExport.Checked)

            ' Writes the whole shared hashtable to the parameter file on every save, not just this
            ' form's entries.
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    Private Sub sbrSaveOption()
        ' A title is stored only after a user edit.
        With clsEagle
            If bTitleChanged Then
                .維選擇(mdiBusinessSuite.ORGANIZATION_ID, _
                                      .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), _
                                      txtReportTitle.Text, EagleClass.ePOP.NONE)
            End If
        End With
    End Sub


    ''' <summary>
    ''' The record selection of the chosen discrepancy; for example organisation 3 and discrepancy
    ''' 12 give "{MaterialDiscrepancyInstruction.OrganizationID}=3 AND
    ''' {MaterialDiscrepancyInstruction.DiscrepancyInstID}=12".
    ''' </summary>
    Private Function fcnSelectionFormula() As String
        Return "{MaterialDiscrepancyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {MaterialDiscrepancyInstruction.DiscrepancyInstID}=" & iDiscrepancyInstID.ToString()
    End Function

#End Region

#Region " Form Load and Close "

    ''' <summary>
    ''' The order matters. First options and connections, then the supplier list, tooltips,
    ''' translation, printers and saved parameters. Next the discrepancy list, and last the flag
    ''' that switches the event handlers on.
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

        sbrApplyParameter()

        batReload_cbxDiscrepancyNo()

        ' Set after the lists are filled, so the selection and title events raised during load
        ' neither preview nor count as a user title edit.
        bNotInitialize = True

        ' The list was just left with index -1, so this sets the ID to 0, clears the viewer and
        ' disables Preview and Print. The form therefore opens with no report.
        sbrSelectDiscrepancy()

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' This drops this form's entry from the shared open-form list.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

#End Region

#Region " Selection "

    ''' <summary>The discrepancies of the chosen supplier, or of every supplier; none is chosen.</summary>
    Private Sub batReload_cbxDiscrepancyNo()
        With cbxDiscrepancyNo
            ' Unbinding first lets DisplayMember and ValueMember change without rebinding against
            ' the old table.
            .DataSource = Nothing
            .DisplayMember = "DiscrepancyNo"
            .ValueMember = "DiscrepancyInstID"
            ' The supplier's SelectedValue goes straight through CInt. The supplier handler checks
            ' IsNumeric before it calls this method.
            .DataSource = clsEagle.選材料差異指示(CInt(fcbSupplierWithDiscrepancy.SelectedValue), mdiBusinessSuite.ORGANIZATION_ID).Tables("dtMaterialDiscrepancyInstruction")
            ' Binding normally selects the first row, so the selection is cleared again and the
            ' user has to pick a discrepancy.
            .SelectedIndex = -1
        End With
    End Sub

    ''' <summary>
    ''' Takes the chosen discrepancy (0 when there is none): it is previewed, and the buttons follow.
    ''' </summary>
    Private Sub sbrSelectDiscrepancy()
        ' For example, picking a row whose DiscrepancyInstID is 12 sets the ID to 12 and previews
        ' it. A cleared list gives -1, which becomes 0 and empties the viewer.
        If cbxDiscrepancyNo.SelectedIndex >= 0 Then
            iDiscrepancyInstID = CInt(cbxDiscrepancyNo.SelectedValue)
        Else
            iDiscrepancyInstID = 0
        End If

        If iDiscrepancyInstID > 0 Then
            sbrPreview()
        Else
            crvReportViewer.ReportSource = Nothing
        End If

        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub fcbSupplierWithDiscrepancy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithDiscrepancy.SelectedIndexChanged
        ' Acts only on a user change after loading: the combo reports it is not loading its data
        ' set or making a system change, and the value is numeric, so the CInt in the reload
        ' cannot fail on it.
        If bNotInitialize And fcbSupplierWithDiscrepancy.NotLoadDataSet And fcbSupplierWithDiscrepancy.NotSystemChange And IsNumeric(fcbSupplierWithDiscrepancy.SelectedValue) Then
            ' The reload is not a user choice, so the discrepancy is taken once afterwards.
            bNotInitialize = False
            batReload_cbxDiscrepancyNo()
            bNotInitialize = True
            ' The reload left no discrepancy chosen. This call therefore clears the viewer and
            ' disables the buttons until the user picks one.
            sbrSelectDiscrepancy()
        End If
    End Sub

    Private Sub cbxDiscrepancyNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxDiscrepancyNo.SelectedIndexChanged
        If bNotInitialize Then sbrSelectDiscrepancy()
    End Sub

#End Region

#Region " Report / Data Control "

    Private Sub txtReportTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportTitle.TextChanged
        ' Edits made before Form_Load finishes, such as the title set in sbrApplyOption, are not
        ' counted.
        If bNotInitialize Then bTitleChanged = True
    End Sub

    Private Sub chkExport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExport.CheckedChanged
        ' Export forces the letterhead to show.
        If chkExport.Checked Then
            btnPrint.Text = "&Export"
            ' Clearing this box raises its own events. It also means a later preview cannot hide
            ' the letterhead while export is on.
            chkHideLetterhead.Checked = False
            chkHideLetterhead.Enabled = False
        Else
            btnPrint.Text = "&Print"
            ' Unchecking export re-enables the box but leaves it unchecked.
            chkHideLetterhead.Enabled = True
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objfrmChangeLabel As New frmChangeLabel
        With objfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty new text leaves the labels unchanged.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Translate is assigned again after the labels change, so clsEagle picks up the
                ' translation set as it now stands.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objfrmHelp As New frmHelp
        With objfrmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Call sbrPreview()
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' This rebuilds the report from the current options before output, and it also saves those
        ' options.
        sbrPreview()
        Try
            With rptTargetReport
                .PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
                If chkExport.Checked Then
                    ' If the export throws, the re-enable line is skipped. sbrDataGuard at the end
                    ' still re-enables the button, because a discrepancy is chosen.
                    btnPrint.Enabled = False
                    ' The file name is the title, a space and the discrepancy number, passed
                    ' through clsNebula.檢改檔名, with ".pdf" appended. For example, "Receiving
                    ' Discrepancy RD-5" is the text before that call. The message below builds the
                    ' same path.
                    .ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & cbxDiscrepancyNo.Text) & ".pdf")
                    MsgBox(clsEagle.譯句子("Report exported to '") & mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & cbxDiscrepancyNo.Text) & ".pdf'")
                    btnPrint.Enabled = True
                Else
                    .PrintOptions.PrinterName = cbxPrinter.Text
                    ' The viewer's selection formula does not carry over to the document, so it is
                    ' set again here for the printer.
                    .RecordSelectionFormula = fcnSelectionFormula()
                    ' One copy, collated, pages 1 to 999.
                    .PrintToPrinter(1, True, 1, 999)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Builds a new report document on every call and collects its object settings in htReport. It
    ''' hands them to the viewer and then stores the current options, so each preview, print and
    ''' export also saves settings.
    ''' </summary>
    Private Sub sbrPreview()
        Dim htReport As New Hashtable
        With crvReportViewer
            ' A per-organisation report file, with the ID padded to two digits, takes the place of
            ' the built-in report; organisation 7 looks for "07shReceiveDiscrepancy.rpt".
            If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shReceiveDiscrepancy.rpt") Then
                ' A per-organisation report always shows its letterhead. This branch applies only
                ' the organisation's object settings, skipping the font, decimal, letterhead and
                ' layout steps of the built-in report.
                chkHideLetterhead.Checked = False
                rptTargetReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shReceiveDiscrepancy.rpt")
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
            Else
                ' The built-in report, whose type name is also used below when its object settings
                ' are looked up.
                rptTargetReport = New shReceiveDiscrepancy
                ' Construct report object text
                .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                htReport = clsMDI.換所有報告物件字型(htReport, rptTargetReport, sFontName)
                htReport = clsMDI.換數目報告物件小數點(htReport, rptTargetReport)

                'For Report Object Resizing
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                htReport = clsEagle.維散列表_箋頭設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, 0, 0)
                htReport = clsEagle.維散列表_報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
            End If

            ' A hidden letterhead and an organisation without a letterhead image call the same
            ' routine with opposite flags.
            If chkHideLetterhead.Checked Then
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, False)
            ElseIf Not bLetterHeadImage Then
                ' Reached only when the letterhead is not hidden by the user. With a letterhead
                ' image and the box unchecked, neither call is made.
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, True)
            End If
            ' The signature area follows chkShowSignature on every preview.
            htReport = clsMDI.維散列表_隱藏簽名(htReport, rptTargetReport, chkShowSignature.Checked)
            .ReportObjectSetting = htReport

            .ReportName = rptTargetReport
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            ' Built from the same function that print uses, so preview and print select the same
            ' discrepancy.
            .SelectionFormula = fcnSelectionFormula()

            ' Runs after every property above is assigned, since the viewer builds its display
            ' from them here.
            .CrystalReportSetting()
        End With

        ' Save Current Option
        sbrSaveOption()
        ' Runs after sbrSaveOption, so the stored title and the parameter file both reflect this
        ' preview.
        sbrSaveParameter()
    End Sub

    Private Sub sbrDataGuard()
        ' Without a discrepancy there is nothing to print.
        If iDiscrepancyInstID = 0 Then
            ' For example, an ID of 12 enables both buttons, while the cleared state after loading
            ' or after a supplier change disables them.
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        Else
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        End If
    End Sub

#End Region

End Class
