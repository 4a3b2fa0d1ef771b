' Lets the user choose one of up to four employee list reports, filter it by country, department,
' title and discontinued status, and preview it in the crvReportViewer control. Form_Load runs
' sbrApplyConfig to pass connection settings from mdiBusinessSuite to the helper objects, combos
' and viewer. It then sets sListBy to the detail report, so sbrApplyParameter restores that
' report's saved title and note. btnPreview_Click loads an organization-specific .rpt file if one
' exists, or a built-in report class if not. It appends the filter fragments that
' sbrGetSelectString keeps in fields, hands everything to the viewer and saves the title and note.
' bNotInitialize stays False until Form_Load ends, so change events raised during setup do
' nothing.
Option Explicit On 

Imports System
Imports System.IO
Imports System.Drawing
Imports System.Resources
Imports System.Collections
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.Data.DataRelation

Public Class frmEmployeeList
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------
    'Objects
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    '-----------------------------------------------------------------------------
    'Variables
    Private fsSelectByCountryID, fsSelectByDepartmentID, fsSelectByTitleID, fsSelectByDisconEmployee As String
    ''' <summary>
    ''' sListBy holds the Name of the chosen radio button; it selects the branch in btnPreview_Click
    ''' and is part of the key for saved title and note values.
    ''' </summary>
    Private sSelectionFormula, sListBy As String
    ''' <summary>
    ''' Read from configuration in sbrApplyConfig and applied only to the built-in report classes in
    ''' btnPreview_Click.
    ''' </summary>
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable

    'Variable for initialize report action and list action
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    '------------------------------------------------------------------------------
    'Crystal Report

    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Reused by Load when an override .rpt file exists, otherwise closed, disposed and replaced by
    ''' a new built-in report instance on each preview.
    ''' </summary>
    Private rptTargetReport As New ReportDocument

    Private objReportObject As ReportObject
    'Object TextObject - Find Variable usage with CORL
    Private objTextObject As TextObject
    'Object FieldObject - Find Field Length
    Private objFieldObject As FieldObject
    'Object BlobFieldObject - Find Field Color
    Private objBlobFieldObject As BlobFieldObject
    'Object LineObject - Find Line Width
    Private objLineObject As LineObject

    ''' <summary>
    ''' Custom format for dtePositionAsAt, taken from the organization's dfbDateFormat setting.
    ''' </summary>
    Private sDateFormat As String

    Private MDI As New mdiBusinessSuite

    '------------------------------------------------------------------------------
    Private Sub sbrVariable()

        ' Only in design mode is the caption replaced with the employee ID and the value from
        ' 取組織名稱 for the current organization.
        If mdiBusinessSuite.DESIGN = True Then
            Text = "Emp" & ":" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrApplyConfig()

        '----------------------------------------------------------------------------------------------------
        If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeCustom.rpt") = True Then radEmployeeCustom.Visible = True
        '----------------------------------------------------------------------------------------------------
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE("ContactLic")) = 0 Then radEmployeeMailLabel.Visible = False Else radEmployeeMailLabel.Visible = True
        '----------------------------------------------------------------------------------------------------
        Dim oEagle As EagleClass = clsEagle
        ' Connection settings are assigned first so that the 取選擇值 calls later in this block run on
        ' the configured clsEagle instance.
        With oEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        ' Clears only the local alias; the field clsEagle keeps every setting made above.
        oEagle = Nothing

        '----------------------------------------------------------------------------------------------------
        Dim oMDI As clsMDIClass = clsMDI
        With oMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        oMDI = Nothing

        'Load combo
        With fcbDepartmentWithEmployee
            ' Each combo first loads with FindByDiscon set to OptionNo;
            ' aynDisconEmployee_SelectedIndexChanged reloads it later with Yes, No or All.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = fcbDepartmentWithEmployee.eField.DepartmentName
            .FindByDiscon = fcbDepartmentWithEmployee.eBoolean.OptionNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = fcbDepartmentWithEmployee.eField.DepartmentName
            .LoadDataSet()
        End With
        ' The as-at picker shows dates in the organization's configured format rather than the
        ' system default.
        dtePositionAsAt.CustomFormat = sDateFormat
        With fcbTitleWithEmployee
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = fcbTitleWithEmployee.eField.TitleName
            .FindByDiscon = fcbTitleWithEmployee.eBoolean.OptionNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = fcbTitleWithEmployee.eField.TitleName
            .LoadDataSet()
        End With

        'Load combo
        With fcbCountryWithEmployee
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = fcbCountryWithEmployee.eField.CountryName
            .FindByDiscon = fcbCountryWithEmployee.eBoolean.OptionNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = fcbCountryWithEmployee.eField.CountryName
            .LoadDataSet()
        End With
        'Apply control config
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The setting is converted with CInt, so a non-numeric configuration value raises an
            ' exception here and stops the rest of form loading.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrControlSetting()

        ' ctlForm is a field used as the loop variable; only top-level controls are visited here,
        ' and sbrScanControl goes down into containers.
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        Dim ctlTempControl As Control

        ctlTempControl = ctlAllControl

        'Load tooltips
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, ctlTempControl.Name)))

        ' Array.IndexOf compares Type objects exactly, so only controls whose runtime type is
        ' listed in ContainerType are searched; a subclass of a listed type is not searched.
        If Array.IndexOf(clsMDI.ContainerType, ctlTempControl.GetType()) >= 0 Then
            ' The shared ctlContainer field is overwritten by the recursive call, but each For
            ' Each has its own enumerator, so the outer loop still visits every child.
            For Each ctlContainer In ctlTempControl.Controls

                sbrScanControl(ctlContainer)

            Next
        End If
        ctlTempControl = Nothing

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrApplyParameter()

        ' Must run after sListBy is set, because the saved values it restores are chosen per
        ' report type.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrSaveParameter()

        Dim oNebula As NebulaClassLibrary.NebulaClass = clsNebula
        With oNebula
            ' The key combines organization, form name, control name and sListBy, so each report
            ' choice keeps its own title and note; the whole hashtable is then written to
            ' PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
        oNebula = Nothing

    End Sub
    '------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Configuration must come first, because it loads the combos and sets the date format
        ' before translation and parameter restore.
        sbrApplyConfig()

        '---------------------------------------------------------------------------------------------------------------------------------------------
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        '---------------------------------------------------------------------------------------------------------------------------------------------
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        '---------------------------------------------------------------------------------------------------------------------------------------------
        'Variable for storing string for finding report 
        sListBy = "radEmployeeDetail"
        ' sListBy is set to the detail report just above, so the title and note restored here
        ' belong to that report.
        sbrApplyParameter()

        'Load aynDisconEmployee
        aynDisconEmployee.LoadAllYesNo()

        ' Builds the filter fragments once from the starting combo values, so the fields are not
        ' left unset before the first preview.
        sbrGetSelectString()

        '----------------------------------------------------------------------------------------------------
        bNotInitialize = True

    End Sub
    '------------------------------------------------------------------------------
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' ArrayList.Remove does nothing when the name is absent, so closing never fails here.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub
    '------------------------------------------------------------------------------
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Enforces a minimum size of 1016 by 656; resizing back raises SizeChanged again, but the
        ' second time neither condition holds.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If
        If Me.Height < 656 Then
            Me.Height = 656
        End If

    End Sub
    '------------------------------------------------------------------------------
    Private Sub aynDisconEmployee_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynDisconEmployee.SelectedIndexChanged

        Dim sDiscon As String

        ' Skipped until Form_Load has finished, so the events raised while LoadAllYesNo fills the
        ' combo do not reload the filter combos.
        If bNotInitialize = True Then

            ' The Yes/No text maps to the combo filter: "Yes" gives OptionYes, "No" gives
            ' OptionNo, and any other text, including blank, gives OptionAll; each combo is then
            ' reloaded.
            With fcbCountryWithEmployee

                .DisplayField = fcbCountryWithEmployee.eField.CountryName
                sDiscon = aynDisconEmployee.Text
                If sDiscon = "Yes" Then
                    .FindByDiscon = fcbCountryWithEmployee.eBoolean.OptionYes
                ElseIf sDiscon = "No" Then
                    .FindByDiscon = fcbCountryWithEmployee.eBoolean.OptionNo
                Else
                    .FindByDiscon = fcbCountryWithEmployee.eBoolean.OptionAll
                End If
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .DisplayField = fcbCountryWithEmployee.eField.CountryName
                .LoadDataSet()
            End With

            ' Same mapping as for the country combo, applied to the department list.
            With fcbDepartmentWithEmployee

                .DisplayField = fcbDepartmentWithEmployee.eField.DepartmentName
                sDiscon = aynDisconEmployee.Text
                If sDiscon = "Yes" Then
                    .FindByDiscon = fcbDepartmentWithEmployee.eBoolean.OptionYes
                ElseIf sDiscon = "No" Then
                    .FindByDiscon = fcbDepartmentWithEmployee.eBoolean.OptionNo
                Else
                    .FindByDiscon = fcbDepartmentWithEmployee.eBoolean.OptionAll
                End If
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .DisplayField = fcbDepartmentWithEmployee.eField.DepartmentName
                .LoadDataSet()
            End With

            ' Same mapping again, applied to the title list.
            With fcbTitleWithEmployee

                .DisplayField = fcbTitleWithEmployee.eField.TitleName
                sDiscon = aynDisconEmployee.Text
                If sDiscon = "Yes" Then
                    .FindByDiscon = fcbTitleWithEmployee.eBoolean.OptionYes
                ElseIf sDiscon = "No" Then
                    .FindByDiscon = fcbTitleWithEmployee.eBoolean.OptionNo
                Else
                    .FindByDiscon = fcbTitleWithEmployee.eBoolean.OptionAll
                End If
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .DisplayField = fcbTitleWithEmployee.eField.TitleName
                .LoadDataSet()
            End With

        End If

    End Sub
    '------------------------------------------------------------------------------
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radEmployeeDetail.CheckedChanged, radEmployeeMailLabel.CheckedChanged, radEmployeeByPosition.CheckedChanged, radEmployeeCustom.CheckedChanged

        ' Shared by all four report radio buttons; the sender's Name becomes sListBy and drives
        ' every later choice of report and saved parameter.
        If bNotInitialize = True Then
            'Get the name of selected report
            sListBy = CType(sender, RadioButton).Name

            'Clear combobox of Country if report by position is selected
            If sListBy = "radEmployeeByPosition" Then
                ' Setting the country to 0 makes sbrGetSelectString produce no country fragment;
                ' the by-position formula also leaves the country fragment out.
                fcbCountryWithEmployee.SelectedValue = 0
                fcbCountryWithEmployee.Enabled = False
                dtePositionAsAt.Enabled = True
            Else
                fcbCountryWithEmployee.Enabled = True
                dtePositionAsAt.Enabled = False
            End If
            ' Restores the title and note saved for the report that was just chosen.
            sbrApplyParameter()
        End If

    End Sub
    '------------------------------------------------------------------------------
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim FormChangeLabel As New frmChangeLabel

        With FormChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            'If new text is entered, then label will be translated. If not, no translation will be processed
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' clsEagle.Translate is set again from TRANSLATE_DATASET after the affected
                ' controls have been translated.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        ' Forms shown with ShowDialog are not disposed when they close, so it is done explicitly.
        FormChangeLabel.Dispose()

    End Sub
    '------------------------------------------------------------------------------
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim FormHelp As New frmHelp

        With FormHelp

            ' Fills psHelpTipTitle and psHelpTipNote, which are read on the next two lines, so
            ' this call must come first.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            'Assign Status Data
            Dim objStatusCollection As System.Windows.Forms.ListBox.ObjectCollection = .lstStatus.Items
            objStatusCollection = Nothing

            .ShowDialog()
        End With
        ' Disposed explicitly for the same reason as the change-label dialog.
        FormHelp.Dispose()

    End Sub
    '------------------------------------------------------------------------------
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Starts empty on each click and is passed through three calls, each returning the updated
        ' table, before it becomes the viewer's ReportObjectSetting.
        Dim htDefaultFontSetting As New Hashtable

        With crvReportViewer

            ' File names follow the pattern EAGLE_PROGRAM_DIRECTORY + organization ID padded to
            ' two digits + report name; for example, organization 5 gives
            ' "05lsEmployeeDetail.rpt", while 123 stays "123".
            Select Case sListBy
                Case "radEmployeeDetail"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeDetail.rpt") = True Then
                        ' On the file path, the translation, font, decimal and object settings
                        ' below are not applied; the file is used as it stands.
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeDetail.rpt")
                    Else
                        ' The previous document is closed and disposed before the field is
                        ' replaced, so the old instance is released.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsEmployeeDetail

                        'Apply Translation
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        'Apply the font setting
                        htDefaultFontSetting = clsMDI.換所有報告物件字型(htDefaultFontSetting, rptTargetReport, sFontName)

                        'Apply the decimal place setting
                        htDefaultFontSetting = clsMDI.換數目報告物件小數點(htDefaultFontSetting, rptTargetReport)

                        'Load Report Object Setting and store it into variable
                        htDefaultFontSetting = clsEagle.維散列表_報告物件設定(htDefaultFontSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htDefaultFontSetting
                    End If

                    sbrGetSelectString()
                    ' Example: organization 3, country 7, department and title 0, Yes/No "No"
                    ' gives "{Employee.OrganizationID} =3 AND {Employee.EmployeeID} > 0  AND
                    ' {Communication.CountryID} =7 AND {Employee.DisconEmployee}=False ".
                    sSelectionFormula = "{Employee.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & " AND {Employee.EmployeeID} > 0 " & fsSelectByCountryID & fsSelectByDepartmentID & fsSelectByTitleID & fsSelectByDisconEmployee

                Case "radEmployeeByPosition"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeByPosition.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeByPosition.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsEmployeeByPosition

                        'Apply Translation
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)

                        'Apply the font setting
                        htDefaultFontSetting = clsMDI.換所有報告物件字型(htDefaultFontSetting, rptTargetReport, sFontName)

                        'Apply the decimal place setting
                        htDefaultFontSetting = clsMDI.換數目報告物件小數點(htDefaultFontSetting, rptTargetReport)

                        'Load Report Object Setting and store it into variable
                        htDefaultFontSetting = clsEagle.維散列表_報告物件設定(htDefaultFontSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htDefaultFontSetting

                    End If


                    sbrGetSelectString()
                    ' Leaves out the country fragment, keeps only current positions, and requires
                    ' the as-at date to fall between PositionWEFrom and PositionWETill; the date
                    ' is turned into text by the current culture's short date format, and .Date
                    ' removes the time part.
                    sSelectionFormula = "{JobPosition.OldPosition} =False AND {Employee.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & " AND {Employee.EmployeeID} > 0 " & fsSelectByDepartmentID & fsSelectByTitleID & fsSelectByDisconEmployee & " AND ({JobPosition.PositionWEFrom} <= #" & dtePositionAsAt.Value.Date & "# AND {JobPosition.PositionWETill} >= #" & dtePositionAsAt.Value.Date & "#) "

                    ' The IssueDate shown in report
                    .IssueDate = dtePositionAsAt.Text

                Case "radEmployeeMailLabel"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeLabel.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeLabel.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsEmployeeLabel
                        'Apply translation
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        'Apply the font setting
                        htDefaultFontSetting = clsMDI.換所有報告物件字型(htDefaultFontSetting, rptTargetReport, sFontName)

                        'Apply the decimal place setting
                        htDefaultFontSetting = clsMDI.換數目報告物件小數點(htDefaultFontSetting, rptTargetReport)

                        'Load Report Object Setting and store it into variable
                        htDefaultFontSetting = clsEagle.維散列表_報告物件設定(htDefaultFontSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htDefaultFontSetting

                    End If

                    sbrGetSelectString()
                    ' Mail labels include only employees whose Communication.Place is not empty,
                    ' on top of the usual filters.
                    sSelectionFormula = "{Communication.Place} <>'' AND {Employee.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & " AND {Employee.EmployeeID} > 0 " & fsSelectByCountryID & fsSelectByDepartmentID & fsSelectByTitleID & fsSelectByDisconEmployee

                Case "radEmployeeCustom"
                    ' The custom report has no built-in class, so it can only come from the file;
                    ' the radio button is shown only when sbrApplyConfig found this file.
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeCustom.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsEmployeeCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Employee.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & " AND {Employee.EmployeeID} > 0 " & fsSelectByCountryID & fsSelectByDepartmentID & fsSelectByTitleID & fsSelectByDisconEmployee
                    End If

            End Select

            ' The viewer receives the document, organization text, title, note and formula, and
            ' CrystalReportSetting then applies them.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula

            .CrystalReportSetting()
            ' Title and note are saved after each preview, so they are restored the next time this
            ' report type is chosen.
            sbrSaveParameter()
        End With

    End Sub
    '------------------------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub
    '------------------------------------------------------------------------------
    Private Sub sbrGetSelectString()

        Dim sDisconEmp As String

        '----------------------------------------------------------------------------------------------------
        'get select string for country combobox
        If CShort(fcbCountryWithEmployee.SelectedValue) = 0 Then
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithEmployee.SelectedValue)
        End If
        '----------------------------------------------------------------------------------------------------
        'get select string for department combobox
        If CShort(fcbDepartmentWithEmployee.SelectedValue) = 0 Then
            fsSelectByDepartmentID = ""
        Else
            fsSelectByDepartmentID = " AND {JobPosition.DepartmentID} =" & CStr(fcbDepartmentWithEmployee.SelectedValue)
        End If
        '----------------------------------------------------------------------------------------------------
        'get select string for title combobox
        If CShort(fcbTitleWithEmployee.SelectedValue) = 0 Then
            fsSelectByTitleID = ""
        Else
            fsSelectByTitleID = " AND {JobPosition.TitleID} =" & CStr(fcbTitleWithEmployee.SelectedValue)
        End If
        '----------------------------------------------------------------------------------------------------
        'get select string for left employee combobox

        sDisconEmp = aynDisconEmployee.Text
        ' "Yes" keeps only discontinued employees, "No" only current ones, and any other text adds
        ' no condition.
        If sDisconEmp = "Yes" Then
            fsSelectByDisconEmployee = " AND {Employee.DisconEmployee}=True "
        Else
            If sDisconEmp = "No" Then
                fsSelectByDisconEmployee = " AND {Employee.DisconEmployee}=False "
            Else
                fsSelectByDisconEmployee = ""
            End If
        End If

    End Sub

End Class
