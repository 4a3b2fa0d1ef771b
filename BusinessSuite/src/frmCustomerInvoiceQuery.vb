' Queries customer invoices. On load it reads number and date formats and connection settings into
' the helper objects, sets up the field, customer, delivery and invoice combo boxes and the
' invoice grid, then loads the grid for the current data period. Filter changes (field, customer,
' collection done, all customers, periods, date pickers) all end in
' batReloadView_grdCustomerInvoiceByPeriodCustomerID, which copies the current filters into the
' grid and reloads it. sbrToText_CustomerInvoiceGrid then refreshes the customer caption. Picking
' an invoice or delivery number only narrows the grid's view and does not reload it. The Boolean
' fields stop handlers from cascading while load, reset, a period change or a field change set
' controls in code.
Option Strict On
Option Explicit On 
Public Class frmCustomerInvoiceQuery

#Region " 公變數 "

    ''' <summary>
    ''' clsEagle and clsMDI get server, database and login values in sbrApplyOption before they are
    ''' used. clsNebula is used here only through 取時期之開始日 and 取時期之結束日.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Stays False until the last steps of Load, so every handler gated on it ignores the control
    ''' changes Load makes. Nothing here sets it back to False.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True while the period handler writes all four date pickers, so their ValueChanged handler
    ''' skips four separate grid reloads.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' True while the field handler runs its cascade, so the customer combo's SelectedIndexChanged,
    ''' raised when that list is reloaded, does not run the same cascade again.
    ''' </summary>
    Private bFieldSelect As Boolean
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' Set by CurrentCellChanged so the MouseUp that ends the same click does not refresh the
    ''' caption a second time. MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    ''' <summary>
    ''' True only inside btnReset_Click, so the handlers fired by its control changes skip their own
    ''' grid reloads.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' These are For Each variables kept as fields. sbrScanControl passes ctlContainer into the
    ''' recursive call at once, so a nested call overwriting it does not disturb the outer loop's
    ''' own enumerator.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' Built as "n" followed by the stored decimal count. A stored value of 2 gives "n2", which
    ''' shows 1234.5 as 1,234.50 under an en-US culture.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sCurrencyFormat As String
    Private sDateFormat As String

    Private MDI As New mdiBusinessSuite

#End Region

#Region " 沙變數 "

    ''' <summary>
    ''' Writes the selected delivery, invoice and customer values into the title bar, and only when
    ''' mdiBusinessSuite.DESIGN is True. Each selection handler calls it last, so the title reflects
    ''' the final values.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "DelInst: " & CStr(fcbDeliveryNo.SelectedValue) & "InvInst: " & CStr(fcbInvoiceNo.SelectedValue) & "  Cus: " & CStr(fcbCustomerWithInvoice.SelectedValue)
        End If
    End Sub

#End Region

#Region " 沙命令 "

    ''' <summary>
    ''' Must run before sbrApplyConfig, because the three format strings read here are handed to the
    ''' grid there.
    ''' </summary>
    Private Sub sbrApplyOption()
        '取選項值
        'EagleClass
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        'clsMDIClass
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        '載入時期&日期範圍
        With pcbInvoicePeriod
            ' Any SelectedIndexChanged raised by loading or by setting Text is ignored, because
            ' bNotInitialize is still False during Load.
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        ' The invoice and collection pickers both start on the start and end dates of DATA_PERIOD.
        ' The grid's first load takes its date filters from these pickers.
        dteInvoiceDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteInvoiceDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        'collection period
        With pcbCollectionPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteCollectionDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteCollectionDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Each combo gets its connection values and filters before LoadDataSet, and its View flags
    ''' after it. Properties set after loading act on the loaded list.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '設定界面
        dteInvoiceDateFrom.CustomFormat = sDateFormat
        dteInvoiceDateTill.CustomFormat = sDateFormat
        dteCollectionDateFrom.CustomFormat = sDateFormat
        dteCollectionDateTill.CustomFormat = sDateFormat
        With fcbFieldWithCustomer 'output
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Name
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Output
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Name
            .LoadDataSet()
        End With
        ' Starts on UnDone. batReloadView_fcbCustomerWithInvoiceByCollectedField later switches it
        ' to follow chkCollectionDone.
        With fcbCustomerWithInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryInstIDAndCompanyNameBranchAndDone
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.UnDone
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryInstIDAndCompanyNameBranchAndDone
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        ' The date range for the delivery and invoice lists is set only in this method. Later
        ' period or date changes on the form reload the grid but do not refilter these two lists.
        With fcbDeliveryNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryInst
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryInst
            .LoadDataSet()
            .ViewOrDeliveryInstIDZero = True
        End With
        With fcbInvoiceNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceInst
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.UnDone
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceInst
            .LoadDataSet()
            .ViewOrInvoiceInstIDZero = True
        End With
        ' These Find values are not used for loading here. The first load happens in
        ' batReloadView_grdCustomerInvoiceByPeriodCustomerID, which overwrites the date, field,
        ' customer and collection filters from the form's controls.
        With grdCustomerInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME   'database
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.Numeric
            .ProductQuantityFormat = sProductQuantityFormat
            .CurrencyFormat = sCurrencyFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByCollectionDone = EagleControlLibrary.CustomerInvoiceGrid.eBoolean.UnDone
            '初始資料細則
            .FindFromInvoiceDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillInvoiceDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .FindFromCollectionDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillCollectionDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            ' FindByPaymentID is assigned only here. No handler in this form changes it
            ' afterwards.
            .FindByPaymentID = -2
            .CaptionText = clsEagle.譯句子("Customer Invoice: ")
            .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.Numeric  'numeric column
        End With
    End Sub

    ''' <summary>
    ''' Starts the tooltip walk from each top-level control. Only runs when SHOW_TOOL_TIP is set.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives every visited control a tooltip: the text from clsMDI.載幫助 for this form and control
    ''' name, passed through clsEagle.譯句子. It descends into a control's children only when the
    ''' control's exact runtime type is in clsMDI.ContainerType. Array.IndexOf compares Type
    ''' objects, so a subclass of a listed type is not scanned.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) < 0 Then Exit Sub
            For Each ctlContainer In .Controls
                sbrScanControl(ctlContainer)
            Next
        End With
    End Sub

#End Region

#Region " 自定事件 "

    ''' <summary>
    ''' Order matters: options, then configuration, tooltips and translation, then the first grid
    ''' load and caption. bNotInitialize is set only after these steps, so the value changes they
    ''' cause do not start the handlers' reloads.
    ''' </summary>
    Private Sub frmCustomerOrderMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '載入選項、設定介面
        sbrApplyOption()
        sbrApplyConfig()
        '設定所有物件的ToolTip
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        '翻譯所有物件
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        '載入資料
        fcbDeliveryNo.ViewByCustomerID = -1
        fcbInvoiceNo.ViewByCustomerID = -1
        batReloadView_grdCustomerInvoiceByPeriodCustomerID()
        '顯示
        sbrToText_CustomerInvoiceGrid()
        '可以複製、儲存功能
        bNotInitialize = True
        '顯示變數
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Takes this form's Name out of the shared FORM_OPEN_ARRAYLIST. ArrayList.Remove does nothing
    ''' if the name is absent.
    ''' </summary>
    Private Sub frmCustomerOrderMonitor_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '移除啟動表格中的Form Name
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Does nothing while grdCustomerInvoice.NotLoadDataSet is False. Otherwise it refreshes the
    ''' caption and flags the change for the MouseUp that follows.
    ''' </summary>
    Private Sub grdCustomerInvoice_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerInvoice.CurrentCellChanged
        If grdCustomerInvoice.NotLoadDataSet Then
            bCellChange = True
            sbrToText_CustomerInvoiceGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only when the click did not move the current cell, for example a click on the same
    ''' cell. Then it clears the flag for the next click.
    ''' </summary>
    Private Sub grdCustomerInvoice_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCustomerInvoice.MouseUp
        If bCellChange = False Then
            sbrToText_CustomerInvoiceGrid()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the Numeric column style whenever the grid is resized after Load has finished.
    ''' </summary>
    Private Sub grdCustomerInvoice_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerInvoice.SizeChanged
        With grdCustomerInvoice
            If bNotInitialize Then
                .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.Numeric
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears a flag left by a keyboard cell change, so the next mouse click after focus returns
    ''' still refreshes the caption.
    ''' </summary>
    Private Sub grdCustomerInvoice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCustomerInvoice.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Non-numeric values are ignored. Because And does not short-circuit, both conditions are
    ''' always evaluated. The cascade reloads the customer list for the new field, resets the
    ''' invoice and delivery lists, reloads the grid and updates the caption.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet Then
            bFieldSelect = True
            batReloadView_fcbCustomerWithInvoiceByCollectedField() 'clear if not exist
            batView_fcbInvoiceNo_fcbDeliveryNo_ByCustomer()
            batReloadView_grdCustomerInvoiceByPeriodCustomerID()
            sbrToText_CustomerInvoiceGrid()
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Skipped while bFieldSelect is True, because the field handler already runs the same steps
    ''' after it reloads this list.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithInvoice.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithInvoice.SelectedValue) And fcbCustomerWithInvoice.NotLoadDataSet And Not bFieldSelect Then
            batView_fcbInvoiceNo_fcbDeliveryNo_ByCustomer()
            batReloadView_grdCustomerInvoiceByPeriodCustomerID()
            sbrToText_CustomerInvoiceGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only narrows the grid's view to the chosen invoice. No reload happens, so the Find filters
    ''' are unchanged.
    ''' </summary>
    Private Sub fcbInvoiceNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbInvoiceNo.SelectedIndexChanged
        If IsNumeric(fcbInvoiceNo.SelectedValue) And fcbInvoiceNo.NotLoadDataSet Then
            grdCustomerInvoice.ViewByInvoiceInstID = CType(fcbInvoiceNo.SelectedValue, Integer)
            sbrVariable()
        End If
    End Sub

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        If IsNumeric(fcbDeliveryNo.SelectedValue) And fcbDeliveryNo.NotLoadDataSet Then
            grdCustomerInvoice.ViewByDeliveryInstID = CType(fcbDeliveryNo.SelectedValue, Integer)
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Both period combos share this handler, and all four pickers are rewritten from both combos
    ''' whichever one changed. With bPeriodChange set, the grid reloads once instead of once for
    ''' every picker.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbInvoicePeriod.SelectedIndexChanged, pcbCollectionPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteInvoiceDateFrom.Value = pcbInvoicePeriod.pyDateFrom
            dteInvoiceDateTill.Value = pcbInvoicePeriod.pyDateTill
            dteCollectionDateFrom.Value = pcbCollectionPeriod.pyDateFrom
            dteCollectionDateTill.Value = pcbCollectionPeriod.pyDateTill
            batReloadView_grdCustomerInvoiceByPeriodCustomerID()
            sbrToText_CustomerInvoiceGrid()
            bPeriodChange = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till in each pair by moving the other end. For example, Invoice
    ''' From set to the 20th while Till is the 10th moves Till to the 20th. Assigning the other
    ''' picker raises this handler again; that nested run finds the pair in order and only reloads.
    ''' Senders are matched by control Name, so renaming a picker breaks this.
    ''' </summary>
    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteInvoiceDateFrom.ValueChanged, dteInvoiceDateTill.ValueChanged, dteCollectionDateFrom.ValueChanged, dteCollectionDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            '處理 dteFrom dteTill comparision
            If CType(sender, DateTimePicker).Name = "dteInvoiceDateFrom" Then
                If dteInvoiceDateFrom.Value > dteInvoiceDateTill.Value Then dteInvoiceDateTill.Value = dteInvoiceDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteInvoiceDateTill" Then
                If dteInvoiceDateFrom.Value > dteInvoiceDateTill.Value Then dteInvoiceDateFrom.Value = dteInvoiceDateTill.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteCollectionDateFrom" Then
                If dteCollectionDateFrom.Value > dteCollectionDateTill.Value Then dteCollectionDateTill.Value = dteCollectionDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteCollectionDateTill" Then
                If dteCollectionDateFrom.Value > dteCollectionDateTill.Value Then dteCollectionDateFrom.Value = dteCollectionDateTill.Value
            End If
            batReloadView_grdCustomerInvoiceByPeriodCustomerID()
            sbrToText_CustomerInvoiceGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Gated only on bNotInitialize, so it still rebuilds the customer and invoice lists during a
    ''' reset. The grid reload is left to btnReset_Click.
    ''' </summary>
    Private Sub chkCollected_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCollectionDone.CheckedChanged
        If bNotInitialize Then
            batReloadView_fcbCustomerWithInvoiceByCollectedField() 'clear if not exist
            With fcbInvoiceNo
                fcbDeliveryNo.ViewByCustomerID = -1
                ' Only the invoice list is reloaded with the new Done state. The delivery list
                ' keeps its original filter and only has its customer view cleared.
                If chkCollectionDone.Checked Then
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Done
                Else
                    .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.UnDone
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.InvoiceInst
                .LoadDataSet()
            End With
            batView_fcbInvoiceNo_fcbDeliveryNo_ByCustomer()
            If Not bReset Then
                batReloadView_grdCustomerInvoiceByPeriodCustomerID()
                sbrToText_CustomerInvoiceGrid()
            End If
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' When checked, the reload sends FindByCustomerID 0 regardless of the field and customer
    ''' selections.
    ''' </summary>
    Private Sub chkAllCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCustomer.CheckedChanged
        If bNotInitialize And Not bReset Then
            batReloadView_grdCustomerInvoiceByPeriodCustomerID()
            sbrToText_CustomerInvoiceGrid()
            sbrVariable()
        End If
    End Sub

#Region " menu "

    ''' <summary>
    ''' An empty rsNewText from the dialog means nothing is applied. When rbReverse is set, the grid
    ''' style is reapplied and the whole form is translated again from TRANSLATE_DATASET.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmNew As New frmChangeLabel
        With frmNew
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    With grdCustomerInvoice
                        .ShowColumn = EagleControlLibrary.CustomerInvoiceGrid.eGridStyle.Numeric
                        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                    End With
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Help text comes from clsEagle.读幫助 keyed by the form's Name for both arguments; title and
    ''' note are copied from psHelpTipTitle and psHelpTipNote before the modal dialog opens.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        Dim objStatusItems As System.Windows.Forms.ListBox.ObjectCollection
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            objStatusItems = .lstStatus.Items
            objStatusItems = Nothing
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Reloads the customer list with the Done state that matches chkCollectionDone, then limits it
    ''' to the selected field. CShort throws for a field value that is not numeric or lies outside
    ''' -32768 to 32767.
    ''' </summary>
    Private Sub batReloadView_fcbCustomerWithInvoiceByCollectedField()
        With fcbCustomerWithInvoice
            If chkCollectionDone.Checked = True Then
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Done
            Else
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.UnDone
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DeliveryInstIDAndCompanyNameBranchAndDone
            .LoadDataSet()
            ' Moves the selection back to the first entry after the reload, before the field view
            ' is applied.
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = CShort(fcbFieldWithCustomer.SelectedValue)
            If CShort(fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' A customer value of 0 maps to -1 for both lists, and any other value is passed through.
    ''' CType of an empty (Nothing) selection yields 0, so no selection also gives -1. Both lists go
    ''' back to value 0.
    ''' </summary>
    Private Sub batView_fcbInvoiceNo_fcbDeliveryNo_ByCustomer()
        With fcbInvoiceNo
            If CType(fcbCustomerWithInvoice.SelectedValue, Integer) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = CType(fcbCustomerWithInvoice.SelectedValue, Integer)
            End If
            .SelectedValue = 0
        End With
        With fcbDeliveryNo
            If CType(fcbCustomerWithInvoice.SelectedValue, Integer) = 0 Then
                .ViewByCustomerID = -1
            Else
                .ViewByCustomerID = CType(fcbCustomerWithInvoice.SelectedValue, Integer)
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Copies every current filter into the grid, reloads it, then reapplies the delivery and
    ''' invoice view narrowing, because the reload precedes those view settings.
    ''' </summary>
    Private Sub batReloadView_grdCustomerInvoiceByPeriodCustomerID()
        With grdCustomerInvoice
            '初始資料細則
            .FindFromInvoiceDate = dteInvoiceDateFrom.Value
            .FindTillInvoiceDate = dteInvoiceDateTill.Value
            .FindFromCollectionDate = dteCollectionDateFrom.Value
            .FindTillCollectionDate = dteCollectionDateTill.Value
            .FindByFieldID = CInt(CShort(fcbFieldWithCustomer.SelectedValue))
            ' FindByCustomerID rule: All checked gives 0. Field 0 with customer 0 gives -1.
            ' Otherwise the selected customer is used. For example, field 3 with customer 0 gives
            ' 0, and field 0 with customer 57 gives 57.
            If chkAllCustomer.Checked = True Then
                .FindByCustomerID = 0
            Else
                If CShort(fcbFieldWithCustomer.SelectedValue) = 0 And CType(fcbCustomerWithInvoice.SelectedValue, Integer) = 0 Then
                    .FindByCustomerID = -1
                Else
                    .FindByCustomerID = CType(fcbCustomerWithInvoice.SelectedValue, Integer)
                End If
            End If
            If chkCollectionDone.Checked = True Then
                .FindByCollectionDone = EagleControlLibrary.CustomerInvoiceGrid.eBoolean.Done
            Else
                .FindByCollectionDone = EagleControlLibrary.CustomerInvoiceGrid.eBoolean.UnDone
            End If
            '載入資料
            .LoadCustomerInvoice()
            ' Selects the last row only when rows are visible, so an empty result never sets
            ' CurrentRowIndex to -1.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
            '資料細則oFrm.CustomerInvoiceGrid
            .ViewByDeliveryInstID = CType(fcbDeliveryNo.SelectedValue, Integer)
            .ViewByInvoiceInstID = CType(fcbInvoiceNo.SelectedValue, Integer)
        End With
    End Sub

#End Region

    ''' <summary>
    ''' bReset is set first, so the handlers raised by the changes below skip their own grid
    ''' reloads. Only the invoice period and invoice dates are reset; the collection period and
    ''' dates keep their current values. The method ends with one list rebuild and one grid reload,
    ''' and it does not call sbrVariable.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        chkCollectionDone.Checked = False
        chkAllCustomer.Checked = False
        fcbFieldWithCustomer.SelectedValue = 0
        fcbCustomerWithInvoice.SelectedValue = 0
        fcbDeliveryNo.ViewByCustomerID = -1
        fcbInvoiceNo.ViewByCustomerID = -1
        With pcbInvoicePeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteInvoiceDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteInvoiceDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReloadView_fcbCustomerWithInvoiceByCollectedField()
        batReloadView_grdCustomerInvoiceByPeriodCustomerID()
        sbrToText_CustomerInvoiceGrid()
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes the grid copy its current row into its variables, then shows that row's
    ''' psCompanyNameBranch after the 譯縮寫 "Customer: " prefix.
    ''' </summary>
    Private Sub sbrToText_CustomerInvoiceGrid()
        With grdCustomerInvoice
            .TransferToVariable()
            pnlCustomerNameBranch.Text = clsEagle.譯縮寫("Customer: ") & .psCompanyNameBranch
        End With
    End Sub

#End Region

#Region " 公函式 "

    Private Sub sbrDataGuard()

    End Sub

#End Region

End Class
