' Lets the user choose a material stock list layout, filter it by category, material, discontinued
' flag and date range, and preview it in an embedded Crystal Reports viewer. Form_Load copies
' connection settings into the helper objects and combo boxes, restores the saved title and note
' for the default layout, builds the filter fragments and sets the preview button state. Handlers
' guarded by bNotInitialize stay idle until that sequence ends. Filter changes rerun sbrDataGuard
' and sbrVariable, while btnPreview_Click loads an organization-specific .rpt file or a built-in
' report class, joins the fragments from sbrGetSelectString into a selection formula, passes it to
' crvReportViewer and saves the title and note.
Imports System.IO

Partial Public Class frmMaterialStockList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Form Variables Designation"
    ''' <summary>
    ''' Helper objects are created with the form but hold no connection until sbrApplyOption copies
    ''' the server, database and credentials into them.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Fragments come in pairs: the plain one filters the Item, Warehouse and Material tables, and
    ''' the "Value" one filters the vWarehouse_Stock_Cost view, which only the average cost layout
    ''' uses. sbrGetSelectString rebuilds both before each preview.
    ''' </summary>
    Dim fsSelectByCategoryID As String
    Dim fsSelectValueByCategoryID As String
    Dim fsSelectByMaterialID As String
    Dim fsSelectValueByMaterialID As String
    Dim fsSelectByPeriod As String
    Dim fsSelectByDisconMaterial As String
    Dim fsSelectValueByDisconMaterial As String
    Dim sSelectionFormula As String

    ''' <summary>
    ''' Holds the Name of the chosen layout radio button. It is the key for saved parameters and the
    ''' selector in btnPreview_Click.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String
    Dim htReportObjectSetting As New Hashtable

    ''' <summary>
    ''' Stays False until the end of Form_Load, so the guarded handlers ignore events raised while
    ''' controls are being filled.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCustomReport As Boolean

    Dim ctlForm As System.Windows.Forms.Control
    Dim ctlContainer As System.Windows.Forms.Control
    ''' <summary>
    ''' The fallback branches in btnPreview_Click close, dispose and replace this document; a loaded
    ''' .rpt file reuses the same instance.
    ''' </summary>
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject   ' Button
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject       ' TextBox
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject     ' Data
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject     ' Picture
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject       ' Line
    Dim sDateFormat As String

#End Region

#Region "Form Function Designation"
    Dim MDI As New mdiBusinessSuite
    ''' <summary>
    ''' Does something only when the DESIGN flag is set: the caption then shows the employee ID and
    ''' the value 取組織名稱 returns for the organization.
    ''' </summary>
    Private Sub sbrVariable()           ' Modify [1/1]
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub
    ''' <summary>
    ''' Must run first in Form_Load, because clsEagle needs its connection values before any lookup,
    ''' and sDateFormat and sFontName are read later by sbrApplyConfig and btnPreview_Click.
    ''' </summary>
    Private Sub sbrApplyOption()        ' Modify [8/8]
        ' Choose which list option
        If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsWarehouseCustom.rpt") Then
            radWarehouseCustom.Visible = True
        End If
        ' Initialize Variable
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Get default value
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Decimal places come from clsEagle lookups, so they depend on the connection values
            ' set just above.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' LoadPeriod fills the list before Text selects the current data period from it.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        ' Setting the pickers here raises dteDate_ValueChanged, which does nothing yet because
        ' bNotInitialize is still False.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    ''' <summary>
    ''' Relies on sDateFormat, which sbrApplyOption set, so the two must run in this order.
    ''' </summary>
    Private Sub sbrApplyConfig()        ' Modify [4/4]
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        ' Each combo gets its connection and filter properties before LoadDataSet, which reads
        ' them.
        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.WAREHOUSE_PHYSICAL_STOCK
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
            ' The stored report date format is converted with CInt, so a non-numeric stored value
            ' raises an exception during load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub
    ''' <summary>
    ''' Runs only when SHOW_TOOL_TIP is on, starting from the form's top-level controls.
    ''' </summary>
    Private Sub sbrControlSetting()     ' Modify [1/1]
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub
    ''' <summary>
    ''' Each control's tooltip text comes from 載幫助, keyed by form name and control name, then passed
    ''' through 譯句子. The method recurses into children only when the control's type is listed in
    ''' clsMDI.ContainerType, so controls nested in any other type get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)     ' Modify [1/1]
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType) > -1 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub
    ''' <summary>
    ''' Restores the last-used control values from PARAMETER_HASHTABLE for the current sListBy. It
    ''' runs at load and on each layout change, so each layout shows its own saved title and note.
    ''' </summary>
    Private Sub sbrApplyParameter()     ' Modify [2/2]
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Stores title and note under keys from 編散列表匙, built from organization, form name, control
    ''' name and sListBy, then writes the whole hashtable to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()      ' Modify [2/2]
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub


    ''' <summary>
    ''' Order matters: options before config, because config needs the date format; sListBy set
    ''' before sbrApplyParameter reads it; aynDisconMaterial loaded before sbrGetSelectString reads
    ''' its Text; bNotInitialize raised only after all of these.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' radListBy_CheckedChanged does not update sListBy until bNotInitialize is True, so this
        ' value is the layout used until the user picks another radio button.
        sListBy = "radStockAverageCost"
        sbrApplyParameter()
        aynDisconMaterial.LoadAllYesNo()
        sbrGetSelectString()
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes the form's name from the shared list of open forms when it closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged         ' Check [1/1]
        ' Minimum size is 1016 by 656; dragging below either value snaps back.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub

    ''' <summary>
    ''' Acts only on a numeric selection while NotLoadDataSet is True, so events raised while the
    ''' combo loads are skipped. It narrows the material combo to the chosen category.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            With fcbMaterialNameNo
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                ' Resetting the material to 0 clears the previous category's material. A value of
                ' 0 means sbrGetSelectString adds no material filter.
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub


    ''' <summary>
    ''' A material change re-evaluates the preview guard, because material 0 blocks the In/Out
    ''' layout.
    ''' </summary>
    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' "Yes" and "No" map the discontinued filter to True and False; any other text, including
    ''' empty, maps it to Null. The material list is then reloaded with that filter.
    ''' </summary>
    Private Sub aynDisconMaterial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynDisconMaterial.SelectedIndexChanged
        If bNotInitialize Then
            With fcbMaterialNameNo
                Select Case aynDisconMaterial.Text
                    Case "Yes"
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.True
                    Case "No"
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.False
                    Case Else
                        .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.Null
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
                .LoadDataSet()
            End With
            sbrDataGuard()
        End If
    End Sub
    ''' <summary>
    ''' Copies the period's bounds into both pickers, which in turn raises dteDate_ValueChanged for
    ''' each.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrVariable()           ' Check [1/1]
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker: pushing From past Till sets Till
    ''' to the same value, and the reverse for Till. That assignment raises this handler again, but
    ''' the two values are then equal and nothing more changes.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize Then
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If
            sbrVariable()           ' Check [1/1]
        End If
    End Sub
    ''' <summary>
    ''' Takes the sender's Name as the layout key, reloads that layout's saved parameters and
    ''' rechecks the preview guard.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radWarehouseStock.CheckedChanged, radStockStandardCost.CheckedChanged, radStockAverageCost.CheckedChanged, radMaterialInOut.CheckedChanged, radWarehouseCustom.CheckedChanged
        If bNotInitialize Then
            sListBy = CType(sender, System.Windows.Forms.RadioButton).Name
            sbrApplyParameter()     ' Check [1/1]
            sbrDataGuard()          ' Check [1/1]
        End If
    End Sub

    ''' <summary>
    ''' Opens the label dialog modally. Only a non-empty new text is applied to the affected
    ''' controls, after which clsEagle is pointed at TRANSLATE_DATASET again.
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
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Help title and note come from 讀幫助 called with the form name as both arguments, so the help
    ''' text is for the form as a whole.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp
        Dim items As System.Windows.Forms.ListBox.ObjectCollection


        With frm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle        ' Modify [1/3]
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            items = .lstStatus.Items
            items = Nothing

            .ShowDialog()
        End With
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Each layout first tries an organization-specific .rpt file. If it is missing, the built-in
    ''' report class is used and gets font, decimal and object settings. A loaded file skips those
    ''' steps.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' A new local Hashtable each click, so settings from the previous preview are not carried
        ' over. This local, not the form field of the same name, is what the steps below fill.
        Dim htReportObjectSetting As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radStockAverageCost"
                    ' Get and change 1st
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStockAverageValue.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStockAverageValue.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        ' The previous document is closed and disposed before being replaced.
                        rptTargetReport = New lsMaterialStockAverageValue

                        ' Performance in C.R. have to change
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)  ' Hashtable

                        ' Change Field Font
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        ' 清除數目物件雜值及設定小數點
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) ' Hashtable

                        ' Assign Object
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False) ' Hashtable
                        .ReportObjectSetting = htReportObjectSetting

                    End If
                    ' Apply Change
                    sbrGetSelectString()    ' Modify [1/3]
                    ' Average cost filters the view with the "Value" fragments and no date range.
                    ' With organization 3 and category 5 this gives
                    ' "{vWarehouse_Stock_Cost.MaterialID} >0 AND
                    ' {vWarehouse_Stock_Cost.OrganizationID}=3 AND
                    ' {vWarehouse_Stock_Cost.CategoryID} =5".
                    sSelectionFormula = "{vWarehouse_Stock_Cost.MaterialID} >0 AND {vWarehouse_Stock_Cost.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectValueByCategoryID & fsSelectValueByMaterialID & fsSelectValueByDisconMaterial
                Case "radStockStandardCost"
                    ' Get and change 1st
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStockStandardValue.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStockStandardValue.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialStockStandardValue

                        ' Performance in C.R. have to change
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)  ' Hashtable

                        ' Change Field Font
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        ' 清除數目物件雜值及設定小數點
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) ' Hashtable

                        ' Assign Object
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False) ' Hashtable
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    ' Apply Change
                    sbrGetSelectString()    ' Modify [1/3]
                    ' Standard cost also requires UnitCost.QuoteID of 0 and excludes old warehouse
                    ' records, with no date range.
                    sSelectionFormula = "{Warehouse.WarehouseID} >0 AND {UnitCost.QuoteID}=0 AND {Warehouse.OldRecord}=False AND {Warehouse.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByDisconMaterial
                Case "radWarehouseStock"
                    ' Get and change 1st
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStock.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialStock.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialStock

                        ' Performance in C.R. have to change
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)  ' Hashtable

                        ' Change Field Font
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        ' 清除數目物件雜值及設定小數點
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) ' Hashtable

                        ' Assign Object
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    ' Apply Change
                    sbrGetSelectString()    ' Modify [2/3]
                    ' Warehouse stock excludes old records but has no QuoteID condition and no
                    ' date range.
                    sSelectionFormula = "{Warehouse.WarehouseID} >0 AND NOT {Warehouse.OldRecord} AND {Warehouse.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByDisconMaterial
                Case "radMaterialInOut"
                    ' Get and change 1st
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialInOut.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialInOut.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialInOut

                        ' Performance in C.R. have to change
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)  ' Hashtable

                        ' Change Field Font
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        ' 清除數目物件雜值及設定小數點
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) ' Hashtable

                        ' Assign Object
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    ' Apply Change
                    sbrGetSelectString()    ' Modify [2/3]
                    ' In/Out is the only built-in layout that adds the date range fragment.
                    sSelectionFormula = "{Warehouse.WarehouseID} >0 AND {Warehouse.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByDisconMaterial
                Case "radWarehouseCustom"
                    ' Get and change 1st
                    If File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsWarehouseCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsWarehouseCustom.rpt")
                        ' Apply Change
                        sbrGetSelectString()    ' Modify [2/3]
                        sSelectionFormula = "{Warehouse.WarehouseID} >0 AND {Warehouse.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & fsSelectByCategoryID & fsSelectByMaterialID & fsSelectByDisconMaterial
                    End If
            End Select

            ' Common to every layout. The period text is both dates in sDateFormat joined by " ~
            ' ".
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula

            ' Title and note are saved only after the viewer has been given its settings.
            .CrystalReportSetting()
            sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A category or material value of 0 gives empty fragments, meaning no filter. CShort and CInt
    ''' raise an exception on a non-numeric SelectedValue.
    ''' </summary>
    Private Sub sbrGetSelectString()        ' Check[1/1]
        If CShort(fcbCategoryWithMaterial.SelectedValue) = 0 Then
            fsSelectByCategoryID = ""
            fsSelectValueByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & fcbCategoryWithMaterial.SelectedValue
            fsSelectValueByCategoryID = " AND {vWarehouse_Stock_Cost.CategoryID} =" & fcbCategoryWithMaterial.SelectedValue
        End If
        If CInt(fcbMaterialNameNo.SelectedValue) = 0 Then
            fsSelectByMaterialID = ""
            fsSelectValueByMaterialID = ""
        Else
            fsSelectByMaterialID = " AND {Warehouse.MaterialID} =" & CInt(fcbMaterialNameNo.SelectedValue)
            fsSelectValueByMaterialID = " AND {vWarehouse_Stock_Cost.MaterialID} =" & CInt(fcbMaterialNameNo.SelectedValue)
        End If
        ' Always built from the pickers, via 翻為報告日期, as an "IN DATETIME ... TO DATETIME ..."
        ' range, though only the In/Out and custom formulas use it.
        fsSelectByPeriod = " AND {Warehouse.WarehouseDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)
        Select Case aynDisconMaterial.Text
            Case "Yes"
                fsSelectByDisconMaterial = " AND {Material.DisconMaterial} = True "
                fsSelectValueByDisconMaterial = " AND {vWarehouse_Stock_Cost.DisconMaterial} = True "
            Case "No"
                fsSelectByDisconMaterial = " AND {Material.DisconMaterial} = False "
                fsSelectValueByDisconMaterial = " AND {vWarehouse_Stock_Cost.DisconMaterial} = False "
            Case Else
                fsSelectByDisconMaterial = ""
                fsSelectValueByDisconMaterial = ""
        End Select
    End Sub
    ''' <summary>
    ''' VB gives And higher precedence than Or, so preview is disabled when material 0 is chosen
    ''' with the In/Out layout, or when From is after Till. For example, material 0 with the stock
    ''' layout and valid dates leaves preview enabled.
    ''' </summary>
    Private Sub sbrDataGuard()      ' Modify [1/1]
        If CInt(fcbMaterialNameNo.SelectedValue) = 0 And sListBy = "radMaterialInOut" Or dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If
    End Sub
#End Region


End Class
