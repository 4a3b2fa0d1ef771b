#Region "Imports"
Imports System.Math
#End Region

''' <summary>
''' Discrepancy debit note: a note to the supplier (numbered from Initialize's "Debit No") claiming the value
''' of discrepancy items marked "to debit". It is a supplier bill carrying a Debit No; each item is billed on
''' it at its value (quantity x cost after discount and tax), and the note's amount is their sum.
''' </summary>
Public Class frmDiscrepancyDebitNote

#Region "Structure & Class"
	''' <summary>
	''' clsEagle keeps the outcome of each call in its own properties (pbSuccess, pbExist,
	''' psMessage, piBillInstID, pyBillDate, pmBillInstAmount and others), so the code reads them
	''' right after the call that set them and before the next call on the same object.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' Counts the tries of the numbering loop in btnNew_Click; 300 is the stop value that the loop
	''' and its error message both test.
	''' </summary>
	Dim iSecondAdd As Integer
	''' <summary>
	''' iDiscrepancyID is the current row of the upper grid (its piReceiveID) and iBillID the
	''' current item of the lower grid, 0 when that grid is empty; btnAdd and btnDelete act on them
	''' and sbrDataGuard enables those buttons from them.
	''' </summary>
	Dim iDiscrepancyID, iBillID As Integer
	''' <summary>
	''' Filled once at load by sbrApplyInitialize from the "Debit No" auto-number setting and passed
	''' unchanged to every number request; an iDigitLen of 0 keeps btnNew disabled.
	''' </summary>
	Dim iPrefixLen, iDigitLen As Integer
	Dim sDebitNo, sFirstDebitNo As String
	Dim sMaterialQuantityFormat, sCurrencyFormat, sDateFormat As String
	''' <summary>
	''' bNotInitialize stays False until Load has filled everything, so events raised while loading
	''' are ignored; bFieldSelect, bReset, bReadInstruction and bToTextSub mark changes made by code
	''' so handlers skip them; bCellChange pairs a cell change with the mouse-up of the same click;
	''' bInstructionChanged records an unsaved date or remark edit.
	''' </summary>
	Dim bNotInitialize, bFieldSelect, bCellChange, bReset, bToTextSub, bReadInstruction, bInstructionChanged As Boolean
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Sub"
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Text = "  DebitInst:" & CStr(fcbDebitNo.SelectedValue) & "  Dis:" & iDiscrepancyID & "  Bill:" & iBillID
		End If
	End Sub

	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			' The option's digit count is appended to "n" to make a .NET numeric format, so an
			' option of 2 gives "n2" and 1234.5 is shown as 1,234.50 in a culture using comma
			' grouping.
			sMaterialQuantityFormat = "n" + .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sCurrencyFormat = "n" + .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
		End With
		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
		End With
	End Sub

	Private Sub sbrApplyConfig()
		' sbrApplyOption must run first, because this and the grid formats use the strings it
		' reads.
		dteBillDate.CustomFormat = sDateFormat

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
		With fcbDebitNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.索款指示證號碼
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			' Debit notes offered are filtered with FindByBill False and dated between the start
			' and end of the current DATA_PERIOD.
			.FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.False
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.索款指示證號碼
			.LoadDataSet()
		End With

		' The upper grid lists the supplier's discrepancy items to debit and not yet debited.
		With grdDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.CurrencyFormat = sCurrencyFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -3
			.FindByToDebit = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
			.FindByBillDone = EagleControlLibrary.MaterialReceiveGrid.eBoolean.No
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With
		' The lower grid lists the items of the chosen debit note.
		With grdSupplierBill
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.CurrencyFormat = sCurrencyFormat
			.DateFormat = sDateFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByBill = EagleControlLibrary.SupplierBillGrid.eBoolean.No
			.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.NORMAL
		End With
	End Sub

	Private Sub sbrApplyInitialize()
		With clsEagle
			.讀自動號碼("Debit No", mdiBusinessSuite.ORGANIZATION_ID)
			sFirstDebitNo = .psFirstNo
			iPrefixLen = .piPrefixLength
			iDigitLen = .piDigitLength
		End With
	End Sub

	Private Sub sbrControlSetting()
		' Only controls whose type is in clsMDI.ContainerType are searched for children, so
		' controls inside any other control get no tooltip.
		For Each ctlForm In Controls
			sbrScanControl(ctlForm)
		Next
	End Sub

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
	''' sbrApplyOption precedes sbrApplyConfig because the grid and date formats come from it, and
	''' ViewBySupplierID is set to -1, the same value sbrSupplierChanged uses when no supplier is
	''' chosen.
	''' </summary>
	Private Sub frmDiscrepancyDebitNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
		sbrApplyInitialize()

		fcbDebitNo.ViewBySupplierID = -1
		batReload_grdDiscrepancyBySupplier()
		batReload_grdSupplierBill()

		' Set only after both grids are loaded, so the cell and selection events from loading do
		' nothing; the two ToText calls then fill iDiscrepancyID and iBillID before sbrDataGuard
		' reads them, and the form starts with no unsaved change.
		bNotInitialize = True
		sbrToText_Discrepancy()
		sbrToText_SupplierBill()
		bInstructionChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithDiscrepancy.Focus()
	End Sub

	''' <summary>
	''' Three outcomes: an empty selected note must be removed or the exit cancelled, unsaved date
	''' or remark edits ask for confirmation, and otherwise the form simply leaves the open-form
	''' list; a cancelled exit keeps the form listed.
	''' </summary>
	Private Sub frmDiscrepancyDebitNote_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			' A debit note with no items is not left behind: the user cancels the exit or it is removed.
			If CInt(fcbDebitNo.SelectedValue) > 0 And grdSupplierBill.VisibleRowCount = 0 Then
				mbrOkCancel = MsgBox(.譯句子("Debit No: ") & fcbDebitNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, .譯句子("Exit " & Text))
				If mbrOkCancel = MsgBoxResult.Cancel Then
					e.Cancel = True
				Else
					.除供應商帳單指示(fcbDebitNo.SelectedValue, EagleClass.ePOP.ALL)
					mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
				End If
			ElseIf bInstructionChanged Then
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

	''' <summary>
	''' bCellChange is set so that the MouseUp of the same click does not refresh a second time.
	''' </summary>
	Private Sub grdDiscrepancy_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.CurrentCellChanged
		If grdDiscrepancy.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Covers clicks that leave the current cell unchanged, where CurrentCellChanged is not raised;
	''' the flag is cleared on every mouse-up so only one click is skipped.
	''' </summary>
	Private Sub grdDiscrepancy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDiscrepancy.MouseUp
		If Not bCellChange Then
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	Private Sub grdSupplierBill_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSupplierBill.CurrentCellChanged
		If grdSupplierBill.NotLoadDataSet And bNotInitialize Then
			sbrToText_SupplierBill()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Clearing here keeps a flag left by keyboard navigation from swallowing the next click after
	''' focus returns.
	''' </summary>
	Private Sub grd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.Leave
		bCellChange = False
	End Sub

	''' <summary>
	''' After load, any resize of either grid re-applies both grids' column styles.
	''' </summary>
	Private Sub grd_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.SizeChanged, grdSupplierBill.SizeChanged
		If bNotInitialize Then
			grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
			grdSupplierBill.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.NORMAL
		End If
	End Sub

	''' <summary>
	''' bFieldSelect is held True while the supplier list is narrowed to the chosen field, so the
	''' supplier handler does not also run, and sbrSupplierChanged then runs once; a field above 0
	''' also clears the supplier choice.
	''' </summary>
	Private Sub fcbFieldWithSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		If fcbFieldWithSupplier.NotSystemChange And bNotInitialize Then
			bFieldSelect = True
			With fcbSupplierWithDiscrepancy
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
				If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
			End With
			bFieldSelect = False
			sbrSupplierChanged()
		End If
	End Sub

	Private Sub fcbSupplierWithDiscrepancy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithDiscrepancy.SelectedIndexChanged
		If fcbSupplierWithDiscrepancy.NotSystemChange And Not bFieldSelect And bNotInitialize Then sbrSupplierChanged()
	End Sub

	''' <summary>
	''' bReadInstruction is True while the stored date and remark are copied in, so
	''' Instruction_Changed does not take them for user edits; a value of 0 or less leaves both
	''' fields as they were, and the edit flag is cleared after the grid reloads.
	''' </summary>
	Private Sub fcbDebitNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDebitNo.SelectedIndexChanged
		If fcbDebitNo.NotSystemChange And bNotInitialize Then
			With clsEagle
				bReadInstruction = True
				If CInt(fcbDebitNo.SelectedValue) > 0 Then
					.讀材料差異索款指示(fcbDebitNo.SelectedValue)
					dteBillDate.Value = .pyBillDate
					txtBillRemark.Text = .ptDebitRemark
				End If
				bReadInstruction = False
			End With
			batReload_grdSupplierBill()
			sbrToText_SupplierBill()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Only edits to an existing note (SelectedValue above 0) made by the user, outside load, reset
	''' and note reading, count as unsaved.
	''' </summary>
	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillRemark.TextChanged, dteBillDate.ValueChanged
		If bNotInitialize And Not bReset And Not bReadInstruction And CInt(fcbDebitNo.SelectedValue) > 0 Then bInstructionChanged = True
	End Sub

	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim frm As New frmChangeLabel
		With frm
			.rfrmScannedForm = Me
			.ShowDialog()
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
					grdSupplierBill.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.NORMAL
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub

	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim frm As New frmHelp
		With frm
			clsEagle.讀幫助(Name, Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			.pnlName.Text = grdDiscrepancy.psMaterialNameNo
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	''' <summary>
	''' A supplier of 0 sets the note filter to -1, and any other value filters to that supplier;
	''' the note choice is cleared before the reloads because batReload_grdSupplierBill reads
	''' fcbDebitNo.SelectedValue, so the lower grid loads with -1.
	''' </summary>
	Private Sub sbrSupplierChanged()
		If CInt(fcbSupplierWithDiscrepancy.SelectedValue) = 0 Then
			fcbDebitNo.ViewBySupplierID = -1
		Else
			fcbDebitNo.ViewBySupplierID = fcbSupplierWithDiscrepancy.SelectedValue
		End If
		fcbDebitNo.SelectedValue = 0
		batReload_grdDiscrepancyBySupplier()
		batReload_grdSupplierBill()
		sbrToText_Discrepancy()
		sbrToText_SupplierBill()
		sbrDataGuard()
		sbrVariable()
	End Sub

	Private Sub batReload_grdDiscrepancyBySupplier()
		With grdDiscrepancy
			If CInt(fcbSupplierWithDiscrepancy.SelectedValue) = 0 Then
				.FindBySupplierID = -1
			Else
				.FindBySupplierID = fcbSupplierWithDiscrepancy.SelectedValue
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	''' <summary>
	''' A selected note of 0 is sent to the grid as BillInstID -1 before loading.
	''' </summary>
	Private Sub batReload_grdSupplierBill()
		With grdSupplierBill
			If CInt(fcbDebitNo.SelectedValue) = 0 Then
				.FindByBillInstID = -1
			Else
				.FindByBillInstID = fcbDebitNo.SelectedValue
			End If
			.LoadSupplierBill()
		End With
		' The note's amount is the sum its items hold.
		clsEagle.讀供應商帳單指示(CInt(fcbDebitNo.SelectedValue))
		pnlBillInstAmount.Text = clsEagle.譯縮寫("Debit Amount: ") & Format(clsEagle.pmBillInstAmount, sCurrencyFormat)
	End Sub

	''' <summary>
	''' bReset blocks Instruction_Changed and sbrDataGuard while every field and list is reset, and
	''' it is cleared before sbrSupplierChanged so that call's sbrDataGuard does update the buttons.
	''' </summary>
	Private Sub batReset()
		bReset = True
		With dteBillDate
			' Today is used unless it is earlier than the picker's MinDate, since a DateTimePicker
			' rejects a Value below MinDate.
			If Today > .MinDate Then .Value = Today Else .Value = .MinDate
		End With
		txtBillRemark.ResetText()
		txtBillNote.ResetText()
		With fcbSupplierWithDiscrepancy
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		fcbDebitNo.LoadDataSet()
		bReset = False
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

	''' <summary>
	''' Each pass takes the next number from the prefix length, digit length and first number, shows
	''' it, and tries to create the note for the chosen supplier; pbExist means the number is taken,
	''' so for example two taken numbers lead to a third pass with the following number.
	''' </summary>
	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
		With clsEagle
			' The next number is asked again while the insert reports it taken, at most 300 times.
			iSecondAdd = 0
			Do
				iSecondAdd += 1
				sDebitNo = .取下索款號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstDebitNo)
				fcbDebitNo.Text = sDebitNo
				.新材料差異索款指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sDebitNo, _
				  dteBillDate.Value, txtBillRemark.Text, EagleClass.ePOP.NONE)
				If Not .pbExist Or iSecondAdd = 300 Then Exit Do
			Loop
			If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Debit No"))
			' pbSuccess, not the loop count, decides the outcome; on success the reloaded list
			' selects the new note by piBillInstID, and sbrDataGuard then locks the supplier
			' choice.
			If .pbSuccess Then
				With fcbDebitNo
					.LoadDataSet()
					.SelectedValue = clsEagle.piBillInstID
				End With
				batReload_grdSupplierBill()
				bInstructionChanged = False
				sbrDataGuard()
				sbrVariable()
				btnAdd.Focus()
			Else
				MsgBox(.psMessage, , .譯句子("New Debit Note"))
			End If
		End With
	End Sub

	''' <summary>
	''' The bill date is passed for both date arguments, and the edit flag is cleared only when the
	''' update reports success.
	''' </summary>
	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		clsEagle.更供應商帳單指示(fcbDebitNo.SelectedValue, 0, mdiBusinessSuite.EMPLOYEE_ID, dteBillDate.Value, dteBillDate.Value, txtBillRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' The note itself is removed only if the lower grid is empty after reloading, so an item that
	''' failed to delete keeps its note; a successful removal resets the form through batReset.
	''' </summary>
	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Debit No: ") & fcbDebitNo.Text & .譯句子("' and all Debit Note Item will be deleted permanently!"), _
			  MsgBoxStyle.OKCancel, .譯句子("Remove Debit Note"))
			If mbrOkCancel = MsgBoxResult.OK Then
				' Every item goes back to "to debit"; then the empty note is removed.
				For Each rwBill As DataRow In grdSupplierBill.DataSet.Tables("dtSupplierBill_MaterialReceive").Select()
					.刪材料差異索款(rwBill("BillID"), EagleClass.ePOP.ALL)
				Next
				batReload_grdSupplierBill()
				If grdSupplierBill.VisibleRowCount = 0 Then
					.除供應商帳單指示(fcbDebitNo.SelectedValue, EagleClass.ePOP.ALL)
					If .pbSuccess Then batReset()
				End If
				batReload_grdDiscrepancyBySupplier()
				sbrToText_Discrepancy()
				sbrDataGuard()
				sbrVariable()
			End If
		End With
	End Sub

	''' <summary>
	''' On success both grids reload, so the item leaves the upper grid and appears in the lower
	''' one, and batReload_grdSupplierBill refreshes the debit amount panel.
	''' </summary>
	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		With clsEagle
			.增材料差異索款(fcbDebitNo.SelectedValue, iDiscrepancyID, txtBillNote.Text, EagleClass.ePOP.ALL)
			If .pbSuccess Then
				batReload_grdDiscrepancyBySupplier()
				sbrToText_Discrepancy()
				batReload_grdSupplierBill()
				sbrToText_SupplierBill()
				txtBillNote.ResetText()
				sbrDataGuard()
				sbrVariable()
				btnAdd.Focus()
			End If
		End With
	End Sub

	''' <summary>
	''' Takes off the single item held in iBillID, the current row of the lower grid.
	''' </summary>
	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Debit No: ") & fcbDebitNo.Text & vbCr & .譯句子("Material: ") & grdSupplierBill.psMaterialNameNo & vbCr & _
			  .譯句子("will be taken off the debit note!"), MsgBoxStyle.OKCancel, .譯句子("Delete Debit Note Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				.刪材料差異索款(iBillID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdSupplierBill()
					sbrToText_SupplierBill()
					sbrDataGuard()
					sbrVariable()
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' PrintToPrinter prints one collated copy of pages 1 to 999, and the note is marked printed
	''' only if printing returns without an exception; an error is shown and leaves the mark unset.
	''' </summary>
	Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
		' A viewer not shown signs the report on and passes the title and the note's selection; the note is then marked printed.
		Dim crvReport As New RalleTro.ReportViewer
		Dim rptNote As CrystalDecisions.CrystalReports.Engine.ReportDocument = clsMDI.載入報告("shDiscrepancyDebitNote")
		Try
			With crvReport
				.ServerName = mdiBusinessSuite.SERVER_NAME
				.Database = mdiBusinessSuite.DATABASE
				.UserID = mdiBusinessSuite.USER_ID
				.Password = mdiBusinessSuite.PASSWORD
				.ReportName = rptNote
				.Title = clsEagle.譯句子("Discrepancy Debit Note")
				.SelectionFormula = "{SupplierBillInstruction.BillInstID}=" & CInt(fcbDebitNo.SelectedValue)
				.CrystalReportSetting()
			End With
			rptNote.PrintToPrinter(1, True, 1, 999)
			clsEagle.標材料差異索款指示已列印(CInt(fcbDebitNo.SelectedValue), True)
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Close()
	End Sub

#End Region

#Region "Grid"
	''' <summary>
	''' bToTextSub is held True while the grid copies its current row into its properties, so any
	''' sbrDataGuard call made in that time does nothing.
	''' </summary>
	Private Sub sbrToText_Discrepancy()
		bToTextSub = True
		With grdDiscrepancy
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Discrepancy Item To Debit: ")
			iDiscrepancyID = .piReceiveID
			' With an empty grid both panels keep their previous text; a stored sum of -125.5 with
			' format "n2" is shown as 125.50.
			If .VisibleRowCount > 0 Then
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				' The item is claimed at its value as a positive sum.
				pnlDebitValue.Text = clsEagle.譯縮寫("Value: ") & .psSymbol & " " & Format(Abs(.pmReceiveDiscountSum), sCurrencyFormat)
			End If
		End With
		bToTextSub = False
	End Sub

	Private Sub sbrToText_SupplierBill()
		With grdSupplierBill
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Debit Note Item: ") & fcbDebitNo.Text
			' An empty lower grid sets iBillID to 0, which disables btnDelete.
			If .VisibleRowCount > 0 Then iBillID = .piBillID Else iBillID = 0
		End With
	End Sub

#End Region

#Region "Button Active"
	''' <summary>
	''' With no note chosen the selectors are open and btnNew needs both a supplier above 0 and
	''' iDigitLen above 0; with a note chosen the selectors are locked so the supplier cannot change
	''' under an open note, and btnAdd needs a visible upper row with iDiscrepancyID above 0.
	''' </summary>
	Private Sub sbrDataGuard()
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			If CInt(fcbDebitNo.SelectedValue) <= 0 Then
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithDiscrepancy.Enabled = True
				fcbDebitNo.Enabled = True
				btnNext.Enabled = False
				btnNew.Enabled = CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 And iDigitLen > 0
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				btnPrint.Enabled = False
				gbxDebitNoteItem.Enabled = False
			Else
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithDiscrepancy.Enabled = False
				fcbDebitNo.Enabled = False
				btnNext.Enabled = True
				btnNew.Enabled = False
				btnUpdate.Enabled = True
				btnRemove.Enabled = True
				btnPrint.Enabled = True
				gbxDebitNoteItem.Enabled = True
				btnAdd.Enabled = grdDiscrepancy.VisibleRowCount > 0 And iDiscrepancyID > 0
				btnDelete.Enabled = iBillID > 0
			End If
		End If
	End Sub

#End Region

End Class
