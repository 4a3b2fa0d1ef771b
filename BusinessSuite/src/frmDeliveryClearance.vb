' Lets the user mark delivery-order items as cleared or uncleared, either one grid row at a time
' or a whole delivery instruction at once. Load pushes the shared connection settings into the
' helper objects, three cascading combo boxes (field, customer, delivery number) and the
' delivery-order grid. Each selection change narrows the next control and reloads or refilters the
' grid. After every change the same three steps run in order: sbrToText_DeliveryOrderGrid copies
' the current row's IDs and invoice flag into form fields, sbrDataGuard enables or disables
' controls from that state, and sbrVariable updates the caption. Clear, Unclear and Update All
' write through clsEagle, then reload the grid and repeat those three steps.
Option Strict Off
Option Explicit On 

Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports RalleTro

Public Class frmDeliveryClearance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every write and text call on this form goes through clsEagle, so sbrApplyOption must give it
    ''' connection settings before anything else runs; Load does that first.
    ''' </summary>
    Private clsEagle As New EagleClass
    ''' <summary>
    ''' Used only to derive the from and till dates from DATA_PERIOD that sbrApplyConfig gives the
    ''' delivery-number box and the grid.
    ''' </summary>
    Private clsNebula As New NebulaClassLibrary.NebulaClass

    ''' <summary>
    ''' Supplies the tooltip strings and the ContainerType list used by sbrScanControl, and is
    ''' handed the whole form in Load and cmnChangeLabel_Click.
    ''' </summary>
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' IDs of the grid's current row, refreshed only by sbrToText_DeliveryOrderGrid; the
    ''' single-item branches of Clear and Unclear act on them, so they must be refreshed after every
    ''' reload or cell move.
    ''' </summary>
    Private iDeliveryID As Integer
    Private iDeliveryInstID As Integer
    ''' <summary>
    ''' bNotInitialize turns True only late in Load, so selection and cell-change events raised
    ''' while controls fill are ignored; bFieldSelect mutes the customer handler while the field
    ''' handler resets the customer box; bCellChange stops MouseUp repeating a refresh that
    ''' CurrentCellChanged already did.
    ''' </summary>
    Private bNotInitialize, bFieldSelect, bKeyUpEvent, bCellChange, bReset As Boolean
    Private bToTextSub As Boolean 'True = to text function is calling by a sub
    Private bDataChanged As Boolean
    ''' <summary>
    ''' When True, sbrDataGuard takes its all-disabled branch, so an invoiced item can be neither
    ''' cleared nor uncleared.
    ''' </summary>
    Private bInvoiceDone As Boolean 'Is already finish invoice all item in this do
    ''' <summary>
    ''' Working values for btnUpdateAll_Click, held as fields rather than locals.
    ''' </summary>
    Private dsModified As DataSet
    Private rwMf As DataRow

    Private mbrOkCancel As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Built in sbrApplyOption and handed to the grid in sbrApplyConfig, so the option step must
    ''' run first.
    ''' </summary>
    Private sProductQuantityFormat As String

    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Has an effect only when the DESIGN flag is on; it runs last in each refresh so the caption
    ''' shows the IDs just read.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "FieID:" & fcbFieldWithCustomer.SelectedValue & "  CusID:" & fcbCustomerWithDelivery.SelectedValue _
                & "  DelInstID:" & fcbDeliveryNo.SelectedValue & "  DelID:" & iDeliveryID & "   Emp:" & mdiBusinessSuite.EMPLOYEE_ID _
                & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Prefixes the organisation's decimal-places option with "n" to form a standard
            ' numeric format; a value of 2 gives "n2", showing 1234.5 as 1,234.50.
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' Configures and fills the three combo boxes and sets the grid's filters, but does not load
    ''' grid rows; Load does that afterwards through
    ''' batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.UseInCustomerInvoice
            .FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.Both
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCustomerWithDelivery
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Both
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With

        With fcbDeliveryNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Both
            ' The delivery-number list and the grid (below) get the same from and till dates,
            ' keeping both on one data period.
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryNo
            .LoadDataSet()
            .ViewOrDeliveryInstIDZero = True
        End With

        With grdDeliveryOrder
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryClearance_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDeliveryInstPrint = EagleControlLibrary.DeliveryOrderGrid.eBoolean.Yes
            .FindByInvoiceDone = EagleControlLibrary.DeliveryOrderGrid.eBoolean.None
            .FindFromDeliveryDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDeliveryDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindByPaymentID = -2
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryClearance_Auto
            ' The grid stays editable so the user can change rows in place; those edits become
            ' Modified rows that btnUpdateAll_Click collects.
            .ReadOnly = False
        End With

    End Sub

    ''' <summary>
    ''' Walks the form's top-level controls; sbrScanControl handles nesting.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a tooltip on each control, then recurses only into controls whose type is in
    ''' clsMDI.ContainerType. Reusing the ctlContainer field as the loop variable at every depth
    ''' works because each value is passed on at once and the enumerator, not the field, keeps the
    ''' position.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters: options before config for the quantity format, and config before the grid
    ''' load. bNotInitialize becomes True only after the first reload, so events raised during setup
    ''' are skipped; then one full refresh sets the control states.
    ''' </summary>
    Private Sub frmCustomerInvoiceLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()

        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' -1 is the value used for the customer filter whenever no customer is chosen, matching
        ' customer SelectedValue 0 elsewhere.
        fcbDeliveryNo.ViewByCustomerID = -1
        batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
        bNotInitialize = True
        sbrToText_DeliveryOrderGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()

        fcbCustomerWithDelivery.Focus()
    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared FORM_OPEN_ARRAYLIST when it closes.
    ''' </summary>
    Private Sub frmCustomerInvoiceLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Refreshes only once setup is done and while the grid is not mid-load, and sets bCellChange
    ''' so the MouseUp of the same click skips a second refresh.
    ''' </summary>
    Private Sub grdDeliveryOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.CurrentCellChanged
        If grdDeliveryOrder.NotLoadDataSet = True And bNotInitialize = True Then
            bCellChange = True
            Call sbrToText_DeliveryOrderGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub grdDeliveryOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDeliveryOrder.MouseUp
        'Enable mouse down, because current cell change don' activvate when user use mouse
        If bCellChange = False Then
            ' A click on a new cell raises CurrentCellChanged first, sets bCellChange and reaches
            ' here as True, so it skips; a click that did not move the cell arrives False and
            ' refreshes here.
            Call sbrToText_DeliveryOrderGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If

        bCellChange = False
    End Sub

    Private Sub grdDeliveryOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.SizeChanged
        With grdDeliveryOrder
            ' Reapplies the column style whenever the grid is resized after setup.
            If bNotInitialize = True Then .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryClearance_Auto
        End With
    End Sub

    Private Sub grdDeliveryOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.Leave
        ' Clearing the flag on leave stops a keyboard-driven cell change from making the next
        ' mouse-up skip its refresh.
        bCellChange = False
    End Sub

    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        ' Resets the customer box to its first entry and limits it to the new field; bFieldSelect
        ' stays True meanwhile so fcbCustomerWithDelivery_SelectedIndexChanged ignores the change
        ' it causes. The grid then reloads with the delivery box unfiltered by customer.
        If fcbFieldWithCustomer.NotSystemChange = True And bNotInitialize = True Then
            bFieldSelect = True

            With fcbCustomerWithDelivery
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            fcbDeliveryNo.ViewByCustomerID = -1
            Call batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
            Call sbrToText_DeliveryOrderGrid()
            bFieldSelect = False

            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbCustomerWithDelivery_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDelivery.SelectedIndexChanged
        ' Skipped while the field handler is running. Customer 0 becomes -1 on the delivery box;
        ' any other value is passed as the customer ID. The delivery box goes back to 0 unless
        ' bKeyUpEvent is True, then the grid reloads for the customer.
        If fcbCustomerWithDelivery.NotSystemChange = True And bFieldSelect = False And bNotInitialize = True Then
            With fcbDeliveryNo
                If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = CInt(fcbCustomerWithDelivery.SelectedValue)
                End If
                If bKeyUpEvent = False Then .SelectedValue = 0
            End With
            Call batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
            Call sbrToText_DeliveryOrderGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        ' Choosing delivery number 0 unticks the whole-order box, matching sbrDataGuard, which
        ' disables that box when no delivery number is chosen. This only changes the grid's view
        ' filter and does not reload rows.
        If fcbDeliveryNo.NotSystemChange = True And bNotInitialize = True Then
            If CInt(fcbDeliveryNo.SelectedValue) = 0 Then chkWholeDeliveryOrder.Checked = False

            With grdDeliveryOrder
                .ViewByDeliveryInstID = CInt(fcbDeliveryNo.SelectedValue)
            End With
            Call sbrToText_DeliveryOrderGrid()
            bDataChanged = False
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub chkWholeDeliveryOrder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWholeDeliveryOrder.CheckedChanged
        ' Only re-evaluates button states, since whole-order mode uses a different enablement rule
        ' in sbrDataGuard.
        bDataChanged = True
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    ''' <summary>
    ''' Applies the dialog's result only when it returns non-empty text. clsEagle.Translate is then
    ''' re-read from the shared TRANSLATE_DATASET; in reverse mode the grid's column style and the
    ''' whole-form pass are reapplied.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmThis As New frmChangeLabel
        With frmThis
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    grdDeliveryOrder.ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryClearance_Auto
                    Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the help dialog; the status panels are set only when the grid shows rows, using
    ''' bInvoiceDone and iDeliveryInstID from the last sbrToText_DeliveryOrderGrid call.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmThis As New frmHelp
        With frmThis
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If grdDeliveryOrder.VisibleRowCount > 0 Then
                With .pnlName
                    .Text = grdDeliveryOrder.psProductNameNo
                End With

                With .pnlStatus1
                    If bInvoiceDone = True Then
                        .Text = clsEagle.譯句子("Item Invoiced")
                    Else
                        .Text = clsEagle.譯句子("Item not yet invoice")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't unclear if invoiced")
                End With

                With .pnlStatus2
                    If clsEagle.查產品交貨指示_已開發票(iDeliveryInstID) = True Then
                        .Text = clsEagle.譯句子("DO start Invoiced")
                    Else
                        .Text = clsEagle.譯句子("DO not yet invoice")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't unclear whole DO if DO start invoiced")
                End With
            End If
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Customer 0 maps to -1 as in the delivery box. LoadDeliveryOrder runs before
    ''' ViewByDeliveryInstID is reapplied, so the delivery filter applies to the freshly loaded
    ''' rows. Callers follow with sbrToText_DeliveryOrderGrid because the current row may have
    ''' changed.
    ''' </summary>
    Private Sub batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
        With grdDeliveryOrder
            If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                .FindByCustomerID = -1
            Else
                .FindByCustomerID = CInt(fcbCustomerWithDelivery.SelectedValue)
            End If
            .LoadDeliveryOrder()
            .ViewByDeliveryInstID = CInt(fcbDeliveryNo.SelectedValue)
        End With

    End Sub

    ''' <summary>
    ''' Refills both combo lists from the database, resets them to no customer and no delivery
    ''' number, then reloads the grid and restores control states.
    ''' </summary>
    Private Sub btnNext_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        With fcbCustomerWithDelivery
            .LoadDataSet()
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
            .SelectedValue = 0
        End With

        With fcbDeliveryNo
            .LoadDataSet()
            .ViewByCustomerID = -1
        End With
        Call batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
        Call sbrToText_DeliveryOrderGrid()

        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()
        fcbCustomerWithDelivery.Focus()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Whole-order mode passes 0 as the item ID with the chosen delivery number, for example
        ' (0, 57, True) then (57); single mode passes the current row's iDeliveryID with 0, then
        ' its iDeliveryInstID. btnUnclear_Click follows the same pattern with False.
        If chkWholeDeliveryOrder.Checked = True Then
            clsEagle.標產品交貨已簽收(0, CInt(fcbDeliveryNo.SelectedValue), True)
            clsEagle.驗產品交貨指示已簽收(CInt(fcbDeliveryNo.SelectedValue))
        Else
            clsEagle.標產品交貨已簽收(iDeliveryID, 0, True)
            clsEagle.驗產品交貨指示已簽收(iDeliveryInstID)
        End If
        batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
        Call sbrToText_DeliveryOrderGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    Private Sub btnUnclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnclear.Click
        If chkWholeDeliveryOrder.Checked = True Then
            clsEagle.標產品交貨已簽收(0, CInt(fcbDeliveryNo.SelectedValue), False)
            clsEagle.驗產品交貨指示已簽收(CInt(fcbDeliveryNo.SelectedValue))
        Else
            clsEagle.標產品交貨已簽收(iDeliveryID, 0, False)
            clsEagle.驗產品交貨指示已簽收(iDeliveryInstID)
        End If
        batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
        Call sbrToText_DeliveryOrderGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    Private Sub btnUpdateAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateAll.Click
        ' GetChanges(Modified) keeps only edited rows, ignoring added or deleted ones, and returns
        ' Nothing when none match, hence the check. Each row's own DeliveryClear value is written,
        ' so one click can clear some items and unclear others. The 驗產品交貨指示已簽收 call runs once per
        ' row, so an instruction with three edited rows gets three calls.
        If grdDeliveryOrder.DataSet.HasChanges = True Then

            dsModified = grdDeliveryOrder.DataSet.GetChanges(DataRowState.Modified) 'Contain only modify data

            If Not dsModified Is Nothing Then
                Try
                    For Each rwMf In dsModified.Tables("dtDeliveryOrder_CustomerOrder").Rows
                        clsEagle.標產品交貨已簽收(CInt(rwMf.Item("DeliveryID")), 0, CBool(rwMf.Item("DeliveryClear")))
                        clsEagle.驗產品交貨指示已簽收(CInt(rwMf.Item("DeliveryInstID")))
                    Next
                    MsgBox("Update completed", MsgBoxStyle.OKOnly, clsEagle.譯句子("Delivery Clearance"))
                    batReloadView_grdDeliveryOrderByCustomer_ViewDeliveryInst()
                    Call sbrToText_DeliveryOrderGrid()
                    bDataChanged = False
                    Call sbrDataGuard()
                    Call sbrVariable()
                    fcbCustomerWithDelivery.Focus()
                Catch eError As Exception
                    MsgBox(eError.Message, MsgBoxStyle.OKOnly, clsEagle.譯句子("Delivery Clearance"))
                End Try
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' bToTextSub is True during the copy, so any sbrDataGuard call made meanwhile does nothing.
    ''' TransferToVariable runs before the properties are read, so they describe the current row.
    ''' </summary>
    Private Sub sbrToText_DeliveryOrderGrid()
        bToTextSub = True

        With grdDeliveryOrder
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Delivery Item: ")
            iDeliveryID = .piDeliveryID
            iDeliveryInstID = .piDeliveryInstID

            bInvoiceDone = .pbInvoiceDone
        End With

        bToTextSub = False
    End Sub

    Private Sub sbrDataGuard()
        ' Does nothing while copying, resetting or before setup ends. Control states apply only
        ' with visible rows and an uninvoiced current item; otherwise everything except the field
        ' and customer boxes is disabled.
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            If grdDeliveryOrder.VisibleRowCount > 0 And bInvoiceDone = False Then
                fcbDeliveryNo.Enabled = True

                ' With a delivery number chosen, field and customer are locked and whole-order
                ' mode is offered. Single mode enables whichever of Clear or Unclear fits the
                ' row's pbDeliveryClear; whole mode always allows Clear and allows Unclear only
                ' when 查產品交貨指示_已開發票 is False for the current row's instruction.
                If CInt(fcbDeliveryNo.SelectedValue) > 0 Then
                    fcbFieldWithCustomer.Enabled = False
                    fcbCustomerWithDelivery.Enabled = False
                    chkWholeDeliveryOrder.Enabled = True

                    If chkWholeDeliveryOrder.Checked = False Then
                        If grdDeliveryOrder.pbDeliveryClear = False Then
                            btnClear.Enabled = True
                            btnUnclear.Enabled = False
                        Else
                            btnClear.Enabled = False
                            btnUnclear.Enabled = True
                        End If
                    Else
                        btnClear.Enabled = True
                        If clsEagle.查產品交貨指示_已開發票(iDeliveryInstID) = True Then
                            btnUnclear.Enabled = False
                        Else
                            btnUnclear.Enabled = True
                        End If
                    End If

                Else
                    ' With no delivery number, field and customer stay open, whole-order mode is
                    ' off, and the buttons follow the current row's clear state.
                    fcbFieldWithCustomer.Enabled = True
                    fcbCustomerWithDelivery.Enabled = True
                    chkWholeDeliveryOrder.Enabled = False

                    If grdDeliveryOrder.pbDeliveryClear = False Then
                        btnClear.Enabled = True
                        btnUnclear.Enabled = False
                    Else
                        btnClear.Enabled = False
                        btnUnclear.Enabled = True
                    End If
                End If
            Else
                fcbFieldWithCustomer.Enabled = True
                fcbCustomerWithDelivery.Enabled = True
                fcbDeliveryNo.Enabled = False
                chkWholeDeliveryOrder.Enabled = False
                btnClear.Enabled = False
                btnUnclear.Enabled = False
            End If
        End If
    End Sub

End Class
