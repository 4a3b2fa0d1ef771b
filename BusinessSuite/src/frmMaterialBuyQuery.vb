' Queries material purchases. On load it reads connection settings and number and date format
' options, fills the filter combo boxes and period selector, and loads the purchase grid for the
' data period. Only then does it set bNotInitialize so that change handlers start to react. Each
' filter handler refreshes any dependent lists first (field → supplier → buy number, category →
' material), then rebuilds the grid through
' batReloadView_grdMaterialBuyByPeriodSupplierMaterialID. The flags bFieldSelect, bCategorySelect,
' bPeriodChange and bReset stop nested handlers from running while a handler or btnReset sets
' other controls in code.
Option Strict Off
Option Explicit On 
Public Class frmMaterialBuyQuery
#Region "FORM 設計 Code"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region
#Region "Method Variable 用於此表單之變數"
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until the Load handler has finished, so events raised while controls are being
    ''' filled in code are ignored by the handlers gated on it.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only while pcbPeriod_SelectedIndexChanged writes both date pickers, so their
    ''' ValueChanged handler does not reload the grid for each one.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' True while the field handler reloads the supplier list, so the supplier handler raised by
    ''' that reload does not also reload the grid.
    ''' </summary>
    Private bFieldSelect As Boolean
    ''' <summary>
    ''' True while the category handler resets the material combo, so the material handler does not
    ''' reload the grid a second time.
    ''' </summary>
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click; the combo, period and date handlers test it and skip
    ''' the values set during the reset.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Loop variables for the tooltip scan; each recursion level reassigns ctlContainer, but every
    ''' For Each keeps its own enumerator, so the outer loop still continues correctly.
    ''' </summary>
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Filled by sbrApplyOption and passed to the grid by sbrApplyConfig, so sbrApplyOption must
    ''' run first.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sUnitCostFormat As String
    Private sCurrencyFormat As String
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite
#End Region
#Region " Sub Routine 副程式、副函數 (sbr) "
    ''' <summary>
    ''' Runs only when mdiBusinessSuite.DESIGN is set. It puts the selected buy, supplier and
    ''' material values into the form title, and is called at the end of each handler so the title
    ''' follows the current selection.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then Me.Text = "BuyInst: " & CType(fcbBuyNo.SelectedValue, String) & "  Cus: " & _
                                                CType(fcbSupplierWithBuy.SelectedValue, String) & "  Prd: " & CType(fcbMaterialNameNo.SelectedValue, String)
    End Sub
    ''' <summary>
    ''' Copies the connection settings into the two helper classes, then builds the display formats.
    ''' The date pickers get the start and end of the data period; their ValueChanged events fire
    ''' here but are ignored because bNotInitialize is still False.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
            ' Prefixes the stored decimal count with "n"; for example, a stored 2 gives "n2",
            ' which shows 1234.5 as 1,234.50.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", MDI.ORGANIZATION_ID)
            sUnitCostFormat = "n" & .取選擇值("nudUnitCostDecimal", MDI.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", MDI.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", MDI.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
        '設定期間選項
        With pcbPeriod
            .LoadPeriod()
            .Text = MDI.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
    End Sub
    ''' <summary>
    ''' Sets each filter combo's connection and query criteria before its LoadDataSet call. The View
    ''' properties are set after LoadDataSet. The grid only receives its criteria here; the data
    ''' itself is loaded by the Load handler.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat
        With fcbFieldWithSupplier
            ' 設定插入進資料庫的連接字串資料
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            ' 以上與資料庫連接
            ' 以下設定查詢資料庫的條件
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.SelfCompany
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            ' 以上設定查詢資料庫的條件
            ' 以下將資料載入欄位
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
            ' 以上將資料載入欄位
        End With

        With fcbCategoryWithMaterial
            ' 設定插入進資料庫的連接字串資料
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            ' 以上與資料庫連接
            ' 以下設定查詢資料庫的條件
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.material
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            ' 以上設定查詢資料庫的條件
            ' 以下將資料載入欄位
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
            ' 以上將資料載入欄位
        End With

        With fcbSupplierWithBuy
            ' 設定插入進資料庫的連接字串資料
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            ' 以上與資料庫連接
            ' 以下設定查詢資料庫的條件
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            '給買入的

            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
            ' 以上設定查詢資料庫的條件
            ' 以下將資料載入欄位
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            ' Set after the list is loaded, as with the other combos below.
            .ViewOrSupplierIDZero = True
            ' 以上將資料載入欄位
        End With

        With fcbMaterialNameNo
            ' 設定插入進資料庫的連接字串資料
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            ' 以上與資料庫連接
            ' 以下設定查詢資料庫的條件
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            ' 以上設定查詢資料庫的條件
            ' 以下將資料載入欄位
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrMaterialIDZero = True
            ' 以上將資料載入欄位
        End With
        With fcbBuyNo
            ' 設定插入進資料庫的連接字串資料
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            ' 以上與資料庫連接
            ' 以下設定查詢資料庫的條件
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
            ' These dates are taken from DATA_PERIOD once; later period or date changes reach the
            ' grid only, not this list.
            .FindFromDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            ' 以上設定查詢資料庫的條件
            ' 以下將資料載入欄位
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
            .LoadDataSet()
            .ViewOrBuyInstIDZero = True
            ' The same value batView_fcbBuyNo_BySupplier uses when no supplier is selected, which
            ' is the state at startup.
            .ViewBySupplierID = -2
            ' 以上將資料載入欄位
        End With

        With grdMaterialBuy
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.ShowNameAndNo

            .MaterialQuantityFormat = sMaterialQuantityFormat
            .UnitCostFormat = sUnitCostFormat
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat

            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            ' Starts with unpaid purchases, matching the unchecked chkBuyPaymentDone.
            .FindByBuyPaymentDone = EagleControlLibrary.MaterialBuyGrid.eBoolean.False

            .FindFromBuyDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillBuyDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Material Buy: ")
            .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.ShowNameAndNo

        End With


    End Sub
    ''' <summary>
    ''' Starts the recursive tooltip scan from every top-level control on the form.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub
    ''' <summary>
    ''' Sets each control's tooltip to the translated help text for this form and control name. It
    ''' recurses only into controls whose exact runtime type is listed in clsMDI.ContainerType,
    ''' because Array.IndexOf compares Type objects for equality, so subclasses of a listed type are
    ''' not matched.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub
#End Region
#Region "Form Load Unload Close Event 表單載入，並把選項設定為上次選擇，並翻譯表單上的物件"
    ''' <summary>
    ''' The order matters: options before config (config needs the formats), optional tooltips, form
    ''' translation, then the first grid load. Setting bNotInitialize last keeps every event raised
    ''' during setup from triggering a reload.
    ''' </summary>
    Private Sub frmSupplierOrderMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        fcbBuyNo.ViewBySupplierID = -2
        Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
        bNotInitialize = True
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Removes this form's name from the shared open-forms list; ArrayList.Remove does nothing if
    ''' the name is not there.
    ''' </summary>
    Private Sub frmSupplierOrderMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region
#Region " Object Event (s) "
    ''' <summary>
    ''' Reapplies the column style after each resize once the form is initialised; resizes during
    ''' setup are ignored.
    ''' </summary>
    Private Sub grdMaterialBuy_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialBuy.SizeChanged
        With grdMaterialBuy
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.ShowNameAndNo
        End With
    End Sub
    ''' <summary>
    ''' Acts only on numeric selections and outside a reset. The supplier list is reloaded first,
    ''' because its view depends on the field. The buy-number list then follows the supplier, and
    ''' the grid is rebuilt last. VB's And evaluates every operand, with no short-circuit.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet And Not bReset Then
            bFieldSelect = True
            Call batReloadView_fcbSupplierWithBuyByPaidField()
            Call batView_fcbBuyNo_BySupplier()
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Skipped while bFieldSelect is set, because the field handler reloads the grid itself after
    ''' changing this combo.
    ''' </summary>
    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithBuy.SelectedIndexChanged
        If IsNumeric(fcbSupplierWithBuy.SelectedValue) And fcbSupplierWithBuy.NotLoadDataSet And Not bFieldSelect And Not bReset Then
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            Call batView_fcbBuyNo_BySupplier()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only narrows the grid's current view by buy id; no database reload happens.
    ''' </summary>
    Private Sub fcbBuyNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBuyNo.SelectedIndexChanged
        If IsNumeric(fcbBuyNo.SelectedValue) And fcbBuyNo.NotLoadDataSet And Not bReset Then
            grdMaterialBuy.ViewByBuyInstID = fcbBuyNo.SelectedValue
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Moves the material combo to its first item, applies the category view and, for a category
    ''' above 0, sets material 0. The material handler triggered by this is suppressed by
    ''' bCategorySelect, so the grid reloads once, here.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet And Not bReset Then
            bCategorySelect = True
            With fcbMaterialNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                If CShort(fcbCategoryWithMaterial.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            bCategorySelect = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Skipped while the category handler is setting this combo.
    ''' </summary>
    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Pushes the typed text into the grid's view filter on each key release, without reloading
    ''' from the database.
    ''' </summary>
    Private Sub fcbMaterialNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbMaterialNameNo.KeyUp
        If bNotInitialize And Not bReset Then
            With grdMaterialBuy
                .ViewByMaterialNameNo = fcbMaterialNameNo.Text
            End With
        End If
    End Sub
    ''' <summary>
    ''' Writes both pickers from the selected period with bPeriodChange set, then reloads once.
    ''' Without the flag, each picker change would reload the grid.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            bPeriodChange = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Keeps From ≤ Till by moving the other picker. Example: if From is set to the 20th while Till
    ''' is the 10th, Till becomes the 20th. That assignment raises Till's ValueChanged, so this
    ''' handler runs again, finds no conflict and reloads the grid before the outer call reloads it
    ''' too.
    ''' </summary>
    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Not gated by bReset, so unchecking it from btnReset_Click also runs it. It reloads the
    ''' supplier and buy-number lists with the matching done flag, reapplies the supplier filter on
    ''' the buy list, and rebuilds the grid.
    ''' </summary>
    Private Sub chkBuyClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBuyPaymentDone.CheckedChanged
        If bNotInitialize Then
            Call batReloadView_fcbSupplierWithBuyByPaidField()
            With fcbBuyNo
                If chkBuyPaymentDone.Checked Then
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.True
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.BuyNo
                .LoadDataSet()
            End With
            Call batView_fcbBuyNo_BySupplier()
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' The grid reload reads this box; when it is checked, the supplier criterion becomes 0
    ''' whatever supplier is selected.
    ''' </summary>
    Private Sub chkAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSupplier.CheckedChanged
        If bNotInitialize Then
            Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' An empty new text means the dialog changed nothing. Otherwise the change is applied to the
    ''' affected control and clsEagle picks up the translation dataset again. In reverse mode the
    ''' whole form is retranslated and the grid columns are rebuilt.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmA As New frmChangeLabel
        With frmA
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterialBuy.ShowColumn = EagleControlLibrary.MaterialBuyGrid.eGridStyle.ShowNameAndNo
                    clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the help title and note for this form (form name used for both keys) into the help
    ''' dialog before showing it modally.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmH As New frmHelp
        With frmH
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim LBI As ListBox.ObjectCollection = .lstStatus.Items
            .ShowDialog()
        End With
    End Sub
#End Region
#Region " Sub Routine Of Form Level 副程式、副函數 (sbr)"
    ''' <summary>
    ''' Reloads the supplier list with the done flag taken from chkBuyPaymentDone, and resets it to
    ''' the first item before applying the field view. For a field value above 0 it then selects 0.
    ''' With field 0, the selection is left at the first item.
    ''' </summary>
    Private Sub batReloadView_fcbSupplierWithBuyByPaidField()
        With fcbSupplierWithBuy
            If chkBuyPaymentDone.Checked Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.True
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.False
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
            If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
        End With

    End Sub
    Private Sub batView_fcbBuyNo_BySupplier()
        With fcbBuyNo
            ' Example: supplier 0 sets -2 here; supplier 15 sets 15.
            If CInt(fcbSupplierWithBuy.SelectedValue) = 0 Then
                .ViewBySupplierID = -2
            Else
                .ViewBySupplierID = fcbSupplierWithBuy.SelectedValue
            End If
            ' Clears the buy selection after each supplier change; this can raise
            ' fcbBuyNo_SelectedIndexChanged, which sets the grid's buy view to 0.
            .SelectedValue = 0
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the current controls. The Find properties are set before
    ''' LoadMaterialBuy, and the View properties after it, so the loaded rows are then narrowed by
    ''' buy, category and typed material text.
    ''' </summary>
    Private Sub batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
        With grdMaterialBuy
            .FindFromBuyDate = dteDateFrom.Value
            .FindTillBuyDate = dteDateTill.Value
            .FindByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            ' Example: all-suppliers checked gives 0; unchecked with supplier 0 gives -2;
            ' unchecked with supplier 15 gives 15.
            If chkAllSupplier.Checked Then
                .FindBySupplierID = 0
            ElseIf CInt(fcbSupplierWithBuy.SelectedValue) = 0 Then
                .FindBySupplierID = -2
            Else
                .FindBySupplierID = fcbSupplierWithBuy.SelectedValue
            End If
            .FindByMaterialID = fcbMaterialNameNo.SelectedValue
            If chkBuyPaymentDone.Checked Then
                .FindByBuyPaymentDone = EagleControlLibrary.MaterialBuyGrid.eBoolean.True
            Else
                .FindByBuyPaymentDone = EagleControlLibrary.MaterialBuyGrid.eBoolean.False
            End If
            .LoadMaterialBuy()
            ' Moves the cursor to the last row when any rows are visible.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .ViewByBuyInstID = fcbBuyNo.SelectedValue
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByMaterialNameNo = fcbMaterialNameNo.Text
        End With
    End Sub
    ''' <summary>
    ''' bReset makes the combo, period and date handlers ignore the values set below; the two
    ''' checkbox handlers still run when their state changes. The supplier list and grid are then
    ''' rebuilt once for the data period.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        chkBuyPaymentDone.Checked = False
        chkAllSupplier.Checked = False
        fcbFieldWithSupplier.SelectedValue = 0
        fcbSupplierWithBuy.SelectedValue = 0
        fcbBuyNo.SelectedValue = 0
        fcbCategoryWithMaterial.SelectedValue = 0
        fcbMaterialNameNo.SelectedValue = 0
        fcbMaterialNameNo.ResetBox()
        '呢度調番period to data period
        '設定期間選項
        With pcbPeriod
            .LoadPeriod()
            .Text = MDI.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(MDI.DATA_PERIOD)

        Call batReloadView_fcbSupplierWithBuyByPaidField()
        Call batReloadView_grdMaterialBuyByPeriodSupplierMaterialID()
        bReset = False
    End Sub
    ''' <summary>
    ''' Closing the form raises the Closing handler, which removes its name from the open-forms
    ''' list.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub sbrDataGuard()

    End Sub
#End Region
End Class
