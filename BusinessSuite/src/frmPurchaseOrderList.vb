' Lets the user filter purchase orders by field, supplier, category, material, date range and
' cleared status, pick a report layout, and preview it in crvReportViewer through a Crystal
' Reports selection formula. Form_Load runs in a fixed order: sbrApplyOption, then sbrApplyConfig,
' then translation, parameter restore, the first filter build, and finally bNotInitialize = True.
' Until that flag is set, the change handlers do nothing, so events raised while the controls are
' filled are ignored. After that, each filter change re-runs sbrDataGuard and sbrVariable.
' btnPreview_Click chooses a report by sListBy, joins the fsSelectBy* fragments from
' sbrGetSelectString into one formula, and saves the title and note per layout.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Imports System.ComponentModel.Container
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Collections

Public Class frmPurchaseOrderList

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Each fsSelectBy* field holds either an empty string or a formula clause that starts with "
    ''' AND ", so btnPreview_Click can append them directly after the fixed base clause.
    ''' </summary>
    Private fsSelectByCategoryID As String
    Private fsSelectByFieldID As String
    Private fsSelectBySupplierID As String
    Private fsSelectByMaterialID As String
    Private fsSelectByPeriod As String
    Private fsSelectByPurchaseClear As String
    ''' <summary>
    ''' The full formula is rebuilt in btnPreview_Click for each layout and handed to the viewer's
    ''' SelectionFormula.
    ''' </summary>
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the layout radio button. It chooses the report in btnPreview_Click and is
    ''' part of the key under which the title and note are saved and restored, so each layout keeps
    ''' its own values.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String

    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False until the last steps of Form_Load. The period, date, yes/no and layout handlers
    ''' check it so that values set while loading do not reload the supplier list or move the dates.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean

    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' Either loaded from an organization-specific .rpt file or replaced by a new built-in report
    ''' instance on each preview, then assigned to the viewer's ReportName.
    ''' </summary>
    Private rptTargetReport As New ReportDocument
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject

    Private sDateFormat As String

    Private MDI As New mdiBusinessSuite

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ 變數來源
    ' 功能︰ 顯示程式所須之變數來源  
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------   
    Private Sub sbrVariable()
        ' The caption changes only when DESIGN is true: it shows the employee ID and the value of
        ' 取組織名稱. The filter handlers call this after each change, so the caption is rebuilt then.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ 運用選項資料庫資料
    ' 功能︰ 顯示程式所須之選項資料庫資料  
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------   
    Private Sub sbrApplyOption()
        ' The path is EAGLE_PROGRAM_DIRECTORY, then the organization ID left-padded with "0" to
        ' two characters, then the file name. Organization 3 gives "03lsPurchaseCustom.rpt" and
        ' organization 123 gives "123lsPurchaseCustom.rpt", because PadLeft never truncates. The
        ' custom layout button is made visible only here, and only when that file exists.
        If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseCustom.rpt") Then
            radPurchaseCustom.Visible = True
        End If

        ' Connection settings go onto clsEagle before the option lookups in this block. The same
        ' instance is used later by sbrApplyConfig, sbrScanControl, the help menu and
        ' btnPreview_Click.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' sDateFormat is read by sbrApplyConfig for the date pickers, so this sub must run
            ' before it, as Form_Load does. sFontName is read only at preview time, when report
            ' fonts are changed.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            '---------------------------------------------------------------------------------------
            ' 提取選項之小數點是為了保持所有數值的小數點設定為一致
            ' 設定所有需要的數值小數點
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
            '---------------------------------------------------------------------------------------
        End With

        ' Setting the period text raises pcbPeriod's change event, but bNotInitialize is still
        ' False, so that handler skips. The dates are set directly on the next lines instead.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        ' Both pickers are seeded from DATA_PERIOD through clsNebula. Their ValueChanged handler
        ' is also gated, so the from-before-till adjustment does not run here.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ 運用組織資料庫資料
    ' 功能︰ 顯示程式所須之組織資料庫資料  
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------ 
    Private Sub sbrApplyConfig()
        ' Uses the format read in sbrApplyOption; with an empty sDateFormat the pickers get an
        ' empty custom format.
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        '---------------------------------------------------------------------------------------
        ' Controls在非設計模式及載入時的設定
        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.CUSTOMER_SUPPLIER_STAFF
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' The supplier list is first loaded with FindByClear = IsFalse, whatever aynPurchaseClear
        ' shows. aynPurchaseClear is filled later in Form_Load, while its handler is still gated,
        ' so only a later user change reloads this list with another setting.
        With fcbSupplierWithPurchase
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.SupplierNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByClear = FieldComboBox.eBoolean.IsFalse
            .DisplayField = FieldComboBox.eField.SupplierNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        ' The category list is limited to the material item group; picking a category narrows
        ' fcbMaterialNameNo in fcbCategoryName_SelectedIndexChanged.
        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName
            .FindByItemGroup = FieldComboBox.eItemGroup.MATERIAL
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With fcbMaterialNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrMaterialIDZero = True
        End With

        ' The report date format comes from the option stored under "rfbReportDateFormat|Index".
        ' CInt raises an exception if that stored value cannot be converted to a number.
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub

    ''' <summary>
    ''' ctlForm is a class field used as the loop variable. Only top-level controls are visited
    ''' here; sbrScanControl recurses into containers.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlTargetControl As Control

        ctlTargetControl = ctlAllControl
        ' The tooltip text is looked up by form name and control name through clsMDI.載幫助, then
        ' passed through clsEagle.譯句子 before it is attached.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlTargetControl.Name)))

        ' Recursion happens only when the control's exact runtime type is in clsMDI.ContainerType.
        ' Array.IndexOf compares Type objects with Equals, so a subclass of a listed container
        ' type is not descended into. The shared ctlContainer field is reassigned at each nesting
        ' level, but each For Each keeps its own enumerator, so the outer loops are not disturbed.
        If Not Array.IndexOf(clsMDI.ContainerType, ctlTargetControl.GetType) < 0 Then
            For Each ctlContainer In ctlTargetControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
        ctlTargetControl = Nothing
    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ 運用參數資料庫資料
    ' 功能︰ 顯示程式所須之變數來源  
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------ 
    Private Sub sbrApplyParameter()
        ' Restores saved control values for this form using sListBy, so a layout switch loads that
        ' layout's title and note under the same keys sbrSaveParameter writes.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ 保存參數資料至資料庫
    ' 功能︰ 顯示程式所須之變數來源  
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------
    Private Sub sbrSaveParameter()
        With clsNebula
            ' Keys are built by 編散列表匙 from the organization ID, form name, control name and
            ' sListBy. Title and note are stored per layout, and then the whole parameter
            ' hashtable is written to PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

#Region "Control Event"
    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ Form Load
    ' 功能︰ Form Load就執行的sub
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------
    Private Sub Form_Load( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                Handles Me.Load

        ' The order matters. Options must come first because sbrApplyConfig uses sDateFormat.
        ' Combos must be loaded before sbrGetSelectString converts their SelectedValue. sListBy
        ' must be set before sbrApplyParameter uses it as a key.
        sbrApplyOption()

        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        ' Translation runs after the tooltips are set and before the saved parameters are applied,
        ' so restored title and note text is not overwritten by translation.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' The default layout key is set directly; the radio buttons' Checked states are not
        ' changed here.
        sListBy = "radPurchaseBySupplier"
        sbrApplyParameter()
        aynPurchaseClear.LoadAllYesNo()
        sbrGetSelectString()
        ' From here on the change handlers act on user input. sbrDataGuard then sets the Preview
        ' button's initial enabled state.
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' 名稱︰ Form Closing
    ' 功能︰ Form Closing就執行的sub
    ' 傳回︰ 不傳回任何值
    ' 細述︰ 無 
    ' 建立︰ 2014/08/13 
    '------------------------------------------------------------------------------------------------------------
    Private Sub Form_Closing( _
                    ByVal sender As Object, _
                    ByVal e As System.ComponentModel.CancelEventArgs) _
                Handles MyBase.Closing

        ' ArrayList.Remove does nothing when the name is not in the list, so closing is unaffected
        ' if the form was never registered.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

    Private Sub Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' The form is kept at least 1016 by 656. Resizing inside the handler raises SizeChanged
        ' again, but the conditions are then false, so it stops.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If
        If Me.Height < 656 Then
            Me.Height = 656
        End If
    End Sub

    Private Sub fcbFieldName_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles fcbFieldWithSupplier.SelectedIndexChanged

        ' VB's And evaluates both sides. IsNumeric prevents CShort from failing on a non-numeric
        ' SelectedValue, and NotLoadDataSet must also be true before the supplier list is
        ' narrowed.
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) _
            And fcbFieldWithSupplier.NotLoadDataSet Then
            '---------------------------------------------------------------------------------------------------------------------
            fcbSupplierWithPurchase.ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            ' Supplier 0 means no supplier filter, because sbrGetSelectString leaves
            ' fsSelectBySupplierID empty for 0. Choosing field 5, for example, lists only
            ' suppliers viewed by field 5 and clears any earlier supplier choice.
            fcbSupplierWithPurchase.SelectedValue = 0
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles fcbSupplierWithPurchase.SelectedIndexChanged
        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取一位Supplier
        ' 功能︰ 文字變動
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------

        If IsNumeric(fcbSupplierWithPurchase.SelectedValue) _
            And fcbSupplierWithPurchase.NotLoadDataSet Then
            '---------------------------------------------------------------------------------------------------------------------
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles fcbCategoryWithMaterial.SelectedIndexChanged


        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) _
            And fcbCategoryWithMaterial.NotLoadDataSet Then
            '---------------------------------------------------------------------------------------------------------------------
            fcbMaterialNameNo.ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            ' Resetting the material to 0 removes the material clause, so an earlier material from
            ' another category cannot stay in the formula.
            fcbMaterialNameNo.SelectedValue = 0
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbMaterialNameNo_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles fcbMaterialNameNo.SelectedIndexChanged

        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取一項material
        ' 功能︰ 文字變動
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2005/04/14
        '------------------------------------------------------------------------------------------------------------

        If IsNumeric(fcbMaterialNameNo.SelectedValue) _
            And fcbMaterialNameNo.NotLoadDataSet Then
            '---------------------------------------------------------------------------------------------------------------------
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub aynBillDone_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles aynPurchaseClear.SelectedIndexChanged
        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取一個aynbilldone status
        ' 功能︰ 顯示及準備related suppliers
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------

        If bNotInitialize Then
            With fcbSupplierWithPurchase
                ' The match is on the exact texts "Yes" and "No"; any other text lists suppliers
                ' of both cleared states. The supplier list is reloaded, but its selected value
                ' and the Preview button state are not touched here.
                Select Case aynPurchaseClear.Text
                    Case "Yes"
                        .FindByClear = FieldComboBox.eBoolean.IsTrue
                    Case "No"
                        .FindByClear = FieldComboBox.eBoolean.IsFalse
                    Case Else
                        .FindByClear = FieldComboBox.eBoolean.BothBoolean
                End Select
                .DisplayField = FieldComboBox.eField.SupplierNameBranch
                .LoadDataSet()
            End With
        End If
    End Sub


    Private Sub pcbPeriod_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles pcbPeriod.SelectedIndexChanged
        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取一項時期
        ' 功能︰ 給開始及結束日期設定時期之開始及結束日
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------

        If bNotInitialize Then
            ' Setting these values raises dteDate_ValueChanged for each picker. If the new start
            ' is later than the old end, the from change first pulls the till date up, and then
            ' the till value is set to the period end.
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrDataGuard()
        End If

    End Sub

    Private Sub dteDate_ValueChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取一項期限
        ' 功能︰ 開始及結束期限
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------

        If bNotInitialize Then
            ' The sender's Name tells which end moved, and the other end is pulled to match so
            ' that from is never later than till. Moving from past till makes both equal. Setting
            ' the other picker raises this handler again, but the values are then equal and
            ' nothing more changes.
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateTill.Value = dteDateFrom.Value
                End If
            End If

            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateFrom.Value = dteDateTill.Value
                End If
            End If
            sbrDataGuard()
        End If

    End Sub

    Private Sub radListBy_CheckedChanged( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles radPurchaseBySupplier.CheckedChanged, _
                        radPurchaseByCategory.CheckedChanged, _
                        radPurchaseSummary.CheckedChanged, _
                        radPurchaseCustom.CheckedChanged
        '----------------------------------------------------------------------------------------------------------
        '  名稱︰ 選取List by
        '  功能︰ 顯示以什麼方式印出List
        '  傳回︰ 不傳回任何值
        '  細述︰ 無 
        '  建立︰ 2014/08/13 
        '----------------------------------------------------------------------------------------------------------

        If bNotInitialize Then
            ' The handler does not check the sender's Checked state, so it also runs for the
            ' button being cleared, and sListBy takes that button's name on that call.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()

            With fcbCategoryWithMaterial
                ' The summary layout forces category and material to 0 (all) and disables them.
                ' Its selection formula also leaves out the category, material and cleared-status
                ' clauses.
                If sListBy = "radPurchaseSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With

            With fcbMaterialNameNo
                If sListBy = "radPurchaseSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With
        End If
    End Sub

    Private Sub cmnChangeLabel_Click( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles cmnChangeLabel.Click
        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取Change Label 選項
        ' 功能︰ 改變Label
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------
        Dim frmChage As New frmChangeLabel

        With frmChage
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Only a non-empty new text is applied to the affected controls. clsEagle.Translate is
            ' then reassigned from TRANSLATE_DATASET so later lookups on clsEagle use that
            ' dataset.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With

    End Sub

    Private Sub cmnHelp_Click( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles cmnHelp.Click
        Dim frmHelpForm As New frmHelp

        With frmHelpForm
            ' 讀幫助 must run before psHelpTipTitle and psHelpTipNote are read on the next lines,
            ' because those properties are read straight after it.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With
            .ShowDialog()
        End With

    End Sub

    Private Sub btnPreview_Click( _
                    ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                Handles btnPreview.Click

        '------------------------------------------------------------------------------------------------------------
        ' 名稱︰ 選取Preview
        ' 功能︰ 換report檔案
        ' 傳回︰ 不傳回任何值
        ' 細述︰ 無 
        ' 建立︰ 2014/08/13 
        '------------------------------------------------------------------------------------------------------------

        Dim hshMerge As New Hashtable

        ' For each built-in layout, an organization-specific .rpt file is used as-is when present.
        ' Otherwise the compiled report class is created and given the font, decimal and object
        ' settings plus detail-section visibility, collected in hshMerge. The settings and
        ' ReportObjectText are assigned to the viewer only in the built-in branch.
        With crvReportViewer
            Select Case sListBy
                Case "radPurchaseBySupplier"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderBySupplier.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderBySupplier.rpt")
                    Else
                        rptTargetReport = New lsPurchaseOrderBySupplier
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hshMerge = clsMDI.換所有報告物件字型(hshMerge, rptTargetReport, sFontName)
                        hshMerge = clsMDI.換數目報告物件小數點(hshMerge, rptTargetReport)
                        hshMerge = clsEagle.維散列表_報告物件設定(hshMerge, _
                                                       mdiBusinessSuite.ORGANIZATION_ID, _
                                                       clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        ' The detail section is shown when chkHideDetail is unchecked, passed as
                        ' Not Checked.
                        hshMerge = clsMDI.維散列表_改報告區域設定(hshMerge, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = hshMerge
                    End If
                    sbrGetSelectString()
                    ' Example with organization 3, supplier 12, "Yes" cleared and the other combos
                    ' at 0: the formula ends with "OrganizationID}=3 AND
                    ' {PurchaseOrderInstruction.SupplierID} =12", then the PurchaseDate range
                    ' clause, then " AND {PurchaseOrder.PurchaseClear} = True ". The
                    ' PurchaseInstID > 0 clause is always present.
                    sSelectionFormula = "{PurchaseOrderInstruction.PurchaseInstID}>0 AND {PurchaseOrderInstruction.OrganizationID}=" + _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByFieldID + fsSelectBySupplierID + fsSelectByCategoryID + fsSelectByMaterialID + fsSelectByPeriod + fsSelectByPurchaseClear
                Case "radPurchaseByCategory"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderByCategory.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderByCategory.rpt")
                    Else
                        rptTargetReport = New lsPurchaseOrderByCategory
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hshMerge = clsMDI.換所有報告物件字型(hshMerge, rptTargetReport, sFontName)
                        hshMerge = clsMDI.換數目報告物件小數點(hshMerge, rptTargetReport)
                        hshMerge = clsEagle.維散列表_報告物件設定(hshMerge, _
                                                       mdiBusinessSuite.ORGANIZATION_ID, _
                                                       clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        hshMerge = clsMDI.維散列表_改報告區域設定(hshMerge, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = hshMerge
                    End If

                    sbrGetSelectString()
                    sSelectionFormula = "{PurchaseOrderInstruction.PurchaseInstID}>0 AND {PurchaseOrderInstruction.OrganizationID}=" + _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByFieldID + fsSelectBySupplierID + fsSelectByCategoryID + fsSelectByMaterialID + fsSelectByPeriod + fsSelectByPurchaseClear
                Case "radPurchaseSummary"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderSummary.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseOrderSummary.rpt")
                    Else
                        rptTargetReport = New lsPurchaseOrderSummary
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hshMerge = clsMDI.換所有報告物件字型(hshMerge, rptTargetReport, sFontName)
                        hshMerge = clsMDI.換數目報告物件小數點(hshMerge, rptTargetReport)
                        hshMerge = clsEagle.維散列表_報告物件設定(hshMerge, _
                                                       mdiBusinessSuite.ORGANIZATION_ID, _
                                                       clsNebula.取最後資料(rptTargetReport.ToString, "."), 0, 0, 0, False)
                        hshMerge = clsMDI.維散列表_改報告區域設定(hshMerge, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = hshMerge
                    End If

                    sbrGetSelectString()
                    ' Only the field, supplier and period clauses are used here, so the yes/no
                    ' choice filters the supplier list but not the summary rows.
                    sSelectionFormula = "{PurchaseOrderInstruction.PurchaseInstID}>0 AND {PurchaseOrderInstruction.OrganizationID}=" + _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByFieldID + fsSelectBySupplierID + fsSelectByPeriod
                Case "radPurchaseCustom"
                    ' The custom layout has no built-in fallback. If the file is absent,
                    ' rptTargetReport and sSelectionFormula keep whatever the previous preview
                    ' left. The button is shown only when this file existed at load.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsPurchaseCustom.rpt")

                        sbrGetSelectString()
                        sSelectionFormula = "{PurchaseOrderInstruction.PurchaseInstID}>0 AND {PurchaseOrderInstruction.OrganizationID}=" + _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByFieldID + fsSelectBySupplierID + fsSelectByCategoryID + fsSelectByMaterialID + fsSelectByPeriod + fsSelectByPurchaseClear
                    End If
            End Select

            .ReportName = rptTargetReport

            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' Both dates are printed with the "d-MMM-yy" pattern, joined by " ~ ".
            .Period = Format(dteDateFrom.Value, "d-MMM-yy") & " ~ " & Format(dteDateTill.Value, "d-MMM-yy")

            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            ' CrystalReportSetting is called only after the report, header texts and selection
            ' formula have all been assigned to the viewer.
            .CrystalReportSetting()

            ' The title and note are saved after every preview, under the current sListBy key.
            sbrSaveParameter()

        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region "User Define Function"

    ''' <summary>
    ''' For every combo, a value of 0 means no filter and yields an empty fragment. Field and
    ''' category values go through CShort, so a value above 32767 raises OverflowException. Supplier
    ''' and material values use CInt.
    ''' </summary>
    Private Sub sbrGetSelectString()
        '---------------------------------------------------------------------------------------
        If CShort(fcbFieldWithSupplier.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & fcbFieldWithSupplier.SelectedValue
        End If
        '---------------------------------------------------------------------------------------
        If CInt(fcbSupplierWithPurchase.SelectedValue) = 0 Then
            fsSelectBySupplierID = ""
        Else
            fsSelectBySupplierID = " AND {PurchaseOrderInstruction.SupplierID} =" & fcbSupplierWithPurchase.SelectedValue
        End If
        '-------------------------------------------------------------------------------------
        If CShort(fcbCategoryWithMaterial.SelectedValue) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & fcbCategoryWithMaterial.SelectedValue
        End If
        '-------------------------------------------------------------------------------------
        If CInt(fcbMaterialNameNo.SelectedValue) = 0 Then
            fsSelectByMaterialID = ""
        Else
            fsSelectByMaterialID = " AND {Material.MaterialID} =" & fcbMaterialNameNo.SelectedValue
        End If
        '---------------------------------------------------------------------------------------------------------------------
        fsSelectByPeriod = " AND {PurchaseOrderInstruction.PurchaseDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        ' This is the same "Yes"/"No" text match as the supplier-list handler. Any other text adds
        ' no cleared-status clause.
        Select Case aynPurchaseClear.Text
            Case "Yes"
                fsSelectByPurchaseClear = " AND {PurchaseOrder.PurchaseClear} = True "
            Case "No"
                fsSelectByPurchaseClear = " AND {PurchaseOrder.PurchaseClear} = False "
            Case Else
                fsSelectByPurchaseClear = ""
        End Select
        '-----------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Preview is disabled only while from is later than till. The ValueChanged handler normally
    ''' prevents that, so the button is usually enabled.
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
