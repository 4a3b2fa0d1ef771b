' A form that collects filters for a material receive listing and previews that listing through
' crvReportViewer using a Crystal Reports selection formula. The filters are supplier field,
' supplier, category, material, date period, bill-done status and whether discrepancies are
' included. Form_Load configures connections, option values, combo boxes, tooltips and
' translation, restores saved parameters, builds the filter fragments, and only then sets
' bNotInitialize so the change handlers start reacting. The handlers narrow dependent combos and
' re-run sbrDataGuard. btnPreview_Click picks a report by sListBy, rebuilds the fs* fragments into
' sSelectionFormula, and saves the title and note.
Option Explicit On

Imports NebulaClassLibrary
Imports 網管 = Business_Suite.mdiBusinessSuite
Imports System.IO

Public Class frmMaterialReceiveList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' clsEagle and clsMDI receive their connection settings in sbrApplyOption before any lookup is
    ''' made through them.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Each fs* fragment is either empty or begins with " AND ", so btnPreview_Click can append any
    ''' of them to its base clause without further checks.
    ''' </summary>
    Private fsSelectByFieldID As String
    Private fsSelectByCategoryID As String
    Private fsSelectBySupplierID As String
    Private fsSelectByMaterialID As String
    Private fsSelectByPeriod As String
    Private fsSelectByBillDone As String
    Private fsSelectIncludeDiscrepancy As String

    ''' <summary>
    ''' The complete selection formula assembled in btnPreview_Click and handed to the viewer.
    ''' </summary>
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the checked listing radio button. It selects the report in
    ''' btnPreview_Click and is part of every parameter key, so these strings must match the control
    ''' names exactly.
    ''' </summary>
    Private sListBy As String
    ''' <summary>
    ''' Report font taken from the txtReportFontName option and applied only to the built-in report
    ''' classes.
    ''' </summary>
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable

    ''' <summary>
    ''' Stays False until the end of Form_Load, so events raised while controls are being filled do
    ''' not reload combos or rebuild filters.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean

    ''' <summary>
    ''' Used only as loop variables by sbrControlSetting and sbrScanControl.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' Replaced with a loaded file or a new typed report on each preview, and closed and disposed
    ''' when the form closes.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Private objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Private objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Private objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

    ''' <summary>
    ''' Date format read from the dfbDateFormat option, used for the pickers and the period text
    ''' shown on the report.
    ''' </summary>
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Form Control"

    ''' <summary>
    ''' Only in design mode: writes the employee id and organization name into the title bar, e.g.
    ''' "Emp:5 - " followed by the name. It is called again after each combo filter change.
    ''' </summary>
    Private Sub sbrVariable()
        If 網管.DESIGN = True Then
            Me.Text = "Emp:" & CStr(網管.EMPLOYEE_ID) & " - " & clsEagle.取組織名稱(網管.ORGANIZATION_ID)
        End If
    End Sub

    ''' <summary>
    ''' Shows the custom listing option only when an organization-specific file exists. The path is
    ''' the program directory plus the organization id padded to two digits, so organization 7 looks
    ''' for "07lsReceiveCustom.rpt". Because bNotInitialize is still False here, setting the date
    ''' pickers does not trigger their handlers.
    ''' </summary>
    Private Sub sbrApplyOption()
        If File.Exists(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsReceiveCustom.rpt") = True Then
            radReceiveCustom.Visible = True
        End If
        With clsEagle
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            .Translate = 網管.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", 網管.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", 網管.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            ' Decimal places for each number kind are copied into clsMDI so later report
            ' formatting through it can use them.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(網管.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = 網管.HELPTIP_DATASET
        End With
        With pcbPeriod
            .LoadPeriod()
            .Text = 網管.DATA_PERIOD
        End With
        ' Both pickers start at the first and last day of the current data period.
        dteDateFrom.Value = clsNebula.取時期之開始日(網管.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(網管.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Must run after sbrApplyOption, because it uses sDateFormat and the connection values set
    ''' there.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat
        With fcbFieldWithSupplier
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.SUPPLIER_ONLY
            .FindByMasterORGANIZATION_IDs = 網管.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
            .LoadDataSet()
        End With
        ' The supplier list starts with receive TRUE_ONLY and done FALSE_ONLY. The receive setting
        ' matches the unchecked state handled in chkIncludeDiscrepancy_CheckedChanged.
        With fcbSupplierWithReceive
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
            .FindByORGANIZATION_ID = 網管.ORGANIZATION_ID
            .FindByReceive = EagleControlLibrary.FieldComboBox.eBoolean.TRUE_ONLY
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FALSE_ONLY
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With
        With fcbCategoryWithMaterial
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.PRODUCT_ONLY
            .FindByMasterORGANIZATION_IDs = 網管.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CATEGORY_NAME
            .LoadDataSet()
        End With
        With fcbMaterialNameNo
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ITEM_NAME_NO
            .FindByORGANIZATION_ID = 網管.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ITEM_NAME_NO
            .LoadDataSet()
            .ViewOrMaterialIDZero = True
        End With
        With crvReportViewer
            .ServerName = 網管.SERVER_NAME
            .Database = 網管.DATABASE
            .UserID = 網管.USER_ID
            .Password = 網管.PASSWORD
            ' The report date format option is stored as an index and converted to an integer for
            ' the viewer.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", 網管.ORGANIZATION_ID))
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a tooltip from the help text stored for this form and control name. It recurses into
    ''' any control whose type is listed in clsMDI.ContainerType, so nested controls get tooltips
    ''' too.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Restores the last used control values for this form under the current sListBy, so each
    ''' listing keeps its own title and note.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(網管.ORGANIZATION_ID, Me, "", sListBy, 網管.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Keys combine organization, form name, control name and sListBy. Only the report title and
    ''' note are written before the whole hashtable is saved to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(網管.PARAMETER_HASHTABLE, clsEagle.編散列表匙(網管.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(網管.PARAMETER_HASHTABLE, clsEagle.編散列表匙(網管.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(網管.PARAMETER_PATH, 網管.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    ''' <summary>
    ''' Order matters here. sListBy must be set before sbrApplyParameter because it forms the keys.
    ''' aynBillDone must be loaded before sbrGetSelectString reads its Text. bNotInitialize is
    ''' raised last so the earlier steps do not fire the handlers.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If 網管.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, 網管.TRANSLATE_DATASET)
        sListBy = "radReceiveBySupplier"
        sbrApplyParameter()
        aynBillDone.LoadAllYesNo()
        sbrGetSelectString()
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared list of open forms and releases the report
    ''' document.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        網管.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the form at least 1016 by 656 pixels by snapping smaller sizes back.
    ''' </summary>
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub

#End Region

#Region " Data Control "

    ''' <summary>
    ''' Runs only when the selected value is numeric and NotLoadDataSet is true. The supplier combo
    ''' is narrowed to the chosen field and reset to 0, which sbrGetSelectString treats as no
    ''' supplier filter.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then
            With fcbSupplierWithReceive
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithReceive.SelectedIndexChanged
        If IsNumeric(fcbSupplierWithReceive.SelectedValue) And fcbSupplierWithReceive.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the field handler: narrows the material combo to the chosen category and
    ''' resets it to 0, meaning all materials.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            With fcbMaterialNameNo
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the supplier list to match the bill-done choice: "Yes" means done only, "No" means
    ''' not done only, and anything else means both. These literals must match the ones in
    ''' sbrGetSelectString.
    ''' </summary>
    Private Sub aynBillDone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aynBillDone.SelectedIndexChanged
        If bNotInitialize Then
            With fcbSupplierWithReceive
                Select Case aynBillDone.Text
                    Case "Yes"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.TRUE_ONLY
                    Case "No"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FALSE_ONLY
                    Case Else
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Both_Boolean
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
                .LoadDataSet()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen period's range into both pickers. Each assignment also raises
    ''' dteDate_ValueChanged.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. Example: if Till is the 10th and
    ''' From is set to the 15th, Till becomes the 15th. That change re-enters this handler, where
    ''' the comparison is then false.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateTill.ValueChanged, dteDateFrom.ValueChanged
        If bNotInitialize Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If
            sbrDataGuard()
        End If
    End Sub

#End Region

#Region " Buttom Control "

    ''' <summary>
    ''' When checked, suppliers are listed regardless of the receive flag; otherwise only suppliers
    ''' with receive true are listed.
    ''' </summary>
    Private Sub chkIncludeDiscrepancy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeDiscrepancy.CheckedChanged
        If bNotInitialize Then
            With fcbSupplierWithReceive
                If chkIncludeDiscrepancy.Checked Then
                    .FindByReceive = EagleControlLibrary.FieldComboBox.eBoolean.Both_Boolean
                Else
                    .FindByReceive = EagleControlLibrary.FieldComboBox.eBoolean.TRUE_ONLY
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
                .LoadDataSet()
            End With
        End If
    End Sub

#End Region

#Region " Radio Control "

    ''' <summary>
    ''' Takes the listing from the sender's Name and restores the parameters saved under that
    ''' listing.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReceiveByMaterial.CheckedChanged, radReceiveBySupplier.CheckedChanged, radReceiveCustom.CheckedChanged
        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
            sbrDataGuard()
        End If
    End Sub

#End Region

#Region " Menu Item 'Change Label' Setup "

    ''' <summary>
    ''' The dialog scans this form. When it returns non-empty text, the affected controls are
    ''' re-labelled and clsEagle is pointed back at the shared translation dataset.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = 網管.TRANSLATE_DATASET
            End If
        End With
    End Sub

    ''' <summary>
    ''' Help is read using the form name as both the form and control key, so this shows form-level
    ''' help.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " Button Preview Setup "

    ''' <summary>
    ''' Loads an organization-specific .rpt file when one exists; otherwise it builds the typed
    ''' report in code. The filter fragments are always refreshed before the formula is built, so
    ''' the latest control values are used.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim f_AffectedObject As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radReceiveBySupplier"
                    If File.Exists(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsMaterialReceiveBySupplier.rpt") = True Then
                        rptTargetReport.Load(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsMaterialReceiveBySupplier.rpt")
                    Else
                        ' The previous document is closed and disposed before being replaced by
                        ' the typed report class.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialReceiveBySupplier
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(網管.ORGANIZATION_ID)
                        ' f_AffectedObject is threaded through each call, and each returned table
                        ' feeds the next step: font, decimal places, then per-object settings
                        ' keyed by the report's type name.
                        f_AffectedObject = clsMDI.換所有報告物件字型(f_AffectedObject, rptTargetReport, sFontName)
                        f_AffectedObject = clsMDI.換數目報告物件小數點(f_AffectedObject, rptTargetReport)
                        f_AffectedObject = clsEagle.維散列表_報告物件設定(f_AffectedObject, 網管.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), "."c), 0, 0, 0, False)
                        .ReportObjectSetting = f_AffectedObject
                    End If
                    sbrGetSelectString()
                    ' Example with organization 3 and supplier 12, unchecked discrepancy and other
                    ' filters at 0: "{MaterialReceiveInstruction.ReceiveInstID}>0 AND
                    ' {MaterialReceiveInstruction.OrganizationID}=3 AND
                    ' {MaterialReceiveInstruction.ReceiveDate} IN DATETIME … AND
                    ' {MaterialReceiveInstruction.SupplierID} =12 AND
                    ' {MaterialReceive.DiscrepancyInstID} = 0 ".
                    sSelectionFormula = "{MaterialReceiveInstruction.ReceiveInstID}>0 " & _
                                            "AND {MaterialReceiveInstruction.OrganizationID}=" & 網管.ORGANIZATION_ID.ToString _
                                            & fsSelectByPeriod & fsSelectByBillDone & fsSelectByCategoryID & fsSelectByFieldID _
                                            & fsSelectBySupplierID & fsSelectByMaterialID & fsSelectIncludeDiscrepancy
                Case "radReceiveByMaterial"
                    If File.Exists(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsMaterialReceiveByMaterial.rpt") = True Then
                        rptTargetReport.Load(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsMaterialReceiveByMaterial.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialReceiveByMaterial
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(網管.ORGANIZATION_ID)
                        f_AffectedObject = clsMDI.換所有報告物件字型(f_AffectedObject, rptTargetReport, sFontName)
                        f_AffectedObject = clsMDI.換數目報告物件小數點(f_AffectedObject, rptTargetReport)
                        f_AffectedObject = clsEagle.維散列表_報告物件設定(f_AffectedObject, 網管.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), "."c), 0, 0, 0, False)
                        .ReportObjectSetting = f_AffectedObject
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{MaterialReceiveInstruction.ReceiveInstID}>0 " & _
                                            "AND {MaterialReceiveInstruction.OrganizationID}=" & 網管.ORGANIZATION_ID.ToString _
                                            & fsSelectByPeriod & fsSelectByBillDone & fsSelectByCategoryID & fsSelectByFieldID _
                                            & fsSelectBySupplierID & fsSelectByMaterialID & fsSelectIncludeDiscrepancy
                ' The custom listing has no built-in fallback. If its file is missing, the report
                ' and formula from the previous preview stay in place.
                Case "radReceiveCustom"
                    If File.Exists(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsReceiveCustom.rpt") = True Then
                        rptTargetReport.Load(網管.EAGLE_PROGRAM_DIRECTORY & 網管.ORGANIZATION_ID.ToString().PadLeft(2, "0"c) & "lsReceiveCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{MaterialReceiveInstruction.ReceiveInstID}>0 " & _
                                                "AND {MaterialReceiveInstruction.OrganizationID}=" & 網管.ORGANIZATION_ID.ToString _
                                                & fsSelectByPeriod & fsSelectByBillDone & fsSelectByCategoryID & fsSelectByFieldID _
                                                & fsSelectBySupplierID & fsSelectByMaterialID & fsSelectIncludeDiscrepancy
                    End If
            End Select
            ' Header values are handed to the viewer, CrystalReportSetting applies them together
            ' with the formula, and the title and note are then saved.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(網管.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(網管.ORGANIZATION_ID)
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
            sbrSaveParameter()
        End With
    End Sub

#End Region

#Region " Button Exit Setup "

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Select String "

    ''' <summary>
    ''' For each combo a selected value of 0 means no filter, so the fragment is empty. Category and
    ''' field values are checked as Short, and supplier and material values as Integer.
    ''' </summary>
    Private Sub sbrGetSelectString()

        If CShort(fcbCategoryWithMaterial.SelectedValue) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithMaterial.SelectedValue)
        End If
        If CShort(fcbFieldWithSupplier.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithSupplier.SelectedValue)
        End If
        If CInt(fcbSupplierWithReceive.SelectedValue) = 0 Then
            fsSelectBySupplierID = ""
        Else
            fsSelectBySupplierID = " AND {MaterialReceiveInstruction.SupplierID} =" & CStr(fcbSupplierWithReceive.SelectedValue)
        End If
        If CInt(fcbMaterialNameNo.SelectedValue) = 0 Then
            fsSelectByMaterialID = ""
        Else
            fsSelectByMaterialID = " AND {Material.MaterialID} =" & CStr(CInt(fcbMaterialNameNo.SelectedValue))
        End If
        ' The IN DATETIME … TO DATETIME range includes both picker dates, each converted by
        ' clsNebula.翻為報告日期.
        fsSelectByPeriod = " AND {MaterialReceiveInstruction.ReceiveDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) _
                                & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)
        Select Case aynBillDone.Text
            Case "Yes"
                fsSelectByBillDone = " AND {MaterialReceive.BillDone} = True "
            Case "No"
                fsSelectByBillDone = " AND {MaterialReceive.BillDone} = False "
            Case Else
                fsSelectByBillDone = ""
        End Select
        ' Checked keeps rows with no return, dispose or replace instruction. Unchecked keeps only
        ' rows without a discrepancy instruction.
        If chkIncludeDiscrepancy.Checked Then
            fsSelectIncludeDiscrepancy = " AND {MaterialReceive.ReturnInstID} = 0 AND {MaterialReceive.DisposeInstID} = 0 AND {MaterialReceive.ReplaceInstID} = 0 "
        Else
            fsSelectIncludeDiscrepancy = " AND {MaterialReceive.DiscrepancyInstID} = 0 "
        End If

    End Sub

#End Region

#Region " Data Guard "

    ''' <summary>
    ''' Disables Preview while From is later than Till and enables it otherwise. It is called after
    ''' every filter change.
    ''' </summary>
    Private Sub sbrDataGuard()
        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
            If CInt(fcbSupplierWithReceive.SelectedValue) = 0 And sListBy = "radReceiveBySupplier" Then
            Else

            End If
        End If
    End Sub

#End Region

End Class
