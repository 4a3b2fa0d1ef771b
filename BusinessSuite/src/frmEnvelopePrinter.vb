Imports EagleControlLibrary

''' <summary>
''' Prints an envelope (No. 10, C4, C5 or C6): the organization as sender at the top left and the
''' addressee (attention, company, branch and address, taken from the chosen company and person and
''' open to change) in the middle.
''' </summary>
Public Class frmEnvelopePrinter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " System defined and user defined procedures "

    ''' <summary>
    ''' clsEagle gets its connection settings in sbrApplyOption and then serves option reads,
    ''' company and person lookups, the help text and the organisation sender lines; clsMDI serves
    ''' tooltip help, translation and report loading.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim iPrinterCount As Int16

    ''' <summary>
    ''' Read once at load. When it is False and chkHideLetterhead is unchecked, sbrPreview passes
    ''' True to 維散列表_隱藏信封箋頭.
    ''' </summary>
    Private bLetterHeadImage As Boolean
    ''' <summary>
    ''' Stays False until the end of Form_Load. Every change handler and the title flag test it
    ''' first.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set only by txtReportTitle_TextChanged and never reset, so after one edit every later
    ''' preview or print stores the title again.
    ''' </summary>
    Private bTitleChanged As Boolean

    Private sFontName As String
    ''' <summary>
    ''' Set by sbrEnvelope. It names the built-in report, forms the suffix of the per-organisation
    ''' file name, and appears in the design caption.
    ''' </summary>
    Private sReportName As String

    ''' <summary>
    ''' These are loop variables kept as fields for sbrControlSetting and the recursive
    ''' sbrScanControl.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Each sbrPreview replaces this report, and btnPrint_Click prints whatever the last preview
    ''' built.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument

#End Region

    '<------------------------------------------------------------------------------------------------------->
#Region " General Sub Routine "
    Private Sub sbrVariable()
        ' Only in design mode does the caption change, to the company ID, the person ID, the
        ' report name and the organisation. It is refreshed after each change that calls
        ' sbrVariable.
        If mdiBusinessSuite.DESIGN Then
            Text = "ComID:" & CInt(fcbCompany.SelectedValue).ToString & "   Per:" & CInt(fcbFullName.SelectedValue).ToString & _
                   "   " & sReportName & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' The title comes from an option stored under a key built from the organisation, the
            ' form name and the control name, with "" as the fallback. sbrSaveOption writes under
            ' the same key.
            txtReportTitle.Text = .取選擇值(mdiBusinessSuite.ORGANIZATION_ID, .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), "")

            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
            bLetterHeadImage = .取選擇值("chkLetterHeadImage", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrApplyConfig()
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format is read through clsEagle, so sbrApplyOption must already have
            ' given clsEagle its connection settings.
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        ' Every company still in business.
        With fcbCompany
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Master
            .FindByDisconMasters = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            ' This is set after LoadDataSet, once the list has been filled under the filters
            ' above.
            .ViewOrCompanyIDZero = True
        End With

        ' Every person until a company is chosen.
        With fcbFullName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FullName
            .FindByORGANIZATION_ID = -2
            .FindByMasterORGANIZATION_IDs = -2
            .DisplayField = FieldComboBox.eField.FullName
            .LoadDataSet()
            ' These filters hold only until a company is chosen; fcbCompany_SelectedIndexChanged
            ' then sets FindByMasterCompanyID and reloads this list.
            .ViewOrPersonIDZero = True
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Only the top-level controls are walked here; sbrScanControl descends into the
        ' containers.
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Every control visited, whether or not it is a container, gets a tooltip from the
            ' help text for this form and control name, passed through 譯句子. Recursion happens only
            ' for types listed in clsMDI.ContainerType.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer) ' Recursive call...
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()
        ' This runs in Form_Load after the printer list is filled and before bNotInitialize is
        ' set, so any control changes it causes reach handlers that ignore them.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", "", mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()
        With clsNebula
            ' A printer is stored only when one is selected. Its key has no control name, unlike
            ' the note and letterhead keys below.
            If cbxPrinter.SelectedIndex >= 0 Then
                .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, "", ""), clsEagle.編最後列印設定值碼(0, 0, False, True, cbxPrinter.Text))
            End If

            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, ""), txtReportNote.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, chkHideLetterhead.Name, ""), chkHideLetterhead.Checked)

            ' The whole shared parameter table is written to PARAMETER_PATH on every preview and
            ' every print.
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    Private Sub sbrSaveOption()
        ' A title is stored only after a user edit.
        With clsEagle
            If bTitleChanged Then
                ' The title is stored under the same key that sbrApplyOption reads it from.
                .維選擇(mdiBusinessSuite.ORGANIZATION_ID, _
                                      .編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, ""), _
                                      txtReportTitle.Text, EagleClass.ePOP.NONE)
            End If
        End With
    End Sub

#End Region

#Region " Form Load and Close "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim printers As System.Drawing.Printing.PrinterSettings.StringCollection

        ' The order matters: sbrApplyConfig and the later clsEagle calls rely on the connection
        ' settings that sbrApplyOption sets first.
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The list is rebuilt from the installed printers on each load. This routine selects none
        ' of them.
        printers = System.Drawing.Printing.PrinterSettings.InstalledPrinters
        For iPrinterCount = 0 To printers.Count - 1
            cbxPrinter.Items.Add(printers(iPrinterCount))
        Next

        sbrApplyParameter()

        ' The report name is worked out from whichever size radio is checked at this point, before
        ' sbrVariable shows it in the caption.
        sbrEnvelope()

        ' Set last, so the events raised while the form is filled count as no user change.
        bNotInitialize = True

        ' Right after load, both buttons stay disabled until the company or attention field has
        ' text.
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' This drops this form's entry from the shared open-form list.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

#End Region

#Region " Addressee "

    ''' <summary>The envelope report of the checked size, e.g. "prEnvelope_C5".</summary>
    Private Sub sbrEnvelope()
        ' The radios are tested in order C4, C5, C6. For example, C6 checked gives
        ' "prEnvelope_C6", and none of the three checked gives "prEnvelope_10".
        If radEnvelopeC4.Checked Then
            sReportName = "prEnvelope_C4"
        ElseIf radEnvelopeC5.Checked Then
            sReportName = "prEnvelope_C5"
        ElseIf radEnvelopeC6.Checked Then
            sReportName = "prEnvelope_C6"
        Else
            sReportName = "prEnvelope_10"
        End If
    End Sub

    ''' <summary>
    ''' A company gives the company, branch and mail address, and narrows the persons to its own; no
    ''' company clears them and lists every person.
    ''' </summary>
    Private Sub fcbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCompany.SelectedIndexChanged
        ' Four conditions must all hold: loading is finished, no LoadDataSet is in progress, the
        ' change is not a system change, and the selected value is numeric.
        If bNotInitialize And fcbCompany.NotLoadDataSet And fcbCompany.NotSystemChange And IsNumeric(fcbCompany.SelectedValue) Then
            ' A value of 0 or below takes the else branch and clears the company fields.
            If CInt(fcbCompany.SelectedValue) > 0 Then
                With clsEagle
                    .讀公司(CInt(fcbCompany.SelectedValue))
                    txtCompany.Text = .psCompanyName
                    txtBranch.Text = .psCompanyBranch
                    txtDestination.Text = .取公司通信處(CInt(fcbCompany.SelectedValue))
                End With
            Else
                txtCompany.Text = ""
                txtBranch.Text = ""
                txtDestination.Text = ""
            End If
            ' Attention is cleared on every company change because the person list below is
            ' reloaded and set to 0.
            txtAttention.Text = ""

            With fcbFullName
                ' The person list is narrowed to the chosen company; with company 0 it gets
                ' FindByMasterCompanyID 0.
                .FindByMasterCompanyID = CInt(fcbCompany.SelectedValue)
                .DisplayField = FieldComboBox.eField.FullName
                .LoadDataSet()
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A person is the attention; without a company the envelope goes to the person's own mail
    ''' address.
    ''' </summary>
    Private Sub fcbFullName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFullName.SelectedIndexChanged
        If bNotInitialize And fcbFullName.NotLoadDataSet And fcbFullName.NotSystemChange And IsNumeric(fcbFullName.SelectedValue) Then
            If CInt(fcbFullName.SelectedValue) > 0 Then
                txtAttention.Text = fcbFullName.Text
                ' With a company chosen, the destination stays as the company address. Only with
                ' company 0 does the person's address replace it. For example, company 0 and
                ' person 15 take the destination from person 15.
                If CInt(fcbCompany.SelectedValue) = 0 Then txtDestination.Text = clsEagle.取人物通信處(CInt(fcbFullName.SelectedValue))
            Else
                ' Choosing no person clears the attention but leaves the destination as it was.
                txtAttention.Text = ""
            End If

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub Addressee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAttention.TextChanged, txtCompany.TextChanged
        ' Hand edits to the attention or the company re-check the buttons. Edits to the branch or
        ' destination are not wired to this handler.
        If bNotInitialize Then sbrDataGuard()
    End Sub

    Private Sub radEnvelope_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEnvelope10.CheckedChanged, radEnvelopeC4.CheckedChanged, radEnvelopeC5.CheckedChanged, radEnvelopeC6.CheckedChanged
        ' Switching the size raises this event twice; both calls reach the same size.
        If bNotInitialize Then
            sbrEnvelope()
            sbrVariable()
        End If
    End Sub

#End Region

#Region " Report / Data Control "

    Private Sub txtReportTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportTitle.TextChanged
        ' Text set during load does not count, so a title that was only read back is not stored
        ' again.
        If bNotInitialize Then bTitleChanged = True
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objfrmChangeLabel As New frmChangeLabel
        With objfrmChangeLabel
            ' The dialog is handed this form to scan for labels.
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty new text leaves the labels unchanged.
            If .rsNewText <> "" Then
                ' After relabelling, clsEagle.Translate is assigned from the shared translation
                ' dataset again.
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objfrmHelp As New frmHelp
        With objfrmHelp
            ' The form name serves as both keys, which reads the form-level help entry.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Preview builds the report and saves the options and parameters, then re-checks the
        ' buttons and the caption.
        Call sbrPreview()
        Call sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The report is rebuilt from the current fields so the envelope matches what is on screen.
        sbrPreview()
        Try
            With rptTargetReport
                .PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
                ' The printer is taken from the combo text, which sbrSaveParameter also stores.
                .PrintOptions.PrinterName = cbxPrinter.Text
                ' One copy, collated, page 1 to page 1.
                .PrintToPrinter(1, True, 1, 1)
            End With
        Catch ex As Exception
            ' A print failure shows only its message; the guard and caption below still run.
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
            ' A per-organisation report file, with the ID padded to two digits, takes the place of
            ' the built-in envelope; organisation 7 looks for "07prEnvelope_10.rpt".
            If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & sReportName & ".rpt") Then
                ' A custom file unchecks hide-letterhead. The letterhead branch below then depends
                ' only on bLetterHeadImage, and sbrSaveParameter stores the unchecked state.
                chkHideLetterhead.Checked = False
                rptTargetReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & sReportName & ".rpt")
                ' A custom file gets only this one settings pass, with no translated object text,
                ' font change or resizing pass.
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
            Else
                ' The built-in report goes through three steps, each returning the updated
                ' htReport: translated object text, a font change to sFontName, and two settings
                ' passes.
                rptTargetReport = clsMDI.載入報告(sReportName)
                ' Construct report object text
                .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                htReport = clsMDI.換所有報告物件字型(htReport, rptTargetReport, sFontName)

                'For Report Object Resizing
                htReport = clsEagle.維散列表_標誌報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, rptTargetReport)
                htReport = clsEagle.維散列表_報告物件設定(htReport, mdiBusinessSuite.ORGANIZATION_ID, sReportName, 0, 0, 0, False)
            End If

            ' A hidden letterhead and an organisation without a letterhead image call the same
            ' routine with opposite flags: the images go, and the sender lines go or move up.
            If chkHideLetterhead.Checked Then
                htReport = clsMDI.維散列表_隱藏信封箋頭(htReport, rptTargetReport, False)
            ElseIf Not bLetterHeadImage Then
                htReport = clsMDI.維散列表_隱藏信封箋頭(htReport, rptTargetReport, True)
            End If
            ' The settings table is handed over only after every pass, including the letterhead
            ' one, has added to it.
            .ReportObjectSetting = htReport

            .ReportName = rptTargetReport
            ' Sender
            .Title = txtReportTitle.Text
            ' The sender name and address come from the organisation on each preview; only the
            ' title and note come from the form.
            .Organization = clsEagle.取組織名稱分行(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織通信處(mdiBusinessSuite.ORGANIZATION_ID)
            ' Addressee
            .Attention = txtAttention.Text
            .Company = txtCompany.Text
            .Branch = txtBranch.Text
            .Destination = txtDestination.Text
            .Remark = txtReportNote.Text

            ' This is called last, once every viewer property above has been set.
            .CrystalReportSetting()
        End With

        ' Save Current Option
        sbrSaveOption()
        sbrSaveParameter()
    End Sub

    Private Sub sbrDataGuard()
        ' An envelope needs a company or an attention to go to.
        If Trim(txtCompany.Text) = "" And Trim(txtAttention.Text) = "" Then
            ' Trim makes a field that holds only spaces count as empty. For example, a company of
            ' "  " with an empty attention disables both buttons.
            btnPreview.Enabled = False
            btnPrint.Enabled = False
        Else
            btnPreview.Enabled = True
            btnPrint.Enabled = True
        End If
    End Sub

#End Region

End Class
