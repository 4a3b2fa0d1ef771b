#Region "Imports"
Imports System.Math
#End Region

''' <summary>
''' Discrepancy Dispose: a note (numbered from Initialize's "Dispose No") taking the supplier's discrepancy items marked
''' "to dispose". Items shipped to stock leave the stock on the stock date; taking an item off the note books
''' it back in.
''' </summary>
Public Class frmDiscrepancyDispose

#Region "Structure & Class"
	''' <summary>
	''' clsEagle holds the connection settings and, after each data call, result properties such as
	''' pbSuccess, pbExist, psMessage and piDisposeInstID. Callers read these right after the call
	''' that set them.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	''' <summary>
	''' clsMDI supplies the help-tip texts, the container types for the tooltip scan, and the form
	''' translation. It gets its connection settings in sbrApplyOption.
	''' </summary>
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' Counts the tries in btnNew's numbering loop, from 1 up to at most 300.
	''' </summary>
	Dim iSecondAdd As Integer
	''' <summary>
	''' sbrToText_Discrepancy sets iDiscrepancyID from the upper grid's current row.
	''' sbrToText_DisposeItem sets iDisposeItemID from the lower grid's current row, or to 0 when no
	''' row is selected.
	''' </summary>
	Dim iDiscrepancyID, iDisposeItemID As Integer
	''' <summary>
	''' sbrApplyInitialize reads these numbering settings once, and every next-number request uses
	''' them. sDisposeNo holds the last number tried.
	''' </summary>
	Dim iPrefixLen, iDigitLen As Integer
	Dim sDisposeNo, sFirstDisposeNo As String
	''' <summary>
	''' Stock balance of the upper grid's current material. It is read when that row is shown and
	''' again when Add is clicked, and fxLackStock compares against it.
	''' </summary>
	Dim dMaterialBalance As Decimal
	Dim sMaterialQuantityFormat, sDateFormat As String
	''' <summary>
	''' Guard flags. bNotInitialize stays False until Load has filled the form, so handlers raised
	''' during setup do nothing. bLoadCombo mutes the note list's handler while the list is rebound.
	''' bFieldSelect stops the supplier handler from reloading while a field change moves the
	''' supplier box. bCellChange lets MouseUp skip work that CurrentCellChanged has just done.
	''' bReset, bToTextSub and bReadInstruction mute change tracking and sbrDataGuard while the
	''' code, rather than the user, changes controls.
	''' </summary>
	Dim bNotInitialize, bLoadCombo, bFieldSelect, bCellChange, bReset, bToTextSub, bReadInstruction As Boolean
	''' <summary>
	''' bInstructionChanged marks unsaved edits to the chosen note's date or remark; the Closing
	''' handler checks it.
	''' </summary>
	Dim bInstructionChanged, bDateMustSequent, bWarehousingLic As Boolean
	''' <summary>
	''' dsDisposeNo feeds the note list and dsDisposeItem feeds the lower grid. rwDisposeItem is the
	''' selected lower-grid row, or Nothing.
	''' </summary>
	Dim dsDisposeNo, dsDisposeItem As DataSet
	Dim rwDisposeItem As DataRow
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	''' <summary>
	''' Loop variables of the tooltip scan.
	''' </summary>
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Sub"
	''' <summary>
	''' In design mode only, shows the current IDs and stock in the title bar so the state can be
	''' traced after each step.
	''' </summary>
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Text = "  DisposeInst:" & fxDisposeInstID() & "  Dis:" & iDiscrepancyID & "  DisposeItem:" & iDisposeItemID & "  Stock:" & dMaterialBalance
		End If
	End Sub

	''' <summary>
	''' Must run before sbrApplyConfig, which uses the formats read here.
	''' </summary>
	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			' The option gives the number of decimals. With "2" the format becomes "n2", so 1234.5
			' shows with two decimals, e.g. 1,234.50 under a culture using those separators.
			sMaterialQuantityFormat = "n" + .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
			bDateMustSequent = CBool(.取選擇值("chkInventoryDateMustSequent", mdiBusinessSuite.ORGANIZATION_ID))
			' Without the warehousing licence no stock is booked, as in receiving.
			bWarehousingLic = CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("WarehousingLic"), Byte) > 0
			' The stock date can only be edited when stock can be booked at all.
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

	Private Sub sbrApplyConfig()
		dteDisposeDate.CustomFormat = sDateFormat
		dteWarehouseDate.CustomFormat = sDateFormat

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

		' The upper grid lists the supplier's discrepancy items still to dispose.
		With grdDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -3
			.FindByToDispose = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With

		' The lower grid lists the items of the chosen note.
		Dim tsItem As New DataGridTableStyle
		' The style applies only when the bound table carries this name, so it must match the
		' table returned for a note's items.
		tsItem.MappingName = "dtMaterialReceive_PurchaseOrder"
		sbrAddColumn(tsItem, "ReceiveNo", "Supplier DO No", "", 100)
		sbrAddColumn(tsItem, "DiscrepancyNo", "Discrepancy No", "", 100)
		sbrAddColumn(tsItem, "MaterialNameNo", "Material", "", 220)
		sbrAddColumn(tsItem, "ReceiveQuantity", "Qty", sMaterialQuantityFormat, 80)
		sbrAddColumn(tsItem, "UnitSign", "Unit", "", 50)
		sbrAddColumn(tsItem, "ReceiveNote", "Note", "", 150)
		grdDispose.TableStyles.Add(tsItem)
	End Sub

	''' <summary>
	''' Adds one text column to the style. The header goes through translation, and a column with a
	''' number format is right-aligned.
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

	''' <summary>
	''' Reads the "Dispose No" numbering scheme for the organization. A digit length of 0 leaves New
	''' disabled in sbrDataGuard.
	''' </summary>
	Private Sub sbrApplyInitialize()
		With clsEagle
			.讀自動號碼("Dispose No", mdiBusinessSuite.ORGANIZATION_ID)
			sFirstDisposeNo = .psFirstNo
			iPrefixLen = .piPrefixLength
			iDigitLen = .piDigitLength
		End With
	End Sub

	''' <summary>
	''' Gives every control a translated help tooltip, descending into containers.
	''' </summary>
	Private Sub sbrControlSetting()
		For Each ctlForm In Controls
			sbrScanControl(ctlForm)
		Next
	End Sub

	Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
		With ctlAllControl
			ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
			' Only controls whose type is listed in clsMDI.ContainerType are searched for child
			' controls.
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
	''' Setup runs in order: connection and options, control configuration, tooltips, translation,
	''' then numbering.
	''' </summary>
	Private Sub frmDiscrepancyDispose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
		sbrApplyInitialize()

		' These reloads run while bNotInitialize is False, so the note list's handler, called from
		' inside the reload, returns at once. With no supplier chosen, the list holds only the
		' blank entry.
		batReload_cboDisposeNo()
		batReload_grdDiscrepancyBySupplier()

		' From here on the event handlers react to changes.
		bNotInitialize = True
		batReload_grdDispose()
		' Reads the upper grid's current row into the fields and panels before the button states
		' are set.
		sbrToText_Discrepancy()
		bInstructionChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithDiscrepancy.Focus()
	End Sub

	''' <summary>
	''' Three cases: an empty note must be removed or the exit cancelled; unsaved note edits ask for
	''' confirmation; otherwise the form just leaves the open-form list.
	''' </summary>
	Private Sub frmDiscrepancyDispose_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			' A note with no items is not left behind: the user cancels the exit or it is removed.
			If fxDisposeInstID() > 0 And fxDisposeItemCount() = 0 Then
				mbrOkCancel = MsgBox(.譯句子("Dispose No: ") & cboDisposeNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, .譯句子("Exit " & Text))
				If mbrOkCancel = MsgBoxResult.Cancel Then
					e.Cancel = True
				Else
					' Removing the note and leaving e.Cancel False lets the form close.
					.除材料破棄指示(fxDisposeInstID(), EagleClass.ePOP.ALL)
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
	''' Ignored while the grid is loading its own data or the form is still being set up.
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
	''' Clicking the current cell again raises no CurrentCellChanged, so MouseUp refreshes the row.
	''' When CurrentCellChanged has already done it, bCellChange skips the repeat, and the flag is
	''' then cleared.
	''' </summary>
	Private Sub grdDiscrepancy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDiscrepancy.MouseUp
		If Not bCellChange Then
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	''' <summary>
	''' Clears a flag left set when focus leaves before a MouseUp, so the next click is not skipped.
	''' </summary>
	Private Sub grdDiscrepancy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.Leave
		bCellChange = False
	End Sub

	''' <summary>
	''' Reapplies the auto column style after a resize.
	''' </summary>
	Private Sub grdDiscrepancy_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.SizeChanged
		If bNotInitialize Then grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
	End Sub

	''' <summary>
	''' Skipped during batReset, while the grid is being rebound.
	''' </summary>
	Private Sub grdDispose_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDispose.CurrentCellChanged
		If bNotInitialize And Not bReset Then
			sbrToText_DisposeItem()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Filters the supplier box by the chosen field and sets it back to its first entry.
	''' bFieldSelect keeps those changes from reloading, so sbrSupplierChanged runs only once, at
	''' the end.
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
	''' Reading a note sets its date and remark while bReadInstruction is True, so
	''' Instruction_Changed neither marks them as edits nor moves the stock date. The blank entry
	''' (ID 0) reads nothing and only clears the lower grid.
	''' </summary>
	Private Sub cboDisposeNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDisposeNo.SelectedIndexChanged
		If Not bLoadCombo And bNotInitialize Then
			With clsEagle
				bReadInstruction = True
				If fxDisposeInstID() > 0 Then
					.讀材料破棄指示(fxDisposeInstID())
					dteDisposeDate.Value = .pyDisposeDate
					txtDisposeRemark.Text = .ptDisposeRemark
				End If
				bReadInstruction = False
			End With
			batReload_grdDispose()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Handles both the remark and the note date.
	''' </summary>
	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisposeRemark.TextChanged, dteDisposeDate.ValueChanged
		If bNotInitialize And Not bReset And Not bReadInstruction And fxDisposeInstID() > 0 Then bInstructionChanged = True
		' When stock dates need not be in sequence, the stock date follows the note's date.
		If bNotInitialize And Not bReadInstruction And Not bDateMustSequent Then dteWarehouseDate.Value = dteDisposeDate.Value.Date
	End Sub

	''' <summary>
	''' Lets the user relabel a control. clsEagle's Translate is assigned again so its later texts
	''' use the updated table, and a reverse relabel retranslates the whole form.
	''' </summary>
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
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' The stock status appears only while the upper grid has rows.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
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
					.ToolTipText = clsEagle.譯句子("Can't dispose more than the stock balance. For Ship-To-Stock only")
				End With
			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	''' <summary>
	''' Returns 0 for no selection, a non-numeric value or the blank entry, so every caller tests
	''' &gt; 0 to mean "a note is chosen".
	''' </summary>
	Private Function fxDisposeInstID() As Integer
		If cboDisposeNo.SelectedValue Is Nothing OrElse Not IsNumeric(cboDisposeNo.SelectedValue) Then Return 0
		Return CInt(cboDisposeNo.SelectedValue)
	End Function

	''' <summary>
	''' Returns 0 when no item query has run or the query returned no table.
	''' </summary>
	Private Function fxDisposeItemCount() As Integer
		If dsDisposeItem Is Nothing OrElse dsDisposeItem.Tables.Count = 0 Then Return 0
		Return dsDisposeItem.Tables(0).Rows.Count
	End Function

	''' <summary>True when the chosen item was shipped to stock and the stock holds less than it.</summary>
	Private Function fxLackStock() As Boolean
		With grdDiscrepancy
			' The quantity is compared by size, so -5 and 5 both need a balance of at least 5.
			' With a balance of 3, either gives True and blocks Add.
			Return bWarehousingLic And .pbShipToStock And Not .pbIntangibleItem And Abs(.pdReceiveQuantity) > dMaterialBalance
		End With
	End Function

	''' <summary>
	''' Runs in order: notes, upper grid, lower grid, the upper row's details, then button states.
	''' Each step reads what the step before it loaded.
	''' </summary>
	Private Sub sbrSupplierChanged()
		batReload_cboDisposeNo()
		batReload_grdDiscrepancyBySupplier()
		batReload_grdDispose()
		sbrToText_Discrepancy()
		sbrDataGuard()
		sbrVariable()
	End Sub

	''' <summary>The supplier's notes, after a blank entry (ID 0) for "no note".</summary>
	Private Sub batReload_cboDisposeNo(Optional ByVal iSelectID As Integer = 0)
		' While bLoadCombo is True, rebinding the list and setting SelectedValue do not run the
		' note handler.
		bLoadCombo = True
		' Notes are listed once a supplier is chosen.
		If CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 Then dsDisposeNo = clsEagle.選材料破棄指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID) Else dsDisposeNo = New DataSet
		' When there is no supplier, or the supplier has no notes, a table with both columns is
		' still created so the blank row can be inserted.
		If dsDisposeNo.Tables.Count = 0 Then dsDisposeNo.Tables.Add("dtMaterialDisposeInstruction").Columns.AddRange(New DataColumn() { _
		  New DataColumn("DisposeInstID", GetType(Integer)), New DataColumn("DisposeNo", GetType(String))})
		With dsDisposeNo.Tables(0)
			Dim rwBlank As DataRow = .NewRow
			rwBlank("DisposeInstID") = 0
			rwBlank("DisposeNo") = ""
			.Rows.InsertAt(rwBlank, 0)
		End With
		With cboDisposeNo
			.DataSource = dsDisposeNo.Tables(0)
			.DisplayMember = "DisposeNo"
			.ValueMember = "DisposeInstID"
			.SelectedValue = iSelectID
		End With
		bLoadCombo = False
		' Rebinding ran with bLoadCombo True, so the handler is called once here to read the
		' selected note and reload the lower grid.
		cboDisposeNo_SelectedIndexChanged(cboDisposeNo, EventArgs.Empty)
	End Sub

	Private Sub batReload_grdDiscrepancyBySupplier()
		With grdDiscrepancy
			' No supplier is passed to the grid filter as -1, not 0.
			If CInt(fcbSupplierWithDiscrepancy.SelectedValue) = 0 Then
				.FindBySupplierID = -1
			Else
				.FindBySupplierID = fcbSupplierWithDiscrepancy.SelectedValue
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	''' <summary>
	''' Reloads the chosen note's items, then re-reads the selected row, since the previous row may
	''' be gone.
	''' </summary>
	Private Sub batReload_grdDispose()
		' With no note chosen the grid stays empty.
		If fxDisposeInstID() > 0 Then dsDisposeItem = clsEagle.選材料接收_依破棄指示(fxDisposeInstID()) Else dsDisposeItem = New DataSet
		If dsDisposeItem.Tables.Count > 0 Then
			grdDispose.DataSource = dsDisposeItem.Tables(0)
		Else
			grdDispose.DataSource = Nothing
		End If
		grdDispose.CaptionText = clsEagle.譯句子("Dispose Item: ") & cboDisposeNo.Text
		sbrToText_DisposeItem()
	End Sub

	''' <summary>Books the item's quantity out of stock (bOut) or back in, when it was shipped to stock.</summary>
	Private Sub batStock(ByVal iMaterialID As Integer, ByVal dQuantity As Decimal, ByVal bShipToStock As Boolean, ByVal bIntangibleItem As Boolean, _
	  ByVal bOut As Boolean)
		' Only material shipped to stock and not intangible is booked, and only under the
		' warehousing licence. Other items leave the stock untouched.
		If bWarehousingLic And bShipToStock And Not bIntangibleItem Then
			With clsEagle
				If bOut Then
					' The fifth and sixth arguments are the quantities in and out. Here it is 0 in
					' and dQuantity out; cancelling passes the reverse. The note number is the
					' reference and the stock date is the booking date.
					.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, dQuantity, cboDisposeNo.Text, _
					  .譯句子("Discrepancy Dispose"), bDateMustSequent, EagleClass.ePOP.ALL)
				Else
					.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, dQuantity, 0, cboDisposeNo.Text, _
					  .譯句子("Discrepancy Dispose Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
				End If
			End With
		End If
	End Sub

	''' <summary>
	''' Returns the form to "no note chosen". bReset keeps the date and remark resets from counting
	''' as edits.
	''' </summary>
	Private Sub batReset()
		bReset = True
		With dteDisposeDate
			' Sets today, or the picker's minimum if today falls before it.
			If Today > .MinDate Then .Value = Today Else .Value = .MinDate
		End With
		txtDisposeRemark.ResetText()
		With fcbSupplierWithDiscrepancy
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		' Cleared before sbrSupplierChanged so that sbrDataGuard, run inside it, can set the
		' buttons.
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

	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
		With clsEagle
			' The next number is asked again while the insert reports it taken, at most 300 times.
			iSecondAdd = 0
			Do
				iSecondAdd += 1
				sDisposeNo = .取下破棄號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstDisposeNo)
				.新材料破棄指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sDisposeNo, _
				  dteDisposeDate.Value, txtDisposeRemark.Text, EagleClass.ePOP.NONE)
				' When pbExist is False the insert was not blocked by a taken number. The 300th
				' try ends the loop either way.
				If Not .pbExist Or iSecondAdd = 300 Then Exit Do
			Loop
			If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Dispose No"))
			' The pbSuccess of the last attempt decides the outcome. On success the new note is
			' selected by its ID, which reads it and locks the supplier choice.
			If .pbSuccess Then
				batReload_cboDisposeNo(.piDisposeInstID)
				bInstructionChanged = False
				sbrDataGuard()
				sbrVariable()
				btnAdd.Focus()
			Else
				MsgBox(.psMessage, , .譯句子("New Discrepancy Dispose"))
			End If
		End With
	End Sub

	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		' On failure nothing is cleared, so the edits stay marked as unsaved.
		clsEagle.更材料破棄指示(fxDisposeInstID(), mdiBusinessSuite.EMPLOYEE_ID, dteDisposeDate.Value, txtDisposeRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Dispose No: ") & cboDisposeNo.Text & .譯句子("' and all Dispose Item will be deleted permanently!"), _
			  MsgBoxStyle.OKCancel, .譯句子("Remove Discrepancy Dispose"))
			If mbrOkCancel = MsgBoxResult.OK Then
				' Every item goes back to "to dispose" and into stock; then the empty note is removed.
				If fxDisposeItemCount() > 0 Then
					For Each rwItem As DataRow In dsDisposeItem.Tables(0).Select()
						.刪材料差異破棄(rwItem("ReceiveID"), EagleClass.ePOP.ALL)
						' Stock is booked back in only for items whose removal succeeded.
						If .pbSuccess Then batStock(rwItem("MaterialID"), Abs(CDec(rwItem("ReceiveQuantity"))), rwItem("ShipToStock"), rwItem("IntangibleItem"), False)
					Next
				End If
				' If any item could not be taken off, the note stays and remains chosen.
				batReload_grdDispose()
				If fxDisposeItemCount() = 0 Then
					.除材料破棄指示(fxDisposeInstID(), EagleClass.ePOP.ALL)
					' batReset runs only once the note itself is gone.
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
				MsgBox(.譯句子("Insufficient Stock for dispose."), , .譯句子("Add Dispose Item"))
			Else
				' The item is linked first, and stock is booked out only when that succeeds, so a
				' failed link leaves the stock as it was.
				.增材料差異破棄(fxDisposeInstID(), iDiscrepancyID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					With grdDiscrepancy
						' batStock reads grdDiscrepancy's current row, so it must run before the
						' grid is reloaded.
						batStock(.piMaterialID, Abs(.pdReceiveQuantity), .pbShipToStock, .pbIntangibleItem, True)
					End With
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdDispose()
					sbrDataGuard()
					sbrVariable()
					btnAdd.Focus()
				End If
			End If
		End With
	End Sub

	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			' rwDisposeItem is the row chosen in the lower grid. Delete is enabled only while
			' iDisposeItemID > 0, so a row is there.
			mbrOkCancel = MsgBox(.譯句子("Dispose No: ") & cboDisposeNo.Text & vbCr & .譯句子("Material: ") & CStr(rwDisposeItem("MaterialNameNo")) & vbCr & _
			  .譯句子("will be taken off the dispose!"), MsgBoxStyle.OKCancel, .譯句子("Delete Dispose Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				.刪材料差異破棄(iDisposeItemID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					' Uses rwDisposeItem before batReload_grdDispose, which resets it through
					' sbrToText_DisposeItem.
					batStock(rwDisposeItem("MaterialID"), Abs(CDec(rwDisposeItem("ReceiveQuantity"))), rwDisposeItem("ShipToStock"), rwDisposeItem("IntangibleItem"), False)
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdDispose()
					sbrDataGuard()
					sbrVariable()
				End If
			End If
		End With
	End Sub

	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Close()
	End Sub

#End Region

#Region "Grid"
	''' <summary>
	''' Copies the upper grid's current row into the form: its ID, stock, stock-date limit and
	''' panels. bToTextSub keeps sbrDataGuard idle meanwhile.
	''' </summary>
	Private Sub sbrToText_Discrepancy()
		bToTextSub = True
		With grdDiscrepancy
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Discrepancy Item To Dispose: ")
			iDiscrepancyID = .piReceiveID
			' With no rows, the balance, date limit and panels keep their earlier values.
			If .VisibleRowCount > 0 Then
				dMaterialBalance = clsEagle.取材料庫存(.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				' When stock dates must be in sequence, the stock date cannot precede the material's last one.
				If bDateMustSequent Then
					' If the picker's value lies before the new minimum, the picker moves the
					' value up to it.
					dteWarehouseDate.MinDate = clsEagle.取材料倉庫_最後庫存日(.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				Else
					dteWarehouseDate.MinDate = #1/1/2000#
				End If
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Format(dMaterialBalance, sMaterialQuantityFormat)
				pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
			End If
		End With
		bToTextSub = False
	End Sub

	''' <summary>
	''' Clears the selection first so a stale row never survives a reload. The index is checked
	''' against the view's count because CurrentRowIndex can be -1, or past the end, after
	''' rebinding. The view maps a sorted grid row to its data row.
	''' </summary>
	Private Sub sbrToText_DisposeItem()
		iDisposeItemID = 0
		rwDisposeItem = Nothing
		If fxDisposeItemCount() > 0 AndAlso grdDispose.CurrentRowIndex >= 0 AndAlso grdDispose.CurrentRowIndex < dsDisposeItem.Tables(0).DefaultView.Count Then
			rwDisposeItem = dsDisposeItem.Tables(0).DefaultView(grdDispose.CurrentRowIndex).Row
			iDisposeItemID = CInt(rwDisposeItem("ReceiveID"))
		End If
	End Sub

#End Region

#Region "Button Active"
	''' <summary>
	''' Sets the enabled states for two modes. It does nothing while another step is changing
	''' controls.
	''' </summary>
	Private Sub sbrDataGuard()
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			' No note chosen: the supplier and note can be picked, and New needs both a supplier
			' and a numbering scheme.
			If fxDisposeInstID() <= 0 Then
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithDiscrepancy.Enabled = True
				cboDisposeNo.Enabled = True
				btnNext.Enabled = False
				btnNew.Enabled = CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 And iDigitLen > 0
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				gbxDisposeItem.Enabled = False
			Else
				' A note is chosen: its supplier and number are locked, and items can be worked
				' on.
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithDiscrepancy.Enabled = False
				cboDisposeNo.Enabled = False
				btnNext.Enabled = True
				btnNew.Enabled = False
				btnUpdate.Enabled = True
				btnRemove.Enabled = True
				gbxDisposeItem.Enabled = True
				' Add needs a current discrepancy row with enough stock for it.
				btnAdd.Enabled = grdDiscrepancy.VisibleRowCount > 0 And iDiscrepancyID > 0 And Not fxLackStock()
				btnDelete.Enabled = iDisposeItemID > 0
			End If
		End If
	End Sub

#End Region

End Class
