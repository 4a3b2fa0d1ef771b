' Queries product prices in two linked grids. The upper grid lists offers filtered by an offer
' date range, customer field, customer, expiry, category and product. The lower grid lists prices
' for the upper grid's current customer and product within its own history range. On load,
' sbrApplyOption reads connection settings and formats, and sbrApplyConfig wires the combos and
' grids with them. Each refresh reloads the upper grid, copies its current row into labels, then
' reloads the lower grid from that row's IDs. Boolean flags suppress the chains of change events
' raised while the form sets its own controls.
Option Strict On
Option Explicit On 

Imports EagleControlLibrary.ProductPriceGrid

Public Class frmProductPriceQuery
    Inherits System.Windows.Forms.Form

#Region " DECLARE VARIABLE "
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    'Variable
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set while a period combo writes both date pickers, so the pickers' ValueChanged handlers
    ''' skip their reloads and the period handler reloads once.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' Set while a parent combo resets and refilters its child combo, so the child's
    ''' SelectedIndexChanged handler skips its reload and only the parent handler reloads.
    ''' </summary>
    Private bFieldSelect, bCategorySelect As Boolean
    ''' <summary>
    ''' Set when CurrentCellChanged has already refreshed, so the MouseUp from the same click does
    ''' not refresh again; MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click, so handlers raised by its control writes skip their
    ''' reloads; the reset reloads once at its end.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Loop variables for the tooltip scan in sbrControlSetting and sbrScanControl.
    ''' </summary>
    Private ctlForm, ctlContainer As Control
    'FORMAT
    Private sProductQuantityFormat As String
    ''' <summary>
    ''' Built in sbrApplyOption and handed to both grids in sbrApplyConfig, so sbrApplyOption has to
    ''' run first.
    ''' </summary>
    Private sUnitPriceFormat As String
    Private sCurrencyFormat As String
    Private sPercentFormat As String
    Private sDateFormat As String

#End Region
    Private MDI As New mdiBusinessSuite

#Region " SUBROUTINE DATABASE "
    ''' <summary>
    ''' Only acts when mdiBusinessSuite.DESIGN is set: it puts the selected customer value in the
    ''' title bar after each refresh.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Sup: " & CStr(Me.fcbCustomerWithOffer.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Gives clsEagle and clsMDI the shared connection settings, builds the format strings, and
    ''' starts both period combos and all four date pickers on DATA_PERIOD.
    ''' </summary>
    Private Sub sbrApplyOption()
        Dim period, hisPeriod As RalleTro.PeriodComboBox
        Dim clsMDIClass As clsMDIClass
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Each numeric format is a standard .NET format letter followed by the decimal count
            ' that clsEagle returns for the organization; a returned 2 gives "n2", or "p2" for
            ' percent.
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            ' The date format is taken as returned and later used as the pickers' CustomFormat and
            ' the grids' DateFormat.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        clsMDIClass = Me.clsMDI
        With clsMDIClass
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        ' This runs during Load while bNotInitialize is still False, so setting the combo text
        ' does not trigger the period handlers; the pickers are set directly from the clsNebula
        ' calls.
        period = Me.pcbPeriod
        With period
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        Me.dteOfferDateFrom.Value = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteOfferDateTill.Value = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        hisPeriod = Me.pcbHistory
        With hisPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        Me.dteHistoryFrom.Value = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteHistoryTill.Value = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub
    ''' <summary>
    ''' Configures the four FieldComboBox controls and both grids. In each block the connection
    ''' properties are assigned before LoadDataSet, and the grids receive the formats built by
    ''' sbrApplyOption.
    ''' </summary>
    Private Sub sbrApplyConfig()
        'DATEFORMAT
        Me.dteOfferDateFrom.CustomFormat = Me.sDateFormat
        Me.dteOfferDateTill.CustomFormat = Me.sDateFormat
        Me.dteHistoryFrom.CustomFormat = Me.sDateFormat
        Me.dteHistoryTill.CustomFormat = Me.sDateFormat

        ' The selection in this combo narrows fcbCustomerWithOffer through ViewByFieldID; see
        ' fcbFieldname_SelectedIndexChanged.
        With Me.fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eGroup
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.eCustomer
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eGroup
            .LoadDataSet()
        End With
        ' The selection in this combo narrows fcbProductNameNo through ViewByCategoryID, in the
        ' same way as the field and customer pair.
        With Me.fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eCatergory
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.eProductAndMachine
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eCatergory
            .LoadDataSet()
        End With
        ' FindByExpired starts at eFalse to match the unchecked chkShowOfferExpired;
        ' chkIncludeExpiredOld_CheckedChanged reloads this list when the box changes.
        With Me.fcbCustomerWithOffer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eCustomerBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.eFalse
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eCustomerBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        With Me.fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.eItemNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With
        'ProductPriceGrid
        With Me.grdProductPrice
            ' The upper grid starts on the DATA_PERIOD range with non-expired offers.
            ' FindByPaymentID and FindByShipID are set to -2 on both grids and are not changed
            ' anywhere else in this form.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn1
            .ProductQuantityFormat = sProductQuantityFormat
            .UnitPriceFormat = sUnitPriceFormat
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOfferExpired = EagleControlLibrary.ProductPriceGrid.eBoolean.eFalse
            .FindFromOfferDate = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillOfferDate = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByPaymentID = -2
            .FindByShipID = -2
            .CaptionText = Me.clsEagle.譯句子("Product Price: ")
            .ShowColumn = eGridStyle.GridColumn1
        End With
        With Me.grdPriceHistory
            ' The lower grid has a fixed sort by offer date and customer, with user sorting off.
            ' Its date and ID filters are overwritten by batReload_grdPriceHistoryByPeriod on
            ' every reload.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn2
            .SortBy = EagleControlLibrary.ProductPriceGrid.eSortOrder.eSortByOfferDateCustomer
            .AllowSorting = False
            .ProductQuantityFormat = sProductQuantityFormat
            .UnitPriceFormat = sUnitPriceFormat
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromOfferDate = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillOfferDate = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastPrice = True
            .FindByPaymentID = -2
            .FindByShipID = -2
            .CaptionText = Me.clsEagle.譯句子("Price History: ")
            .ShowColumn = eGridStyle.GridColumn2
        End With

    End Sub
#End Region
#Region " SUBROUTINE TOOLTIP "
    ''' <summary>
    ''' Starts the tooltip scan from each top-level control of the form.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets the tooltip and then recurses only into controls whose type appears in
    ''' clsMDI.ContainerType, so children of other control types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The text is the clsMDI help entry keyed by form name and control name, passed
            ' through clsEagle for translation.
            Me.ToolTip1.SetToolTip(ctlAllControl, Me.clsEagle.譯句子(Me.clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(Me.clsMDI.ContainerType, .GetType) >= 0 Then
                For Each Me.ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region
#Region " FORM CHANGED "
    ''' <summary>
    ''' The order matters. Options come before config because config uses the formats and connection
    ''' values, and the upper grid loads before the lower grid, which depends on its current row.
    ''' bNotInitialize is set only at the end, so change events raised during setup cause no
    ''' reloads.
    ''' </summary>
    Private Sub frmProductQuotationQueryLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        Me.clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
        sbrToText_ProductPriceGrid()
        batReload_grdPriceHistoryByPeriod()

        Me.bNotInitialize = True
        sbrVariable()
    End Sub
    ''' <summary>
    ''' Removes this form's name from the shared FORM_OPEN_ARRAYLIST when the form closes.
    ''' </summary>
    Private Sub frmProductQuotationQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

    ''' <summary>
    ''' Refreshes the labels and the history only when the grid is not in the middle of loading,
    ''' which is checked with NotLoadDataSet. It sets bCellChange so the MouseUp from the same click
    ''' does not refresh a second time.
    ''' </summary>
    Private Sub grdProductPrice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.CurrentCellChanged
        If grdProductPrice.NotLoadDataSet Then
            Me.bCellChange = True
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers a click that does not change the cell, such as clicking the current row again. It
    ''' then clears the flag so the next click is judged afresh.
    ''' </summary>
    Private Sub grdProductPrice_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductPrice.MouseUp
        If Not Me.bCellChange Then
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
        Me.bCellChange = False
    End Sub

    ''' <summary>
    ''' After load, every resize assigns the GridColumn1 layout again; before load, sbrApplyConfig
    ''' has already assigned it.
    ''' </summary>
    Private Sub grdProductPrice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.SizeChanged
        With Me.grdProductPrice
            If Me.bNotInitialize Then
                .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn1
            End If
        End With
    End Sub
    ''' <summary>
    ''' Without this, a cell change made by keyboard would leave bCellChange True, and the next
    ''' click's MouseUp would skip its refresh.
    ''' </summary>
    Private Sub grdProductPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductPrice.Leave
        Me.bCellChange = False
    End Sub
    ''' <summary>
    ''' After load, every resize assigns the GridColumn2 layout again.
    ''' </summary>
    Private Sub grdPriceHistory_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPriceHistory.SizeChanged
        With Me.grdPriceHistory
            If Me.bNotInitialize Then
                .ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn2
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves the customer combo to its first entry and refilters it by the chosen field; a positive
    ''' field ID also sets its SelectedValue to 0. bFieldSelect makes the customer handler skip, so
    ''' this handler does the single reload. Example: with field 3 chosen and chkAllCustomer
    ''' unchecked, the upper grid reloads with FindByFieldID 3 and FindByCustomerID 0.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(Me.fcbFieldWithCustomer.SelectedValue) And Me.fcbFieldWithCustomer.NotLoadDataSet Then
            Me.bFieldSelect = True
            With Me.fcbCustomerWithOffer
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CType(Me.fcbFieldWithCustomer.SelectedValue, Short)
                If CType(Me.fcbFieldWithCustomer.SelectedValue, Short) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            If Not Me.bReset Then
                batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
                sbrToText_ProductPriceGrid()
                batReload_grdPriceHistoryByPeriod()
            End If
            Me.bFieldSelect = False
            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' Reloads only on a user pick, not while the field handler or the reset is driving this combo.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOffer.SelectedIndexChanged
        If IsNumeric(Me.fcbCustomerWithOffer.SelectedValue) And Me.fcbCustomerWithOffer.NotLoadDataSet And Not Me.bFieldSelect And Not Me.bReset Then
            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the field handler: it resets and refilters the product combo
    ''' under bCategorySelect, then reloads once unless a reset is running.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(Me.fcbCategoryWithProduct.SelectedValue) And Me.fcbCategoryWithProduct.NotLoadDataSet Then
            Me.bCategorySelect = True
            With Me.fcbProductNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = CType(Me.fcbCategoryWithProduct.SelectedValue, Short)
                If CType(Me.fcbCategoryWithProduct.SelectedValue, Short) > 0 Then
                    .SelectedValue = 0
                End If
            End With
            If Not Me.bReset Then
                batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
                sbrToText_ProductPriceGrid()
                batReload_grdPriceHistoryByPeriod()
            End If
            Me.bCategorySelect = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Reloads only on a user pick, not while the category handler or the reset is driving this
    ''' combo.
    ''' </summary>
    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        If IsNumeric(Me.fcbProductNameNo.SelectedValue) And Me.fcbProductNameNo.NotLoadDataSet And Not Me.bCategorySelect And Not Me.bReset Then
            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Typing narrows the upper grid's view by the typed text straight away, without a reload and
    ''' without refreshing the labels or the history.
    ''' </summary>
    Private Sub fcbProductNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbProductNameNo.KeyUp
        If Me.bNotInitialize And Not Me.bReset Then
            With Me.grdProductPrice
                .ViewByProductNameNo = Me.fcbProductNameNo.Text
            End With
        End If
    End Sub
    ''' <summary>
    ''' Copies the selected period's range into the offer pickers under bPeriodChange, so their
    ''' ValueChanged handlers stay idle, then reloads everything once.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If Me.bNotInitialize And Not Me.bReset Then
            Me.bPeriodChange = True

            Me.dteOfferDateFrom.Value = Me.pcbPeriod.pyDateFrom
            Me.dteOfferDateTill.Value = Me.pcbPeriod.pyDateTill

            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
            Me.bPeriodChange = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. If From is set past Till, Till is
    ''' set equal to From, and the reverse applies for Till. That write raises this handler again
    ''' for the other picker, which then finds the range already ordered.
    ''' </summary>
    Private Sub dteOfferDateFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteOfferDateFrom.ValueChanged, dteOfferDateTill.ValueChanged
        If Me.bNotInitialize And Not Me.bPeriodChange And Not Me.bReset Then
            If CType(sender, DateTimePicker).Name = "dteOfferDateFrom" Then
                If dteOfferDateFrom.Value > dteOfferDateTill.Value Then dteOfferDateTill.Value = Me.dteOfferDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteOfferDateTill" Then
                If dteOfferDateFrom.Value > dteOfferDateTill.Value Then dteOfferDateFrom.Value = Me.dteOfferDateTill.Value
            End If

            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Changes only the history range, so only the lower grid reloads and the upper grid is left as
    ''' it is.
    ''' </summary>
    Private Sub pcbHistory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbHistory.SelectedIndexChanged
        If Me.bNotInitialize And Not Me.bReset Then
            Me.bPeriodChange = True
            Me.dteHistoryFrom.Value = Me.pcbHistory.pyDateFrom
            Me.dteHistoryTill.Value = Me.pcbHistory.pyDateTill
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
            Me.bPeriodChange = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps the history From no later than Till in the same way as the offer pickers, and reloads
    ''' only the lower grid.
    ''' </summary>
    Private Sub dteHistoryFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteHistoryTill.ValueChanged, dteHistoryFrom.ValueChanged
        If Me.bNotInitialize And Not Me.bPeriodChange And Not Me.bReset Then
            If CType(sender, DateTimePicker).Name = "dteHistoryFrom" Then
                If dteHistoryFrom.Value > dteHistoryTill.Value Then dteHistoryTill.Value = Me.dteHistoryFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteHistoryTill" Then
                If dteHistoryFrom.Value > dteHistoryTill.Value Then dteHistoryFrom.Value = Me.dteHistoryTill.Value
            End If
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Refills the customer combo with or without expired offers, even during a reset. The grids
    ''' reload only outside a reset, because btnReset_Click reloads them itself at the end.
    ''' </summary>
    Private Sub chkIncludeExpiredOld_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowOfferExpired.CheckedChanged
        If Me.bNotInitialize Then
            With Me.fcbCustomerWithOffer
                If Me.chkShowOfferExpired.Checked Then
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.eTrue
                Else
                    .FindByExpired = EagleControlLibrary.FieldComboBox.eBoolean.eFalse
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.eCustomerBranch
                .LoadDataSet()
            End With
            If Not Me.bReset Then
                batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
                sbrToText_ProductPriceGrid()
                batReload_grdPriceHistoryByPeriod()
            End If
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' When checked, batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct sends
    ''' customer 0 no matter what the field and customer combos hold.
    ''' </summary>
    Private Sub chkAllCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCustomer.CheckedChanged
        If Me.bNotInitialize And Not Me.bReset Then
            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub

    Private Sub txtSearchProduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.bNotInitialize And Not Me.bReset Then
            batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
            sbrToText_ProductPriceGrid()
            batReload_grdPriceHistoryByPeriod()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Shows the label dialog modally. If it returns new text, the change is applied through clsMDI
    ''' and clsEagle.Translate is synced again with the shared dataset. If rbReverse is set, the
    ''' grid layouts are reassigned and every control is translated again. Dispose is needed because
    ''' a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Me.clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                Me.clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    Me.grdProductPrice.ShowColumn = eGridStyle.GridColumn1
                    Me.grdPriceHistory.ShowColumn = eGridStyle.GridColumn2
                    Me.clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Loads this form's help into clsEagle and shows its title and note in a modal frmHelp.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            Me.clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = Me.clsEagle.psHelpTipTitle
            .txtHelpNote.Text = Me.clsEagle.psHelpTipNote
            Dim statusItems As ListBox.ObjectCollection = .lstStatus.Items
            statusItems = Nothing
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' The field and customer combos must hold values that convert to Short and Integer, because
    ''' CType throws otherwise. If chkAllCustomer is checked, customer 0 is sent with the picker
    ''' dates. If it is not checked and both the field and the customer are 0, the pickers are
    ''' overridden by a fixed wide date range and customer -2 is sent. In any other case the chosen
    ''' customer ID is sent.
    ''' </summary>
    Private Sub batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
        With Me.grdProductPrice
            .FindFromOfferDate = Me.dteOfferDateFrom.Value
            .FindTillOfferDate = Me.dteOfferDateTill.Value
            .FindByFieldID = CType(Me.fcbFieldWithCustomer.SelectedValue, Short)
            If chkAllCustomer.Checked Then
                .FindByCustomerID = 0
            Else
                If CType(Me.fcbFieldWithCustomer.SelectedValue, Short) = 0 And CType(Me.fcbCustomerWithOffer.SelectedValue, Integer) = 0 Then    '如選擇顯示All
                    .FindFromOfferDate = #1/1/2000#
                    .FindTillOfferDate = #12/31/2078#
                    .FindByCustomerID = -2
                Else
                    .FindByCustomerID = CType(Me.fcbCustomerWithOffer.SelectedValue, Integer)
                End If
            End If
            If Me.chkShowOfferExpired.Checked Then
                .FindByOfferExpired = EagleControlLibrary.ProductPriceGrid.eBoolean.eTrue
            Else
                .FindByOfferExpired = EagleControlLibrary.ProductPriceGrid.eBoolean.eFalse
            End If
            ' After loading, the last row is selected when any row is visible. The category and
            ' product-text view filters are applied after the load, not as query filters.
            .LoadProductPrice()
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
            .ViewByCategoryID = CType(Me.fcbCategoryWithProduct.SelectedValue, Short)
            .ViewByProductNameNo = Me.fcbProductNameNo.Text
        End With
    End Sub
    ''' <summary>
    ''' Sets the lower grid's query from the upper grid's current row. Customer 0 with product 0
    ''' gives -1 for both. Customer 0 with product 57 gives customer -2 and product 57. Any other
    ''' customer passes both IDs through. Every refresh sequence calls sbrToText_ProductPriceGrid
    ''' just before this.
    ''' </summary>
    Private Sub batReload_grdPriceHistoryByPeriod()
        With Me.grdPriceHistory
            .FindFromOfferDate = Me.dteHistoryFrom.Value
            .FindTillOfferDate = Me.dteHistoryTill.Value
            If Me.grdProductPrice.piCustomerID = 0 Then
                If Me.grdProductPrice.piProductID = 0 Then   '顯示所有
                    .FindByCustomerID = -1
                    .FindByProductID = -1
                Else                                         '顯示該產品所有Cust
                    .FindByCustomerID = -2
                    .FindByProductID = Me.grdProductPrice.piProductID
                End If
            Else
                .FindByCustomerID = Me.grdProductPrice.piCustomerID
                .FindByProductID = Me.grdProductPrice.piProductID
            End If
            .LoadProductPrice()
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If


            ' Selects the last row, copies it into the grid's variables and puts its product in
            ' the caption.
            .TransferToVariable()
            .CaptionText = Me.clsEagle.譯句子("Price History: ") & .psProductNameNo
        End With
    End Sub

    ''' <summary>
    ''' bReset is raised before any control is written, so each handler fired by these writes skips
    ''' its reload. The grids are then reloaded once and the customer label is reset before the flag
    ''' is cleared.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.bReset = True
        Me.chkShowOfferExpired.Checked = False
        Me.chkAllCustomer.Checked = False
        Me.fcbFieldWithCustomer.SelectedValue = 0
        Me.fcbCustomerWithOffer.SelectedValue = 0
        Me.fcbCategoryWithProduct.SelectedValue = 0
        ' ResetBox is used on the product combo, while the other three combos are set to 0
        ' directly.
        Me.fcbProductNameNo.ResetBox()
        With Me.pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        Me.dteOfferDateFrom.Value = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteOfferDateTill.Value = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        With Me.pcbHistory
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        Me.dteHistoryFrom.Value = Me.clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteHistoryTill.Value = Me.clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReloadView_grdProductPriceByPeriodCustomerViewByCatergoryProduct()
        sbrToText_ProductPriceGrid()
        batReload_grdPriceHistoryByPeriod()
        Me.pnlCustomerNameBranch.Text = Me.clsEagle.譯縮寫("Customer: ")
        Me.bReset = False
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the current row of each grid into that grid's variables, then shows the upper row's
    ''' customer in the panel and the lower row's product in the history caption.
    ''' </summary>
    Private Sub sbrToText_ProductPriceGrid()
        With Me.grdProductPrice
            .TransferToVariable()
            Me.pnlCustomerNameBranch.Text = Me.clsEagle.譯縮寫("Customer: ") & .psCompanyNameBranch
        End With
        With Me.grdPriceHistory
            .TransferToVariable()
            Me.grdPriceHistory.CaptionText = Me.clsEagle.譯句子("Price History: ") & .psProductNameNo
        End With

    End Sub

End Class
