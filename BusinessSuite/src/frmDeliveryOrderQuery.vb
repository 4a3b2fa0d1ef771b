''' <summary>
''' Delivery order query: the delivered product lines by period, customer, product, order and
''' delivery number, in the manner of the material receive query.
''' </summary>
Public Class frmDeliveryOrderQuery
    Inherits System.Windows.Forms.Form
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private bNotInitialize, bPeriodChange, bFieldSelect As Boolean
    Private bCategorySelect, bCellChange, bReset As Boolean
    Private ctlForm, ctlContainer As Control
    Private sProductQuantityFormat, sDateFormat As String

    Private Sub sbrVariable()
        ' The title shows the selected IDs only when DESIGN is set.
        If mdiBusinessSuite.DESIGN Then Me.Text = "RecInst: " & fcbDeliveryNo.SelectedValue & _
            "   PurInst: " & fcbOrderNo.SelectedValue & "  Sup: " & fcbCustomerWithDelivery.SelectedValue & _
            "  Mat: " & fcbProductNameNo.SelectedValue & ""
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The format is "n" plus the decimal option. For example, an option of 2 gives "n2",
            ' which shows 1234.5 as 1,234.50 in an en-US culture.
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
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        ' These dates are set before bNotInitialize is True, so the date handler does not fire a
        ' reload.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With
        With fcbCustomerWithDelivery
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .LoadDataSet()
            ' The zero views are enabled only after LoadDataSet, the same order used for the
            ' product, order and delivery lists below.
            .ViewOrCustomerIDZero = True
        End With

        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With

        With fcbOrderNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' The initial order list is not-cleared, which matches the unchecked chkOrderClear and
            ' the grid setting further down.
            .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
            .LoadDataSet()
            .ViewOrOrderInstIDZero = True
        End With
        With fcbDeliveryNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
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
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
            .ProductQuantityFormat = sProductQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByOrderClear = EagleControlLibrary.DeliveryOrderGrid.eBoolean.No
            .FindFromDeliveryDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDeliveryDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Delivery Order: ")
            .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Every control, including nested ones, gets a tooltip looked up by form name and
            ' control name.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recursion goes only into controls whose type appears in clsMDI.ContainerType.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters here. sbrApplyOption reads the quantity and date formats that sbrApplyConfig
    ''' then hands to the pickers and the grid. bNotInitialize stays False until the end, so events
    ''' raised during setup do not reload the grid.
    ''' </summary>
    Private Sub frmDeliveryOrderQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' -1 is the value this form gives the order and delivery lists when no customer is
        ' chosen, the same value used when the customer SelectedValue is 0.
        fcbOrderNo.ViewByCustomerID = -1
        fcbDeliveryNo.ViewByCustomerID = -1
        ' The grid is loaded once here, before bNotInitialize is set, so the control events above
        ' cannot trigger extra loads.
        batReload_grdDeliveryOrderByPeriodCustomerProductID()
        sbrToText_DeliveryOrderGrid()
        bNotInitialize = True
        sbrVariable()
    End Sub

    Private Sub frmDeliveryOrderQuery_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Me.Name is the key removed from FORM_OPEN_ARRAYLIST, so renaming the form changes which
        ' entry is removed.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub grdDeliveryOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.CurrentCellChanged
        ' Cell changes are ignored unless the grid reports NotLoadDataSet.
        If grdDeliveryOrder.NotLoadDataSet Then
            ' This flag stops the MouseUp that follows the same click from running the transfer a
            ' second time.
            bCellChange = True
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub grdDeliveryOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDeliveryOrder.MouseUp
        If Not bCellChange Then
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
        ' The flag is cleared after every MouseUp, so only the click that changed the cell is
        ' skipped.
        bCellChange = False
    End Sub

    Private Sub grdDeliveryOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.SizeChanged
        With grdDeliveryOrder
            ' ShowColumn is reapplied on resize only after Load has finished.
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
        End With
    End Sub

    Private Sub grdDeliveryOrder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDeliveryOrder.Leave
        ' Clearing the flag on Leave keeps a stale True from swallowing the next click after focus
        ' returns.
        bCellChange = False
    End Sub

    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        ' The handler runs only when the value is numeric and NotLoadDataSet is true. IsNumeric
        ' filters out values such as Nothing.
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet Then
            ' bFieldSelect makes the customer handler ignore the resets below, so the grid reloads
            ' once here and not twice.
            bFieldSelect = True
            With fcbCustomerWithDelivery
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                ' When a field is chosen, the customer goes back to 0, which the customer list
                ' shows under ViewByFieldID.
                If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            batView_fcbOrderNo_fcbDeliveryNo_ByCustomer()
            ' During Reset the lists are still refiltered, but the grid reload waits for
            ' btnReset_Click.
            If Not bReset Then
                batReload_grdDeliveryOrderByPeriodCustomerProductID()
                sbrToText_DeliveryOrderGrid()
            End If
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDelivery.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithDelivery.SelectedValue) And fcbCustomerWithDelivery.NotLoadDataSet And Not bFieldSelect And Not bReset Then
            batView_fcbOrderNo_fcbDeliveryNo_ByCustomer()
            batReload_grdDeliveryOrderByPeriodCustomerProductID()
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbOrderNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbOrderNo.SelectedIndexChanged
        If IsNumeric(fcbOrderNo.SelectedValue) And fcbOrderNo.NotLoadDataSet And Not bReset Then
            ' Choosing a order or delivery number only sets a view filter on the loaded rows and does not
            ' reload the grid.
            grdDeliveryOrder.ViewByOrderInstID = fcbOrderNo.SelectedValue
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        If IsNumeric(fcbDeliveryNo.SelectedValue) And fcbDeliveryNo.NotLoadDataSet And Not bReset Then
            grdDeliveryOrder.ViewByDeliveryInstID = fcbDeliveryNo.SelectedValue
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
            ' This works like bFieldSelect: the product handler ignores the reset to 0 below.
            bCategorySelect = True
            With fcbProductNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                If CShort(fcbCategoryWithProduct.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If Not bReset Then
                batReload_grdDeliveryOrderByPeriodCustomerProductID()
                sbrToText_DeliveryOrderGrid()
            End If
            bCategorySelect = False
            sbrVariable()
        End If
    End Sub

    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        If IsNumeric(fcbProductNameNo.SelectedValue) And fcbProductNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            batReload_grdDeliveryOrderByPeriodCustomerProductID()
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbProductNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbProductNameNo.KeyUp
        ' The product filter follows the text as it is typed, without a reload.
        If bNotInitialize And Not bReset Then
            grdDeliveryOrder.ViewByProductNameNo = fcbProductNameNo.Text
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            ' bPeriodChange stops the date handler from reloading on each of the two assignments
            ' below.
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            batReload_grdDeliveryOrderByPeriodCustomerProductID()
            sbrToText_DeliveryOrderGrid()
            bPeriodChange = False
            sbrVariable()
        End If
    End Sub

    Private Sub dteDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            ' Whichever picker the user moved wins, so From never exceeds Till. For example,
            ' moving From to the 10th while Till is the 5th sets Till to the 10th. That assignment
            ' raises ValueChanged again, and by then From equals Till, so no further change is
            ' made.
            If CType(sender, DateTimePicker).Name = "dteDateFrom" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateFrom.Value = dteDateTill.Value
            End If
            batReload_grdDeliveryOrderByPeriodCustomerProductID()
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub chkOrderClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOrderClear.CheckedChanged
        ' This is gated only by bNotInitialize, so it also runs during Reset. The customer and PO
        ' lists are rebuilt then, while the grid reload is skipped.
        If bNotInitialize Then
            batReloadView_fcbCustomerWithDeliveryByClearField()
            With fcbOrderNo
                If chkOrderClear.Checked Then
                    .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                Else
                    .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.OrderNo
                .LoadDataSet()
            End With
            batView_fcbOrderNo_fcbDeliveryNo_ByCustomer()
            If Not bReset Then
                batReload_grdDeliveryOrderByPeriodCustomerProductID()
                sbrToText_DeliveryOrderGrid()
            End If
            sbrVariable()
        End If
    End Sub

    Private Sub chkAllCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCustomer.CheckedChanged
        If bNotInitialize And Not bReset Then
            batReload_grdDeliveryOrderByPeriodCustomerProductID()
            sbrToText_DeliveryOrderGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog applied nothing.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdDeliveryOrder.ShowColumn = EagleControlLibrary.DeliveryOrderGrid.eGridStyle.DeliveryOrderQuery_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            With .txtHelpTitle
                clsEagle.讀幫助(Me.Name, Me.Name)
                .Text = clsEagle.psHelpTipTitle
            End With
            With .txtHelpNote
                .Text = clsEagle.psHelpTipNote
            End With
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The customer list is reloaded for the current cleared state, then filtered again by the
    ''' selected field, the same way the field handler does it.
    ''' </summary>
    Private Sub batReloadView_fcbCustomerWithDeliveryByClearField()
        With fcbCustomerWithDelivery
            If chkOrderClear.Checked Then
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CustomerNameBranch
            .LoadDataSet()
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
            If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
        End With
    End Sub

    Private Sub batView_fcbOrderNo_fcbDeliveryNo_ByCustomer()
        With fcbOrderNo
            ' A customer value of 0 becomes -1 for both lists. The selection is then set back to 0
            ' so no order or delivery from another customer stays selected.
            If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = fcbCustomerWithDelivery.SelectedValue
            End If
            .SelectedValue = 0
        End With
        With fcbDeliveryNo
            If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = fcbCustomerWithDelivery.SelectedValue
            End If
            .SelectedValue = 0
        End With
    End Sub

    Private Sub batReload_grdDeliveryOrderByPeriodCustomerProductID()
        With grdDeliveryOrder
            .FindFromDeliveryDate = dteDateFrom.Value
            .FindTillDeliveryDate = dteDateTill.Value
            .FindByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
            ' FindByCustomerID takes three values. It is 0 when All Customer is ticked, -1 when
            ' both field and customer are 0, and the chosen customer otherwise.
            If chkAllCustomer.Checked Then
                .FindByCustomerID = 0
            Else
                If CShort(fcbFieldWithCustomer.SelectedValue) = 0 And CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                    .FindByCustomerID = -1
                Else
                    .FindByCustomerID = fcbCustomerWithDelivery.SelectedValue
                End If
            End If
            .FindByProductID = fcbProductNameNo.SelectedValue
            ' This must match chkOrderClear and the FindByClear set on the order and customer
            ' lists.
            If chkOrderClear.Checked Then
                .FindByOrderClear = EagleControlLibrary.DeliveryOrderGrid.eBoolean.Yes
            Else
                .FindByOrderClear = EagleControlLibrary.DeliveryOrderGrid.eBoolean.No
            End If
            .LoadDeliveryOrder()
            ' The last row is selected only when rows are visible, so an empty result sets no row
            ' index.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
            ' The View filters are reapplied after LoadDeliveryOrder so the order, delivery, category and
            ' product text selections still apply to the new rows.
            .ViewByOrderInstID = fcbOrderNo.SelectedValue
            .ViewByDeliveryInstID = fcbDeliveryNo.SelectedValue
            .ViewByCategoryID = CShort(fcbCategoryWithProduct.SelectedValue)
            .ViewByProductNameNo = fcbProductNameNo.Text
        End With
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' bReset keeps each control change below from reloading the grid, so only one reload
        ' happens at the end.
        bReset = True
        chkOrderClear.Checked = False
        chkAllCustomer.Checked = False
        fcbFieldWithCustomer.SelectedValue = 0
        fcbCustomerWithDelivery.SelectedValue = 0
        fcbCategoryWithProduct.SelectedValue = 0
        fcbProductNameNo.SelectedValue = 0
        fcbProductNameNo.ResetBox()
        fcbOrderNo.ViewByCustomerID = -1
        fcbDeliveryNo.ViewByCustomerID = -1
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        ' This is called explicitly because unchecking chkOrderClear raises no event when it
        ' was already unchecked, and the customer list must still be rebuilt.
        batReloadView_fcbCustomerWithDeliveryByClearField()
        batReload_grdDeliveryOrderByPeriodCustomerProductID()
        sbrToText_DeliveryOrderGrid()
        ' bReset is cleared only after the final load. Anything that exits before this line leaves
        ' filtering suppressed.
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrToText_DeliveryOrderGrid()
        With grdDeliveryOrder
            .TransferToVariable()
            pnlCustomerNameBranch.Text = clsEagle.譯縮寫("Customer: ") & .psCompanyNameBranch
        End With
    End Sub
End Class
