' Shows a material unit-cost list as a Crystal report, laid out by category, by supplier, or
' through an organization-specific custom layout. On load the form copies connection settings and
' decimal and date options into its helper objects and filter combos, then applies the saved title
' and note for the current layout. Only after that does it set bNotInitialize, so the date,
' layout-radio and standard-cost handlers start acting. Preview chooses a report file named with
' the zero-padded organization ID, or falls back to a built-in report class. It then builds a
' selection formula from the category, field and supplier combos and the as-at date, passes
' everything to crvReportViewer, and saves the title and note. sListBy holds the name of the
' chosen layout radio; it picks the report and also forms part of the keys under which title and
' note are saved.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmMaterialCostList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Helper instances shared by every method of the form: clsEagle and clsMDI receive connection
    ''' and decimal settings in sbrApplyOption before any lookup or preview uses them.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' The three fsSelectBy fields hold formula fragments that are either empty or start with " AND
    ''' ", so they can be appended directly after the organization condition; sListBy holds a radio
    ''' button Name such as "radCostByCategory".
    ''' </summary>
    Dim fsSelectByFieldID, fsSelectByCategoryID, fsSelectBySupplierID, sSelectionFormula, sListBy, sFontName As String
    Dim htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' bNotInitialize stays False until the end of Form_Load, so change events raised while
    ''' defaults and saved parameters are being applied are ignored by the handlers that test it.
    ''' </summary>
    Dim bNotInitialize, bCustomReport As Boolean
    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Reassigned on each preview, either reloaded from a .rpt file or replaced by a built-in
    ''' report class, and disposed when the form closes.
    ''' </summary>
    Dim rptTargetReport As New ReportDocument
    Dim objReportObject As ReportObject
    Dim objTextObject As TextObject
    Dim objFieldObject As FieldObject
    Dim objBlobFieldObject As BlobFieldObject
    Dim objLineObject As LineObject
    Dim sDateFormat As String
    Dim MDI As New mdiBusinessSuite

    ''**********************************************************************************
    ''**********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrVariable                                                       *
    ''* Description:   set the variable of the program                                   *
    ''* Date:          11/10/2000                                                       *
    ''**********************************************************************************
    ''**********************************************************************************
    Private Sub sbrVariable()

        ' The caption shows the employee ID and organization name only in DESIGN mode; otherwise
        ' the caption is left as it is.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & CStr(mdiBusinessSuite.EMPLOYEE_ID) & _
                      " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub

    ''**********************************************************************************
    ''**********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrApplyOption                                                *
    ''* Description:   set the option of the program                                  *
    ''* Date:          8/28/2001                                                     *
    ''**********************************************************************************
    ''**********************************************************************************
    Private Sub sbrApplyOption()

        ' The file name is the organization ID padded to two digits plus a fixed suffix, so
        ' organization 7 looks for "07lsCostCustom.rpt" and 12 for "12lsCostCustom.rpt". The
        ' custom layout radio is shown only when such a file exists.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCostCustom.rpt") Then
            radCostCustom.Visible = True
        End If

        ' The connection values are assigned before the two option lookups in this block;
        ' sDateFormat and sFontName are read later by sbrApplyConfig and btnPreview.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Each decimal setting is fetched separately for the current organization, one per
            ' number kind, so report and control formatting in clsMDI follows that organization's
            ' options.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub

    ''**********************************************************************************
    ''**********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrApplyConfig                                                *
    ''* Description:   set the configuration of the program                           *
    ''* Date:          8/28/2001                                                     *
    ''**********************************************************************************
    ''**********************************************************************************

    Private Sub sbrApplyConfig()

        ' sDateFormat is filled in sbrApplyOption, which is why Form_Load calls that method before
        ' this one.
        dteCostAsAt.CustomFormat = sDateFormat

        ' Fills the field combo with organization-supplier fields; its SelectedValue later becomes
        ' the {Company.FieldID} filter, and 0 means no field filter.
        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.OrganizationSupplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' The supplier list is loaded for Today here; dteCostAsAt_ValueChanged reloads it with the
        ' chosen date once initialization has finished.
        With fcbSupplierWithQuote
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleClass.eReportField.SupplierNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDateAsAt = Today
            .DisplayField = EagleClass.eReportField.SupplierNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        ' The category combo lists categories of organization materials; its SelectedValue becomes
        ' the {Item.CategoryID} filter, and 0 means all categories.
        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.OrganizationMaterial
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format option is converted with CInt, so a stored value that is not
            ' numeric raises a conversion error during load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub

    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrControlSetting                                           **
    ''* Description:   set the setting of the controls in the form                 **
    ''* Date:          03/21/2001                                                   **
    ''********************************************************************************
    ''********************************************************************************
    Private Sub sbrControlSetting()

        ' Walks only the top-level controls; sbrScanControl descends into nested controls itself.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''*********************************************************************************
    ''*********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrScanControl                                                   *
    ''* Description:   scan all the controls in the form                              **
    ''* Date:          7/4/2001                                                      **
    ''*********************************************************************************
    ''*********************************************************************************
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ' Each control's tooltip is looked up by form name and control name, then passed
            ' through clsEagle's translation before being set.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            ' Array.IndexOf compares exact types, so a control recurses only when its own type is
            ' listed in clsMDI.ContainerType; a subclass of a listed type is not descended into.
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

    ''*********************************************************************************
    ''*********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrApplyParameter                                             **
    ''* Description:   Apply Parameter to the form                                    **
    ''* Date:          11/16/2003                                                     **
    ''*********************************************************************************
    ''*********************************************************************************
    Private Sub sbrApplyParameter()

        ' Passes the current sListBy, the same value sbrSaveParameter puts into its keys, so each
        ' layout radio keeps its own saved title and note.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", _
                                sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub

    ''*********************************************************************************
    ''*********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: sbrSaveParameter                                              **
    ''* Description:   save Parameter to the form                                     **
    ''* Date:          11/16/2003                                                     **
    ''*********************************************************************************
    ''*********************************************************************************
    Private Sub sbrSaveParameter()

        With clsNebula
            ' Keys combine organization, form name, control name and sListBy; for example, saving
            ' under "radCostBySupplier" leaves the values saved for "radCostByCategory" untouched.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), _
                     txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), _
                     txtReportNote.Text)
            ' After both entries are updated, the whole shared parameter hashtable is written to
            ' PARAMETER_PATH, not just this form's values.
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With


    End Sub

    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: Form_Load                                                    **
    ''* Description:                                                                 **
    ''* Date:          08/28/2001                                                    **
    ''********************************************************************************
    ''********************************************************************************

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '設定 Option (First Time Run Only)
        sbrApplyOption()

        '設定 Configuration
        sbrApplyConfig()

        '設定控制項的用幫助
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            ' Tooltips are assigned only when SHOW_TOOL_TIP is set; otherwise no help lookup is
            ' made for the controls.
            sbrControlSetting()
        End If

        '翻譯表格物件
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' A starting layout must be set before sbrApplyParameter, because the saved values are
        ' looked up by sListBy.
        sListBy = "radCostByCategory"
        ' sbrGetSelectString runs here so the fragment fields hold values that match the combos as
        ' loaded in sbrApplyConfig.
        sbrApplyParameter()
        sbrGetSelectString()
        ' From this point the date, radio and standard-cost handlers react; changes made by
        ' sbrApplyParameter above do not trigger them.
        bNotInitialize = True
        sbrDataGuard()

        '代入一些要用的變數
        sbrVariable()

    End Sub


    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: Form_Closing                                                 **
    ''* Description:   Close the form                                                **
    ''* Date:          08/28/2001                                                    **
    ''********************************************************************************
    ''********************************************************************************

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '從 Array List 中除去一個 Form Name
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

    ''' <summary>
    ''' The report document stays alive for the viewer while the form is open and is released only
    ''' after the form has closed.
    ''' </summary>
    Private Sub Form_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        rptTargetReport.Dispose()

    End Sub

    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: Form_SizeChanged                                                 *
    ''* Description:   Form size checked                                                        *
    ''* Date:          09/04/2001                                                    **
    ''********************************************************************************
    ''********************************************************************************

    Private Sub Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Keeps the form at least 1016 by 656. Resizing inside SizeChanged raises the event again,
        ' but the second pass finds the size large enough and stops.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If

        If Me.Height < 656 Then
            Me.Height = 656
        End If

    End Sub

    ''' <summary>
    ''' Changes are ignored unless SelectedValue is numeric and the combo's NotLoadDataSet flag is
    ''' set.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged

        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' A new field narrows the supplier combo to suppliers of that field and resets the supplier to
    ''' 0, so a supplier from the previous field is not kept as a filter.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged

        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then
            With fcbSupplierWithQuote
                ' The field ID is converted with CShort, so it must fit in the Short range.
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithQuote.SelectedIndexChanged

        If IsNumeric(fcbSupplierWithQuote.SelectedValue) And fcbSupplierWithQuote.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Because supplier quotes depend on the as-at date, the supplier list is rebuilt for the new
    ''' date with the same display settings used in sbrApplyConfig.
    ''' </summary>
    Private Sub dteCostAsAt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteCostAsAt.ValueChanged

        If bNotInitialize Then
            With fcbSupplierWithQuote
                .FindByDateAsAt = dteCostAsAt.Value
                .DisplayField = EagleClass.eReportField.SupplierNameBranch
                .LoadDataSet()
                .ViewOrSupplierIDZero = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Runs for every radio whose Checked state changes, the one being cleared as well as the one
    ''' being set, so sListBy takes the Name of whichever raised the event last. It then re-applies
    ''' the saved title and note for that name.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCostByCategory.CheckedChanged, radCostBySupplier.CheckedChanged, radCostCustom.CheckedChanged

        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If

    End Sub


    ''' <summary>
    ''' Standard cost rows are selected with QuoteID 0 and no field or supplier filters, so both
    ''' combos are forced to 0 and disabled. Unchecking the box re-enables them but leaves them at
    ''' 0.
    ''' </summary>
    Private Sub chkStandardCost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStandardCost.CheckedChanged

        If bNotInitialize Then
            '選擇Standard Cost則 沒有供應商
            If chkStandardCost.Checked Then
                With fcbFieldWithSupplier
                    .SelectedValue = 0
                    .Enabled = False
                End With

                With fcbSupplierWithQuote
                    .SelectedValue = 0
                    .Enabled = False
                End With
            Else
                fcbFieldWithSupplier.Enabled = True
                fcbSupplierWithQuote.Enabled = True
            End If
        End If

    End Sub
    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: cmnChangeLabel_Click                                          **
    ''* Description:   Change User Translation                                        **
    ''* Date:          05/21/2001                                                     **
    ''********************************************************************************
    ''********************************************************************************

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        ' The dialog receives this form through rfrmScannedForm and reports back the affected
        ' control, the new text, the short form and the reverse flag.
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText means nothing was changed, so no translation is applied.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                '當按 Change Label 後, 剛翻好的用戶翻譯若不同時刷新資料集，
                '令幫助字句一樣是舊意思！
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        ' ShowDialog does not dispose the dialog when it closes, so it is disposed explicitly
        ' after its results have been read.
        frmChangeLabel.Dispose()

    End Sub

    ''********************************************************************************
    ''********************************************************************************
    ''* Project Name:  Business Suite                                                 **
    ''* Procedure Name: cmnhelp_Click                                                 **
    ''* Description:   Detail of the program                                          **
    ''* Date:          08/28/2001                                                     **
    ''********************************************************************************
    ''********************************************************************************

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        ' The help text is read with the form name as both arguments, so it describes the whole
        ' form rather than a single control.
        Dim frmHelp As New frmHelp

        With frmHelp
            'store the detail message of the item into clsEagle.psHelpTipTitle & clsEagle.psHelpTipNote
            clsEagle.讀幫助(Me.Name, Me.Name)
            'set the message to the items
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim lstItems As ListBox.ObjectCollection
            lstItems = .lstStatus.Items
            lstItems = Nothing
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' The hashtable collects font, decimal and stored object settings for a built-in report, and
    ''' is passed to the viewer only when no report file was found.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim hstReportObject As New Hashtable

        With crvReportViewer
            ' The three Case strings must match the radio button Names exactly, since sListBy
            ' holds sender.Name; any other value skips all branches.
            Select Case sListBy
                Case "radCostByCategory"
                    ' A file named with the padded organization ID, such as
                    ' "03lsMaterialCostByCategory.rpt" for organization 3, takes precedence over
                    ' the built-in lsMaterialCostByCategory class.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCostByCategory.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCostByCategory.rpt")
                    Else
                        ' The old report is disposed before the field is pointed at a new built-in
                        ' report instance, so its resources are released first.
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialCostByCategory
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        ' Each call receives the hashtable and returns it updated: fonts first,
                        ' then number decimals, then the stored settings keyed by the report name
                        ' taken from rptTargetReport.ToString with '.' as separator.
                        hstReportObject = clsMDI.換所有報告物件字型(hstReportObject, rptTargetReport, sFontName)
                        hstReportObject = clsMDI.換數目報告物件小數點(hstReportObject, rptTargetReport)
                        hstReportObject = clsEagle.維散列表_報告物件設定(hstReportObject, mdiBusinessSuite.ORGANIZATION_ID, _
                                                                     clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hstReportObject
                    End If

                    ' The fragments are recomputed from the combos at preview time, so the formula
                    ' always uses the current selections.
                    sbrGetSelectString()
                    ' Standard cost uses QuoteID = 0 and only the category filter. For
                    ' organization 3 and category 5 this gives "{Quotation.QuoteID} =0 AND
                    ' {UnitCost.CostID} >0 AND {Material.OrganizationID} =3 AND {Item.CategoryID}
                    ' =5 AND {UnitCost.CostWEFrom} <= DATETIME ..." followed by the as-at date
                    ' range.
                    If chkStandardCost.Checked Then
                        sSelectionFormula = "{Quotation.QuoteID} =0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & _
                            " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                            " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                    Else
                        ' Quoted costs require QuoteID > 0 and append the field, supplier and
                        ' category fragments in that order; any fragment whose combo is 0 adds
                        ' nothing.
                        sSelectionFormula = "{Quotation.QuoteID} >0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & _
                            fsSelectByCategoryID & _
                           " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                           " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                    End If

                ' Same as the category branch but with the "lsMaterialCostBySupplier.rpt" file
                ' name and the built-in lsMaterialCostBySupplier class.
                Case "radCostBySupplier"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCostBySupplier.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCostBySupplier.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialCostBySupplier
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hstReportObject = clsMDI.換所有報告物件字型(hstReportObject, rptTargetReport, sFontName)
                        hstReportObject = clsMDI.換數目報告物件小數點(hstReportObject, rptTargetReport)
                        hstReportObject = clsEagle.維散列表_報告物件設定(hstReportObject, mdiBusinessSuite.ORGANIZATION_ID, _
                                                                     clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hstReportObject
                    End If

                    sbrGetSelectString()
                    If chkStandardCost.Checked Then
                        sSelectionFormula = "{Quotation.QuoteID} =0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & _
                            " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                            " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                    Else
                        sSelectionFormula = "{Quotation.QuoteID} >0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                           mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & _
                           fsSelectByCategoryID & _
                           " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                           " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                    End If

                ' The custom layout has no built-in class, so report loading and formula building
                ' happen only when the custom file exists; radCostCustom is made visible in
                ' sbrApplyOption only in that case.
                Case "radCostCustom"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCostCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsCostCustom.rpt")
                        sbrGetSelectString()
                        If chkStandardCost.Checked Then
                            sSelectionFormula = "{Quotation.QuoteID} =0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                                mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & _
                                " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                                " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                        Else
                            sSelectionFormula = "{Quotation.QuoteID} >0 AND {UnitCost.CostID} >0 AND {Material.OrganizationID} =" & _
                               mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectBySupplierID & _
                               fsSelectByCategoryID & _
                               " AND {UnitCost.CostWEFrom} <= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value) & _
                               " AND {UnitCost.CostWETill} >= DATETIME " & clsNebula.翻為報告日期(dteCostAsAt.Value)
                        End If

                    End If
            End Select

            ' The viewer receives the date text as shown in dteCostAsAt, so it follows the custom
            ' format set from sDateFormat.
            .IssueDate = dteCostAsAt.Text
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            ' CrystalReportSetting is called after all viewer properties are set, so it sees the
            ' report, header text and selection formula from this preview.
            .CrystalReportSetting()
            ' Title and note are saved only after a preview, under the current sListBy.
            sbrSaveParameter()
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' A selected value of 0 means no filter. For example, category 12 gives " AND
    ''' {Item.CategoryID} =12", and supplier 0 gives an empty string.
    ''' </summary>
    Private Sub sbrGetSelectString()

        ' A Nothing selection converts to 0 through CShort and so adds no filter; field and
        ' category IDs must fit in a Short.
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

        ' The supplier ID is converted with CInt, so supplier IDs may exceed the Short range used
        ' for field and category.
        If CInt(fcbSupplierWithQuote.SelectedValue) = 0 Then
            fsSelectBySupplierID = ""
        Else
            fsSelectBySupplierID = " AND {Quotation.SupplierID} =" & CStr(fcbSupplierWithQuote.SelectedValue)
        End If

    End Sub

    Private Sub sbrDataGuard()

    End Sub

End Class
