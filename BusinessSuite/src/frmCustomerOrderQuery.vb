' Shows a query form where a user filters customer orders and sees the delivery orders of the
' chosen order. Load sets connection details and formats (sbrApplyOption), configures the combo
' boxes and both grids (sbrApplyConfig), then runs the refresh chain once. The refresh chain
' reloads the customer order grid from the current filters, transfers the current row to the
' status panel, and reloads the delivery grid for that order's ID. Every filter handler reruns
' this chain, and Boolean flags shared across the handlers stop the chain from running again while
' other code is still setting controls.
Option Strict Off
Option Explicit On

Imports NebulaClassLibrary
Imports RalleTro
Imports EagleControlLibrary

Public Class frmCustomerOrderQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Stays False until Load has finished its first refresh. Handlers that test it ignore events
    ''' raised while setup assigns periods, dates and check boxes.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True while the period handler writes all four date pickers, so the date handler skips its
    ''' reload for each of those assignments.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' True while the field handler resets the customer combo box, so the customer handler does not
    ''' reload in the middle of the change.
    ''' </summary>
    Private bFieldSelect As Boolean
    ''' <summary>
    ''' True while the category handler resets the product combo box, so the product handler does
    ''' not reload in the middle of the change.
    ''' </summary>
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' Set when a cell change has already refreshed the form, so the MouseUp that follows the same
    ''' click does not refresh a second time.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click. Every handler fired by the reset's assignments then
    ''' skips its own reload, and the reset reloads once at the end.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Used as the loop variable of the For Each in sbrControlSetting.
    ''' </summary>
    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control
    ''' <summary>
    ''' Built as "n" followed by the stored decimal count. If the option returns 2, the result is
    ''' "n2", the .NET numeric format with two decimals.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite
#Region "Application object changed"
    ''' <summary>
    ''' Only in DESIGN mode, puts the selected customer and product values into the caption. It runs
    ''' after most refreshes, so the caption follows the current filters.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Cus: " & fcbCustomerWithOrder.SelectedValue & _
                "  Prd: " & fcbProductNameNo.SelectedValue
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Must run before sbrApplyConfig, which reads sDateFormat and sProductQuantityFormat. The date
    ''' pickers set here raise ValueChanged, but bNotInitialize is still False, so nothing reloads.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With pcbOrderPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD '為了可以讓writePeriod reload old data
        End With
        ' The start and end of DATA_PERIOD become the initial order date range. The same values
        ' seed the ETA range below and the grid filters in sbrApplyConfig.
        dteOrderDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteOrderDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        With pcbETAPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD '為了可以讓writePeriod reload old data
        End With
        dteETADateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteETADateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub
    ''' <summary>
    ''' Applies the date format to the pickers. It then gives each combo box and grid the connection
    ''' details and its lookup filters, and loads the combo lists. The grids are only configured
    ''' here. Their data is loaded later by the refresh chain in Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteOrderDateFrom.CustomFormat = sDateFormat
        dteOrderDateTill.CustomFormat = sDateFormat
        dteETADateFrom.CustomFormat = sDateFormat
        dteETADateTill.CustomFormat = sDateFormat
        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.fldFieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.cgpCustomerID
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.fldFieldName
            .LoadDataSet()
        End With
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.fldCategoryName
            .FindByItemGroup = FieldComboBox.eItemGroup.itgProductID
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.fldCategoryName
            .LoadDataSet()
        End With
        ' FindByClear starts at 2, the value used whenever chkOrderClear is unchecked. This keeps
        ' the customer list consistent with the check box's default state.
        With fcbCustomerWithOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.fldCompanyIDNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByClear = 2
            .DisplayField = FieldComboBox.eField.fldCompanyIDNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.fldProductIDNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.fldProductIDNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With
        ' The initial order and ETA filters repeat the DATA_PERIOD range from sbrApplyOption. That
        ' way the first load matches the dates shown in the pickers.
        With grdCustomerOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = CustomerOrderGrid.eGridStyle.CustomerOrderQuery_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOrderClear = 2
            .FindFromOrderDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillOrderDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindFromETA = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillETA = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByPaymentID = -2
            .FindByShipID = -2
            .CaptionText = clsEagle.譯句子("Customer Order: ")
            .ShowColumn = CustomerOrderGrid.eGridStyle.CustomerOrderQuery_Auto
        End With
        With grdDeliveryOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .CaptionText = clsEagle.譯句子("Delivery Order: ")
            .ShowColumn = DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
        End With
    End Sub
    ''' <summary>
    ''' Starts the recursive tooltip pass at the form's top-level controls. It runs only when
    ''' SHOW_TOOL_TIP is set.
    ''' </summary>
    Private Sub sbrControlSetting()
        'This procedure set the default tooltips format
        'Every control using his Name as the key
        'First level control collection is form collection
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Sets a translated tooltip on the control, looked up by this form's Name and the control's
    ''' Name. It then recurses into the child controls.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        Dim objSingleControl As System.Windows.Forms.Control
        objSingleControl = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, objSingleControl.Name)))
        ' Recursion happens only for controls whose runtime type is listed in
        ' clsMDI.ContainerType. Children of any other control get no tooltip from this pass.
        If Array.IndexOf(clsMDI.ContainerType, objSingleControl.GetType()) >= 0 Then
            For Each ctlContainer In objSingleControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
        objSingleControl = Nothing
    End Sub
#Region "Event for control"
    ''' <summary>
    ''' The order matters here. Options come before config because config uses the formats. The form
    ''' is translated before the data loads. The customer grid is loaded and its row transferred
    ''' before the delivery grid reads grdCustomerOrder.piOrderID.
    ''' </summary>
    Private Sub frmCustomerOrderMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        batReload_grdCustomerOrderByPeriodCustomerProductID()
        sbrToText_CustomerOrderGrid()
        batReload_grdDeliveryOrderByOrderID()
        ' Set only after the first refresh. Events raised by the setup above therefore cause no
        ' extra reloads.
        bNotInitialize = True
        sbrVariable()
    End Sub
    Private Sub frmCustomerOrderMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's Name from the shared list of open forms when the form closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    ''' <summary>
    ''' Refreshes only when NotLoadDataSet is True, that is, when the grid itself is not reloading.
    ''' It sets bCellChange so the MouseUp of the same click does nothing.
    ''' </summary>
    Private Sub grdCustomerOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.CurrentCellChanged
        If grdCustomerOrder.NotLoadDataSet Then
            bCellChange = True
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' A click that stays on the current cell raises no CurrentCellChanged event. MouseUp then does
    ''' the refresh itself. A click that moved the cell was already handled, and the flag is cleared
    ''' for the next click.
    ''' </summary>
    Private Sub grdCustomerOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomerOrder.MouseUp
        If Not bCellChange Then
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
        bCellChange = False
    End Sub
    ''' <summary>
    ''' After initialization, any resize reapplies the column style, so the auto-sized columns
    ''' follow the grid's new width.
    ''' </summary>
    Private Sub grdCustomerOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.SizeChanged
        With grdCustomerOrder
            If bNotInitialize Then
                .ShowColumn = CustomerOrderGrid.eGridStyle.CustomerOrderQuery_Auto
            End If
        End With
    End Sub
    Private Sub grdDeliveryOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.SizeChanged
        With grdDeliveryOrder
            If bNotInitialize Then
                .ShowColumn = DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
            End If
        End With
    End Sub
    ''' <summary>
    ''' A keyboard cell change sets bCellChange with no MouseUp to clear it. Clearing it here stops
    ''' that stale flag from swallowing the next click's refresh.
    ''' </summary>
    Private Sub grdCustomerOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.Leave
        bCellChange = False
    End Sub
    ''' <summary>
    ''' Acts only on a numeric selection while the combo box is not loading. It rewinds the customer
    ''' combo box and limits it to the chosen field. For a field ID above 0 it also selects customer
    ''' 0. bFieldSelect keeps the customer handler quiet, so only one reload runs here.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet Then
            bFieldSelect = True
            With fcbCustomerWithOrder
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If Not bReset Then
                batReload_grdCustomerOrderByPeriodCustomerProductID()
                sbrToText_CustomerOrderGrid()
                batReload_grdDeliveryOrderByOrderID()
            End If
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Reloads for a user's customer choice. It is skipped while the field handler or the reset
    ''' changes this combo box, because those callers reload themselves.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOrder.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithOrder.SelectedValue) And fcbCustomerWithOrder.NotLoadDataSet And Not bFieldSelect And Not bReset Then
            batReload_grdCustomerOrderByPeriodCustomerProductID()
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the field handler, applied to category and product. The product
    ''' combo box is rewound and filtered by category, and one reload follows unless a reset is
    ''' running.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
            bCategorySelect = True
            With fcbProductNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                If CShort(fcbCategoryWithProduct.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If Not bReset Then
                batReload_grdCustomerOrderByPeriodCustomerProductID()
                sbrToText_CustomerOrderGrid()
                batReload_grdDeliveryOrderByOrderID()
            End If
            bCategorySelect = False
            sbrVariable()
        End If
    End Sub
    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        ' Skipped while the category handler or the reset is changing the product selection.
        If IsNumeric(fcbProductNameNo.SelectedValue) And fcbProductNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            batReload_grdCustomerOrderByPeriodCustomerProductID()
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Passes the typed text to the grid as a view filter on each key release. It calls neither
    ''' LoadCustomerOrder nor the delivery reload.
    ''' </summary>
    Private Sub fcbProductNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbProductNameNo.KeyUp
        If bNotInitialize And Not bReset Then
            With grdCustomerOrder
                .ViewByProductNameNo = fcbProductNameNo.Text
            End With
        End If
    End Sub
    ''' <summary>
    ''' Handles both period combo boxes. Whichever one changed, it copies both periods into all four
    ''' pickers. bPeriodChange makes the four resulting ValueChanged events skip, so one reload
    ''' runs.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbOrderPeriod.SelectedIndexChanged, pcbETAPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteOrderDateFrom.Value = pcbOrderPeriod.pyDateFrom
            dteOrderDateTill.Value = pcbOrderPeriod.pyDateTill
            dteETADateFrom.Value = pcbETAPeriod.pyDateFrom
            dteETADateTill.Value = pcbETAPeriod.pyDateTill
            batReload_grdCustomerOrderByPeriodCustomerProductID()
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            bPeriodChange = False
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Keeps each From date no later than its Till date by moving the other picker. For example,
    ''' with Till at 31 Jan, choosing From 5 Feb moves Till to 5 Feb. That assignment raises
    ''' ValueChanged again and re-enters this handler, where the check then passes.
    ''' </summary>
    Private Sub dteDateFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteOrderDateFrom.ValueChanged, dteOrderDateTill.ValueChanged, dteETADateFrom.ValueChanged, dteETADateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteOrderDateFrom" Then
                If dteOrderDateFrom.Value > dteOrderDateTill.Value Then dteOrderDateTill.Value = dteOrderDateFrom.Value
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteOrderDateTill" Then
                If dteOrderDateFrom.Value > dteOrderDateTill.Value Then dteOrderDateFrom.Value = dteOrderDateTill.Value
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteETADateFrom" Then
                If dteETADateFrom.Value > dteETADateTill.Value Then dteETADateTill.Value = dteETADateFrom.Value
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteETADateTill" Then
                If dteETADateFrom.Value > dteETADateTill.Value Then dteETADateFrom.Value = dteETADateTill.Value
            End If
            batReload_grdCustomerOrderByPeriodCustomerProductID()
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the customer combo list for the cleared/uncleared state using 1 or 2, the same
    ''' values batReload sends to the grid. This runs even during a reset, because only
    ''' bNotInitialize is tested.
    ''' </summary>
    Private Sub chkOrderClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrderClear.CheckedChanged
        If bNotInitialize Then
            With fcbCustomerWithOrder
                If chkOrderClear.Checked Then
                    .FindByClear = 1
                Else
                    .FindByClear = 2
                End If
                .DisplayField = FieldComboBox.eField.fldCompanyIDNameBranch
                .LoadDataSet()
            End With
            If Not bReset Then
                batReload_grdCustomerOrderByPeriodCustomerProductID()
                sbrToText_CustomerOrderGrid()
                batReload_grdDeliveryOrderByOrderID()
            End If
            sbrVariable()
        End If
    End Sub
    Private Sub chkAllCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCustomer.CheckedChanged
        If bNotInitialize And Not bReset Then
            batReload_grdCustomerOrderByPeriodCustomerProductID()
            sbrToText_CustomerOrderGrid()
            batReload_grdDeliveryOrderByOrderID()
            sbrVariable()
        End If
    End Sub
    ''' <summary>
    ''' Opens frmChangeLabel for this form and applies the new text to the affected controls. It
    ''' then reassigns clsEagle.Translate. When the change is reversed, both grids reapply their
    ''' column styles and the whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdCustomerOrder.ShowColumn = CustomerOrderGrid.eGridStyle.CustomerOrderQuery_Auto
                    grdDeliveryOrder.ShowColumn = DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frm.Dispose()
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp, rlstDuty As System.Windows.Forms.ListBox.ObjectCollection
        With frm
            ' Help text is looked up with the form's Name as both keys, then read back from
            ' psHelpTipTitle and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            rlstDuty = .lstStatus.Items
            rlstDuty = Nothing
            .ShowDialog()
        End With
        frm.Dispose()
    End Sub
#End Region
    ''' <summary>
    ''' Builds the whole customer order filter from the current controls and loads the grid. Every
    ''' path that changes a filter comes through here, followed by sbrToText_CustomerOrderGrid and
    ''' the delivery reload.
    ''' </summary>
    Private Sub batReload_grdCustomerOrderByPeriodCustomerProductID()
        With grdCustomerOrder
            .FindFromOrderDate = dteOrderDateFrom.Value
            .FindTillOrderDate = dteOrderDateTill.Value
            .FindFromETA = dteETADateFrom.Value
            .FindTillETA = dteETADateTill.Value
            .FindByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
            ' Customer filter rule: 0 when All Customer is checked. Otherwise it is -1 when both
            ' the field and the customer are 0, and else the selected customer. For example, field
            ' 0 and customer 0 give -1, while field 3 and customer 0 give 0.
            If chkAllCustomer.Checked Then
                .FindByCustomerID = 0
            Else
                If CType(fcbFieldWithCustomer.SelectedValue, Short) = 0 And CType(fcbCustomerWithOrder.SelectedValue, Integer) = 0 Then
                    .FindByCustomerID = -1
                Else
                    .FindByCustomerID = fcbCustomerWithOrder.SelectedValue
                End If
            End If
            .FindByProductID = fcbProductNameNo.SelectedValue
            If chkOrderClear.Checked Then
                .FindByOrderClear = 1
            Else
                .FindByOrderClear = 2
            End If
            .LoadCustomerOrder()
            ' Makes the last row current whenever any row is visible. When there are no rows,
            ' CurrentRowIndex is left untouched.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            ' Category and product-text view filters are applied after the load, on the rows just
            ' fetched.
            .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
            .ViewByProductNameNo = fcbProductNameNo.Text
        End With
    End Sub
    '_____________________________________________________________________________
    '   For reload Delivery order grid
    Private Sub batReload_grdDeliveryOrderByOrderID()
        ' Maps any order ID of 0 or less, such as one from an empty customer grid, to -1 before
        ' loading the delivery orders.
        With grdDeliveryOrder
            If grdCustomerOrder.piOrderID <= 0 Then
                .FindByOrderID = -1
            Else
                .FindByOrderID = grdCustomerOrder.piOrderID
            End If
            .LoadDeliveryOrder()
            .TransferToVariable()
        End With
    End Sub
    ''' <summary>
    ''' Puts every filter back to its default and the dates back to DATA_PERIOD, then reloads once.
    ''' bReset must be set first and cleared last, so that the handlers fired by these assignments
    ''' skip their own reloads.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        'Reload current existed period data
        bReset = True
        chkOrderClear.Checked = False
        chkAllCustomer.Checked = False
        ' Field is reset before customer, and category before product. This matters because the
        ' field and category handlers rewind the dependent combo box, which would undo a value set
        ' earlier.
        fcbFieldWithCustomer.SelectedValue = 0
        fcbCustomerWithOrder.SelectedValue = 0
        fcbCategoryWithProduct.SelectedValue = 0
        fcbProductNameNo.SelectedValue = 0
        fcbProductNameNo.ResetBox()
        With pcbOrderPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD '為了可以讓writePeriod reload old data
        End With
        dteOrderDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteOrderDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        With pcbETAPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD '為了可以讓writePeriod reload old data
        End With
        dteETADateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteETADateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReload_grdCustomerOrderByPeriodCustomerProductID()
        sbrToText_CustomerOrderGrid()
        batReload_grdDeliveryOrderByOrderID()
        bReset = False
    End Sub
    '_____________________________________________________________________________
    '   Exit button
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#Region "Customer Order Grid"
    ''' <summary>
    ''' Transfers the current customer order row to the grid's variables. It then shows the
    ''' translated label and the company name and branch in the status panel.
    ''' </summary>
    Private Sub sbrToText_CustomerOrderGrid()
        With grdCustomerOrder
            .TransferToVariable()
            pnlCustomerNameBranch.Text = clsEagle.譯縮寫("Customer: ") & .psCompanyNameBranch
        End With
    End Sub
#End Region
    Private Sub sbrDataGuard()
    End Sub
End Class
