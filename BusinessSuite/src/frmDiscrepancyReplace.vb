#Region "Imports"
Imports System.Math
#End Region

''' <summary>
''' Discrepancy replacement: the supplier's replacement goods arrive on a delivery order (a receipt, new or
''' already entered); each discrepancy item marked "to replace" is received on it again at its discrepant
''' quantity, into stock when the original item went to stock. The replacement is not billed again.
''' </summary>
Public Class frmDiscrepancyReplace

#Region "Structure & Class"
	''' <summary>
	''' clsEagle holds the connection settings and the results of its last call, such as pbSuccess,
	''' pbExist and piReceiveInstID. These are read right after each call.
	''' </summary>
	Private clsEagle As New EagleClass
	''' <summary>
	''' clsNebula supplies the data-period dates and the date code for new delivery numbers.
	''' </summary>
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' The offset passed to the date-code function in btnNew. It also counts the tries, up to 300.
	''' </summary>
	Dim iSecondAdd As Double
	''' <summary>
	''' iDiscrepancyID is the upper grid's current row. iReplaceItemID is the lower grid's selected
	''' row, or 0 when none is selected.
	''' </summary>
	Dim iDiscrepancyID, iReplaceItemID As Integer
	''' <summary>
	''' Last generated delivery number tried.
	''' </summary>
	Dim sReceiveNo As String
	''' <summary>
	''' Stock of the upper grid's material, shown in the panel. fxLackStock here reads its own
	''' balance for the replaced item instead.
	''' </summary>
	Dim dMaterialBalance As Decimal
	Dim sMaterialQuantityFormat, sDateFormat As String
	''' <summary>
	''' Guard flags. bNotInitialize keeps handlers idle until Load ends. bFieldSelect stops the
	''' supplier handler during a field change. bCellChange lets MouseUp skip repeated work. bReset,
	''' bToTextSub and bReadInstruction mute change tracking and sbrDataGuard while code changes
	''' controls.
	''' </summary>
	Dim bNotInitialize, bFieldSelect, bCellChange, bReset, bToTextSub, bReadInstruction As Boolean
	''' <summary>
	''' bInstructionChanged marks unsaved edits to the chosen delivery order's date or remark.
	''' </summary>
	Dim bInstructionChanged, bDateMustSequent, bWarehousingLic As Boolean
	''' <summary>
	''' dsReplaceItem feeds the lower grid, and rwReplaceItem is its selected row, or Nothing.
	''' </summary>
	Dim dsReplaceItem As DataSet
	Dim rwReplaceItem As DataRow
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Sub"
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			' In design mode only, shows the chosen delivery order, IDs and stock in the title
			' bar.
			Text = "  RecInst:" & CStr(fcbReceiveNo.SelectedValue) & "  Dis:" & iDiscrepancyID & "  RepItem:" & iReplaceItemID & "  Stock:" & dMaterialBalance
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

			' The option gives the number of decimals. With "3" the format is "n3", so 2.5 shows
			' as 2.500.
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
		dteReceiveDate.CustomFormat = sDateFormat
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
		With fcbReceiveNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商送貨單號
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.全部
			' Only delivery orders dated within the current data period are offered.
			' sbrSupplierChanged later adds the supplier filter.
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商送貨單號
			.LoadDataSet()
		End With

		' The upper grid lists the supplier's discrepancy items still to replace.
		With grdDiscrepancy
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -3
			.FindByToReplace = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
		End With

		' The lower grid lists the discrepancy items the chosen delivery order replaced.
		Dim tsItem As New DataGridTableStyle
		' The style applies only when the bound table carries this name, so it must match the
		' table returned for a delivery order's items.
		tsItem.MappingName = "dtMaterialReceive_PurchaseOrder"
		sbrAddColumn(tsItem, "ReceiveNo", "Supplier DO No", "", 100)
		sbrAddColumn(tsItem, "DiscrepancyNo", "Discrepancy No", "", 100)
		sbrAddColumn(tsItem, "MaterialNameNo", "Material", "", 220)
		sbrAddColumn(tsItem, "ReceiveQuantity", "Qty", sMaterialQuantityFormat, 80)
		sbrAddColumn(tsItem, "UnitSign", "Unit", "", 50)
		sbrAddColumn(tsItem, "ReceiveNote", "Note", "", 150)
		grdReplace.TableStyles.Add(tsItem)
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
	''' Gives every control a translated help tooltip, descending into the container types listed in
	''' clsMDI.ContainerType.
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
	''' Setup runs in order: options, control configuration, tooltips, translation. Delivery numbers
	''' need no numbering scheme here, since btnNew builds them from a date code.
	''' </summary>
	Private Sub frmDiscrepancyReplace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		' Until a supplier is chosen, the delivery list gets -1 as its supplier filter.
		fcbReceiveNo.ViewBySupplierID = -1
		' Runs while bNotInitialize is False, so grid events raised by the load do nothing.
		batReload_grdDiscrepancyBySupplier()

		' From here on the event handlers react to changes.
		bNotInitialize = True
		batReload_grdReplace()
		sbrToText_Discrepancy()
		bInstructionChanged = False
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithDiscrepancy.Focus()
	End Sub

	''' <summary>
	''' Only unsaved edits to the delivery order are checked; a delivery order with no replacement
	''' items can stay.
	''' </summary>
	Private Sub frmDiscrepancyReplace_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			If bInstructionChanged Then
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
	''' Ignored while the grid loads its own data or the form is still being set up.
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
	''' Clicking the current cell again raises no CurrentCellChanged, so MouseUp refreshes the row
	''' unless CurrentCellChanged just did it. The flag is then cleared.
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
	Private Sub grdReplace_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdReplace.CurrentCellChanged
		If bNotInitialize And Not bReset Then
			sbrToText_ReplaceItem()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Filters the supplier box by the chosen field and sets it back to its first entry.
	''' bFieldSelect keeps those changes from reloading, so sbrSupplierChanged runs only once.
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

	Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNo.SelectedIndexChanged
		' A delivery order is read only once a supplier is chosen.
		If fcbReceiveNo.NotSystemChange And CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0 And bNotInitialize Then
			With clsEagle
				bReadInstruction = True
				' A selected value of 0 reads nothing and only clears the lower grid. While
				' bReadInstruction is True, the loaded date and remark count neither as edits nor
				' move the stock date.
				If CInt(fcbReceiveNo.SelectedValue) > 0 Then
					.讀材料接收指示(fcbReceiveNo.SelectedValue)
					dteReceiveDate.Value = .pyReceiveDate
					txtReceiveRemark.Text = .ptReceiveRemark
				End If
				bReadInstruction = False
			End With
			batReload_grdReplace()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Handles both the remark and the delivery date.
	''' </summary>
	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveRemark.TextChanged, dteReceiveDate.ValueChanged
		If bNotInitialize And Not bReset And Not bReadInstruction And CInt(fcbReceiveNo.SelectedValue) > 0 Then bInstructionChanged = True
		' When stock dates need not be in sequence, the stock date follows the delivery date.
		If bNotInitialize And Not bReadInstruction And Not bDateMustSequent Then dteWarehouseDate.Value = dteReceiveDate.Value.Date
	End Sub

	''' <summary>
	''' Lets the user relabel a control. clsEagle's Translate is assigned again, and a reverse
	''' relabel retranslates the whole form.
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

	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim frm As New frmHelp
		With frm
			clsEagle.讀幫助(Name, Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			.pnlName.Text = grdDiscrepancy.psMaterialNameNo
			' The stock status appears only while a replaced item is selected, and it describes
			' that item.
			If iReplaceItemID > 0 Then
				With .pnlStatus1
					If fxLackStock() Then
						.Text = clsEagle.譯句子("Lack stock")
					Else
						.Text = clsEagle.譯句子("Enough stock")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Delete a replacement that has stocked out. For Ship-To-Stock only")
				End With
			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	''' <summary>
	''' Returns 0 when no item query has run or the query returned no table.
	''' </summary>
	Private Function fxReplaceItemCount() As Integer
		If dsReplaceItem Is Nothing OrElse dsReplaceItem.Tables.Count = 0 Then Return 0
		Return dsReplaceItem.Tables(0).Rows.Count
	End Function

	''' <summary>True when the chosen replaced item went to stock and the stock holds less than it (it cannot be taken back).</summary>
	Private Function fxLackStock() As Boolean
		' Reads the stock on every call, so the button state follows the current balance. For
		' example, 4 received as a replacement with 3 left in stock gives True, and Delete stays
		' disabled. With no row selected, it returns False.
		If rwReplaceItem Is Nothing Then Return False
		Return bWarehousingLic And CBool(rwReplaceItem("ShipToStock")) And Not CBool(rwReplaceItem("IntangibleItem")) And _
		  Abs(CDec(rwReplaceItem("ReceiveQuantity"))) > clsEagle.取材料庫存(rwReplaceItem("MaterialID"), mdiBusinessSuite.ORGANIZATION_ID)
	End Function

	''' <summary>
	''' Filters the delivery list to the supplier (-1 for none), clears the chosen delivery order,
	''' then reloads both grids, the upper row and the buttons, in that order.
	''' </summary>
	Private Sub sbrSupplierChanged()
		If CInt(fcbSupplierWithDiscrepancy.SelectedValue) = 0 Then
			fcbReceiveNo.ViewBySupplierID = -1
		Else
			fcbReceiveNo.ViewBySupplierID = fcbSupplierWithDiscrepancy.SelectedValue
		End If
		fcbReceiveNo.SelectedValue = 0
		batReload_grdDiscrepancyBySupplier()
		batReload_grdReplace()
		sbrToText_Discrepancy()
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
	''' Reloads the chosen delivery order's replacement items, then re-reads the selected row, since
	''' the previous row may be gone.
	''' </summary>
	Private Sub batReload_grdReplace()
		' With no delivery order chosen the grid stays empty.
		If CInt(fcbReceiveNo.SelectedValue) > 0 Then dsReplaceItem = clsEagle.選材料接收_依更換指示(fcbReceiveNo.SelectedValue) Else dsReplaceItem = New DataSet
		If dsReplaceItem.Tables.Count > 0 Then
			grdReplace.DataSource = dsReplaceItem.Tables(0)
		Else
			grdReplace.DataSource = Nothing
		End If
		grdReplace.CaptionText = clsEagle.譯句子("Replaced Item: ") & fcbReceiveNo.Text
		sbrToText_ReplaceItem()
	End Sub

	''' <summary>Rechecks the order line and order, and whether the delivery order counts as billed (a replacement is).</summary>
	Private Sub batCheckReceive(ByVal iPurchaseID As Integer, ByVal iPurchaseInstID As Integer, ByVal cMaterialTolerance As Decimal)
		With clsEagle
			.驗採購訂單已收清(iPurchaseID, cMaterialTolerance)
			.驗採購訂單指示已收清(iPurchaseInstID)
			.驗材料接收指示_已帳單(fcbReceiveNo.SelectedValue)
		End With
	End Sub

	''' <summary>
	''' Returns the form to "no delivery order chosen". bReset keeps the date and text resets from
	''' counting as edits.
	''' </summary>
	Private Sub batReset()
		bReset = True
		With dteReceiveDate
			' Sets today, or the picker's minimum if today falls before it.
			If Today > .MinDate Then .Value = Today Else .Value = .MinDate
		End With
		txtReceiveRemark.ResetText()
		txtReceiveNote.ResetText()
		With fcbSupplierWithDiscrepancy
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		' Reloaded so that delivery orders created or removed since load are listed.
		fcbReceiveNo.LoadDataSet()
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
			' A blank number is generated; a typed number is tried as it stands.
			If Trim(fcbReceiveNo.Text) = "" Then
				' As in receiving: "v" and a date code, tried again with a growing offset while it is taken.
				iSecondAdd = 0
				Do
					' The first try uses offset 0, then 1, 2 and so on while pbExist reports the
					' number taken, for up to 300 tries.
					sReceiveNo = "v" & clsNebula.編自動日期碼(dteReceiveDate.Value, iSecondAdd)
					iSecondAdd = iSecondAdd + 1
					' The box shows each number as it is tried.
					fcbReceiveNo.Text = sReceiveNo
					.新材料接收指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sReceiveNo, _
					  dteReceiveDate.Value, txtReceiveRemark.Text, False, EagleClass.ePOP.NONE)
				Loop While (.pbExist = True) And iSecondAdd <> 300
				If iSecondAdd = 300 Then MsgBox(.譯句子("Error when attempt to create Supplier DO No"))
			Else
				' A typed number gets a single attempt, and a taken number fails there.
				.新材料接收指示(fcbSupplierWithDiscrepancy.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, fcbReceiveNo.Text, _
				  dteReceiveDate.Value, txtReceiveRemark.Text, False, EagleClass.ePOP.ALL)
			End If
		End With
		' On success the list is reloaded so the new delivery order can be selected by its ID,
		' which locks the supplier choice.
		If clsEagle.pbSuccess Then
			With fcbReceiveNo
				.LoadDataSet()
				.SelectedValue = clsEagle.piReceiveInstID
			End With
			batReload_grdReplace()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
			btnAdd.Focus()
		End If
	End Sub

	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		' On failure nothing is cleared, so the edits stay marked as unsaved.
		clsEagle.更材料接收指示(fcbReceiveNo.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, dteReceiveDate.Value, txtReceiveRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			mbrOkCancel = MsgBox(.譯句子("Supplier DO No: ") & fcbReceiveNo.Text & .譯句子("' and all Replacement Item will be deleted permanently!"), _
			  MsgBoxStyle.OKCancel, .譯句子("Remove Replacement Delivery Order"))
			If mbrOkCancel = MsgBoxResult.OK Then
				' Every replacement is taken back (and out of stock); the delivery order goes only when nothing else is on it.
				If fxReplaceItemCount() > 0 Then
					For Each rwItem As DataRow In dsReplaceItem.Tables(0).Select()
						' rwReplaceItem is set to this row so fxLackStock checks it;
						' batReload_grdReplace below resets it.
						rwReplaceItem = rwItem
						' An item whose stock cannot cover it is reported and left on the delivery
						' order, which then stays too.
						If fxLackStock() Then
							MsgBox(.譯句子("Insufficient Stock for return.") & " " & CStr(rwItem("MaterialNameNo")), , .譯句子("Remove Replacement Delivery Order"))
						Else
							.刪材料差異更換(rwItem("ReceiveID"), EagleClass.ePOP.ALL)
							' Stock out and the purchase checks follow only a successful removal.
							If .pbSuccess Then
								batStockOut(rwItem)
								batCheckReceive(rwItem("PurchaseID"), rwItem("PurchaseInstID"), rwItem("MaterialTolerance"))
							End If
						End If
					Next
				End If
				batReload_grdReplace()
				' All three conditions must hold. AndAlso skips the later queries once one fails.
				If fxReplaceItemCount() = 0 AndAlso Not .查材料接收指示_已開始帳單(fcbReceiveNo.SelectedValue) AndAlso _
				  .選材料接收_非差異未帳單(fcbReceiveNo.SelectedValue, EagleClass.ePOP.ALL).Tables(0).Rows.Count = 0 Then
					.除材料接收指示(fcbReceiveNo.SelectedValue, EagleClass.ePOP.ALL)
					' batReset runs only once the delivery order itself is gone.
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
			' The replacement goes to stock exactly when the discrepant item did.
			.增材料差異更換(fcbReceiveNo.SelectedValue, iDiscrepancyID, grdDiscrepancy.pbShipToStock, txtReceiveNote.Text, EagleClass.ePOP.ALL)
			If .pbSuccess Then
				With grdDiscrepancy
					If bWarehousingLic And .pbShipToStock And Not .pbIntangibleItem Then
						' The quantity goes in as the "in" amount by size, with 0 out. The
						' delivery number is the reference and the stock date is the booking date.
						clsEagle.增材料倉庫(.piMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, Abs(.pdReceiveQuantity), 0, _
						  fcbReceiveNo.Text, clsEagle.譯句子("Discrepancy Replacement"), bDateMustSequent, EagleClass.ePOP.ALL)
					End If
					' Uses the purchase data of the discrepancy row just replaced, read before the
					' grid is reloaded.
					batCheckReceive(.piPurchaseID, .piPurchaseInstID, .pcMaterialTolerance)
				End With
				batReload_grdDiscrepancyBySupplier()
				sbrToText_Discrepancy()
				batReload_grdReplace()
				' The note is cleared so it does not carry onto the next item.
				txtReceiveNote.ResetText()
				sbrDataGuard()
				sbrVariable()
				btnAdd.Focus()
			End If
		End With
	End Sub

	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			' sbrDataGuard enables Delete only for a selected item whose stock can cover taking it
			' back.
			mbrOkCancel = MsgBox(.譯句子("Supplier DO No: ") & fcbReceiveNo.Text & vbCr & .譯句子("Material: ") & CStr(rwReplaceItem("MaterialNameNo")) & vbCr & _
			  .譯句子("replacement will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Replacement Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				.刪材料差異更換(iReplaceItemID, EagleClass.ePOP.ALL)
				If .pbSuccess Then
					' Uses rwReplaceItem before batReload_grdReplace, which resets it through
					' sbrToText_ReplaceItem.
					batStockOut(rwReplaceItem)
					batCheckReceive(rwReplaceItem("PurchaseID"), rwReplaceItem("PurchaseInstID"), rwReplaceItem("MaterialTolerance"))
					batReload_grdDiscrepancyBySupplier()
					sbrToText_Discrepancy()
					batReload_grdReplace()
					sbrDataGuard()
					sbrVariable()
				End If
			End If
		End With
	End Sub

	''' <summary>Takes a cancelled replacement back out of stock, when it went there.</summary>
	Private Sub batStockOut(ByVal rwItem As DataRow)
		' Same conditions as the booking in btnAdd. Here it is 0 in and the quantity by size out,
		' on the current stock date.
		If bWarehousingLic And CBool(rwItem("ShipToStock")) And Not CBool(rwItem("IntangibleItem")) Then
			clsEagle.增材料倉庫(rwItem("MaterialID"), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, _
			  Abs(CDec(rwItem("ReceiveQuantity"))), fcbReceiveNo.Text, clsEagle.譯句子("Discrepancy Replacement Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
		End If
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
			.CaptionText = clsEagle.譯句子("Discrepancy Item To Replace: ")
			iDiscrepancyID = .piReceiveID
			' With no rows, the balance, date limit and panels keep their earlier values.
			If .VisibleRowCount > 0 Then
				dMaterialBalance = clsEagle.取材料庫存(.piMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				If bDateMustSequent Then
					' When stock dates must be in sequence, the stock date cannot precede the
					' material's last one. If the picker's value lies earlier, the picker moves it
					' up.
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
	''' rebinding.
	''' </summary>
	Private Sub sbrToText_ReplaceItem()
		iReplaceItemID = 0
		rwReplaceItem = Nothing
		If fxReplaceItemCount() > 0 AndAlso grdReplace.CurrentRowIndex >= 0 AndAlso grdReplace.CurrentRowIndex < dsReplaceItem.Tables(0).DefaultView.Count Then
			rwReplaceItem = dsReplaceItem.Tables(0).DefaultView(grdReplace.CurrentRowIndex).Row
			iReplaceItemID = CInt(rwReplaceItem("ReceiveID"))
		End If
	End Sub

#End Region

#Region "Button Active"
	''' <summary>
	''' Sets the enabled states for two modes: no delivery order chosen, or one chosen. It does
	''' nothing while another step is changing controls.
	''' </summary>
	Private Sub sbrDataGuard()
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			If CInt(fcbReceiveNo.SelectedValue) <= 0 Then
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithDiscrepancy.Enabled = True
				fcbReceiveNo.Enabled = True
				btnNext.Enabled = False
				' New needs only a supplier, since the delivery number is typed or generated.
				btnNew.Enabled = CInt(fcbSupplierWithDiscrepancy.SelectedValue) > 0
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				gbxReplaceItem.Enabled = False
			Else
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithDiscrepancy.Enabled = False
				fcbReceiveNo.Enabled = False
				btnNext.Enabled = True
				btnNew.Enabled = False
				btnUpdate.Enabled = True
				btnRemove.Enabled = True
				gbxReplaceItem.Enabled = True
				' Add needs a current discrepancy row.
				btnAdd.Enabled = grdDiscrepancy.VisibleRowCount > 0 And iDiscrepancyID > 0
				' Delete needs a selected item whose current stock can cover taking it back.
				btnDelete.Enabled = iReplaceItemID > 0 And Not fxLackStock()
			End If
		End If
	End Sub

#End Region

End Class
