' Shows one offer's current prices, or the organization's standard prices (offer 0), in a Crystal
' report viewer, and prints or exports the same report to PDF. Form_Load sets up the helper
' objects and combo boxes from the shared mdiBusinessSuite settings, lists the printers, restores
' the last parameters and applies the caller's IDs, and only then sets bNotInitialize so that
' later selection events take effect. Each selection ends in sbrSelectOffer, which reads the
' offer, previews it through sbrPreview and then sets the buttons in sbrDataGuard. sbrPreview
' builds a hashtable of report object settings for the viewer, then saves the title option and the
' parameter table. rbStandardPrice, riOfferInstID and riCustomerID are the state that all of these
' read.
Imports EagleControlLibrary

''' <summary>
''' Shows, prints or exports to PDF one product offer, or with Show All Customer the standard prices
''' (the offer for all customers), on the organization's letterhead. Offers carry no printed flag, so
''' they can be printed again.
''' </summary>
Public Class frmProductOfferSheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " System defined and user defined procedures "

    ''' <summary>
    ''' Class-level Dim fields are Private; clsEagle and clsMDI get the connection and
    ''' per-organization settings in sbrApplyOption, before anything else uses them.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Only the loop counter used when Form_Load lists the printers.
    ''' </summary>
    Dim iPrinterCount As Int16

    ''' <summary>
    ''' Read per organization in sbrApplyOption; when False, sbrPreview hides the letterhead unless
    ''' the user has already hidden it.
    ''' </summary>
    Private bLetterHeadImage As Boolean
    ''' <summary>
    ''' Stays False until the end of Form_Load, and every selection and title handler tests it, so
    ''' events raised while loading do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' The only assignment in this class sets it to True, so once the user edits the title, every
    ''' later preview stores the title.
    ''' </summary>
    Private bTitleChanged As Boolean

    Private sFontName As String
    ''' <summary>
    ''' "" for an offer or chkShowAllCustomer.Name for the standard prices; it is the last part of
    ''' the title's option key in both sbrStandardPrice and sbrSaveOption.
    ''' </summary>
    Private sTitleSelection As String

    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Replaced on each preview; btnPrint prints or exports whatever document the last sbrPreview
    ''' call left here.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Loop variable for the report-object scan in sbrPreview.
    ''' </summary>
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject

#End Region

#Region " Public declaration "
    ''' <summary>
    ''' When True, sbrStandardPrice leaves the offer box's Enabled state and the photo and signature
    ''' boxes' visibility as they are.
    ''' </summary>
    Friend rbFormCall As Boolean
    ''' <summary>
    ''' The caller's first choice for Show All Customer; after that sbrStandardPrice copies it from
    ''' the check box.
    ''' </summary>
    Friend rbStandardPrice As Boolean

    Friend riCustomerID As Int32
    ''' <summary>
    ''' Read back from fcbOfferNo in sbrSelectOffer; 0 means no offer, or the standard prices when
    ''' rbStandardPrice is set.
    ''' </summary>
    Friend riOfferInstID As Int32
    Friend riPersonID As Int32
#End Region

    '<------------------------------------------------------------------------------------------------------->
#Region " General Sub Routine "
    ''' <summary>
    ''' Only in design mode, the caption shows the current IDs, for example "OfferID:125   CusID:8
    ''' Per:4   Standard:False   Org:3".
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "OfferID:" & riOfferInstID.ToString & "   CusID:" & riCustomerID.ToString & "   Per:" & riPersonID.ToString & _
                   "   Standard:" & rbStandardPrice.ToString & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig and any preview, since the font name, the letterhead flag and
    ''' the decimal places for the reports are read here for ORGANIZATION_ID.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
            bLetterHeadImage = .取選擇值("chkLetterHeadImage", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Handed to clsMDI, which sbrPreview later uses to set the decimals of number fields
            ' in the built-in report.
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
    ''' Gives the viewer and both combo boxes their connection and organization filter; the combo
    ''' boxes fill from these settings when sbrStandardPrice calls LoadDataSet.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format comes from the organization's "rfbReportDateFormat|Index"
            ' option.
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With fcbCustomerWithOffer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
        End With

        ' Offers not replaced by a newer import.
        With fcbOfferNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.OfferNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOld = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.OfferNo
        End With
    End Sub

    ''' <summary>
    ''' Called only when SHOW_TOOL_TIP is set; starts the tooltip walk at each top-level control.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Every control visited gets a tooltip, but the walk goes into a control's children only when
    ''' its type is listed in clsMDI.ContainerType.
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

    ''' <summary>
    ''' Form_Load calls it after the printer list is filled; it reads the same PARAMETER_HASHTABLE
    ''' that sbrSaveParameter writes.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Keys are built from organization, form name and control name; the printer entry uses empty
    ''' control parts. The whole table is written to PARAMETER_PATH at the end of every preview.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            ' With no printer chosen (index -1), the stored printer entry is left unchanged.
            If cbxPrinter.SelectedIndex >= 0 Then
                .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, "", ""), clsEagle.編最後列印設定值碼(0, 0, True, False, cbxPrinter.Text))
            End If

            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, ""), txtReportNote.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkHideLetterhead.Name, ""), chkHideLetterhead.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkShowSignature.Name, ""), chkShowSignature.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkShowPhoto.Name, ""), chkShowPhoto.Checked)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkExport.Name, ""), chkExport.Checked)

            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    Private Sub sbrSaveOption()
        ' The key includes sTitleSelection, so the offer and standard price titles are stored
        ' separately. A title is stored only after a user edit.
        With clsEagle
            If bTitleChanged Then
                .維選擇(mdiBusinessSuite.ORGANIZATION_ID, _
                                      .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sTitleSelection), _
                                      txtReportTitle.Text, EagleClass.ePOP.NONE)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The record selection: the current prices of the chosen offer, or of offer 0 (the standard
    ''' prices). For example organisation 3 and offer 125 give "{Offer.OrganizationID}=3 AND
    ''' {Offer.OfferID}=125 AND NOT {UnitPrice.OldPrice}".
    ''' </summary>
    Private Function fcnSelectionFormula() As String
        ' The standard prices filter on the UnitPrice table itself; organisation 3 gives
        ' "{UnitPrice.OrganizationID}=3 AND {UnitPrice.OfferID}=0 AND NOT {UnitPrice.OldPrice}".
        If rbStandardPrice Then
            Return "{UnitPrice.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {UnitPrice.OfferID}=0 AND NOT {UnitPrice.OldPrice}"
        End If
        Return "{Offer.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID & " AND {Offer.OfferID}=" & riOfferInstID.ToString() & " AND NOT {UnitPrice.OldPrice}"
    End Function

#End Region

#Region " Form Load and Close "

    ''' <summary>
    ''' The order matters: options, then config, tooltips and translation, then printers and stored
    ''' parameters, then the combo box contents, and only then the caller's IDs.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim printers As System.Drawing.Printing.PrinterSettings.StringCollection

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        ' Translation runs here for every load, after the tooltips are set.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        printers = System.Drawing.Printing.PrinterSettings.InstalledPrinters
        For iPrinterCount = 0 To printers.Count - 1
            cbxPrinter.Items.Add(printers(iPrinterCount))
        Next

        sbrApplyParameter()

        ' The product offer passes the standard price choice; opened from the menu the sheet starts
        ' with the offers.
        chkShowAllCustomer.Checked = rbStandardPrice
        ' Reloads both combo boxes and sets the title before the caller's IDs are applied, so the
        ' IDs have entries to match.
        sbrStandardPrice()

        fcbCustomerWithOffer.SelectedValue = riCustomerID
        ' For an offer, the offer list is first narrowed to the caller's customer, and only then
        ' is the caller's offer selected.
        If Not rbStandardPrice Then fcbOfferNo.ViewByCustomerID = riCustomerID
        fcbOfferNo.SelectedValue = riOfferInstID

        ' Set after the lists are filled, so the selection and title events raised during load
        ' neither preview twice nor count as a user title edit.
        bNotInitialize = True

        ' Called directly because the handlers were still suppressed while the values above were
        ' set.
        sbrSelectOffer()

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes the form's name out of the shared list of open forms.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

#End Region

#Region " Selection "

    ''' <summary>
    ''' Follows Show All Customer: the standard prices list every customer and no offer, and may show
    ''' the product photos; an offer lists the customers with offers and may show the signature. The
    ''' title is the one stored for the choice.
    ''' </summary>
    Private Sub sbrStandardPrice()
        ' Keeps rbStandardPrice in step with the check box, which both the load code and the check
        ' box handler rely on.
        rbStandardPrice = chkShowAllCustomer.Checked

        With fcbCustomerWithOffer
            If rbStandardPrice Then
                .DisplayField = FieldComboBox.eField.CustomerNameBranch
            Else
                .DisplayField = FieldComboBox.eField.CustomerNameFull
            End If
            .LoadDataSet()
        End With

        With fcbOfferNo
            ' The list is reloaded before ViewByCustomerID is set, and its selection is reset to 0
            ' so that the next sbrSelectOffer starts with no offer.
            .LoadDataSet()
            If rbStandardPrice Then
                ' -2 keeps only the blank entry, as the product offer does for its standard prices.
                .ViewByCustomerID = -2
            Else
                .ViewByCustomerID = 0
            End If
            .SelectedValue = 0
            If Not rbFormCall Then .Enabled = Not rbStandardPrice
        End With

        If Not rbFormCall Then
            chkShowPhoto.Visible = rbStandardPrice
            chkShowSignature.Visible = Not rbStandardPrice
        End If

        If rbStandardPrice Then
            sTitleSelection = chkShowAllCustomer.Name
            ' The key is built exactly as in sbrSaveOption, so a title saved there for this choice
            ' is what comes back here.
            txtReportTitle.Text = clsEagle.取選擇值(mdiBusinessSuite.ORGANIZATION_ID, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sTitleSelection), clsEagle.譯句子("Standard Price"))
        Else
            sTitleSelection = ""
            txtReportTitle.Text = clsEagle.取選擇值(mdiBusinessSuite.ORGANIZATION_ID, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sTitleSelection), clsEagle.譯句子("Product Offer"))
        End If
    End Sub

    ''' <summary>
    ''' Takes the chosen offer (or the standard prices): its IDs are read, it is previewed, and the
    ''' buttons follow.
    ''' </summary>
    Private Sub sbrSelectOffer()
        ' With the standard prices the selection is 0, so offer 0 is read.
        riOfferInstID = CInt(fcbOfferNo.SelectedValue)
        With clsEagle
            .讀產品出價(riOfferInstID)
            ' The customer is taken from the offer only when it is a real offer; for 0 the
            ' customer already chosen is kept. The person ID is always taken from the read.
            If riOfferInstID > 0 Then riCustomerID = .piCustomerID
            riPersonID = .piOfferPerID
        End With

        If rbStandardPrice Or riOfferInstID > 0 Then
            sbrPreview()
        Else
            ' With nothing to show, the viewer is cleared instead of showing the previous report.
            crvReportViewer.ReportSource = Nothing
        End If

        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub chkShowAllCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAllCustomer.CheckedChanged
        ' After load, toggling the choice reloads the lists and then selects afresh.
        If bNotInitialize Then
            sbrStandardPrice()
            sbrSelectOffer()
        End If
    End Sub

    Private Sub fcbCustomerWithOffer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOffer.SelectedIndexChanged
        ' The event is ignored during LoadDataSet and system changes, and when the value isn't
        ' numeric, so CInt below only sees numbers.
        If bNotInitialize And fcbCustomerWithOffer.NotLoadDataSet And fcbCustomerWithOffer.NotSystemChange And IsNumeric(fcbCustomerWithOffer.SelectedValue) Then
            riCustomerID = CInt(fcbCustomerWithOffer.SelectedValue)
            ' The standard prices are not one customer's, so only the offers follow the customer.
            If Not rbStandardPrice Then
                fcbOfferNo.ViewByCustomerID = riCustomerID
                ' Trace for a new customer: the offer becomes 0, so sbrSelectOffer clears the
                ' viewer and sbrDataGuard disables Preview and Print until an offer is chosen.
                fcbOfferNo.SelectedValue = 0
                sbrSelectOffer()
            End If
        End If
    End Sub

    Private Sub fcbOfferNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOfferNo.SelectedIndexChanged
        If bNotInitialize And fcbOfferNo.NotLoadDataSet And fcbOfferNo.NotSystemChange And IsNumeric(fcbOfferNo.SelectedValue) Then
            sbrSelectOffer()
        End If
    End Sub

#End Region

#Region " Report / Data Control "

    Private Sub txtReportTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportTitle.TextChanged
        ' Only edits after load count; the title set during Form_Load leaves the flag clear.
        If bNotInitialize Then bTitleChanged = True
    End Sub

    Private Sub chkExport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExport.CheckedChanged
        ' Export forces the letterhead to show.
        If chkExport.Checked Then
            btnPrint.Text = "&Export"
            ' Unchecked and disabled together, so an export always keeps the letterhead while
            ' Export stays on.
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
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' The label change updates TRANSLATE_DATASET, so clsEagle is given it again for
                ' later translated text.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objfrmHelp As New frmHelp
        With objfrmHelp
            ' Help is looked up with the form's name as both form and control name.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The buttons and caption are refreshed after every preview.
        Call sbrPreview()
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Previewing first loads rptTargetReport with the current choices and saves the options,
        ' so what is printed matches what is shown.
        sbrPreview()
        Try
            With rptTargetReport
                .PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
                If chkExport.Checked Then
                    ' The button stays off while the export runs; if the export throws,
                    ' sbrDataGuard below turns it back on.
                    btnPrint.Enabled = False
                    ' The file name is the trimmed title plus the offer number, passed through
                    ' 檢改檔名; title "Product Offer" and offer "Q-12" give "Product Offer Q-12"
                    ' before that call, and the standard prices, whose offer text is blank, leave
                    ' just the title.
                    .ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(Trim(txtReportTitle.Text & " " & fcbOfferNo.Text)) & ".pdf")
                    MsgBox(clsEagle.譯句子("Report exported to '") & mdiBusinessSuite.DOCUMENT_DIRECTORY & clsNebula.檢改檔名(Trim(txtReportTitle.Text & " " & fcbOfferNo.Text)) & ".pdf'")
                    btnPrint.Enabled = True
                Else
                    .PrintOptions.PrinterName = cbxPrinter.Text
                    ' The printed document gets its own selection formula, the same one the viewer
                    ' was given.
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

    Private Sub sbrPreview()
        Dim htReport As New Hashtable
        Dim sReportName As String

        ' Each choice has its own report name, which is used both for the per-organisation file
        ' and for the built-in report.
        If rbStandardPrice Then
            sReportName = "shProductStandardPrice"
        Else
            sReportName = "shProductOffer"
        End If

        With crvReportViewer
            ' A per-organisation report file, with the ID padded to two digits, takes the place of
            ' the built-in report; organisation 7 looks for "07shProductOffer.rpt".
            If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & sReportName & ".rpt") Then
                ' A per-organisation report unchecks the hide box, so only a missing letterhead
                ' image can still hide its letterhead.
                chkHideLetterhead.Checked = False
                rptTargetReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & sReportName & ".rpt")
                ' A per-organisation report gets only this one setting call; the font, decimal,
                ' letterhead and size settings below apply to the built-in report.
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
            Else
                rptTargetReport = clsMDI.載入報告(sReportName)
                ' Construct report object text
                .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                htReport = clsMDI.換所有報告物件字型(htReport, rptTargetReport, sFontName)
                htReport = clsMDI.換數目報告物件小數點(htReport, rptTargetReport)

                'For Report Object Resizing
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                htReport = clsEagle.維散列表_箋頭設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, 0, 0)
                htReport = clsEagle.維散列表_報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, sReportName, 0, 0, 0, False)
            End If

            ' A hidden letterhead and an organisation without a letterhead image call the same
            ' routine with opposite flags.
            If chkHideLetterhead.Checked Then
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, False)
            ElseIf Not bLetterHeadImage Then
                htReport = clsMDI.維散列表_隱藏報告箋頭(htReport, rptTargetReport, True)
            End If
            ' The signature belongs to an offer and the photos to the standard prices, as the boxes shown
            ' for each.
            htReport = clsMDI.維散列表_隱藏簽名(htReport, rptTargetReport, Not rbStandardPrice And chkShowSignature.Checked)

            ' The product photos show only where the report holds them (imgProductPhoto).
            For Each objReportObject In rptTargetReport.ReportDefinition.ReportObjects
                If objReportObject.Name = "imgProductPhoto" Then
                    ' An entry already made by the calls above only has its show flag changed;
                    ' otherwise a new entry is built from the object's position and size with the
                    ' flag last, for example "100|200|300|400||0|0|||0|True".
                    If htReport.ContainsKey(objReportObject.Name) Then
                        htReport(objReportObject.Name) = clsMDI.改報告物件設定內容(htReport(objReportObject.Name), clsMDIClass.eObject.ShowObject, (rbStandardPrice And chkShowPhoto.Checked).ToString)
                    Else
                        htReport(objReportObject.Name) = objReportObject.Left & "|" & objReportObject.Top & "|" & objReportObject.Width & "|" & objReportObject.Height & "||0|0|||0|" & (rbStandardPrice And chkShowPhoto.Checked).ToString
                    End If
                End If
            Next
            .ReportObjectSetting = htReport

            ' Report, title, note and formula are all set before CrystalReportSetting is called
            ' last.
            .ReportName = rptTargetReport
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = fcnSelectionFormula()

            .CrystalReportSetting()
        End With

        ' Save Current Option
        sbrSaveOption()
        ' Runs on every preview and print, so the choices are kept even when the form closes
        ' without printing.
        sbrSaveParameter()
    End Sub

    Private Sub sbrDataGuard()
        ' There is something to print once an offer, or the standard prices, is chosen.
        If rbStandardPrice Or riOfferInstID > 0 Then
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        Else
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        End If
    End Sub

#End Region

End Class
