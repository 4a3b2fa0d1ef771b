' Queries material cost quotations for the current organization and shows them in two grids. The
' upper grid lists quotes filtered by field, supplier, quote date range and the expired-quote and
' all-supplier checkboxes, and is then narrowed in view by category and material. The lower grid
' shows cost history for the supplier and material of the upper grid's current row. On load,
' connection details, number and date formats and period dates come from the shared values of
' mdiBusinessSuite; then the combos are loaded and both grids filled. Most filter handlers run the
' same chain: reload quotes, copy the current rows into labels, reload history, while Boolean
' fields stop startup, reset and cascading combo changes from nesting reloads.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports NebulaClassLibrary.NebulaClass
Imports EagleControlLibrary

Public Class frmMaterialCostQuery
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper objects. clsEagle supplies option values (取選擇值), phrase translation (譯句子, 譯縮寫) and
    ''' help text; clsNebula supplies the start and end dates of a period; clsMDI supplies tooltip
    ''' text, the list of container types and whole-form translation.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' Stays False until Load has filled every control, so the handlers guarded by it ignore the
    ''' change events raised while Load assigns values. The combo handlers are not guarded by it;
    ''' they rely on each combo's NotLoadDataSet instead.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' Set only by pcbHistory_SelectedIndexChanged while it writes both history pickers, so their
    ''' ValueChanged handler does not reload once per picker. The quote-date handler also checks it.
    ''' </summary>
    Dim bPeriodChange As Boolean
    ''' <summary>
    ''' True while the field handler adjusts the supplier combo, so the supplier handler skips its
    ''' own reload and the field handler reloads once.
    ''' </summary>
    Dim bFieldSelect As Boolean
    ''' <summary>
    ''' Same role as bFieldSelect, for the category handler adjusting the material combo.
    ''' </summary>
    Dim bCategorySelect As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged and consumed by MouseUp, so a click that moves the current cell
    ''' reloads the history once and not twice.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click, so the change events raised while it clears each
    ''' filter skip their reloads. Reset then reloads once at the end.
    ''' </summary>
    Dim bReset As Boolean

    ''' <summary>
    ''' Loop variables for sbrControlSetting and sbrScanControl. ctlContainer is shared by every
    ''' level of the recursion, but each For Each keeps its own enumerator, so inner calls
    ''' overwriting it do not disturb the outer loops.
    ''' </summary>
    Dim ctlForm As Control ' declare it is a control
    Dim ctlContainer As Control  ' declare it is a control


    ''' <summary>
    ''' Format strings built in sbrApplyOption and handed to both grids in sbrApplyConfig. Each of
    ''' the number formats is "n" or "p" plus the decimal count read from the organization's
    ''' options.
    ''' </summary>
    Dim sMaterialQuantityFormat As String
    Dim sUnitCostFormat As String
    Dim sCurrencyFormat As String
    Dim sPercentFormat As String
    Dim sDateFormat As String



    Private MDI As New mdiBusinessSuite

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds only the designer controls. All configuration and data loading waits for the Load
    ''' event.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Called after each reload. When the DESIGN flag is set, it puts the supplier combo's selected
    ''' value in the title bar as a debugging aid.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Sup: " & CStr(fcbSupplierWithQuote.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Must run before sbrApplyConfig. clsEagle needs its connection settings before 取選擇值 can be
    ''' read, and sbrApplyConfig passes on the format strings set here; run in the other order, the
    ''' grids would get Nothing as their formats.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' For example, if 取選擇值 returns "2", the format becomes "n2", which shows 1234.5 as
            ' 1,234.50 under an English culture. "p" formats multiply by 100, so 0.125 with "p1"
            ' shows as 12.5 %.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sUnitCostFormat = "n" & .取選擇值("nudUnitCostDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' Both period combos and both date ranges start on the shared data period. These
        ' assignments run while bNotInitialize is still False, so the pickers' ValueChanged
        ' handlers do not reload here.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteQuoteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteQuoteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

        With pcbHistory
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteHistoryFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteHistoryTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    ''' <summary>
    ''' Gives each combo and grid its own connection properties and filters. Each combo calls
    ''' LoadDataSet at once; the grids are only configured here and are filled later by the
    ''' batReload methods.
    ''' </summary>
    Private Sub sbrApplyConfig()

        dteQuoteDateFrom.CustomFormat = sDateFormat
        dteQuoteDateTill.CustomFormat = sDateFormat
        dteHistoryFrom.CustomFormat = sDateFormat
        dteHistoryTill.CustomFormat = sDateFormat

        ' Field combo restricted to the eCompanyGroup.IsNotDistributor group of the organization.
        ' Its selected value later becomes the supplier combo's ViewByFieldID and the quote grid's
        ' FindByFieldID.
        With fcbFieldWithSupplier

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.IsNotDistributor
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()

        End With

        With fcbCategoryWithMaterial

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName
            .LoadDataSet()

        End With

        ' Supplier combo starts with non-expired entries only. chkQuoteExpired_CheckedChanged
        ' reloads it with FindByExpired switched. ViewOrSupplierIDZero is set after LoadDataSet.
        With fcbSupplierWithQuote

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ViewSupplierIDNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ViewSupplierIDNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True

        End With

        ' Material combo for the organization. Its text is later used as a view filter on the
        ' quote grid, not as a query filter.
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

        ' Quote grid starts on the current data period with non-expired quotes. ShowColumn is
        ' applied again at the end, after the formats and caption are in place.
        With grdMaterialCost

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = MaterialCostGrid.eGridStyle.CostQuery_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .UnitCostFormat = sUnitCostFormat
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByQuoteExpired = MaterialCostGrid.eBoolean.No
            .FindFromQuoteDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillQuoteDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Material Cost: ")
            .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.CostQuery_Auto
        End With

        ' History grid is sorted by CostWEFrom, descending, with user sorting turned off, so the
        ' row order set here is kept. FindOrLastCost is True.
        With grdCostHistory

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = MaterialCostGrid.eGridStyle.CostHistory_Auto
            .SortBy = MaterialCostGrid.eSortOrder.CostWEFrom_DESC
            .AllowSorting = False
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .UnitCostFormat = sUnitCostFormat
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromQuoteDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillQuoteDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastCost = True
            .CaptionText = clsEagle.譯句子("Cost History: ")
            .ShowColumn = MaterialCostGrid.eGridStyle.CostHistory_Auto

        End With

    End Sub

    ''' <summary>
    ''' Called from Load only when SHOW_TOOL_TIP is set. It passes each top-level control to
    ''' sbrScanControl, which handles any nesting.
    ''' </summary>
    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls

            ' handle itself
            Call sbrScanControl(ctlForm)


        Next

    End Sub

    ' === start of subroutine ===
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        ' Every control visited gets a tooltip: the text 載幫助 finds for this form and control name,
        ' passed through 譯句子. Array.IndexOf compares the exact runtime type, so only containers
        ' whose own type is listed in ContainerType are searched; a subclass of a listed type is
        ' not.
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' handle container
            If System.Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    ' handle until no more container
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub


    ''' <summary>
    ''' Order matters: options, then config, then tooltips and translation, then the first data
    ''' load. bNotInitialize becomes True only after the grids are filled, so the change events
    ''' raised during setup never start extra reloads.
    ''' </summary>
    Private Sub frmMaterialQuotationQueryLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The quote grid is loaded first because the history reload reads piSupplierID and
        ' piMaterialID from it. sbrToText_MaterialCostGrid runs in between and calls
        ' TransferToVariable on the quote grid first.
        Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
        Call sbrToText_MaterialCostGrid()
        Call batReload_grdCostHistoryByPeriodSupplierMaterial()
        Call sbrToText_MaterialCostGrid()

        bNotInitialize = True
        Call sbrVariable()

    End Sub


    ''' <summary>
    ''' Removes this form's name from FORM_OPEN_ARRAYLIST when it closes.
    ''' </summary>
    Private Sub frmMaterialQuotationQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Acts only when NotLoadDataSet is True, so moving the row during LoadMaterialCost does not
    ''' chain into a history reload. It sets bCellChange so the MouseUp that follows a click does
    ''' not reload again.
    ''' </summary>
    Private Sub grdMaterialCost_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.CurrentCellChanged

        If grdMaterialCost.NotLoadDataSet Then

            bCellChange = True
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()

        End If
    End Sub


    ''' <summary>
    ''' A click on the row that is already current raises no CurrentCellChanged, so the history
    ''' reload happens here. The flag is always cleared afterwards, ready for the next click.
    ''' </summary>
    Private Sub grdMaterialCost_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialCost.MouseUp

        If bCellChange = False Then

            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

        bCellChange = False

    End Sub

    ''' <summary>
    ''' After startup, each resize reapplies the column style so the auto layout fits the new width.
    ''' </summary>
    Private Sub grdMaterialCost_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.SizeChanged
        With grdMaterialCost
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.CostQuery_Auto
        End With
    End Sub

    ''' <summary>
    ''' Clearing the flag on Leave keeps a cell change made by keyboard from suppressing the reload
    ''' on the next mouse click.
    ''' </summary>
    Private Sub grdMaterialCost_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialCost.Leave
        bCellChange = False
    End Sub

    Private Sub grdCostHistory_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCostHistory.SizeChanged
        With grdCostHistory
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.CostHistory_Auto
        End With
    End Sub

    ''' <summary>
    ''' Resets the supplier combo to index 0, limits it to the chosen field, and for any field above
    ''' 0 selects supplier value 0. For example, choosing field 3 limits suppliers to field 3 and
    ''' raises the supplier handler, which returns at once because bFieldSelect is True; this
    ''' handler then reloads once.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged

        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then

            bFieldSelect = True

            With fcbSupplierWithQuote
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
            End With

            If Not bReset Then
                Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
                Call sbrToText_MaterialCostGrid()
                Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            End If

            bFieldSelect = False
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Reloads on a user's supplier choice. It skips the change when the field handler or reset
    ''' made it, since those callers reload on their own.
    ''' </summary>
    Private Sub fcbSupplierWithQuote_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithQuote.SelectedIndexChanged

        If IsNumeric(fcbSupplierWithQuote.SelectedValue) And fcbSupplierWithQuote.NotLoadDataSet And Not bFieldSelect And Not bReset Then

            Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Same cascade as the field handler: it limits the material combo to the chosen category and
    ''' resets its selection, with bCategorySelect muting the material handler.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged

        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            bCategorySelect = True
            With fcbMaterialNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                If CShort(fcbCategoryWithMaterial.SelectedValue) > 0 Then .SelectedValue = 0
            End With

            If Not bReset Then
                Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
                Call sbrToText_MaterialCostGrid()
                Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            End If

            bCategorySelect = False
            Call sbrVariable()
        End If
    End Sub


    ''' <summary>
    ''' Reloads on a user's material choice, but not when the category handler or reset changed the
    ''' selection.
    ''' </summary>
    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' While the user types, only the quote grid's view filter is updated from the typed text.
    ''' Nothing is queried again and the history grid is not refreshed.
    ''' </summary>
    Private Sub fcbMaterialNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbMaterialNameNo.KeyUp
        If bNotInitialize And Not bReset Then
            With grdMaterialCost
                .ViewByMaterialNameNo = fcbMaterialNameNo.Text
            End With
        End If
    End Sub
    ''' <summary>
    ''' Copies the chosen period's pyDateFrom and pyDateTill into the quote date pickers, then runs
    ''' the full reload chain.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            dteQuoteDateFrom.Value = pcbPeriod.pyDateFrom
            dteQuoteDateTill.Value = pcbPeriod.pyDateTill
            Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From on or before Till by moving the other picker. For example, if From is moved to a
    ''' day after Till, Till is set equal to From, so the range becomes that single day. The changed
    ''' picker raises this handler again, and that call finds the range valid and reloads.
    ''' </summary>
    Private Sub dteQuoteDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteQuoteDateFrom.ValueChanged, dteQuoteDateTill.ValueChanged

        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, DateTimePicker).Name = "dteQuoteDateFrom" Then
                If dteQuoteDateFrom.Value > dteQuoteDateTill.Value Then
                    dteQuoteDateTill.Value = dteQuoteDateFrom.Value
                End If
            End If
            If CType(sender, DateTimePicker).Name = "dteQuoteDateTill" Then
                If dteQuoteDateFrom.Value > dteQuoteDateTill.Value Then
                    dteQuoteDateFrom.Value = dteQuoteDateTill.Value
                End If
            End If
            Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Changes only the history range, so only the history grid is reloaded. bPeriodChange makes
    ''' the two picker assignments skip their own reloads.
    ''' </summary>
    Private Sub pcbHistory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbHistory.SelectedIndexChanged

        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteHistoryFrom.Value = pcbHistory.pyDateFrom
            dteHistoryTill.Value = pcbHistory.pyDateTill
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            bPeriodChange = False
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Same clamping as the quote-date handler, applied to the history range, and followed by a
    ''' history-only reload.
    ''' </summary>
    Private Sub dteHistoryDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteHistoryFrom.ValueChanged, dteHistoryTill.ValueChanged

        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, DateTimePicker).Name = "dteHistoryFrom" Then
                If dteHistoryFrom.Value > dteHistoryTill.Value Then
                    dteHistoryTill.Value = dteHistoryFrom.Value
                End If
            End If
            If CType(sender, DateTimePicker).Name = "dteHistoryTill" Then
                If dteHistoryFrom.Value > dteHistoryTill.Value Then
                    dteHistoryFrom.Value = dteHistoryTill.Value
                End If
            End If

            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' The supplier list is reloaded with or without expired entries whenever the box changes after
    ''' startup, even during reset. Only the grid reload is skipped while bReset is set.
    ''' </summary>
    Private Sub chkQuoteExpired_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowQuoteExpired.CheckedChanged
        If bNotInitialize Then
            With fcbSupplierWithQuote
                If chkShowQuoteExpired.Checked Then
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.Yes

                Else
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.No
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ViewSupplierIDNameBranch
                .LoadDataSet()
            End With

            If Not bReset Then
                Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
                Call sbrToText_MaterialCostGrid()
                Call batReload_grdCostHistoryByPeriodSupplierMaterial()
                Call sbrVariable()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggling the box changes the supplier filter in the quote reload, which then queries with
    ''' supplier 0.
    ''' </summary>
    Private Sub chkAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSupplier.CheckedChanged

        If bNotInitialize And Not bReset Then
            Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
            Call sbrToText_MaterialCostGrid()
            Call batReload_grdCostHistoryByPeriodSupplierMaterial()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Opens the label editor on this form. When new text comes back, the affected controls are
    ''' translated and clsEagle.Translate is refreshed from TRANSLATE_DATASET. When rbReverse is
    ''' True, the grid column styles and the whole form are translated again. A form shown with
    ''' ShowDialog is not disposed when it closes, hence the explicit Dispose.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeWord As New frmChangeLabel
        With frmChangeWord
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, _
                                        .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterialCost.ShowColumn = MaterialCostGrid.eGridStyle.CostQuery_Auto
                    grdCostHistory.ShowColumn = MaterialCostGrid.eGridStyle.CostHistory_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If

            End If
            .Dispose()
        End With
    End Sub


    ''' <summary>
    ''' 讀幫助 is called with the form name as both keys, and the help form is filled from
    ''' psHelpTipTitle and psHelpTipNote, which clsEagle sets.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmShowHelp As New frmHelp
        Dim lstStatusItems As ListBox.ObjectCollection
        With frmShowHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            lstStatusItems = .lstStatus.Items
            lstStatusItems = Nothing

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Builds the quote query from the pickers and combos, loads it, moves to the last row, and
    ''' only then applies the category and material view filters, which narrow what is shown without
    ''' querying again.
    ''' </summary>
    Private Sub batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()

        ' load material cost
        With grdMaterialCost
            .FindFromQuoteDate = dteQuoteDateFrom.Value
            .FindTillQuoteDate = dteQuoteDateTill.Value

            .FindByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)

            ' Supplier filter cases. With the box checked, the supplier filter is 0. With field 0
            ' and supplier 0, the picker dates are replaced by a fixed wide range and supplier -2
            ' is passed. Otherwise the selected supplier is passed.
            If chkAllSupplier.Checked Then
                .FindBySupplierID = 0 'find all supplier from this quotation
            Else
                If CShort(fcbFieldWithSupplier.SelectedValue) = 0 And CInt(fcbSupplierWithQuote.SelectedValue) = 0 Then
                    .FindFromQuoteDate = #1/1/2000#  'minimal get data
                    .FindTillQuoteDate = #12/31/2078#
                    .FindBySupplierID = -2
                Else
                    .FindBySupplierID = CInt(fcbSupplierWithQuote.SelectedValue)
                End If
            End If

            If chkShowQuoteExpired.Checked = True Then
                .FindByQuoteExpired = MaterialCostGrid.eBoolean.Yes
            Else
                .FindByQuoteExpired = MaterialCostGrid.eBoolean.No
            End If

            .LoadMaterialCost()

            ' The guard keeps CurrentRowIndex from being set to -1 on an empty result. Otherwise
            ' the last row becomes current.
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If

            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByMaterialNameNo = fcbMaterialNameNo.Text

        End With

    End Sub

    ''' <summary>
    ''' Derives the history filter from the IDs the quote grid exposes. Supplier 0 with material 0
    ''' passes -1 for both; supplier 0 with material 7 passes supplier -2 and material 7; any
    ''' nonzero supplier passes both IDs unchanged.
    ''' </summary>
    Private Sub batReload_grdCostHistoryByPeriodSupplierMaterial()

        ' load material cost

        With grdCostHistory
            .FindFromQuoteDate = dteHistoryFrom.Value
            .FindTillQuoteDate = dteHistoryTill.Value

            If grdMaterialCost.piSupplierID = 0 Then
                If grdMaterialCost.piMaterialID = 0 Then
                    .FindBySupplierID = -1
                    .FindByMaterialID = -1
                Else
                    .FindBySupplierID = -2
                    .FindByMaterialID = grdMaterialCost.piMaterialID
                End If

            Else
                .FindBySupplierID = grdMaterialCost.piSupplierID
                .FindByMaterialID = grdMaterialCost.piMaterialID
            End If

            ' After loading, it moves to the last row and transfers it to variables, so the
            ' caption names the material of the row that is now current.
            .LoadMaterialCost()

            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Cost History: ") & .psMaterialNameNo
        End With

    End Sub

    ''' <summary>
    ''' bReset must be set before any control is touched, so every change event below skips its
    ''' reload; the single reload chain follows once all filters are back to their defaults.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        bReset = True
        chkShowQuoteExpired.Checked = False
        chkAllSupplier.Checked = False
        fcbFieldWithSupplier.SelectedValue = 0
        fcbSupplierWithQuote.SelectedValue = 0
        fcbCategoryWithMaterial.SelectedValue = 0
        fcbMaterialNameNo.ResetBox()

        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteQuoteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteQuoteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

        With pcbHistory
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteHistoryFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteHistoryTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

        Call batReloadView_grdMaterialCostByPeriodSupplierViewByCatergoryMaterial()
        Call sbrToText_MaterialCostGrid()
        Call batReload_grdCostHistoryByPeriodSupplierMaterial()

        ' Runs after the reload, so the panel shows only the translated label even though
        ' sbrToText_MaterialCostGrid has just added a supplier name.
        pnlSupplierNameBranch.Text = clsEagle.譯縮寫("Supplier: ")
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies each grid's current row into variables and shows the quote row's supplier name and
    ''' branch in the panel and the history row's material in the caption. Callers run it after the
    ''' quote reload and before the history reload reads the quote grid's IDs.
    ''' </summary>
    Private Sub sbrToText_MaterialCostGrid()
        With grdMaterialCost
            .TransferToVariable()
            pnlSupplierNameBranch.Text = clsEagle.譯縮寫("Supplier: ") & .psCompanyNameBranch
        End With

        With grdCostHistory
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Cost History: ") & .psMaterialNameNo
        End With

    End Sub


End Class
