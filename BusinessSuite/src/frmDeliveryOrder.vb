' Maintains delivery orders: a header is chosen or created in fcbDeliveryNo, and item lines are
' added to it from the customer-order lines in grdCustomerOrder, while grdDeliveryOrder lists the
' lines already on the delivery. The item actions (Add, Add by Order, Correct, Delete, Remove)
' share one path: a clsEagle call writes to the database, the order list and both grids reload,
' the two sbrToText routines copy the current rows into fields and variables, and sbrDataGuard
' enables what the new state allows. Lines shipped from stock move stock through 增產品貨倉, and item
' changes are followed by the 驗… checks on the order and its instruction. Setting controls from
' code raises their change events, so bNotInitialize, bReset, bToTextSub and bReadInstruction mark
' code-driven updates, and the handlers skip their work while one of them is set.
' bInstructionChanged and bItemChanged record user edits for the prompt shown on closing.
Option Strict Off
Option Explicit On 

Imports EagleControlLibrary.FieldComboBox
Imports System.ComponentModel

Public Class frmDeliveryOrder
    Inherits System.Windows.Forms.Form

#Region "Declare Variable"
    ''' <summary>
    ''' Shared by every database read and write on the form; after a call, the caller takes the
    ''' result from its p-prefixed properties, such as pbSuccess after a write, pbExist after a
    ''' create attempt, and piShipID or psDeliveryTo after an instruction is read.
    ''' </summary>
    Private clsEagle As New EagleClass
    ''' <summary>
    ''' Supplies the start and end dates of MDI.DATA_PERIOD, which bound the date ranges of the
    ''' order list, the delivery list and both grids.
    ''' </summary>
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    ''' <summary>
    ''' Carries connection details and the help-tip data set; used for tooltips and for translating
    ''' labels.
    ''' </summary>
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' IDs of the current order line, instruction, delivery line and product. Both ToText routines
    ''' write them, so after a delivery-grid row is copied they describe that line instead of the
    ''' customer-order row.
    ''' </summary>
    Private iOrderID As Integer
    Private iOrderInstID As Integer
    Private iDeliveryID As Integer
    Private iProductID As Integer
    ''' <summary>
    ''' Counts the attempts btnNew makes to find an unused delivery number; the loop stops at 300.
    ''' </summary>
    Private iCountAdd As Integer
    Private sDeliveryNo As String
    ''' <summary>
    ''' Attention name sent with the header. It follows the attention box's text, so a name typed
    ''' without choosing a person is still saved.
    ''' </summary>
    Private sDeliveryAttention As String
    Private sTEMP As String
    ''' <summary>
    ''' Difference between the typed quantity and the stored delivery quantity. Positive means more
    ''' goes out of stock. Correct sets it to the stock the change moves, by the new and the stored
    ''' ship-from-stock flag.
    ''' </summary>
    Private dQuantityOut As Decimal
    ''' <summary>
    ''' Stock on hand for iProductID. Both ToText routines refresh it, and Add and Correct fetch it
    ''' again at click time, so their checks use current stock and not the figure on screen.
    ''' </summary>
    Private dProductBalance As Decimal
    ''' <summary>
    ''' Tolerance of the current order line, taken from whichever grid was copied last and passed to
    ''' 驗客戶訂單已清完.
    ''' </summary>
    Private cProductTolerance As Decimal
    ''' <summary>
    ''' Quantity stored on this delivery for the current order line;
    ''' sbrReadDataSet_DeliveryOrderGrid sets it to 0 when the line is not on the delivery.
    ''' </summary>
    Private dDeliveryQuantity As Decimal
    ''' <summary>
    ''' Ship-from-stock flag stored on the delivery line. Delete and Correct base stock returns on
    ''' it, whatever the checkbox shows now.
    ''' </summary>
    Private bDeliveryShipFromStock As Boolean
    ''' <summary>
    ''' Header state read with the delivery instruction. If this, bInstStartClear or
    ''' bInstInvoiceDone is set, sbrDataGuard locks item editing.
    ''' </summary>
    Private bDeliveryInstPrint As Boolean
    Private bInstStartClear As Boolean
    Private bInstInvoiceDone As Boolean
    ''' <summary>
    ''' Refreshed from the order instruction when an order is picked and again at Add by Order;
    ''' together with bSomeItemAtDelivery it decides whether Add by Order is allowed.
    ''' </summary>
    Private bOrderInstAllHaveStock As Boolean
    Private bSomeItemAtDelivery As Boolean
    ''' <summary>
    ''' True when the current order line already has a line on this delivery. sbrDataGuard then
    ''' offers Correct and Delete instead of Add, and quantity limits count the stored quantity.
    ''' </summary>
    Private bOrderInDelivery As Boolean
    Private bDeliveryClear As Boolean
    Private bInvoiceDone As Boolean
    ''' <summary>
    ''' When set, the chosen ship method filters grdCustomerOrder once a delivery exists, and the
    ''' ship box is locked while items can be edited.
    ''' </summary>
    Private bLockShip As Boolean
    Private bShipSameHQ As Boolean
    ''' <summary>
    ''' Default for the ship-from-stock checkbox, restored whenever a row has no stored line; always
    ''' False without the warehousing licence.
    ''' </summary>
    Private bOptionShipFromStock As Boolean
    ''' <summary>
    ''' Set from the current grid row; intangible items skip every stock check and stock movement,
    ''' and are added with the ship-from-stock flag False.
    ''' </summary>
    Private bIntangibleItem As Boolean
    Private bContainVariance As Boolean
    ''' <summary>
    ''' When set, the store date cannot fall before the product's last stock date, and it no longer
    ''' follows the delivery date.
    ''' </summary>
    Private bDateMustSequent As Boolean
    Private bWarehousingLic As Boolean
    ''' <summary>
    ''' Numbering settings read once in sbrApplyInitialize and passed to 取下交貨號碼 for each new
    ''' delivery number.
    ''' </summary>
    Private iPrefixLen As Short
    Private iDigitLen As Short
    Private iDeliveryNoLen As Short
    Private sProductQuantityFormat As String
    Private sUnitPriceFormat As String
    Private sDateFormat As String
    Private sFirstDeliveryNo As String
    ''' <summary>
    ''' False until Load has finished its first fill. While False, the grid, combo and checkbox
    ''' handlers and sbrDataGuard do nothing.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Set while the field filter resets the customer box, so the customer handlers skip the events
    ''' this raises.
    ''' </summary>
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    ''' <summary>
    ''' Set by a grid's CurrentCellChanged so the MouseUp from the same click does not copy the row
    ''' a second time.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' bReset, bToTextSub and bReadInstruction are set while batReset, the ToText routines and
    ''' instruction reads fill controls, so change handlers don't treat those values as user edits.
    ''' </summary>
    Private bReset As Boolean
    Private bToTextSub As Boolean
    ''' <summary>
    ''' User-edit flags: header fields and item fields. The Closing handler asks before discarding
    ''' either.
    ''' </summary>
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    ''' <summary>
    ''' Row variables reused by the loops in Remove, Add by Order and
    ''' sbrReadDataSet_DeliveryOrderGrid.
    ''' </summary>
    Private dsOrderProduct As DataSet
    Private dsDeliveryDetail As DataSet
    Private rwOrderProduct As DataRow
    Private rwDeliveryOrder As DataRow
    Private rwDeliveryDetail As DataRow
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Source of the connection settings, organization, employee, data period and options read
    ''' across the form.
    ''' </summary>
    Private MDI As New mdiBusinessSuite
#End Region

#Region "SBR Procedure"

    ''' <summary>
    ''' In design mode, shows the current IDs and two state flags in the title bar; otherwise it
    ''' does nothing.
    ''' </summary>
    Private Sub sbrVariable()
        If MDI.DESIGN Then
            Me.Text = "PrdID:" & iProductID & _
                      "  OrdID:" & iOrderID & _
                      "  DelInst:" & CInt(fcbDeliveryNo.SelectedValue) & _
                      "  DelID:" & iDeliveryID & _
                      "   OrdInDel:" & bOrderInDelivery & _
                      "  CO Have Stock:" & bOrderInstAllHaveStock
        End If
    End Sub

    ''' <summary>
    ''' Loads option values for the organization into fields and connects clsEagle and clsMDI. It
    ''' must run before sbrApplyConfig, which uses the date format, the number formats and
    ''' bShipSameHQ set here.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
            ' The option value becomes a .NET numeric format: a value of 2 gives "n2", so 1234.5
            ' displays as 1,234.50 under the current culture.
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", MDI.ORGANIZATION_ID)
            sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", MDI.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", MDI.ORGANIZATION_ID)
            bShipSameHQ = CType(.取選擇值("chkShipSameHQ", MDI.ORGANIZATION_ID), Boolean)
            bLockShip = CType(.取選擇值("chkLockShip", MDI.ORGANIZATION_ID), Boolean)
            bDateMustSequent = CType(.取選擇值("chkInventoryDateMustSequent", MDI.ORGANIZATION_ID), Boolean)
            ' A WarehousingLic value of 0 in the configuration table turns off the store date and
            ' the ship-from-stock choice; any other value turns them on.
            If CType(MDI.CONFIG_HASHTABLE("WarehousingLic"), Byte) = 0 Then
                bWarehousingLic = False
                dteProductStoreDate.Enabled = False
                chkShipFromStock.Enabled = False
            Else
                bWarehousingLic = True
            End If
        End With
        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
        With chkShipFromStock
            If bWarehousingLic Then
                ' With the licence, the checkbox starts at the ship-from-stock option and can only
                ' be changed when the lock option is off.
                bOptionShipFromStock = CType(clsEagle.取選擇值 _
                    ("chkShipFromStock", MDI.ORGANIZATION_ID), Boolean)
                .Enabled = Not CType(clsEagle.取選擇值 _
                    ("chkLockShipFromStock", MDI.ORGANIZATION_ID), Boolean)
            Else
                bOptionShipFromStock = False
                .Enabled = False
            End If
            .Checked = bOptionShipFromStock
        End With
    End Sub

    ''' <summary>
    ''' Connects each list and grid to the database and sets its filters. The lists load here; the
    ''' two grids load later, through the batReload routines called from Load.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDeliveryDate.CustomFormat = sDateFormat
        dteProductStoreDate.CustomFormat = sDateFormat
        With fcbShipMethod
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.ShipMethod
            ' With bShipSameHQ, ship methods are looked up under organization 0 instead of the
            ' current organization.
            If bShipSameHQ Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            End If
            .DisplayField = eField.ShipMethod
            .LoadDataSet()
        End With
        With fcbFieldWithCustomer
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.FieldName
            .FindByCompanyGroup = eCompanyGroup.Customer
            .FindByDisconMasters = eBoolean.False
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            .DisplayField = eField.FieldName
            .LoadDataSet()
        End With
        With fcbCustomerWithOrderUnPrint
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.CompanyNameBranch
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        With fcbOrderNo
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.SaleOrderNo
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByClear = eBoolean.False
            ' Both the order list and the delivery list are limited to dates inside the current
            ' data period.
            .FindFromDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .DisplayField = eField.SaleOrderNo
            .LoadDataSet()
            .ViewOrOrderInstIDZero = True
        End With
        With fcbDeliveryNo
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.DeliveryNo
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByPrint = eBoolean.False
            .FindFromDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .DisplayField = eField.DeliveryNo
            .LoadDataSet()
            .ViewOrDeliveryInstIDZero = True
        End With
        With fcbDeliveryAttention
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = eField.DeliveryAttention
            .濾PersonGroup = eCompanyGroup.Customer
            .DisplayField = eField.DeliveryAttention
            .LoadDataSet()
            .ViewOrPersonIDZero = True
        End With
        With grdCustomerOrder
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = EagleControlLibrary.CustomerOrderGrid.eGridStyle.DeliveryOrder_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .UnitPriceFormat = sUnitPriceFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByOrderClear = EagleControlLibrary.CustomerOrderGrid.eBoolean.No
            .FindFromOrderDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillOrderDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            ' The grid starts with -2 for payment and ship, the same ship value
            ' batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst sets when ship is not
            ' locked.
            .FindByPaymentID = -2
            .FindByShipID = -2
            .ShowColumn = EagleControlLibrary.CustomerOrderGrid.eGridStyle.DeliveryOrder_Auto
        End With
        With grdDeliveryOrder
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrder_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .UnitPriceFormat = sUnitPriceFormat
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindFromDeliveryDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillDeliveryDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .FindByPaymentID = -2
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrder_Auto
        End With
    End Sub

    ''' <summary>
    ''' Reads the numbering settings for "Delivery No" once per form load; btnNew uses them for each
    ''' number it requests.
    ''' </summary>
    Private Sub sbrApplyInitialize()
        With clsEagle
            .讀自動號碼("Delivery No", MDI.ORGANIZATION_ID)
            sFirstDeliveryNo = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            ' Total length of a delivery number: prefix 3 and digits 5 give 3 + 2 + 5 = 10.
            iDeliveryNoLen = .piPrefixLength + 2 + .piDigitLength
        End With
    End Sub

    ''' <summary>
    ''' Gives every control a tooltip by walking the control tree from the form.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets the tooltip from the help text stored for this form and control name, then recurses
    ''' into children when the control's exact type is listed in clsMDI.ContainerType; a subclass of
    ''' a listed type is not matched by Array.IndexOf.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

#End Region

#Region "Form Event"

    ''' <summary>
    ''' Setup order matters: options, then configuration, then numbering. Then the list filters are
    ''' set to -1, both grids load, bNotInitialize is set, and the rows are copied to fields.
    ''' </summary>
    Private Sub frmProductDeliveryOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        sbrApplyInitialize()

        If MDI.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
        fcbOrderNo.ViewByDeliveryCusIDMid = -1
        fcbDeliveryNo.ViewByCustomerID = -1
        fcbDeliveryAttention.ViewByCustomerIDMid = -1
        batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
        batReload_grdDeliveryOrderByDeliveryInst()
        ' Set before the ToText calls because sbrReadDataSet_DeliveryOrderGrid and sbrDataGuard do
        ' nothing until it is True.
        bNotInitialize = True
        sbrToText_DeliveryOrderGrid()
        sbrToText_CustomerOrderGrid()
        ' Copying the rows can trigger change handlers; clearing both flags here means the form
        ' opens with no pending edits.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        sbrVariable()
        fcbCustomerWithOrderUnPrint.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every close. The form's name is removed from MDI.FORM_OPEN_ARRAYLIST only on paths
    ''' that let the close go ahead.
    ''' </summary>
    Private Sub frmProductDeliveryOrder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        With clsEagle
            ' A selected delivery with no lines whose ID equals the value 取最後產品交貨指示證 returns
            ' cannot be left as it is: OK removes the header, Cancel keeps the form open.
            If fcbDeliveryNo.SelectedValue > 0 And _
               grdDeliveryOrder.VisibleRowCount = 0 And _
               fcbDeliveryNo.SelectedValue = .取最後產品交貨指示證(MDI.ORGANIZATION_ID) Then
                mbrOkCancel = MsgBox(.譯句子("DO No '") & fcbDeliveryNo.Text & .譯句子("' have no item, it must be Removed before exit!"), _
                                     MsgBoxStyle.OKCancel, .譯句子("Exit " & Me.Text))
                If mbrOkCancel = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    .除產品交貨指示(fcbDeliveryNo.SelectedValue, EagleClass.ePOP.ALL)
                    MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            Else
                ' Otherwise unsaved header or item edits ask for confirmation; No cancels the
                ' close.
                If bInstructionChanged Or bItemChanged Then
                    mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), _
                                      MsgBoxStyle.YesNo, .譯句子("Exit " & Me.Text))
                    If mbrYesNo = MsgBoxResult.No Then
                        e.Cancel = True
                    Else
                        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                    End If
                Else
                    MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
                End If
            End If
        End With
    End Sub

#End Region

#Region "Object Event"

    ''' <summary>
    ''' Runs only after initialization and when the grid is not in the middle of loading. It copies
    ''' the new row, re-guards and sets bCellChange so the following MouseUp does not repeat the
    ''' work.
    ''' </summary>
    Private Sub grdCustomerOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.CurrentCellChanged
        If grdCustomerOrder.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            sbrToText_CustomerOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' A click on the row that is already current raises no cell change, so MouseUp does the copy
    ''' then. bCellChange is cleared either way.
    ''' </summary>
    Private Sub grdCustomerOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomerOrder.MouseUp
        If Not bCellChange Then
            sbrToText_CustomerOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column layout after a resize, once the form is initialized.
    ''' </summary>
    Private Sub grdCustomerOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.SizeChanged
        With grdCustomerOrder
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.CustomerOrderGrid.eGridStyle.DeliveryOrder_Auto
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the customer-order grid, but the copy is skipped when the delivery has no
    ''' visible rows.
    ''' </summary>
    Private Sub grdDeliveryOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.CurrentCellChanged
        If grdDeliveryOrder.NotLoadDataSet And bNotInitialize Then
            bCellChange = True
            If grdDeliveryOrder.VisibleRowCount > 0 Then sbrToText_DeliveryOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdDeliveryOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDeliveryOrder.MouseUp
        If Not bCellChange Then
            If grdDeliveryOrder.VisibleRowCount > 0 Then sbrToText_DeliveryOrderGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdDeliveryOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.SizeChanged
        With grdDeliveryOrder
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrder_Auto
        End With
    End Sub

    ''' <summary>
    ''' Clears bCellChange when focus leaves either grid, so the next click in the other grid is not
    ''' skipped.
    ''' </summary>
    Private Sub grdCustomerDeliveryOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerOrder.Leave, grdDeliveryOrder.Leave
        bCellChange = False
    End Sub
#End Region

#Region "Instruction Event"

    ''' <summary>
    ''' Changing the field filter clears the customer choice, filters the customer list by the new
    ''' field, and resets the order, delivery and attention lists to -1.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If fcbFieldWithCustomer.NotSystemChange And bNotInitialize Then
            bFieldSelect = True
            With fcbCustomerWithOrderUnPrint
                ' Moves the customer box to its first entry before the filter changes. When a
                ' field is chosen, the selection is set to value 0 again after filtering.
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                If fcbFieldWithCustomer.SelectedValue > 0 Then .SelectedValue = 0
            End With
            batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
            sbrToText_CustomerOrderGrid()
            With fcbOrderNo
                .ViewByDeliveryCusIDMid = -1
            End With
            fcbDeliveryNo.ViewByCustomerID = -1
            fcbDeliveryAttention.ViewByCustomerIDMid = -1
            txtDeliveryAddress.ResetText()
            bFieldSelect = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for a user change, outside a field reset or instruction read. Choosing a customer
    ''' fills Deliver To with its name and makes it editable; clearing the choice empties it and
    ''' makes it read-only.
    ''' </summary>
    Private Sub fcbCustomerWithOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOrderUnPrint.SelectedIndexChanged
        If fcbCustomerWithOrderUnPrint.NotSystemChange And Not bFieldSelect And Not bReadInstruction And bNotInitialize Then
            With txtDeliveryTo
                If fcbCustomerWithOrderUnPrint.SelectedValue > 0 Then
                    .Text = fcbCustomerWithOrderUnPrint.Text
                    .ReadOnly = False
                Else
                    .ResetText()
                    .ReadOnly = True
                End If
            End With
            ' The order and delivery lists are filtered to this customer, or given -1 when none is
            ' chosen, and their selections go back to 0.
            With fcbOrderNo
                If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
                    .ViewByDeliveryCusIDMid = -1
                Else
                    .ViewByDeliveryCusIDMid = fcbCustomerWithOrderUnPrint.SelectedValue
                End If
                If bKeyUpEvent = False Then .SelectedValue = 0
            End With
            With fcbDeliveryNo
                If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = fcbCustomerWithOrderUnPrint.SelectedValue
                End If
                If bKeyUpEvent = False Then .SelectedValue = 0
            End With
            batView_fcbDeliveryAttention_GetDeliveryAddress_ByDeliveryCusID()
            batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
            sbrToText_CustomerOrderGrid()
            ' Clears the flag that this box's TextChanged handler sets, so picking a customer
            ' counts as selection and not as an edit.
            bInstructionChanged = False
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Typing in the customer box counts as a header edit.
    ''' </summary>
    Private Sub fcbCustomerWithOrderUnPrint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOrderUnPrint.TextChanged
        If fcbCustomerWithOrderUnPrint.NotSystemChange And Not bFieldSelect And bNotInitialize Then
            bInstructionChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the chosen order's instruction and copies its delivery details, with bReadInstruction
    ''' set so the target controls' handlers don't flag edits.
    ''' </summary>
    Private Sub fcbOrderNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbOrderNo.SelectedIndexChanged
        With fcbOrderNo
            If .NotSystemChange And bNotInitialize Then
                clsEagle.讀客戶訂單指示(.SelectedValue)
                bReadInstruction = True
                ' The ship method is copied only while the delivery has no lines, and Deliver To
                ' only when a delivery is selected.
                If grdDeliveryOrder.VisibleRowCount = 0 Then fcbShipMethod.SelectedValue = clsEagle.piShipID
                If fcbDeliveryNo.SelectedValue > 0 Then txtDeliveryTo.Text = clsEagle.psDeliveryTo
                With fcbDeliveryAttention
                    .SelectedValue = clsEagle.piDeliveryPerID
                    .Text = clsEagle.psDeliveryAttention
                End With
                txtDeliveryAddress.Text = clsEagle.ptDeliveryAddress
                bReadInstruction = False
                ' Refreshes the two flags that decide whether Add by Order is enabled for this
                ' order and delivery.
                bOrderInstAllHaveStock = clsEagle.查客戶訂單指示全有存貨(fcbOrderNo.SelectedValue, MDI.ORGANIZATION_ID)
                bSomeItemAtDelivery = clsEagle.查產品交貨指示有客戶訂單指示(fcbDeliveryNo.SelectedValue, fcbOrderNo.SelectedValue)
                batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                sbrToText_CustomerOrderGrid()
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the chosen delivery's header into the fields, with bReadInstruction set. Value 0
    ''' clears the ship method instead of using the instruction's value.
    ''' </summary>
    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        With fcbDeliveryNo
            If .NotSystemChange And bNotInitialize Then
                clsEagle.讀產品交貨指示(.SelectedValue)
                bReadInstruction = True
                If .SelectedValue = 0 Then
                    fcbShipMethod.SelectedValue = 0
                Else
                    fcbShipMethod.SelectedValue = clsEagle.piShipID
                End If
                dteDeliveryDate.Value = clsEagle.pyDeliveryDate
                fcbCustomerWithOrderUnPrint.Word = clsEagle.psDeliveryTo
                txtDeliveryTo.Text = clsEagle.psDeliveryTo
                With fcbDeliveryAttention
                    ' Person ID 0 means the attention is a free-text name, so the box is cleared
                    ' and the stored text shown; otherwise the person is selected.
                    If clsEagle.piDeliveryPerID = 0 Then
                        .ResetBox()
                        sDeliveryAttention = clsEagle.psDeliveryAttention
                        .Text = sDeliveryAttention
                    Else
                        .SelectedValue = clsEagle.piDeliveryPerID
                    End If
                End With
                txtDeliveryAddress.Text = clsEagle.ptDeliveryAddress
                txtDeliveryRemark.Text = clsEagle.ptDeliveryRemark
                ' The print, clear and invoice states read here decide whether sbrDataGuard allows
                ' editing.
                bDeliveryInstPrint = clsEagle.pbDeliveryInstPrint
                bInstStartClear = clsEagle.查產品交貨指示_已開始簽收(.SelectedValue)
                bInstInvoiceDone = clsEagle.pbInstInvoiceDone
                bReadInstruction = False
                batReload_grdDeliveryOrderByDeliveryInst()
                If grdDeliveryOrder.VisibleRowCount > 0 Then sbrToText_DeliveryOrderGrid()
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    Private Sub fcbDeliveryNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbDeliveryNo.KeyUp

    End Sub

#End Region

#Region "Common Object Event"

    ''' <summary>
    ''' Changing the ship method reloads the order grid, since the ship filter uses it when
    ''' bLockShip is set and a delivery is chosen.
    ''' </summary>
    Private Sub fcbShipMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbShipMethod.SelectedIndexChanged
        With fcbShipMethod
            If .NotSystemChange And bNotInitialize And Not bReset And _
               Not bToTextSub And Not bReadInstruction Then
                batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                sbrToText_CustomerOrderGrid()
                sbrDataGuard()
                sbrVariable()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles both typing and selection. sDeliveryAttention keeps the box's text so New and Update
    ''' send the typed name with the selected ID.
    ''' </summary>
    Private Sub fcbDeliveryAttention_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryAttention.TextChanged, fcbDeliveryAttention.SelectedIndexChanged
        With fcbDeliveryAttention
            If .NotSystemChange And bNotInitialize And Not bToTextSub Then
                sDeliveryAttention = .Text
                If Not bReset And Not bToTextSub And Not bReadInstruction Then
                    bInstructionChanged = True
                End If
            End If
        End With
    End Sub

    Private Sub chkShipFromStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShipFromStock.CheckedChanged
        ' The delivery date picker follows the checkbox. The sbrDataGuard call below may set its
        ' state again.
        If chkShipFromStock.Checked Then
            dteDeliveryDate.Enabled = True
        Else
            dteDeliveryDate.Enabled = False
        End If
        ' Recomputes the quantity limit under the new ship-from-stock choice, with the same rules
        ' as sbrToText_CustomerOrderGrid. Only tangible items shipped from stock are capped by
        ' stock.
        If bNotInitialize And Not bReset Then
            With grdCustomerOrder
                If .VisibleRowCount > 0 Then
                    If chkShipFromStock.Checked And Not bIntangibleItem Then
                        If dProductBalance >= .pdOrderBalance Then
                            If bOrderInDelivery Then
                                numDeliveryQuantity.NumberMax = dDeliveryQuantity + .pdOrderBalance
                                numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                            Else
                                numDeliveryQuantity.NumberMax = .pdOrderBalance
                                numDeliveryQuantity.Digit = Strings.Format(.pdOrderBalance, sProductQuantityFormat)
                            End If
                        Else
                            If bOrderInDelivery Then
                                numDeliveryQuantity.NumberMax = dDeliveryQuantity + dProductBalance
                                numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                            Else
                                numDeliveryQuantity.NumberMax = dProductBalance
                                numDeliveryQuantity.Digit = Strings.Format(dProductBalance, sProductQuantityFormat)
                            End If
                        End If
                    Else
                        If bOrderInDelivery Then
                            numDeliveryQuantity.NumberMax = dDeliveryQuantity + .pdOrderBalance
                            numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                        Else
                            numDeliveryQuantity.NumberMax = .pdOrderBalance
                            numDeliveryQuantity.Digit = Strings.Format(.pdOrderBalance, sProductQuantityFormat)
                        End If
                    End If
                End If
                ' Changing the checkbox counts as an item edit even when no delivery is selected.
                bItemChanged = True
                sbrDataGuard()
                sbrVariable()
            End With
        End If
    End Sub

    ''' <summary>
    ''' A user change of delivery date also moves the store date, unless dates must be sequential,
    ''' and marks the header as edited.
    ''' </summary>
    Private Sub dteDeliveryDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDeliveryDate.ValueChanged
        With dteDeliveryDate
            If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
                If Not bDateMustSequent Then
                    dteProductStoreDate.Value = .Value.Date
                End If
                bInstructionChanged = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keeps dQuantityOut at typed minus stored (stored 10, typed 14 gives 4) for the Correct check
    ''' in sbrDataGuard; non-numeric text leaves it unchanged. The guard runs on every keystroke.
    ''' </summary>
    Private Sub numDeliveryQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numDeliveryQuantity.TextChanged
        With numDeliveryQuantity
            If bNotInitialize And Not bReset And Not bToTextSub Then
                If .IsNumber Then dQuantityOut = CType(.Text, Decimal) - dDeliveryQuantity
                ' Editing the quantity only counts as an item edit when a delivery is selected.
                If fcbDeliveryNo.SelectedValue > 0 Then bItemChanged = True
                sbrDataGuard()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reformats the quantity with the product format when focus leaves, so "5" becomes "5.00"
    ''' under "n2".
    ''' </summary>
    Private Sub numDeliveryQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numDeliveryQuantity.LostFocus
        With numDeliveryQuantity
            If .IsNumber Then .Text = Strings.Format(CType(.Text, Decimal), sProductQuantityFormat)
        End With
    End Sub

    ''' <summary>
    ''' User edits of Deliver To, the address or the remark mark the header as changed.
    ''' </summary>
    Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeliveryTo.TextChanged, txtDeliveryAddress.TextChanged, txtDeliveryRemark.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
            bInstructionChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Store-date and note edits are item edits only while a delivery is selected.
    ''' </summary>
    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteProductStoreDate.ValueChanged, txtDeliveryNote.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            If fcbDeliveryNo.SelectedValue > 0 AndAlso fcbDeliveryNo.SelectedValue > 0 Then
                bItemChanged = True
            End If
        End If
    End Sub

#End Region

#Region "Menu Item Event"

    ''' <summary>
    ''' Opens the label editor for this form. When a new text comes back, the affected controls are
    ''' retranslated; on reverse, both grid layouts and the whole form are retranslated too.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
                If .rbReverse Then
                    grdCustomerOrder.ShowColumn = EagleControlLibrary.CustomerOrderGrid.eGridStyle.DeliveryOrder_Auto
                    grdDeliveryOrder.ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrder_Auto
                    clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows help with the current state. The product name comes from the delivery grid unless that
    ''' is empty, and each status panel's tooltip names the rule the state blocks.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .pnlName
                If grdDeliveryOrder.psProductNameNo = "" Then
                    .Text = grdCustomerOrder.psProductNameNo
                Else
                    .Text = grdDeliveryOrder.psProductNameNo
                End If
            End With
            With .pnlStatus1
                If bOrderInstAllHaveStock Then
                    .Text = clsEagle.譯句子("All Item have stock")
                Else
                    .Text = clsEagle.譯句子("Some Item lack stock")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Add by CO if some Item lack stock (when Ship-From-Stock")
            End With
            With .pnlStatus2
                If bSomeItemAtDelivery Then
                    .Text = clsEagle.譯句子("Some Item Added")
                Else
                    .Text = clsEagle.譯句子("No Item Add")
                End If
                .ToolTipText = clsEagle.譯句子("Can't Add by CO if some Item Added")
            End With
            ' The three delivery-state panels are filled only when the delivery has lines.
            If grdDeliveryOrder.VisibleRowCount > 0 Then
                With .pnlStatus3
                    If bDeliveryInstPrint Then
                        .Text = clsEagle.譯句子("DO Printed")
                    Else
                        .Text = clsEagle.譯句子("DO not yet print")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Printed")
                End With
                With .pnlStatus4
                    If bInstStartClear Then
                        .Text = clsEagle.譯句子("DO start Cleared")
                    Else
                        .Text = clsEagle.譯句子("DO not clear")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if start Cleared")
                End With
                With .pnlStatus5
                    If bInvoiceDone Then
                        .Text = clsEagle.譯句子("Item Invoiced")
                    Else
                        .Text = clsEagle.譯句子("Item not invoice")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Edit if Invoiced")
                End With
            End If
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "Main Code"


    ''' <summary>
    ''' Returns the form to a blank header with no selection. bReset is held for the whole routine
    ''' so the change handlers and sbrDataGuard skip the updates it causes.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iOrderID = 0
        iOrderInstID = 0
        iDeliveryID = 0
        iProductID = 0
        sDeliveryAttention = ""
        With dteDeliveryDate
            ' Keeps the date at or above the picker's MinDate, since a DateTimePicker rejects a
            ' value below it.
            If Today > .MinDate Then
                .Value = Today
            Else
                .Value = .MinDate
            End If
        End With
        fcbShipMethod.SelectedValue = 0
        txtDeliveryTo.ResetText()
        txtDeliveryAddress.ResetText()
        txtDeliveryRemark.ResetText()
        With fcbCustomerWithOrderUnPrint
            .LoadDataSet()
            .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
            .ResetBox()
        End With
        With fcbOrderNo
            .ViewByDeliveryCusIDMid = -1
        End With
        With fcbDeliveryNo
            .ViewByCustomerID = -1
        End With
        With fcbDeliveryAttention
            .ViewByCustomerIDMid = -1
            .ResetBox()
        End With
        With numDeliveryQuantity
            ' Lifts the quantity limit back to a very large value until a row sets a real one.
            .NumberMax = 9999999999999999.99D
            .Digit = Strings.Format(0, sProductQuantityFormat)
        End With
        batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
        batReload_grdDeliveryOrderByDeliveryInst()
        sbrToText_DeliveryOrderGrid()
        sbrToText_CustomerOrderGrid()
        ' The state flags are cleared after the ToText calls, since those calls can set
        ' bOrderInDelivery and related flags from the reloaded grids.
        bDeliveryInstPrint = False
        bInstStartClear = False
        bInstInvoiceDone = False
        bOrderInstAllHaveStock = False
        bSomeItemAtDelivery = False
        bOrderInDelivery = False
        bDeliveryClear = False
        bInvoiceDone = False
        bContainVariance = False
        bInstructionChanged = False
        bItemChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' Filters the order grid by the chosen customer, or -1 when none. With bLockShip and a
    ''' delivery chosen, it also filters by ship method; otherwise ship uses -2.
    ''' </summary>
    Private Sub batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
        With grdCustomerOrder
            If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
                .FindByDeliveryCusID = -1
                .FindByShipID = -1
            Else
                .FindByDeliveryCusID = fcbCustomerWithOrderUnPrint.SelectedValue
                If bLockShip And fcbDeliveryNo.SelectedValue > 0 Then
                    .FindByShipID = CShort(fcbShipMethod.SelectedValue)
                Else
                    .FindByShipID = -2
                End If
            End If
            ' Loads first, then applies the order-instruction view from the order list's current
            ' selection.
            .LoadCustomerOrder()
            .ViewByOrderInstID = fcbOrderNo.SelectedValue
        End With

    End Sub

    ''' <summary>
    ''' Loads the lines of the selected delivery; with none selected the grid is given -1.
    ''' </summary>
    Private Sub batReload_grdDeliveryOrderByDeliveryInst()
        With grdDeliveryOrder
            If fcbDeliveryNo.SelectedValue = 0 Then
                .FindByDeliveryInstID = -1
            Else
                .FindByDeliveryInstID = fcbDeliveryNo.SelectedValue
            End If
            .LoadDeliveryOrder()
        End With
    End Sub

    ''' <summary>
    ''' Filters the attention list to the customer and resets its choice, then fills the address
    ''' from 取客戶通信處, or clears it when no customer is chosen.
    ''' </summary>
    Private Sub batView_fcbDeliveryAttention_GetDeliveryAddress_ByDeliveryCusID()
        With fcbDeliveryAttention
            If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
                .ViewByCustomerIDMid = -1
            Else
                .ViewByCustomerIDMid = fcbCustomerWithOrderUnPrint.SelectedValue
            End If
            If bKeyUpEvent = False Then .SelectedValue = 0
        End With
        If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
            txtDeliveryAddress.ResetText()
        Else
            txtDeliveryAddress.Text = clsEagle.取客戶通信處(fcbCustomerWithOrderUnPrint.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the order list after item changes, keeps its customer filter, and sets its
    ''' selection back to 0.
    ''' </summary>
    Private Sub batReload_fcbOrderNo_ViewDeliveryCusID()
        With fcbOrderNo
            .LoadDataSet()
            If fcbCustomerWithOrderUnPrint.SelectedValue = 0 Then
                .ViewByDeliveryCusIDMid = -1
            Else
                .ViewByDeliveryCusIDMid = fcbCustomerWithOrderUnPrint.SelectedValue
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Leaves the current delivery for a blank form.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        fcbCustomerWithOrderUnPrint.Focus()
    End Sub

    ''' <summary>
    ''' Requests the next delivery number and tries to create the header with it, repeating while
    ''' clsEagle reports the number already exists, up to 300 attempts.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With clsEagle
            iCountAdd = 0
            Do
                iCountAdd += 1
                sDeliveryNo = .取下交貨號碼(MDI.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstDeliveryNo)
                fcbDeliveryNo.Text = sDeliveryNo
                .新產品交貨指示(fcbCustomerWithOrderUnPrint.SelectedValue, _
                                fcbShipMethod.SelectedValue, _
                                MDI.EMPLOYEE_ID, _
                                MDI.ORGANIZATION_ID, _
                                sDeliveryNo, _
                                dteDeliveryDate.Value, _
                                fcbDeliveryAttention.SelectedValue, _
                                sDeliveryAttention, _
                                txtDeliveryTo.Text, _
                                txtDeliveryAddress.Text, _
                                txtDeliveryRemark.Text, EagleClass.ePOP.NONE)
            Loop Until Not .pbExist Or iCountAdd = 300
            ' Reaching 300 attempts shows an error, but the pbSuccess check below still decides
            ' whether the form moves on.
            If iCountAdd = 300 Then
                MsgBox(.譯句子("Error when attempt to create Delivery Order No"))
            End If
            ' On success the delivery list reloads and selects the new header, and focus moves to
            ' the order grid for adding lines.
            If .pbSuccess Then
                With fcbDeliveryNo
                    .LoadDataSet()
                    .SelectedValue = clsEagle.piDeliveryInstID
                End With
                batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                sbrToText_CustomerOrderGrid()
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdCustomerOrder.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the header fields back to the selected delivery; only a successful write clears the
    ''' header-edit flag.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        With clsEagle
            .更產品交貨指示(fcbDeliveryNo.SelectedValue, _
                            fcbShipMethod.SelectedValue, _
                            MDI.EMPLOYEE_ID, _
                            dteDeliveryDate.Value, _
                            fcbDeliveryAttention.SelectedValue, _
                            sDeliveryAttention, _
                            txtDeliveryTo.Text, _
                            txtDeliveryAddress.Text, _
                            txtDeliveryRemark.Text, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                bInstructionChanged = False
                sbrDataGuard()
                sbrVariable()
                grdCustomerOrder.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, each line returned by 選產品交貨_未發票 is deleted, with stock returned for
    ''' lines shipped from stock. The header is removed only if the delivery has no lines after
    ''' reloading.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("DO No '") & fcbDeliveryNo.Text & .譯句子("' will be Removed permanently!"), _
                                 MsgBoxStyle.OKCancel, .譯句子("Remove Delivery Order"))
            If mbrOkCancel = MsgBoxResult.OK Then
                If grdDeliveryOrder.VisibleRowCount > 0 Then
                    dsDeliveryDetail = .選產品交貨_未發票(fcbDeliveryNo.SelectedValue)
                    For Each rwDeliveryDetail In dsDeliveryDetail.Tables("dtDeliveryOrder_Value").Rows
                        .刪產品交貨(rwDeliveryDetail.Item("DeliveryID"), EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            ' The stored ShipFromStock value of each row decides the return, and
                            ' the quantity goes in the fifth argument, as in Delete.
                            If rwDeliveryDetail.Item("ShipFromStock") Then
                                .增產品貨倉(rwDeliveryDetail.Item("ProductID"), _
                                            MDI.EMPLOYEE_ID, _
                                            MDI.ORGANIZATION_ID, _
                                            dteProductStoreDate.Value, _
                                            rwDeliveryDetail.Item("DeliveryQuantity"), _
                                            0, _
                                            fcbDeliveryNo.Text, _
                                            "D/O Cancel", _
                                            bDateMustSequent, EagleClass.ePOP.ALL)
                            End If
                            ' For each deleted line, the instruction is marked using the result of
                            ' 查客戶訂單指示已開始交貨, and the order and instruction are checked again.
                            .標客戶訂單指示已列印(rwDeliveryDetail.Item("OrderInstID"), clsEagle.查客戶訂單指示已開始交貨(rwDeliveryDetail.Item("OrderInstID")))
                            .驗客戶訂單已清完(rwDeliveryDetail.Item("OrderID"), rwDeliveryDetail.Item("ProductTolerance"))
                            .驗客戶訂單指示已清完(rwDeliveryDetail.Item("OrderInstID"))
                        End If
                    Next
                End If
                batReload_fcbOrderNo_ViewDeliveryCusID()
                batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                sbrToText_CustomerOrderGrid()
                batReload_grdDeliveryOrderByDeliveryInst()
                If grdDeliveryOrder.VisibleRowCount > 0 Then sbrToText_DeliveryOrderGrid()
                ' A delivery with lines left after the loop keeps its header.
                If grdDeliveryOrder.VisibleRowCount = 0 Then
                    ' When the ID is below the value 取最後產品交貨指示證 returns, removing it leaves a gap
                    ' in numbering, so the user must confirm; otherwise removal goes ahead without
                    ' asking.
                    If fcbDeliveryNo.SelectedValue < .取最後產品交貨指示證(MDI.ORGANIZATION_ID) Then
                        mbrYesNo = MsgBox(.譯句子("Remove '") & fcbDeliveryNo.Text & "' will cause inconsecutive. It is recommended to reserve this number for future use." _
                                          & vbCrLf & .譯句子("Remove anyway?"), MsgBoxStyle.YesNo, .譯句子("Remove Delivery Order"))
                    Else
                        mbrYesNo = MsgBoxResult.Yes
                    End If
                    If mbrYesNo = MsgBoxResult.Yes Then
                        .除產品交貨指示(fcbDeliveryNo.SelectedValue, EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            fcbDeliveryNo.LoadDataSet()
                            batReset()
                        End If
                    End If
                End If
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                fcbCustomerWithOrderUnPrint.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds the current order line to the delivery with the typed quantity. Stock is fetched again
    ''' at click time, and a tangible item shipped from stock cannot exceed it: stock 30 with 40
    ''' typed is refused.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            dProductBalance = clsEagle.取產品存貨(iProductID, MDI.ORGANIZATION_ID)
            If chkShipFromStock.Checked And Not bIntangibleItem And CType(numDeliveryQuantity.Text, Decimal) > dProductBalance Then
                MsgBox(.譯句子("Insufficient Stock Delivery."), MsgBoxStyle.OKOnly, .譯句子("Add Delivery Item"))
            Else
                ' An intangible item is always added with ship-from-stock False, whatever the
                ' checkbox shows.
                If bIntangibleItem Then
                    .增產品交貨(fcbDeliveryNo.SelectedValue, _
                                iOrderID, _
                                iProductID, _
                                MDI.ORGANIZATION_ID, _
                                CType(numDeliveryQuantity.Text, Decimal), _
                                txtDeliveryNote.Text, _
                                False, EagleClass.ePOP.ALL)
                Else
                    .增產品交貨(fcbDeliveryNo.SelectedValue, _
                                iOrderID, _
                                iProductID, _
                                MDI.ORGANIZATION_ID, _
                                CType(numDeliveryQuantity.Text, Decimal), _
                                txtDeliveryNote.Text, _
                                chkShipFromStock.Checked, EagleClass.ePOP.ALL)
                End If
                If .pbSuccess Then
                    ' A line shipped from stock sends its quantity out through the sixth argument
                    ' of 增產品貨倉.
                    If chkShipFromStock.Checked And Not bIntangibleItem Then
                        .增產品貨倉(iProductID, _
                                    MDI.EMPLOYEE_ID, _
                                    MDI.ORGANIZATION_ID, _
                                    dteProductStoreDate.Value, _
                                    0, _
                                    CType(numDeliveryQuantity.Text, Decimal), _
                                    fcbDeliveryNo.Text, _
                                    .譯句子("Ship From Stock"), _
                                    bDateMustSequent, EagleClass.ePOP.ALL)
                    End If
                    ' After adding, the instruction is marked with True and the order and
                    ' instruction are checked for completion, before any list reloads.
                    .標客戶訂單指示已列印(iOrderInstID, True)
                    .驗客戶訂單已清完(iOrderID, cProductTolerance)
                    .驗客戶訂單指示已清完(iOrderInstID)
                    batReload_fcbOrderNo_ViewDeliveryCusID()
                    batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                    sbrToText_CustomerOrderGrid()
                    batReload_grdDeliveryOrderByDeliveryInst()
                    With grdDeliveryOrder
                        ' Moves to the last delivery row, where the new line is expected, before
                        ' copying it to the fields.
                        If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                    End With
                    sbrToText_DeliveryOrderGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdCustomerOrder.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds every open line of the chosen order in one step, each with its OrderBalance as
    ''' quantity. Both flags are queried again at click time instead of using the values cached when
    ''' the order was picked.
    ''' </summary>
    Private Sub btnAddByOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddByOrder.Click
        With clsEagle
            bOrderInstAllHaveStock = .查客戶訂單指示全有存貨(fcbOrderNo.SelectedValue, MDI.ORGANIZATION_ID)
            bSomeItemAtDelivery = .查產品交貨指示有客戶訂單指示(fcbDeliveryNo.SelectedValue, fcbOrderNo.SelectedValue)
            ' And binds tighter than Or, so this refuses when shipping from stock while some item
            ' lacks stock, or when any of the order's items is already on this delivery.
            If chkShipFromStock.Checked And Not bOrderInstAllHaveStock Or bSomeItemAtDelivery Then
                MsgBox(.譯句子("Insufficient Stock Delivery or some Order Item had added."), MsgBoxStyle.OKOnly, .譯句子("Add By Delivery Order"))
            Else
                ' The checkbox state is passed to the query, so the rows returned can differ
                ' between shipping from stock and not.
                dsOrderProduct = .選客戶訂單全有存貨_沒清完(fcbOrderNo.SelectedValue, MDI.ORGANIZATION_ID, chkShipFromStock.Checked)
                For Each rwOrderProduct In dsOrderProduct.Tables("dtOrderProductIDBalance").Rows
                    If rwOrderProduct.Item("IntangibleItem") Then
                        .增產品交貨(fcbDeliveryNo.SelectedValue, _
                                    rwOrderProduct.Item("OrderID"), _
                                    rwOrderProduct.Item("ProductID"), _
                                    MDI.ORGANIZATION_ID, _
                                    rwOrderProduct.Item("OrderBalance"), _
                                    "", _
                                    False, EagleClass.ePOP.ALL)
                    Else
                        .增產品交貨(fcbDeliveryNo.SelectedValue, _
                                    rwOrderProduct.Item("OrderID"), _
                                    rwOrderProduct.Item("ProductID"), _
                                    MDI.ORGANIZATION_ID, _
                                    rwOrderProduct.Item("OrderBalance"), _
                                    "", _
                                    chkShipFromStock.Checked, EagleClass.ePOP.ALL)
                    End If
                    If .pbSuccess Then
                        ' Only tangible rows move stock, each sending its OrderBalance out through
                        ' the sixth argument.
                        If chkShipFromStock.Checked And Not CBool(rwOrderProduct.Item("IntangibleItem")) Then
                            .增產品貨倉(rwOrderProduct.Item("ProductID"), _
                                        MDI.EMPLOYEE_ID, _
                                        MDI.ORGANIZATION_ID, _
                                        dteProductStoreDate.Value, _
                                        0, _
                                        rwOrderProduct.Item("OrderBalance"), _
                                        fcbDeliveryNo.Text, _
                                        .譯句子("Ship From Stock"), _
                                        bDateMustSequent, EagleClass.ePOP.ALL)
                        End If
                        .驗客戶訂單已清完(rwOrderProduct.Item("OrderID"), rwOrderProduct.Item("ProductTolerance"))
                    End If
                Next
                ' The instruction-level mark and check run once after the loop, while each row's
                ' order is checked inside it.
                .標客戶訂單指示已列印(fcbOrderNo.SelectedValue, True)
                .驗客戶訂單指示已清完(fcbOrderNo.SelectedValue)
                batReload_fcbOrderNo_ViewDeliveryCusID()
                batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                sbrToText_CustomerOrderGrid()
                batReload_grdDeliveryOrderByDeliveryInst()
                With grdDeliveryOrder
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                sbrToText_DeliveryOrderGrid()
                bItemChanged = False
                sbrDataGuard()
                sbrVariable()
                btnPrint.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Changes the quantity, note and stock flag of the current delivery line. Stock is fetched
    ''' again at click time for the check below.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            dProductBalance = .取產品存貨(iProductID, MDI.ORGANIZATION_ID)
            ' The new quantity goes out of stock when shipped from stock, and the stored quantity
            ' comes back when it was. Only the increase must be covered by stock, so a lowered
            ' quantity passes at any stock level.
            dQuantityOut = If(chkShipFromStock.Checked And Not bIntangibleItem, CType(numDeliveryQuantity.Text, Decimal), 0D) - If(bDeliveryShipFromStock, dDeliveryQuantity, 0D)
            If chkShipFromStock.Checked And Not bIntangibleItem And dQuantityOut > dProductBalance Then
                MsgBox(.譯句子("Insufficient Stock for Increase Delivery Quantity."), MsgBoxStyle.OKOnly, .譯句子("Correct Delivery Item"))
            Else
                If bIntangibleItem Then
                    .改產品交貨(iDeliveryID, _
                                iOrderID, _
                                iProductID, _
                                MDI.ORGANIZATION_ID, _
                                CType(numDeliveryQuantity.Text, Decimal), _
                                txtDeliveryNote.Text, _
                                False, EagleClass.ePOP.ALL)
                Else
                    .改產品交貨(iDeliveryID, _
                                iOrderID, _
                                iProductID, _
                                MDI.ORGANIZATION_ID, _
                                CType(numDeliveryQuantity.Text, Decimal), _
                                txtDeliveryNote.Text, _
                                chkShipFromStock.Checked, EagleClass.ePOP.ALL)
                End If
                If .pbSuccess Then
                    ' dQuantityOut is the change in stock. Stored 10 and new 14, both from stock,
                    ' gives 4, sent out through the sixth argument. New 7 gives -3, taken back as
                    ' 3 through the fifth argument. A zero change touches no stock.
                    If dQuantityOut <> 0 Then
                        If dQuantityOut > 0 Then
                            .增產品貨倉(iProductID, _
                                        MDI.EMPLOYEE_ID, _
                                        MDI.ORGANIZATION_ID, _
                                        dteProductStoreDate.Value, _
                                        0, _
                                        dQuantityOut, _
                                        fcbDeliveryNo.Text, _
                                        .譯句子("D/O amendment"), _
                                        bDateMustSequent, EagleClass.ePOP.ALL)
                        Else
                            .增產品貨倉(iProductID, _
                                        MDI.EMPLOYEE_ID, _
                                        MDI.ORGANIZATION_ID, _
                                        dteProductStoreDate.Value, _
                                        Math.Abs(dQuantityOut), _
                                        0, _
                                        fcbDeliveryNo.Text, _
                                        .譯句子("D/O amendment"), _
                                        bDateMustSequent, EagleClass.ePOP.ALL)
                        End If
                    End If
                    .驗客戶訂單已清完(iOrderID, cProductTolerance)
                    .驗客戶訂單指示已清完(iOrderInstID)
                    batReload_fcbOrderNo_ViewDeliveryCusID()
                    batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                    sbrToText_CustomerOrderGrid()
                    batReload_grdDeliveryOrderByDeliveryInst()
                    With grdDeliveryOrder
                        ' Keeps the cursor near the row that was edited after reloading, bounded
                        ' by the last row index.
                        If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                    End With
                    sbrToText_DeliveryOrderGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdCustomerOrder.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the current delivery line after confirmation, then returns its stock and rechecks
    ''' the order and instruction.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox(.譯句子("DO No: ") & grdDeliveryOrder.psDeliveryNo & _
                           vbCr & pnlProductNameNo.Text & _
                           vbCr & .譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Delivery Item"))
            If mbrOkCancel = vbOK Then
                .刪產品交貨(iDeliveryID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' The line's stored flag and quantity decide what is returned, not the checkbox
                    ' or whatever is typed in the quantity box.
                    If bDeliveryShipFromStock And Not bIntangibleItem Then
                        .增產品貨倉(iProductID, _
                                    MDI.EMPLOYEE_ID, _
                                    MDI.ORGANIZATION_ID, _
                                    dteProductStoreDate.Value, _
                                    dDeliveryQuantity, _
                                    0, _
                                    fcbDeliveryNo.Text, _
                                    "D/O Cancel", _
                                    bDateMustSequent, EagleClass.ePOP.ALL)
                    End If
                    ' The instruction is marked using the result of 查客戶訂單指示已開始交貨, which can differ
                    ' from the True that Add sets.
                    .標客戶訂單指示已列印(iOrderInstID, .查客戶訂單指示已開始交貨(iOrderInstID))
                    .驗客戶訂單已清完(iOrderID, cProductTolerance)
                    .驗客戶訂單指示已清完(iOrderInstID)
                    batReload_fcbOrderNo_ViewDeliveryCusID()
                    batReloadView_grdCustomerOrderByCustomerShip_ViewOrderInst()
                    sbrToText_CustomerOrderGrid()
                    batReload_grdDeliveryOrderByDeliveryInst()
                    If grdDeliveryOrder.VisibleRowCount > 0 Then sbrToText_DeliveryOrderGrid()
                    bItemChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdCustomerOrder.Focus()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the print sheet for this customer, delivery and attention, with its selectors and
    ''' state options disabled so only this delivery can be printed.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim frmDeliveryOrderSheet As New frmDeliveryOrderSheet
        With frmDeliveryOrderSheet
            .Icon = Me.Icon
            .Text = clsEagle.譯句子("Delivery Order for ") & fcbDeliveryNo.Text
            .riCustomerID = CType(fcbCustomerWithOrderUnPrint.SelectedValue, Integer)
            .riDeliveryInstID = CType(fcbDeliveryNo.SelectedValue, Integer)
            .riDeliveryPerID = fcbDeliveryAttention.SelectedValue
            .fcbCustomerWithDelivery.Enabled = False
            .fcbDeliveryNo.Enabled = False
            .aynDeliveryPrint.Enabled = False
            .aynDeliveryClear.Enabled = False
            .ShowDialog()
        End With
        ' Only a confirmed print sets the printed flag and reloads the lines, which puts
        ' sbrDataGuard into its locked state.
        If frmDeliveryOrderSheet.rbPrinted Then
            bDeliveryInstPrint = True
            batReload_grdDeliveryOrderByDeliveryInst()
            With grdDeliveryOrder
                If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
            End With
            sbrToText_DeliveryOrderGrid()
        End If
        ' Reads the header again and, when it has no attention person, puts the stored free-text
        ' name back into the attention box.
        With clsEagle
            .讀產品交貨指示(CType(fcbDeliveryNo.SelectedValue, Integer))
            With fcbDeliveryAttention
                If clsEagle.piDeliveryPerID = 0 Then
                    .ResetBox()
                    sDeliveryAttention = clsEagle.psDeliveryAttention
                    .Text = sDeliveryAttention
                End If
            End With
        End With
        ' The edit flags are cleared after the code-driven changes above so closing does not
        ' prompt for them.
        bInstructionChanged = False
        bItemChanged = False
        sbrDataGuard()
        btnNext.Focus()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        MyClass.Close()
    End Sub

#End Region

#Region "Utility Sub Procedure"

    ''' <summary>
    ''' Copies the current customer-order row into variables and fields, then finds the matching
    ''' delivery line and sets the quantity limit. bToTextSub is held throughout so the handlers of
    ''' the controls it sets don't flag edits.
    ''' </summary>
    Private Sub sbrToText_CustomerOrderGrid()
        bToTextSub = True
        With grdCustomerOrder
            ' TransferToVariable fills the grid's p-prefixed properties from its current row;
            ' everything below reads them.
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Order No: ") & .psOrderNo & clsEagle.譯句子(" Order Date: ") & .pyOrderDate
            iOrderID = .piOrderID
            iOrderInstID = .piOrderInstID
            iProductID = .piProductID
            cProductTolerance = .pcProductTolerance
            ' Only while neither an order nor a delivery is chosen do the row's delivery details
            ' fill the header fields.
            If .VisibleRowCount > 0 And fcbOrderNo.SelectedValue = 0 And fcbDeliveryNo.SelectedValue = 0 Then
                If bLockShip Then
                    fcbShipMethod.SelectedValue = .piShipID
                End If
                fcbDeliveryAttention.SelectedValue = .piDeliveryPerID
                sDeliveryAttention = .psDeliveryAttention
                fcbDeliveryAttention.Text = sDeliveryAttention
                txtDeliveryTo.Text = .psDeliveryTo
                txtDeliveryAddress.Text = .ptDeliveryAddress
            End If
            ' With sequential dates, the store date cannot be earlier than the product's last
            ' stock date; otherwise the earliest date is fixed and the store date follows the
            ' delivery date.
            If bDateMustSequent Then
                dteProductStoreDate.MinDate = clsEagle.取產品貨倉_最後存貨日(iProductID, MDI.ORGANIZATION_ID)
            Else
                dteProductStoreDate.MinDate = #1/1/2000#
                dteProductStoreDate.Value = dteDeliveryDate.Value
            End If
            bIntangibleItem = .pbIntangibleItem
            ' The checkbox first goes back to the default; sbrReadDataSet_DeliveryOrderGrid then
            ' overrides it with the stored flag if this order line is already on the delivery.
            If bWarehousingLic Then chkShipFromStock.Checked = bOptionShipFromStock
            ' Must run after iOrderID is set above, since it matches delivery rows by that ID.
            sbrReadDataSet_DeliveryOrderGrid()

            'Limit the Delivering Quantity That Can't Delivery Over 
            'The Delivery Balance
            If .VisibleRowCount > 0 Then
                dProductBalance = clsEagle.取產品存貨(iProductID, MDI.ORGANIZATION_ID)
                ' With order balance 50 and stock 30, shipping from stock, a new line is capped at
                ' 30 and starts at 30; if 10 is already stored, the cap is 10 + 30 = 40 and the
                ' box shows 10. With stock 80 the caps are 50 and 60. Without stock, only the
                ' balance limits the quantity.
                If chkShipFromStock.Checked And Not bIntangibleItem Then
                    If dProductBalance >= .pdOrderBalance Then
                        If bOrderInDelivery Then
                            numDeliveryQuantity.NumberMax = dDeliveryQuantity + .pdOrderBalance
                            numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                        Else
                            numDeliveryQuantity.NumberMax = .pdOrderBalance
                            numDeliveryQuantity.Digit = Strings.Format(.pdOrderBalance, sProductQuantityFormat)
                        End If
                    Else
                        If bOrderInDelivery Then
                            numDeliveryQuantity.NumberMax = dDeliveryQuantity + dProductBalance
                            numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                        Else
                            numDeliveryQuantity.NumberMax = dProductBalance
                            numDeliveryQuantity.Digit = Strings.Format(dProductBalance, sProductQuantityFormat)
                        End If
                    End If
                Else
                    If bOrderInDelivery Then
                        numDeliveryQuantity.NumberMax = dDeliveryQuantity + .pdOrderBalance
                        numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                    Else
                        numDeliveryQuantity.NumberMax = .pdOrderBalance
                        numDeliveryQuantity.Digit = Strings.Format(.pdOrderBalance, sProductQuantityFormat)
                    End If
                End If
            End If

            ' Lines with delivery variance for this order block Delete in sbrDataGuard.
            bContainVariance = clsEagle.查產品交貨含交貨不符(fcbDeliveryNo.SelectedValue, iOrderID)

            pnlProductNameNo.Text = clsEagle.譯縮寫("Product: ") & .psProductNameNo
            pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Strings.Format(dProductBalance, sProductQuantityFormat)
            pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
        End With
        ' Clears the item flag that the checkbox handler sets when
        ' sbrReadDataSet_DeliveryOrderGrid changes the checkbox, since that handler does not check
        ' bToTextSub.
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Copies the current delivery line into variables and fields, taking over the IDs set from the
    ''' order grid. With no visible rows, only the checkbox default, note and state flags are set.
    ''' </summary>
    Private Sub sbrToText_DeliveryOrderGrid()
        bToTextSub = True
        With grdDeliveryOrder
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Delivery Item: ")
            ' The delivery ID and intangible flag are taken even when the grid is empty, so they
            ' follow whatever TransferToVariable reports then.
            iDeliveryID = .piDeliveryID
            bIntangibleItem = .pbIntangibleItem
            If .VisibleRowCount > 0 Then
                iProductID = .piProductID
                iOrderID = .piOrderID
                iOrderInstID = .piOrderInstID
                bOrderInDelivery = True
            End If
            If .VisibleRowCount > 0 Then
                ' The stored stock flag drives both the checkbox and bDeliveryShipFromStock, so
                ' Correct starts from what was saved.
                If bWarehousingLic Then chkShipFromStock.Checked = .pbShipFromStock
                dDeliveryQuantity = .pdDeliveryQuantity
                bDeliveryShipFromStock = .pbShipFromStock
                cProductTolerance = .pcProductTolerance
                dProductBalance = clsEagle.取產品存貨(iProductID, MDI.ORGANIZATION_ID)

                'Add in Sequential Date Limit
                If bDateMustSequent Then
                    dteProductStoreDate.MinDate = clsEagle.取產品貨倉_最後存貨日(iProductID, MDI.ORGANIZATION_ID)
                Else
                    dteProductStoreDate.MinDate = #1/1/2000#
                End If

                'Add in Max Limit
                If chkShipFromStock.Checked And Not bIntangibleItem Then
                    ' Shipping from stock, stock 20 against balance 15 lets the line go up to the
                    ' full order quantity; stock 5 against balance 15 with 10 stored caps it at 10
                    ' + 5 = 15. Without stock, the order quantity is the cap.
                    If dProductBalance >= .pdOrderBalance Then
                        numDeliveryQuantity.NumberMax = .pdOrderQuantity
                        numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                    Else
                        numDeliveryQuantity.NumberMax = dDeliveryQuantity + dProductBalance
                        numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                    End If
                Else
                    numDeliveryQuantity.NumberMax = .pdOrderQuantity
                    numDeliveryQuantity.Digit = Strings.Format(dDeliveryQuantity, sProductQuantityFormat)
                End If
            Else
                ' With no lines, the checkbox goes back to the ship-from-stock default.
                If bWarehousingLic Then chkShipFromStock.Checked = bOptionShipFromStock
            End If
            ' Clears the pending quantity change, so Correct stays enabled until a new quantity is
            ' typed.
            dQuantityOut = 0
            txtDeliveryNote.Text = .ptDeliveryNote
            bContainVariance = clsEagle.查產品交貨含交貨不符(fcbDeliveryNo.SelectedValue, iOrderID)
            bDeliveryClear = .pbDeliveryClear
            bInvoiceDone = .pbInvoiceDone
            If .VisibleRowCount > 0 Then
                pnlProductNameNo.Text = clsEagle.譯縮寫("Product: ") & .psProductNameNo
                pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Strings.Format(dProductBalance, sProductQuantityFormat)
                pnlUnit.Text = clsEagle.譯縮寫("Unit:") & .psUnitSign
            End If
        End With
        bItemChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Scans the delivery's lines for the current iOrderID and copies the stored quantity, stock
    ''' flag and state of the match. Values are reset first, so with no match the line counts as not
    ''' on the delivery.
    ''' </summary>
    Private Sub sbrReadDataSet_DeliveryOrderGrid()
        If bNotInitialize Then
            bOrderInDelivery = False
            iDeliveryID = 0
            dDeliveryQuantity = 0
            bDeliveryShipFromStock = False
            bDeliveryClear = False
            bInvoiceDone = False
            If grdDeliveryOrder.RowCount > 0 Then
                For Each rwDeliveryOrder In grdDeliveryOrder.DataSet.Tables("dtDeliveryOrder_CustomerOrder").Rows
                    ' The scan does not stop at a match, so when several rows share the order ID
                    ' the last one's values remain.
                    If iOrderID = rwDeliveryOrder.Item("OrderID") Then
                        bOrderInDelivery = True
                        iDeliveryID = rwDeliveryOrder.Item("DeliveryID")
                        dDeliveryQuantity = rwDeliveryOrder.Item("DeliveryQuantity")
                        bDeliveryShipFromStock = rwDeliveryOrder.Item("ShipFromStock")
                        ' Setting the checkbox here raises its CheckedChanged handler, which
                        ' recomputes the quantity limit and sets bItemChanged.
                        chkShipFromStock.Checked = rwDeliveryOrder.Item("ShipFromStock")
                        bDeliveryClear = rwDeliveryOrder.Item("DeliveryClear")
                        bInvoiceDone = rwDeliveryOrder.Item("InvoiceDone")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' True when the quantity box reports an error. sbrDataGuard calls it before converting the
    ''' box's text to Decimal, so an invalid entry disables Add and Correct instead of failing the
    ''' conversion.
    ''' </summary>
    Private Function fxItemDataError() As Boolean
        If numDeliveryQuantity.IsError Then Return True
        Return False
    End Function

#End Region

#Region "Add Mode Data Guard"

    ''' <summary>
    ''' Enables controls for one of three states: no delivery selected; a delivery still editable; a
    ''' delivery printed, clearing or invoiced. It does nothing while code is filling controls or
    ''' before initialization.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
            ' With no delivery, only the header can be worked on; New needs a chosen customer with
            ' at least one order row.
            If fcbDeliveryNo.SelectedValue <= 0 Then
                fcbFieldWithCustomer.Enabled = True
                fcbCustomerWithOrderUnPrint.Enabled = True
                fcbOrderNo.Enabled = False
                fcbDeliveryNo.Enabled = True
                dteDeliveryDate.Enabled = True
                fcbShipMethod.Enabled = True
                btnNext.Enabled = False
                If fcbCustomerWithOrderUnPrint.SelectedValue > 0 And grdCustomerOrder.RowCount > 0 Then
                    btnNew.Enabled = True
                Else
                    btnNew.Enabled = False
                End If
                btnUpdate.Enabled = False
                btnRemove.Enabled = False
                gbxDeliveryItem.Enabled = False
                btnAdd.Enabled = False
                btnAddByOrder.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
                btnPrint.Enabled = False
            Else
                ' Once a delivery is chosen, its customer and number are fixed and the item group
                ' is open.
                fcbFieldWithCustomer.Enabled = False
                fcbCustomerWithOrderUnPrint.Enabled = False
                fcbDeliveryNo.Enabled = False
                btnNew.Enabled = False
                gbxDeliveryItem.Enabled = True
                ' Items can change only while the delivery is not printed, not started clearing
                ' and not invoiced.
                If Not bDeliveryInstPrint And Not bInstStartClear And Not bInstInvoiceDone Then
                    fcbOrderNo.Enabled = True
                    dteDeliveryDate.Enabled = True
                    btnUpdate.Enabled = True
                    btnRemove.Enabled = True
                    ' An empty delivery offers only Add; Correct, Delete and Print need lines.
                    If grdDeliveryOrder.VisibleRowCount <= 0 Then
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                        btnPrint.Enabled = False
                        If grdCustomerOrder.VisibleRowCount > 0 Then
                            If Not fxItemDataError() Then
                                ' Add needs a valid quantity covered by stock unless shipping is
                                ' not from stock or the item is intangible: stock 30 with 40 typed
                                ' disables it.
                                If dProductBalance >= CType(numDeliveryQuantity.Text, Decimal) Or Not chkShipFromStock.Checked Or bIntangibleItem Then
                                    btnAdd.Enabled = True
                                Else
                                    btnAdd.Enabled = False
                                End If
                            Else
                                btnAdd.Enabled = False
                            End If
                        Else
                            btnAdd.Enabled = False
                        End If
                        ' Next is off when this empty delivery's ID equals the value 取最後產品交貨指示證
                        ' returns, which the Closing handler also refuses to leave with no lines.
                        If fcbDeliveryNo.SelectedValue = clsEagle.取最後產品交貨指示證(MDI.ORGANIZATION_ID) Then
                            btnNext.Enabled = False
                        Else
                            btnNext.Enabled = True
                        End If
                    Else
                        ' With lines, Next and Print are on, and the item buttons depend on the
                        ' invoice state and on whether the current order line is already on the
                        ' delivery.
                        btnNext.Enabled = True
                        btnPrint.Enabled = True
                        If Not bInvoiceDone Then
                            If grdCustomerOrder.VisibleRowCount > 0 Then
                                If bOrderInDelivery Then
                                    btnAdd.Enabled = False
                                    If Not fxItemDataError() Then
                                        ' Correct compares the pending change, not the full
                                        ' quantity, with stock: stored 10, typed 14 and stock 3
                                        ' gives 4 > 3, so Correct is disabled.
                                        If dProductBalance >= dQuantityOut Or Not chkShipFromStock.Checked Or bIntangibleItem Then
                                            btnCorrect.Enabled = True
                                        Else
                                            btnCorrect.Enabled = False
                                        End If
                                    Else
                                        btnCorrect.Enabled = False
                                    End If
                                    ' Delete is blocked when the order has delivery-variance lines
                                    ' on this delivery.
                                    If Not bContainVariance Then
                                        btnDelete.Enabled = True
                                    Else
                                        btnDelete.Enabled = False
                                    End If
                                Else
                                    If Not fxItemDataError() Then
                                        If dProductBalance >= CType(numDeliveryQuantity.Text, Decimal) Or Not chkShipFromStock.Checked Or bIntangibleItem Then
                                            btnAdd.Enabled = True
                                        Else
                                            btnAdd.Enabled = False
                                        End If
                                    Else
                                        btnAdd.Enabled = False
                                    End If
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                ' Once lines are invoiced, nothing new can be added, but an
                                ' existing line can still be corrected or deleted, with no stock
                                ' test on the correction.
                                btnAdd.Enabled = False
                                If bOrderInDelivery Then
                                    If Not fxItemDataError() Then
                                        btnCorrect.Enabled = True
                                    Else
                                        btnCorrect.Enabled = False
                                    End If
                                    If Not bContainVariance Then
                                        btnDelete.Enabled = True
                                    Else
                                        btnDelete.Enabled = False
                                    End If
                                Else
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            End If
                        Else
                            btnAdd.Enabled = False
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                    End If
                    ' A delivery that can still change keeps the ship method locked when bLockShip
                    ' is set.
                    If bLockShip Then
                        fcbShipMethod.Enabled = False
                    Else
                        fcbShipMethod.Enabled = True
                    End If
                    ' Add by Order needs a chosen order with none of its items on this delivery,
                    ' and either every item in stock or shipping not from stock;
                    ' btnAddByOrder_Click checks the same rule again.
                    If fcbOrderNo.SelectedValue > 0 And Not bSomeItemAtDelivery And (bOrderInstAllHaveStock Or Not chkShipFromStock.Checked) Then
                        btnAddByOrder.Enabled = True
                    Else
                        btnAddByOrder.Enabled = False
                    End If
                Else
                    ' Printed, clearing or invoiced: items and dates are frozen, and Next stays
                    ' available.
                    fcbOrderNo.Enabled = False
                    dteDeliveryDate.Enabled = False
                    fcbShipMethod.Enabled = False
                    btnNext.Enabled = True
                    btnRemove.Enabled = False
                    btnAdd.Enabled = False
                    btnAddByOrder.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                    ' Before printing, Print stays on and the header can be updated unless
                    ' clearing has started; after printing, both are off.
                    If Not bDeliveryInstPrint Then
                        If Not bInstStartClear Then
                            btnUpdate.Enabled = True
                        Else
                            btnUpdate.Enabled = False
                        End If
                        btnPrint.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                        btnPrint.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub


#End Region

End Class
