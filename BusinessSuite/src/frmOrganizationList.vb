' Lets the user pick a list type (organization detail, mail label or a per-organization custom
' layout), filter by country, field and a yes/no DisconOrganization choice, and preview the result
' as a Crystal report in crvReportViewer. Form_Load configures the helper classes and controls,
' restores saved title and note for the current list type, builds the filter fragments, and only
' then sets bNotInitialize so radio-button changes start reloading parameters. btnPreview_Click
' chooses a report, turns the filter fragments into a selection formula, hands everything to the
' viewer, and saves the title and note back to the parameter file. The filter fragments, sListBy
' and rptTargetReport are form fields shared across these steps.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports RalleTro
Imports NebulaClassLibrary
Partial Public Class frmOrganizationList
   Inherits System.Windows.Forms.Form
 
   '-----------------------------------------------------------
   '宣告Eagle的Class體
   '-----------------------------------------------------------
   Dim clsEagle As New EagleClass
   ''' <summary>
   ''' clsEagle, clsNebula and clsMDI live for the whole form; clsEagle and clsMDI get their
   ''' connection settings in sbrApplyConfig, before other methods use them.
   ''' </summary>
   Dim clsNebula As New NebulaClass
   Dim clsMDI As New clsMDIClass

   '-----------------------------------------------------------
   '宣告Report可能用到的變數
   '-----------------------------------------------------------
   Dim fsSelectByCountryID, fsSelectByFieldID, fsSelectByDisconOrganization, sSelectionFormula, sListBy As String
   ''' <summary>
   ''' Font name read once at load and applied to every object of a built-in report in
   ''' btnPreview_Click.
   ''' </summary>
   Dim sFontName As String
   Dim htReportObjectSetting As New Hashtable
   ''' <summary>
   ''' Stays False until the end of Form_Load, so CheckedChanged events raised while the form is
   ''' still being set up do not overwrite sListBy or reapply parameters.
   ''' </summary>
   Dim bNotInitialize As Boolean
   Dim bCustomReport As Boolean
   Dim ctlForm, ctlContainer As Control
   ''' <summary>
   ''' Holds the report currently being previewed; it is replaced, or reloaded from a file, on each
   ''' preview and closed and disposed when the form closes.
   ''' </summary>
   Dim rptTargetReport As New ReportDocument

   '-----------------------------------------------------------
   '通用Report物件變數
   '-----------------------------------------------------------
   Dim objReportObject As ReportObject
   Dim objTextObject As TextObject
   Dim objFieldObject As FieldObject
   Dim objBlobFieldObject As BlobFieldObject
   Dim objLineObject As LineObject

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

   End Sub

   Dim MDI As New mdiBusinessSuite

   Private Sub sbrVariable()
      If mdiBusinessSuite.DESIGN Then
         ' Only in design mode does the caption show the employee and organization, so the caption
         ' reflects who is logged in.
         Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
      End If
   End Sub

   Private Sub sbrApplyConfig()
      ' Custom report files are per organization: the ID is padded to two digits, so ID 5 looks
      ' for "05lsOrganizationCustom.rpt" in the program directory. The custom option stays hidden
      ' unless that file exists.
      If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationCustom.rpt") Then
         radOrganizationCustom.Visible = True
      End If
      ' A ContactLic config value of 0 hides the mail-label option; any other value shows it.
      If CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then
         radOrganizationMailLabel.Visible = False
      Else
         radOrganizationMailLabel.Visible = True
      End If

      '-----------------------------------------------------------
      '初始化Eagle的Class體
      '-----------------------------------------------------------
      With clsEagle
         .ServerName = mdiBusinessSuite.SERVER_NAME
         .Database = mdiBusinessSuite.DATABASE
         .UserID = mdiBusinessSuite.USER_ID
         .Password = mdiBusinessSuite.PASSWORD
         .Translate = mdiBusinessSuite.TRANSLATE_DATASET
         ' The report font comes from a per-organization setting read through clsEagle once its
         ' connection properties are set.
         sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
      End With

      With clsMDI
         .ServerName = mdiBusinessSuite.SERVER_NAME
         .Database = mdiBusinessSuite.DATABASE
         .UserID = mdiBusinessSuite.USER_ID
         .Password = mdiBusinessSuite.PASSWORD
         .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
      End With

      '-----------------------------------------------------------
      '初始化"國家"控制項
      '-----------------------------------------------------------
      With fcbCountryWithOrganization
         .ServerName = mdiBusinessSuite.SERVER_NAME
         .Database = mdiBusinessSuite.DATABASE
         .UserID = mdiBusinessSuite.USER_ID
         .Password = mdiBusinessSuite.PASSWORD
         .DisplayField = EagleControlLibrary.FieldComboBox.eField.Country
         ' 指定要顯示的欄位
         .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterAndClientFieldID
         ' 指定事業體群組(Master顯示所屬客戶,Client顯示所有客戶)
         .FindByMasterORGANIZATION_IDs = -2
         ' 指定顯示的國家體
         .DisplayField = EagleControlLibrary.FieldComboBox.eField.Country
         ' The country list is loaded only after its connection, display field and group filter
         ' have been assigned.
         .LoadDataSet()
      End With

      '-----------------------------------------------------------
      '初始化"產業"控制項
      '-----------------------------------------------------------
      With fcbFieldWithOrganization
         .ServerName = mdiBusinessSuite.SERVER_NAME
         .Database = mdiBusinessSuite.DATABASE
         .UserID = mdiBusinessSuite.USER_ID
         .Password = mdiBusinessSuite.PASSWORD
         .DisplayField = EagleControlLibrary.FieldComboBox.eField.Field
         ' 指定要顯示的欄位
         .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterAndClientFieldID
         ' 指定事業體群組(Master顯示所屬客戶,Client顯示所有客戶)
         .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID ' 指定顯示事業體
         .DisplayField = EagleControlLibrary.FieldComboBox.eField.Field
         ' Unlike the country list, the field list is limited to the current organization's ID.
         .LoadDataSet()
      End With

      '-----------------------------------------------------------
      '初始化"報表功能"控制項
      '-----------------------------------------------------------
      With crvReportViewer
         .ServerName = mdiBusinessSuite.SERVER_NAME
         .Database = mdiBusinessSuite.DATABASE
         .UserID = mdiBusinessSuite.USER_ID
         .Password = mdiBusinessSuite.PASSWORD
         ' The viewer's date format is a per-organization setting converted to an Integer.
         .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
      End With
   End Sub

   Private Sub sbrControlSetting()
      ' Walks only the top-level controls; sbrScanControl recurses into containers itself.
      For Each ctlForm In Me.Controls
         Call sbrScanControl(ctlForm)
      Next
   End Sub

   Private Sub sbrScanControl(ByVal ctlAllControl As Control)
      With ctlAllControl
         ' Each control gets a tooltip from the help text stored for this form and control name,
         ' passed through clsEagle's translation call.
         Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
         ' Recurses only into controls whose exact type is listed in clsMDI.ContainerType;
         ' children of other control types get no tooltip.
         If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
            For Each ctlContainer In .Controls
               Call sbrScanControl(ctlContainer)
            Next
         End If
      End With
   End Sub

   Private Sub sbrApplyParameter()
      ' Restores the last saved values for this form and the current sListBy, so each list type
      ' keeps its own settings.
      clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
   End Sub

   Private Sub sbrSaveParameter()
      With clsNebula
         ' The key combines organization ID, form name, control name and sListBy, so the detail
         ' and mail-label lists each keep a separate title and note.
         .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
         .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
         ' Writes the whole parameter table to PARAMETER_PATH right away, so the saved values
         ' survive a restart.
         .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
      End With
   End Sub

   Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Call sbrApplyConfig()

      '-----------------------------------------------------------
      'Show Tooltip
      '-----------------------------------------------------------
      If mdiBusinessSuite.SHOW_TOOL_TIP Then
         Call sbrControlSetting()
      End If

      '-----------------------------------------------------------
      '補翻譯
      '-----------------------------------------------------------
      clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

      ' Detail is the default list type; it must be set before sbrApplyParameter, which loads
      ' parameters under this name.
      sListBy = "radOrganizationDetail"

      Call sbrApplyParameter()
      ' The yes/no list is loaded before sbrGetSelectString reads aynDisconOrganization.Text.
      aynDisconOrganization.LoadAllYesNo()
      Call sbrGetSelectString()

      ' Set last, so later radio changes reapply parameters for the newly chosen list type.
      bNotInitialize = True
   End Sub

   ' 按關閉後在ARRAYLIST裡移除自己的FORM
   Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
      ' Takes this form's name off the MDI's list of open forms, then frees the report.
      mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
      rptTargetReport.Close()
      rptTargetReport.Dispose()
   End Sub

   Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
      ' Holds a minimum size of 1016 by 656. Setting Width or Height raises SizeChanged again, but
      ' the new value then passes the test, so the handler runs at most one extra time.
      If Me.Width < 1016 Then
         Me.Width = 1016
      End If
      If Me.Height < 656 Then
         Me.Height = 656
      End If
   End Sub

   Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOrganizationDetail.CheckedChanged, radOrganizationMailLabel.CheckedChanged, radOrganizationCustom.CheckedChanged
      ' One handler serves all three list-type buttons; it takes its name from whichever button
      ' raised the event, and that name also selects the report case in btnPreview_Click.
      If bNotInitialize = True Then
         sListBy = CType(sender, RadioButton).Name
         Call sbrApplyParameter()
      End If
   End Sub

   Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
      Dim frmChangeDialog As New frmChangeLabel
      With frmChangeDialog
         .rfrmScannedForm = Me
         .ShowDialog()
         ' An empty rsNewText means no new label was entered, so nothing is relabeled.
         If .rsNewText <> "" Then
            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
            ' clsEagle.Translate is reassigned from the shared dataset after relabeling, so later
            ' translations in this form go through that dataset again.
            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
         End If
         .Dispose()
      End With
   End Sub

   Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
      Dim frmHelp As New frmHelp
      With frmHelp
         clsEagle.讀幫助(Me.Name, Me.Name)
         .txtHelpTitle.Text = clsEagle.psHelpTipTitle
         .txtHelpNote.Text = clsEagle.psHelpTipNote
         Dim arlStringCollection As System.Windows.Forms.ListBox.ObjectCollection = .lstStatus.Items
         ' The help dialog is filled with clsEagle's help title and note for this form before it
         ' is shown.
         .ShowDialog()
      End With
   End Sub

   Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
      ' Starts empty for every preview; each clsMDI and clsEagle call below takes the table and
      ' returns it, so the font, decimal and header settings build up in order.
      Dim htSETUP As New Hashtable
      With crvReportViewer
         Select Case sListBy
            Case "radOrganizationDetail"
               '--------------------------------------------------
               '若有新的水晶報表就讀新的
               '--------------------------------------------------
               If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationDetail.rpt") Then
                  rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationDetail.rpt")
               Else
                  '-----------------------------------------------------------
                  '選擇報表
                  '-----------------------------------------------------------
                  rptTargetReport.Close()
                  ' The previous report is closed and disposed before a new built-in instance
                  ' takes its place, so its resources are released.
                  rptTargetReport.Dispose()
                  rptTargetReport = New lsOrganizationDetail
                  '-----------------------------------------------------------
                  '從Dataset取出使用者翻譯, 然後貼進報表物件
                  '-----------------------------------------------------------
                  .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                  '-----------------------------------------------------------
                  '設定所有報表物件字型
                  '-----------------------------------------------------------
                  htSETUP = clsMDI.換所有報告物件字型(htSETUP, rptTargetReport, sFontName)
                  '-----------------------------------------------------------
                  '設定數字百份比的小數點
                  '-----------------------------------------------------------
                  htSETUP = clsMDI.換數目報告物件小數點(htSETUP, rptTargetReport)
                  '-----------------------------------------------------------
                  '載報表頭的物件
                  '-----------------------------------------------------------
                  htSETUP = clsEagle.維散列表_報告物件設定(htSETUP, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CChar(".")), 0, 0, 0, False)
                  '-----------------------------------------------------------
                  '設定其他報表物件
                  '-----------------------------------------------------------
                  .ReportObjectSetting = htSETUP
               End If
               ' Filters are rebuilt here so the formula uses the current combo-box and yes/no
               ' selections, not the ones from load time. With country 3, field 0 and "Yes", the
               ' formula is "{Organization.OrganizationID} >= 0  AND {Communication.CountryID} =3
               ' AND {Organization.DisconOrganization}=True ".
               Call sbrGetSelectString()
               sSelectionFormula = "{Organization.OrganizationID} >= 0 " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconOrganization
            Case "radOrganizationMailLabel"
               '--------------------------------------------------
               '若有新的水晶報表就讀新的
               '--------------------------------------------------
               If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationLabel.rpt") Then
                  rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationLabel.rpt")
               Else
                  '-----------------------------------------------------------
                  '選擇報表
                  '-----------------------------------------------------------
                  rptTargetReport.Close()
                  rptTargetReport.Dispose()
                  rptTargetReport = New lsOrganizationLabel
                  '-----------------------------------------------------------
                  '從Dataset取出使用者翻譯, 然後貼進報表物件
                  '-----------------------------------------------------------
                  .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                  '-----------------------------------------------------------
                  '設定所有報表物件字型
                  '-----------------------------------------------------------
                  htSETUP = clsMDI.換所有報告物件字型(htSETUP, rptTargetReport, sFontName)
                  '-----------------------------------------------------------
                  '設定數字百份比的小數點
                  '-----------------------------------------------------------
                  htSETUP = clsMDI.換數目報告物件小數點(htSETUP, rptTargetReport)
                  '-----------------------------------------------------------
                  '載報表頭的物件
                  '-----------------------------------------------------------
                  htSETUP = clsEagle.維散列表_報告物件設定(htSETUP, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CChar(".")), 0, 0, 0, False)
                  '-----------------------------------------------------------
                  '設定其他報表物件
                  '-----------------------------------------------------------
                  .ReportObjectSetting = htSETUP
               End If
               Call sbrGetSelectString()
               ' Mail labels also require a non-empty Communication.Place and leave out the
               ' current organization; with ID 5 the base formula ends in "<>5" before the filter
               ' fragments are appended.
               sSelectionFormula = "{Organization.OrganizationID} >= 0 AND {Communication.Place} <>'' AND {Organization.OrganizationID} <>" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconOrganization
            Case "radOrganizationCustom"
               ' If the custom file is not found, neither the report nor sSelectionFormula is
               ' changed, so the viewer gets whatever the previous preview left.
               If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationCustom.rpt") Then
                  rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsOrganizationCustom.rpt")
                  Call sbrGetSelectString()
                  sSelectionFormula = "{Organization.OrganizationID} >= 0 " & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconOrganization
               End If
         End Select
         '-----------------------------------------------------------
         '傳入相關參數
         '-----------------------------------------------------------
         .ReportName = rptTargetReport ' 選擇報表
         ' Company name and address come from the current organization; title and note come from
         ' the text boxes that sbrSaveParameter stores.
         .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID) ' Report Company Title
         .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
         .Title = txtReportTitle.Text
         .Remark = txtReportNote.Text
         .SelectionFormula = sSelectionFormula ' Selection Formula
         ' Called after every viewer property is assigned, since it works from those values.
         .CrystalReportSetting()
      End With
      ' Title and note are saved only when a preview is run, under the sListBy in effect at that
      ' moment.
      Call sbrSaveParameter()
   End Sub


   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
      Me.Close()
   End Sub

   Private Sub sbrGetSelectString()
      ' A SelectedValue of 0 means no country filter; otherwise the ID is appended as an AND
      ' clause on Communication.CountryID.
      If CType(fcbCountryWithOrganization.SelectedValue, Short) = 0 Then
         fsSelectByCountryID = ""
      Else
         fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithOrganization.SelectedValue)
      End If
      ' The field filter follows the same rule: 0 adds nothing, and any other value filters on
      ' Company.FieldID.
      If CType(fcbFieldWithOrganization.SelectedValue, Short) = 0 Then
         fsSelectByFieldID = ""
      Else
         fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithOrganization.SelectedValue)
      End If
      ' Only the exact texts "Yes" and "No" add a DisconOrganization clause; any other text leaves
      ' that filter out.
      Select Case aynDisconOrganization.Text
         Case "Yes"
            fsSelectByDisconOrganization = " AND {Organization.DisconOrganization}=True "
         Case "No"
            fsSelectByDisconOrganization = " AND {Organization.DisconOrganization}=False "
         Case Else
            fsSelectByDisconOrganization = ""
      End Select
   End Sub

End Class
