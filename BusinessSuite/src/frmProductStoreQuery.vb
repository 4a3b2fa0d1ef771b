' Shows product stock for a chosen category, name search and date range in one grid, and the
' in/out records of the selected product over a separate date range in a second grid. On load,
' connection settings and display formats are applied to the helper objects and grids. The stock
' grid is then loaded, its current row's product ID is read into iProductID, and the in/out grid
' is reloaded filtered by that ID, with its note shown in a text box. Each filter and grid handler
' repeats the part of this chain that its change affects, always reloading the stock view before
' the in/out grid. The shared flags bNotInitialize, bPeriodChange, bReset and bCellChange decide
' which handlers may reload, so that handlers raised by the form's own assignments do not reload a
' second time.
Option Explicit On

Imports NebulaClassLibrary
Imports Business_Suite.mdiBusinessSuite

Public Class frmProductStoreQuery
    Inherits System.Windows.Forms.Form

#Region " Common Variable For All Functions And Subroutines "

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClass
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' Product ID of the stock grid's current row; it is set only by
    ''' sbrToText_ProductStoreStockGrid and read by batReload_grdProductStoreInOutByPeriodProduct to
    ''' filter the in/out grid.
    ''' </summary>
    Dim iProductID As Integer
    ''' <summary>
    ''' bNotInitialize stays False until Load has filled both grids, so events raised while defaults
    ''' are assigned do not reload. bPeriodChange is True while a period handler writes the date
    ''' pickers, and bReset is True while btnReset restores defaults. bCellChange marks a refresh
    ''' already done by CurrentCellChanged, so the following MouseUp skips it.
    ''' </summary>
    Dim bNotInitialize, bPeriodChange, bCellChange, bReset As Boolean

    ''' <summary>
    ''' Form-level loop variables for the control scan; each For Each reassigns them from its own
    ''' enumerator, including inside the recursion of sbrScanControl.
    ''' </summary>
    Dim ctlForm, ctlContainer As Windows.Forms.Control
    ''' <summary>
    ''' Filled by sbrApplyOption and consumed by sbrApplyConfig, so the two must run in that order.
    ''' </summary>
    Dim sProductQuantityFormat, sDateFormat As String

    Dim MDI As New mdiBusinessSuite

#End Region

#Region " Status Bar Of The Form "

#Region " 1. Variable "

    ''' <summary>
    ''' Shows the current product ID in the caption only when DESIGN is set, e.g. "Prd:15". Handlers
    ''' call it last so the caption reflects the newest iProductID.
    ''' </summary>
    Private Sub sbrVariable()
        If DESIGN Then
            Text = "Prd:" & iProductID
        End If
    End Sub

#End Region

#Region " 2. Apply Option "

    ''' <summary>
    ''' Runs first on load, before bNotInitialize is True, so the period and date change handlers
    ''' raised by these assignments do nothing.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' Prefixes "n" to the stored decimal count to build a .NET numeric format, e.g. a
            ' stored 2 gives "n2".
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        ' Both period combos and both date ranges start at DATA_PERIOD; the pickers are set
        ' directly from its start and end days rather than taken from the combo.
        With pcbLastPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With

        dteLastDateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteLastDateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)

        With pcbIOPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With

        dteIODateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteIODateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)

    End Sub

#End Region

#Region " 3. Apply Config "

    ''' <summary>
    ''' Applies the formats read by sbrApplyOption and connects the category combo and both grids.
    ''' The grids' date ranges set here are only initial values, because every reload copies the
    ''' pickers' dates over them.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteLastDateFrom.CustomFormat = sDateFormat
        dteLastDateTill.CustomFormat = sDateFormat
        dteIODateFrom.CustomFormat = sDateFormat
        dteIODateTill.CustomFormat = sDateFormat

        With fcbCategoryWithProduct
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.PersistentInventoryFinishedGoodCategoryID
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With grdProductStoreStock
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByOldRecord = EagleControlLibrary.ProductStoreGrid.eBoolean.No
            .FindFromProductStoreDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillProductStoreDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Product Stock: ")
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductStock_Auto
        End With

        With grdProductStoreInOut
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
            .SortBy = EagleControlLibrary.ProductStoreGrid.eSortOrder.ProductStoreDate
            .AllowSorting = False
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindFromProductStoreDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillProductStoreDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .FindOrLastRecord = True
            .CaptionText = clsEagle.譯句子("Product In Out: ")
            .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
        End With
    End Sub

#End Region

#Region " 4. Control Setting "

    ''' <summary>
    ''' Called from Load only when SHOW_TOOL_TIP is set; it starts the scan at the form's top-level
    ''' controls.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    ''' <summary>
    ''' Sets each control's tooltip from the help text keyed by form name and control name. It
    ''' recurses only into controls whose type is listed in clsMDI.ContainerType, so children of
    ''' other control types get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

#End Region

#End Region

#Region " 1 Form Handle "

    ''' <summary>
    ''' The order matters: options, config, tooltips and translation come first, then the stock grid
    ''' is loaded and its product ID read before the in/out grid is filtered by it. bNotInitialize
    ''' turns True only after both reloads, which enables the interactive handlers.
    ''' </summary>
    Private Sub frmProductProductStoreQueryLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If SHOW_TOOL_TIP Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
        Call sbrToText_ProductStoreStockGrid()
        Call batReload_grdProductStoreInOutByPeriodProduct()
        bNotInitialize = True
        Call sbrToText_ProductStoreInOutGrid()
        Call sbrVariable()
    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared open-forms list when the form closes, whether by
    ''' btnExit or otherwise.
    ''' </summary>
    Private Sub frmProductProductStoreQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub
#End Region

#Region " grdProductStoreStock "

    ''' <summary>
    ''' Acts only after initialization and when the grid reports NotLoadDataSet. Setting bCellChange
    ''' lets the MouseUp that ends the same click skip a second refresh. It reads the new row's
    ''' product ID, reloads the in/out grid for it, then shows the note.
    ''' </summary>
    Private Sub grdProductStoreStock_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStoreStock.CurrentCellChanged
        If grdProductStoreStock.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A click that does not change the current cell leaves bCellChange False, so this handler does
    ''' the refresh instead.
    ''' </summary>
    Private Sub grdProductStoreStock_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductStoreStock.MouseUp
        If Not bCellChange Then
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrVariable()
        End If
        ' Clears the flag so the next click is judged on its own.
        bCellChange = False
    End Sub

    ''' <summary>
    ''' After initialization, a resize reassigns the column style, so the layout is applied again at
    ''' the new size.
    ''' </summary>
    Private Sub grdProductStoreStock_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStoreStock.SizeChanged
        With grdProductStoreStock
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductStock_Auto
        End With
    End Sub

#End Region

#Region " grdProductStoreInOut "

    ''' <summary>
    ''' Moving within the in/out grid changes only the shown note; the product filter and the stock
    ''' grid stay as they are.
    ''' </summary>
    Private Sub grdProductStoreInOut_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStoreInOut.CurrentCellChanged
        If grdProductStoreInOut.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdProductStoreInOut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdProductStoreInOut.MouseUp
        If Not bCellChange Then
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdProductStoreInOut_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStoreInOut.SizeChanged
        With grdProductStoreInOut
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
        End With
    End Sub

#End Region

#Region " Leave "

    ''' <summary>
    ''' A cell change not followed by a MouseUp on the same grid, such as one made from the
    ''' keyboard, would leave bCellChange True; clearing it here stops it from suppressing the next
    ''' click's refresh.
    ''' </summary>
    Private Sub grdProductStoreStockInOut_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductStoreStock.Leave, grdProductStoreInOut.Leave
        bCellChange = False
    End Sub

#End Region

#Region " Field ComboBox "

    ''' <summary>
    ''' Reloads only when the selected value is numeric and the combo reports NotLoadDataSet. Unlike
    ''' the other filter handlers, it does not test bNotInitialize or bReset.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
            Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " Period ComboBox "

    ''' <summary>
    ''' bPeriodChange is raised before the two pickers are written, so their ValueChanged handlers
    ''' skip. The whole chain then runs once with the period's range.
    ''' </summary>
    Private Sub pcbLastPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbLastPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteLastDateFrom.Value = pcbLastPeriod.pyDateFrom
            dteLastDateTill.Value = pcbLastPeriod.pyDateTill
            Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            bPeriodChange = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only the in/out range changes, so the stock grid and iProductID are left untouched.
    ''' </summary>
    Private Sub pcbIOPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbIOPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteIODateFrom.Value = pcbIOPeriod.pyDateFrom
            dteIODateTill.Value = pcbIOPeriod.pyDateTill
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            bPeriodChange = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " Date Value "

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. For example, setting From to day
    ''' 10 while Till is day 5 moves Till to day 10; that assignment raises this handler again for
    ''' Till.
    ''' </summary>
    Private Sub dteLastDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteLastDateTill.ValueChanged, dteLastDateFrom.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteLastDateFrom" Then
                If dteLastDateFrom.Value > dteLastDateTill.Value Then
                    dteLastDateTill.Value = dteLastDateFrom.Value
                End If
            End If

            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteLastDateTill" Then
                If dteLastDateFrom.Value > dteLastDateTill.Value Then
                    dteLastDateFrom.Value = dteLastDateTill.Value
                End If
            End If
            Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Same From/Till rule as the stock range, but only the in/out grid reloads.
    ''' </summary>
    Private Sub dteIODate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteIODateTill.ValueChanged, dteIODateFrom.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteIODateFrom" Then
                If dteIODateFrom.Value > dteIODateTill.Value Then
                    dteIODateTill.Value = dteIODateFrom.Value
                End If
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteIODateTill" Then
                If dteIODateFrom.Value > dteIODateTill.Value Then
                    dteIODateFrom.Value = dteIODateTill.Value
                End If
            End If

            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            bPeriodChange = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " TextBox "

    ''' <summary>
    ''' Each keystroke reloads the stock view with the trimmed text as the name/number filter, then
    ''' refreshes the product and in/out grid.
    ''' </summary>
    Private Sub txtSearchProduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchProduct.TextChanged
        If bNotInitialize And Not bReset Then
            Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
            Call sbrToText_ProductStoreStockGrid()
            Call batReload_grdProductStoreInOutByPeriodProduct()
            Call sbrToText_ProductStoreInOutGrid()
            Call sbrVariable()
        End If
    End Sub

#End Region

#Region " Command "

    ''' <summary>
    ''' Opens the label editor modally on this form. Nothing is applied when it returns empty text.
    ''' When rbReverse is set, the grid column styles are reapplied and the whole form is translated
    ''' again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
                If .rbReverse Then
                    grdProductStoreStock.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductStock_Auto
                    grdProductStoreInOut.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
                    clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the help entry keyed by the form name and shows its title and note in a modal help
    ''' form.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub
#End Region

#Region " Emergency Function "

    ''' <summary>
    ''' Copies the stock pickers into the query range and loads the data before setting the view
    ''' filters. CShort turns a Nothing category into 0 and raises an OverflowException for a value
    ''' outside the Short range.
    ''' </summary>
    Private Sub batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
        With grdProductStoreStock
            .FindFromProductStoreDate = dteLastDateFrom.Value
            .FindTillProductStoreDate = dteLastDateTill.Value
            .LoadProductStore()
            .TransferToVariable()
            .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
            .ViewByProductNameNo = Trim(txtSearchProduct.Text)
        End With
    End Sub

    ''' <summary>
    ''' A missing product (iProductID zero or negative) is passed as -1. After loading, the last row
    ''' becomes current when any row is visible (e.g. 8 rows gives index 7), so TransferToVariable
    ''' reads that row.
    ''' </summary>
    Private Sub batReload_grdProductStoreInOutByPeriodProduct()
        With grdProductStoreInOut
            .FindFromProductStoreDate = dteIODateFrom.Value
            .FindTillProductStoreDate = dteIODateTill.Value
            If iProductID > 0 Then
                .FindByProductID = iProductID
            Else
                .FindByProductID = -1
            End If
            .LoadProductStore()
            If .VisibleRowCount > 0 Then
                .CurrentRowIndex = .RowCount - 1
            End If
            .TransferToVariable()
        End With
    End Sub
#End Region

#Region " Button "

    ''' <summary>
    ''' bReset silences the period, date and search handlers while defaults are restored, so a
    ''' single explicit reload runs at the end. iProductID is not cleared here; it is read again
    ''' from the reloaded stock grid.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        fcbCategoryWithProduct.SelectedValue = 0
        txtSearchProduct.ResetText()
        With pcbLastPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dteLastDateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteLastDateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)
        With pcbIOPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dteIODateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteIODateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)
        Call batReloadView_grdProductStoreStockByPeriodCatergoryProduct()
        Call sbrToText_ProductStoreStockGrid()
        Call batReload_grdProductStoreInOutByPeriodProduct()
        Call sbrToText_ProductStoreInOutGrid()
        bReset = False
    End Sub

    ''' <summary>
    ''' Closing the form raises Closing, which removes the form from the open-forms list.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Sub To Text "
    ''' <summary>
    ''' Must run before the in/out reload, because that reload filters by the iProductID set here
    ''' from the stock grid's current row.
    ''' </summary>
    Private Sub sbrToText_ProductStoreStockGrid()
        With grdProductStoreStock
            .TransferToVariable()
            iProductID = .piProductID
        End With
    End Sub

    ''' <summary>
    ''' Shows the note of the in/out grid's current row, which after a reload is the last row.
    ''' </summary>
    Private Sub sbrToText_ProductStoreInOutGrid()
        With grdProductStoreInOut
            .TransferToVariable()
            txtProductStoreNote.Text = .ptProductStoreNote
        End With
    End Sub

#End Region

#Region " Dataguard "

    Private Sub sbrDataGuard()
    End Sub

#End Region


End Class
