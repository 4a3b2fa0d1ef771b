Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox()
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox()
        Me.grdMaterial = New EagleControlLibrary.MaterialGrid()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.dteQuoteDate = New System.Windows.Forms.DateTimePicker()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.grdMaterialCost = New EagleControlLibrary.MaterialCostGrid()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.numCost = New RalleTro.NumberBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.gbxUnitCost = New System.Windows.Forms.GroupBox()
        Me.lblCostNote = New System.Windows.Forms.Label()
        Me.txtCostNote = New System.Windows.Forms.TextBox()
        Me.lblPercent03 = New System.Windows.Forms.Label()
        Me.nudMaterialTolerance = New RalleTro.NumberUpDown()
        Me.nudShipIn = New RalleTro.NumberUpDown()
        Me.nudMaterialCharge = New RalleTro.NumberUpDown()
        Me.lblMaterialMOQ = New System.Windows.Forms.Label()
        Me.btnPreVAT = New System.Windows.Forms.Button()
        Me.lblCostWEFrom = New System.Windows.Forms.Label()
        Me.dteCostWEFrom = New System.Windows.Forms.DateTimePicker()
        Me.lblMaterialTolerance = New System.Windows.Forms.Label()
        Me.lblShipInDays = New System.Windows.Forms.Label()
        Me.numMaterialFee = New RalleTro.NumberBox()
        Me.lblMaterialFee = New System.Windows.Forms.Label()
        Me.lblMaterialCharge = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.numMOQ = New RalleTro.NumberBox()
        Me.lblPercent02 = New System.Windows.Forms.Label()
        Me.lblPercent01 = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.lblQuoteTax = New System.Windows.Forms.Label()
        Me.lblQuoteGST = New System.Windows.Forms.Label()
        Me.chkStandardCost = New System.Windows.Forms.CheckBox()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.gbxQuotation = New System.Windows.Forms.GroupBox()
        Me.btnEditCompany = New System.Windows.Forms.Button()
        Me.nudQuoteGST = New RalleTro.NumberUpDown()
        Me.nudQuoteTax = New RalleTro.NumberUpDown()
        Me.lblQuoteRemark = New System.Windows.Forms.Label()
        Me.txtQuoteRemark = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.lblQuoteDate = New System.Windows.Forms.Label()
        Me.lblValidDay = New System.Windows.Forms.Label()
        Me.fcbSupplier = New EagleControlLibrary.FieldComboBox()
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label()
        Me.fcbShipMethod = New EagleControlLibrary.FieldComboBox()
        Me.lblShipVia = New System.Windows.Forms.Label()
        Me.lblQuoteNo = New System.Windows.Forms.Label()
        Me.fcbQuoteNo = New EagleControlLibrary.FieldComboBox()
        Me.lblPaymentMode = New System.Windows.Forms.Label()
        Me.fcbPaymentMode = New EagleControlLibrary.FieldComboBox()
        Me.nudQuoteValid = New RalleTro.NumberUpDown()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.barInfo = New System.Windows.Forms.StatusBar()
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel()
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel()
        Me.pnlCostRange = New System.Windows.Forms.StatusBarPanel()
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel()
        Me.pnlQuoteValidTill = New System.Windows.Forms.StatusBarPanel()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label()
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox()
        Me.btnEditMaterial = New System.Windows.Forms.Button()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMaterialCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxUnitCost.SuspendLayout()
        CType(Me.nudMaterialTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShipIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaterialCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxQuotation.SuspendLayout()
        CType(Me.nudQuoteGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuoteTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuoteValid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCostRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlQuoteValidTill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(328, 32)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(152, 21)
        Me.fcbFieldWithSupplier.TabIndex = 2
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 16)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(248, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 0
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'grdMaterial
        '
        Me.grdMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdMaterial.CaptionText = "Material"
        Me.grdMaterial.DataMember = ""
        Me.grdMaterial.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterial.Location = New System.Drawing.Point(8, 40)
        Me.grdMaterial.Name = "grdMaterial"
        Me.grdMaterial.ReadOnly = True
        Me.grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.MaterialAvailable
        Me.grdMaterial.Size = New System.Drawing.Size(496, 256)
        Me.grdMaterial.SortBy = EagleControlLibrary.MaterialGrid.eSortOrder.Name
        Me.grdMaterial.TabIndex = 1
        Me.grdMaterial.TabStop = False
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(248, 264)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 24)
        Me.btnNew.TabIndex = 13
        Me.btnNew.Text = "&New"
        '
        'dteQuoteDate
        '
        Me.dteQuoteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteQuoteDate.Location = New System.Drawing.Point(168, 72)
        Me.dteQuoteDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteQuoteDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteQuoteDate.Name = "dteQuoteDate"
        Me.dteQuoteDate.Size = New System.Drawing.Size(88, 20)
        Me.dteQuoteDate.TabIndex = 4
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(328, 264)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 14
        Me.btnUpdate.Text = "&Update"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(408, 264)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 15
        Me.btnRemove.Text = "Re&move"
        '
        'grdMaterialCost
        '
        Me.grdMaterialCost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMaterialCost.CaptionText = "Material Cost"
        Me.grdMaterialCost.DataMember = ""
        Me.grdMaterialCost.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterialCost.Location = New System.Drawing.Point(8, 304)
        Me.grdMaterialCost.Name = "grdMaterialCost"
        Me.grdMaterialCost.ReadOnly = True
        Me.grdMaterialCost.ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.Quotation_Auto
        Me.grdMaterialCost.Size = New System.Drawing.Size(656, 288)
        Me.grdMaterialCost.SortBy = EagleControlLibrary.MaterialCostGrid.eSortOrder.MaterialNameNo
        Me.grdMaterialCost.TabIndex = 2
        Me.grdMaterialCost.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 256)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 256)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 11
        Me.btnCorrect.Text = "&Correct"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 256)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "&Add"
        '
        'numCost
        '
        Me.numCost.AllowZero = True
        Me.numCost.BackColor = System.Drawing.Color.LightYellow
        Me.numCost.Digit = Nothing
        Me.numCost.Location = New System.Drawing.Point(8, 32)
        Me.numCost.Mandatory = True
        Me.numCost.MaxLength = 21
        Me.numCost.Name = "numCost"
        Me.numCost.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numCost.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCost.Size = New System.Drawing.Size(144, 20)
        Me.numCost.TabIndex = 0
        Me.numCost.Text = "0"
        Me.numCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'gbxUnitCost
        '
        Me.gbxUnitCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxUnitCost.Controls.Add(Me.lblCostNote)
        Me.gbxUnitCost.Controls.Add(Me.txtCostNote)
        Me.gbxUnitCost.Controls.Add(Me.lblPercent03)
        Me.gbxUnitCost.Controls.Add(Me.nudMaterialTolerance)
        Me.gbxUnitCost.Controls.Add(Me.nudShipIn)
        Me.gbxUnitCost.Controls.Add(Me.nudMaterialCharge)
        Me.gbxUnitCost.Controls.Add(Me.lblMaterialMOQ)
        Me.gbxUnitCost.Controls.Add(Me.btnPreVAT)
        Me.gbxUnitCost.Controls.Add(Me.lblCostWEFrom)
        Me.gbxUnitCost.Controls.Add(Me.dteCostWEFrom)
        Me.gbxUnitCost.Controls.Add(Me.lblMaterialTolerance)
        Me.gbxUnitCost.Controls.Add(Me.lblShipInDays)
        Me.gbxUnitCost.Controls.Add(Me.numMaterialFee)
        Me.gbxUnitCost.Controls.Add(Me.lblMaterialFee)
        Me.gbxUnitCost.Controls.Add(Me.lblMaterialCharge)
        Me.gbxUnitCost.Controls.Add(Me.btnImport)
        Me.gbxUnitCost.Controls.Add(Me.lblCost)
        Me.gbxUnitCost.Controls.Add(Me.btnAdd)
        Me.gbxUnitCost.Controls.Add(Me.btnCorrect)
        Me.gbxUnitCost.Controls.Add(Me.btnDelete)
        Me.gbxUnitCost.Controls.Add(Me.numCost)
        Me.gbxUnitCost.Controls.Add(Me.numMOQ)
        Me.gbxUnitCost.Controls.Add(Me.lblPercent02)
        Me.gbxUnitCost.Location = New System.Drawing.Point(672, 296)
        Me.gbxUnitCost.Name = "gbxUnitCost"
        Me.gbxUnitCost.Size = New System.Drawing.Size(328, 288)
        Me.gbxUnitCost.TabIndex = 4
        Me.gbxUnitCost.TabStop = False
        Me.gbxUnitCost.Text = "Unit Cost"
        '
        'lblCostNote
        '
        Me.lblCostNote.Location = New System.Drawing.Point(8, 136)
        Me.lblCostNote.Name = "lblCostNote"
        Me.lblCostNote.Size = New System.Drawing.Size(312, 16)
        Me.lblCostNote.TabIndex = 143
        Me.lblCostNote.Text = "Note"
        '
        'txtCostNote
        '
        Me.txtCostNote.Location = New System.Drawing.Point(8, 152)
        Me.txtCostNote.MaxLength = 1000
        Me.txtCostNote.Multiline = True
        Me.txtCostNote.Name = "txtCostNote"
        Me.txtCostNote.Size = New System.Drawing.Size(312, 96)
        Me.txtCostNote.TabIndex = 8
        Me.txtCostNote.Text = ""
        '
        'lblPercent03
        '
        Me.lblPercent03.Location = New System.Drawing.Point(304, 72)
        Me.lblPercent03.Name = "lblPercent03"
        Me.lblPercent03.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent03.TabIndex = 141
        Me.lblPercent03.Text = "%"
        '
        'nudMaterialTolerance
        '
        Me.nudMaterialTolerance.AllowZero = True
        Me.nudMaterialTolerance.BackColor = System.Drawing.SystemColors.Window
        Me.nudMaterialTolerance.DecimalPlaces = 1
        Me.nudMaterialTolerance.Location = New System.Drawing.Point(248, 72)
        Me.nudMaterialTolerance.Mandatory = False
        Me.nudMaterialTolerance.Name = "nudMaterialTolerance"
        Me.nudMaterialTolerance.Size = New System.Drawing.Size(56, 20)
        Me.nudMaterialTolerance.TabIndex = 6
        Me.nudMaterialTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMaterialTolerance.ThousandsSeparator = True
        '
        'nudShipIn
        '
        Me.nudShipIn.AllowZero = True
        Me.nudShipIn.BackColor = System.Drawing.SystemColors.Window
        Me.nudShipIn.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudShipIn.Location = New System.Drawing.Point(8, 72)
        Me.nudShipIn.Mandatory = False
        Me.nudShipIn.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudShipIn.Name = "nudShipIn"
        Me.nudShipIn.Size = New System.Drawing.Size(72, 20)
        Me.nudShipIn.TabIndex = 3
        Me.nudShipIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudShipIn.ThousandsSeparator = True
        '
        'nudMaterialCharge
        '
        Me.nudMaterialCharge.AllowZero = True
        Me.nudMaterialCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudMaterialCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMaterialCharge.Location = New System.Drawing.Point(168, 72)
        Me.nudMaterialCharge.Mandatory = False
        Me.nudMaterialCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudMaterialCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudMaterialCharge.Name = "nudMaterialCharge"
        Me.nudMaterialCharge.Size = New System.Drawing.Size(56, 20)
        Me.nudMaterialCharge.TabIndex = 5
        Me.nudMaterialCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMaterialCharge.ThousandsSeparator = True
        '
        'lblMaterialMOQ
        '
        Me.lblMaterialMOQ.Location = New System.Drawing.Point(8, 96)
        Me.lblMaterialMOQ.Name = "lblMaterialMOQ"
        Me.lblMaterialMOQ.Size = New System.Drawing.Size(72, 16)
        Me.lblMaterialMOQ.TabIndex = 135
        Me.lblMaterialMOQ.Text = "MOQ"
        '
        'btnPreVAT
        '
        Me.btnPreVAT.Location = New System.Drawing.Point(152, 32)
        Me.btnPreVAT.Name = "btnPreVAT"
        Me.btnPreVAT.Size = New System.Drawing.Size(72, 24)
        Me.btnPreVAT.TabIndex = 1
        Me.btnPreVAT.Text = "pre-VAT"
        '
        'lblCostWEFrom
        '
        Me.lblCostWEFrom.Location = New System.Drawing.Point(232, 16)
        Me.lblCostWEFrom.Name = "lblCostWEFrom"
        Me.lblCostWEFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblCostWEFrom.TabIndex = 131
        Me.lblCostWEFrom.Text = "Effective Date"
        '
        'dteCostWEFrom
        '
        Me.dteCostWEFrom.CustomFormat = ""
        Me.dteCostWEFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteCostWEFrom.Location = New System.Drawing.Point(232, 32)
        Me.dteCostWEFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteCostWEFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteCostWEFrom.Name = "dteCostWEFrom"
        Me.dteCostWEFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteCostWEFrom.TabIndex = 2
        '
        'lblMaterialTolerance
        '
        Me.lblMaterialTolerance.Location = New System.Drawing.Point(248, 56)
        Me.lblMaterialTolerance.Name = "lblMaterialTolerance"
        Me.lblMaterialTolerance.Size = New System.Drawing.Size(72, 16)
        Me.lblMaterialTolerance.TabIndex = 125
        Me.lblMaterialTolerance.Text = "Tolerance"
        '
        'lblShipInDays
        '
        Me.lblShipInDays.Location = New System.Drawing.Point(8, 56)
        Me.lblShipInDays.Name = "lblShipInDays"
        Me.lblShipInDays.Size = New System.Drawing.Size(80, 16)
        Me.lblShipInDays.TabIndex = 123
        Me.lblShipInDays.Text = "Ship In (days)"
        '
        'numMaterialFee
        '
        Me.numMaterialFee.AllowZero = True
        Me.numMaterialFee.BackColor = System.Drawing.SystemColors.Window
        Me.numMaterialFee.Digit = Nothing
        Me.numMaterialFee.Location = New System.Drawing.Point(88, 72)
        Me.numMaterialFee.Mandatory = False
        Me.numMaterialFee.MaxLength = 21
        Me.numMaterialFee.Name = "numMaterialFee"
        Me.numMaterialFee.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialFee.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numMaterialFee.Size = New System.Drawing.Size(72, 20)
        Me.numMaterialFee.TabIndex = 4
        Me.numMaterialFee.Text = "0"
        Me.numMaterialFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaterialFee
        '
        Me.lblMaterialFee.Location = New System.Drawing.Point(88, 56)
        Me.lblMaterialFee.Name = "lblMaterialFee"
        Me.lblMaterialFee.Size = New System.Drawing.Size(72, 16)
        Me.lblMaterialFee.TabIndex = 122
        Me.lblMaterialFee.Text = "Fee"
        '
        'lblMaterialCharge
        '
        Me.lblMaterialCharge.Location = New System.Drawing.Point(168, 56)
        Me.lblMaterialCharge.Name = "lblMaterialCharge"
        Me.lblMaterialCharge.Size = New System.Drawing.Size(72, 16)
        Me.lblMaterialCharge.TabIndex = 119
        Me.lblMaterialCharge.Text = "Charge"
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(8, 256)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 9
        Me.btnImport.Text = "&Import"
        '
        'lblCost
        '
        Me.lblCost.Location = New System.Drawing.Point(8, 16)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(144, 16)
        Me.lblCost.TabIndex = 27
        Me.lblCost.Text = "Cost"
        '
        'numMOQ
        '
        Me.numMOQ.AllowZero = False
        Me.numMOQ.BackColor = System.Drawing.Color.LightYellow
        Me.numMOQ.Digit = Nothing
        Me.numMOQ.Location = New System.Drawing.Point(8, 112)
        Me.numMOQ.Mandatory = True
        Me.numMOQ.MaxLength = 21
        Me.numMOQ.Name = "numMOQ"
        Me.numMOQ.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMOQ.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMOQ.Size = New System.Drawing.Size(72, 20)
        Me.numMOQ.TabIndex = 7
        Me.numMOQ.Text = "1"
        Me.numMOQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPercent02
        '
        Me.lblPercent02.Location = New System.Drawing.Point(224, 72)
        Me.lblPercent02.Name = "lblPercent02"
        Me.lblPercent02.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent02.TabIndex = 140
        Me.lblPercent02.Text = "%"
        '
        'lblPercent01
        '
        Me.lblPercent01.Location = New System.Drawing.Point(464, 72)
        Me.lblPercent01.Name = "lblPercent01"
        Me.lblPercent01.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent01.TabIndex = 133
        Me.lblPercent01.Text = "%"
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(384, 72)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent.TabIndex = 132
        Me.lblPercent.Text = "%"
        '
        'lblQuoteTax
        '
        Me.lblQuoteTax.Location = New System.Drawing.Point(328, 56)
        Me.lblQuoteTax.Name = "lblQuoteTax"
        Me.lblQuoteTax.Size = New System.Drawing.Size(72, 16)
        Me.lblQuoteTax.TabIndex = 125
        Me.lblQuoteTax.Text = "Duty"
        '
        'lblQuoteGST
        '
        Me.lblQuoteGST.Location = New System.Drawing.Point(408, 56)
        Me.lblQuoteGST.Name = "lblQuoteGST"
        Me.lblQuoteGST.Size = New System.Drawing.Size(72, 16)
        Me.lblQuoteGST.TabIndex = 120
        Me.lblQuoteGST.Text = "VAT"
        '
        'chkStandardCost
        '
        Me.chkStandardCost.Location = New System.Drawing.Point(336, 112)
        Me.chkStandardCost.Name = "chkStandardCost"
        Me.chkStandardCost.Size = New System.Drawing.Size(96, 16)
        Me.chkStandardCost.TabIndex = 10
        Me.chkStandardCost.Text = "Standard Cost"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(248, 16)
        Me.lblCategoryName.TabIndex = 28
        Me.lblCategoryName.Text = "Category"
        '
        'gbxQuotation
        '
        Me.gbxQuotation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxQuotation.Controls.Add(Me.btnEditCompany)
        Me.gbxQuotation.Controls.Add(Me.nudQuoteGST)
        Me.gbxQuotation.Controls.Add(Me.nudQuoteTax)
        Me.gbxQuotation.Controls.Add(Me.lblQuoteRemark)
        Me.gbxQuotation.Controls.Add(Me.txtQuoteRemark)
        Me.gbxQuotation.Controls.Add(Me.btnNext)
        Me.gbxQuotation.Controls.Add(Me.lblQuoteDate)
        Me.gbxQuotation.Controls.Add(Me.btnUpdate)
        Me.gbxQuotation.Controls.Add(Me.btnNew)
        Me.gbxQuotation.Controls.Add(Me.btnRemove)
        Me.gbxQuotation.Controls.Add(Me.dteQuoteDate)
        Me.gbxQuotation.Controls.Add(Me.lblValidDay)
        Me.gbxQuotation.Controls.Add(Me.fcbSupplier)
        Me.gbxQuotation.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxQuotation.Controls.Add(Me.fcbShipMethod)
        Me.gbxQuotation.Controls.Add(Me.lblShipVia)
        Me.gbxQuotation.Controls.Add(Me.lblQuoteNo)
        Me.gbxQuotation.Controls.Add(Me.fcbQuoteNo)
        Me.gbxQuotation.Controls.Add(Me.chkStandardCost)
        Me.gbxQuotation.Controls.Add(Me.lblQuoteTax)
        Me.gbxQuotation.Controls.Add(Me.lblQuoteGST)
        Me.gbxQuotation.Controls.Add(Me.lblPaymentMode)
        Me.gbxQuotation.Controls.Add(Me.fcbPaymentMode)
        Me.gbxQuotation.Controls.Add(Me.nudQuoteValid)
        Me.gbxQuotation.Controls.Add(Me.lblFieldName)
        Me.gbxQuotation.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxQuotation.Controls.Add(Me.lblPercent)
        Me.gbxQuotation.Controls.Add(Me.lblPercent01)
        Me.gbxQuotation.Location = New System.Drawing.Point(512, 0)
        Me.gbxQuotation.Name = "gbxQuotation"
        Me.gbxQuotation.Size = New System.Drawing.Size(488, 296)
        Me.gbxQuotation.TabIndex = 3
        Me.gbxQuotation.TabStop = False
        Me.gbxQuotation.Text = "Quotation"
        '
        'btnEditCompany
        '
        Me.btnEditCompany.Location = New System.Drawing.Point(280, 32)
        Me.btnEditCompany.Name = "btnEditCompany"
        Me.btnEditCompany.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCompany.TabIndex = 1
        Me.btnEditCompany.TabStop = False
        Me.btnEditCompany.Text = "Edit..."
        '
        'nudQuoteGST
        '
        Me.nudQuoteGST.AllowZero = True
        Me.nudQuoteGST.BackColor = System.Drawing.SystemColors.Window
        Me.nudQuoteGST.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudQuoteGST.Location = New System.Drawing.Point(408, 72)
        Me.nudQuoteGST.Mandatory = False
        Me.nudQuoteGST.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudQuoteGST.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudQuoteGST.Name = "nudQuoteGST"
        Me.nudQuoteGST.Size = New System.Drawing.Size(56, 20)
        Me.nudQuoteGST.TabIndex = 7
        Me.nudQuoteGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudQuoteGST.ThousandsSeparator = True
        '
        'nudQuoteTax
        '
        Me.nudQuoteTax.AllowZero = True
        Me.nudQuoteTax.BackColor = System.Drawing.SystemColors.Window
        Me.nudQuoteTax.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudQuoteTax.Location = New System.Drawing.Point(328, 72)
        Me.nudQuoteTax.Mandatory = False
        Me.nudQuoteTax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudQuoteTax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudQuoteTax.Name = "nudQuoteTax"
        Me.nudQuoteTax.Size = New System.Drawing.Size(56, 20)
        Me.nudQuoteTax.TabIndex = 6
        Me.nudQuoteTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudQuoteTax.ThousandsSeparator = True
        '
        'lblQuoteRemark
        '
        Me.lblQuoteRemark.Location = New System.Drawing.Point(8, 136)
        Me.lblQuoteRemark.Name = "lblQuoteRemark"
        Me.lblQuoteRemark.Size = New System.Drawing.Size(472, 16)
        Me.lblQuoteRemark.TabIndex = 36
        Me.lblQuoteRemark.Text = "Remark"
        '
        'txtQuoteRemark
        '
        Me.txtQuoteRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtQuoteRemark.Location = New System.Drawing.Point(8, 152)
        Me.txtQuoteRemark.MaxLength = 1000
        Me.txtQuoteRemark.Multiline = True
        Me.txtQuoteRemark.Name = "txtQuoteRemark"
        Me.txtQuoteRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQuoteRemark.Size = New System.Drawing.Size(472, 104)
        Me.txtQuoteRemark.TabIndex = 11
        Me.txtQuoteRemark.Text = ""
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(168, 264)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 12
        Me.btnNext.Text = "Nex&t"
        '
        'lblQuoteDate
        '
        Me.lblQuoteDate.Location = New System.Drawing.Point(168, 56)
        Me.lblQuoteDate.Name = "lblQuoteDate"
        Me.lblQuoteDate.Size = New System.Drawing.Size(88, 16)
        Me.lblQuoteDate.TabIndex = 30
        Me.lblQuoteDate.Text = "Quotation Date"
        '
        'lblValidDay
        '
        Me.lblValidDay.Location = New System.Drawing.Point(264, 56)
        Me.lblValidDay.Name = "lblValidDay"
        Me.lblValidDay.Size = New System.Drawing.Size(64, 16)
        Me.lblValidDay.TabIndex = 29
        Me.lblValidDay.Text = "Valid (days)"
        '
        'fcbSupplier
        '
        Me.fcbSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSupplier.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSupplier.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplier.Location = New System.Drawing.Point(8, 32)
        Me.fcbSupplier.Mandatory = True
        Me.fcbSupplier.MaxDropDownItems = 20
        Me.fcbSupplier.MaxLength = 205
        Me.fcbSupplier.Name = "fcbSupplier"
        Me.fcbSupplier.Size = New System.Drawing.Size(272, 21)
        Me.fcbSupplier.TabIndex = 0
        Me.fcbSupplier.ValueMember = "SupplierID"
        Me.fcbSupplier.Word = Nothing
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(8, 16)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(272, 16)
        Me.lblSupplierNameBranch.TabIndex = 44
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbShipMethod
        '
        Me.fcbShipMethod.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbShipMethod.BackColor = System.Drawing.SystemColors.Window
        Me.fcbShipMethod.DisplayMember = "ShipMethod"
        Me.fcbShipMethod.ForeColor = System.Drawing.Color.Blue
        Me.fcbShipMethod.Location = New System.Drawing.Point(8, 112)
        Me.fcbShipMethod.Mandatory = False
        Me.fcbShipMethod.MaxDropDownItems = 20
        Me.fcbShipMethod.MaxLength = 50
        Me.fcbShipMethod.Name = "fcbShipMethod"
        Me.fcbShipMethod.Size = New System.Drawing.Size(152, 21)
        Me.fcbShipMethod.TabIndex = 8
        Me.fcbShipMethod.ValueMember = "ShipID"
        Me.fcbShipMethod.Word = Nothing
        '
        'lblShipVia
        '
        Me.lblShipVia.Location = New System.Drawing.Point(8, 96)
        Me.lblShipVia.Name = "lblShipVia"
        Me.lblShipVia.Size = New System.Drawing.Size(152, 16)
        Me.lblShipVia.TabIndex = 50
        Me.lblShipVia.Text = "Ship Via"
        '
        'lblQuoteNo
        '
        Me.lblQuoteNo.Location = New System.Drawing.Point(8, 56)
        Me.lblQuoteNo.Name = "lblQuoteNo"
        Me.lblQuoteNo.Size = New System.Drawing.Size(152, 16)
        Me.lblQuoteNo.TabIndex = 31
        Me.lblQuoteNo.Text = "Quotation No"
        '
        'fcbQuoteNo
        '
        Me.fcbQuoteNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Force_Lowercase
        Me.fcbQuoteNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbQuoteNo.DisplayMember = "QuoteNo"
        Me.fcbQuoteNo.ForeColor = System.Drawing.Color.DimGray
        Me.fcbQuoteNo.Location = New System.Drawing.Point(8, 72)
        Me.fcbQuoteNo.Mandatory = True
        Me.fcbQuoteNo.MaxDropDownItems = 20
        Me.fcbQuoteNo.MaxLength = 15
        Me.fcbQuoteNo.Name = "fcbQuoteNo"
        Me.fcbQuoteNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbQuoteNo.TabIndex = 3
        Me.fcbQuoteNo.ValueMember = "QuoteID"
        Me.fcbQuoteNo.Word = Nothing
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(168, 96)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(152, 16)
        Me.lblPaymentMode.TabIndex = 51
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'fcbPaymentMode
        '
        Me.fcbPaymentMode.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbPaymentMode.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPaymentMode.DisplayMember = "PaymentMode"
        Me.fcbPaymentMode.ForeColor = System.Drawing.Color.Blue
        Me.fcbPaymentMode.Location = New System.Drawing.Point(168, 112)
        Me.fcbPaymentMode.Mandatory = False
        Me.fcbPaymentMode.MaxDropDownItems = 20
        Me.fcbPaymentMode.MaxLength = 50
        Me.fcbPaymentMode.Name = "fcbPaymentMode"
        Me.fcbPaymentMode.Size = New System.Drawing.Size(152, 21)
        Me.fcbPaymentMode.TabIndex = 9
        Me.fcbPaymentMode.ValueMember = "PaymentID"
        Me.fcbPaymentMode.Word = Nothing
        '
        'nudQuoteValid
        '
        Me.nudQuoteValid.AllowZero = True
        Me.nudQuoteValid.BackColor = System.Drawing.SystemColors.Window
        Me.nudQuoteValid.Increment = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudQuoteValid.Location = New System.Drawing.Point(264, 72)
        Me.nudQuoteValid.Mandatory = False
        Me.nudQuoteValid.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudQuoteValid.Name = "nudQuoteValid"
        Me.nudQuoteValid.Size = New System.Drawing.Size(56, 20)
        Me.nudQuoteValid.TabIndex = 5
        Me.nudQuoteValid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudQuoteValid.ThousandsSeparator = True
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(328, 16)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(152, 16)
        Me.lblFieldName.TabIndex = 32
        Me.lblFieldName.Text = "Field"
        '
        'barInfo
        '
        Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlCurrency, Me.pnlCostRange, Me.pnlUnit, Me.pnlQuoteValidTill})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(920, 22)
        Me.barInfo.TabIndex = 48
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlMaterialNameNo.Width = 864
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlCurrency.Width = 10
        '
        'pnlCostRange
        '
        Me.pnlCostRange.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlCostRange.Width = 10
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'pnlQuoteValidTill
        '
        Me.pnlQuoteValidTill.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlQuoteValidTill.Width = 10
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
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(264, 0)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(160, 16)
        Me.lblSearchMaterialNameNo.TabIndex = 173
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(264, 16)
        Me.txtSearchMaterialNameNo.MaxLength = 100
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(160, 20)
        Me.txtSearchMaterialNameNo.TabIndex = 1
        Me.txtSearchMaterialNameNo.Text = ""
        '
        'btnEditMaterial
        '
        Me.btnEditMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditMaterial.Location = New System.Drawing.Point(432, 8)
        Me.btnEditMaterial.Name = "btnEditMaterial"
        Me.btnEditMaterial.Size = New System.Drawing.Size(72, 24)
        Me.btnEditMaterial.TabIndex = 2
        Me.btnEditMaterial.Text = "Edit Mat."
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(672, 584)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(64, 16)
        Me.lnkTutorial.TabIndex = 134
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmMaterialQuote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.Controls.Add(Me.gbxQuotation)
        Me.Controls.Add(Me.gbxUnitCost)
        Me.Controls.Add(Me.grdMaterial)
        Me.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.grdMaterialCost)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.Controls.Add(Me.btnEditMaterial)
        Me.Controls.Add(Me.lnkTutorial)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialQuote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Quotation"
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMaterialCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxUnitCost.ResumeLayout(False)
        CType(Me.nudMaterialTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShipIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaterialCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxQuotation.ResumeLayout(False)
        CType(Me.nudQuoteGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuoteTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuoteValid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCostRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlQuoteValidTill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
