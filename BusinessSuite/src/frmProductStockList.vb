' Shows a stock report form where the user picks one report type with radio buttons and filters by
' category, product, discontinued flag and a date range, then previews the result in a Crystal
' Reports viewer. Form_Load configures the helper objects and controls, restores saved parameters
' and builds the filter fragments, and only then sets bNotInitialize so the change handlers begin
' reacting. Each filter or type change ends in sbrDataGuard, which decides whether Preview is
' enabled. btnPreview picks an organization-specific .rpt file or a built-in report class, joins
' the fragments from sbrGetSelectString into a selection formula, hands everything to the viewer
' and saves the title and note.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports NebulaClassLibrary.NebulaClass
Imports EagleClass
Imports clsMDIClass
Imports System.IO
Imports RalleTro.ReportViewer

Public Class frmProductStockList
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '設定變數
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass

    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Each filter comes as a pair: the plain field holds a fragment for the base tables (Item,
    ''' ProductStore, Product) and the Value field holds the same test against the
    ''' vProductStore_Stock_Price view; both are empty when the filter is not applied, and
    ''' sbrGetSelectString rebuilds all of them.
    ''' </summary>
    Private fsSelectByCategoryID As String
    Private fsSelectValueByCategoryID As String
    Private fsSelectByProductID As String
    Private fsSelectValueByProductID As String
    ''' <summary>
    ''' Unlike the other fragments, the period fragment is never empty, because a date range is
    ''' always set.
    ''' </summary>
    Private fsSelectByPeriod As String
    Private fsSelectByDisconProduct As String
    Private fsSelectValueByDisconProduct As String
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of a report-type radio button; it chooses the report in btnPreview and is
    ''' also part of the key used to save and restore parameters.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False until Form_Load has finished, so the change handlers ignore events raised while
    ''' the controls are being filled.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private ctlForm, ctlContainer As Windows.Forms.Control
    ''' <summary>
    ''' Replaced on every preview; the old document is closed and disposed first, and again when the
    ''' form closes.
    ''' </summary>
    Private rptTargetReport As New ReportDocument
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Only in DESIGN mode does the caption change, showing the employee ID and the organization
    ''' name.
    ''' </summary>
    Private Sub sbrVariable()
        If (mdiBusinessSuite.DESIGN) Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub
    Private Sub sbrApplyOption()
        ' File names are built as program directory + organization ID padded to two digits +
        ' report name, e.g. organization 3 gives "03lsProductStoreCustom.rpt"; the custom report
        ' option is only offered when that file exists.
        If (File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStoreCustom.rpt")) Then
            radProductStoreCustom.Visible = True
        End If
        ' Connection settings are copied to clsEagle before the two option reads below, which use
        ' that object; the dfbDateFormat value becomes the date pickers' format and the Period
        ' text format.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        ' clsMDI gets its own connection plus the decimal places for each number kind, read per
        ' organization through clsEagle.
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

        ' The period list is loaded before its Text is set, and the dates come from the start and
        ' end of the shared data period; bNotInitialize is still False here, so these assignments
        ' trigger no handler work.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        With dteDateFrom
            .Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        End With
        With dteDateTill
            .Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        End With

    End Sub

    ''' <summary>
    ''' Must run after sbrApplyOption, because sDateFormat is only read there.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With dteDateFrom
            .CustomFormat = sDateFormat
        End With
        With dteDateTill
            .CustomFormat = sDateFormat
        End With

        ' The category list is limited to product categories of the current organization and
        ' loaded now, so its SelectedValue is ready when sbrGetSelectString first runs.
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryNameNo
            .LoadDataSet()
        End With

        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            ' Set after the product list is loaded.
            .ViewOrProductIDZero = True
        End With
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The viewer's date format is read as an index and converted with CInt.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub
    ''' <summary>
    ''' Walks the top-level controls only; sbrScanControl does the recursion.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Gives a control a translated help tooltip, then descends into its children only when its
    ''' type is listed in clsMDI.ContainerType, so children of other control types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Restores the last saved control values for this form; because sListBy is passed, each report
    ''' type keeps its own saved title and note.
    ''' </summary>
    Private Sub sbrApplyParameter()
        Call clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub
    ''' <summary>
    ''' Stores the title and note under a key built from organization, form name, control name and
    ''' sListBy, then writes the whole shared parameter hashtable to PARAMETER_PATH, so every
    ''' preview persists them.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
    ''' <summary>
    ''' The order matters: options before config (date format), translation before parameters, and
    ''' the select strings built before bNotInitialize is set.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If (mdiBusinessSuite.SHOW_TOOL_TIP) Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' The default report type is set before sbrApplyParameter because the saved-parameter key
        ' includes it.
        sListBy = "radStockAveragePrice"
        Call sbrApplyParameter()

        ' Loaded while bNotInitialize is still False, so its SelectedIndexChanged handler does not
        ' reload the product list yet.
        aynDisconProduct.LoadAllYesNo()

        Call sbrGetSelectString()
        ' From here on the change handlers respond to user input.
        bNotInitialize = True

        ' Sets Preview's initial enabled state.
        Call sbrDataGuard()

        Call sbrVariable()

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes the form from the open-forms list.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()
    End Sub


    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Keeps a minimum size of 1016 x 656; dragging the width down to 800 snaps it back to
        ' 1016.
        If (Me.Width < 1016) Then Me.Width = 1016
        If (Me.Height < 656) Then Me.Height = 656
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        ' Reacts only to a numeric selection and only when NotLoadDataSet is true; the product
        ' list is narrowed to the chosen category and reset to 0, meaning all products.
        If (IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet) Then
            With fcbProductNameNo
                ' CShort limits category IDs to the Int16 range.
                .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
                .SelectedValue = 0
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        ' A product change only re-evaluates Preview; the filter strings are rebuilt at preview
        ' time.
        If (IsNumeric(fcbProductNameNo.SelectedValue) And fcbProductNameNo.NotLoadDataSet) Then
            sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub aynDisconProduct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynDisconProduct.SelectedIndexChanged
        If (bNotInitialize) Then
            With fcbProductNameNo
                ' "Yes" and "No" restrict the product list to discontinued or active products; any
                ' other text clears that filter, and the list is reloaded.
                Select Case aynDisconProduct.Text
                    Case "Yes"
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                    Case "No"
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
                    Case Else
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.None
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
                .LoadDataSet()
            End With
            sbrDataGuard()
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If (bNotInitialize) Then
            ' Each date assignment can raise dteDate_ValueChanged, which also keeps the range
            ' ordered.
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            Call sbrDataGuard()
        End If
    End Sub
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If (bNotInitialize) Then
            ' Keeps from no later than till: moving From past Till pulls Till forward, and moving
            ' Till before From pulls From back, e.g. From on the 10th and Till set to the 5th
            ' makes From the 5th.
            If (CType(sender, DateTimePicker).Name = "dteDateFrom") AndAlso (dteDateFrom.Value > dteDateTill.Value) Then _
        dteDateTill.Value = dteDateFrom.Value
            If (CType(sender, DateTimePicker).Name = "dteDateTill") AndAlso (dteDateFrom.Value > dteDateTill.Value) Then _
        dteDateFrom.Value = dteDateTill.Value
            Call sbrDataGuard()
        End If
    End Sub
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radStockAveragePrice.CheckedChanged, radStockStandardPrice.CheckedChanged, _
                                                                                                      radProductInOut.CheckedChanged, radProductStoreStock.CheckedChanged, radProductStoreCustom.CheckedChanged
        If (bNotInitialize) Then
            ' Takes the Name of whichever radio button raised the event, then reloads that type's
            ' saved parameters and re-checks Preview.
            sListBy = CType(sender, RadioButton).Name
            Call sbrApplyParameter()
            Call sbrDataGuard()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' Opens the label editor on this form; affected controls are relabelled only when a
        ' non-empty new text is returned, and clsEagle's translation dataset is then reassigned
        ' from the shared one.
        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If (.rsNewText <> "") Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        ' Loads this form's help title and note into clsEagle and shows them in a modal help
        ' dialog.
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Each report type follows one pattern: load the organization's .rpt file unchanged if it
    ''' exists, otherwise use the built-in report class and pass the viewer the user translations
    ''' plus a hashtable of font, decimal and saved object settings, keyed by the text after the
    ''' last "." of the report's type name.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim htRHfont As New Hashtable
        rptTargetReport.Close()
        rptTargetReport.Dispose()
        rptTargetReport = New ReportDocument
        With crvReportViewer
            Select Case sListBy
                Case "radStockAveragePrice"
                    If (IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStockAverageValue.rpt")) Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStockAverageValue.rpt")
                    Else
                        rptTargetReport = New lsProductStockAverageValue
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htRHfont = clsMDI.換所有報告物件字型(htRHfont, rptTargetReport, sFontName)
                        htRHfont = clsMDI.換數目報告物件小數點(htRHfont, rptTargetReport)
                        htRHfont = clsEagle.維散列表_報告物件設定(htRHfont, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htRHfont
                    End If

                    Call sbrGetSelectString()
                    ' This report reads the vProductStore_Stock_Price view, so the Value fragments
                    ' are used; with organization 1, category 5 and discontinued "Yes" the formula
                    ' becomes "{vProductStore_Stock_Price.ProductID}>0 AND
                    ' {vProductStore_Stock_Price.OrganizationID}=1 AND
                    ' {vProductStore_Stock_Price.CategoryID} =5 AND
                    ' {vProductStore_Stock_Price.DisconProduct} = True ".
                    sSelectionFormula = "{vProductStore_Stock_Price.ProductID}>0 AND {vProductStore_Stock_Price.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectValueByCategoryID & _
                                                    fsSelectValueByProductID & fsSelectValueByDisconProduct
                Case "radStockStandardPrice"
                    If (IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStockStandardValue.rpt")) Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStockStandardValue.rpt")
                    Else
                        rptTargetReport = New lsProductStockStandardValue
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htRHfont = clsMDI.換所有報告物件字型(htRHfont, rptTargetReport, sFontName)
                        htRHfont = clsMDI.換數目報告物件小數點(htRHfont, rptTargetReport)
                        htRHfont = clsEagle.維散列表_報告物件設定(htRHfont, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htRHfont
                    End If

                    Call sbrGetSelectString()
                    ' Uses the base-table fragments, keeps only rows with OfferID 0 and excludes
                    ' old ProductStore records.
                    sSelectionFormula = "{ProductStore.ProductID}>0 AND {UnitPrice.OfferID}=0 AND {ProductStore.OldRecord}=False AND {ProductStore.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & _
                                        fsSelectByProductID & fsSelectByDisconProduct

                Case "radProductStoreStock"
                    If (IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStock.rpt")) Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStock.rpt")
                    Else
                        rptTargetReport = New lsProductStock
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htRHfont = clsMDI.換所有報告物件字型(htRHfont, rptTargetReport, sFontName)
                        htRHfont = clsMDI.換數目報告物件小數點(htRHfont, rptTargetReport)
                        htRHfont = clsEagle.維散列表_報告物件設定(htRHfont, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htRHfont
                    End If

                    Call sbrGetSelectString()
                    ' Same base filters, except old records are excluded by NOT and no offer test
                    ' applies.
                    sSelectionFormula = "{ProductStore.ProductStoreID}>0 AND NOT {ProductStore.OldRecord} AND {ProductStore.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & _
                                        fsSelectByProductID & fsSelectByDisconProduct

                Case "radProductInOut"
                    If (IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductInOut.rpt")) Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductInOut.rpt")
                    Else
                        rptTargetReport = New lsProductInOut
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htRHfont = clsMDI.換所有報告物件字型(htRHfont, rptTargetReport, sFontName)
                        htRHfont = clsMDI.換數目報告物件小數點(htRHfont, rptTargetReport)
                        htRHfont = clsEagle.維散列表_報告物件設定(htRHfont, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        .ReportObjectSetting = htRHfont
                    End If

                    Call sbrGetSelectString()
                    ' In/Out uses the date range and product only; category and discontinued
                    ' choices are ignored, and sbrDataGuard keeps Preview off until a product is
                    ' chosen.
                    sSelectionFormula = "{ProductStore.ProductStoreID}>0 AND {ProductStore.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & _
                                        fsSelectByProductID

                Case "radProductStoreCustom"
                    ' The custom type has no built-in class; without its file nothing is loaded
                    ' here, and sSelectionFormula keeps the value left by the previous preview.
                    If (IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStoreCustom.rpt")) Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductStoreCustom.rpt")
                        Call sbrGetSelectString()
                        sSelectionFormula = "{ProductStore.ProductStoreID}>0 AND {ProductStore.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & _
                                            fsSelectByProductID
                    End If
            End Select

            ' Header fields are set before CrystalReportSetting, and the parameters are saved
            ' after it.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' The period text uses the same date format as the pickers, joined by " ~ ".
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            Call .CrystalReportSetting()

            Call sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A selected value of 0 means no filter and leaves both fragments empty; otherwise the ID is
    ''' appended, e.g. product 12 gives " AND {ProductStore.ProductID} =12".
    ''' </summary>
    Private Sub sbrGetSelectString()
        If (CShort(fcbCategoryWithProduct.SelectedValue) = 0) Then
            fsSelectByCategoryID = ""
            fsSelectValueByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)
            fsSelectValueByCategoryID = " AND {vProductStore_Stock_Price.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)
        End If

        If (CInt(fcbProductNameNo.SelectedValue) = 0) Then
            fsSelectByProductID = ""
            fsSelectValueByProductID = ""
        Else
            fsSelectByProductID = " AND {ProductStore.ProductID} =" & CStr(fcbProductNameNo.SelectedValue)
            fsSelectValueByProductID = " AND {vProductStore_Stock_Price.ProductID} =" & CStr(fcbProductNameNo.SelectedValue)
        End If

        ' Both dates go through the report-date conversion, giving an "IN DATETIME ... TO DATETIME
        ' ..." range test on ProductStoreDate.
        fsSelectByPeriod = " AND {ProductStore.ProductStoreDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        ' "Yes" and "No" become True and False tests on DisconProduct; any other text adds no
        ' test.
        Select Case aynDisconProduct.Text
            Case "Yes"
                fsSelectByDisconProduct = " AND {Product.DisconProduct} = True "
                fsSelectValueByDisconProduct = " AND {vProductStore_Stock_Price.DisconProduct} = True "
            Case "No"
                fsSelectByDisconProduct = " AND {Product.DisconProduct} = False "
                fsSelectValueByDisconProduct = " AND {vProductStore_Stock_Price.DisconProduct} = False "
            Case Else
                fsSelectByDisconProduct = ""
                fsSelectValueByDisconProduct = ""
        End Select

    End Sub
    ''' <summary>
    ''' Preview is disabled when the In/Out report has no product selected, or when the from date is
    ''' after the till date, and is enabled in every other case.
    ''' </summary>
    Private Sub sbrDataGuard()
        If (CInt(fcbProductNameNo.SelectedValue) = 0 And sListBy = "radProductInOut") Or (dteDateFrom.Value > dteDateTill.Value) Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If
    End Sub
End Class
