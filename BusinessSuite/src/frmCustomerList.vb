' Builds and previews customer list reports in a Crystal Reports viewer, with filters for country,
' field and discontinued status. Form_Load applies connection and licence settings, tooltips and
' translation, restores saved title and note for the default list type, and only then sets
' bNotInitialize so the radio-button handler can start switching list types. btnPreview_Click
' picks a report from sListBy: an organization-specific .rpt file on disk wins over the built-in
' report class. It rebuilds the filter fragments through sbrGetSelectString and joins them into a
' selection formula for the viewer. Last, it saves the title and note under a key for that list
' type.
Imports Business_Suite.mdiBusinessSuite
Imports EagleControlLibrary
Imports RalleTro
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Drawing.Printing

Public Class frmCustomerList
    Inherits System.Windows.Forms.Form
    Private clsEagle As New EagleClass()
    Private clsNebula As New NebulaClassLibrary.NebulaClass()
    Private clsMDI As New clsMDIClass()
    ''' <summary>
    ''' Each filter fragment is either empty or starts with " AND ", so it can be appended straight
    ''' after the organization clause of the selection formula.
    ''' </summary>
    Private fsSelectByCountryID, fsSelectByFieldID, fsSelectByDisconCustomer As String
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the chosen radio button. It is the Select Case key in btnPreview_Click and
    ''' part of the parameter key, so each list type keeps its own saved title and note.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable()
    ''' <summary>
    ''' Stays False until the end of Form_Load, so radio-button changes raised while the form loads
    ''' neither overwrite sListBy nor reapply parameters.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Replaced by btnPreview_Click on each preview and closed when the form closes.
    ''' </summary>
    Private rptTargetReport As New ReportDocument()
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
    Private MDI As New mdiBusinessSuite()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub sbrVariable()
        ' The title shows employee and organization only when MDI.DESIGN is set.
        If MDI.DESIGN Then
            Me.Text = "Emp:" & EMPLOYEE_ID & " - " & clsEagle.取組織名稱(ORGANIZATION_ID)
        End If
    End Sub
    Private Sub sbrApplyConfig()
        ' Report file names are prefixed with the organization ID padded to two digits; for ID 3
        ' the path ends in "03lsCustomerCustom.rpt". The custom option appears only when that file
        ' exists, matching the check in btnPreview_Click.
        If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerCustom.rpt") Then
            radCustomerCustom.Visible = True
        End If
        ' A ContactLic value of 0 hides the in-charge and mail-label list types; any other value
        ' shows them.
        If CByte(CONFIG_HASHTABLE("ContactLic")) = 0 Then
            radCustomerIncharge.Visible = False
            radCustomerMailLabel.Visible = False
        Else
            radCustomerIncharge.Visible = True
            radCustomerMailLabel.Visible = True
        End If
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' The value read here is later passed to the font call in btnPreview_Click for
            ' built-in reports.
            sFontName = .取選擇值("txtReportFontName", ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With
        ' Connection properties are set before LoadDataSet so the combo loads from the configured
        ' server and organization.
        With fcbCountryWithCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Master
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With
        With fcbFieldWithCustomer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Master
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With
        With crvReportViewer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            ' The stored option value is converted with CInt before being handed to the viewer as
            ' its date format.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", ORGANIZATION_ID))
        End With
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets a help tooltip on the control, then recurses only into controls whose exact type
    ''' appears in clsMDI.ContainerType, so nested controls inside those containers also get
    ''' tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
    Private Sub sbrApplyParameter()
        ' Passes the same organization, form and sListBy that sbrSaveParameter uses to build its
        ' keys.
        clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, "", sListBy, PARAMETER_HASHTABLE)
    End Sub
    Private Sub sbrSaveParameter()
        With clsNebula
            ' The key combines organization, form name, control name and sListBy, so switching
            ' list type keeps separate values. The hashtable is then written in full to
            ' PARAMETER_PATH.
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
        End With
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configuration runs first because the combos must have loaded their data before
        ' sbrGetSelectString reads their SelectedValue.
        sbrApplyConfig()
        If SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
        sListBy = "radCustomerDetail"
        sbrApplyParameter()
        aynDisconCustomer.LoadAllYesNo()
        sbrGetSelectString()
        ' Set last, after every step that can raise CheckedChanged during loading.
        bNotInitialize = True
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes the form's name from the shared open-form list, and releases the currently
        ' loaded report.
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
    End Sub
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Setting Width or Height here raises SizeChanged again, but the second pass finds the
        ' size already at the 1016 by 656 minimum and stops.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            radCustomerDetail.CheckedChanged, radCustomerCustom.CheckedChanged, radCustomerIncharge.CheckedChanged, radCustomerMailLabel.CheckedChanged
        ' The sender's Name becomes the new list type, and that type's saved title and note are
        ' applied.
        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub
    '-----------------------------------------
    ' User Define Menu Handling
    '-----------------------------------------
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel()
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText leaves the form unchanged. Otherwise the changed label is
            ' applied, and clsEagle is given TRANSLATE_DATASET again.
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp()
        Dim objListBoxItem As ListBox.ObjectCollection
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            objListBoxItem = .lstStatus.Items
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim htChooseReport As Hashtable = New Hashtable()
        With crvReportViewer
            Select Case sListBy
                Case "radCustomerDetail"
                    ' An organization .rpt file is loaded as is. Otherwise the previous report is
                    ' closed before the built-in class replaces it, and the viewer gets translated
                    ' text plus font, decimal and object settings gathered in htChooseReport.
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerDetail.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerDetail.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsCustomerDetail()
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
                        htChooseReport = clsMDI.換所有報告物件字型(htChooseReport, rptTargetReport, sFontName)
                        htChooseReport = clsMDI.換數目報告物件小數點(htChooseReport, rptTargetReport)
                        htChooseReport = clsEagle.維散列表_報告物件設定(htChooseReport, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), CChar(".")), 0, 0, 0, False)
                        .ReportObjectSetting = htChooseReport
                    End If
                    ' The filters are rebuilt just before use so they reflect the current combo
                    ' selections.
                    sbrGetSelectString()
                    ' For organization 3, country 5, no field and discontinued "No", this gives
                    ' "{Customer.CustomerID} >0 AND {Customer.OrganizationID}=3 AND
                    ' {Communication.CountryID} =5 AND {Customer.DisconCustomer}=False ".
                    sSelectionFormula = "{Customer.CustomerID} >0 AND {Customer.OrganizationID}=" & ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCustomer
                Case "radCustomerIncharge"
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerIncharge.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerIncharge.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsCustomerIncharge()
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
                        htChooseReport = clsMDI.換所有報告物件字型(htChooseReport, rptTargetReport, sFontName)
                        htChooseReport = clsMDI.換數目報告物件小數點(htChooseReport, rptTargetReport)
                        htChooseReport = clsEagle.維散列表_報告物件設定(htChooseReport, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), CChar(".")), 0, 0, 0, False)
                        .ReportObjectSetting = htChooseReport
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{Customer.CustomerID} >0 AND {Customer.OrganizationID}=" & ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCustomer
                Case "radCustomerMailLabel"
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerLabel.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerLabel.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsCustomerLabel()
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
                        htChooseReport = clsMDI.換所有報告物件字型(htChooseReport, rptTargetReport, sFontName)
                        htChooseReport = clsMDI.換數目報告物件小數點(htChooseReport, rptTargetReport)
                        htChooseReport = clsEagle.維散列表_報告物件設定(htChooseReport, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), CChar(".")), 0, 0, 0, False)
                        .ReportObjectSetting = htChooseReport
                    End If
                    sbrGetSelectString()
                    ' Mail labels also require a non-empty {Communication.Place}, so customers
                    ' without one are left out of the label run.
                    sSelectionFormula = "{Customer.CustomerID} >0 AND {Communication.Place} <>'' AND {Customer.OrganizationID}=" & ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCustomer
                Case "radCustomerCustom"
                    ' The custom list type has no built-in fallback; the filters and formula are
                    ' set only when the organization's file exists.
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerCustom.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsCustomerCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Customer.CustomerID} >0 AND {Customer.OrganizationID}=" & ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconCustomer
                    End If
            End Select
            ' Report, heading text and formula are all assigned before CrystalReportSetting is
            ' called, and parameters are saved only after the viewer has been set up.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
            sbrSaveParameter()
        End With
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the three filter fragments used by every selection formula.
    ''' </summary>
    Private Sub sbrGetSelectString()
        ' Prepare all of needed Select String together
        If CShort(fcbCountryWithCustomer.SelectedValue) = 0 Then
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithCustomer.SelectedValue)
        End If
        ' The field filter follows the same rule: 0 means no filter.
        If CShort(fcbFieldWithCustomer.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithCustomer.SelectedValue)
        End If
        ' Only the exact texts "Yes" and "No" add a DisconCustomer clause; any other text,
        ' including an empty one, applies no filter on discontinued customers.
        Select Case aynDisconCustomer.Text
            Case "Yes"
                fsSelectByDisconCustomer = " AND {Customer.DisconCustomer}=True "
            Case "No"
                fsSelectByDisconCustomer = " AND {Customer.DisconCustomer}=False "
            Case Else
                fsSelectByDisconCustomer = ""
        End Select
    End Sub
End Class
