' Lets the user pick filters (field, customer, category, product, date range and order-clear
' state) and a listing layout, then previews a customer order report through the crvReportViewer
' control. Form_Load configures the helper objects and combo boxes, restores saved settings, and
' only then sets bNotInitialize so the change handlers start reacting. The filter handlers cascade
' each parent combo into its child list and call sbrDataGuard, which keeps Preview disabled while
' the date range is inverted. btnPreview_Click chooses a report by sListBy: an
' organization-specific .rpt file if one exists, otherwise a built-in report class with font,
' decimal and section settings. It then builds a selection formula from the fragments that
' sbrGetSelectString produces, and stores the title and note for that layout.
Imports System.IO
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports EagleControlLibrary
Imports NebulaClassLibrary

Public Class frmCustomerOrderList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' clsEagle gets its connection and translation settings in sbrApplyOption; after that it
    ''' serves option lookups, the organization name and address, and help text.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass

    ''' <summary>
    ''' Set up in sbrApplyOption with the connection and per-organization decimal counts, so its
    ''' report helpers in btnPreview_Click format numbers to those places.
    ''' </summary>
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Each fsSelectBy fragment is either empty or starts with " AND ", so any mix of them can be
    ''' appended to the fixed base formula. Example: a field value of 3 gives " AND
    ''' {Company.FieldID} =3".
    ''' </summary>
    Dim fsSelectByCategoryID As String
    Dim fsSelectByFieldID As String
    Dim fsSelectByCustomerID As String
    Dim fsSelectByProductID As String
    Dim fsSelectByPeriod As String
    Dim fsSelectByOrderClear As String
    Dim sSelectionFormula As String
    ''' <summary>
    ''' Name of the chosen layout radio button. It picks the report in btnPreview_Click and is part
    ''' of the keys used to save and restore parameters, so each layout keeps its own title and
    ''' note.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String
    Dim htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False until Form_Load has finished. Until then the order-clear, period, date and
    ''' layout handlers do nothing, so setup assignments cannot reload lists or overwrite sListBy.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCustomReport As Boolean
    Dim ctlForm As Control
    Dim ctlContainer As Control
    ''' <summary>
    ''' Reused across previews. File-based layouts Load into the current instance, while built-in
    ''' layouts close and dispose it and then replace it.
    ''' </summary>
    Dim rptTargetReport As ReportDocument = New ReportDocument
    Dim objReportObject As ReportObject
    Dim objTextObject As TextObject
    Dim objFieldObject As FieldObject
    Dim objBlobFieldObject As BlobFieldObject
    Dim objLineObject As LineObject

    Dim sDateFormat As String
    Dim MDI As New mdiBusinessSuite

#Region "Form Process"
    ''' <summary>
    ''' Only in design mode: puts the employee ID and organization name in the caption. Each filter
    ''' handler calls it again after a change.
    ''' </summary>
    Private Sub sbrVariable() '設定功能列及狀態列
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads sDateFormat and calls clsEagle for the viewer
    ''' date format. The custom layout button is shown only if the organization's file exists; its
    ''' name is the organization ID padded to two digits plus the report name, so organization 5
    ''' looks for "05lsOrderCustom.rpt".
    ''' </summary>
    Private Sub sbrApplyOption() '設定下拉式清單字串
        If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsOrderCustom.rpt") Then
            radOrderCustom.Visible = True
        End If

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The date format and report font name are read once here. sbrApplyConfig uses the
            ' date format for the pickers, and btnPreview_Click uses the font for built-in
            ' reports.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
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

        ' These assignments fire pcbPeriod_SelectedIndexChanged and dteDate_ValueChanged, but both
        ' handlers ignore them because bNotInitialize is still False. The start and end dates come
        ' from the current data period instead.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Each combo box gets its connection and search properties before LoadDataSet, because the
    ''' load happens with whatever is set at that moment. ViewOrCustomerIDZero and
    ''' ViewOrProductIDZero are set after their loads.
    ''' </summary>
    Private Sub sbrApplyConfig() '設定組織設定檔之選擇值
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Group
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCustomerWithOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' The customer list starts limited by FindByClear = No.
            ' aynOrderClear_SelectedIndexChanged later switches this to Yes, No or None and
            ' reloads the list.
            .FindByClear = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With

        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName
            .FindByItemGroup = FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ItemNameNoSpecNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.ItemNameNoSpecNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' CInt requires the stored option to be numeric; otherwise it throws
            ' InvalidCastException and the form load stops here.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With
    End Sub

    ''' <summary>
    ''' Starts from the top-level controls; sbrScanControl handles the nesting.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives every control visited a translated help tooltip. It descends into child controls only
    ''' when the control's exact type is in clsMDI.ContainerType, so children of other parent types
    ''' get no tooltip.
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

    ''' <summary>
    ''' Restores the form's saved values under keys that include sListBy. It runs at load and on
    ''' every layout switch, so changing layout brings back that layout's last values.
    ''' </summary>
    Private Sub sbrApplyParameter() '回復上次設定值
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Writes the title and note under keys built from the organization, form name, control name
    ''' and sListBy, which match what sbrApplyParameter reads back. It then saves the whole shared
    ''' hashtable to the parameter file.
    ''' </summary>
    Private Sub sbrSaveParameter() '儲存設定值
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    ''' <summary>
    ''' The order matters. Options come before config, and sListBy defaults to the category layout
    ''' before the restore step. aynOrderClear is loaded before sbrGetSelectString reads its Text,
    ''' and bNotInitialize is set only after everything, so setup does not trigger the handlers.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption() '設定下拉式清單字串
        sbrApplyConfig() '設定組織設定檔之選擇值
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting() '給予表格物件工具提示
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        sListBy = "radOrderByCategory"
        sbrApplyParameter() '回復上次設定值
        aynOrderClear.LoadAllYesNo()
        sbrGetSelectString()
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable() '設定功能列及狀態列
    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared list of open forms.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Enforces a minimum size of 1016 x 656; any smaller resize is pushed back up to those values.
    ''' </summary>
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If

        If Me.Height < 656 Then
            Me.Height = 656
        End If
    End Sub
#End Region

#Region "Events Process"
    ''' <summary>
    ''' Runs only when the value is numeric and the combo is not in the middle of loading. It
    ''' narrows the customer list to the chosen field and resets the customer to 0, which
    ''' sbrGetSelectString treats as no customer filter.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet Then
            With fcbCustomerWithOrder
                .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable() '設定功能列及狀態列
        End If
    End Sub

    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOrder.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithOrder.SelectedValue) And fcbCustomerWithOrder.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable() '設定功能列及狀態列
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the field-to-customer cascade: the product list is narrowed to the
    ''' chosen category, and the product is reset to 0 (all).
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
            With fcbProductNameNo
                .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable() '設定功能列及狀態列
        End If
    End Sub

    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        If IsNumeric(fcbProductNameNo.SelectedValue) And fcbProductNameNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable() '設定功能列及狀態列
        End If
    End Sub

    ''' <summary>
    ''' Reloads the customer list to match the order-clear choice. "Yes" and "No" map to the same
    ''' flags, and any other text, such as a blank choice, maps to None, meaning no filter.
    ''' DisplayField is set again before LoadDataSet, as in sbrApplyConfig.
    ''' </summary>
    Private Sub aynOrderClear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynOrderClear.SelectedIndexChanged
        If bNotInitialize Then
            With fcbCustomerWithOrder
                Select Case aynOrderClear.Text
                    Case "Yes"
                        .FindByClear = FieldComboBox.eBoolean.Yes
                    Case "No"
                        .FindByClear = FieldComboBox.eBoolean.No
                    Case Else
                        .FindByClear = FieldComboBox.eBoolean.None
                End Select
                .DisplayField = FieldComboBox.eField.CompanyNameBranch
                .LoadDataSet()
            End With
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen period's start and end dates into the pickers. Each assignment also fires
    ''' dteDate_ValueChanged, which may adjust the other picker in between. Example: if the new
    ''' start is later than the old end, the end is first pulled up to the start, then set to the
    ''' period's end.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' The picker that changed wins. If From is moved past Till, Till jumps to From; if Till is
    ''' moved before From, From drops to Till. That assignment re-fires this handler, but the dates
    ''' are now equal, so nothing more changes.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateTill.Value = dteDateFrom.Value
            End If

            If CType(sender, DateTimePicker).Name = "dteDateTill" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateFrom.Value = dteDateTill.Value
            End If

            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Any layout button's CheckedChanged records its name as sListBy and restores that layout's
    ''' saved values. The summary layout resets category and product to 0 and disables them, which
    ''' matches its formula leaving those fragments out.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOrderSummary.CheckedChanged, radOrderCustom.CheckedChanged, radOrderByEmployee.CheckedChanged, radOrderByCustomer.CheckedChanged, radOrderByCategory.CheckedChanged
        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()

            With fcbCategoryWithProduct
                If sListBy = "radOrderSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With

            With fcbProductNameNo
                If sListBy = "radOrderSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the label editor on this form. Only a non-empty new text is applied to the affected
    ''' controls, after which clsEagle.Translate is assigned the shared translation dataset again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim objChangeLabel As New frmChangeLabel()

        With objChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads this form's help entry into clsEagle, then shows its title and note in a modal help
    ''' dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim objHelp As New frmHelp()

        With objHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With objHelp.lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' For each layout, a report file named with the two-digit organization prefix is loaded if it
    ''' exists. Otherwise the built-in report class is used, and settings are layered into htSetting
    ''' in order: font, number decimals, stored object settings, then the detail section shown
    ''' unless chkHideDetail is checked. The file branch leaves ReportObjectText and
    ''' ReportObjectSetting as they were.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim htSetting As New Hashtable

        With crvReportViewer
            Select Case sListBy
                Case "radOrderByCategory"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByCategory.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByCategory.rpt")
                    Else
                        ' The previous document is closed and disposed before a new instance
                        ' replaces it in the shared field.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsCustomerOrderByCategory
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htSetting = clsMDI.換所有報告物件字型(htSetting, rptTargetReport, sFontName)
                        htSetting = clsMDI.換數目報告物件小數點(htSetting, rptTargetReport)
                        htSetting = clsEagle.維散列表_報告物件設定(htSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        htSetting = clsMDI.維散列表_改報告區域設定(htSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htSetting
                    End If

                    ' The fragments are rebuilt here so the formula reflects the current combos,
                    ' dates and order-clear choice. Example: organization 2 and customer 15, with
                    ' everything else 0 and order-clear blank, gives the base formula plus " AND
                    ' {CustomerOrderInstruction.CustomerID} =15" and the date range fragment.
                    sbrGetSelectString()
                    sSelectionFormula = "{CustomerOrderInstruction.OrderInstID} >0 AND {CustomerOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByOrderClear
                Case "radOrderByCustomer"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByCustomer.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByCustomer.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsCustomerOrderByCustomer
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htSetting = clsMDI.換所有報告物件字型(htSetting, rptTargetReport, sFontName)
                        htSetting = clsMDI.換數目報告物件小數點(htSetting, rptTargetReport)
                        htSetting = clsEagle.維散列表_報告物件設定(htSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        htSetting = clsMDI.維散列表_改報告區域設定(htSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htSetting
                    End If

                    sbrGetSelectString()
                    sSelectionFormula = "{CustomerOrderInstruction.OrderInstID} >0 AND {CustomerOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByOrderClear
                Case "radOrderByEmployee"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByEmployee.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderByEmployee.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsCustomerOrderByEmployee
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htSetting = clsMDI.換所有報告物件字型(htSetting, rptTargetReport, sFontName)
                        htSetting = clsMDI.換數目報告物件小數點(htSetting, rptTargetReport)
                        htSetting = clsEagle.維散列表_報告物件設定(htSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        htSetting = clsMDI.維散列表_改報告區域設定(htSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htSetting
                    End If

                    sbrGetSelectString()
                    sSelectionFormula = "{CustomerOrderInstruction.OrderInstID} >0 AND {CustomerOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByOrderClear
                Case "radOrderSummary"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderSummary.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCustomerOrderSummary.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsCustomerOrderSummary
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htSetting = clsMDI.換所有報告物件字型(htSetting, rptTargetReport, sFontName)
                        htSetting = clsMDI.換數目報告物件小數點(htSetting, rptTargetReport)
                        htSetting = clsEagle.維散列表_報告物件設定(htSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        htSetting = clsMDI.維散列表_改報告區域設定(htSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htSetting
                    End If

                    sbrGetSelectString()
                    ' The summary layout uses only the field, customer and period fragments; the
                    ' category, product and order-clear filters do not apply to it.
                    sSelectionFormula = "{CustomerOrderInstruction.OrderInstID} >0 AND {CustomerOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod
                ' There is no built-in fallback for the custom layout, and the formula is rebuilt
                ' only when the file is present. The button is visible only in that case anyway.
                Case "radOrderCustom"
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsOrderCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsOrderCustom.rpt")

                        sbrGetSelectString()
                        sSelectionFormula = "{CustomerOrderInstruction.OrderInstID} >0 AND {CustomerOrderInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByOrderClear
                    End If
            End Select

            ' CrystalReportSetting is called last, after the report, header texts and formula are
            ' all assigned. The period text shows each date as day, abbreviated month and
            ' two-digit year, joined by " ~ ".
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Period = Format(dteDateFrom.Value, "d-MMM-yy") & " ~ " & Format(dteDateTill.Value, "d-MMM-yy")
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()

            ' Saved only after a preview, so the title and note last used for this layout are what
            ' sbrApplyParameter restores next time.
            sbrSaveParameter() '儲存設定值
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' A selected value of 0 means "all" and yields an empty fragment. The field and category
    ''' values are compared as Short, customer and product as Integer, and non-zero values are
    ''' appended as text. The period fragment is always present, and order-clear adds a condition
    ''' only for "Yes" or "No".
    ''' </summary>
    Private Sub sbrGetSelectString()
        '計算選擇條件
        If CType(fcbFieldWithCustomer.SelectedValue, Short) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CType(fcbFieldWithCustomer.SelectedValue, String)
        End If

        If CType(fcbCustomerWithOrder.SelectedValue, Integer) = 0 Then
            fsSelectByCustomerID = ""
        Else
            fsSelectByCustomerID = " AND {CustomerOrderInstruction.CustomerID} =" & CType(fcbCustomerWithOrder.SelectedValue, String)
        End If

        If CType(fcbCategoryWithProduct.SelectedValue, Short) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CType(fcbCategoryWithProduct.SelectedValue, String)
        End If

        If CType(fcbProductNameNo.SelectedValue, Integer) = 0 Then
            fsSelectByProductID = ""
        Else
            fsSelectByProductID = " AND {Product.ProductID} =" & CType(fcbProductNameNo.SelectedValue, String)
        End If

        fsSelectByPeriod = " AND {CustomerOrderInstruction.OrderDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        Select Case aynOrderClear.Text
            Case "Yes"
                fsSelectByOrderClear = " AND {CustomerOrder.OrderClear} = True "
            Case "No"
                fsSelectByOrderClear = " AND {CustomerOrder.OrderClear} = False "
            Case Else
                fsSelectByOrderClear = ""
        End Select
    End Sub

    ''' <summary>
    ''' Preview is enabled only while From is not later than Till, so equal dates are allowed. Every
    ''' filter and date handler calls this after changing values.
    ''' </summary>
    Private Sub sbrDataGuard()
        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If
    End Sub
#End Region

End Class
