' A query form that lists supplier bills in a grid, filtered by bill-date and payment-date ranges,
' a field and supplier choice, an all-suppliers flag and a payment-done flag. On load, settings
' are read from the shared mdiBusinessSuite values, and each lookup combo box and the grid get
' connection details and default filters for the current data period before the grid is loaded
' once. After that, each filter handler rebuilds the dependent lists, calls
' batReloadView_grdSupplierBillByPeriodSupplierID, and then calls sbrToText_SupplierBillGrid to
' refresh the supplier caption. The Boolean fields bNotInitialize, bReset, bPeriodChange,
' bFieldSelect and bCellChange are shared across handlers so that they ignore the change events
' the code raises itself.
Partial Public Class frmSupplierBillQuery
#Region " Windows Form Designer generated code "
	Dim clsEagle As New EagleClass, clsNebula As New NebulaClassLibrary.NebulaClass
	Dim clsMDI As New clsMDIClass
	Dim yDateFrom, yDateTill As Date
	''' <summary>
	''' bNotInitialize stays False until the Load handler finishes, so it actually means
	''' "initialized"; the period, date and checkbox handlers test it to skip events raised while
	''' setup assigns values. bReset, bPeriodChange and bFieldSelect are held True only while one
	''' handler runs, to silence the others.
	''' </summary>
	Dim bNotInitialize, bPeriodChange, bFieldSelect, bCategorySelect, bCellChange, bReset As Boolean
	''' <summary>
	''' These are the loop variables of sbrControlSetting and sbrScanControl. A recursive call
	''' reassigns ctlContainer, but each For Each keeps its own enumerator, so the outer loop still
	''' visits every child.
	''' </summary>
	Dim ctlForm, ctlContainer As Control
	''' <summary>
	''' These are filled by sbrApplyOption before sbrApplyConfig hands them to the date pickers and
	''' the grid. The numeric ones are "n" plus a decimal count, so a setting of 2 gives the .NET
	''' format "n2".
	''' </summary>
	Dim sMaterialQuantityFormat, sCurrencyFormat, sDateFormat As String
	Dim MDI As New mdiBusinessSuite
#End Region

#Region " Variable "
	''' <summary>
	''' Only when mdiBusinessSuite.DESIGN is set, this writes the selected receive, bill and
	''' supplier values into the title bar. Most handlers call it last, so the title shows the
	''' selection after their changes.
	''' </summary>
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Me.Text = "RecInst: " & fcbReceiveNo.SelectedValue & "InvInst: " & fcbBillDebitNo.SelectedValue & "  Sup: " & fcbSupplierWithBillDebit.SelectedValue
		End If
	End Sub
#End Region

#Region " Control"
	''' <summary>
	''' Must run before sbrApplyConfig, because it fills the format strings that sbrApplyConfig
	''' uses. Both period boxes and both date ranges start at the begin and end dates that clsNebula
	''' returns for DATA_PERIOD.
	''' </summary>
	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
		End With

		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
		End With

		With pcbBillPeriod
			.LoadPeriod()
			.Text = mdiBusinessSuite.DATA_PERIOD
		End With
		' These assignments raise ValueChanged, but bNotInitialize is still False here, so the
		' date handler returns without reloading the grid.
		dteBillDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
		dteBillDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

		With pcbPaymentPeriod
			.LoadPeriod()
			.Text = mdiBusinessSuite.DATA_PERIOD
		End With
		dtePaymentDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
		dtePaymentDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
	End Sub
	''' <summary>
	''' Each lookup combo gets connection and filter properties before LoadDataSet, and its View
	''' properties are set after loading. The supplier and bill-number lists start with FindByDone
	''' No, which matches the unchecked chkBillPaymentDone. The receive and bill lists are limited
	''' to the data period dates.
	''' </summary>
	Private Sub sbrApplyConfig()
		dteBillDateFrom.CustomFormat = sDateFormat
		dteBillDateTill.CustomFormat = sDateFormat
		dtePaymentDateFrom.CustomFormat = sDateFormat
		dtePaymentDateTill.CustomFormat = sDateFormat

		With fcbFieldWithSupplier
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
			.FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.WithGroup
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
			.LoadDataSet()
		End With
		With fcbSupplierWithBillDebit
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Yes
			.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
			.LoadDataSet()
			.ViewOrSupplierIDZero = True
		End With
		With fcbReceiveNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.ReceiveNo
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.ReceiveNo
			.LoadDataSet()
			.ViewOrReceiveInstIDZero = True
		End With
		With fcbBillDebitNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.BillNo
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
			.FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Yes
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.BillNo
			.LoadDataSet()
			.ViewOrBillInstIDZero = True
		End With
		' The grid is only configured here. Its first LoadSupplierBill happens when the Load
		' handler calls batReloadView_grdSupplierBillByPeriodSupplierID.
		With grdSupplierBill
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.AllExcludeID
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.CurrencyFormat = sCurrencyFormat
			.DateFormat = sDateFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByBillPaymentDone = EagleControlLibrary.SupplierBillGrid.eBoolean.No
			.FindByBill = EagleControlLibrary.SupplierBillGrid.eBoolean.Yes
			.FindFromBillDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillBillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.FindFromPaymentDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillPaymentDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.CaptionText = clsEagle.譯句子("Supplier Bill: ")
			.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.AllExcludeID
		End With
	End Sub


#End Region

#Region " Tool Tip & Translation "
	''' <summary>
	''' Visits the form's top-level controls. sbrScanControl descends only into controls whose type
	''' appears in clsMDI.ContainerType, so a nested control gets a tooltip only if its parent's
	''' type is listed there.
	''' </summary>
	Private Sub sbrControlSetting()
		For Each ctlForm In Me.Controls
			Call sbrScanControl(ctlForm)
		Next
	End Sub
	Private Sub sbrScanControl(ByVal ctlAllControl As Control)
		With ctlAllControl
			' The tooltip text comes from 載幫助, keyed by form name and control name, and is then
			' passed through 譯句子.
			ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
			If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
				For Each ctlContainer In .Controls
					Call sbrScanControl(ctlContainer)
				Next
			End If
		End With
	End Sub
#End Region

#Region " Event "
	''' <summary>
	''' The order matters. Options, config, optional tooltips and translation come first. Next come
	''' the supplier filters of both number lists, then the grid load and the caption. Only then is
	''' bNotInitialize set, so later events start acting.
	''' </summary>
	Private Sub frmSupplierOrderMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call sbrApplyOption()
		Call sbrApplyConfig()

		If mdiBusinessSuite.SHOW_TOOL_TIP Then
			Call sbrControlSetting()
		End If
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		' -1 is the value batView_fcbBillDebitNo_fcbReceiveNo_BySupplier uses when no supplier is
		' selected, so the start state matches "supplier 0".
		fcbReceiveNo.ViewBySupplierID = -1
		fcbBillDebitNo.ViewBySupplierID = -1
		Call batReloadView_grdSupplierBillByPeriodSupplierID()
		Call sbrToText_SupplierBillGrid()
		bNotInitialize = True
		Call sbrVariable()
	End Sub

	Private Sub frmSupplierOrderMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Removes this form's name from the shared FORM_OPEN_ARRAYLIST as the form closes.
		mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
	End Sub
	''' <summary>
	''' Acts only while the grid's NotLoadDataSet is True. It sets bCellChange so that the MouseUp
	''' from the same click does not refresh a second time.
	''' </summary>
	Private Sub grdSupplierBill_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.CurrentCellChanged
		If grdSupplierBill.NotLoadDataSet Then
			bCellChange = True
			Call sbrToText_SupplierBillGrid()
			Call sbrDataGuard()
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Refreshes only when no cell change came before this click, such as a click on the already
	''' current cell. It always clears bCellChange so the next click is judged on its own.
	''' </summary>
	Private Sub grdSupplierBill_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSupplierBill.MouseUp
		If bCellChange = False Then
			If grdSupplierBill.NotLoadDataSet Then
				Call sbrToText_SupplierBillGrid()
			End If
			Call sbrDataGuard()
			Call sbrVariable()
		End If
		bCellChange = False
	End Sub
	''' <summary>
	''' Reapplies the column style after a resize, but only once initialization is done.
	''' </summary>
	Private Sub grdSupplierBill_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.SizeChanged
		With grdSupplierBill
			If bNotInitialize Then .ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.AllExcludeID
		End With
	End Sub
	Private Sub grdSupplierBill_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.Leave
		' Clears the flag so that a cell change made from the keyboard does not suppress the
		' refresh on the next click after focus returns.
		bCellChange = False
	End Sub

	''' <summary>
	''' bFieldSelect is held True while the supplier list is rebuilt, so the supplier handler, fired
	''' by that rebuild changing its selection, skips a duplicate reload. The order is supplier
	''' list, then bill and receive lists, then grid, then caption. Events whose SelectedValue is
	''' not numeric are ignored.
	''' </summary>
	Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet And bReset = False Then
			bFieldSelect = True
			Call batReloadView_fcbSupplierWithBillDebitByPaidField()
			Call batView_fcbBillDebitNo_fcbReceiveNo_BySupplier()
			Call batReloadView_grdSupplierBillByPeriodSupplierID()
			Call sbrToText_SupplierBillGrid()
			bFieldSelect = False
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Follows the same path as a field change but keeps the supplier list. The bill and receive
	''' lists are refiltered by the new supplier before the grid reloads.
	''' </summary>
	Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithBillDebit.SelectedIndexChanged
		If IsNumeric(fcbSupplierWithBillDebit.SelectedValue) And fcbSupplierWithBillDebit.NotLoadDataSet And bFieldSelect = False And bReset = False Then
			Call batView_fcbBillDebitNo_fcbReceiveNo_BySupplier()
			Call batReloadView_grdSupplierBillByPeriodSupplierID()
			Call sbrToText_SupplierBillGrid()
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Changes only the grid's ViewByBillInstID over rows already loaded. No reload happens.
	''' </summary>
	Private Sub fcbBillNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbBillDebitNo.SelectedIndexChanged
		If IsNumeric(fcbBillDebitNo.SelectedValue) And fcbBillDebitNo.NotLoadDataSet And bReset = False Then
			grdSupplierBill.ViewByBillInstID = fcbBillDebitNo.SelectedValue
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Changes only the grid's ViewByReceiveInstID over rows already loaded. No reload happens.
	''' </summary>
	Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNo.SelectedIndexChanged
		If IsNumeric(fcbReceiveNo.SelectedValue) And fcbReceiveNo.NotLoadDataSet And bReset = False Then
			grdSupplierBill.ViewByReceiveInstID = fcbReceiveNo.SelectedValue
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Both period boxes share this handler, and both date ranges are copied each time, whichever
	''' box changed. bPeriodChange silences the date handler during the four assignments, so the
	''' grid reloads once instead of up to four times.
	''' </summary>
	Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	pcbBillPeriod.SelectedIndexChanged, pcbPaymentPeriod.SelectedIndexChanged
		If bNotInitialize And bReset = False Then
			bPeriodChange = True
			dteBillDateFrom.Value = pcbBillPeriod.pyDateFrom
			dteBillDateTill.Value = pcbBillPeriod.pyDateTill
			dtePaymentDateFrom.Value = pcbPaymentPeriod.pyDateFrom
			dtePaymentDateTill.Value = pcbPaymentPeriod.pyDateTill
			Call batReloadView_grdSupplierBillByPeriodSupplierID()
			Call sbrToText_SupplierBillGrid()
			bPeriodChange = False
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Keeps From no later than Till for the picker that changed. For example, setting bill From to
	''' the 15th while Till is the 10th moves Till to the 15th. That assignment re-enters this
	''' handler, which finds the range valid and reloads. The outer call then reloads again.
	''' </summary>
	Private Sub dteDateFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	dteBillDateFrom.ValueChanged, dteBillDateTill.ValueChanged, dtePaymentDateFrom.ValueChanged, dtePaymentDateTill.ValueChanged
		If bNotInitialize And bPeriodChange = False And bReset = False Then
			If CType(sender, DateTimePicker).Name = "dtePaymentDateFrom" Then
				If dtePaymentDateFrom.Value > dtePaymentDateTill.Value Then
					dtePaymentDateTill.Value = dtePaymentDateFrom.Value
				End If
			End If
			If CType(sender, DateTimePicker).Name = "dtePaymentDateTill" Then
				If dtePaymentDateFrom.Value > dtePaymentDateTill.Value Then
					dtePaymentDateFrom.Value = dtePaymentDateTill.Value
				End If
			End If
			If CType(sender, DateTimePicker).Name = "dteBillDateFrom" Then
				If dteBillDateFrom.Value > dteBillDateTill.Value Then
					dteBillDateTill.Value = dteBillDateFrom.Value
				End If
			End If
			If CType(sender, DateTimePicker).Name = "dteBillDateTill" Then
				If dteBillDateFrom.Value > dteBillDateTill.Value Then
					dteBillDateFrom.Value = dteBillDateTill.Value
				End If
			End If
			Call batReloadView_grdSupplierBillByPeriodSupplierID()
			Call sbrToText_SupplierBillGrid()
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' There is no bReset test at the top, so a reset that unchecks the box still rebuilds the
	''' supplier list and the bill-number list with the matching FindByDone. Only the grid reload is
	''' skipped, because btnReset_Click does that itself at the end.
	''' </summary>
	Private Sub chkPaid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBillPaymentDone.CheckedChanged
		If bNotInitialize Then
			Call batReloadView_fcbSupplierWithBillDebitByPaidField()
			fcbReceiveNo.ViewBySupplierID = -1
			With fcbBillDebitNo
				If chkBillPaymentDone.Checked Then
					.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
				Else
					.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
				End If
				.DisplayField = EagleControlLibrary.FieldComboBox.eField.BillNo
				.LoadDataSet()
			End With

			Call batView_fcbBillDebitNo_fcbReceiveNo_BySupplier()
			If bReset = False Then
				Call batReloadView_grdSupplierBillByPeriodSupplierID()
				Call sbrToText_SupplierBillGrid()
				Call sbrVariable()
			End If
		End If
	End Sub
	''' <summary>
	''' Reloads the grid. With the box checked, the supplier filter becomes 0, whatever is selected.
	''' </summary>
	Private Sub chkAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSupplier.CheckedChanged
		If bNotInitialize And bReset = False Then
			Call batReloadView_grdSupplierBillByPeriodSupplierID()
			Call sbrToText_SupplierBillGrid()
			Call sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Shows the label editor modally. If it returns new text, the affected controls are
	''' retranslated. A reverse result also resets the grid columns and retranslates the whole form
	''' before the dialog is disposed.
	''' </summary>
	Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim frmChange As New frmChangeLabel
		With frmChange
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					grdSupplierBill.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.AllExcludeID
					Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
		frmChange.Dispose()
	End Sub
	''' <summary>
	''' Loads the help title and note through 讀幫助, passing the form name for both arguments, then
	''' shows the help dialog modally.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim objList As System.Windows.Forms.ListBox.ObjectCollection, frmHelp As New frmHelp
		With frmHelp
			clsEagle.讀幫助(Me.Name, Me.Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			objList = frmHelp.lstStatus.Items
			With objList
			End With
			.ShowDialog()
		End With
		frmHelp.Dispose()
	End Sub
#End Region

#Region " Grid & Field "
	''' <summary>
	''' Reloads the supplier list with FindByDone matching the checkbox and moves it to the first
	''' row. It then limits the list by the chosen field. For example, with field 3 chosen the view
	''' is field 3 and the selected value becomes 0. With field 0 the selection is left on the first
	''' row.
	''' </summary>
	Private Sub batReloadView_fcbSupplierWithBillDebitByPaidField()
		With fcbSupplierWithBillDebit
			If chkBillPaymentDone.Checked Then
				.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
			Else
				.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
			End If
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
			.LoadDataSet()
			If .SelectedIndex > 0 Then .SelectedIndex = 0
			.ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
			If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
		End With
	End Sub
	''' <summary>
	''' Supplier 0 becomes -1 for both number lists; any other supplier ID is passed through. Both
	''' selections are reset to 0, and the following grid reload reads them back into its view
	''' filters.
	''' </summary>
	Private Sub batView_fcbBillDebitNo_fcbReceiveNo_BySupplier()
		With fcbBillDebitNo
			If CInt(fcbSupplierWithBillDebit.SelectedValue) = 0 Then
				.ViewBySupplierID = -1
			Else
				.ViewBySupplierID = CInt(fcbSupplierWithBillDebit.SelectedValue)
			End If
			.SelectedValue = 0
		End With
		With fcbReceiveNo
			If CInt(fcbSupplierWithBillDebit.SelectedValue) = 0 Then
				.ViewBySupplierID = -1
			Else
				.ViewBySupplierID = CInt(fcbSupplierWithBillDebit.SelectedValue)
			End If
			.SelectedValue = 0
		End With
	End Sub
	''' <summary>
	''' Copies both date ranges and the field into the grid filters. The supplier filter is 0 when
	''' all suppliers is checked, -1 when field and supplier are both 0, and otherwise the supplier
	''' ID. For example, field 5 with supplier 0 also gives 0.
	''' </summary>
	Private Sub batReloadView_grdSupplierBillByPeriodSupplierID()
		With grdSupplierBill
			.FindFromBillDate = dteBillDateFrom.Value
			.FindTillBillDate = dteBillDateTill.Value
			.FindFromPaymentDate = dtePaymentDateFrom.Value
			.FindTillPaymentDate = dtePaymentDateTill.Value
			.FindByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
			If chkAllSupplier.Checked Then
				.FindBySupplierID = 0
			Else
				If CShort(fcbFieldWithSupplier.SelectedValue) = 0 And CInt(fcbSupplierWithBillDebit.SelectedValue) = 0 Then
					.FindBySupplierID = -1
				Else
					.FindBySupplierID = CInt(fcbSupplierWithBillDebit.SelectedValue)
				End If
			End If
			If chkBillPaymentDone.Checked Then
				.FindByBillPaymentDone = EagleControlLibrary.SupplierBillGrid.eBoolean.Yes
			Else
				.FindByBillPaymentDone = EagleControlLibrary.SupplierBillGrid.eBoolean.No
			End If
			.LoadSupplierBill()
			' After loading, the last row becomes current when any rows are visible.
			' TransferToVariable then reads that row, and the receive and bill view filters are
			' reapplied from the combo boxes.
			If .VisibleRowCount > 0 Then
				.CurrentRowIndex = .RowCount - 1
			End If
			.TransferToVariable()
			.ViewByReceiveInstID = CInt(fcbReceiveNo.SelectedValue)
			.ViewByBillInstID = CInt(fcbBillDebitNo.SelectedValue)
		End With
	End Sub
	''' <summary>
	''' bReset silences most handlers while the defaults are restored, then the supplier list and
	''' grid are reloaded once at the end. bReset is cleared only afterwards, and sbrVariable is not
	''' called here.
	''' </summary>
	Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
		bReset = True
		chkBillPaymentDone.Checked = False
		chkAllSupplier.Checked = False
		fcbFieldWithSupplier.SelectedValue = 0
		fcbSupplierWithBillDebit.SelectedValue = 0
		fcbReceiveNo.ViewBySupplierID = -1
		fcbBillDebitNo.ViewBySupplierID = -1
		With pcbBillPeriod
			.LoadPeriod()
			.Text = mdiBusinessSuite.DATA_PERIOD
		End With
		dteBillDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
		dteBillDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
		With pcbPaymentPeriod
			.LoadPeriod()
			.Text = mdiBusinessSuite.DATA_PERIOD
		End With
		dtePaymentDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
		dtePaymentDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
		Call batReloadView_fcbSupplierWithBillDebitByPaidField()
		Call batReloadView_grdSupplierBillByPeriodSupplierID()
		Call sbrToText_SupplierBillGrid()
		bReset = False
	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub
#End Region

#Region " Checking Constraints "
	''' <summary>
	''' Copies the grid's current row into its variables and shows that row's supplier name, with
	''' the 譯縮寫 label, in the panel.
	''' </summary>
	Private Sub sbrToText_SupplierBillGrid()
		With grdSupplierBill
			.TransferToVariable()
			pnlSupplierNameBranch.Text = clsEagle.譯縮寫("Supplier: ") & .psCompanyNameBranch
		End With
	End Sub
	Private Sub sbrDataGuard()

	End Sub
#End Region

End Class
