' Records the receipt of purchased material against a supplier delivery instruction. The user
' picks a field, then a supplier, then a receive instruction and a purchase-order instruction.
' grdPurchaseOrder lists the purchase lines still open, and grdMaterialReceive lists the items
' already on the chosen receive instruction. Every selection copies the current grid row into form
' fields through the sbrToText_* routines, and every button acts on those fields through clsEagle,
' posting stock movements when ship-to-stock applies. After each action the form reloads the
' combos and grids, and sbrDataGuard then recomputes which controls are enabled. The guard flags
' bNotInitialize, bToTextSub, bReset and bReadInstruction keep event handlers quiet while the code
' itself is writing to the controls.
#Region "Imports"
Imports System.Math
Imports System.Management
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
#End Region

Public Class frmMaterialReceive

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region "Structure & Class"
	''' <summary>
	''' Every data call goes through this instance, and its outcome is read afterwards from its
	''' properties (pbSuccess, pbExist, pbDataRead, piReceiveInstID and others). The code therefore
	''' checks those properties straight after the call they belong to.
	''' </summary>
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
	Private clsMDI As New clsMDIClass
#End Region

#Region " Variable"
	''' <summary>
	''' Offset passed to 編自動日期碼 when btnNew generates a receive number, raised by one per attempt.
	''' </summary>
	Dim iSecondAdd As Double
	''' <summary>
	''' Ids of the purchase line, purchase instruction, receive item and material that the buttons
	''' act on. sbrToText_PurchaseOrderGrid, sbrToText_MaterialReceive and
	''' sbrReadDataSet_PurchaseOrderGrid overwrite them, so they always follow the most recent of
	''' those calls.
	''' </summary>
	Dim iPurchaseID, iPurchaseInstID, iReceiveID, iMaterialID As Integer
	Dim sReceiveNo, sTemp As String
	''' <summary>
	''' dReceiveQuantity is the quantity already saved on the matching receive item, or 0 when there
	''' is none. dQuantityOut is that saved quantity minus the typed quantity, so a positive value
	''' means stock leaves the warehouse. dMaterialBalance is the stock read by 取材料庫存.
	''' cMaterialTolerance is handed to 驗採購訂單已收清.
	''' </summary>
	Dim dReceiveQuantity, dQuantityOut, dMaterialBalance, cMaterialTolerance As Decimal
	''' <summary>
	''' State that sbrDataGuard reads to decide the button states. The bInst* flags describe the
	''' whole receive instruction, the others describe the current line.
	''' </summary>
	Dim bInstStartBill, bPurchaseInReceive, bBillDone, bInstContainDiscrepancy, bContainDiscrepancy, bInstructionChanged, bItemChanged, bReadInstruction As Boolean
	Dim bOptionShipToStock, bIntangibleItem, bSomeItemAtReceive, bDateMustSequent, bReceiveInstAllHaveStock, bWarehousingLic As Boolean
	Dim iPrefixLen, iDigitLen, iPurchaseNoLen As Short
	Dim sMaterialQuantityFormat, sCurrencyFormat, sUnitCostFormat, sPercentFormat, sDateFormat As String
	''' <summary>
	''' bNotInitialize stays False until Load finishes, so handlers fired during setup do nothing.
	''' bToTextSub, bReset and bReadInstruction are True while code fills controls, so change
	''' handlers do not mark user edits. bCellChange stops MouseUp from repeating a refresh that
	''' CurrentCellChanged already made.
	''' </summary>
	Dim bNotInitialize, bKeyUpEvent, bFieldSelect, bCellChange, bReset, bToTextSub As Boolean

	Dim dsPurchaseMaterial, dsMaterialReceive_Value As DataSet
	Dim rwPurchaseMaterial, rwMaterialReceive, rwMaterialReceive_Value As DataRow
	Dim mbrOkCancel, mbrYesNo As MsgBoxResult
	Dim ctlForm, ctlContainer As System.Windows.Forms.Control
	Dim MDI As New mdiBusinessSuite
#End Region

#Region "Sub"
	''' <summary>
	''' Does nothing unless the DESIGN flag is set; when set, it overwrites the form caption with
	''' the current ids and flags.
	''' </summary>
	Private Sub sbrVariable()
		If mdiBusinessSuite.DESIGN Then
			Text = "  Mat:" & iMaterialID & "  PurInst:" & fcbPurchaseNo.SelectedValue & "  Pur:" & iPurchaseID & _
			  "  RecInst:" & fcbReceiveNo.SelectedValue & "  Rec:" & iReceiveID & "   BInstDone:" & bInstStartBill & _
			  "   B-Done:" & bBillDone & "   PurInRec:" & bPurchaseInReceive
		End If
	End Sub

	''' <summary>
	''' Must run before sbrApplyConfig, because the quantity and date formats it reads are used
	''' there.
	''' </summary>
	Private Sub sbrApplyOption()
		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

			' The option gives the number of decimals, so a value of 2 yields "n2", and 1234.5
			' then formats as "1,234.50".
			sMaterialQuantityFormat = "n" + .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
			sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)

			bDateMustSequent = CBool(.取選擇值("chkInventoryDateMustSequent", mdiBusinessSuite.ORGANIZATION_ID))

			' Without the warehousing licence, the warehouse date and ship-to-stock are switched
			' off for good. Later writes to chkShipToStock are wrapped in bWarehousingLic checks
			' so this state stays put.
			If CType(mdiBusinessSuite.CONFIG_HASHTABLE.Item("WarehousingLic"), Byte) = 0 Then
				bWarehousingLic = False
				dteWarehouseDate.Enabled = False
				chkShipToStock.Checked = False
				chkShipToStock.Enabled = False
			Else
				bWarehousingLic = True
			End If
		End With
		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
		End With
		With chkShipToStock
			If bWarehousingLic Then
				bOptionShipToStock = CBool(clsEagle.取選擇值("chkShipToStock", mdiBusinessSuite.ORGANIZATION_ID))
				' The lock option disables the checkbox, so the organization default cannot be
				' overridden by the user.
				.Enabled = Not CBool(clsEagle.取選擇值("chkLockShipToStock", mdiBusinessSuite.ORGANIZATION_ID))
			Else
				bOptionShipToStock = False
				.Enabled = False
			End If
			' bOptionShipToStock is also the value restored whenever no saved receive item decides
			' the check state.
			.Checked = bOptionShipToStock
		End With
	End Sub

	''' <summary>
	''' Points every combo and grid at the same connection and filters them to the organization and
	''' the current data period. The combos load here, but the grids load only later through the
	''' batReload_* routines.
	''' </summary>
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
		With fcbSupplierWithPurchaseUnBill
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商公司名稱及分行
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商公司名稱及分行
			.LoadDataSet()
			.ViewOrSupplierIDZero = True
		End With
		With fcbPurchaseNo
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.交收採購訂單指示證
			.FindByShipOrgID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.是
			.FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.全部
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.交收採購訂單指示證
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
			.FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.供應商送貨單號
			.LoadDataSet()
		End With

		With grdPurchaseOrder
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.MaterialReceive_Auto
			.FindByShipOrgID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByWarehouseOrgID = mdiBusinessSuite.ORGANIZATION_ID
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.DateFormat = sDateFormat
			.FindByPurchaseInstPrint = EagleControlLibrary.PurchaseOrderGrid.eBoolean.Yes
			.FindByPurchaseClear = EagleControlLibrary.PurchaseOrderGrid.eBoolean.No
			.FindFromPurchaseDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillPurchaseDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.MaterialReceive_Auto '顯示寬度
		End With

		With grdMaterialReceive
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.MaterialReceive_Auto
			.MaterialQuantityFormat = sMaterialQuantityFormat
			.FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
			.FindByDiscrepancyInstID = -2
			.FindFromReceiveDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
			.FindTillReceiveDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
			.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.MaterialReceive_Auto
		End With
	End Sub

	''' <summary>
	''' Runs only when tooltips are enabled; it walks the top-level controls and hands each one to
	''' sbrScanControl.
	''' </summary>
	Private Sub sbrControlSetting()
		For Each ctlForm In Controls
			sbrScanControl(ctlForm)
		Next
	End Sub

	''' <summary>
	''' Sets the tooltip from help text keyed by the form name and the control name. It recurses
	''' only into controls whose type appears in clsMDI.ContainerType, so children of any other
	''' control are not visited.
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
	''' The order matters. Both grids load before bNotInitialize becomes True, so the grid and combo
	''' events raised during loading are ignored. bNotInitialize must be True before
	''' sbrToText_PurchaseOrderGrid, because sbrReadDataSet_PurchaseOrderGrid does nothing until
	''' then.
	''' </summary>
	Private Sub frmMaterialReceiveLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyOption()
		sbrApplyConfig()
		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		' -1 is the supplier filter the code uses whenever no supplier is selected (selected value
		' 0).
		fcbPurchaseNo.ViewBySupplierID = -1
		fcbReceiveNo.ViewBySupplierID = -1

		batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容

		batReload_grdMaterialReceiveByReceiveInst()

		bNotInitialize = True

		sbrToText_MaterialReceive()
		sbrToText_PurchaseOrderGrid()  '顯示採購訂單項目  

		' Cleared after the fill-in so that the initial display does not count as an unsaved edit.
		bInstructionChanged = False
		bItemChanged = False

		sbrDataGuard()
		sbrVariable()

		fcbSupplierWithPurchaseUnBill.Focus()
	End Sub

	''' <summary>
	''' Has three outcomes. A selected receive instruction with no items must be deleted: OK deletes
	''' it and closes, Cancel keeps the form open. Otherwise, pending instruction or item edits ask
	''' Yes/No. Any close that proceeds removes the form name from FORM_OPEN_ARRAYLIST.
	''' </summary>
	Private Sub frmMaterialReceiveLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		With clsEagle
			If (CInt(fcbReceiveNo.SelectedValue) > 0) And (grdMaterialReceive.VisibleRowCount = 0) Then
				mbrOkCancel = MsgBox(.譯句子("Supplier DO No: ") & fcbReceiveNo.Text & .譯句子("' have no item, it must be Removed before exit!"), MsgBoxStyle.OKCancel, .譯句子("Exit " & Text))
				If mbrOkCancel = MsgBoxResult.Cancel Then
					e.Cancel = True
				Else
					.除材料接收指示(fcbReceiveNo.SelectedValue, EagleClass.ePOP.ALL)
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
	''' Acts only after Load and when the grid is not in the middle of loading its dataset.
	''' bCellChange tells the MouseUp that follows that the refresh has already happened.
	''' </summary>
	Private Sub grdPurchaseOrder_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.CurrentCellChanged
		If grdPurchaseOrder.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			sbrToText_PurchaseOrderGrid() '顯示採購訂單項目
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' Refreshes when a click left the current cell unchanged, for example a second click on the
	''' same row. It always clears bCellChange for the next click.
	''' </summary>
	Private Sub grdPurchaseOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPurchaseOrder.MouseUp
		If Not bCellChange Then
			sbrToText_PurchaseOrderGrid()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	''' <summary>
	''' Re-applies the column layout after a resize; during Load the layout is set in sbrApplyConfig
	''' instead.
	''' </summary>
	Private Sub grdPurchaseOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.SizeChanged
		With grdPurchaseOrder
			If bNotInitialize Then .ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.MaterialReceive_Auto
		End With
	End Sub

	''' <summary>
	''' Fills the item fields only when the grid has rows, so an empty receive instruction keeps the
	''' values from the purchase line.
	''' </summary>
	Private Sub grdMaterialReceive_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.CurrentCellChanged
		If grdMaterialReceive.NotLoadDataSet And bNotInitialize Then
			bCellChange = True
			If grdMaterialReceive.VisibleRowCount > 0 Then sbrToText_MaterialReceive()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub grdMaterialReceive_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialReceive.MouseUp
		If Not bCellChange Then
			If grdMaterialReceive.VisibleRowCount > 0 Then sbrToText_MaterialReceive()
			sbrDataGuard()
			sbrVariable()
		End If
		bCellChange = False
	End Sub

	Private Sub grdMaterialReceive_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.SizeChanged
		With grdMaterialReceive
			If bNotInitialize Then .ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.MaterialReceive_Auto
		End With
	End Sub

	''' <summary>
	''' Clearing here stops a True value left by a keyboard cell change from swallowing the next
	''' mouse refresh.
	''' </summary>
	Private Sub grdPurchaseOrderReceive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPurchaseOrder.Leave, grdMaterialReceive.Leave
		bCellChange = False
	End Sub

	''' <summary>
	''' bFieldSelect is raised while the supplier combo is reset and refiltered, so the supplier
	''' handler does not run a second reload in the middle.
	''' </summary>
	Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
		If (fcbFieldWithSupplier.NotSystemChange) And bNotInitialize Then
			bFieldSelect = True
			With fcbSupplierWithPurchaseUnBill
				If .SelectedIndex > 0 Then .SelectedIndex = 0
				.ViewByFieldID = fcbFieldWithSupplier.SelectedValue '只選字域下的公司
				If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
			End With
			batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容
			sbrToText_PurchaseOrderGrid()
			fcbPurchaseNo.ViewBySupplierID = -1
			fcbReceiveNo.ViewBySupplierID = -1
			bFieldSelect = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' A selected value of 0 maps to the -1 filter. The purchase and receive selections are
	''' cleared, except when fcbPurchaseNo_KeyUp set the supplier and needs to keep the instruction
	''' it just found.
	''' </summary>
	Private Sub fcbSupplierWithPurchase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithPurchaseUnBill.SelectedIndexChanged
		If (fcbSupplierWithPurchaseUnBill.NotSystemChange) And Not bFieldSelect And bNotInitialize Then
			With fcbPurchaseNo
				If CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) = 0 Then
					.ViewBySupplierID = -1
				Else
					.ViewBySupplierID = fcbSupplierWithPurchaseUnBill.SelectedValue
				End If
				If Not bKeyUpEvent Then .SelectedValue = 0
			End With
			With fcbReceiveNo
				If CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) = 0 Then
					.ViewBySupplierID = -1
				Else
					.ViewBySupplierID = fcbSupplierWithPurchaseUnBill.SelectedValue
				End If
				If Not bKeyUpEvent Then .SelectedValue = 0
			End With
			batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容
			sbrToText_PurchaseOrderGrid()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub fcbPurchaseNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPurchaseNo.SelectedIndexChanged
		If fcbPurchaseNo.NotSystemChange And bNotInitialize Then
			' True when the current receive instruction already holds items from this purchase
			' instruction. sbrDataGuard then disables btnAddByPurchase.
			bSomeItemAtReceive = clsEagle.查材料接收指示有採購訂單指示(fcbReceiveNo.SelectedValue, fcbPurchaseNo.SelectedValue)
			With grdPurchaseOrder
				.ViewByPurchaseInstID = fcbPurchaseNo.SelectedValue  ' 顯示採購訂單項目  
			End With
			sbrToText_PurchaseOrderGrid()
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub
	''' <summary>
	''' Runs only when the trimmed text length equals iPurchaseNoLen. On a hit it selects the
	''' supplier first and then the instruction, with bKeyUpEvent set so the supplier handler does
	''' not clear the instruction. On a miss it reports in the grid caption.
	''' </summary>
	Private Sub fcbPurchaseNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbPurchaseNo.KeyUp
		If Trim(fcbPurchaseNo.Text).Length = iPurchaseNoLen Then
			bKeyUpEvent = True
			clsEagle.讀採購訂單指示(clsEagle.取採購訂單指示證(fcbPurchaseNo.Text))
			If clsEagle.pbDataRead Then
				fcbSupplierWithPurchaseUnBill.SelectedValue = clsEagle.piSupplierID
				fcbPurchaseNo.SelectedValue = clsEagle.piPurchaseInstID
				batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容
				sbrToText_PurchaseOrderGrid()
				sbrDataGuard()
				sbrVariable()
			Else
				grdPurchaseOrder.CaptionText = clsEagle.譯句子("PO No: ") & fcbPurchaseNo.Text & " not found!"
			End If
			bKeyUpEvent = False
		End If
	End Sub

	''' <summary>
	''' Ignored until a supplier is chosen. bReadInstruction keeps the date and remark handlers from
	''' flagging the loaded values as edits. The cached bill, discrepancy and stock flags feed
	''' sbrDataGuard.
	''' </summary>
	Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNo.SelectedIndexChanged
		If fcbReceiveNo.NotSystemChange And CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) > 0 And bNotInitialize Then
			With clsEagle
				.讀材料接收指示(fcbReceiveNo.SelectedValue)

				bReadInstruction = True
				dteReceiveDate.Value = .pyReceiveDate
				txtReceiveRemark.Text = .ptReceiveRemark
				bInstStartBill = .查材料接收指示_已開始帳單(fcbReceiveNo.SelectedValue)
				bInstContainDiscrepancy = .查材料接收指示含接收差異(fcbReceiveNo.SelectedValue)
				bReceiveInstAllHaveStock = .查材料接收指示_全有庫存(fcbReceiveNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID)
				bReadInstruction = False
			End With
			batReload_grdMaterialReceiveByReceiveInst()
			If grdMaterialReceive.VisibleRowCount > 0 Then sbrToText_MaterialReceive()
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	Private Sub fcbReceiveNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbReceiveNo.KeyUp
		If (Trim(fcbReceiveNo.Text).Length > 2) And (CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) > 0) Then

		End If
	End Sub

	''' <summary>
	''' With ship-to-stock on a tangible item, the quantity cannot drop below what stock can give
	''' back. For example, 10 saved with 4 in stock gives a minimum of 6, because lowering to 6
	''' takes the remaining 4 out.
	''' </summary>
	Private Sub chkShipToStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShipToStock.CheckedChanged
		If bNotInitialize And Not bReset Then
			With grdMaterialReceive
				If .VisibleRowCount > 0 Then
					If chkShipToStock.Checked And Not bIntangibleItem Then
						If dMaterialBalance >= dReceiveQuantity Then
							numReceiveQuantity.NumberMin = 0
						Else
							numReceiveQuantity.NumberMin = dReceiveQuantity - dMaterialBalance
						End If
					Else
						numReceiveQuantity.NumberMin = 0
					End If
				End If
			End With

			sbrDataGuard()
			sbrVariable()
		End If
	End Sub

	''' <summary>
	''' When dates need not be sequential, the warehouse date follows the receive date. Otherwise
	''' the warehouse date has its own minimum, set in the sbrToText_* routines.
	''' </summary>
	Private Sub dteReceiveDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteReceiveDate.ValueChanged
		If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
			If Not bDateMustSequent Then dteWarehouseDate.Value = dteReceiveDate.Value.Date
			bInstructionChanged = True
		End If
	End Sub

	Private Sub numReceiveQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numReceiveQuantity.TextChanged
		If bNotInitialize And Not bReset And Not bToTextSub Then
			' For example, 10 saved and 7 typed gives 3, taking 3 out of stock on Correct. Typing
			' 12 gives -2, which adds 2. A change counts as an item edit only once a receive
			' instruction is selected.
			If numReceiveQuantity.IsNumber Then dQuantityOut = dReceiveQuantity - CType(numReceiveQuantity.Text, Decimal)
			If CInt(fcbReceiveNo.SelectedValue) > 0 Then bItemChanged = True
			sbrDataGuard()
		End If
	End Sub

	Private Sub numReceiveQuantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numReceiveQuantity.LostFocus
		' Reformats to the quantity format on leaving, so 5 shows as "5.00" under "n2".
		If numReceiveQuantity.IsNumber Then numReceiveQuantity.Text = Format(CType(numReceiveQuantity.Text, Decimal), sMaterialQuantityFormat)
	End Sub

	Private Sub Instruction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveRemark.TextChanged
		If bNotInitialize And Not bReset And Not bToTextSub And Not bReadInstruction Then
			bInstructionChanged = True
		End If
	End Sub

	''' <summary>
	''' Ignored when no receive instruction is selected, since there is then no saved item to edit.
	''' </summary>
	Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveNote.TextChanged, dteWarehouseDate.ValueChanged
		If bNotInitialize And Not bReset And Not bToTextSub And CInt(fcbReceiveNo.SelectedValue) > 0 Then
			bItemChanged = True
		End If
	End Sub

	''' <summary>
	''' Applies the translation chosen in frmChangeLabel. A reverse change also rebuilds the grid
	''' columns and retranslates the whole form.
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
					grdPurchaseOrder.ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.MaterialReceive_Auto
					grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.MaterialReceive_Auto
					clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' The status panels are filled only when the receive grid has rows. Their tests mirror the
	''' ones sbrDataGuard uses for the Add by PO, edit and Delete buttons.
	''' </summary>
	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
		Dim frm As New frmHelp
		With frm
			clsEagle.讀幫助(Name, Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle
			.txtHelpNote.Text = clsEagle.psHelpTipNote
			With .pnlName
				If grdMaterialReceive.psMaterialNameNo = "" Then
					.Text = grdPurchaseOrder.psMaterialNameNo
				Else
					.Text = grdMaterialReceive.psMaterialNameNo
				End If
			End With
			If grdMaterialReceive.VisibleRowCount > 0 Then
				With .pnlStatus1
					If bSomeItemAtReceive Then
						.Text = clsEagle.譯句子("Some Item Added")
					Else
						.Text = clsEagle.譯句子("No Item Add")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Add by PO if some Item Added")
				End With
				With .pnlStatus2
					If bInstStartBill Then
						.Text = clsEagle.譯句子("DO start billed")
					Else
						.Text = clsEagle.譯句子("DO not bill")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit if start billed")
				End With
				With .pnlStatus3
					If bBillDone Then
						.Text = clsEagle.譯句子("Item billed")
					Else
						.Text = clsEagle.譯句子("Item not bill")
					End If
					.ToolTipText = clsEagle.譯句子("Can't Edit if billed")
				End With
				With .pnlStatus4
					If (dMaterialBalance >= dReceiveQuantity) Or Not chkShipToStock.Checked Or bIntangibleItem Then
						.Text = clsEagle.譯句子("Enough stock")
					Else
						.Text = clsEagle.譯句子("Lack stock")
					End If
					.ToolTipText = clsEagle.譯句子("Can't reduce (return) quantity exceed stock balance or Delete if Lack stock." & vbNewLine & "For Ship-To-Stock only")
				End With
			End If
			.ShowDialog()
		End With
	End Sub

#End Region

#Region "Function"
	''' <summary>
	''' bReset is True throughout, so change handlers and sbrDataGuard skip the many control writes.
	''' The flags are cleared at the end, after the grid fill-ins that could set some of them.
	''' </summary>
	Private Sub batReset()
		bReset = True
		iPurchaseID = 0
		iPurchaseInstID = 0
		iReceiveID = 0
		iMaterialID = 0
		sReceiveNo = ""
		With dteReceiveDate
			' Falls back to MinDate when today lies below the picker's allowed range, because
			' setting a value under MinDate is refused by DateTimePicker.
			If Today > .MinDate Then
				.Value = Today
			Else
				.Value = .MinDate
			End If
		End With
		txtReceiveRemark.ResetText()

		With fcbSupplierWithPurchaseUnBill
			.LoadDataSet()
			.ViewByFieldID = fcbFieldWithSupplier.SelectedValue
			.ResetBox()
		End With
		With fcbPurchaseNo
			.ViewBySupplierID = -1
		End With
		With fcbReceiveNo
			.ViewBySupplierID = -1
		End With
		With numReceiveQuantity
			.NumberMin = 0
			' The quantity range is widened to 0 through the largest allowed value until a
			' purchase line sets real bounds.
			.NumberMax = 9999999999999.99D
			.Digit = Format(0, sMaterialQuantityFormat)
		End With
		batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容
		batReload_grdMaterialReceiveByReceiveInst()
		sbrToText_MaterialReceive()
		sbrToText_PurchaseOrderGrid()  '顯示採購訂單項目  

		bInstContainDiscrepancy = False
		bContainDiscrepancy = False
		bReceiveInstAllHaveStock = False
		bPurchaseInReceive = False
		bBillDone = False
		bContainDiscrepancy = False
		bInstStartBill = False
		bInstructionChanged = False
		bItemChanged = False
		bReset = False
	End Sub

	''' <summary>
	''' Supplier 0 maps to -1, the same as in the combos. The instruction view is applied after
	''' loading so the grid shows only the selected purchase instruction.
	''' </summary>
	Private Sub batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()  ' 載材料採購訂單內容
		With grdPurchaseOrder
			If CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) = 0 Then
				.FindBySupplierID = -1
			Else
				.FindBySupplierID = fcbSupplierWithPurchaseUnBill.SelectedValue
			End If
			.LoadPurchaseOrder()
			.ViewByPurchaseInstID = fcbPurchaseNo.SelectedValue  ' 顯示採購訂單項目  
		End With
	End Sub

	''' <summary>
	''' Receive instruction 0 maps to -1 before loading.
	''' </summary>
	Private Sub batReload_grdMaterialReceiveByReceiveInst()
		With grdMaterialReceive
			If CInt(fcbReceiveNo.SelectedValue) = 0 Then
				.FindByReceiveInstID = -1
			Else
				.FindByReceiveInstID = fcbReceiveNo.SelectedValue
			End If
			.LoadMaterialReceive()
		End With
	End Sub

	''' <summary>
	''' Reloaded after each receipt change so the purchase instruction list reflects cleared status.
	''' The selection is cleared to 0.
	''' </summary>
	Private Sub batReload_fcbPurchaseNo_ViewSupplierID()
		With fcbPurchaseNo
			.LoadDataSet()
			If CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) = 0 Then
				.ViewBySupplierID = -1
			Else
				.ViewBySupplierID = fcbSupplierWithPurchaseUnBill.SelectedValue
			End If
			.SelectedValue = 0
		End With
	End Sub

#End Region

#Region "Button"
	''' <summary>
	''' Only clears the form; unlike Close, it asks nothing about unsaved edits.
	''' </summary>
	Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
		batReset()
		sbrDataGuard()
		sbrVariable()
		fcbSupplierWithPurchaseUnBill.Focus()
	End Sub

	''' <summary>
	''' With an empty receive number, it generates "v" followed by a code built from the receive
	''' date and offset, retrying while pbExist reports the number is taken. It tries offsets 0 to
	''' 299 at most. A typed number is used as it stands. On success the new instruction is selected
	''' in the reloaded combo.
	''' </summary>
	Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
		With clsEagle
			If Trim(fcbReceiveNo.Text) = "" Then
				iSecondAdd = 0
				Do
					sReceiveNo = "v" & clsNebula.編自動日期碼(dteReceiveDate.Value, iSecondAdd)
					iSecondAdd = iSecondAdd + 1
					fcbReceiveNo.Text = sReceiveNo
					.新材料接收指示(fcbSupplierWithPurchaseUnBill.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, sReceiveNo, dteReceiveDate.Value, txtReceiveRemark.Text, False, EagleClass.ePOP.NONE)
				Loop While (.pbExist = True) And iSecondAdd <> 300
				If iSecondAdd = 300 Then
					MsgBox(.譯句子("Error when attempt to create Supplier DO No"))
				End If
			Else
				.新材料接收指示(fcbSupplierWithPurchaseUnBill.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, fcbReceiveNo.Text, dteReceiveDate.Value, txtReceiveRemark.Text, False, EagleClass.ePOP.ALL)
			End If
		End With
		If clsEagle.pbSuccess Then
			With fcbReceiveNo
				.LoadDataSet()
				.SelectedValue = clsEagle.piReceiveInstID
			End With
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
			grdPurchaseOrder.Focus()
		End If
	End Sub

	''' <summary>
	''' Saves the date and remark of the selected instruction. The item fields are not part of this
	''' call.
	''' </summary>
	Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		clsEagle.更材料接收指示(fcbReceiveNo.SelectedValue, mdiBusinessSuite.EMPLOYEE_ID, dteReceiveDate.Value, txtReceiveRemark.Text, EagleClass.ePOP.ALL)
		If clsEagle.pbSuccess Then
			bInstructionChanged = False
			sbrDataGuard()
			sbrVariable()
			grdPurchaseOrder.Focus()
		End If
	End Sub

	''' <summary>
	''' Needs every item to have stock before returning goods. Each row returned by 選材料接收_非差異未帳單 is
	''' deleted. For ship-to-stock rows the received quantity goes out of stock as a "D/O Cancel",
	''' and the purchase line and instruction are then rechecked. The instruction itself is removed
	''' only when the reloaded grid is empty, after which the form is reset.
	''' </summary>
	Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
		With clsEagle
			bReceiveInstAllHaveStock = .查材料接收指示_全有庫存(fcbReceiveNo.SelectedValue, mdiBusinessSuite.ORGANIZATION_ID)
			If Not bReceiveInstAllHaveStock Then
				MsgBox(.譯句子("Insufficient Stock for return."), , .譯句子("Remove Material Receive"))
			Else
				If grdMaterialReceive.VisibleRowCount > 0 Then
					mbrOkCancel = MsgBox(.譯句子("Supplier PO No: ") & fcbReceiveNo.Text & .譯句子("' and all Receive Item will be deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Remove Supplier Delivery Order"))
				Else
					mbrOkCancel = MsgBox(.譯句子("Supplier PO No: ") & fcbReceiveNo.Text & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Remove Supplier Delivery Order"))
				End If
				If mbrOkCancel = MsgBoxResult.OK Then
					If grdMaterialReceive.VisibleRowCount > 0 Then
						dsMaterialReceive_Value = .選材料接收_非差異未帳單(fcbReceiveNo.SelectedValue, EagleClass.ePOP.ALL)
						For Each rwMaterialReceive_Value In dsMaterialReceive_Value.Tables("dtMaterialReceive_Value").Rows
							.刪材料接收(rwMaterialReceive_Value("ReceiveID"), EagleClass.ePOP.ALL)
							If .pbSuccess Then
								If rwMaterialReceive_Value("ShipToStock") Then .增材料倉庫(rwMaterialReceive_Value("MaterialID"), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, rwMaterialReceive_Value("ReceiveQuantity"), fcbReceiveNo.Text, .譯句子("D/O Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
								.驗採購訂單已收清(rwMaterialReceive_Value("PurchaseID"), rwMaterialReceive_Value("MaterialTolerance"))
								.驗採購訂單指示已收清(rwMaterialReceive_Value("PurchaseInstID"))
							End If
						Next
					End If
					batReload_fcbPurchaseNo_ViewSupplierID()
					batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()
					sbrToText_PurchaseOrderGrid()
					batReload_grdMaterialReceiveByReceiveInst()
					If grdMaterialReceive.VisibleRowCount > 0 Then sbrToText_MaterialReceive()

					If grdMaterialReceive.VisibleRowCount = 0 Then
						.除材料接收指示(fcbReceiveNo.SelectedValue, EagleClass.ePOP.ALL)
						If .pbSuccess Then
							fcbReceiveNo.LoadDataSet()
							batReset()
						End If
					End If
					bItemChanged = False
					sbrDataGuard()
					fcbSupplierWithPurchaseUnBill.Focus()
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Intangible items are always saved with ship-to-stock False and post no stock. After the
	''' stock posting and the cleared-status checks, everything reloads and the last receive row is
	''' selected.
	''' </summary>
	Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click          ' 新增
		With clsEagle
			If bIntangibleItem Then
				.增材料接收(fcbReceiveNo.SelectedValue, iPurchaseID, CType(numReceiveQuantity.Text, Decimal), txtReceiveNote.Text, False, EagleClass.ePOP.ALL)
			Else
				.增材料接收(fcbReceiveNo.SelectedValue, iPurchaseID, CType(numReceiveQuantity.Text, Decimal), txtReceiveNote.Text, chkShipToStock.Checked, EagleClass.ePOP.ALL)
			End If
			If .pbSuccess Then
				If chkShipToStock.Checked And Not bIntangibleItem Then .增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, CType(numReceiveQuantity.Text, Decimal), 0, fcbReceiveNo.Text, .譯句子("Ship To Stock"), bDateMustSequent, EagleClass.ePOP.ALL)
				.驗採購訂單已收清(iPurchaseID, cMaterialTolerance)
				.驗採購訂單指示已收清(iPurchaseInstID)
				batReload_fcbPurchaseNo_ViewSupplierID()
				batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()
				sbrToText_PurchaseOrderGrid()
				batReload_grdMaterialReceiveByReceiveInst()
				With grdMaterialReceive
					If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
				End With
				sbrToText_MaterialReceive()
				bItemChanged = False
				sbrDataGuard()
				grdPurchaseOrder.Focus()
			End If
		End With
	End Sub

	''' <summary>
	''' Refuses when this purchase instruction already has items on the receive instruction.
	''' Otherwise every line 選採購訂單_沒收清 returns is added with its whole PurchaseBalance, and the
	''' instruction's cleared status is checked once after the loop.
	''' </summary>
	Private Sub btnAddByPurchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddByPurchase.Click          ' 新增
		With clsEagle
			bSomeItemAtReceive = .查材料接收指示有採購訂單指示(fcbReceiveNo.SelectedValue, fcbPurchaseNo.SelectedValue)
			If bSomeItemAtReceive Then
				MsgBox(.譯句子("Purchase Item had added."), , .譯句子("Add Receive Item"))
				Exit Sub
			Else
				dsPurchaseMaterial = .選採購訂單_沒收清(fcbPurchaseNo.SelectedValue)
				For Each rwPurchaseMaterial In dsPurchaseMaterial.Tables("dtPurchaseMaterialIDBalance").Rows
					If rwPurchaseMaterial("IntangibleItem") Then
						.增材料接收(fcbReceiveNo.SelectedValue, rwPurchaseMaterial("PurchaseID"), rwPurchaseMaterial("PurchaseBalance"), txtReceiveNote.Text, False, EagleClass.ePOP.ALL)
					Else
						.增材料接收(fcbReceiveNo.SelectedValue, rwPurchaseMaterial("PurchaseID"), rwPurchaseMaterial("PurchaseBalance"), txtReceiveNote.Text, chkShipToStock.Checked, EagleClass.ePOP.ALL)
					End If
					If .pbSuccess Then
						If chkShipToStock.Checked And Not CBool(rwPurchaseMaterial("IntangibleItem")) Then
							.增材料倉庫(rwPurchaseMaterial("MaterialID"), mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, rwPurchaseMaterial("PurchaseBalance"), 0, fcbReceiveNo.Text, .譯句子("Ship To Stock"), bDateMustSequent, EagleClass.ePOP.ALL)
						End If
						.驗採購訂單已收清(rwPurchaseMaterial("PurchaseID"), rwPurchaseMaterial("MaterialTolerance"))
					End If
				Next
				.驗採購訂單指示已收清(fcbPurchaseNo.SelectedValue)
				batReload_fcbPurchaseNo_ViewSupplierID()
				batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()
				sbrToText_PurchaseOrderGrid()

				batReload_grdMaterialReceiveByReceiveInst()
				With grdMaterialReceive
					If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
				End With
				sbrToText_MaterialReceive()
				bItemChanged = False
				sbrDataGuard()
				sbrVariable()
				btnNext.Focus()
			End If
		End With
	End Sub

	''' <summary>
	''' Stock is read again at click time. For example, 10 saved, 4 typed (6 out) and 5 in stock is
	''' blocked. On success a positive dQuantityOut posts to the out argument and a negative one
	''' posts its absolute value to the in argument; zero posts nothing.
	''' </summary>
	Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click ' 改
		With clsEagle
			dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
			If chkShipToStock.Checked And Not bIntangibleItem And dQuantityOut > dMaterialBalance Then
				MsgBox(.譯句子("Insufficient Stock or the Received Material had stocked out."), , .譯句子("Correct Material Receive"))
			Else
				If bIntangibleItem Then
					.改材料接收(iReceiveID, iPurchaseID, CType(numReceiveQuantity.Text, Decimal), txtReceiveNote.Text, False, EagleClass.ePOP.ALL)
				Else
					.改材料接收(iReceiveID, iPurchaseID, CType(numReceiveQuantity.Text, Decimal), txtReceiveNote.Text, chkShipToStock.Checked, EagleClass.ePOP.ALL)
				End If
				If .pbSuccess Then
					If chkShipToStock.Checked And dQuantityOut <> 0 And Not bIntangibleItem Then
						If dQuantityOut > 0 Then
							.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, dQuantityOut, fcbReceiveNo.Text, .譯句子("D/O amendment"), bDateMustSequent, EagleClass.ePOP.ALL)
						Else
							.增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, Abs(dQuantityOut), 0, fcbReceiveNo.Text, .譯句子("D/O amendment"), bDateMustSequent, EagleClass.ePOP.ALL)
						End If
					End If
					.驗採購訂單已收清(iPurchaseID, cMaterialTolerance)
					.驗採購訂單指示已收清(iPurchaseInstID)
					batReload_fcbPurchaseNo_ViewSupplierID()
					batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()
					sbrToText_PurchaseOrderGrid()

					batReload_grdMaterialReceiveByReceiveInst()
					With grdMaterialReceive
						If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
					End With
					sbrToText_MaterialReceive()
					bItemChanged = False
					grdPurchaseOrder.Focus()
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Deleting returns the whole saved quantity, so with ship-to-stock that quantity must still be
	''' in stock. For example, 10 saved with 8 in stock is refused.
	''' </summary>
	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		With clsEagle
			dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
			mbrOkCancel = MsgBox(.譯句子("Supplier PO No: ") & grdMaterialReceive.psReceiveNo & vbCr & .譯句子("Material: ") & _
			  grdMaterialReceive.psMaterialNameNo & vbCr & .譯句子("will be Deleted permanently!"), _
			   MsgBoxStyle.OKCancel, .譯句子(" Delete Receive Item"))
			If mbrOkCancel = MsgBoxResult.OK Then
				If chkShipToStock.Checked And Not bIntangibleItem And dReceiveQuantity > dMaterialBalance Then
					MsgBox(.譯句子("Insufficient Stock or the Received Material had stocked out."), , .譯句子("Delete Receive Item"))
				Else
					.刪材料接收(iReceiveID, EagleClass.ePOP.ALL)
					If .pbSuccess Then
						If chkShipToStock.Checked And Not bIntangibleItem Then .增材料倉庫(iMaterialID, mdiBusinessSuite.EMPLOYEE_ID, mdiBusinessSuite.ORGANIZATION_ID, dteWarehouseDate.Value, 0, dReceiveQuantity, fcbReceiveNo.Text, .譯句子("D/O Cancel"), bDateMustSequent, EagleClass.ePOP.ALL)
						.驗採購訂單已收清(iPurchaseID, cMaterialTolerance)
						.驗採購訂單指示已收清(iPurchaseInstID)
						batReload_fcbPurchaseNo_ViewSupplierID()
						batReloadView_grdPurchaseOrderBySypplier_ViewPurchaseInst()
						sbrToText_PurchaseOrderGrid()
						batReload_grdMaterialReceiveByReceiveInst()
						If grdMaterialReceive.VisibleRowCount > 0 Then sbrToText_MaterialReceive()
						bItemChanged = False
						sbrDataGuard()
						grdPurchaseOrder.Focus()
					End If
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
	''' Copies the selected purchase line into the fields, then lets
	''' sbrReadDataSet_PurchaseOrderGrid find a saved receive item for it. The quantity bounds
	''' follow from that. For an item already received, max is the saved quantity plus the remaining
	''' balance (10 saved and 5 open gives 15) and the default is the saved quantity. Otherwise max
	''' and the default are the open balance.
	''' </summary>
	Private Sub sbrToText_PurchaseOrderGrid()   '顯示採購訂單項目
		bToTextSub = True
		With grdPurchaseOrder
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("PO No: ") & .psPurchaseNo
			iPurchaseID = .piPurchaseID
			iPurchaseInstID = .piPurchaseInstID
			iMaterialID = .piMaterialID
			cMaterialTolerance = .pcMaterialTolerance
			If bDateMustSequent Then
				dteWarehouseDate.MinDate = clsEagle.取材料倉庫_最後庫存日(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
			Else
				dteWarehouseDate.MinDate = #1/1/2000#
				dteWarehouseDate.Value = dteReceiveDate.Value
			End If

			bIntangibleItem = .pbIntangibleItem
			' The option default is applied before sbrReadDataSet_PurchaseOrderGrid, so a matching
			' saved item can overwrite it with its own ship-to-stock value.
			If bWarehousingLic Then chkShipToStock.Checked = bOptionShipToStock
			sbrReadDataSet_PurchaseOrderGrid()

			If grdPurchaseOrder.VisibleRowCount > 0 Then
				dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				If chkShipToStock.Checked And Not bIntangibleItem Then
					If bPurchaseInReceive Then
						numReceiveQuantity.NumberMax = dReceiveQuantity + .pdPurchaseBalance
						If dMaterialBalance >= dReceiveQuantity Then
							numReceiveQuantity.NumberMin = 0
						Else
							numReceiveQuantity.NumberMin = dReceiveQuantity - dMaterialBalance
						End If
						numReceiveQuantity.Digit = Format(dReceiveQuantity, sMaterialQuantityFormat)
					Else
						numReceiveQuantity.NumberMax = .pdPurchaseBalance
						numReceiveQuantity.NumberMin = 0
						numReceiveQuantity.Digit = Format(.pdPurchaseBalance, sMaterialQuantityFormat)
					End If
				Else
					numReceiveQuantity.NumberMin = 0
					If bPurchaseInReceive Then
						numReceiveQuantity.NumberMax = dReceiveQuantity + .pdPurchaseBalance
						numReceiveQuantity.Digit = Format(dReceiveQuantity, sMaterialQuantityFormat)
					Else
						numReceiveQuantity.NumberMax = .pdPurchaseBalance
						numReceiveQuantity.Digit = Format(.pdPurchaseBalance, sMaterialQuantityFormat)
					End If
				End If
			End If

			bContainDiscrepancy = clsEagle.查材料接收含接收差異(fcbReceiveNo.SelectedValue, iPurchaseID)
			pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
			pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Format(dMaterialBalance, sMaterialQuantityFormat)
			pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
		End With

		bItemChanged = False
		bToTextSub = False
	End Sub

	''' <summary>
	''' Copies the selected receive item into the fields. Ids, quantity and bounds change only when
	''' the grid has rows; with no rows the check state returns to the option default.
	''' </summary>
	Private Sub sbrToText_MaterialReceive()
		bToTextSub = True
		With grdMaterialReceive
			.TransferToVariable()
			.CaptionText = clsEagle.譯句子("Receive Item: ")
			iReceiveID = .piReceiveID
			bIntangibleItem = .pbIntangibleItem
			If .VisibleRowCount > 0 Then
				iMaterialID = .piMaterialID
				iPurchaseID = .piPurchaseID
				iPurchaseInstID = .piPurchaseInstID
				bPurchaseInReceive = True
			End If

			If .VisibleRowCount > 0 Then
				If bWarehousingLic Then chkShipToStock.Checked = .pbShipToStock
				cMaterialTolerance = .pcMaterialTolerance
				dReceiveQuantity = .pdReceiveQuantity
				dMaterialBalance = clsEagle.取材料庫存(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				numReceiveQuantity.NumberMax = dReceiveQuantity + .pdPurchaseBalance
				If bDateMustSequent Then
					dteWarehouseDate.MinDate = clsEagle.取材料倉庫_最後庫存日(iMaterialID, mdiBusinessSuite.ORGANIZATION_ID)
				Else
					dteWarehouseDate.MinDate = #1/1/2000#
				End If

				If chkShipToStock.Checked And Not bIntangibleItem Then
					If dMaterialBalance >= dReceiveQuantity Then
						numReceiveQuantity.NumberMin = 0
					Else
						numReceiveQuantity.NumberMin = dReceiveQuantity - dMaterialBalance
					End If
				Else
					numReceiveQuantity.NumberMin = 0
				End If
			Else
				If bWarehousingLic Then chkShipToStock.Checked = bOptionShipToStock
			End If
			' Zero because the box is about to show the saved quantity, so nothing would move yet.
			dQuantityOut = 0
			txtReceiveNote.Text = .ptReceiveNote
			numReceiveQuantity.Digit = Format(dReceiveQuantity, sMaterialQuantityFormat)
			bContainDiscrepancy = clsEagle.查材料接收含接收差異(fcbReceiveNo.SelectedValue, iPurchaseID)
			bBillDone = .pbBillDone
			If .VisibleRowCount > 0 Then
				pnlMaterialNameNo.Text = clsEagle.譯縮寫("Material: ") & .psMaterialNameNo
				pnlStock.Text = clsEagle.譯縮寫("Stock: ") & Format(dMaterialBalance, sMaterialQuantityFormat)
				pnlUnit.Text = clsEagle.譯縮寫("Unit: ") & .psUnitSign
			End If
		End With

		bItemChanged = False
		bToTextSub = False
	End Sub

	''' <summary>
	''' Scans the items of the current receive instruction for the selected purchase line. When
	''' several rows match, the last one wins; with no match the item fields fall back to 0 or
	''' False.
	''' </summary>
	Private Sub sbrReadDataSet_PurchaseOrderGrid()
		If bNotInitialize Then
			bPurchaseInReceive = False
			iReceiveID = 0
			dReceiveQuantity = 0
			bBillDone = False
			With grdMaterialReceive
				If .RowCount > 0 Then
					For Each rwMaterialReceive In .DataSet.Tables("dtMaterialReceive_PurchaseOrder").Rows
						If iPurchaseID = CInt(rwMaterialReceive("PurchaseID")) Then
							bPurchaseInReceive = True
							iReceiveID = rwMaterialReceive("ReceiveID")
							dReceiveQuantity = rwMaterialReceive("ReceiveQuantity")
							chkShipToStock.Checked = rwMaterialReceive("ShipToStock")
							bBillDone = rwMaterialReceive("BillDone")
						End If
					Next
				End If
			End With
		End If
	End Sub

#End Region

#Region "Button Active"
	''' <summary>
	''' Returns True only when the quantity box reports an error. Otherwise the function ends
	''' without Return and yields False.
	''' </summary>
	Private Function fxItemDataError() As Boolean
		If numReceiveQuantity.IsError Then Return True
	End Function

	''' <summary>
	''' Skipped during programmatic updates and before Load ends. With no receive instruction, only
	''' header selection is open, and New needs a supplier plus at least one purchase row. With an
	''' instruction, the header is locked and the item buttons depend on billing, discrepancy and
	''' stock.
	''' </summary>
	Private Sub sbrDataGuard()
		If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
			If CInt(fcbReceiveNo.SelectedValue) <= 0 Then
				fcbFieldWithSupplier.Enabled = True
				fcbSupplierWithPurchaseUnBill.Enabled = True
				fcbReceiveNo.Enabled = True
				dteReceiveDate.Enabled = True
				btnNext.Enabled = False
				If (CInt(fcbSupplierWithPurchaseUnBill.SelectedValue) <= 0) Or (grdPurchaseOrder.RowCount <= 0) Then
					btnNew.Enabled = False
				Else
					btnNew.Enabled = True
				End If
				btnUpdate.Enabled = False
				btnRemove.Enabled = False
				gbxReceiveItem.Enabled = False
				btnAdd.Enabled = False
				btnAddByPurchase.Enabled = False
				btnCorrect.Enabled = False
				btnDelete.Enabled = False
			Else
				fcbFieldWithSupplier.Enabled = False
				fcbSupplierWithPurchaseUnBill.Enabled = False
				fcbReceiveNo.Enabled = False
				btnNew.Enabled = False
				gbxReceiveItem.Enabled = True
				' Editing is allowed only while the instruction has not started billing and the
				' current item is not billed.
				If Not bInstStartBill And Not bBillDone Then
					dteReceiveDate.Enabled = True
					btnUpdate.Enabled = True
					If grdMaterialReceive.VisibleRowCount <= 0 Then
						btnNext.Enabled = False
						If grdPurchaseOrder.VisibleRowCount > 0 Then
							If Not fxItemDataError() Then
								btnAdd.Enabled = True
							Else
								btnAdd.Enabled = False
							End If
						Else
							btnAdd.Enabled = False
						End If
						btnCorrect.Enabled = False
						btnDelete.Enabled = False
					Else
						btnNext.Enabled = True
						If Not fxItemDataError() Then
							If bPurchaseInReceive Then
								btnAdd.Enabled = False
								btnCorrect.Enabled = True
								' Delete also needs no discrepancy and enough stock to return the
								' saved quantity, unless the stock test does not apply.
								If Not bContainDiscrepancy Then
									If dMaterialBalance >= dReceiveQuantity Or Not chkShipToStock.Checked Or bIntangibleItem Then
										btnDelete.Enabled = True

									Else
										btnDelete.Enabled = False
									End If
								Else
									btnDelete.Enabled = False
								End If
								' A negative dQuantityOut (raising the quantity) always passes
								' when the balance is not negative, because only a reduction takes
								' stock out.
								If dMaterialBalance >= dQuantityOut Or Not chkShipToStock.Checked Or bIntangibleItem Then
									btnCorrect.Enabled = True
								Else
									btnCorrect.Enabled = False
								End If
							Else
								If grdPurchaseOrder.VisibleRowCount > 0 Then
									btnAdd.Enabled = True
								Else
									btnAdd.Enabled = False
								End If
								btnCorrect.Enabled = False
								btnDelete.Enabled = False
							End If
						Else
							' With a quantity error, Add and Correct stay off, but Delete can
							' still be offered because it does not use the typed quantity.
							btnAdd.Enabled = False
							btnCorrect.Enabled = False
							If bPurchaseInReceive Then
								If Not bContainDiscrepancy Then
									If dMaterialBalance >= dReceiveQuantity Or Not chkShipToStock.Checked Or bIntangibleItem Then
										btnDelete.Enabled = True

									Else
										btnDelete.Enabled = False
									End If
								Else
									btnDelete.Enabled = False
								End If
							Else
								btnDelete.Enabled = False
							End If
						End If
					End If
					If CInt(fcbPurchaseNo.SelectedValue) > 0 And Not bSomeItemAtReceive Then
						btnAddByPurchase.Enabled = True
					Else
						btnAddByPurchase.Enabled = False
					End If
					' Remove needs no discrepancy on the instruction and either stock for all
					' items or ship-to-stock off.
					If Not bInstContainDiscrepancy And (bReceiveInstAllHaveStock Or Not chkShipToStock.Checked) Then
						btnRemove.Enabled = True
					Else
						btnRemove.Enabled = False
					End If
				Else
					' A billed item still allows the date and remark update while the instruction
					' itself has not started billing.
					If bInstStartBill Then
						dteReceiveDate.Enabled = False
						btnUpdate.Enabled = False
					Else
						dteReceiveDate.Enabled = True
						btnUpdate.Enabled = True
					End If
					btnNext.Enabled = True
					btnRemove.Enabled = False
					btnAdd.Enabled = False
					btnAddByPurchase.Enabled = False
					btnCorrect.Enabled = False
					btnDelete.Enabled = False
				End If
			End If
		End If
	End Sub

#End Region

End Class
