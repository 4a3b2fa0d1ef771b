''' <summary>
''' Builds and previews a company list report in one of four layouts, filtered by country, business
''' field and discontinued status. Form_Load configures the combo boxes and report viewer with the
''' shared connection settings from mdiBusinessSuite, restores the saved parameters for the default
''' layout and only then sets bNotInitialize so that radio-button changes begin reloading
''' parameters. The checked layout's name is kept in sListBy, which keys the saved parameters and
''' picks the report in btnPreview_Click. Preview rebuilds the filter fragments, joins them into a
''' Crystal selection formula, passes everything to crvReportViewer and saves the title and note
''' back to the parameter file.
''' </summary>
Public Class frmCompanyList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Class Variable and Object "

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Each of these three holds a Crystal selection fragment that either starts with " AND " or is
    ''' empty, so they can be appended after a base condition in any combination.
    ''' </summary>
    Private fsSelectByCountryID As String
    Private fsSelectByFieldID As String
    Private fsSelectByDisconCompany As String

    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the checked list-by radio button; it is the key suffix for saved
    ''' parameters and the Case label matched in btnPreview_Click.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable

    ''' <summary>
    ''' Becomes True only at the end of Form_Load; until then radListBy_CheckedChanged returns at
    ''' once, so radio changes made while the form is being set up do not change sListBy or reload
    ''' parameters.
    ''' </summary>
    Private bNotInitialize As Boolean

    Private bCustomReport As Boolean
    Private ctlForm As Windows.Forms.Control
    Private ctlContainer As Windows.Forms.Control

    'Crystal Report
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Private objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Private objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Private objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

#End Region

#Region " SubRoutine & Funciton "

    Private MDI As New mdiBusinessSuite

    Private Sub sbrVariable()

        'Display form name and user who open the form
        '-----------------------------------------------------------------------
        If mdiBusinessSuite.DESIGN Then
            ' Only in design mode does the caption show the employee id and the organization name.
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub

    ''' <summary>
    ''' Must run before anything that reads data, because the combo boxes load their data sets here
    ''' only after their connection properties are assigned.
    ''' </summary>
    Private Sub sbrApplyConfig()

        'Allow custom report if available
        '-----------------------------------------------------------------------
        If (System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyCustom.rpt")) Then

            radCompanyCustom.Visible = True

        End If

        'config for contact license
        '-----------------------------------------------------------------------
        If CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("ContactLic"), Byte) = 0 Then

            radCompanyIncharge.Visible = False
            radCompanyMailLabel.Visible = False

        Else

            radCompanyIncharge.Visible = True
            radCompanyMailLabel.Visible = True

        End If

        'Display data to each control with format
        '----------------------------------------------------------------------
        With clsEagle

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' The report font is read once here and later applied only to the compiled reports
            ' built in btnPreview_Click.
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)

        End With

        With clsMDI

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET

        End With

        With fcbCountryWithCompany

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.BySpecificGroup
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()

        End With

        With fcbFieldWithCompany

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.BySpecificGroup
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()

        End With

        With crvReportViewer

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The date format is stored as an organization setting and converted with CInt before
            ' it reaches the viewer.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub

    Private Sub sbrControlSetting()

        ' Walks only the top-level controls; sbrScanControl handles the nesting.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm

    End Sub

    ''' <summary>
    ''' Looks up help text by form name and control name, then recurses into children only when the
    ''' control's type appears in clsMDI.ContainerType, so controls inside any other type of parent
    ''' get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)

        With ctlAllControl
            '-------------------------------------------------------------------------------------
            'Line to apply the tooltip text to the control if it is available in HELPTIP table
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            '-------------------------------------------------------------------------------------

            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With

    End Sub

    Private Sub sbrApplyParameter()

        ' Restores the last saved control values for this form and the current sListBy, so each
        ' layout keeps its own title, note and other settings.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub

    Private Sub sbrSaveParameter()

        With clsNebula

            ' Keys combine organization, form name, control name and sListBy, mirroring the lookup
            ' in sbrApplyParameter; the whole hashtable is then written to PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)

            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)

        End With

    End Sub

    ''' <summary>
    ''' Order matters: connection and data setup first, translation next, then the default layout
    ''' name before parameters are applied, the yes/no list before the first filter is built, and
    ''' bNotInitialize last.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sListBy = "radCompanyDetail"

        Call sbrApplyParameter()

        aynDisconCompany.LoadAllYesNo()

        Call sbrGetSelectString()

        bNotInitialize = True

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Drops this form's name from the shared list of open forms as it closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Enforces a minimum client size of 1016 by 656 whenever the form is resized.
        If Me.Width < 1016 Then Me.Width = 1016

        If Me.Height < 656 Then Me.Height = 656

    End Sub

    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCompanyDetail.CheckedChanged, radCompanyIncharge.CheckedChanged, radCompanyMailLabel.CheckedChanged, radCompanyCustom.CheckedChanged

        If Not bNotInitialize Then Return

        ' The sender's Name becomes the layout key, so the button names must match the Case labels
        ' in btnPreview_Click.
        sListBy = CType(sender, RadioButton).Name

        Call sbrApplyParameter()

    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel

            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText means the dialog produced no new label, so nothing is applied.
            If .rsNewText = "" Then

                'do nothing

            Else

                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' After the affected controls are relabelled, clsEagle is pointed at the shared
                ' translation dataset again so later lookups use it.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET

            End If

        End With

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelp As New frmHelp

        With frmHelp

            ' The form name is passed as both keys, so the help shown is for the form as a whole;
            ' the result is read back through psHelpTipTitle and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items


            End With

            .ShowDialog()

        End With

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Starts empty on every click, so object settings from an earlier preview are not carried
        ' over.
        Dim htReportObject As New Hashtable

        With crvReportViewer

            Select Case sListBy

                Case "radCompanyDetail"

                    ' A per-organization file such as "07lsCompanyDetail.rpt" takes precedence
                    ' over the compiled report; translated text, font, decimal and object settings
                    ' are applied only to the compiled fallback.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyDetail.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyDetail.rpt")
                    Else
                        ' The previous document is closed before the variable is pointed at a new
                        ' compiled report.
                        rptTargetReport.Close()
                        rptTargetReport = New lsCompanyDetail
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObject = clsMDI.換所有報告物件字型(htReportObject, rptTargetReport, sFontName)
                        htReportObject = clsMDI.換數目報告物件小數點(htReportObject, rptTargetReport)
                        htReportObject = clsEagle.維散列表_報告物件設定(htReportObject, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObject
                    End If

                    ' Filters are rebuilt at click time so the current combo and yes/no selections
                    ' are used.
                    Call sbrGetSelectString()

                    ' With country 3, no field and "No" selected this yields "{Company.CompanyID}
                    ' > 0  AND {Communication.CountryID} =3 AND {Company.DisconCompany}=False ".
                    sSelectionFormula = "{Company.CompanyID} > 0 " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCompany

                Case "radCompanyIncharge"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyIncharge.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyIncharge.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsCompanyIncharge
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObject = clsMDI.換所有報告物件字型(htReportObject, rptTargetReport, sFontName)
                        htReportObject = clsMDI.換數目報告物件小數點(htReportObject, rptTargetReport)
                        htReportObject = clsEagle.維散列表_報告物件設定(htReportObject, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObject
                    End If

                    Call sbrGetSelectString()

                    sSelectionFormula = "{Company.CompanyID} > 0 " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCompany

                Case "radCompanyMailLabel"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyLabel.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyLabel.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsCompanyLabel
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObject = clsMDI.換所有報告物件字型(htReportObject, rptTargetReport, sFontName)
                        htReportObject = clsMDI.換數目報告物件小數點(htReportObject, rptTargetReport)
                        htReportObject = clsEagle.維散列表_報告物件設定(htReportObject, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObject
                    End If

                    Call sbrGetSelectString()

                    ' Mail labels additionally require a non-empty Communication.Place, so
                    ' companies without a place are left out.
                    sSelectionFormula = "{Company.CompanyID} > 0 AND {Communication.Place} <>'' " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCompany

                Case "radCompanyCustom"

                    ' The custom layout has no compiled fallback and gets no font or translation
                    ' adjustments; it is used only when its file exists.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCompanyCustom.rpt")

                        Call sbrGetSelectString()

                        sSelectionFormula = "{Company.CompanyID} > 0 " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCompany

                    End If

            End Select

            ' Report, organization name and contact details, title, note and formula are all
            ' assigned before CrystalReportSetting is called.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()

            ' Saving after preview stores the title and note under the layout that was just
            ' previewed.
            Call sbrSaveParameter()

        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each combo's SelectedValue is converted to Short and zero means no filter, so choosing an
    ''' entry with value 0 removes that condition.
    ''' </summary>
    Private Sub sbrGetSelectString()

        If CType(fcbCountryWithCompany.SelectedValue, Short) = 0 Then
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & fcbCountryWithCompany.SelectedValue
        End If

        If CType(fcbFieldWithCompany.SelectedValue, Short) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & fcbFieldWithCompany.SelectedValue
        End If

        ' Matches the displayed text exactly; any text other than "Yes" or "No", including blank,
        ' leaves the discontinued status unfiltered.
        Select Case aynDisconCompany.Text

            Case "Yes"

                fsSelectByDisconCompany = " AND {Company.DisconCompany}=True "

            Case "No"

                fsSelectByDisconCompany = " AND {Company.DisconCompany}=False "

            Case Else

                fsSelectByDisconCompany = ""

        End Select

    End Sub

#End Region

End Class
