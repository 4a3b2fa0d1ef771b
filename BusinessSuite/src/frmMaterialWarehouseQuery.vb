' Shows material stock per warehouse and the in/out movements of whichever material is selected,
' both read from the database named by the shared mdiBusinessSuite settings. Form Load copies
' those connection and format settings into the helper classes and both grids, fills them for the
' current data period, and only then sets bNotInitialize so the change handlers start working.
' Every refresh runs in the same order: reload the stock grid, copy its current material id into
' iMaterialID, reload the in/out grid for that id, then show the current movement's note. The
' flags bCellChange, bPeriodChange and bReset stop one user action from triggering several reloads
' while controls are being set in code.
Imports NebulaClassLibrary
Imports EagleControlLibrary

Public Class frmMaterialWarehouseQuery
    Inherits System.Windows.Forms.Form

#Region " Class Template "
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClass
    Dim clsMDI As New clsMDIClass
#End Region

#Region " Variable Declaration "
    ''' <summary>
    ''' Material id of the stock grid's current row, copied by sbrToText_WarehouseStockGrid.
    ''' batReload_grdWarehouseInOutByPeriod reads it, so the stock grid must be transferred before
    ''' the in/out grid is reloaded.
    ''' </summary>
    Dim iMaterialID As Integer
    ''' <summary>
    ''' False until Form Load has filled both grids. Handlers that check it ignore events raised
    ''' while controls are first set up.
    ''' </summary>
    Dim bNotInitialize As Boolean
    ''' <summary>
    ''' True while a period combo writes both date pickers. This keeps the date ValueChanged
    ''' handlers from reloading after each of the two assignments, so the period handler reloads
    ''' once.
    ''' </summary>
    Dim bPeriodChange As Boolean
    ''' <summary>
    ''' Set when a grid's current cell changes, so the MouseUp that follows the same click does not
    ''' repeat the refresh. It is cleared by MouseUp and by Leave.
    ''' </summary>
    Dim bCellChange As Boolean
    ''' <summary>
    ''' True while btnReset_Click restores defaults, so the combo, text and date handlers stay idle
    ''' until the single reload at the end.
    ''' </summary>
    Dim bReset As Boolean
    Dim ctlForm As System.Windows.Forms.Control
    Dim ctlContainer As System.Windows.Forms.Control

    ''' <summary>
    ''' Filled in sbrApplyOption and handed to both grids and the date pickers in sbrApplyConfig, so
    ''' the option step must run first.
    ''' </summary>
    Dim sMaterialQuantityFormat As String
    Dim sDateFormat As String
    Dim MDI As New mdiBusinessSuite
#End Region

#Region " Variable Declaration "

    ''' <summary>
    ''' Only when mdiBusinessSuite.DESIGN is set does the title show the selected material id. For
    ''' example, id 12 gives "Mat:12", and 0 shows when no stock row supplies an id.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Mat:" & iMaterialID
        End If
    End Sub

#End Region

#Region " Apply Option "

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The option value is appended to "n". A value of 2 gives "n2", the .NET number format
            ' with two decimals.
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        'Load Period
        With pcbLastPeriod
            ' Both period combos and both date ranges start on the current data period.
            ' btnReset_Click repeats these steps to restore the same state.
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteLastDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteLastDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        With pcbIOPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteIODateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteIODateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

#End Region

#Region " Execution On View "

    ''' <summary>
    ''' Copies connection, organisation and format settings into the category combo and the two
    ''' grids, and loads the category list. The date range set here only covers the first load; each
    ''' later reload takes it from the pickers.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteLastDateFrom.CustomFormat = sDateFormat
        dteLastDateTill.CustomFormat = sDateFormat
        dteIODateFrom.CustomFormat = sDateFormat
        dteIODateTill.CustomFormat = sDateFormat

        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName
            .FindByItemGroup = FieldComboBox.eItemGroup.MaterialAll
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With grdWarehouseStock
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = WarehouseGrid.eGridStyle.MaterialStock_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOldRecord = WarehouseGrid.eBoolean.None
            .FindFromWarehouseDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillWarehouseDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Material Stock: ")
            .ShowColumn = WarehouseGrid.eGridStyle.MaterialStock_Auto
        End With

        With grdWarehouseInOut
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = WarehouseGrid.eGridStyle.InOutRecord_Auto
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .SortBy = WarehouseGrid.eSortOrder.WarehouseDate
            .AllowSorting = False
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindFromWarehouseDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillWarehouseDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindOrLastRecord = True
            .CaptionText = clsEagle.譯句子("Material In Out: ")
            .ShowColumn = WarehouseGrid.eGridStyle.InOutRecord_Auto
        End With
    End Sub

#End Region

#Region " Add Tool Tips [Optional] "
    ''' <summary>
    ''' Walks the form's top-level controls, and sbrScanControl recurses below them so nested
    ''' controls also get tips.
    ''' </summary>
    Private Sub sbrControlSetting()
        'First Level
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives the control a translated help tip looked up by form name and control name, then
    ''' descends into its children.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only control types listed in clsMDI.ContainerType are searched for children, so a
            ' control nested in any other type gets no tip.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub


#End Region

#Region " Load Form "
    ''' <summary>
    ''' The order matters: the format strings from sbrApplyOption feed sbrApplyConfig, and
    ''' translation runs before the grids are filled.
    ''' </summary>
    Private Sub frmMaterialWarehouseQueryLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Apply Option
        sbrApplyOption()

        'Apply Finder Config
        sbrApplyConfig()

        'Set Control Tool Tip
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        'Load Grid
        batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
        sbrToText_WarehouseStockGrid()

        batReload_grdWarehouseInOutByPeriod()
        ' Set after the in/out grid has loaded, so grid events raised during the initial loads do
        ' not start reloads of their own.
        bNotInitialize = True
        sbrToText_WarehouseInOutGrid()

        sbrVariable()
    End Sub
#End Region

#Region " Close Form "
    Private Sub frmMaterialWarehouseQueryLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Drops this form's name from the shared open-form list when it closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

#Region " Warehouse Stock Grid Event "

    ''' <summary>
    ''' A new stock row changes the material, so the in/out grid is reloaded for it. The handler
    ''' only acts when the grid reports NotLoadDataSet and initialization is done.
    ''' </summary>
    Private Sub grdWarehouseStock_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouseStock.CurrentCellChanged
        If grdWarehouseStock.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub grdWarehouseStock_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdWarehouseStock.MouseUp
        ' A click that also changed the cell was already handled in CurrentCellChanged. Only a
        ' click that stays on the same cell refreshes here.
        If Not bCellChange Then
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Re-applies the stock column style after every resize once the form is initialized.
    ''' </summary>
    Private Sub grdWarehouseStock_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouseStock.SizeChanged
        With grdWarehouseStock
            If bNotInitialize Then
                .ShowColumn = WarehouseGrid.eGridStyle.MaterialStock_Auto
            End If
        End With
    End Sub


#End Region

#Region " Warehouse InOut "

    ''' <summary>
    ''' Moving within the in/out grid only changes which note is shown, so nothing is reloaded.
    ''' </summary>
    Private Sub grdWarehouseInOut_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouseInOut.CurrentCellChanged
        If grdWarehouseInOut.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_WarehouseInOutGrid()
        End If
    End Sub

    Private Sub grdWarehouseInOut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdWarehouseInOut.MouseUp
        If Not bCellChange Then
            sbrToText_WarehouseInOutGrid()
        End If
        bCellChange = False
    End Sub

    Private Sub grdWarehouseInOut_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouseInOut.SizeChanged
        With grdWarehouseInOut
            If bNotInitialize Then
                .ShowColumn = WarehouseGrid.eGridStyle.InOutRecord_Auto
            End If
        End With
    End Sub

#End Region

#Region " Warehouse Stock And InOut Grid General Event "

    ''' <summary>
    ''' Leaving either grid clears bCellChange, so a stale flag cannot swallow the next click's
    ''' refresh.
    ''' </summary>
    Private Sub grdWarehouseStockInOut_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdWarehouseStock.Leave, grdWarehouseInOut.Leave
        bCellChange = False
    End Sub

#End Region

#Region " Warehouse Stock Partial Load "

    ''' <summary>
    ''' Runs only for a numeric selection, because the reload passes SelectedValue through CShort.
    ''' It does not check bNotInitialize and relies on NotLoadDataSet and bReset.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet And Not bReset Then
            batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen period's start and end into the stock date pickers, then reloads both
    ''' grids once under bPeriodChange.
    ''' </summary>
    Private Sub pcbLastPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbLastPeriod.SelectedIndexChanged

        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteLastDateFrom.Value = pcbLastPeriod.pyDateFrom
            dteLastDateTill.Value = pcbLastPeriod.pyDateTill

            batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            bPeriodChange = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. If From becomes the 15th while
    ''' Till is the 10th, Till becomes the 15th. That assignment raises ValueChanged again, and the
    ''' nested pass finds a valid range and reloads.
    ''' </summary>
    Private Sub dteLastDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteLastDateFrom.ValueChanged, dteLastDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteLastDateFrom" AndAlso dteLastDateFrom.Value > dteLastDateTill.Value Then
                dteLastDateTill.Value = dteLastDateFrom.Value
            End If
            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteLastDateTill" AndAlso dteLastDateFrom.Value > dteLastDateTill.Value Then
                dteLastDateFrom.Value = dteLastDateTill.Value
            End If
            batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Changes only the movement date range, so the stock grid and iMaterialID stay as they are.
    ''' </summary>
    Private Sub pcbIOPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbIOPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteIODateFrom.Value = pcbIOPeriod.pyDateFrom
            dteIODateTill.Value = pcbIOPeriod.pyDateTill
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            bPeriodChange = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same From/Till rule to the movement range, then reloads only the in/out grid.
    ''' </summary>
    Private Sub dteIODate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteIODateFrom.ValueChanged, dteIODateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteIODateFrom" AndAlso dteIODateFrom.Value > dteIODateTill.Value Then
                dteIODateTill.Value = dteIODateFrom.Value
            End If
            If DirectCast(sender, System.Windows.Forms.DateTimePicker).Name = "dteIODateTill" AndAlso dteIODateFrom.Value > dteIODateTill.Value Then
                dteIODateFrom.Value = dteIODateTill.Value
            End If
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            bPeriodChange = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' This handles TextChanged, so every edit of the search box reloads both grids.
    ''' </summary>
    Private Sub txtSearchMaterial_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMaterialNameNo.TextChanged
        If bNotInitialize And Not bReset Then
            batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
            sbrToText_WarehouseStockGrid()
            batReload_grdWarehouseInOutByPeriod()
            sbrToText_WarehouseInOutGrid()
            sbrVariable()
        End If
    End Sub
#End Region

#Region " Menu Item "

    ''' <summary>
    ''' The dialog is modal; its results are read after it closes. An empty rsNewText means nothing
    ''' is applied.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()


            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' In the reverse case both grids get their column styles again and the whole form
                ' is retranslated.
                If .rbReverse Then
                    grdWarehouseStock.ShowColumn = WarehouseGrid.eGridStyle.MaterialStock_Auto
                    grdWarehouseInOut.ShowColumn = WarehouseGrid.eGridStyle.InOutRecord_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the help title and note for this form from clsEagle and shows them in a modal help
    ''' window.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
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


#Region " Database Function "
    ''' <summary>
    ''' Loads stock for the stock date range, then narrows the view by category and by the trimmed
    ''' name/number text. Those view filters are set after LoadWarehouse.
    ''' </summary>
    Private Sub batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
        'Warehouse
        With grdWarehouseStock
            .FindFromWarehouseDate = dteLastDateFrom.Value
            .FindTillWarehouseDate = dteLastDateTill.Value
            .LoadWarehouse()
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByMaterialNameNo = Trim(txtSearchMaterialNameNo.Text)
        End With
    End Sub

    ''' <summary>
    ''' Reloads movements for the movement date range and the material in iMaterialID, which must
    ''' already hold the stock grid's current id.
    ''' </summary>
    Private Sub batReload_grdWarehouseInOutByPeriod()
        'Warehouse
        With grdWarehouseInOut
            .FindFromWarehouseDate = dteIODateFrom.Value
            .FindTillWarehouseDate = dteIODateTill.Value
            ' An id of zero or less is passed to the grid as -1.
            If iMaterialID > 0 Then
                .FindByMaterialID = iMaterialID
            Else
                .FindByMaterialID = -1
            End If
            .LoadWarehouse()
            ' Moves to the last row when any row is visible, so with 5 rows row index 4 becomes
            ' current. TransferToVariable then loads that row's values for
            ' sbrToText_WarehouseInOutGrid.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
        End With
    End Sub
#End Region

#Region " Button "
    ''' <summary>
    ''' All value changes below run with bReset set, so the handlers they trigger do nothing. The
    ''' single reload at the end then uses the restored filters.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        ' Category 0 together with empty search text is the unfiltered state used for the reload
        ' below.
        fcbCategoryWithMaterial.SelectedValue = 0
        txtSearchMaterialNameNo.ResetText()
        With pcbLastPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteLastDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteLastDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        With pcbIOPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteIODateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteIODateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReloadView_grdWarehouseStockByPeriodCatergoryMaterial()
        sbrToText_WarehouseStockGrid()
        batReload_grdWarehouseInOutByPeriod()
        sbrToText_WarehouseInOutGrid()
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " Transfer To Grid "

    ''' <summary>
    ''' Copies the stock grid's current row into the grid's variables and keeps its material id for
    ''' the in/out reload.
    ''' </summary>
    Private Sub sbrToText_WarehouseStockGrid()
        With grdWarehouseStock
            .TransferToVariable()
            iMaterialID = .piMaterialID
        End With
    End Sub

    ''' <summary>
    ''' Shows the note of the in/out grid's current movement row in the text box.
    ''' </summary>
    Private Sub sbrToText_WarehouseInOutGrid()
        With grdWarehouseInOut
            .TransferToVariable()
            txtWarehouseNote.Text = .ptWarehouseNote
        End With
    End Sub

#End Region

#Region " Data Guard "
    Private Sub sbrDataGuard()
    End Sub
#End Region

End Class
