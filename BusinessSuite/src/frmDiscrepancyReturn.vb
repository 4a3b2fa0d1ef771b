#Region "Imports"
Imports System.Math
#End Region

''' <summary>
''' Discrepancy Return: a note (numbered from Initialize's "Return No") taking the supplier's discrepancy items marked
''' "to return". Items shipped to stock leave the stock on the stock date; taking an item off the note books
''' it back in.
''' </summary>
Public Class frmDiscrepancyReturn

#Region "Structure & Class"
	''' <summary>
	''' clsEagle gets its connection settings in sbrApplyOption and then serves the form's reads,
	''' writes and text translations, so that sub must run before any of them.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' Counts the numbering attempts in btnNew_Click, which stops at 300.
	''' </summary>
	Dim iSecondAdd As Integer
	''' <summary>
	''' iDiscrepancyID is the upper grid's current item, set in sbrToText_Discrepancy. iReturnItemID
	''' is the lower grid's current item, set in sbrToText_ReturnItem, and is 0 when no row is
	''' current.
	''' </summary>
	Dim iDiscrepancyID, iReturnItemID As Integer
	''' <summary>
	''' These are read once in sbrApplyInitialize and passed back with each new-number request. An
	''' iDigitLen of 0 keeps btnNew disabled in sbrDataGuard.
	''' </summary>
	Dim iPrefixLen, iDigitLen As Integer
	Dim sReturnNo, sFirstReturnNo As String
	''' <summary>
	''' Stock of the current upper-grid material. It is refreshed on each selection and read again
	''' in btnAdd_Click just before the check.
	''' </summary>
	Dim dMaterialBalance As Decimal
	Dim sMaterialQuantityFormat, sDateFormat As String
	''' <summary>
	''' bNotInitialize stays False until Load has filled the controls, so the handlers ignore the
	''' events raised while loading. bLoadCombo, bFieldSelect, bReset, bReadInstruction and
	''' bToTextSub silence handlers while the code itself changes controls.
	''' </summary>
	Dim bNotInitialize, bLoadCombo, bFieldSelect, bCellChange, bReset, bToTextSub, bReadInstruction As Boolean
	''' <summary>
	''' bInstructionChanged marks unsaved edits to the note's date or remark and is checked on
	''' Closing.
	''' </summary>
	Dim bInstructionChanged, bDateMustSequent, bWarehousingLic As Boolean
	''' <summary>
	''' dsReturnItem backs grdReturn, and fxReturnItemCount counts the rows of its first table.
	''' </summary>
	Dim dsReturnNo, dsReturnItem As DataSet
	''' <summary>
	''' This is the lower-grid row under the cursor, or Nothing when there is none. btnDelete reads
	''' it.
	''' </summary>
	Dim rwReturnItem As DataRow
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Sub"
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			' In design mode the caption shows the current IDs and stock for inspection.
			Text = "  ReturnInst:" & fxReturnInstID() & "  Dis:" & iDiscrepancyID & "  ReturnItem:" & iReturnItemID & "  Stock:" & dMaterialBalance
		End If
	End Sub

	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			' The decimal-count option becomes a .NET numeric format. For example, "2" gives "n2",
			' which shows 1234.5 as 1,234.50.
			sMaterialQuantityFormat = "n" + .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
			' This option sets both the stock-date floor in sbrToText_Discrepancy and whether the
			' stock date follows the note date in Instruction_Changed.
			bDateMustSequent = CBool(.取選擇值("chkInventoryDateMustSequent", mdiBusinessSuite.ORGANIZATION_ID))
			' Without the warehousing licence no stock is booked, as in receiving.
			bWarehousingLic = CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("WarehousingLic"), Byte) > 0
			' Without the licence batStock books nothing, so the stock date cannot be edited.
			dteWarehouseDate.Enabled = bWarehousingLic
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
	''' Must run after sbrApplyOption, because it uses the date and quantity formats that sub reads.
	''' </summary>
	Private Sub sbrApplyConfig()
		dteReturnDate.CustomFormat = sDateFormat
		dteWarehouseDate.CustomFormat = sDateFormat

		' The field box only narrows the supplier box through ViewByFieldID in
		' fcbFieldWithSupplier_SelectedIndexChanged.
		With fcbFieldWithSupplier
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.字域名
			.FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.自己
			.FindByDisconMasters = EagleControlLibrary.FieldComboBox.eBoolean.全部
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.字域名
			.LoadDataSet()
		End With
		' The supplier chosen here drives the notes list, the upper grid and the New button.
		With fcbSupplierWithDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByReceive = EagleControlLibrary.FieldComboBox.eBoolean.是
			.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.全部
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
			.LoadDataSet()
		End With

		' The upper grid lists the supplier's discrepancy items still to return.
		With grdDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -3
			.FindByToReturn = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
			' The same column style is applied again on every resize and after a label change.
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With

		' The lower grid lists the items of the chosen note.
		Dim tsItem As New DataGridTableStyle
		' MappingName must match the name of the table returned by the note's item query, or the
		' DataGrid ignores this style and shows its default columns.
		tsItem.MappingName = "dtMaterialReceive_PurchaseOrder"
		sbrAddColumn(tsItem, "ReceiveNo", "Supplier DO No", "", 100)
		sbrAddColumn(tsItem, "DiscrepancyNo", "Discrepancy No", "", 100)
		sbrAddColumn(tsItem, "MaterialNameNo", "Material", "", 220)
		' Quantities use the same format as the stock panel.
		sbrAddColumn(tsItem, "ReceiveQuantity", "Qty", sMaterialQuantityFormat, 80)
		sbrAddColumn(tsItem, "UnitSign", "Unit", "", 50)
		sbrAddColumn(tsItem, "ReceiveNote", "Note", "", 150)
		grdReturn.TableStyles.Add(tsItem)
	End Sub

	''' <summary>
	''' Headers are translated. Any column given a format is right-aligned, which here is only Qty.
	''' </summary>
	Private Sub sbrAddColumn(ByVal tsStyle As DataGridTableStyle, ByVal sMappingName As String, ByVal sHeaderText As String, ByVal sFormat As String, ByVal iWidth As Integer)
		Dim dgcColumn As New DataGridTextBoxColumn
		With dgcColumn
			.MappingName = sMappingName
			.HeaderText = clsEagle.譯縮寫(sHeaderText)
			.Format = sFormat
			.Width = iWidth
			If sFormat <> "" Then .Alignment = HorizontalAlignment.Right
		End With
		tsStyle.GridColumnStyles.Add(dgcColumn)
	End Sub

	Private Sub sbrApplyInitialize()
		With clsEagle
			' Numbering settings for "Return No" are read once per form load.
			.讀自動號碼("Return No", mdiBusinessSuite.ORGANIZATION_ID)
			sFirstReturnNo = .psFirstNo
			iPrefixLen = .piPrefixLength
			iDigitLen = .piDigitLength
		End With
	End Sub

	Private Sub sbrControlSetting()
		' Runs only when tooltips are on. Each top-level control is passed to the recursive scan.
		For Each ctlForm In Controls
			sbrScanControl(ctlForm)
		Next
	End Sub

	''' <summary>
	''' Each control gets a tooltip from the help text stored under the form and control names. Only
	''' types listed in clsMDI.ContainerType are entered, so children of other controls get none.
	''' </summary>
	Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
		With ctlAllControl
			ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
			If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
				For Each ctlContainer In .Controls
					sbrScanControl(ctlContainer)
				Next
			End If
		End With
	End Sub

#End Region

#Region " 射擊波"
	''' <summary>
	''' Options come before config because config uses the formats. Config comes before any data
	''' load. bNotInitialize is raised only after the notes combo and upper grid are filled, so
	''' their change events are ignored; the lower grid, texts and buttons are then filled by hand.
	''' </summary>
	Private Sub frmDiscrepancyReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
		sbrApplyInitialize()

		batReload_cboReturnNo()
		batReload_grdDiscrepancyBySupplier()

		bNotInitialize = True
		batReload_grdReturn()
		sbrToText_Discrepancy()
		' Cleared after loading so that any date or remark events fired during load do not count
		' as edits.
		bInstructionChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithDiscrepancy.Focus()
	End Sub

	Private Sub frmDiscrepancyReturn_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			' A note with no items is not left behind: the user cancels the exit or it is removed.
			If fxReturnInstID() > 0 And fxReturnItemCount() = 0 Then
				' OK removes the empty note and closes the form; Cancel keeps it open.
				mbrOkCancel = MsgBox(.譯句子("Return No: ") & cboReturnNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, .譯句子("Exit " & Text))
				If mbrOkCancel = MsgBoxResult.Cancel Then
					e.Cancel = True
				Else
					.除材料退還指示(fxReturnInstID(), EagleClass.ePOP.ALL)
					' In every branch where the close goes ahead, the form leaves the open-forms
					' list.
					mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
				End If
			ElseIf bInstructionChanged Then
				' Answering No keeps the form open so the edits can still be saved.
				mbrYesNo = MsgBox(.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, .譯句子("Exit " & Text))
				If mbrYesNo = MsgBoxResult.No Then
					e.Cancel = True
				Else
					mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
				End If
			Else
				mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
			End If
		End With
	End Sub

	Private Sub grdDiscrepancy_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.CurrentCellChanged
		' Nothing happens while the grid reloads. bCellChange tells MouseUp that this click has
		' already refreshed.
		If grdDiscrepancy.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub grdDiscrepancy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDiscrepancy.MouseUp
		' Clicking the row that is already current raises no cell change, so MouseUp refreshes in
		' that case. After a cell change the refresh is not repeated.
		If Not bCellChange Then
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
		' Cleared so that the next click refreshes again.
		bCellChange = False
	End Sub

	Private Sub grdDiscrepancy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.Leave
		' Cleared on leaving, so a stale flag from a cell change without a mouse-up cannot block
		' the next click's refresh.
		bCellChange = False
	End Sub

	Private Sub grdDiscrepancy_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.SizeChanged
		If bNotInitialize Then grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
	End Sub

	Private Sub grdReturn_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReturn.CurrentCellChanged
		' Skipped during a reset, because batReset ends with a full reload through
		' sbrSupplierChanged.
		If bNotInitialize And Not bReset Then
			sbrToText_ReturnItem()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub fcbFieldWithSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		' The supplier box is reset and re-filtered by field. bFieldSelect mutes that box's own
		' change handler, so sbrSupplierChanged runs only once, at the end.
		If fcbFieldWithSupplier.NotSystemChange And bNotInitialize Then
			bFieldSelect = True
			With fcbSupplierWithDiscrepancy
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
				' A chosen field (ID above 0) also clears the supplier choice, so no supplier
				' outside the field stays selected.
				If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
			End With
			bFieldSelect = False
			sbrSupplierChanged()
		End If
	End Sub

	Private Sub fcbSupplierWithDiscrepancy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithDiscrepancy.SelectedIndexChanged
		' Reacts only to the user's choice, not to changes made while loading or during field
		' filtering.
		If fcbSupplierWithDiscrepancy.NotSystemChange And Not bFieldSelect And bNotInitialize Then sbrSupplierChanged()
	End Sub

	Private Sub cboReturnNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReturnNo.SelectedIndexChanged
		' While bLoadCombo is set, batReload_cboReturnNo rebinds the combo and then calls this
		' handler itself once.
		If Not bLoadCombo And bNotInitialize Then
			With clsEagle
				' bReadInstruction stops Instruction_Changed from marking an edit, or moving the
				' stock date, while the stored date and remark are loaded.
				bReadInstruction = True
				If fxReturnInstID() > 0 Then
					.讀材料退還指示_日期及備註(fxReturnInstID())
					dteReturnDate.Value = .pyReturnDate
					txtReturnRemark.Text = .ptReturnRemark
				End If
				bReadInstruction = False
			End With
			batReload_grdReturn()
			' A freshly opened note starts with no unsaved changes.
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReturnRemark.TextChanged, dteReturnDate.ValueChanged
		' An edit counts only when a note is open and the change does not come from loading,
		' resetting or reading.
		If bNotInitialize And Not bReset And Not bReadInstruction And fxReturnInstID() > 0 Then bInstructionChanged = True
		' When stock dates need not be in sequence, the stock date follows the note's date.
		If bNotInitialize And Not bReadInstruction And Not bDateMustSequent Then dteWarehouseDate.Value = dteReturnDate.Value.Date
	End Sub

	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		' After relabelling, clsEagle picks up the shared translation set again. With rbReverse
		' set, the grid style and every control's translation are applied again.
		Dim frm As New frmChangeLabel
		With frm
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub

	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		' The status panel reports stock sufficiency, using fxLackStock, only when the upper grid
		' shows rows.
		Dim frm As New frmHelp
		With frm
			clsEagle.讀幫助(Name, Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			.pnlName.Text = grdDiscrepancy.psMaterialNameNo
			If grdDiscrepancy.VisibleRowCount > 0 Then
				With .pnlStatus1
					If fxLackStock() Then
						.Text = clsEagle.譯句子("Lack stock")
					Else
						.Text = clsEagle.譯句子("Enough stock")
					End If
					.ToolTipText = clsEagle.譯句子("Can't return more than the stock balance. For Ship-To-Stock only")
				End With
			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	Private Function fxReturnInstID() As Integer
		' Returns 0 when nothing is selected or the value is not numeric. The blank entry's ID is
		' also 0, so callers treat "greater than 0" as "a note is open".
		If cboReturnNo.SelectedValue Is Nothing OrElse Not IsNumeric(cboReturnNo.SelectedValue) Then Return 0
		Return CInt(cboReturnNo.SelectedValue)
	End Function

	Private Function fxReturnItemCount() As Integer
		' A DataSet with no table counts as empty. This covers the empty DataSet that
		' batReload_grdReturn builds when no note is chosen.
		If dsReturnItem Is Nothing OrElse dsReturnItem.Tables.Count = 0 Then Return 0
		Return dsReturnItem.Tables(0).Rows.Count
	End Function

	''' <summary>True when the chosen item was shipped to stock and the stock holds less than it.</summary>
	Private Function fxLackStock() As Boolean
		With grdDiscrepancy
			' Abs compares the size of the quantity whatever its sign. For example, a quantity of
			' -5 against a balance of 3 gives 5 > 3, which counts as lacking stock. Items not
			' shipped to stock, intangible items, or a missing licence never lack stock.
			Return bWarehousingLic And .pbShipToStock And Not .pbIntangibleItem And Abs(.pdReceiveQuantity) > dMaterialBalance
		End With
	End Function

	Private Sub sbrSupplierChanged()
		' Order matters. The notes combo is rebuilt first because batReload_grdReturn reads the
		' note selected there.
		batReload_cboReturnNo()
		batReload_grdDiscrepancyBySupplier()
		batReload_grdReturn()
		sbrToText_Discrepancy()
		sbrDataGuard()
		sbrVariable()
	End Sub

	''' <summary>The supplier's notes, after a blank entry (ID 0) for "no note".</summary>
	Private Sub batReload_cboReturnNo(Optional ByVal iSelectID As Integer = 0)
		' The combo's own handler is muted while its data source is replaced.
		bLoadCombo = True
		' Notes are listed once a supplier is chosen.
		If CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 Then dsReturnNo = clsEagle.選材料退還指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID) Else dsReturnNo = New DataSet
		' When no table is returned, an empty one with the two bound columns is built so the blank
		' row can still be added and bound.
		If dsReturnNo.Tables.Count = 0 Then dsReturnNo.Tables.Add("dtMaterialReturnInstruction").Columns.AddRange(New DataColumn() { _
		  New DataColumn("ReturnInstID", GetType(Integer)), New DataColumn("ReturnNo", GetType(String))})
		With dsReturnNo.Tables(0)
			Dim rwBlank As DataRow = .NewRow
			rwBlank("ReturnInstID") = 0
			rwBlank("ReturnNo") = ""
			' The blank row sits at index 0, so a SelectedValue of 0 means "no note".
			.Rows.InsertAt(rwBlank, 0)
		End With
		With cboReturnNo
			.DataSource = dsReturnNo.Tables(0)
			.DisplayMember = "ReturnNo"
			.ValueMember = "ReturnInstID"
			' The default of 0 picks the blank row. btnNew passes the new note's ID so that the
			' note opens at once.
			.SelectedValue = iSelectID
		End With
		bLoadCombo = False
		' Called directly because the rebinding happened while the handler was muted. This loads
		' the chosen note's date, remark and items.
		cboReturnNo_SelectedIndexChanged(cboReturnNo, EventArgs.Empty)
	End Sub

	Private Sub batReload_grdDiscrepancyBySupplier()
		With grdDiscrepancy
			If CInt(fcbSupplierWithDiscrepancy.SelectedValue) = 0 Then
				' A supplier ID of 0 is passed to the grid as -1 rather than 0.
				.FindBySupplierID = -1
			Else
				.FindBySupplierID = fcbSupplierWithDiscrepancy.SelectedValue
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	Private Sub batReload_grdReturn()
		' With no note chosen the grid stays empty.
		If fxReturnInstID() > 0 Then dsReturnItem = clsEagle.選材料接收_依退還指示(fxReturnInstID()) Else dsReturnItem = New DataSet
		If dsReturnItem.Tables.Count > 0 Then
			grdReturn.DataSource = dsReturnItem.Tables(0)
		Else
			grdReturn.DataSource = Nothing
		End If
		grdReturn.CaptionText = clsEagle.譯句子("Return Item: ") & cboReturnNo.Text
		' A new data source moves the cursor, so the current return item is read again.
		sbrToText_ReturnItem()
	End Sub

	''' <summary>Books the item's quantity out of stock (bOut) or back in, when it was shipped to stock.</summary>
	Private Sub batStock(ByVal iMaterialID As Integer, ByVal dQuantity As Decimal, ByVal bShipToStock As Boolean, ByVal bIntangibleItem As Boolean, _
	  ByVal bOut As Boolean)
		' These are the same three conditions fxLackStock uses, so the items checked for stock are
		' exactly the items booked.
		If bWarehousingLic And bShipToStock And Not bIntangibleItem Then
			With clsEagle
				If bOut Then
					' Booking out puts the quantity in the second quantity argument with 0 in the
					' first, on the stock date, with the note number as reference.
					.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, dQuantity, cboReturnNo.Text, _
					  .譯句子("Discrepancy Return"), bDateMustSequent, EagleClass.ePOP.ALL)
				Else
					' Cancelling swaps the arguments, putting the quantity first and 0 second.
					.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, dQuantity, 0, cboReturnNo.Text, _
					  .譯句子("Discrepancy Return Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
				End If
			End With
		End If
	End Sub

	Private Sub batReset()
		' bReset mutes the date, remark and lower-grid handlers and sbrDataGuard while the
		' controls are cleared.
		bReset = True
		With dteReturnDate
			' Today is used unless it falls below the picker's MinDate, which a DateTimePicker
			' would reject.
			If Today > .MinDate Then .Value = Today Else .Value = .MinDate
		End With
		txtReturnRemark.ResetText()
		With fcbSupplierWithDiscrepancy
			' The supplier list is reloaded, re-filtered by the current field, then cleared, so no
			' supplier or note stays chosen.
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		bReset = False
		' Runs after bReset is lowered, so the reload and the button states take effect.
		sbrSupplierChanged()
		bInstructionChanged = False
	End Sub

#End Region

#Region "Button"
	Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
		batReset()
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithDiscrepancy.Focus()
	End Sub

	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
		With clsEagle
			' The next number is asked again while the insert reports it taken, at most 300 times.
			iSecondAdd = 0
			Do
				iSecondAdd += 1
				' Each pass asks for the next number and tries to create the note with it. pbExist
				' reports that the number was already taken.
				sReturnNo = .取下退還號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstReturnNo)
				.新材料退還指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sReturnNo, _
				  dteReturnDate.Value, txtReturnRemark.Text, EagleClass.ePOP.NONE)
				If Not .pbExist Or iSecondAdd = 300 Then Exit Do
			Loop
			' After 300 attempts a message is shown, and the result of the last attempt is still
			' checked below.
			If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Return No"))
			If .pbSuccess Then
				' Reloading with the new ID selects the note. Its handler loads the note, and
				' sbrDataGuard then locks the supplier choice.
				batReload_cboReturnNo(.piReturnInstID)
				bInstructionChanged = False
				sbrDataGuard()
				sbrVariable()
				btnAdd.Focus()
			Else
				MsgBox(.psMessage, , .譯句子("New Discrepancy Return"))
			End If
		End With
	End Sub

	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		' If the update fails, the changed flag stays set and Closing will still warn.
		clsEagle.更材料退還指示(fxReturnInstID(), mdiBusinessSuite.EMPLOYEE_ID, dteReturnDate.Value, txtReturnRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Return No: ") & cboReturnNo.Text & .譯句子("' and all Return Item will be deleted permanently!"), _
			  MsgBoxStyle.OKCancel, .譯句子("Remove Discrepancy Return"))
			If mbrOkCancel = MsgBoxResult.OK Then
				' Every item goes back to "to return" and into stock; then the empty note is removed.
				If fxReturnItemCount() > 0 Then
					' Each item is taken off the note. Only items whose removal succeeded are
					' booked back into stock, by their absolute quantity.
					For Each rwItem As DataRow In dsReturnItem.Tables(0).Select()
						.刪材料差異退還(rwItem("ReceiveID"), EagleClass.ePOP.ALL)
						If .pbSuccess Then batStock(rwItem("MaterialID"), Abs(CDec(rwItem("ReceiveQuantity"))), rwItem("ShipToStock"), rwItem("IntangibleItem"), False)
					Next
				End If
				' The note is removed only when the reload shows no items left. If some removals
				' failed, the note stays with those items.
				batReload_grdReturn()
				If fxReturnItemCount() = 0 Then
					.除材料退還指示(fxReturnInstID(), EagleClass.ePOP.ALL)
					' The form is reset only after the note is actually removed.
					If .pbSuccess Then batReset()
				End If
				batReload_grdDiscrepancyBySupplier()
				sbrToText_Discrepancy()
				sbrDataGuard()
				sbrVariable()
			End If
		End With
	End Sub

	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		With clsEagle
			' Stock is read again at the click, so the check uses the current balance.
			dMaterialBalance = .取材料庫存(grdDiscrepancy.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
			If fxLackStock() Then
				MsgBox(.譯句子("Insufficient Stock for return."), , .譯句子("Add Return Item"))
			Else
				' The item added is the upper grid's current row. Stock is booked out only after
				' the item is successfully added.
				.增材料差異退還(fxReturnInstID(), iDiscrepancyID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					With grdDiscrepancy
						batStock(.piMaterialID, Abs(.pdReceiveQuantity), .pbShipToStock, .pbIntangibleItem, True)
					End With
					' The upper grid is reloaded before its text, so the stock panel and
					' dMaterialBalance show the balance after booking.
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdReturn()
					sbrDataGuard()
					sbrVariable()
					btnAdd.Focus()
				End If
			End If
		End With
	End Sub

	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			' rwReturnItem is set here, because btnDelete is enabled only when
			' sbrToText_ReturnItem found a row and its ID.
			mbrOkCancel = MsgBox(.譯句子("Return No: ") & cboReturnNo.Text & vbCr & .譯句子("Material: ") & CStr(rwReturnItem("MaterialNameNo")) & vbCr & _
			  .譯句子("will be taken off the return!"), MsgBoxStyle.OKCancel, .譯句子("Delete Return Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				.刪材料差異退還(iReturnItemID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					' The row's values are used before batReload_grdReturn replaces rwReturnItem.
					batStock(rwReturnItem("MaterialID"), Abs(CDec(rwReturnItem("ReceiveQuantity"))), rwReturnItem("ShipToStock"), rwReturnItem("IntangibleItem"), False)
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdReturn()
					sbrDataGuard()
					sbrVariable()
				End If
			End If
		End With
	End Sub

	Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
		' A viewer not shown signs the report on and passes the title and the note's selection; the note is then marked printed.
		Dim crvReport As New RalleTro.ReportViewer
		Dim rptNote As CrystalDecisions.CrystalReports.Engine.ReportDocument = clsMDI.載入報告("shDiscrepancyReturn")
		Try
			With crvReport
				.ServerName = mdiBusinessSuite.SERVER_NAME
				.Database = mdiBusinessSuite.DATABASE
				.UserID = mdiBusinessSuite.USER_ID
				.Password = mdiBusinessSuite.PASSWORD
				.ReportName = rptNote
				.Title = clsEagle.譯句子("Discrepancy Return")
				' Limits the report to the open note's ID.
				.SelectionFormula = "{MaterialReturnInstruction.ReturnInstID}=" & fxReturnInstID()
				.CrystalReportSetting()
			End With
			' Prints one collated copy of pages 1 to 999. The note is marked printed only if
			' nothing before that step throws.
			rptNote.PrintToPrinter(1, True, 1, 999)
			clsEagle.標材料差異退還指示已列印(fxReturnInstID(), True)
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Close()
	End Sub

#End Region

#Region "Grid"
	Private Sub sbrToText_Discrepancy()
		' bToTextSub keeps sbrDataGuard idle while this runs.
		bToTextSub = True
		With grdDiscrepancy
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Discrepancy Item To Return: ")
			' iDiscrepancyID is taken even with no visible rows. In that case the panels, balance
			' and MinDate keep their earlier values.
			iDiscrepancyID = .piReceiveID
			If .VisibleRowCount > 0 Then
				dMaterialBalance = clsEagle.取材料庫存(.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				' When stock dates must be in sequence, the stock date cannot precede the material's last one.
				If bDateMustSequent Then
					dteWarehouseDate.MinDate = clsEagle.取材料倉庫_最後庫存日(.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				Else
					' Without sequencing, only a fixed floor applies.
					dteWarehouseDate.MinDate = #1/1/2000#
				End If
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Format(dMaterialBalance, sMaterialQuantityFormat)
				pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
			End If
		End With
		bToTextSub = False
	End Sub

	Private Sub sbrToText_ReturnItem()
		' Both are cleared first, so no stale row survives an emptied grid or an out-of-range
		' cursor.
		iReturnItemID = 0
		rwReturnItem = Nothing
		' The index is checked against DefaultView, because the grid's row index follows the
		' view's order, not the table's.
		If fxReturnItemCount() > 0 AndAlso grdReturn.CurrentRowIndex >= 0 AndAlso grdReturn.CurrentRowIndex < dsReturnItem.Tables(0).DefaultView.Count Then
			rwReturnItem = dsReturnItem.Tables(0).DefaultView(grdReturn.CurrentRowIndex).Row
			iReturnItemID = CInt(rwReturnItem("ReceiveID"))
		End If
	End Sub

#End Region

#Region "Button Active"
	Private Sub sbrDataGuard()
		' Runs only outside loading, resetting, reading and text updates, which would otherwise
		' act on half-set values.
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			' With no note open, the pickers are open, and New needs both a supplier and a
			' numbering setting.
			If fxReturnInstID() <= 0 Then
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithDiscrepancy.Enabled = True
				cboReturnNo.Enabled = True
				btnNext.Enabled = False
				btnNew.Enabled = CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 And iDigitLen > 0
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				btnPrint.Enabled = False
				gbxReturnItem.Enabled = False
			Else
				' With a note open, the pickers are locked so the note stays with its supplier.
				' Editing and item buttons open instead.
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithDiscrepancy.Enabled = False
				cboReturnNo.Enabled = False
				btnNext.Enabled = True
				btnNew.Enabled = False
				btnUpdate.Enabled = True
				btnRemove.Enabled = True
				btnPrint.Enabled = True
				gbxReturnItem.Enabled = True
				' Add also requires enough stock. btnAdd_Click repeats that check with a fresh
				' balance.
				btnAdd.Enabled = grdDiscrepancy.VisibleRowCount > 0 And iDiscrepancyID > 0 And Not fxLackStock()
				btnDelete.Enabled = iReturnItemID > 0
			End If
		End If
	End Sub

#End Region

End Class
