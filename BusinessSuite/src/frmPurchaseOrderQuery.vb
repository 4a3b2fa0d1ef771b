' Implements a query form that lists purchase orders filtered by PO date range, ETA date range,
' field, supplier, category, material and a clear flag, and shows the material receive records of
' the selected order in a second grid. Load sets up connections and formats, fills the combo
' boxes, runs one reload and only then sets bNotInitialize, which several handlers check before
' reacting. When its guards pass, each selection change in the combos, check boxes, period boxes
' and date pickers runs the same chain: reload the purchase order grid, copy its current row into
' variables, then reload the receive grid from that row's purchase ID. Boolean flags suppress the
' nested reloads that cascading control events would otherwise start.
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports Business_Suite.mdiBusinessSuite
Partial Public Class frmPurchaseOrderQuery

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until the very end of Load, so events raised while controls are being filled and
    ''' dated are ignored by the handlers that test it.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True while a period box is writing all four date pickers, so the date handler does not
    ''' reload once per picker; the period handler reloads once afterwards.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' True while a field selection is resetting the supplier combo, which keeps the supplier
    ''' handler from running its own reload in the middle.
    ''' </summary>
    Private bFieldSelect As Boolean
    ''' <summary>
    ''' Same role as bFieldSelect, for the category combo resetting the material combo.
    ''' </summary>
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so the MouseUp that follows the same click does not reload a
    ''' second time; cleared on MouseUp and on Leave.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click, so the handlers fired by its control changes skip
    ''' their reloads and the reset reloads exactly once at the end.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Shared loop variables for the control scan; ctlContainer is reassigned at every recursion
    ''' level.
    ''' </summary>
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Standard .NET numeric format string built in sbrApplyOption, e.g. a stored decimal count of
    ''' 2 gives "n2".
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sDateFormat As String

    Dim MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only when DESIGN is set, shows the current supplier and material selected values in the form
    ''' caption.
    ''' </summary>
    Private Sub sbrVariable()
        If DESIGN Then Me.Text = "Sup: " & fcbSupplierWithPurchase.SelectedValue & "  Mat: " & fcbMaterialNameNo.SelectedValue
    End Sub


    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads sMaterialQuantityFormat and sDateFormat set
    ''' here.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET

            ' Prefixing "n" turns the stored decimal count into a format string, e.g. "3" becomes
            ' "n3".
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        ' Both period boxes start on DATA_PERIOD, and the pickers take the values clsNebula
        ' returns for that same period.
        With pcbPOPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dtePODateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dtePODateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)

        With pcbETAPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dteETADateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteETADateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Points each combo and grid at the database, applies the formats from sbrApplyOption and
    ''' loads the combo lists; it does not load the grids.
    ''' </summary>
    Private Sub sbrApplyConfig()

        dtePODateFrom.CustomFormat = sDateFormat
        dtePODateTill.CustomFormat = sDateFormat
        dteETADateFrom.CustomFormat = sDateFormat
        dteETADateTill.CustomFormat = sDateFormat


        With fcbFieldWithSupplier
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = .eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.啟用中

            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID
            .DisplayField = .eField.FieldName
            .LoadDataSet()
        End With

        With fcbCategoryWithMaterial
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = .eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.原料
            .FindByMasterORGANIZATION_IDs = ORGANIZATION_ID

            .DisplayField = .eField.CategoryName
            .LoadDataSet()
        End With

        With fcbSupplierWithPurchase
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = .eField.CompanyNameBranch
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByPrint = .eBoolean.不限
            .FindByClear = .eBoolean.否
            .DisplayField = .eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With fcbMaterialNameNo
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = .eField.ItemNameNo
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .DisplayField = .eField.ItemNameNo
            .LoadDataSet()
            .ViewOrMaterialIDZero = True
        End With

        With grdPurchaseOrder
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .ShowColumn = .eGridStyle.PurchaseOrderQuery_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByWarehouseOrgID = ORGANIZATION_ID
            .FindByPurchaseClear = EagleControlLibrary.PurchaseOrderGrid.eBoolean.No
            ' These initial date filters are overwritten with the picker values when the first
            ' batReload runs in Load.
            .FindFromPurchaseDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillPurchaseDate = Today()

            .FindFromETA = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillETA = clsNebula.取時期之結束日(DATA_PERIOD)

            .CaptionText = clsEagle.譯句子("Purchase Order: ")
            .ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.PurchaseOrderQuery_Auto
        End With

        With grdMaterialReceive
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD

            .ShowColumn = .eGridStyle.ReceiveRecord_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByDiscrepancyInstID = -2

            .CaptionText = clsEagle.譯句子("Material Receive: ")
            .ShowColumn = .eGridStyle.ReceiveRecord_Auto
        End With
    End Sub


    Private Sub sbrControlSetting()
        ' Walks only the form's top-level controls; sbrScanControl recurses into the nested ones.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives each control a tooltip from the help text stored for this form and control name,
    ''' passed through clsEagle.譯句子. It recurses only when the control's exact type is listed in
    ''' clsMDI.ContainerType, because Array.IndexOf matches the Type objects themselves, not their
    ''' subclasses.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then    'check whether is the container
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters: options before config, and the reload only after the combos hold data.
    ''' bNotInitialize is set last so that the events raised during setup are ignored.
    ''' </summary>
    Private Sub frmPurchaseOrderMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Call sbrApplyOption()
        Call sbrApplyConfig()

        If SHOW_TOOL_TIP Then Call sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        ' sbrToText_PurchaseOrderGrid runs between the two reloads because it calls
        ' TransferToVariable before piPurchaseID is read by the receive reload.
        Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
        Call sbrToText_PurchaseOrderGrid()
        Call batReload_grdMaterialReceiveByPurchaseID()

        bNotInitialize = True
        Call sbrVariable()
    End Sub

    Private Sub frmPurchaseOrderMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Takes this form's name out of the shared open-form list; ArrayList.Remove does nothing
        ' if the name is absent.
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

    ''' <summary>
    ''' Runs only when the grid is not loading a data set, so reloads of the grid itself do not
    ''' cascade into the receive grid.
    ''' </summary>
    Private Sub grdPurchaseOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.CurrentCellChanged
        If grdPurchaseOrder.NotLoadDataSet Then
            bCellChange = True
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Covers a click on the already current cell, which raises no CurrentCellChanged but should
    ''' still refresh the receive grid.
    ''' </summary>
    Private Sub grdPurchaseOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPurchaseOrder.MouseUp
        If Not bCellChange Then
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()
            Call sbrVariable()
        End If

        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reassigns the column style on each resize once Load has finished; resizes during layout at
    ''' startup are skipped.
    ''' </summary>
    Private Sub grdPurchaseOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.SizeChanged
        With grdPurchaseOrder
            If bNotInitialize Then .ShowColumn = .eGridStyle.PurchaseOrderQuery_Auto
        End With
    End Sub

    Private Sub grdMaterialReceive_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.SizeChanged
        With grdMaterialReceive
            If bNotInitialize Then .ShowColumn = .eGridStyle.ReceiveRecord_Auto
        End With
    End Sub

    ''' <summary>
    ''' Clears a flag left by a keyboard cell change, so the next click after returning to the grid
    ''' is not skipped by MouseUp.
    ''' </summary>
    Private Sub grdPurchaseOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Narrows the supplier combo to the chosen field. bFieldSelect keeps the supplier handler from
    ''' reloading while its selection is reset here. Under bReset only the grid reload is skipped;
    ''' the supplier combo is still narrowed.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then
            bFieldSelect = True

            With fcbSupplierWithPurchase
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                ' With a real field (value > 0), the supplier is forced back to 0, e.g. field 3
                ' leaves supplier 0 and the reload then searches by field 3 alone.
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
            End With

            If Not bReset Then
                Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
                Call sbrToText_PurchaseOrderGrid()
                Call batReload_grdMaterialReceiveByPurchaseID()
            End If

            bFieldSelect = False
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithPurchase.SelectedIndexChanged
        ' VB And evaluates all four operands; the reload runs only when none of the suppressing
        ' flags is set.
        If IsNumeric(fcbSupplierWithPurchase.SelectedValue) And fcbSupplierWithPurchase.NotLoadDataSet And Not bFieldSelect And Not bReset Then
            Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the field handler: narrows the material combo to the category, with bCategorySelect
    ''' suppressing the material handler meanwhile.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            bCategorySelect = True
            With fcbMaterialNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
                If CShort(fcbCategoryWithMaterial.SelectedValue) > 0 Then .SelectedValue = 0
            End With

            If Not bReset Then
                Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
                Call sbrToText_PurchaseOrderGrid()
                Call batReload_grdMaterialReceiveByPurchaseID()
            End If

            bCategorySelect = False
            Call sbrVariable()
        End If

    End Sub

    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only sets the grid's ViewByMaterialNameNo from the typed text; no LoadPurchaseOrder runs
    ''' here.
    ''' </summary>
    Private Sub fcbMaterialNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbMaterialNameNo.KeyUp
        If bNotInitialize And Not bReset Then
            grdPurchaseOrder.ViewByMaterialNameNo = fcbMaterialNameNo.Text
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPOPeriod.SelectedIndexChanged, pcbETAPeriod.SelectedIndexChanged
        '要同時選兩期 因為 PO 採購到料的目的在於接取該時期的所有 PO
        '然後在採購單中所列的 ETA 來確認到料 跟到料的確認是以該料有綁定的 PO 來確認
        '所以我們查詢 PO 確認有多少已確認的採購單是我們必須主動與廠商聯繫的
        If bNotInitialize And Not bReset Then
            ' Keeps the four picker assignments below from each triggering
            ' dteDate_SelectedIndexChanged's reload.
            bPeriodChange = True

            dtePODateFrom.Value = pcbPOPeriod.pyDateFrom
            dtePODateTill.Value = pcbPOPeriod.pyDateTill
            dteETADateFrom.Value = pcbETAPeriod.pyDateFrom
            dteETADateTill.Value = pcbETAPeriod.pyDateTill

            Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()

            bPeriodChange = False
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps each From/Till pair ordered by moving the other end of the pair: a From set after Till
    ''' pulls Till up to it, and a Till set before From pulls From down. The moved picker raises
    ''' ValueChanged and re-enters this handler; with both ends equal neither branch fires again.
    ''' </summary>
    Private Sub dteDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtePODateFrom.ValueChanged, dtePODateTill.ValueChanged, dteETADateFrom.ValueChanged, dteETADateTill.ValueChanged

        If bNotInitialize And Not bPeriodChange And Not bReset Then

            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dtePODateFrom" Then
                If dtePODateFrom.Value > dtePODateTill.Value Then
                    dtePODateTill.Value = dtePODateFrom.Value
                End If
            End If

            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dtePODateTill" Then
                If dtePODateFrom.Value > dtePODateTill.Value Then
                    dtePODateFrom.Value = dtePODateTill.Value
                End If
            End If

            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteETADateFrom" Then
                If dteETADateFrom.Value > dteETADateTill.Value Then
                    dteETADateTill.Value = dteETADateFrom.Value
                End If
            End If

            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteETADateTill" Then
                If dteETADateFrom.Value > dteETADateTill.Value Then
                    dteETADateFrom.Value = dteETADateTill.Value
                End If
            End If

            Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()

            Call sbrVariable()
        End If
    End Sub


    ''' <summary>
    ''' Reloads the supplier list with the clear filter (Checked maps to 是, unchecked to 否) even
    ''' during a reset; only the grid reload is gated by bReset.
    ''' </summary>
    Private Sub chkPurchaseClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPurchaseClear.CheckedChanged
        If bNotInitialize Then
            With fcbSupplierWithPurchase
                If chkPurchaseClear.Checked Then
                    .FindByClear = .eBoolean.是
                Else
                    .FindByClear = .eBoolean.否
                End If

                .DisplayField = .eField.CompanyNameBranch
                .LoadDataSet()
            End With

            If Not bReset Then
                Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
                Call sbrToText_PurchaseOrderGrid()
                Call batReload_grdMaterialReceiveByPurchaseID()
            End If

            Call sbrVariable()
        End If
    End Sub

    Private Sub chkAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSupplier.CheckedChanged
        If bNotInitialize And Not bReset Then
            Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
            Call sbrToText_PurchaseOrderGrid()
            Call batReload_grdMaterialReceiveByPurchaseID()
            Call sbrVariable()
        End If
    End Sub


    ''' <summary>
    ''' Opens frmChangeLabel modally on this form and applies a non-empty new label to the affected
    ''' controls. When rbReverse is set it also resets both grid styles and retranslates the whole
    ''' form. The dialog is disposed once it closes.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim nfrmChangeLabel As frmChangeLabel = New frmChangeLabel()

        With nfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
                If .rbReverse Then
                    grdPurchaseOrder.ShowColumn = grdPurchaseOrder.eGridStyle.PurchaseOrderQuery_Auto
                    grdMaterialReceive.ShowColumn = grdMaterialReceive.eGridStyle.ReceiveRecord_Auto
                    Call clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
                End If
            End If
        End With

        nfrmChangeLabel.Dispose()
        nfrmChangeLabel = Nothing
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim nfrmHelp As New frmHelp

        With nfrmHelp
            ' Must precede the two reads below, which take psHelpTipTitle and psHelpTipNote from
            ' clsEagle after this call.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()
        End With

        nfrmHelp.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every filter control into grdPurchaseOrder's Find properties, loads the orders,
    ''' selects the last row and then applies the category and material name views.
    ''' </summary>
    Private Sub batReload_grdPurchaseOrderByPeriodSupplierMaterialID()

        With grdPurchaseOrder
            .FindFromPurchaseDate = dtePODateFrom.Value
            .FindTillPurchaseDate = dtePODateTill.Value
            .FindFromETA = dteETADateFrom.Value
            .FindTillETA = dteETADateTill.Value
            .FindByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            ' Supplier filter: All Supplier checked gives 0. Otherwise field 0 with supplier 0
            ' gives -1, and anything else passes the supplier value, e.g. field 3 with supplier 0
            ' gives 0, and field 0 with supplier 15 gives 15.
            If chkAllSupplier.Checked Then
                .FindBySupplierID = 0
            Else
                If CShort(fcbFieldWithSupplier.SelectedValue) = 0 And CInt(fcbSupplierWithPurchase.SelectedValue) = 0 Then
                    .FindBySupplierID = -1
                Else
                    .FindBySupplierID = CInt(fcbSupplierWithPurchase.SelectedValue)
                End If
            End If
            .FindByMaterialID = CInt(fcbMaterialNameNo.SelectedValue)

            If chkPurchaseClear.Checked Then
                .FindByPurchaseClear = .eBoolean.Yes
            Else
                .FindByPurchaseClear = .eBoolean.No
            End If
            .LoadPurchaseOrder()

            ' Selects the last row when rows are visible, so the receive grid follows that order
            ' unless the user picks another.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByMaterialNameNo = fcbMaterialNameNo.Text
        End With

    End Sub

    ''' <summary>
    ''' Reads piPurchaseID, so sbrToText_PurchaseOrderGrid must have run first. Any ID of 0 or below
    ''' is sent as -1, e.g. 0 becomes -1 and 42 stays 42.
    ''' </summary>
    Private Sub batReload_grdMaterialReceiveByPurchaseID()

        With grdMaterialReceive
            If grdPurchaseOrder.piPurchaseID <= 0 Then
                .FindByPurchaseID = -1
            Else
                .FindByPurchaseID = grdPurchaseOrder.piPurchaseID
            End If

            .LoadMaterialReceive()

            ' Same last-row selection as the purchase order grid, then TransferToVariable copies
            ' the selected receive row.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1

            .TransferToVariable()
        End With
    End Sub

    ''' <summary>
    ''' bReset is set before any control changes, so the handlers those changes fire skip their
    ''' reloads. The single reload chain at the end then uses the cleared filters and the
    ''' DATA_PERIOD dates.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        bReset = True
        chkPurchaseClear.Checked = False
        chkAllSupplier.Checked = False

        fcbFieldWithSupplier.SelectedValue = 0
        fcbSupplierWithPurchase.SelectedValue = 0
        fcbCategoryWithMaterial.SelectedValue = 0

        fcbMaterialNameNo.SelectedValue = 0
        ' fcbMaterialNameNo.ResetBox is called after its value is set to 0.
        fcbMaterialNameNo.ResetBox()

        With pcbPOPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dtePODateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dtePODateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)

        With pcbETAPeriod
            .LoadPeriod()
            .Text = DATA_PERIOD
        End With
        dteETADateFrom.Value = clsNebula.取時期之開始日(DATA_PERIOD)
        dteETADateTill.Value = clsNebula.取時期之結束日(DATA_PERIOD)

        Call batReload_grdPurchaseOrderByPeriodSupplierMaterialID()
        Call sbrToText_PurchaseOrderGrid()
        Call batReload_grdMaterialReceiveByPurchaseID()

        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub


    ''' <summary>
    ''' TransferToVariable runs first so that psCompanyNameBranch, and the piPurchaseID read by the
    ''' receive reload, come from the current row.
    ''' </summary>
    Private Sub sbrToText_PurchaseOrderGrid()
        With grdPurchaseOrder
            .TransferToVariable()

            pnlSupplierNameBranch.Text = clsEagle.譯縮寫("Supplier: ") & .psCompanyNameBranch
        End With
    End Sub

    Private Sub sbrDataGuard()

    End Sub

End Class
