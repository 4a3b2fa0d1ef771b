' Previews material purchase lists with Crystal Reports, filtered by field, supplier, category,
' material, date range and payment state. Form_Load sets up the helper objects and filter combo
' boxes from mdiBusinessSuite settings and restores saved title and note text. It then sets
' bNotInitialize so the change handlers start to react. The handlers narrow the dependent combos,
' keep the date range in order and enable the preview button through sbrDataGuard.
' btnPreview_Click picks a report for the chosen list-by radio button and builds a selection
' formula from the fragments made by sbrGetSelectString. It passes both to the viewer and saves
' the title and note for that layout.
Imports System.Data.SqlClient
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmMaterialBuyList

    ''' <summary>
    ''' Holds the database connection settings used for option, translation and organization
    ''' lookups. sbrApplyOption must configure it before anything reads options through it.
    ''' </summary>
    Dim clsEagle As New EagleClass()
    Dim clsNebula As New NebulaClass()
    ''' <summary>
    ''' Receives connection details and decimal-place settings in sbrApplyOption, and is used for
    ''' help text, translation and report formatting.
    ''' </summary>
    Dim clsMDI As New clsMDIClass()

#Region " variable "

    ''' <summary>
    ''' Each of the next six fields is either empty or a Crystal selection-formula fragment that
    ''' starts with " AND ". btnPreview_Click appends them to a fixed base condition, so an empty
    ''' fragment simply drops that filter.
    ''' </summary>
    Dim fsSelectByFieldID As String
    Dim fsSelectBySupplierID As String
    Dim fsSelectByCategoryID As String
    Dim fsSelectByMaterialID As String
    Dim fsSelectByPeriod As String
    Dim fsSelectByBuyCollectionDone As String

    Dim sSelectionFormula As String
    ''' <summary>
    ''' Name of the list-by radio button currently in force. It chooses the report in
    ''' btnPreview_Click and is part of the key under which the title and note are saved and
    ''' restored.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String

    Dim htReportObjectSetting As New Hashtable()

    ''' <summary>
    ''' Stays False until Form_Load has finished. The period, date, payment and radio handlers check
    ''' it, so the control values set during loading do not trigger their logic.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCustomReport As Boolean

    ''' <summary>
    ''' Used as loop variables by sbrControlSetting and the recursive sbrScanControl. Each level of
    ''' recursion reassigns ctlContainer, so its value after a scan means nothing.
    ''' </summary>
    Dim ctlForm As System.Windows.Forms.Control
    Dim ctlContainer As System.Windows.Forms.Control

    ''' <summary>
    ''' The report currently shown in the viewer. btnPreview_Click either loads an .rpt file into it
    ''' or replaces it with a new built-in report object.
    ''' </summary>
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

    Dim sDateFormat As String

#End Region

#Region " Down to Form "
    Dim MDI As New mdiBusinessSuite
#End Region

    Public Sub New()
        MyBase.New()

        '對 Windows Form 設計工具是必要的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何建構函式程式碼

    End Sub

#Region " Form Handle "

#Region " sbrVariable "
    ''' <summary>
    ''' Shows the employee and organization name in the caption only when mdiBusinessSuite.DESIGN is
    ''' True; otherwise it leaves the caption as it is.
    ''' </summary>
    Private Sub sbrVariable()

        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub
#End Region

#Region " sbrApplyOption "
    ''' <summary>
    ''' Connects clsEagle first, because the date format, the font name and every decimal setting
    ''' given to clsMDI are read through it.
    ''' </summary>
    Private Sub sbrApplyOption()

        ' The file name is the program directory plus the organization ID padded to two digits.
        ' For example, organization 3 gives "03lsBuyCustom.rpt". The custom radio button stays
        ' hidden unless that file exists.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBuyCustom.rpt") Then
            radBuyCustom.Visible = True
        End If

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sDateFormat = CType(.取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID), String)
            sFontName = CType(.取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID), String)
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

        ' Fills the period list and selects the current data period. The date pickers are then set
        ' to that period's start and end. Their ValueChanged handlers do nothing yet, because
        ' bNotInitialize is still False.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub
#End Region

#Region " sbrApplyConfig "
    ''' <summary>
    ''' Depends on sDateFormat from sbrApplyOption, so it must run after it. Each filter combo gets
    ''' its connection and search criteria before LoadDataSet is called.
    ''' </summary>
    Private Sub sbrApplyConfig()

        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName

            .LoadDataSet()
        End With

        With fcbSupplierWithBuy
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' The supplier list starts filtered to FieldComboBox.eBoolean.No.
            ' aynFullPayment_SelectedIndexChanged later changes this and reloads the list.
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch

            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName

            .LoadDataSet()
        End With

        With fcbMaterialNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo

            .LoadDataSet()
            .ViewOrMaterialIDZero = True
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format option is stored as an index and converted with CInt before
            ' the viewer gets it.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub
#End Region

#Region " sbrControlSetting "
    ''' <summary>
    ''' Runs only when tooltips are switched on. It walks every top-level control and lets
    ''' sbrScanControl recurse into nested ones.
    ''' </summary>
    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub
#End Region

#Region " sbrScanControl "
    ''' <summary>
    ''' Sets a tooltip from the translated help text for this form and control name. It then
    ''' recurses into the child controls of any control whose type is listed in
    ''' clsMDI.ContainerType, so controls inside those containers get tooltips too.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If

        End With

    End Sub
#End Region

#Region " sbrApplyParameter "
    ''' <summary>
    ''' Restores this form's saved control values for the current sListBy. This lets each list-by
    ''' layout keep its own settings. It must run after sListBy is set.
    ''' </summary>
    Private Sub sbrApplyParameter()

        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)


    End Sub
#End Region

#Region " sbrSaveParameter "
    ''' <summary>
    ''' Stores the report title and note under a key built from organization, form name, control
    ''' name and sListBy. It then writes the whole parameter hashtable to PARAMETER_PATH, so the
    ''' values outlast the session.
    ''' </summary>
    Private Sub sbrSaveParameter()

        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With

    End Sub
#End Region

#Region " Form_Load "
    ''' <summary>
    ''' The order matters. Connections and formats come first, then the combos, tooltips and
    ''' translation. sListBy gets its default before saved parameters are restored. The filter
    ''' fragments are built before bNotInitialize is set, so the handlers act only on the finished
    ''' form.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()

        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Sets the default layout to list-by-category so that sbrApplyParameter restores the
        ' values saved for that layout.
        sListBy = "radBuyByCategory"

        sbrApplyParameter()

        aynFullPayment.LoadAllYesNo()

        sbrGetSelectString()

        bNotInitialize = True

        sbrDataGuard()
        sbrVariable()

    End Sub
#End Region

#Region " Form_Closing "
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Removes this form's name from the shared FORM_OPEN_ARRAYLIST when the form closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub
#End Region

#Region " Form_SizeChanged "
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Keeps the form at least 1016 by 656. A smaller size set by the user is raised back to
        ' these limits.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656

    End Sub
#End Region

#Region " fcbCategoryName_SelectedIndexChanged "
    ''' <summary>
    ''' When a numeric category is chosen and NotLoadDataSet is true, the material list is narrowed
    ''' to that category. Its selection is reset to 0, which sbrGetSelectString treats as no
    ''' material filter.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged

        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then

            With fcbMaterialNameNo
                .ViewByCategoryID = CType(fcbCategoryWithMaterial.SelectedValue, Short)
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub
#End Region

#Region " fcbFieldName_SelectedIndexChanged "
    ''' <summary>
    ''' Narrows the supplier list to the chosen field and resets the supplier to 0, so an earlier
    ''' supplier outside the new field is no longer applied as a filter.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged

        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then

            With fcbSupplierWithBuy
                .ViewByFieldID = CType(fcbFieldWithSupplier.SelectedValue, Short)
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub
#End Region

#Region " fcbSupplierName_SelectedIndexChanged "
    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithBuy.SelectedIndexChanged

        If IsNumeric(fcbSupplierWithBuy.SelectedValue) And fcbSupplierWithBuy.NotLoadDataSet Then

            sbrDataGuard()
            sbrVariable()

        End If

    End Sub
#End Region

#Region " aynFullPayment_SelectedIndexChanged "
    ''' <summary>
    ''' Maps the combo text to a supplier filter: "Yes" gives eBoolean.Yes, "No" gives eBoolean.No,
    ''' and any other text gives All. It then reloads the supplier list so it matches the payment
    ''' filter.
    ''' </summary>
    Private Sub aynFullPayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynFullPayment.SelectedIndexChanged

        If bNotInitialize = True Then

            With fcbSupplierWithBuy

                Select Case aynFullPayment.Text
                    Case "Yes"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                    Case "No"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
                    Case Else
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.All
                End Select

                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch

                .LoadDataSet()

            End With

        End If

    End Sub
#End Region

#Region " pcbPeriod_SelectedIndexChanged "
    ''' <summary>
    ''' Copies the chosen period's start and end into the date pickers. Their ValueChanged handler
    ''' keeps the range in order, and sbrDataGuard then sets the preview button.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged

        If bNotInitialize = True Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrDataGuard()
        End If

    End Sub
#End Region

#Region " dteDate_ValueChanged "
    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. For example, if From is moved past
    ''' Till, Till is set to From. The ValueChanged event that follows finds the dates equal and
    ''' changes nothing more.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged

        If bNotInitialize = True Then

            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateFrom" Then

                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateTill.Value = dteDateFrom.Value
                End If

            End If

            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateTill" Then

                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateFrom.Value = dteDateTill.Value
                End If
            End If

            sbrDataGuard()

        End If

    End Sub
#End Region

#Region " radListBy_CheckedChanged "
    ''' <summary>
    ''' All five list-by radio buttons share this handler. The sender's name becomes sListBy, and
    ''' the saved title and note for that layout are restored.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBuySummary.CheckedChanged, radBuyByEmployee.CheckedChanged, radBuyBySupplier.CheckedChanged, radBuyByCategory.CheckedChanged, radBuyCustom.CheckedChanged

        If bNotInitialize = True Then

            sListBy = DirectCast(sender, System.Windows.Forms.RadioButton).Name

            sbrApplyParameter()

            With fcbCategoryWithMaterial
                ' The summary formula in btnPreview_Click leaves out the category and material
                ' filters. Both combos are therefore reset to 0 and disabled so they cannot
                ' suggest a filter that is not applied.
                If sListBy = "radBuySummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With

            With fcbMaterialNameNo
                If sListBy = "radBuySummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With

        End If

    End Sub
#End Region

#Region " cmnChangeLabel_Click "
    ''' <summary>
    ''' Opens the label editor as a modal dialog. Only a non-empty new text is applied to the
    ''' affected controls, and clsEagle.Translate is then pointed at TRANSLATE_DATASET again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With

    End Sub
#End Region

#Region " cmnHelp_Click "
    ''' <summary>
    ''' Loads the help title and note for this form through clsEagle and shows them in a modal help
    ''' window.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frm As New frmHelp
        Dim lit As ListBox.ObjectCollection

        With frm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            lit = .lstStatus.Items

            .ShowDialog()
        End With

    End Sub
#End Region

#Region " btnPreview_Click "
    ''' <summary>
    ''' For each built-in layout, an .rpt file in the program directory named after the organization
    ''' is used when it exists. Otherwise the current report is closed and disposed, and a compiled
    ''' report class replaces it.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim htReportChecking As New Hashtable

        With crvReportViewer

            Select Case sListBy
                Case "radBuyByCategory"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyByCategory.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyByCategory.rpt")
                    Else
                        ' Releases the previous report document before it is replaced, so repeated
                        ' previews do not pile up open reports.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialBuyByCategory

                        ' Only the compiled report gets these adjustments. Each call takes the
                        ' hashtable and returns it updated, applying the font, number decimals and
                        ' saved object settings. The secDetail section is shown unless
                        ' chkHideDetail is checked.
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportChecking = clsMDI.換所有報告物件字型(htReportChecking, rptTargetReport, sFontName)
                        htReportChecking = clsMDI.換數目報告物件小數點(htReportChecking, rptTargetReport)
                        htReportChecking = clsEagle.維散列表_報告物件設定(htReportChecking, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        htReportChecking = clsMDI.維散列表_改報告區域設定(htReportChecking, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportChecking
                    End If

                    ' Rebuilds the filter fragments from the current control values just before
                    ' the formula is made, so the preview reflects the latest choices.
                    sbrGetSelectString()

                    ' Example: organization 3, supplier 15, other combos 0 and payment "Yes" give
                    ' "{MaterialBuyInstruction.BuyInstID}>0 AND
                    ' {MaterialBuyInstruction.OrganizationID}=3 AND
                    ' {MaterialBuyInstruction.SupplierID} =15", then the BuyDate range, then " AND
                    ' {MaterialBuyInstruction.BuyPaymentDone} = True ".
                    sSelectionFormula = "{MaterialBuyInstruction.BuyInstID}>0 AND {MaterialBuyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByPeriod & fsSelectByBuyCollectionDone

                Case "radBuyBySupplier"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyBySupplier.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyBySupplier.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialBuyBySupplier

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportChecking = clsMDI.換所有報告物件字型(htReportChecking, rptTargetReport, sFontName)
                        htReportChecking = clsMDI.換數目報告物件小數點(htReportChecking, rptTargetReport)
                        htReportChecking = clsEagle.維散列表_報告物件設定(htReportChecking, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        htReportChecking = clsMDI.維散列表_改報告區域設定(htReportChecking, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportChecking

                    End If

                    sbrGetSelectString()

                    sSelectionFormula = "{MaterialBuyInstruction.BuyInstID}>0 AND {MaterialBuyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByPeriod & fsSelectByBuyCollectionDone

                Case "radBuyByEmployee"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyByEmployee.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuyByEmployee.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialBuyByEmployee

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportChecking = clsMDI.換所有報告物件字型(htReportChecking, rptTargetReport, sFontName)
                        htReportChecking = clsMDI.換數目報告物件小數點(htReportChecking, rptTargetReport)
                        htReportChecking = clsEagle.維散列表_報告物件設定(htReportChecking, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        htReportChecking = clsMDI.維散列表_改報告區域設定(htReportChecking, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportChecking

                    End If

                    sbrGetSelectString()

                    sSelectionFormula = "{MaterialBuyInstruction.BuyInstID}>0 AND {MaterialBuyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByPeriod & fsSelectByBuyCollectionDone

                Case "radBuySummary"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuySummary.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialBuySummary.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialBuySummary

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportChecking = clsMDI.換所有報告物件字型(htReportChecking, rptTargetReport, sFontName)
                        htReportChecking = clsMDI.換數目報告物件小數點(htReportChecking, rptTargetReport)
                        htReportChecking = clsEagle.維散列表_報告物件設定(htReportChecking, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        htReportChecking = clsMDI.維散列表_改報告區域設定(htReportChecking, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportChecking

                    End If

                    sbrGetSelectString()

                    ' Unlike the other layouts, the summary formula leaves out the category and
                    ' material fragments, which matches those combos being disabled for this
                    ' layout.
                    sSelectionFormula = "{MaterialBuyInstruction.BuyInstID}>0 AND {MaterialBuyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByPeriod & fsSelectByBuyCollectionDone

                ' The custom layout has no compiled fallback. The report and formula are set only
                ' when its .rpt file exists.
                Case "radBuyCustom"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBuyCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBuyCustom.rpt")

                        sbrGetSelectString()

                        sSelectionFormula = "{MaterialBuyInstruction.BuyInstID}>0 AND {MaterialBuyInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByPeriod & fsSelectByBuyCollectionDone

                    End If
            End Select

            ' Gives the viewer the report, organization heading, formatted period, title, note and
            ' selection formula. CrystalReportSetting is called last, after every input is set.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()

            ' The title and note are saved only after a preview, under the current sListBy key.
            sbrSaveParameter()
        End With



    End Sub
#End Region

#Region " btnExit_Click "
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

#End Region

#End Region

#Region " Public Method "

#Region " sbrGetSelectString "
    ''' <summary>
    ''' A combo value of 0 means all and gives an empty fragment. Any other value adds an equality
    ''' test on the matching report field. The date range is always added, and the payment fragment
    ''' follows the same "Yes"/"No"/other mapping as aynFullPayment_SelectedIndexChanged.
    ''' </summary>
    Private Sub sbrGetSelectString()

        If CType(fcbFieldWithSupplier.SelectedValue, Short) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithSupplier.SelectedValue)
        End If

        If CInt(fcbSupplierWithBuy.SelectedValue) = 0 Then
            fsSelectBySupplierID = ""
        Else
            fsSelectBySupplierID = " AND {MaterialBuyInstruction.SupplierID} =" & CStr(fcbSupplierWithBuy.SelectedValue)
        End If

        If CType(fcbCategoryWithMaterial.SelectedValue, Short) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithMaterial.SelectedValue)
        End If

        If CInt(fcbMaterialNameNo.SelectedValue) = 0 Then
            fsSelectByMaterialID = ""
        Else
            fsSelectByMaterialID = " AND {Material.MaterialID} =" & CStr(fcbMaterialNameNo.SelectedValue)
        End If

        ' Always limits BuyDate to the picker range, using clsNebula to format both dates as
        ' report datetimes.
        fsSelectByPeriod = " AND {MaterialBuyInstruction.BuyDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        Select Case aynFullPayment.Text
            Case "Yes"
                fsSelectByBuyCollectionDone = " AND {MaterialBuyInstruction.BuyPaymentDone} = True "
            Case "No"
                fsSelectByBuyCollectionDone = " AND {MaterialBuyInstruction.BuyPaymentDone} = False "
            Case Else
                fsSelectByBuyCollectionDone = ""
        End Select

    End Sub
#End Region

#Region " sbrDataGuard "
    ''' <summary>
    ''' Enables the preview button only when From is not after Till. In that case it returns at once
    ''' with the button disabled.
    ''' </summary>
    Private Sub sbrDataGuard()

        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
            Exit Sub
        End If

        btnPreview.Enabled = True

    End Sub
#End Region

#End Region

End Class
