' Drives the delivery order sheet screen. On load it connects the helper objects and the two
' lookup combo boxes using the mdiBusinessSuite settings, fills the printer list, restores saved
' parameters and selects the delivery order passed in through the Friend fields. A change of print
' filter, clear filter, customer or delivery order ends in sbrSelectDelivery, which reads the
' order, previews it through sbrPreview and lets sbrDataGuard set the buttons. Printing or
' exporting reuses the ReportDocument built by sbrPreview, so btnPrint_Click always previews
' first. The bNotInitialize flag keeps the event handlers idle until Form_Load has finished
' filling the lists.
Imports EagleControlLibrary

''' <summary>
''' Shows, prints or exports to PDF one delivery order on the organization's letterhead. Once the
''' delivery order is printed or exported it is marked printed, and this screen disables further
''' preview and print for it.
''' </summary>
Public Class frmDeliveryOrderSheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " System defined and user defined procedures "

    ''' <summary>
    ''' clsEagle supplies stored options, translation and the delivery order lookup; sbrApplyOption
    ''' gives it its connection settings before any other use in Form_Load.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Loop counter used only while filling cbxPrinter in Form_Load.
    ''' </summary>
    Dim iPrinterCount As Int16

    Private bLetterHeadImage As Boolean
    ''' <summary>
    ''' Stays False until Form_Load has filled the lists and set their selection; the selection and
    ''' title handlers do nothing while it is False.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set by txtReportTitle_TextChanged once loading is done and never reset on this form, so
    ''' after one edit every later preview stores the title again.
    ''' </summary>
    Private bTitleChanged As Boolean
    ''' <summary>
    ''' Printed state of the selected delivery order, read in sbrSelectDelivery and set True after a
    ''' print or export; sbrDataGuard disables both buttons while it is True.
    ''' </summary>
    Private bDeliveryInstPrint As Boolean

    Private sFontName As String

    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Holds the report built by the latest sbrPreview; btnPrint_Click prints or exports this same
    ''' object, so it has to be rebuilt before each print.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument

#End Region

#Region " Public declaration "
    ''' <summary>
    ''' Set False at the start of each print click and True only when the print or export call
    ''' returned without throwing.
    ''' </summary>
    Friend rbPrinted As Boolean

    ''' <summary>
    ''' Set before the form is shown; riCustomerID and riDeliveryInstID pick the first selection in
    ''' Form_Load, and sbrSelectDelivery later overwrites all three from the chosen delivery order.
    ''' </summary>
    Friend riCustomerID As Int32
    Friend riDeliveryInstID As Int32
    Friend riDeliveryPerID As Int32
#End Region

    '<------------------------------------------------------------------------------------------------------->
#Region " General Sub Routine "
    ''' <summary>
    ''' When mdiBusinessSuite.DESIGN is set, writes the current delivery order, customer,
    ''' riDeliveryPerID and organisation IDs into the form caption; otherwise the caption is left as
    ''' it is.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "DelInstID:" & riDeliveryInstID.ToString & "   CusID:" & riCustomerID.ToString & "   DelPer:" & riDeliveryPerID.ToString & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' The connection details have to be set on clsEagle before the option reads that follow. The
    ''' title is read under a key built from organisation, form name and txtReportTitle.Name, which
    ''' is the same key sbrSaveOption writes, and the translated "Delivery Order" is passed along
    ''' with it.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            txtReportTitle.Text = .取選擇值(mdiBusinessSuite.ORGANIZATION_ID, .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), .譯句子("Delivery Order"))

            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
            bLetterHeadImage = .取選擇值("chkLetterHeadImage", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        ' clsMDI gets the same connection and the organisation's decimal places for quantities,
        ' costs, prices, percentages and currency before sbrPreview uses it on the report.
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
    ''' Only gives the viewer and both combo boxes their connection and search settings; neither
    ''' combo box loads data here, because batReload_fcbCustomerWithDelivery_fcbDeliveryNo does that
    ''' after the print and clear filters are known.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        ' Customers that have delivery orders of the chosen print state.
        With fcbCustomerWithDelivery
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CUSTOMER_BRANCH_ID_CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CUSTOMER_BRANCH_ID_CompanyNameBranch
        End With

        ' Delivery orders dated inside the current DATA_PERIOD.
        With fcbDeliveryNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.DeliveryNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.DeliveryNo
            .ViewOrDeliveryInstIDZero = True
        End With
    End Sub

    ''' <summary>
    ''' Walks the top-level controls, and sbrScanControl descends into containers; this is called
    ''' only when tool tips are switched on.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only controls whose type is listed in clsMDI.ContainerType are searched for
            ' children, so controls nested inside any other type get no tool tip.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer) ' Recursive call...
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()
        ' Called after cbxPrinter is filled and before the lists are loaded. It passes this form
        ' and mdiBusinessSuite.PARAMETER_HASHTABLE, the table that sbrSaveParameter writes.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Writes the printer, note, letterhead, signature and export choices into the shared hashtable
    ''' under keys made of organisation, form and control name, then saves the whole table to
    ''' mdiBusinessSuite.PARAMETER_PATH. It runs on every preview.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            ' With no printer chosen (index -1), the stored printer entry is left as it was.
            If cbxPrinter.SelectedIndex >= 0 Then
                .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, "", ""), clsEagle.編最後列印設定值碼(0, 0, True, False, cbxPrinter.Text))
            End If

            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, ""), txtReportNote.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkHideLetterhead.Name, ""), chkHideLetterhead.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkShowSignature.Name, ""), chkShowSignature.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkExport.Name, ""), chkExport.Checked)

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

    ''' <summary>The FieldComboBox condition for an All / Yes / No choice.</summary>
    Private Function fcnFindBy(ByVal aynSelect As RalleTro.AllYesNoComboBox) As FieldComboBox.eBoolean
        Select Case aynSelect.Selection
            Case RalleTro.AllYesNoComboBox.eSelect.Yes
                Return FieldComboBox.eBoolean.Yes
            Case RalleTro.AllYesNoComboBox.eSelect.No
                Return FieldComboBox.eBoolean.No
            ' Any selection other than Yes or No, All included, means the lists are not filtered
            ' on that state.
            Case Else
                Return FieldComboBox.eBoolean.All
        End Select
    End Function

    ''' <summary>
    ''' The record selection of the chosen delivery order; for example organisation 3 and delivery
    ''' order 125 give
    ''' "{DeliveryOrderInstruction.OrganizationID}=3 AND {DeliveryOrderInstruction.DeliveryInstID}=125".
    ''' </summary>
    Private Function fcnSelectionFormula() As String
        Return "{DeliveryOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {DeliveryOrderInstruction.DeliveryInstID}=" & riDeliveryInstID.ToString()
    End Function

#End Region

#Region " Form Load and Close "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim printers As System.Drawing.Printing.PrinterSettings.StringCollection

        ' Order matters: options and config give the objects their connections before the
        ' translation, the parameters and the list loading use them.
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Each installed printer is added by name, in the order the system returns them.
        printers = System.Drawing.Printing.PrinterSettings.InstalledPrinters
        For iPrinterCount = 0 To printers.Count - 1
            cbxPrinter.Items.Add(printers(iPrinterCount))
        Next

        sbrApplyParameter()

        ' The lists start with the delivery orders not yet printed and not cleared. One passed in by
        ' the caller is listed whatever its state.
        aynDeliveryPrint.LoadAllYesNo()
        aynDeliveryClear.LoadAllYesNo()
        If riDeliveryInstID > 0 Then
            aynDeliveryPrint.SelectedIndex = 0
            aynDeliveryClear.SelectedIndex = 0
        End If
        ' Loads the lists with the print and clear filters just set; this call also resets
        ' fcbDeliveryNo to all customers before the next lines narrow it.
        batReload_fcbCustomerWithDelivery_fcbDeliveryNo()

        ' With no ID passed in, both IDs are 0. If fcbDeliveryNo then yields 0, sbrSelectDelivery
        ' clears the viewer and disables the buttons.
        fcbCustomerWithDelivery.SelectedValue = riCustomerID
        fcbDeliveryNo.ViewByCustomerID = riCustomerID
        fcbDeliveryNo.SelectedValue = riDeliveryInstID

        ' Set after the lists are filled, so the selection and title events raised during load
        ' neither preview twice nor count as a user title edit.
        bNotInitialize = True

        ' The delivery order is read and previewed before sbrDataGuard, which may then disable the
        ' buttons for one already printed.
        sbrSelectDelivery()

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

#End Region

#Region " Selection "

    ''' <summary>
    ''' Reloads both combo boxes with the current print and clear filters. fcbDeliveryNo is left
    ''' showing every customer, so callers set ViewByCustomerID again when they need it narrowed.
    ''' </summary>
    Private Sub batReload_fcbCustomerWithDelivery_fcbDeliveryNo()
        With fcbCustomerWithDelivery
            .FindByPrint = fcnFindBy(aynDeliveryPrint)
            .FindByClear = fcnFindBy(aynDeliveryClear)
            .DisplayField = FieldComboBox.eField.CUSTOMER_BRANCH_ID_CompanyNameBranch
            .LoadDataSet()
        End With
        With fcbDeliveryNo
            .FindByPrint = fcnFindBy(aynDeliveryPrint)
            .FindByClear = fcnFindBy(aynDeliveryClear)
            .DisplayField = FieldComboBox.eField.DeliveryNo
            .LoadDataSet()
            ' Customer 0 lists the delivery orders of every customer.
            .ViewByCustomerID = 0
        End With
    End Sub

    ''' <summary>
    ''' Takes the chosen delivery order: its IDs and printed flag are read, it is previewed, and the
    ''' buttons follow its state.
    ''' </summary>
    Private Sub sbrSelectDelivery()
        riDeliveryInstID = CInt(fcbDeliveryNo.SelectedValue)
        With clsEagle
            ' The lookup fills piCustomerID, piDeliveryPerID and pbDeliveryInstPrint, which are
            ' copied into the form's fields at once.
            .讀產品交貨指示(riDeliveryInstID)
            riCustomerID = .piCustomerID
            riDeliveryPerID = .piDeliveryPerID
            bDeliveryInstPrint = .pbDeliveryInstPrint
        End With

        ' ID 0 means no delivery order: the viewer is emptied instead of previewed, and
        ' sbrDataGuard then disables both buttons.
        If riDeliveryInstID > 0 Then
            sbrPreview()
        Else
            crvReportViewer.ReportSource = Nothing
        End If

        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Changing either filter reloads both lists and sets both choices to 0 before
    ''' sbrSelectDelivery reads the delivery list again.
    ''' </summary>
    Private Sub ayn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aynDeliveryPrint.SelectedIndexChanged, aynDeliveryClear.SelectedIndexChanged
        If bNotInitialize Then
            batReload_fcbCustomerWithDelivery_fcbDeliveryNo()
            fcbCustomerWithDelivery.SelectedValue = 0
            fcbDeliveryNo.SelectedValue = 0
            sbrSelectDelivery()
        End If
    End Sub

    Private Sub fcbCustomerWithDelivery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDelivery.SelectedIndexChanged
        ' Acts only after load, when the combo box reports NotLoadDataSet and NotSystemChange, and
        ' when the selected value is numeric, so the CInt below can convert it.
        If bNotInitialize And fcbCustomerWithDelivery.NotLoadDataSet And fcbCustomerWithDelivery.NotSystemChange And IsNumeric(fcbCustomerWithDelivery.SelectedValue) Then
            fcbDeliveryNo.ViewByCustomerID = CInt(fcbCustomerWithDelivery.SelectedValue)
            ' The choice is cleared so a delivery order of the previous customer cannot stay selected.
            fcbDeliveryNo.SelectedValue = 0
            sbrSelectDelivery()
        End If
    End Sub

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        ' Uses the same guards as the customer handler; a choice here previews directly and leaves
        ' the customer filter as it is.
        If bNotInitialize And fcbDeliveryNo.NotLoadDataSet And fcbDeliveryNo.NotSystemChange And IsNumeric(fcbDeliveryNo.SelectedValue) Then
            sbrSelectDelivery()
        End If
    End Sub

#End Region

#Region " Report / Data Control "

    Private Sub txtReportTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportTitle.TextChanged
        ' Edits made before bNotInitialize is set, such as the stored title put in by
        ' sbrApplyOption, are not counted as user changes.
        If bNotInitialize Then bTitleChanged = True
    End Sub

    Private Sub chkExport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExport.CheckedChanged
        ' Export forces the letterhead to show.
        If chkExport.Checked Then
            ' The caption only tells the user which action will run; btnPrint_Click itself checks
            ' chkExport, not the caption.
            btnPrint.Text = "&Export"
            chkHideLetterhead.Checked = False
            chkHideLetterhead.Enabled = False
        Else
            btnPrint.Text = "&Print"
            chkHideLetterhead.Enabled = True
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objfrmChangeLabel As New frmChangeLabel
        With objfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' A non-empty new text is applied to the affected controls, and clsEagle is then given
            ' mdiBusinessSuite.TRANSLATE_DATASET again so later translated sentences use it.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objfrmHelp As New frmHelp
        With objfrmHelp
            ' The help title and note are read by clsEagle, with the form name passed as both
            ' arguments.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Previewing also saves the title and form parameters, since sbrPreview ends by doing so.
        Call sbrPreview()
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        rbPrinted = False
        ' sbrPreview runs first so rptTargetReport matches the current selection and options. The
        ' printed flag and the database mark are set only when no exception was raised, and
        ' sbrDataGuard then locks the buttons.
        sbrPreview()
        Try
            With rptTargetReport
                .PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
                If chkExport.Checked Then
                    ' The button stays disabled during the export. If ExportToDisk throws, the
                    ' Catch runs and sbrDataGuard afterwards enables it again only for an
                    ' unprinted order.
                    btnPrint.Enabled = False
                    ' The file goes to mdiBusinessSuite.DOCUMENT_DIRECTORY and is named after the
                    ' title and delivery number passed through 檢改檔名. For example, title "Delivery
                    ' Order" and number "DO125" give "Delivery Order DO125.pdf" when 檢改檔名 leaves
                    ' them unchanged.
                    .ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & fcbDeliveryNo.Text) & ".pdf")
                    MsgBox(clsEagle.譯句子("Report exported to '") & mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(txtReportTitle.Text & " " & fcbDeliveryNo.Text) & ".pdf'")
                    btnPrint.Enabled = True
                Else
                    .PrintOptions.PrinterName = cbxPrinter.Text
                    ' The printer path sets the selection formula directly on the document, while
                    ' the viewer received it through sbrPreview.
                    .RecordSelectionFormula = fcnSelectionFormula()
                    ' Prints one collated copy, pages 1 to 999.
                    .PrintToPrinter(1, True, 1, 999)
                End If
            End With
            ' Export also counts as printed, so it too marks the delivery order and locks the buttons.
            rbPrinted = True
            clsEagle.標產品交貨指示已列印(riDeliveryInstID, True)
            bDeliveryInstPrint = True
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
        ' Builds rptTargetReport and a hashtable of report object settings, hands both to the
        ' viewer, then saves the title and the form parameters.
        Dim htReport As New Hashtable
        With crvReportViewer
            ' A per-organisation report file, with the ID padded to two digits, takes the place of
            ' the built-in report; organisation 7 looks for "07shDeliveryOrder.rpt".
            If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shDeliveryOrder.rpt") Then
                ' A custom report unticks chkHideLetterhead, so its letterhead can be hidden only
                ' through the bLetterHeadImage branch below.
                chkHideLetterhead.Checked = False
                rptTargetReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "shDeliveryOrder.rpt")
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
            Else
                ' Only the built-in report gets the user's translated texts, the sFontName font,
                ' the number decimals and the letterhead and object settings; the custom file
                ' shares just the 標誌報告物件設定 call with this branch.
                rptTargetReport = New shDeliveryOrder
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
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, True)
            End If
            ' Signature visibility follows chkShowSignature on every preview, for both kinds of
            ' report.
            htReport = clsMDI.維散列表_隱藏簽名(htReport, rptTargetReport, chkShowSignature.Checked)
            .ReportObjectSetting = htReport

            .ReportName = rptTargetReport
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = fcnSelectionFormula()

            ' The viewer applies its settings together here, so every property above has to be set
            ' before this call.
            .CrystalReportSetting()
        End With

        ' Save Current Option
        sbrSaveOption()
        sbrSaveParameter()
    End Sub

    Private Sub sbrDataGuard()
        ' No delivery order means nothing to print, and a printed one is locked against printing again
        ' here (frmReprintDeliveryOrder allows it again).
        If riDeliveryInstID = 0 Or bDeliveryInstPrint Then
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        Else
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        End If
    End Sub

#End Region

End Class
