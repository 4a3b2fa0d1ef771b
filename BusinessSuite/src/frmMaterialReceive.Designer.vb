Partial Class frmMaterialReceive
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents grdPurchaseOrder As EagleControlLibrary.PurchaseOrderGrid
	Friend WithEvents barInfo As System.Windows.Forms.StatusBar
	Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
	Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
	Friend WithEvents numReceiveQuantity As RalleTro.NumberBox
	Friend WithEvents lblReceiveQuantity As System.Windows.Forms.Label
	Friend WithEvents lblReceiveDate As System.Windows.Forms.Label
	Friend WithEvents dteReceiveDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblReceiveNo As System.Windows.Forms.Label
	Friend WithEvents btnAdd As System.Windows.Forms.Button
	Friend WithEvents btnCorrect As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents grdMaterialReceive As EagleControlLibrary.MaterialReceiveGrid
	Friend WithEvents fcbPurchaseNo As EagleControlLibrary.FieldComboBox
	Friend WithEvents btnUpdate As System.Windows.Forms.Button
	Friend WithEvents btnNew As System.Windows.Forms.Button
	Friend WithEvents btnRemove As System.Windows.Forms.Button
	Friend WithEvents fcbReceiveNo As EagleControlLibrary.FieldComboBox
	Friend WithEvents txtReceiveRemark As System.Windows.Forms.TextBox
	Friend WithEvents pnlStock As System.Windows.Forms.StatusBarPanel
	Friend WithEvents lblPurchaseNo As System.Windows.Forms.Label
	Friend WithEvents lblReceiveRemark As System.Windows.Forms.Label
	Friend WithEvents gbxReceiveItem As System.Windows.Forms.GroupBox
	Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
	Friend WithEvents fcbSupplierWithPurchaseUnBill As EagleControlLibrary.FieldComboBox
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
	Friend WithEvents gbxMaterialReceive As System.Windows.Forms.GroupBox
	Friend WithEvents lblFieldName As System.Windows.Forms.Label
	Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
	Friend WithEvents chkShipToStock As System.Windows.Forms.CheckBox
	Friend WithEvents btnAddByPurchase As System.Windows.Forms.Button
	Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
	Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblReceiveNote As System.Windows.Forms.Label
	Friend WithEvents txtReceiveNote As System.Windows.Forms.TextBox

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.gbxMaterialReceive = New System.Windows.Forms.GroupBox
		Me.lblReceiveRemark = New System.Windows.Forms.Label
		Me.txtReceiveRemark = New System.Windows.Forms.TextBox
		Me.fcbReceiveNo = New EagleControlLibrary.FieldComboBox
		Me.btnUpdate = New System.Windows.Forms.Button
		Me.btnNew = New System.Windows.Forms.Button
		Me.btnRemove = New System.Windows.Forms.Button
		Me.lblReceiveNo = New System.Windows.Forms.Label
		Me.lblReceiveDate = New System.Windows.Forms.Label
		Me.dteReceiveDate = New System.Windows.Forms.DateTimePicker
		Me.btnNext = New System.Windows.Forms.Button
		Me.lblSupplierNameBranch = New System.Windows.Forms.Label
		Me.fcbSupplierWithPurchaseUnBill = New EagleControlLibrary.FieldComboBox
		Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
		Me.lblFieldName = New System.Windows.Forms.Label
		Me.fcbPurchaseNo = New EagleControlLibrary.FieldComboBox
		Me.grdPurchaseOrder = New EagleControlLibrary.PurchaseOrderGrid
		Me.barInfo = New System.Windows.Forms.StatusBar
		Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
		Me.pnlStock = New System.Windows.Forms.StatusBarPanel
		Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
		Me.numReceiveQuantity = New RalleTro.NumberBox
		Me.lblReceiveQuantity = New System.Windows.Forms.Label
		Me.gbxReceiveItem = New System.Windows.Forms.GroupBox
		Me.lblReceiveNote = New System.Windows.Forms.Label
		Me.txtReceiveNote = New System.Windows.Forms.TextBox
		Me.lblWarehouseDate = New System.Windows.Forms.Label
		Me.dteWarehouseDate = New System.Windows.Forms.DateTimePicker
		Me.btnAddByPurchase = New System.Windows.Forms.Button
		Me.chkShipToStock = New System.Windows.Forms.CheckBox
		Me.btnAdd = New System.Windows.Forms.Button
		Me.btnCorrect = New System.Windows.Forms.Button
		Me.btnDelete = New System.Windows.Forms.Button
		Me.lblPurchaseNo = New System.Windows.Forms.Label
		Me.btnExit = New System.Windows.Forms.Button
		Me.grdMaterialReceive = New EagleControlLibrary.MaterialReceiveGrid
		Me.FormContextMenu = New System.Windows.Forms.ContextMenu
		Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
		Me.cmnHelp = New System.Windows.Forms.MenuItem
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.gbxMaterialReceive.SuspendLayout()
		CType(Me.grdPurchaseOrder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gbxReceiveItem.SuspendLayout()
		CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'gbxMaterialReceive
		'
		Me.gbxMaterialReceive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbxMaterialReceive.Controls.Add(Me.lblReceiveRemark)
		Me.gbxMaterialReceive.Controls.Add(Me.txtReceiveRemark)
		Me.gbxMaterialReceive.Controls.Add(Me.fcbReceiveNo)
		Me.gbxMaterialReceive.Controls.Add(Me.btnUpdate)
		Me.gbxMaterialReceive.Controls.Add(Me.btnNew)
		Me.gbxMaterialReceive.Controls.Add(Me.btnRemove)
		Me.gbxMaterialReceive.Controls.Add(Me.lblReceiveNo)
		Me.gbxMaterialReceive.Controls.Add(Me.lblReceiveDate)
		Me.gbxMaterialReceive.Controls.Add(Me.dteReceiveDate)
		Me.gbxMaterialReceive.Controls.Add(Me.btnNext)
		Me.gbxMaterialReceive.Controls.Add(Me.lblSupplierNameBranch)
		Me.gbxMaterialReceive.Controls.Add(Me.fcbSupplierWithPurchaseUnBill)
		Me.gbxMaterialReceive.Controls.Add(Me.fcbFieldWithSupplier)
		Me.gbxMaterialReceive.Controls.Add(Me.lblFieldName)
		Me.gbxMaterialReceive.Location = New System.Drawing.Point(672, 0)
		Me.gbxMaterialReceive.Name = "gbxMaterialReceive"
		Me.gbxMaterialReceive.Size = New System.Drawing.Size(328, 304)
		Me.gbxMaterialReceive.TabIndex = 1
		Me.gbxMaterialReceive.TabStop = False
		Me.gbxMaterialReceive.Text = "Supplier Delivery Order"
		'
		'lblReceiveRemark
		'
		Me.lblReceiveRemark.Location = New System.Drawing.Point(8, 136)
		Me.lblReceiveRemark.Name = "lblReceiveRemark"
		Me.lblReceiveRemark.Size = New System.Drawing.Size(312, 16)
		Me.lblReceiveRemark.TabIndex = 158
		Me.lblReceiveRemark.Text = "Remark"
		'
		'txtReceiveRemark
		'
		Me.txtReceiveRemark.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left) _
		  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtReceiveRemark.Location = New System.Drawing.Point(8, 152)
		Me.txtReceiveRemark.MaxLength = 1000
		Me.txtReceiveRemark.Multiline = True
		Me.txtReceiveRemark.Name = "txtReceiveRemark"
		Me.txtReceiveRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtReceiveRemark.Size = New System.Drawing.Size(312, 80)
		Me.txtReceiveRemark.TabIndex = 4
		Me.txtReceiveRemark.Text = ""
		'
		'fcbReceiveNo
		'
		Me.fcbReceiveNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
		Me.fcbReceiveNo.BackColor = System.Drawing.Color.LightYellow
		Me.fcbReceiveNo.DisplayMember = "ReceiveNo"
		Me.fcbReceiveNo.ForeColor = System.Drawing.Color.DimGray
		Me.fcbReceiveNo.Location = New System.Drawing.Point(8, 112)
		Me.fcbReceiveNo.Mandatory = True
		Me.fcbReceiveNo.MaxDropDownItems = 20
		Me.fcbReceiveNo.MaxLength = 15
		Me.fcbReceiveNo.Name = "fcbReceiveNo"
		Me.fcbReceiveNo.Size = New System.Drawing.Size(216, 21)
		Me.fcbReceiveNo.TabIndex = 2
		Me.fcbReceiveNo.ValueMember = "ReceiveInstID"
		Me.fcbReceiveNo.Word = Nothing
		'
		'btnUpdate
		'
		Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnUpdate.Location = New System.Drawing.Point(168, 272)
		Me.btnUpdate.Name = "btnUpdate"
		Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
		Me.btnUpdate.TabIndex = 7
		Me.btnUpdate.Text = "&Update"
		'
		'btnNew
		'
		Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnNew.Location = New System.Drawing.Point(88, 272)
		Me.btnNew.Name = "btnNew"
		Me.btnNew.Size = New System.Drawing.Size(72, 24)
		Me.btnNew.TabIndex = 6
		Me.btnNew.Text = "&New"
		'
		'btnRemove
		'
		Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnRemove.Location = New System.Drawing.Point(248, 272)
		Me.btnRemove.Name = "btnRemove"
		Me.btnRemove.Size = New System.Drawing.Size(72, 24)
		Me.btnRemove.TabIndex = 8
		Me.btnRemove.Text = "Re&move"
		'
		'lblReceiveNo
		'
		Me.lblReceiveNo.Location = New System.Drawing.Point(8, 96)
		Me.lblReceiveNo.Name = "lblReceiveNo"
		Me.lblReceiveNo.Size = New System.Drawing.Size(216, 16)
		Me.lblReceiveNo.TabIndex = 140
		Me.lblReceiveNo.Text = "Supplier DO No"
		'
		'lblReceiveDate
		'
		Me.lblReceiveDate.Location = New System.Drawing.Point(232, 96)
		Me.lblReceiveDate.Name = "lblReceiveDate"
		Me.lblReceiveDate.Size = New System.Drawing.Size(88, 16)
		Me.lblReceiveDate.TabIndex = 135
		Me.lblReceiveDate.Text = "Receive Date"
		'
		'dteReceiveDate
		'
		Me.dteReceiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dteReceiveDate.Location = New System.Drawing.Point(232, 112)
		Me.dteReceiveDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dteReceiveDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dteReceiveDate.Name = "dteReceiveDate"
		Me.dteReceiveDate.Size = New System.Drawing.Size(88, 20)
		Me.dteReceiveDate.TabIndex = 3
		'
		'btnNext
		'
		Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnNext.Location = New System.Drawing.Point(8, 272)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(72, 24)
		Me.btnNext.TabIndex = 5
		Me.btnNext.Text = "Nex&t"
		'
		'lblSupplierNameBranch
		'
		Me.lblSupplierNameBranch.Location = New System.Drawing.Point(8, 56)
		Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
		Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
		Me.lblSupplierNameBranch.TabIndex = 130
		Me.lblSupplierNameBranch.Text = "Supplier"
		'
		'fcbSupplierWithPurchaseUnBill
		'
		Me.fcbSupplierWithPurchaseUnBill.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
		Me.fcbSupplierWithPurchaseUnBill.BackColor = System.Drawing.Color.LightYellow
		Me.fcbSupplierWithPurchaseUnBill.DisplayMember = "CompanyNameBranch"
		Me.fcbSupplierWithPurchaseUnBill.ForeColor = System.Drawing.Color.Blue
		Me.fcbSupplierWithPurchaseUnBill.Location = New System.Drawing.Point(8, 72)
		Me.fcbSupplierWithPurchaseUnBill.Mandatory = True
		Me.fcbSupplierWithPurchaseUnBill.MaxDropDownItems = 20
		Me.fcbSupplierWithPurchaseUnBill.MaxLength = 205
		Me.fcbSupplierWithPurchaseUnBill.Name = "fcbSupplierWithPurchaseUnBill"
		Me.fcbSupplierWithPurchaseUnBill.Size = New System.Drawing.Size(312, 21)
		Me.fcbSupplierWithPurchaseUnBill.TabIndex = 1
		Me.fcbSupplierWithPurchaseUnBill.ValueMember = "SupplierID"
		Me.fcbSupplierWithPurchaseUnBill.Word = Nothing
		'
		'fcbFieldWithSupplier
		'
		Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
		Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
		Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
		Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
		Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(8, 32)
		Me.fcbFieldWithSupplier.Mandatory = False
		Me.fcbFieldWithSupplier.MaxDropDownItems = 20
		Me.fcbFieldWithSupplier.MaxLength = 50
		Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
		Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(216, 21)
		Me.fcbFieldWithSupplier.TabIndex = 0
		Me.fcbFieldWithSupplier.ValueMember = "FieldID"
		Me.fcbFieldWithSupplier.Word = Nothing
		'
		'lblFieldName
		'
		Me.lblFieldName.Location = New System.Drawing.Point(8, 16)
		Me.lblFieldName.Name = "lblFieldName"
		Me.lblFieldName.Size = New System.Drawing.Size(216, 16)
		Me.lblFieldName.TabIndex = 129
		Me.lblFieldName.Text = "Field"
		'
		'fcbPurchaseNo
		'
		Me.fcbPurchaseNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
		Me.fcbPurchaseNo.BackColor = System.Drawing.SystemColors.Window
		Me.fcbPurchaseNo.DisplayMember = "PurchaseNo"
		Me.fcbPurchaseNo.ForeColor = System.Drawing.Color.Blue
		Me.fcbPurchaseNo.Location = New System.Drawing.Point(8, 32)
		Me.fcbPurchaseNo.Mandatory = False
		Me.fcbPurchaseNo.MaxDropDownItems = 20
		Me.fcbPurchaseNo.MaxLength = 15
		Me.fcbPurchaseNo.Name = "fcbPurchaseNo"
		Me.fcbPurchaseNo.Size = New System.Drawing.Size(152, 21)
		Me.fcbPurchaseNo.TabIndex = 0
		Me.fcbPurchaseNo.ValueMember = "PurchaseInstID"
		Me.fcbPurchaseNo.Word = Nothing
		'
		'grdPurchaseOrder
		'
		Me.grdPurchaseOrder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
		  Or System.Windows.Forms.AnchorStyles.Left) _
		  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdPurchaseOrder.CaptionText = "Purchase Order"
		Me.grdPurchaseOrder.DataMember = ""
		Me.grdPurchaseOrder.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdPurchaseOrder.Location = New System.Drawing.Point(8, 8)
		Me.grdPurchaseOrder.Name = "grdPurchaseOrder"
		Me.grdPurchaseOrder.ReadOnly = True
		Me.grdPurchaseOrder.ShowColumn = EagleControlLibrary.PurchaseOrderGrid.eGridStyle.MaterialReceive_Auto
		Me.grdPurchaseOrder.Size = New System.Drawing.Size(656, 296)
		Me.grdPurchaseOrder.SortBy = EagleControlLibrary.PurchaseOrderGrid.eSortOrder.PurchaseID
		Me.grdPurchaseOrder.TabIndex = 1
		Me.grdPurchaseOrder.TabStop = False
		'
		'barInfo
		'
		Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
		  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
		Me.barInfo.Location = New System.Drawing.Point(0, 600)
		Me.barInfo.Name = "barInfo"
		Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlStock, Me.pnlUnit})
		Me.barInfo.ShowPanels = True
		Me.barInfo.Size = New System.Drawing.Size(920, 22)
		Me.barInfo.TabIndex = 3
		Me.barInfo.Text = "Info"
		'
		'pnlMaterialNameNo
		'
		Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.pnlMaterialNameNo.Width = 884
		'
		'pnlStock
		'
		Me.pnlStock.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.pnlStock.Width = 10
		'
		'pnlUnit
		'
		Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
		Me.pnlUnit.Width = 10
		'
		'numReceiveQuantity
		'
		Me.numReceiveQuantity.AllowZero = False
		Me.numReceiveQuantity.BackColor = System.Drawing.Color.LightPink
		Me.numReceiveQuantity.Digit = Nothing
		Me.numReceiveQuantity.Location = New System.Drawing.Point(8, 72)
		Me.numReceiveQuantity.Mandatory = True
		Me.numReceiveQuantity.MaxLength = 21
		Me.numReceiveQuantity.Name = "numReceiveQuantity"
		Me.numReceiveQuantity.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
		Me.numReceiveQuantity.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
		Me.numReceiveQuantity.Size = New System.Drawing.Size(104, 20)
		Me.numReceiveQuantity.TabIndex = 1
		Me.numReceiveQuantity.Text = "0"
		Me.numReceiveQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblReceiveQuantity
		'
		Me.lblReceiveQuantity.Location = New System.Drawing.Point(8, 56)
		Me.lblReceiveQuantity.Name = "lblReceiveQuantity"
		Me.lblReceiveQuantity.Size = New System.Drawing.Size(104, 16)
		Me.lblReceiveQuantity.TabIndex = 131
		Me.lblReceiveQuantity.Text = "Receive Quantity"
		'
		'gbxReceiveItem
		'
		Me.gbxReceiveItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbxReceiveItem.Controls.Add(Me.lblReceiveNote)
		Me.gbxReceiveItem.Controls.Add(Me.txtReceiveNote)
		Me.gbxReceiveItem.Controls.Add(Me.lblWarehouseDate)
		Me.gbxReceiveItem.Controls.Add(Me.dteWarehouseDate)
		Me.gbxReceiveItem.Controls.Add(Me.btnAddByPurchase)
		Me.gbxReceiveItem.Controls.Add(Me.chkShipToStock)
		Me.gbxReceiveItem.Controls.Add(Me.btnAdd)
		Me.gbxReceiveItem.Controls.Add(Me.btnCorrect)
		Me.gbxReceiveItem.Controls.Add(Me.btnDelete)
		Me.gbxReceiveItem.Controls.Add(Me.numReceiveQuantity)
		Me.gbxReceiveItem.Controls.Add(Me.lblReceiveQuantity)
		Me.gbxReceiveItem.Controls.Add(Me.fcbPurchaseNo)
		Me.gbxReceiveItem.Controls.Add(Me.lblPurchaseNo)
		Me.gbxReceiveItem.Location = New System.Drawing.Point(672, 304)
		Me.gbxReceiveItem.Name = "gbxReceiveItem"
		Me.gbxReceiveItem.Size = New System.Drawing.Size(328, 280)
		Me.gbxReceiveItem.TabIndex = 2
		Me.gbxReceiveItem.TabStop = False
		Me.gbxReceiveItem.Text = "Receive Item"
		'
		'lblReceiveNote
		'
		Me.lblReceiveNote.Location = New System.Drawing.Point(8, 104)
		Me.lblReceiveNote.Name = "lblReceiveNote"
		Me.lblReceiveNote.Size = New System.Drawing.Size(312, 16)
		Me.lblReceiveNote.TabIndex = 182
		Me.lblReceiveNote.Text = "Note"
		'
		'txtReceiveNote
		'
		Me.txtReceiveNote.Location = New System.Drawing.Point(8, 120)
		Me.txtReceiveNote.MaxLength = 1000
		Me.txtReceiveNote.Multiline = True
		Me.txtReceiveNote.Name = "txtReceiveNote"
		Me.txtReceiveNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtReceiveNote.Size = New System.Drawing.Size(312, 104)
		Me.txtReceiveNote.TabIndex = 4
		Me.txtReceiveNote.Text = ""
		'
		'lblWarehouseDate
		'
		Me.lblWarehouseDate.Location = New System.Drawing.Point(120, 56)
		Me.lblWarehouseDate.Name = "lblWarehouseDate"
		Me.lblWarehouseDate.Size = New System.Drawing.Size(96, 16)
		Me.lblWarehouseDate.TabIndex = 134
		Me.lblWarehouseDate.Text = "Warehouse Date"
		'
		'dteWarehouseDate
		'
		Me.dteWarehouseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dteWarehouseDate.Location = New System.Drawing.Point(120, 72)
		Me.dteWarehouseDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dteWarehouseDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dteWarehouseDate.Name = "dteWarehouseDate"
		Me.dteWarehouseDate.Size = New System.Drawing.Size(88, 20)
		Me.dteWarehouseDate.TabIndex = 2
		'
		'btnAddByPurchase
		'
		Me.btnAddByPurchase.Location = New System.Drawing.Point(88, 248)
		Me.btnAddByPurchase.Name = "btnAddByPurchase"
		Me.btnAddByPurchase.Size = New System.Drawing.Size(72, 24)
		Me.btnAddByPurchase.TabIndex = 6
		Me.btnAddByPurchase.Text = "Add By PO"
		'
		'chkShipToStock
		'
		Me.chkShipToStock.Location = New System.Drawing.Point(224, 72)
		Me.chkShipToStock.Name = "chkShipToStock"
		Me.chkShipToStock.Size = New System.Drawing.Size(96, 16)
		Me.chkShipToStock.TabIndex = 3
		Me.chkShipToStock.Text = "Ship To Stock"
		'
		'btnAdd
		'
		Me.btnAdd.Location = New System.Drawing.Point(8, 248)
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(72, 24)
		Me.btnAdd.TabIndex = 5
		Me.btnAdd.Text = "&Add"
		'
		'btnCorrect
		'
		Me.btnCorrect.Location = New System.Drawing.Point(168, 248)
		Me.btnCorrect.Name = "btnCorrect"
		Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
		Me.btnCorrect.TabIndex = 7
		Me.btnCorrect.Text = "&Correct"
		'
		'btnDelete
		'
		Me.btnDelete.Location = New System.Drawing.Point(248, 248)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(72, 24)
		Me.btnDelete.TabIndex = 8
		Me.btnDelete.Text = "&Delete"
		'
		'lblPurchaseNo
		'
		Me.lblPurchaseNo.Location = New System.Drawing.Point(8, 16)
		Me.lblPurchaseNo.Name = "lblPurchaseNo"
		Me.lblPurchaseNo.Size = New System.Drawing.Size(152, 16)
		Me.lblPurchaseNo.TabIndex = 154
		Me.lblPurchaseNo.Text = "PO No"
		'
		'btnExit
		'
		Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnExit.Location = New System.Drawing.Point(920, 592)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(72, 24)
		Me.btnExit.TabIndex = 3
		Me.btnExit.Text = "E&xit"
		'
		'grdMaterialReceive
		'
		Me.grdMaterialReceive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
		  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdMaterialReceive.CaptionText = "Material Receive"
		Me.grdMaterialReceive.DataMember = ""
		Me.grdMaterialReceive.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdMaterialReceive.Location = New System.Drawing.Point(8, 304)
		Me.grdMaterialReceive.Name = "grdMaterialReceive"
		Me.grdMaterialReceive.ReadOnly = True
		Me.grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.MaterialReceive_Auto
		Me.grdMaterialReceive.Size = New System.Drawing.Size(656, 296)
		Me.grdMaterialReceive.SortBy = EagleControlLibrary.MaterialReceiveGrid.eSortOrder.ReceiveID
		Me.grdMaterialReceive.TabIndex = 153
		Me.grdMaterialReceive.TabStop = False
		'
		'FormContextMenu
		'
		Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
		'
		'cmnChangeLabel
		'
		Me.cmnChangeLabel.Index = 0
		Me.cmnChangeLabel.Text = "Change Label"
		'
		'cmnHelp
		'
		Me.cmnHelp.Index = 1
		Me.cmnHelp.Text = "Help"
		'
		'frmMaterialReceive
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1008, 622)
		Me.ContextMenu = Me.FormContextMenu
		Me.Controls.Add(Me.barInfo)
		Me.Controls.Add(Me.grdPurchaseOrder)
		Me.Controls.Add(Me.gbxMaterialReceive)
		Me.Controls.Add(Me.gbxReceiveItem)
		Me.Controls.Add(Me.grdMaterialReceive)
		Me.Controls.Add(Me.btnExit)
		Me.MinimumSize = New System.Drawing.Size(1016, 649)
		Me.Name = "frmMaterialReceive"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Material Receive"
		Me.gbxMaterialReceive.ResumeLayout(False)
		CType(Me.grdPurchaseOrder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbxReceiveItem.ResumeLayout(False)
		CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
