' Shows user listings in a Crystal report viewer, with three modes: user access, access level, and
' an optional per-organization custom report. Form_Load pushes connection settings into the helper
' objects and controls, restores saved parameters for the current mode and builds the
' discontinued-person filter. Only after that does the radio handler react. btnPreview rebuilds
' rptTargetReport and builds a selection formula from the organization combo and that filter, then
' saves the title and note back to the parameter file. The members share state through sListBy,
' fsSelectByDisconPerson and rptTargetReport.
Option Strict On
Option Explicit On

Imports System.Math
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports RalleTro
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports Business_Suite.mdiBusinessSuite
Partial Public Class frmUserList
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    Private fsSelectByOrganizationID As String
    Private fsSelectByDisconPerson As String
    Private sSelectionFormula As String
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Becomes True only at the end of Form_Load, so radio CheckedChanged events raised while the
    ''' form is being set up are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private bPaidLicense As Boolean
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Starts as an empty document so that the first btnPreview_Click and Form_Closing can Close
    ''' and Dispose it without a Nothing check.
    ''' </summary>
    Private rptTargetReport As New ReportDocument ''assign the last one as empty report
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
    ''' <summary>
    ''' Set from outside this class; when True, the user-list formulas also include rows whose
    ''' UserLevel is global.
    ''' </summary>
    Friend rbGlobalUser As Boolean
    Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#Region " PRIVATE SUB "
  Private Sub sbrVariable()
    If DESIGN Then
      Me.Text = "Emp:" & CStr(EMPLOYEE_ID) & " - " & clsEagle.取組織名稱(ORGANIZATION_ID)
    End If

  End Sub
  Private Sub sbrApplyConfig()

    ''Show custom report if found
    If IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsUserCustom.rpt") Then
      radUserCustom.Visible = True
    End If


    '' assign the changable data
    With clsEagle
      .ServerName = SERVER_NAME
      .Database = DATABASE
      .UserID = USER_ID
      .Password = PASSWORD
      .Translate = TRANSLATE_DATASET
      sFontName = .取選擇值("txtReportFontName", ORGANIZATION_ID)

      ' bPaidLicense is True only when at least one license value is above 1 or design mode is on,
      ' and the nested check also returns True. CByte throws if a license value is not numeric or
      ' lies outside 0 to 255.
      If CByte(CONFIG_HASHTABLE("PurchasingLic")) > 1 Or CByte(CONFIG_HASHTABLE("InvoicingLic")) > 1 Or CByte(CONFIG_HASHTABLE("WarehousingLic")) > 1 Or CByte(CONFIG_HASHTABLE("ProductSaleLic")) > 1 Or CByte(CONFIG_HASHTABLE("FinanceToolLic")) > 1 Or CByte(CONFIG_HASHTABLE("ContactLic")) > 1 Or CBool(CONFIG_HASHTABLE("Design Mode")) Then
        ''Checking Purchasing or Designer's global right
        If .取用戶全球權限(.取員工人物證(EMPLOYEE_ID)) Then
          bPaidLicense = True
        Else
          bPaidLicense = False
        End If
      Else
        bPaidLicense = False
      End If

    End With


    With clsMDI
      .ServerName = SERVER_NAME
      .Database = DATABASE
      .UserID = USER_ID
      .Password = PASSWORD
      .HelpTipDataSet = HELPTIP_DATASET
    End With
    With crvReportViewer
      .ServerName = SERVER_NAME
      .Database = DATABASE
      .UserID = USER_ID
      .Password = PASSWORD
      .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", ORGANIZATION_ID))
    End With
    With fcbOrganization
      .ServerName = SERVER_NAME
      .Database = DATABASE
      .UserID = USER_ID
      .Password = PASSWORD
      .DisplayField = FieldComboBox.eField.CompanyNameBranch
      .FindByDiscon = FieldComboBox.eBoolean.All
      .DisplayField = FieldComboBox.eField.CompanyNameBranch
      ' Runs after the connection properties are set and before SelectedValue, so the current
      ' organization can be selected from the loaded list.
      .LoadDataSet()
      .SelectedValue = ORGANIZATION_ID

      ' Without a paid license the combo is locked on ORGANIZATION_ID, so previews can only filter
      ' by the current organization.
      If bPaidLicense Then
        .Enabled = True
      Else
        .Enabled = False
      End If

    End With

  End Sub
  Private Sub sbrControlSetting()
    For Each ctlForm In Me.Controls
      sbrScanControl(ctlForm)
    Next

  End Sub
  Private Sub sbrScanControl(ByVal ctlAllControl As Control)
    Dim infControl As Control = ctlAllControl

    ' Every control gets a tooltip, containers included, before its children are scanned.
    ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, infControl.Name)))

    ' Recursion goes only into controls whose exact type is listed in clsMDI.ContainerType;
    ' children of any other control type get no tooltip.
    If Array.IndexOf(clsMDI.ContainerType, infControl.GetType) >= 0 Then
      For Each ctlContainer In infControl.Controls
        sbrScanControl(ctlContainer)
      Next
    End If
    infControl = Nothing
  End Sub
  Private Sub sbrApplyParameter()
    With clsMDI
      '' get user last time input stored in the parameter and apply
      .用表格物件最後設定值(ORGANIZATION_ID, Me, "", sListBy, PARAMETER_HASHTABLE)
    End With
  End Sub
  Private Sub sbrSaveParameter()
    With clsNebula
      ' The key includes sListBy, so each list mode keeps its own title and note; the whole table
      ' is then written to PARAMETER_PATH.
      .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
      .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
      .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
    End With

  End Sub
#End Region

#Region " MPLEMENT CONTROL "
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Must run first, because it sets the connection and Translate values on clsEagle that the
      ' tooltip and translation steps below use.
      Call sbrApplyConfig()
      If SHOW_TOOL_TIP = True Then
        Call sbrControlSetting()
      End If

      Call clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

      ' sListBy is set before sbrApplyParameter because that call receives it; the form always
      ' opens in user-access mode.
      sListBy = "radUserAccess"
      Call sbrApplyParameter()
      ' The Yes/No items are loaded before sbrGetSelectString reads aynDisconPerson.Text.
      aynDisconPerson.LoadAllYesNo()
      Call sbrGetSelectString()
      bNotInitialize = True


  End Sub
  Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Takes the form's name out of the shared open-form list, then closes and disposes the last
    ' report document.
    FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    rptTargetReport.Close()
    rptTargetReport.Dispose()

  End Sub
  Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
    ' Enforces a minimum size of 1016 by 656 by snapping back on every resize.
    If Me.Width < 1016 Then
      Me.Width = 1016
    End If
    If Me.Height < 656 Then
      Me.Height = 656
    End If

  End Sub

  Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUserAccess.CheckedChanged, radAccessLevel.CheckedChanged, radUserCustom.CheckedChanged
    If bNotInitialize Then
      ' The radio button's Name becomes the mode string that btnPreview_Click matches in its
      ' Select Case, so renaming a button changes which branch runs.
      sListBy = CType(sender, RadioButton).Name
      sbrApplyParameter()
    End If
  End Sub

  Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
    Dim infChangeLabel As New frmChangeLabel

    With infChangeLabel
      .rfrmScannedForm = Me
      .ShowDialog()
      ' An empty rsNewText is treated as no change; otherwise the affected controls are
      ' retranslated and clsEagle is given the translation dataset again.
      If .rsNewText <> "" Then
        clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
        clsEagle.Translate = TRANSLATE_DATASET
      End If
    End With
    infChangeLabel.Dispose()

  End Sub
  Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
    Dim infHelp As New frmHelp
    Dim lstStatusItem As Windows.Forms.ListBox.ObjectCollection

    With infHelp
      clsEagle.讀幫助(Me.Name, Me.Name)
      .txtHelpTitle.Text = clsEagle.psHelpTipTitle
      .txtHelpNote.Text = clsEagle.psHelpTipNote
      lstStatusItem = .lstStatus.Items
      lstStatusItem = Nothing

      .ShowDialog()
    End With
    infHelp.Dispose()
  End Sub
  Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
    ' A fresh local table on each preview; it shadows the field of the same name, so object
    ' settings never carry over between previews.
    Dim htReportObjectSetting As New Hashtable
    ' The previous document is released before a new one replaces it.
    rptTargetReport.Close()
    rptTargetReport.Dispose()
    rptTargetReport = New ReportDocument
    With crvReportViewer
      Select Case sListBy
        Case "radUserAccess"
          ' An organization file overrides the built-in report; when it is used, ReportObjectText
          ' and ReportObjectSetting are not assigned in this call.
          If IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsUserAccess.rpt") Then
            rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsUserAccess.rpt")
          Else
            rptTargetReport = New Business_Suite.lsUserAccess
            .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
            '埴報告物件字型 
            htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
            '埴報告物件小數點 
            htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
            htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)

            .ReportObjectSetting = htReportObjectSetting
          End If
          Call sbrGetSelectString()
          If rbGlobalUser = True Then
            ' For example, with organization 5 and the filter set to Yes, this gives
            ' "({UserLevel.OrganizationID}=5 AND {Person.DisconPerson}=True ) OR
            ' {UserLevel.IsGlobal}=True".
            sSelectionFormula = "({UserLevel.OrganizationID}=" & CStr(fcbOrganization.SelectedValue) & fsSelectByDisconPerson & ") OR {UserLevel.IsGlobal}=True"
          Else
            sSelectionFormula = "({UserLevel.OrganizationID}=" & CStr(fcbOrganization.SelectedValue) & fsSelectByDisconPerson & ") "
          End If
        Case "radAccessLevel"
          If IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccessLevel.rpt") Then
            rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccessLevel.rpt")
          Else
            rptTargetReport = New Business_Suite.lsAccessLevel
            .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
            '埴報告物件字型 
            htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
            '埴報告物件小數點 
            htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
            htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)

            .ReportObjectSetting = htReportObjectSetting
          End If
          Call sbrGetSelectString()
          ' The access-level formula uses neither the organization nor the discontinued-person
          ' filter.
          sSelectionFormula = "{Form.FormID} >0 AND {Form.HideMenu}=False"
        Case "radUserCustom"
          ' When the file is absent, rptTargetReport stays the empty document created above and
          ' sSelectionFormula keeps the value from the previous preview.
          If IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsUserCustom.rpt") Then
            rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsUserCustom.rpt")
            Call sbrGetSelectString()
            If rbGlobalUser = True Then
              sSelectionFormula = "({UserLevel.OrganizationID}=" & CStr(fcbOrganization.SelectedValue) & fsSelectByDisconPerson & ") OR {UserLevel.IsGlobal}=True"
            Else
              sSelectionFormula = "({UserLevel.OrganizationID}=" & CStr(fcbOrganization.SelectedValue) & fsSelectByDisconPerson & ") "
            End If
          End If
      End Select
      ' Shared by all three modes; CrystalReportSetting is called only after every viewer property
      ' has been assigned.
      .ReportName = rptTargetReport
      .Company = clsEagle.取組織名稱(ORGANIZATION_ID)
      .Address = clsEagle.取組織位置聯絡(ORGANIZATION_ID)
      .Title = txtReportTitle.Text
      .Remark = txtReportNote.Text
      .SelectionFormula = sSelectionFormula
      .CrystalReportSetting()
      ' The title and note are saved only when a preview is run, not when the form closes.
      Call sbrSaveParameter()
    End With

  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub
#End Region

#Region " SELECTION FORMULA "
  Private Sub sbrGetSelectString()

    ' Compares the displayed text exactly; any other text, including blank, means no filter. Each
    ' fragment starts with a space so it can be appended straight after the organization test.
    Select Case aynDisconPerson.Text
      Case "Yes"
        fsSelectByDisconPerson = " AND {Person.DisconPerson}=True "
      Case "No"
        fsSelectByDisconPerson = " AND {Person.DisconPerson}=False "
      Case Else
        fsSelectByDisconPerson = ""
    End Select

  End Sub
#End Region

End Class
