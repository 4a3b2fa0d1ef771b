#Region "Imports"
Imports System.Math
#End Region

''' <summary>
''' Receiving discrepancy: a note (numbered from Initialize's "Discrepancy No") listing received items found
''' wrong, each with its quantity and what is to be done with it (debit, return, replace, dispose). A line is a
''' receipt line with the quantity taken back, so the purchase order is open again for that quantity.
''' </summary>
Public Class frmReceivingDiscrepancy

#Region "Structure & Class"
	''' <summary>
	''' Shared by every database call in the form; sbrApplyOption sets its connection, and each
	''' call's outcome is read back from its properties (pbSuccess, pbExist, psMessage,
	''' piDiscrepancyInstID and the like), so those are read right after the call that set them.
	''' </summary>
	Private clsEagle As New EagleClass
	''' <summary>
	''' Used here only for the data period's start and end dates in sbrApplyConfig and for the row
	''' index passed back after Correct.
	''' </summary>
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	''' <summary>
	''' Supplies the tooltips, help lookups and form translation; sbrApplyOption gives it the same
	''' connection settings as clsEagle.
	''' </summary>
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' Pass counter for the numbering loop in btnNew_Click; the loop stops when it reaches 300.
	''' </summary>
	Dim iSecondAdd As Integer
	''' <summary>
	''' iReceiveID is the current upper-grid row's ID and is what btnAdd records a discrepancy
	''' against; iDiscrepancyID is the current lower-grid row's ID, used by Correct, Delete and the
	''' handled check. batReset sets both to 0.
	''' </summary>
	Dim iReceiveID, iDiscrepancyID As Integer
	''' <summary>
	''' Read in sbrApplyInitialize and passed to btnNew's number request; an iDigitLen of 0 keeps
	''' New disabled in sbrDataGuard.
	''' </summary>
	Dim iPrefixLen, iDigitLen As Integer
	Dim sFirstDiscrepancyNo, sDiscrepancyNo As String
	Dim sMaterialQuantityFormat, sDateFormat As String
	''' <summary>
	''' bNotInitialize stays False until Load has filled the form, so handlers fired during setup do
	''' nothing. bLoadCombo mutes the note combo handler while it is rebound. bFieldSelect mutes the
	''' supplier handler while the field handler moves it. bCellChange stops a MouseUp from
	''' repeating a refresh. bReset, bToTextSub and bReadInstruction mark changes made by code, so
	''' they are not taken as user edits.
	''' </summary>
	Dim bNotInitialize, bLoadCombo, bFieldSelect, bCellChange, bReset, bToTextSub, bReadInstruction As Boolean
	''' <summary>
	''' The two change flags are what Closing checks before asking about unsaved work;
	''' bDiscrepancyHandled comes from the query in sbrToText_Discrepancy and locks Correct and
	''' Delete.
	''' </summary>
	Dim bInstructionChanged, bItemChanged, bDiscrepancyHandled As Boolean
	''' <summary>
	''' Backs cboDiscrepancyNo; rebuilt on each batReload_cboDiscrepancyNo.
	''' </summary>
	Dim dsDiscrepancyNo As DataSet
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Sub"
	Private Sub sbrVariable()
		' In DESIGN mode the caption shows the current IDs and flags, for tracing state.
		If mdiBusinessSuite.DESIGN Then
			Text = "  DisInst:" & fxDiscrepancyInstID() & "  RecInst:" & CStr(fcbReceiveNo.SelectedValue) & "  Rec:" & iReceiveID & _
			  "  Dis:" & iDiscrepancyID & "  Handled:" & bDiscrepancyHandled
		End If
	End Sub

	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			' The option gives the decimal count appended to "n"; for example "2" yields "n2",
			' which formats 1234.5 as 1,234.50 under an English culture. sbrApplyConfig reads both
			' formats, so this must run first.
			sMaterialQuantityFormat = "n" + .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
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

	''' <summary>
	''' Needs sbrApplyOption to have run, since the date box and both grids take the formats set
	''' there.
	''' </summary>
	Private Sub sbrApplyConfig()
		dteDiscrepancyDate.CustomFormat = sDateFormat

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
		' Only suppliers that delivered something can have a discrepancy.
		With fcbSupplierWithReceive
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
		With fcbReceiveNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商送貨單號
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.全部
			' Delivery orders offered are limited to the current data period's start and end
			' dates.
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商送貨單號
			.LoadDataSet()
		End With

		' The upper grid lists the received lines of the chosen delivery order (no discrepancy lines), the
		' lower one the lines of the chosen discrepancy note.
		With grdMaterialReceive
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -2
			' Upper grid takes receipt lines with positive quantity, the lower one those without;
			' sbrToText_Discrepancy shows the lower grid's quantity through Abs.
			.FindByReceivePositive = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With
		With grdDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByReceivePositive = EagleControlLibrary.MaterialReceiveGrid.eBoolean.No
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With
	End Sub

	''' <summary>
	''' Reads the "Discrepancy No" numbering setup once per Load; btnNew passes these three values
	''' to every number request.
	''' </summary>
	Private Sub sbrApplyInitialize()
		With clsEagle
			.讀自動號碼("Discrepancy No", mdiBusinessSuite.ORGANIZATION_ID)
			sFirstDiscrepancyNo = .psFirstNo
			iPrefixLen = .piPrefixLength
			iDigitLen = .piDigitLength
		End With
	End Sub

	''' <summary>
	''' Tooltips reach nested controls because sbrScanControl recurses into any control whose type
	''' is listed in clsMDI.ContainerType.
	''' </summary>
	Private Sub sbrControlSetting()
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
	''' Order matters: options before config (formats), config before the reloads (grid and combo
	''' connections), then translation and numbering. bNotInitialize is set only after the reloads,
	''' so the combo handler that batReload_cboDiscrepancyNo calls directly does nothing here, and
	''' the sbrDataGuard call below is the first to set the buttons.
	''' </summary>
	Private Sub frmReceivingDiscrepancy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
		sbrApplyInitialize()

		' Same value sbrSupplierChanged uses when no supplier is chosen.
		fcbReceiveNo.ViewBySupplierID = -1
		batReload_cboDiscrepancyNo()
		batReload_grdMaterialReceiveByReceiveInst()
		batReload_grdDiscrepancyByDiscrepancyInst()

		bNotInitialize = True
		sbrToText_MaterialReceive()
		sbrToText_Discrepancy()
		bInstructionChanged = False
		bItemChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithReceive.Focus()
	End Sub

	Private Sub frmReceivingDiscrepancy_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			' A discrepancy note with no lines is not left behind: the user cancels the exit or it is removed.
			If fxDiscrepancyInstID() > 0 And grdDiscrepancy.VisibleRowCount = 0 Then
				mbrOkCancel = MsgBox(.譯句子("Discrepancy No: ") & cboDiscrepancyNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, .譯句子("Exit " & Text))
				If mbrOkCancel = MsgBoxResult.Cancel Then
					e.Cancel = True
				Else
					' Every branch that lets the form close also removes its name from
					' FORM_OPEN_ARRAYLIST.
					.除材料差異指示(fxDiscrepancyInstID(), EagleClass.ePOP.ALL)
					mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
				End If
			ElseIf bInstructionChanged Or bItemChanged Then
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
	''' Acts only once the grid is not loading and Load is done; bCellChange tells the MouseUp of
	''' the same click that the refresh already ran.
	''' </summary>
	Private Sub grdMaterialReceive_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.CurrentCellChanged
		If grdMaterialReceive.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			sbrToText_MaterialReceive()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Refreshes when a click did not move the cell, then clears the flag for the next click.
	''' </summary>
	Private Sub grdMaterialReceive_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialReceive.MouseUp
		If Not bCellChange Then
			sbrToText_MaterialReceive()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	Private Sub grdDiscrepancy_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDiscrepancy.CurrentCellChanged
		If grdDiscrepancy.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub grdDiscrepancy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdDiscrepancy.MouseUp
		If Not bCellChange Then
			sbrToText_Discrepancy()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	''' <summary>
	''' A keyboard cell change sets bCellChange with no MouseUp to clear it, and the flag is shared
	''' by both grids; clearing it on Leave lets the next click elsewhere refresh.
	''' </summary>
	Private Sub grd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.Leave, grdDiscrepancy.Leave
		bCellChange = False
	End Sub

	Private Sub grd_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.SizeChanged, grdDiscrepancy.SizeChanged
		' After Load, the auto column style is applied again to both grids on any resize.
		If bNotInitialize Then
			grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
			grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End If
	End Sub

	''' <summary>
	''' The supplier box is moved back to its first entry and filtered by the chosen field while
	''' bFieldSelect mutes its own handler, so sbrSupplierChanged runs once at the end rather than
	''' for each step.
	''' </summary>
	Private Sub fcbFieldWithSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		If fcbFieldWithSupplier.NotSystemChange And bNotInitialize Then
			bFieldSelect = True
			With fcbSupplierWithReceive
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
				If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
			End With
			bFieldSelect = False
			sbrSupplierChanged()
		End If
	End Sub

	Private Sub fcbSupplierWithReceive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithReceive.SelectedIndexChanged
		If fcbSupplierWithReceive.NotSystemChange And Not bFieldSelect And bNotInitialize Then sbrSupplierChanged()
	End Sub

	''' <summary>
	''' Only the upper grid and its fields change; the chosen note and its lines stay.
	''' </summary>
	Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNo.SelectedIndexChanged
		If fcbReceiveNo.NotSystemChange And bNotInitialize Then
			batReload_grdMaterialReceiveByReceiveInst()
			sbrToText_MaterialReceive()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Also called directly at the end of batReload_cboDiscrepancyNo, so it runs once per rebind.
	''' bReadInstruction keeps Instruction_Changed from flagging the stored date and remark as
	''' edits. With ID 0 the date and remark keep their current values.
	''' </summary>
	Private Sub cboDiscrepancyNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDiscrepancyNo.SelectedIndexChanged
		If Not bLoadCombo And bNotInitialize Then
			With clsEagle
				bReadInstruction = True
				If fxDiscrepancyInstID() > 0 Then
					.讀材料差異指示(fxDiscrepancyInstID())
					dteDiscrepancyDate.Value = .pyDiscrepancyDate
					txtDiscrepancyRemark.Text = .ptDiscrepancyRemark
				End If
				bReadInstruction = False
			End With
			batReload_grdDiscrepancyByDiscrepancyInst()
			sbrToText_Discrepancy()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' A quantity edit counts as a line change only while a note is chosen, but sbrDataGuard runs
	''' either way so Add and Correct follow the value.
	''' </summary>
	Private Sub numDiscrepancyQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numDiscrepancyQuantity.TextChanged
		If bNotInitialize And Not bReset And Not bToTextSub Then
			If fxDiscrepancyInstID() > 0 Then bItemChanged = True
			sbrDataGuard()
		End If
	End Sub

	Private Sub numDiscrepancyQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numDiscrepancyQuantity.LostFocus
		' For example, with "n2", typing 5 shows 5.00 once focus leaves.
		If numDiscrepancyQuantity.IsNumber Then numDiscrepancyQuantity.Text = Format(CType(numDiscrepancyQuantity.Text, Decimal), sMaterialQuantityFormat)
	End Sub

	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscrepancyRemark.TextChanged, dteDiscrepancyDate.ValueChanged
		' Header edits count only when a note is chosen and the change did not come from code.
		If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction And fxDiscrepancyInstID() > 0 Then
			bInstructionChanged = True
		End If
	End Sub

	Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveNote.TextChanged, chkToDebit.CheckedChanged, _
	  chkToReturn.CheckedChanged, chkToReplace.CheckedChanged, chkToDispose.CheckedChanged
		' Same guards as Instruction_Changed, plus an immediate button recheck since these fields
		' decide whether Add and Correct are valid.
		If bNotInitialize And Not bReset And Not bToTextSub And fxDiscrepancyInstID() > 0 Then
			bItemChanged = True
			sbrDataGuard()
		End If
	End Sub

	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim frm As New frmChangeLabel
		With frm
			.rfrmScannedForm = Me
			.ShowDialog()
			' An empty rsNewText means nothing was changed. When rbReverse is set, grid column
			' styles and the whole form's translation are applied again.
			If .rsNewText <> "" Then
				clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
				clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
				If .rbReverse Then
					grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
					grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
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
			' The status panel is filled only when the lower grid has rows, from
			' bDiscrepancyHandled as the last sbrToText_Discrepancy set it.
			If grdDiscrepancy.VisibleRowCount > 0 Then
				With .pnlStatus1
					If bDiscrepancyHandled Then
						.Text = clsEagle.譯句子("Item handled")
					Else
						.Text = clsEagle.譯句子("Item not handled")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit if debited, returned, replaced or disposed")
				End With
			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	''' <summary>The chosen discrepancy note's ID, 0 for none.</summary>
	Private Function fxDiscrepancyInstID() As Integer
		' The blank first row, no selection, and a non-numeric value (a WinForms combo can return
		' the bound row itself while DisplayMember and ValueMember are being set) all give 0,
		' which callers treat as no note.
		If cboDiscrepancyNo.SelectedValue Is Nothing OrElse Not IsNumeric(cboDiscrepancyNo.SelectedValue) Then Return 0
		Return CInt(cboDiscrepancyNo.SelectedValue)
	End Function

	''' <summary>
	''' Supplier 0 maps to -1 for the delivery-order box. The chosen delivery order goes back to 0,
	''' and the note list reloads with its blank row selected before both grids, fields and buttons
	''' follow.
	''' </summary>
	Private Sub sbrSupplierChanged()
		If CInt(fcbSupplierWithReceive.SelectedValue) = 0 Then
			fcbReceiveNo.ViewBySupplierID = -1
		Else
			fcbReceiveNo.ViewBySupplierID = fcbSupplierWithReceive.SelectedValue
		End If
		fcbReceiveNo.SelectedValue = 0
		batReload_cboDiscrepancyNo()
		batReload_grdMaterialReceiveByReceiveInst()
		batReload_grdDiscrepancyByDiscrepancyInst()
		sbrToText_MaterialReceive()
		sbrToText_Discrepancy()
		sbrDataGuard()
		sbrVariable()
	End Sub

	''' <summary>The supplier's discrepancy notes, after a blank entry (ID 0) for "no note".</summary>
	Private Sub batReload_cboDiscrepancyNo(Optional ByVal iSelectID As Integer = 0)
		' bLoadCombo mutes the combo's handler while DataSource and SelectedValue change; the
		' direct call at the end then reads the selected note and reloads the lower grid once.
		' btnNew passes the new note's ID so it comes up selected; other callers get the blank
		' row.
		bLoadCombo = True
		' Notes are listed once a supplier is chosen.
		If CInt(fcbSupplierWithReceive.SelectedValue) > 0 Then dsDiscrepancyNo = clsEagle.選材料差異指示(fcbSupplierWithReceive.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID) Else dsDiscrepancyNo = New DataSet
		' With no supplier the DataSet is empty, so a table with the two bound columns is built to
		' receive the blank row.
		If dsDiscrepancyNo.Tables.Count = 0 Then dsDiscrepancyNo.Tables.Add("dtMaterialDiscrepancyInstruction").Columns.AddRange(New DataColumn() { _
		  New DataColumn("DiscrepancyInstID", GetType(Integer)), New DataColumn("DiscrepancyNo", GetType(String))})
		With dsDiscrepancyNo.Tables(0)
			Dim rwBlank As DataRow = .NewRow
			rwBlank("DiscrepancyInstID") = 0
			rwBlank("DiscrepancyNo") = ""
			' The blank row at index 0 is what SelectedValue 0 selects, and fxDiscrepancyInstID
			' reads it as 0.
			.Rows.InsertAt(rwBlank, 0)
		End With
		With cboDiscrepancyNo
			.DataSource = dsDiscrepancyNo.Tables(0)
			.DisplayMember = "DiscrepancyNo"
			.ValueMember = "DiscrepancyInstID"
			.SelectedValue = iSelectID
		End With
		bLoadCombo = False
		cboDiscrepancyNo_SelectedIndexChanged(cboDiscrepancyNo, EventArgs.Empty)
	End Sub

	Private Sub batReload_grdMaterialReceiveByReceiveInst()
		With grdMaterialReceive
			' No delivery order chosen maps to -1 for the grid's filter.
			If CInt(fcbReceiveNo.SelectedValue) = 0 Then
				.FindByReceiveInstID = -1
			Else
				.FindByReceiveInstID = fcbReceiveNo.SelectedValue
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	Private Sub batReload_grdDiscrepancyByDiscrepancyInst()
		With grdDiscrepancy
			' No note chosen maps to -1, as with the upper grid.
			If fxDiscrepancyInstID() = 0 Then
				.FindByDiscrepancyInstID = -1
			Else
				.FindByDiscrepancyInstID = fxDiscrepancyInstID()
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	''' <summary>Rechecks the order line (and order) the discrepancy line belongs to, as receiving does.</summary>
	Private Sub batCheckPurchaseClear(ByVal iPurchaseID As Integer, ByVal iPurchaseInstID As Integer, ByVal cMaterialTolerance As Decimal)
		' Every caller (Add, Correct, Delete, Remove) calls this only after its database change
		' succeeded.
		clsEagle.驗採購訂單已收清(iPurchaseID, cMaterialTolerance)
		clsEagle.驗採購訂單指示已收清(iPurchaseInstID)
	End Sub

	''' <summary>
	''' bReset is held while fields are cleared and lists reloaded, so the change handlers and
	''' sbrDataGuard do nothing; it is cleared before sbrToText runs, and callers run sbrDataGuard
	''' afterwards.
	''' </summary>
	Private Sub batReset()
		bReset = True
		iReceiveID = 0
		iDiscrepancyID = 0
		With dteDiscrepancyDate
			' The date goes to today unless today is below the box's MinDate.
			If Today > .MinDate Then .Value = Today Else .Value = .MinDate
		End With
		txtDiscrepancyRemark.ResetText()
		txtReceiveNote.ResetText()
		chkToDebit.Checked = False
		chkToReturn.Checked = False
		chkToReplace.Checked = False
		chkToDispose.Checked = False
		With fcbSupplierWithReceive
			.LoadDataSet()
			' The supplier list keeps the field filter still chosen in fcbFieldWithSupplier.
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		fcbReceiveNo.LoadDataSet()
		fcbReceiveNo.ViewBySupplierID = -1
		batReload_cboDiscrepancyNo()
		batReload_grdMaterialReceiveByReceiveInst()
		batReload_grdDiscrepancyByDiscrepancyInst()
		bReset = False
		sbrToText_MaterialReceive()
		sbrToText_Discrepancy()
		bInstructionChanged = False
		bItemChanged = False
	End Sub

#End Region

#Region "Button"
	Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
		batReset()
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithReceive.Focus()
	End Sub

	''' <summary>
	''' Each pass requests the next number and tries to create the note with it; the loop ends when
	''' the insert does not report the number as existing, or on pass 300. For example, if the first
	''' two numbers exist, pass 3 ends it with iSecondAdd 3.
	''' </summary>
	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
		With clsEagle
			' The next number is asked again while the insert reports it taken, at most 300 times.
			iSecondAdd = 0
			Do
				iSecondAdd += 1
				sDiscrepancyNo = .取下差異號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixLen, iDigitLen, sFirstDiscrepancyNo)
				.新材料差異指示(fcbSupplierWithReceive.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sDiscrepancyNo, _
				  dteDiscrepancyDate.Value, txtDiscrepancyRemark.Text, EagleClass.ePOP.NONE)
				If Not .pbExist Or iSecondAdd = 300 Then Exit Do
			Loop
			If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Discrepancy No"))
			' Whether or not 300 was reached, pbSuccess decides. On success, selecting the new
			' note makes sbrDataGuard lock the header selectors and open the line group.
			If .pbSuccess Then
				batReload_cboDiscrepancyNo(.piDiscrepancyInstID)
				bInstructionChanged = False
				sbrDataGuard()
				sbrVariable()
				numDiscrepancyQuantity.Focus()
			Else
				MsgBox(.psMessage, , .譯句子("New Discrepancy"))
			End If
		End With
	End Sub

	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		' Saves the current note's date and remark; on failure the change flag stays set and
		' nothing is shown.
		clsEagle.更材料差異指示(fxDiscrepancyInstID(), mdiBusinessSuite.EMPLOYEE_ID, dteDiscrepancyDate.Value, txtDiscrepancyRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Discrepancy No: ") & cboDiscrepancyNo.Text & .譯句子("' and all Discrepancy Item will be deleted permanently!"), _
			  MsgBoxStyle.OKCancel, .譯句子("Remove Receiving Discrepancy"))
			If mbrOkCancel = MsgBoxResult.OK Then
				' Each line goes first and its order is rechecked; a line already handled stays, and so does the note.
				For Each rwDiscrepancy As DataRow In grdDiscrepancy.DataSet.Tables("dtMaterialReceive_PurchaseOrder").Select()
					.刪材料接收差異(rwDiscrepancy("ReceiveID"), EagleClass.ePOP.ALL)
					If .pbSuccess Then batCheckPurchaseClear(rwDiscrepancy("PurchaseID"), rwDiscrepancy("PurchaseInstID"), rwDiscrepancy("MaterialTolerance"))
				Next
				' The reload shows which lines stayed. The note is removed only when none remain,
				' and then batReset returns the form to the no-note state.
				batReload_grdDiscrepancyByDiscrepancyInst()
				If grdDiscrepancy.VisibleRowCount = 0 Then
					.除材料差異指示(fxDiscrepancyInstID(), EagleClass.ePOP.ALL)
					If .pbSuccess Then batReset()
				End If
				sbrDataGuard()
				sbrVariable()
			End If
		End With
	End Sub

	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
		With clsEagle
			' The quantity converts because Add is enabled only when fxItemDataError is False,
			' which needs a number above 0.
			.增材料接收差異(fxDiscrepancyInstID(), iReceiveID, CType(numDiscrepancyQuantity.Text, Decimal), txtReceiveNote.Text, chkToDebit.Checked, _
			  chkToReturn.Checked, chkToReplace.Checked, chkToDispose.Checked, EagleClass.ePOP.ALL)
			If .pbSuccess Then
				' Uses the upper grid's current purchase values, which the grid reload below does
				' not change.
				batCheckPurchaseClear(grdMaterialReceive.piPurchaseID, grdMaterialReceive.piPurchaseInstID, grdMaterialReceive.pcMaterialTolerance)
				batReload_grdDiscrepancyByDiscrepancyInst()
				With grdDiscrepancy
					' Moves to the last row of the reloaded grid and shows it in the fields.
					If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
				End With
				sbrToText_Discrepancy()
				bItemChanged = False
				sbrDataGuard()
				sbrVariable()
				numDiscrepancyQuantity.Focus()
			End If
		End With
	End Sub

	Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
		With clsEagle
			.改材料接收差異(iDiscrepancyID, CType(numDiscrepancyQuantity.Text, Decimal), txtReceiveNote.Text, chkToDebit.Checked, chkToReturn.Checked, _
			  chkToReplace.Checked, chkToDispose.Checked, EagleClass.ePOP.ALL)
			If .pbSuccess Then
				' Must run before the reload below, since the grid's purchase values still belong
				' to the corrected row here.
				batCheckPurchaseClear(grdDiscrepancy.piPurchaseID, grdDiscrepancy.piPurchaseInstID, grdDiscrepancy.pcMaterialTolerance)
				batReload_grdDiscrepancyByDiscrepancyInst()
				With grdDiscrepancy
					' Keeps the row position, passing the old index with the last index to
					' clsNebula.修超出為正整數.
					If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
				End With
				sbrToText_Discrepancy()
				bItemChanged = False
				sbrDataGuard()
				sbrVariable()
			End If
		End With
	End Sub

	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Discrepancy No: ") & cboDiscrepancyNo.Text & vbCr & .譯句子("Material: ") & grdDiscrepancy.psMaterialNameNo & vbCr & _
			  .譯句子("will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Discrepancy Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				.刪材料接收差異(iDiscrepancyID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					' Runs before the reload for the same reason as in Correct.
					batCheckPurchaseClear(grdDiscrepancy.piPurchaseID, grdDiscrepancy.piPurchaseInstID, grdDiscrepancy.pcMaterialTolerance)
					batReload_grdDiscrepancyByDiscrepancyInst()
					sbrToText_Discrepancy()
					bItemChanged = False
					sbrDataGuard()
					sbrVariable()
				End If
			End If
		End With
	End Sub

	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		' Goes through the Closing handler's empty-note and unsaved-change checks.
		Close()
	End Sub

#End Region

#Region "Grid"
	''' <summary>The received line a new discrepancy is recorded against; its quantity is the most a discrepancy can take.</summary>
	Private Sub sbrToText_MaterialReceive()
		' bToTextSub mutes the change handlers and sbrDataGuard while fields are written here.
		bToTextSub = True
		With grdMaterialReceive
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Receive Item: ") & .psReceiveNo
			iReceiveID = .piReceiveID
			If .VisibleRowCount > 0 Then
				numDiscrepancyQuantity.NumberMin = 0
				' For example, a line received as 12 allows 0 to 12 in the quantity box.
				numDiscrepancyQuantity.NumberMax = .pdReceiveQuantity
				' With an empty grid the panels keep their earlier text; when both run, as in
				' Load, sbrToText_Discrepancy runs after this one and overwrites the material and
				' unit panels if the lower grid has rows.
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlReceiveQuantity.Text = clsEagle.譯縮寫("Received: ") & Format(.pdReceiveQuantity, sMaterialQuantityFormat)
				pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
			End If
		End With
		bToTextSub = False
	End Sub

	''' <summary>The chosen discrepancy line: its quantity (shown positive), note and what is to be done.</summary>
	Private Sub sbrToText_Discrepancy()
		bToTextSub = True
		With grdDiscrepancy
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Discrepancy Item: ") & cboDiscrepancyNo.Text
			iDiscrepancyID = .piReceiveID
			If .VisibleRowCount > 0 Then
				' Asked per row; with no rows it is False, and Correct and Delete also need rows.
				bDiscrepancyHandled = clsEagle.查材料接收差異已處理(iDiscrepancyID)
				' For example, a stored -3.5 under "n2" shows as 3.50.
				numDiscrepancyQuantity.Digit = Format(Abs(.pdReceiveQuantity), sMaterialQuantityFormat)
				txtReceiveNote.Text = .ptReceiveNote
				chkToDebit.Checked = .pbToDebit
				chkToReturn.Checked = .pbToReturn
				chkToReplace.Checked = .pbToReplace
				chkToDispose.Checked = .pbToDispose
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
			Else
				bDiscrepancyHandled = False
			End If
		End With
		' The fields now match the stored line, so no line edit is pending.
		bItemChanged = False
		bToTextSub = False
	End Sub

#End Region

#Region "Button Active"
	''' <summary>
	''' True when the box reports an error, the text is not a number above 0, or no action is
	''' checked; otherwise it falls through to False. For example, 2 with only Return checked gives
	''' False.
	''' </summary>
	Private Function fxItemDataError() As Boolean
		If numDiscrepancyQuantity.IsError Then Return True
		If Not numDiscrepancyQuantity.IsNumber OrElse CDec(numDiscrepancyQuantity.Text) <= 0 Then Return True
		' A discrepancy must say what is to be done with the goods.
		If Not (chkToDebit.Checked Or chkToReturn.Checked Or chkToReplace.Checked Or chkToDispose.Checked) Then Return True
	End Function

	Private Sub sbrDataGuard()
		' Does nothing before Load finishes or while code is filling fields, reading a note or
		' resetting.
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			If fxDiscrepancyInstID() <= 0 Then
				' With no note only the header can be edited; New needs a supplier.
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithReceive.Enabled = True
				cboDiscrepancyNo.Enabled = True
				btnNext.Enabled = False
				' New also needs numbering set up (iDigitLen above 0).
				btnNew.Enabled = CInt(fcbSupplierWithReceive.SelectedValue) > 0 And iDigitLen > 0
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				gbxDiscrepancyItem.Enabled = False
			Else
				' With a note chosen the header selectors lock, so moving to another supplier or
				' note goes through Next or Remove.
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithReceive.Enabled = False
				cboDiscrepancyNo.Enabled = False
				btnNext.Enabled = True
				btnNew.Enabled = False
				btnUpdate.Enabled = True
				btnRemove.Enabled = True
				gbxDiscrepancyItem.Enabled = True
				' Add needs a current upper-grid line with an ID and valid line fields.
				btnAdd.Enabled = grdMaterialReceive.VisibleRowCount > 0 And iReceiveID > 0 And Not fxItemDataError()
				' A line a debit, return, replacement or dispose note has taken is locked.
				btnCorrect.Enabled = grdDiscrepancy.VisibleRowCount > 0 And Not bDiscrepancyHandled And Not fxItemDataError()
				btnDelete.Enabled = grdDiscrepancy.VisibleRowCount > 0 And Not bDiscrepancyHandled
			End If
		End If
	End Sub

#End Region

End Class
