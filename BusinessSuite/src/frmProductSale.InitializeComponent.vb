Partial Class frmProductSale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gbxSale = New System.Windows.Forms.GroupBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnReceive = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.tbcProductSale = New System.Windows.Forms.TabControl()
        Me.tabParticular = New System.Windows.Forms.TabPage()
        Me.btnEditCompany = New System.Windows.Forms.Button()
        Me.btnSaleSettled = New System.Windows.Forms.Button()
        Me.lblSaleCustomer = New System.Windows.Forms.Label()
        Me.fcbCustomer = New EagleControlLibrary.FieldComboBox()
        Me.lblSaleNo = New System.Windows.Forms.Label()
        Me.fcbSaleNo = New EagleControlLibrary.FieldComboBox()
        Me.fcbPaymentMode = New EagleControlLibrary.FieldComboBox()
        Me.lblPaymentMode = New System.Windows.Forms.Label()
        Me.lblDeliveryVia = New System.Windows.Forms.Label()
        Me.fcbShipMethod = New EagleControlLibrary.FieldComboBox()
        Me.lblSaleDate = New System.Windows.Forms.Label()
        Me.dteSaleDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSaleInstReceive = New System.Windows.Forms.Label()
        Me.numSaleInstReceived = New RalleTro.NumberBox()
        Me.nudSaleDiscount = New RalleTro.NumberUpDown()
        Me.lblPercent02 = New System.Windows.Forms.Label()
        Me.lblPercent03 = New System.Windows.Forms.Label()
        Me.nudSaleGST = New RalleTro.NumberUpDown()
        Me.nudSaleTax = New RalleTro.NumberUpDown()
        Me.lblSaleGST = New System.Windows.Forms.Label()
        Me.lblSaleTax = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.lblSaleInstAmount = New System.Windows.Forms.Label()
        Me.numSaleInstAmount = New RalleTro.NumberBox()
        Me.lblSaleDiscount = New System.Windows.Forms.Label()
        Me.lblCollectionNo = New System.Windows.Forms.Label()
        Me.txtCollectionNo = New System.Windows.Forms.TextBox()
        Me.chkShowCollectionDone = New System.Windows.Forms.CheckBox()
        Me.lblSaleRemark = New System.Windows.Forms.Label()
        Me.txtSaleRemark = New System.Windows.Forms.TextBox()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.tabAddress = New System.Windows.Forms.TabPage()
        Me.txtSendTo = New System.Windows.Forms.TextBox()
        Me.txtSaleTo = New System.Windows.Forms.TextBox()
        Me.lblSendCustomer = New System.Windows.Forms.Label()
        Me.lblSendAddress = New System.Windows.Forms.Label()
        Me.txtSendAddress = New System.Windows.Forms.TextBox()
        Me.fcbSendAttention = New EagleControlLibrary.FieldComboBox()
        Me.lblSendAttention = New System.Windows.Forms.Label()
        Me.lblSendTo = New System.Windows.Forms.Label()
        Me.fcbSendCustomer = New EagleControlLibrary.FieldComboBox()
        Me.fcbSaleAttention = New EagleControlLibrary.FieldComboBox()
        Me.lblSaleAttention = New System.Windows.Forms.Label()
        Me.lblSaleAddress = New System.Windows.Forms.Label()
        Me.txtSaleAddress = New System.Windows.Forms.TextBox()
        Me.lblSaleTo = New System.Windows.Forms.Label()
        Me.numSaleSurcharge = New RalleTro.NumberBox()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox()
        Me.grdProductPrice = New EagleControlLibrary.ProductPriceGrid()
        Me.gbxSaleItem = New System.Windows.Forms.GroupBox()
        Me.lblSaleNote = New System.Windows.Forms.Label()
        Me.txtSaleNote = New System.Windows.Forms.TextBox()
        Me.lblProductStoreDate = New System.Windows.Forms.Label()
        Me.dteProductStoreDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSaleExtended = New System.Windows.Forms.Label()
        Me.numSaleExtended = New RalleTro.NumberBox()
        Me.nudSaleCharge = New RalleTro.NumberUpDown()
        Me.lblPercent01 = New System.Windows.Forms.Label()
        Me.lblSaleDiscountSum = New System.Windows.Forms.Label()
        Me.numSaleFee = New RalleTro.NumberBox()
        Me.lblSaleFee = New System.Windows.Forms.Label()
        Me.lblSaleCharge = New System.Windows.Forms.Label()
        Me.numSaleDiscountSum = New RalleTro.NumberBox()
        Me.chkShipFromStock = New System.Windows.Forms.CheckBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblSaleQuantity = New System.Windows.Forms.Label()
        Me.numSaleQuantity = New RalleTro.NumberBox()
        Me.lblSalePrice = New System.Windows.Forms.Label()
        Me.numSalePrice = New RalleTro.NumberBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grdProductSale = New EagleControlLibrary.ProductSaleGrid()
        Me.barInfo = New System.Windows.Forms.StatusBar()
        Me.pnlProductNameNo = New System.Windows.Forms.StatusBarPanel()
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel()
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label()
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox()
        Me.chkCustomerOffer = New System.Windows.Forms.CheckBox()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        Me.gbxSale.SuspendLayout()
        Me.tbcProductSale.SuspendLayout()
        Me.tabParticular.SuspendLayout()
        CType(Me.nudSaleDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSaleGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSaleTax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAddress.SuspendLayout()
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSaleItem.SuspendLayout()
        CType(Me.nudSaleCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProductSale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxSale
        '
        Me.gbxSale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxSale.Controls.Add(Me.btnUpdate)
        Me.gbxSale.Controls.Add(Me.btnNew)
        Me.gbxSale.Controls.Add(Me.btnRemove)
        Me.gbxSale.Controls.Add(Me.btnNext)
        Me.gbxSale.Controls.Add(Me.btnReceive)
        Me.gbxSale.Controls.Add(Me.btnPrint)
        Me.gbxSale.Controls.Add(Me.tbcProductSale)
        Me.gbxSale.Location = New System.Drawing.Point(512, 0)
        Me.gbxSale.Name = "gbxSale"
        Me.gbxSale.Size = New System.Drawing.Size(488, 328)
        Me.gbxSale.TabIndex = 3
        Me.gbxSale.TabStop = False
        Me.gbxSale.Text = "Sale"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(328, 296)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 5
        Me.btnUpdate.Text = "&Update"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(248, 296)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 24)
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "&New"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(408, 296)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "Re&move"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(8, 296)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Nex&t"
        '
        'btnReceive
        '
        Me.btnReceive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReceive.Location = New System.Drawing.Point(88, 296)
        Me.btnReceive.Name = "btnReceive"
        Me.btnReceive.Size = New System.Drawing.Size(72, 24)
        Me.btnReceive.TabIndex = 2
        Me.btnReceive.Text = "Receive"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(168, 296)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        '
        'tbcProductSale
        '
        Me.tbcProductSale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcProductSale.Controls.Add(Me.tabParticular)
        Me.tbcProductSale.Controls.Add(Me.tabAddress)
        Me.tbcProductSale.Location = New System.Drawing.Point(0, 16)
        Me.tbcProductSale.Name = "tbcProductSale"
        Me.tbcProductSale.SelectedIndex = 0
        Me.tbcProductSale.Size = New System.Drawing.Size(488, 272)
        Me.tbcProductSale.TabIndex = 0
        '
        'tabParticular
        '
        Me.tabParticular.Controls.Add(Me.btnEditCompany)
        Me.tabParticular.Controls.Add(Me.btnSaleSettled)
        Me.tabParticular.Controls.Add(Me.lblSaleCustomer)
        Me.tabParticular.Controls.Add(Me.fcbCustomer)
        Me.tabParticular.Controls.Add(Me.lblSaleNo)
        Me.tabParticular.Controls.Add(Me.fcbSaleNo)
        Me.tabParticular.Controls.Add(Me.fcbPaymentMode)
        Me.tabParticular.Controls.Add(Me.lblPaymentMode)
        Me.tabParticular.Controls.Add(Me.lblDeliveryVia)
        Me.tabParticular.Controls.Add(Me.fcbShipMethod)
        Me.tabParticular.Controls.Add(Me.lblSaleDate)
        Me.tabParticular.Controls.Add(Me.dteSaleDate)
        Me.tabParticular.Controls.Add(Me.lblSaleInstReceive)
        Me.tabParticular.Controls.Add(Me.numSaleInstReceived)
        Me.tabParticular.Controls.Add(Me.nudSaleDiscount)
        Me.tabParticular.Controls.Add(Me.lblPercent02)
        Me.tabParticular.Controls.Add(Me.lblPercent03)
        Me.tabParticular.Controls.Add(Me.nudSaleGST)
        Me.tabParticular.Controls.Add(Me.nudSaleTax)
        Me.tabParticular.Controls.Add(Me.lblSaleGST)
        Me.tabParticular.Controls.Add(Me.lblSaleTax)
        Me.tabParticular.Controls.Add(Me.lblPercent)
        Me.tabParticular.Controls.Add(Me.lblSaleInstAmount)
        Me.tabParticular.Controls.Add(Me.numSaleInstAmount)
        Me.tabParticular.Controls.Add(Me.lblSaleDiscount)
        Me.tabParticular.Controls.Add(Me.lblCollectionNo)
        Me.tabParticular.Controls.Add(Me.txtCollectionNo)
        Me.tabParticular.Controls.Add(Me.chkShowCollectionDone)
        Me.tabParticular.Controls.Add(Me.lblSaleRemark)
        Me.tabParticular.Controls.Add(Me.txtSaleRemark)
        Me.tabParticular.Controls.Add(Me.lblFieldName)
        Me.tabParticular.Controls.Add(Me.fcbFieldWithCustomer)
        Me.tabParticular.Location = New System.Drawing.Point(4, 22)
        Me.tabParticular.Name = "tabParticular"
        Me.tabParticular.Size = New System.Drawing.Size(480, 246)
        Me.tabParticular.TabIndex = 0
        Me.tabParticular.Text = "Particular"
        '
        'btnEditCompany
        '
        Me.btnEditCompany.Location = New System.Drawing.Point(280, 24)
        Me.btnEditCompany.Name = "btnEditCompany"
        Me.btnEditCompany.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCompany.TabIndex = 1
        Me.btnEditCompany.TabStop = False
        Me.btnEditCompany.Text = "Edit..."
        '
        'btnSaleSettled
        '
        Me.btnSaleSettled.Location = New System.Drawing.Point(400, 56)
        Me.btnSaleSettled.Name = "btnSaleSettled"
        Me.btnSaleSettled.Size = New System.Drawing.Size(72, 24)
        Me.btnSaleSettled.TabIndex = 6
        Me.btnSaleSettled.Text = "Settled"
        Me.btnSaleSettled.Visible = False
        '
        'lblSaleCustomer
        '
        Me.lblSaleCustomer.Location = New System.Drawing.Point(8, 8)
        Me.lblSaleCustomer.Name = "lblSaleCustomer"
        Me.lblSaleCustomer.Size = New System.Drawing.Size(272, 16)
        Me.lblSaleCustomer.TabIndex = 197
        Me.lblSaleCustomer.Text = "Sold Customer"
        '
        'fcbCustomer
        '
        Me.fcbCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCustomer.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCustomer.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomer.Location = New System.Drawing.Point(8, 24)
        Me.fcbCustomer.Mandatory = True
        Me.fcbCustomer.MaxDropDownItems = 20
        Me.fcbCustomer.MaxLength = 205
        Me.fcbCustomer.Name = "fcbCustomer"
        Me.fcbCustomer.Size = New System.Drawing.Size(272, 21)
        Me.fcbCustomer.TabIndex = 0
        Me.fcbCustomer.ValueMember = "CustomerID"
        Me.fcbCustomer.Word = Nothing
        '
        'lblSaleNo
        '
        Me.lblSaleNo.Location = New System.Drawing.Point(8, 48)
        Me.lblSaleNo.Name = "lblSaleNo"
        Me.lblSaleNo.Size = New System.Drawing.Size(152, 16)
        Me.lblSaleNo.TabIndex = 138
        Me.lblSaleNo.Text = "Sale No"
        '
        'fcbSaleNo
        '
        Me.fcbSaleNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSaleNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSaleNo.DisplayMember = "SaleNo"
        Me.fcbSaleNo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbSaleNo.Location = New System.Drawing.Point(8, 64)
        Me.fcbSaleNo.Mandatory = True
        Me.fcbSaleNo.MaxDropDownItems = 20
        Me.fcbSaleNo.MaxLength = 15
        Me.fcbSaleNo.Name = "fcbSaleNo"
        Me.fcbSaleNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbSaleNo.TabIndex = 3
        Me.fcbSaleNo.ValueMember = "SaleInstID"
        Me.fcbSaleNo.Word = Nothing
        '
        'fcbPaymentMode
        '
        Me.fcbPaymentMode.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbPaymentMode.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPaymentMode.DisplayMember = "PaymentMode"
        Me.fcbPaymentMode.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbPaymentMode.Location = New System.Drawing.Point(240, 104)
        Me.fcbPaymentMode.Mandatory = False
        Me.fcbPaymentMode.MaxDropDownItems = 20
        Me.fcbPaymentMode.MaxLength = 50
        Me.fcbPaymentMode.Name = "fcbPaymentMode"
        Me.fcbPaymentMode.Size = New System.Drawing.Size(232, 21)
        Me.fcbPaymentMode.TabIndex = 7
        Me.fcbPaymentMode.ValueMember = "PaymentID"
        Me.fcbPaymentMode.Word = Nothing
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(240, 88)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(232, 16)
        Me.lblPaymentMode.TabIndex = 148
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'lblDeliveryVia
        '
        Me.lblDeliveryVia.Location = New System.Drawing.Point(8, 88)
        Me.lblDeliveryVia.Name = "lblDeliveryVia"
        Me.lblDeliveryVia.Size = New System.Drawing.Size(224, 16)
        Me.lblDeliveryVia.TabIndex = 151
        Me.lblDeliveryVia.Text = "Delivery Via"
        '
        'fcbShipMethod
        '
        Me.fcbShipMethod.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbShipMethod.BackColor = System.Drawing.SystemColors.Window
        Me.fcbShipMethod.DisplayMember = "ShipMethod"
        Me.fcbShipMethod.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbShipMethod.Location = New System.Drawing.Point(8, 104)
        Me.fcbShipMethod.Mandatory = False
        Me.fcbShipMethod.MaxDropDownItems = 20
        Me.fcbShipMethod.MaxLength = 50
        Me.fcbShipMethod.Name = "fcbShipMethod"
        Me.fcbShipMethod.Size = New System.Drawing.Size(224, 21)
        Me.fcbShipMethod.TabIndex = 6
        Me.fcbShipMethod.ValueMember = "ShipID"
        Me.fcbShipMethod.Word = Nothing
        '
        'lblSaleDate
        '
        Me.lblSaleDate.Location = New System.Drawing.Point(168, 48)
        Me.lblSaleDate.Name = "lblSaleDate"
        Me.lblSaleDate.Size = New System.Drawing.Size(88, 16)
        Me.lblSaleDate.TabIndex = 139
        Me.lblSaleDate.Text = "Sale Date"
        '
        'dteSaleDate
        '
        Me.dteSaleDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteSaleDate.Location = New System.Drawing.Point(168, 64)
        Me.dteSaleDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteSaleDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteSaleDate.Name = "dteSaleDate"
        Me.dteSaleDate.Size = New System.Drawing.Size(88, 20)
        Me.dteSaleDate.TabIndex = 4
        '
        'lblSaleInstReceive
        '
        Me.lblSaleInstReceive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaleInstReceive.Location = New System.Drawing.Point(360, 208)
        Me.lblSaleInstReceive.Name = "lblSaleInstReceive"
        Me.lblSaleInstReceive.Size = New System.Drawing.Size(112, 16)
        Me.lblSaleInstReceive.TabIndex = 161
        Me.lblSaleInstReceive.Text = "Received"
        '
        'numSaleInstReceived
        '
        Me.numSaleInstReceived.AllowZero = True
        Me.numSaleInstReceived.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numSaleInstReceived.BackColor = System.Drawing.SystemColors.Control
        Me.numSaleInstReceived.Digit = Nothing
        Me.numSaleInstReceived.Location = New System.Drawing.Point(360, 224)
        Me.numSaleInstReceived.Mandatory = False
        Me.numSaleInstReceived.MaxLength = 21
        Me.numSaleInstReceived.Name = "numSaleInstReceived"
        Me.numSaleInstReceived.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleInstReceived.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSaleInstReceived.ReadOnly = True
        Me.numSaleInstReceived.Size = New System.Drawing.Size(112, 20)
        Me.numSaleInstReceived.TabIndex = 13
        Me.numSaleInstReceived.Text = "0"
        Me.numSaleInstReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSaleDiscount
        '
        Me.nudSaleDiscount.AllowZero = True
        Me.nudSaleDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSaleDiscount.BackColor = System.Drawing.SystemColors.Window
        Me.nudSaleDiscount.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSaleDiscount.Location = New System.Drawing.Point(240, 144)
        Me.nudSaleDiscount.Mandatory = False
        Me.nudSaleDiscount.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudSaleDiscount.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudSaleDiscount.Name = "nudSaleDiscount"
        Me.nudSaleDiscount.Size = New System.Drawing.Size(56, 20)
        Me.nudSaleDiscount.TabIndex = 9
        Me.nudSaleDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSaleDiscount.ThousandsSeparator = True
        '
        'lblPercent02
        '
        Me.lblPercent02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent02.Location = New System.Drawing.Point(456, 144)
        Me.lblPercent02.Name = "lblPercent02"
        Me.lblPercent02.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent02.TabIndex = 176
        Me.lblPercent02.Text = "%"
        '
        'lblPercent03
        '
        Me.lblPercent03.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent03.Location = New System.Drawing.Point(376, 144)
        Me.lblPercent03.Name = "lblPercent03"
        Me.lblPercent03.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent03.TabIndex = 10
        Me.lblPercent03.Text = "%"
        '
        'nudSaleGST
        '
        Me.nudSaleGST.AllowZero = True
        Me.nudSaleGST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSaleGST.BackColor = System.Drawing.SystemColors.Window
        Me.nudSaleGST.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSaleGST.Location = New System.Drawing.Point(400, 144)
        Me.nudSaleGST.Mandatory = False
        Me.nudSaleGST.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudSaleGST.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudSaleGST.Name = "nudSaleGST"
        Me.nudSaleGST.Size = New System.Drawing.Size(56, 20)
        Me.nudSaleGST.TabIndex = 11
        Me.nudSaleGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSaleGST.ThousandsSeparator = True
        '
        'nudSaleTax
        '
        Me.nudSaleTax.AllowZero = True
        Me.nudSaleTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSaleTax.BackColor = System.Drawing.SystemColors.Window
        Me.nudSaleTax.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSaleTax.Location = New System.Drawing.Point(320, 144)
        Me.nudSaleTax.Mandatory = False
        Me.nudSaleTax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudSaleTax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudSaleTax.Name = "nudSaleTax"
        Me.nudSaleTax.Size = New System.Drawing.Size(56, 20)
        Me.nudSaleTax.TabIndex = 10
        Me.nudSaleTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSaleTax.ThousandsSeparator = True
        '
        'lblSaleGST
        '
        Me.lblSaleGST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaleGST.Location = New System.Drawing.Point(400, 128)
        Me.lblSaleGST.Name = "lblSaleGST"
        Me.lblSaleGST.Size = New System.Drawing.Size(64, 16)
        Me.lblSaleGST.TabIndex = 171
        Me.lblSaleGST.Text = "GST"
        '
        'lblSaleTax
        '
        Me.lblSaleTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaleTax.Location = New System.Drawing.Point(320, 128)
        Me.lblSaleTax.Name = "lblSaleTax"
        Me.lblSaleTax.Size = New System.Drawing.Size(64, 16)
        Me.lblSaleTax.TabIndex = 172
        Me.lblSaleTax.Text = "Tax"
        '
        'lblPercent
        '
        Me.lblPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent.Location = New System.Drawing.Point(296, 144)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent.TabIndex = 169
        Me.lblPercent.Text = "%"
        '
        'lblSaleInstAmount
        '
        Me.lblSaleInstAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaleInstAmount.Location = New System.Drawing.Point(240, 208)
        Me.lblSaleInstAmount.Name = "lblSaleInstAmount"
        Me.lblSaleInstAmount.Size = New System.Drawing.Size(112, 16)
        Me.lblSaleInstAmount.TabIndex = 167
        Me.lblSaleInstAmount.Text = "Grand Total"
        '
        'numSaleInstAmount
        '
        Me.numSaleInstAmount.AllowZero = True
        Me.numSaleInstAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numSaleInstAmount.BackColor = System.Drawing.SystemColors.Control
        Me.numSaleInstAmount.Digit = Nothing
        Me.numSaleInstAmount.Location = New System.Drawing.Point(240, 224)
        Me.numSaleInstAmount.Mandatory = False
        Me.numSaleInstAmount.MaxLength = 21
        Me.numSaleInstAmount.Name = "numSaleInstAmount"
        Me.numSaleInstAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleInstAmount.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSaleInstAmount.ReadOnly = True
        Me.numSaleInstAmount.Size = New System.Drawing.Size(112, 20)
        Me.numSaleInstAmount.TabIndex = 168
        Me.numSaleInstAmount.TabStop = False
        Me.numSaleInstAmount.Text = "0"
        Me.numSaleInstAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaleDiscount
        '
        Me.lblSaleDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaleDiscount.Location = New System.Drawing.Point(240, 128)
        Me.lblSaleDiscount.Name = "lblSaleDiscount"
        Me.lblSaleDiscount.Size = New System.Drawing.Size(64, 16)
        Me.lblSaleDiscount.TabIndex = 165
        Me.lblSaleDiscount.Text = "Discount"
        '
        'lblCollectionNo
        '
        Me.lblCollectionNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCollectionNo.Location = New System.Drawing.Point(240, 168)
        Me.lblCollectionNo.Name = "lblCollectionNo"
        Me.lblCollectionNo.Size = New System.Drawing.Size(232, 16)
        Me.lblCollectionNo.TabIndex = 162
        Me.lblCollectionNo.Text = "Payment No"
        '
        'txtCollectionNo
        '
        Me.txtCollectionNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCollectionNo.Location = New System.Drawing.Point(240, 184)
        Me.txtCollectionNo.MaxLength = 30
        Me.txtCollectionNo.Name = "txtCollectionNo"
        Me.txtCollectionNo.Size = New System.Drawing.Size(232, 20)
        Me.txtCollectionNo.TabIndex = 12
        Me.txtCollectionNo.Text = ""
        '
        'chkShowCollectionDone
        '
        Me.chkShowCollectionDone.Location = New System.Drawing.Point(264, 56)
        Me.chkShowCollectionDone.Name = "chkShowCollectionDone"
        Me.chkShowCollectionDone.Size = New System.Drawing.Size(136, 32)
        Me.chkShowCollectionDone.TabIndex = 5
        Me.chkShowCollectionDone.Text = "Show Fully Collected"
        '
        'lblSaleRemark
        '
        Me.lblSaleRemark.Location = New System.Drawing.Point(8, 128)
        Me.lblSaleRemark.Name = "lblSaleRemark"
        Me.lblSaleRemark.Size = New System.Drawing.Size(224, 16)
        Me.lblSaleRemark.TabIndex = 156
        Me.lblSaleRemark.Text = "Remark"
        '
        'txtSaleRemark
        '
        Me.txtSaleRemark.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaleRemark.Location = New System.Drawing.Point(8, 144)
        Me.txtSaleRemark.MaxLength = 1000
        Me.txtSaleRemark.Multiline = True
        Me.txtSaleRemark.Name = "txtSaleRemark"
        Me.txtSaleRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSaleRemark.Size = New System.Drawing.Size(224, 96)
        Me.txtSaleRemark.TabIndex = 8
        Me.txtSaleRemark.Text = ""
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(328, 8)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(144, 16)
        Me.lblFieldName.TabIndex = 98
        Me.lblFieldName.Text = "Field"
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(328, 24)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(144, 21)
        Me.fcbFieldWithCustomer.TabIndex = 2
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.txtSendTo)
        Me.tabAddress.Controls.Add(Me.txtSaleTo)
        Me.tabAddress.Controls.Add(Me.lblSendCustomer)
        Me.tabAddress.Controls.Add(Me.lblSendAddress)
        Me.tabAddress.Controls.Add(Me.txtSendAddress)
        Me.tabAddress.Controls.Add(Me.fcbSendAttention)
        Me.tabAddress.Controls.Add(Me.lblSendAttention)
        Me.tabAddress.Controls.Add(Me.lblSendTo)
        Me.tabAddress.Controls.Add(Me.fcbSendCustomer)
        Me.tabAddress.Controls.Add(Me.fcbSaleAttention)
        Me.tabAddress.Controls.Add(Me.lblSaleAttention)
        Me.tabAddress.Controls.Add(Me.lblSaleAddress)
        Me.tabAddress.Controls.Add(Me.txtSaleAddress)
        Me.tabAddress.Controls.Add(Me.lblSaleTo)
        Me.tabAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Size = New System.Drawing.Size(480, 246)
        Me.tabAddress.TabIndex = 1
        Me.tabAddress.Text = "Address"
        '
        'txtSendTo
        '
        Me.txtSendTo.Location = New System.Drawing.Point(248, 64)
        Me.txtSendTo.MaxLength = 100
        Me.txtSendTo.Name = "txtSendTo"
        Me.txtSendTo.Size = New System.Drawing.Size(224, 20)
        Me.txtSendTo.TabIndex = 4
        Me.txtSendTo.Text = ""
        '
        'txtSaleTo
        '
        Me.txtSaleTo.Location = New System.Drawing.Point(8, 64)
        Me.txtSaleTo.MaxLength = 100
        Me.txtSaleTo.Name = "txtSaleTo"
        Me.txtSaleTo.Size = New System.Drawing.Size(224, 20)
        Me.txtSaleTo.TabIndex = 0
        Me.txtSaleTo.Text = ""
        '
        'lblSendCustomer
        '
        Me.lblSendCustomer.Location = New System.Drawing.Point(248, 8)
        Me.lblSendCustomer.Name = "lblSendCustomer"
        Me.lblSendCustomer.Size = New System.Drawing.Size(224, 16)
        Me.lblSendCustomer.TabIndex = 196
        Me.lblSendCustomer.Text = "Send Customer"
        '
        'lblSendAddress
        '
        Me.lblSendAddress.Location = New System.Drawing.Point(248, 128)
        Me.lblSendAddress.Name = "lblSendAddress"
        Me.lblSendAddress.Size = New System.Drawing.Size(224, 16)
        Me.lblSendAddress.TabIndex = 190
        Me.lblSendAddress.Text = "Send Address"
        '
        'txtSendAddress
        '
        Me.txtSendAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSendAddress.Location = New System.Drawing.Point(248, 144)
        Me.txtSendAddress.MaxLength = 1000
        Me.txtSendAddress.Multiline = True
        Me.txtSendAddress.Name = "txtSendAddress"
        Me.txtSendAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSendAddress.Size = New System.Drawing.Size(224, 96)
        Me.txtSendAddress.TabIndex = 6
        Me.txtSendAddress.Text = ""
        '
        'fcbSendAttention
        '
        Me.fcbSendAttention.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbSendAttention.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSendAttention.DisplayMember = "FullName"
        Me.fcbSendAttention.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbSendAttention.Location = New System.Drawing.Point(248, 104)
        Me.fcbSendAttention.Mandatory = False
        Me.fcbSendAttention.MaxDropDownItems = 20
        Me.fcbSendAttention.MaxLength = 100
        Me.fcbSendAttention.Name = "fcbSendAttention"
        Me.fcbSendAttention.Size = New System.Drawing.Size(224, 21)
        Me.fcbSendAttention.TabIndex = 5
        Me.fcbSendAttention.ValueMember = "PersonID"
        Me.fcbSendAttention.Word = Nothing
        '
        'lblSendAttention
        '
        Me.lblSendAttention.Location = New System.Drawing.Point(248, 88)
        Me.lblSendAttention.Name = "lblSendAttention"
        Me.lblSendAttention.Size = New System.Drawing.Size(224, 16)
        Me.lblSendAttention.TabIndex = 191
        Me.lblSendAttention.Text = "Send Attention"
        '
        'lblSendTo
        '
        Me.lblSendTo.Location = New System.Drawing.Point(248, 48)
        Me.lblSendTo.Name = "lblSendTo"
        Me.lblSendTo.Size = New System.Drawing.Size(224, 16)
        Me.lblSendTo.TabIndex = 195
        Me.lblSendTo.Text = "Send To"
        '
        'fcbSendCustomer
        '
        Me.fcbSendCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSendCustomer.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSendCustomer.DisplayMember = "CompanyNameBranch"
        Me.fcbSendCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbSendCustomer.Location = New System.Drawing.Point(248, 24)
        Me.fcbSendCustomer.Mandatory = True
        Me.fcbSendCustomer.MaxDropDownItems = 20
        Me.fcbSendCustomer.MaxLength = 205
        Me.fcbSendCustomer.Name = "fcbSendCustomer"
        Me.fcbSendCustomer.Size = New System.Drawing.Size(224, 21)
        Me.fcbSendCustomer.TabIndex = 3
        Me.fcbSendCustomer.ValueMember = "CustomerID"
        Me.fcbSendCustomer.Word = Nothing
        '
        'fcbSaleAttention
        '
        Me.fcbSaleAttention.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbSaleAttention.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSaleAttention.DisplayMember = "FullName"
        Me.fcbSaleAttention.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbSaleAttention.Location = New System.Drawing.Point(8, 104)
        Me.fcbSaleAttention.Mandatory = False
        Me.fcbSaleAttention.MaxDropDownItems = 20
        Me.fcbSaleAttention.MaxLength = 100
        Me.fcbSaleAttention.Name = "fcbSaleAttention"
        Me.fcbSaleAttention.Size = New System.Drawing.Size(224, 21)
        Me.fcbSaleAttention.TabIndex = 1
        Me.fcbSaleAttention.ValueMember = "PersonID"
        Me.fcbSaleAttention.Word = Nothing
        '
        'lblSaleAttention
        '
        Me.lblSaleAttention.Location = New System.Drawing.Point(8, 88)
        Me.lblSaleAttention.Name = "lblSaleAttention"
        Me.lblSaleAttention.Size = New System.Drawing.Size(224, 16)
        Me.lblSaleAttention.TabIndex = 166
        Me.lblSaleAttention.Text = "Sold Attention"
        '
        'lblSaleAddress
        '
        Me.lblSaleAddress.Location = New System.Drawing.Point(8, 128)
        Me.lblSaleAddress.Name = "lblSaleAddress"
        Me.lblSaleAddress.Size = New System.Drawing.Size(224, 16)
        Me.lblSaleAddress.TabIndex = 194
        Me.lblSaleAddress.Text = "Sold Address"
        '
        'txtSaleAddress
        '
        Me.txtSaleAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSaleAddress.Location = New System.Drawing.Point(8, 144)
        Me.txtSaleAddress.MaxLength = 1000
        Me.txtSaleAddress.Multiline = True
        Me.txtSaleAddress.Name = "txtSaleAddress"
        Me.txtSaleAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSaleAddress.Size = New System.Drawing.Size(224, 96)
        Me.txtSaleAddress.TabIndex = 2
        Me.txtSaleAddress.Text = ""
        '
        'lblSaleTo
        '
        Me.lblSaleTo.Location = New System.Drawing.Point(8, 48)
        Me.lblSaleTo.Name = "lblSaleTo"
        Me.lblSaleTo.Size = New System.Drawing.Size(224, 16)
        Me.lblSaleTo.TabIndex = 158
        Me.lblSaleTo.Text = "Sold To"
        '
        'numSaleSurcharge
        '
        Me.numSaleSurcharge.AllowZero = True
        Me.numSaleSurcharge.BackColor = System.Drawing.SystemColors.Window
        Me.numSaleSurcharge.Digit = Nothing
        Me.numSaleSurcharge.Location = New System.Drawing.Point(8, 224)
        Me.numSaleSurcharge.Mandatory = False
        Me.numSaleSurcharge.MaxLength = 21
        Me.numSaleSurcharge.Name = "numSaleSurcharge"
        Me.numSaleSurcharge.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleSurcharge.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numSaleSurcharge.Size = New System.Drawing.Size(40, 20)
        Me.numSaleSurcharge.TabIndex = 9
        Me.numSaleSurcharge.TabStop = False
        Me.numSaleSurcharge.Text = "0"
        Me.numSaleSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSaleSurcharge.Visible = False
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(200, 16)
        Me.lblCategoryName.TabIndex = 100
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(200, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'grdProductPrice
        '
        Me.grdProductPrice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductPrice.CaptionText = "Product Price"
        Me.grdProductPrice.DataMember = ""
        Me.grdProductPrice.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductPrice.Location = New System.Drawing.Point(8, 40)
        Me.grdProductPrice.Name = "grdProductPrice"
        Me.grdProductPrice.ReadOnly = True
        Me.grdProductPrice.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.ProductPriceItem
        Me.grdProductPrice.Size = New System.Drawing.Size(496, 288)
        Me.grdProductPrice.SortBy = EagleControlLibrary.ProductPriceGrid.eSortOrder.PriceDateDescending
        Me.grdProductPrice.TabIndex = 0
        Me.grdProductPrice.TabStop = False
        '
        'gbxSaleItem
        '
        Me.gbxSaleItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleNote)
        Me.gbxSaleItem.Controls.Add(Me.txtSaleNote)
        Me.gbxSaleItem.Controls.Add(Me.lblProductStoreDate)
        Me.gbxSaleItem.Controls.Add(Me.dteProductStoreDate)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleExtended)
        Me.gbxSaleItem.Controls.Add(Me.numSaleExtended)
        Me.gbxSaleItem.Controls.Add(Me.nudSaleCharge)
        Me.gbxSaleItem.Controls.Add(Me.lblPercent01)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleDiscountSum)
        Me.gbxSaleItem.Controls.Add(Me.numSaleFee)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleFee)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleCharge)
        Me.gbxSaleItem.Controls.Add(Me.numSaleDiscountSum)
        Me.gbxSaleItem.Controls.Add(Me.chkShipFromStock)
        Me.gbxSaleItem.Controls.Add(Me.btnAdd)
        Me.gbxSaleItem.Controls.Add(Me.btnCorrect)
        Me.gbxSaleItem.Controls.Add(Me.btnDelete)
        Me.gbxSaleItem.Controls.Add(Me.lblSaleQuantity)
        Me.gbxSaleItem.Controls.Add(Me.numSaleQuantity)
        Me.gbxSaleItem.Controls.Add(Me.lblSalePrice)
        Me.gbxSaleItem.Controls.Add(Me.numSalePrice)
        Me.gbxSaleItem.Controls.Add(Me.numSaleSurcharge)
        Me.gbxSaleItem.Location = New System.Drawing.Point(672, 336)
        Me.gbxSaleItem.Name = "gbxSaleItem"
        Me.gbxSaleItem.Size = New System.Drawing.Size(328, 248)
        Me.gbxSaleItem.TabIndex = 4
        Me.gbxSaleItem.TabStop = False
        Me.gbxSaleItem.Text = "Sale Item"
        '
        'lblSaleNote
        '
        Me.lblSaleNote.Location = New System.Drawing.Point(88, 96)
        Me.lblSaleNote.Name = "lblSaleNote"
        Me.lblSaleNote.Size = New System.Drawing.Size(232, 16)
        Me.lblSaleNote.TabIndex = 167
        Me.lblSaleNote.Text = "Note"
        '
        'txtSaleNote
        '
        Me.txtSaleNote.Location = New System.Drawing.Point(88, 112)
        Me.txtSaleNote.MaxLength = 1000
        Me.txtSaleNote.Multiline = True
        Me.txtSaleNote.Name = "txtSaleNote"
        Me.txtSaleNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSaleNote.Size = New System.Drawing.Size(232, 96)
        Me.txtSaleNote.TabIndex = 6
        Me.txtSaleNote.Text = ""
        '
        'lblProductStoreDate
        '
        Me.lblProductStoreDate.Location = New System.Drawing.Point(8, 56)
        Me.lblProductStoreDate.Name = "lblProductStoreDate"
        Me.lblProductStoreDate.Size = New System.Drawing.Size(88, 16)
        Me.lblProductStoreDate.TabIndex = 165
        Me.lblProductStoreDate.Text = "Store Date"
        '
        'dteProductStoreDate
        '
        Me.dteProductStoreDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteProductStoreDate.Location = New System.Drawing.Point(8, 72)
        Me.dteProductStoreDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteProductStoreDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteProductStoreDate.Name = "dteProductStoreDate"
        Me.dteProductStoreDate.Size = New System.Drawing.Size(88, 20)
        Me.dteProductStoreDate.TabIndex = 4
        '
        'lblSaleExtended
        '
        Me.lblSaleExtended.Location = New System.Drawing.Point(104, 56)
        Me.lblSaleExtended.Name = "lblSaleExtended"
        Me.lblSaleExtended.Size = New System.Drawing.Size(104, 16)
        Me.lblSaleExtended.TabIndex = 163
        Me.lblSaleExtended.Text = "Extended"
        '
        'numSaleExtended
        '
        Me.numSaleExtended.AllowZero = True
        Me.numSaleExtended.BackColor = System.Drawing.SystemColors.Control
        Me.numSaleExtended.Digit = Nothing
        Me.numSaleExtended.Location = New System.Drawing.Point(104, 72)
        Me.numSaleExtended.Mandatory = False
        Me.numSaleExtended.MaxLength = 21
        Me.numSaleExtended.Name = "numSaleExtended"
        Me.numSaleExtended.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleExtended.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSaleExtended.ReadOnly = True
        Me.numSaleExtended.Size = New System.Drawing.Size(104, 20)
        Me.numSaleExtended.TabIndex = 162
        Me.numSaleExtended.TabStop = False
        Me.numSaleExtended.Text = ""
        Me.numSaleExtended.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSaleCharge
        '
        Me.nudSaleCharge.AllowZero = True
        Me.nudSaleCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudSaleCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSaleCharge.Location = New System.Drawing.Point(248, 32)
        Me.nudSaleCharge.Mandatory = False
        Me.nudSaleCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudSaleCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudSaleCharge.Name = "nudSaleCharge"
        Me.nudSaleCharge.Size = New System.Drawing.Size(56, 20)
        Me.nudSaleCharge.TabIndex = 3
        Me.nudSaleCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSaleCharge.ThousandsSeparator = True
        '
        'lblPercent01
        '
        Me.lblPercent01.Location = New System.Drawing.Point(304, 32)
        Me.lblPercent01.Name = "lblPercent01"
        Me.lblPercent01.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent01.TabIndex = 160
        Me.lblPercent01.Text = "%"
        '
        'lblSaleDiscountSum
        '
        Me.lblSaleDiscountSum.Location = New System.Drawing.Point(216, 56)
        Me.lblSaleDiscountSum.Name = "lblSaleDiscountSum"
        Me.lblSaleDiscountSum.Size = New System.Drawing.Size(104, 16)
        Me.lblSaleDiscountSum.TabIndex = 159
        Me.lblSaleDiscountSum.Text = "Gross"
        '
        'numSaleFee
        '
        Me.numSaleFee.AllowZero = True
        Me.numSaleFee.BackColor = System.Drawing.SystemColors.Window
        Me.numSaleFee.Digit = Nothing
        Me.numSaleFee.Location = New System.Drawing.Point(168, 32)
        Me.numSaleFee.Mandatory = False
        Me.numSaleFee.MaxLength = 21
        Me.numSaleFee.Name = "numSaleFee"
        Me.numSaleFee.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleFee.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numSaleFee.Size = New System.Drawing.Size(72, 20)
        Me.numSaleFee.TabIndex = 2
        Me.numSaleFee.Text = "0"
        Me.numSaleFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSaleFee
        '
        Me.lblSaleFee.Location = New System.Drawing.Point(168, 16)
        Me.lblSaleFee.Name = "lblSaleFee"
        Me.lblSaleFee.Size = New System.Drawing.Size(72, 16)
        Me.lblSaleFee.TabIndex = 156
        Me.lblSaleFee.Text = "Fee"
        '
        'lblSaleCharge
        '
        Me.lblSaleCharge.Location = New System.Drawing.Point(248, 16)
        Me.lblSaleCharge.Name = "lblSaleCharge"
        Me.lblSaleCharge.Size = New System.Drawing.Size(72, 16)
        Me.lblSaleCharge.TabIndex = 155
        Me.lblSaleCharge.Text = "Charge"
        '
        'numSaleDiscountSum
        '
        Me.numSaleDiscountSum.AllowZero = True
        Me.numSaleDiscountSum.BackColor = System.Drawing.SystemColors.Control
        Me.numSaleDiscountSum.Digit = Nothing
        Me.numSaleDiscountSum.Location = New System.Drawing.Point(216, 72)
        Me.numSaleDiscountSum.Mandatory = False
        Me.numSaleDiscountSum.MaxLength = 21
        Me.numSaleDiscountSum.Name = "numSaleDiscountSum"
        Me.numSaleDiscountSum.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleDiscountSum.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSaleDiscountSum.ReadOnly = True
        Me.numSaleDiscountSum.Size = New System.Drawing.Size(104, 20)
        Me.numSaleDiscountSum.TabIndex = 151
        Me.numSaleDiscountSum.TabStop = False
        Me.numSaleDiscountSum.Text = ""
        Me.numSaleDiscountSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkShipFromStock
        '
        Me.chkShipFromStock.Location = New System.Drawing.Point(8, 104)
        Me.chkShipFromStock.Name = "chkShipFromStock"
        Me.chkShipFromStock.Size = New System.Drawing.Size(72, 40)
        Me.chkShipFromStock.TabIndex = 5
        Me.chkShipFromStock.Text = "Ship From Stock"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 216)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 216)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 8
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 216)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Delete"
        '
        'lblSaleQuantity
        '
        Me.lblSaleQuantity.Location = New System.Drawing.Point(8, 16)
        Me.lblSaleQuantity.Name = "lblSaleQuantity"
        Me.lblSaleQuantity.Size = New System.Drawing.Size(72, 16)
        Me.lblSaleQuantity.TabIndex = 106
        Me.lblSaleQuantity.Text = "Sale Quantity"
        '
        'numSaleQuantity
        '
        Me.numSaleQuantity.AllowZero = False
        Me.numSaleQuantity.BackColor = System.Drawing.Color.LightYellow
        Me.numSaleQuantity.Digit = Nothing
        Me.numSaleQuantity.Location = New System.Drawing.Point(8, 32)
        Me.numSaleQuantity.Mandatory = True
        Me.numSaleQuantity.MaxLength = 21
        Me.numSaleQuantity.Name = "numSaleQuantity"
        Me.numSaleQuantity.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSaleQuantity.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSaleQuantity.Size = New System.Drawing.Size(72, 20)
        Me.numSaleQuantity.TabIndex = 0
        Me.numSaleQuantity.Text = "1"
        Me.numSaleQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSalePrice
        '
        Me.lblSalePrice.Location = New System.Drawing.Point(88, 16)
        Me.lblSalePrice.Name = "lblSalePrice"
        Me.lblSalePrice.Size = New System.Drawing.Size(72, 16)
        Me.lblSalePrice.TabIndex = 104
        Me.lblSalePrice.Text = "Price"
        '
        'numSalePrice
        '
        Me.numSalePrice.AllowZero = True
        Me.numSalePrice.BackColor = System.Drawing.Color.LightYellow
        Me.numSalePrice.Digit = Nothing
        Me.numSalePrice.Location = New System.Drawing.Point(88, 32)
        Me.numSalePrice.Mandatory = True
        Me.numSalePrice.MaxLength = 21
        Me.numSalePrice.Name = "numSalePrice"
        Me.numSalePrice.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numSalePrice.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numSalePrice.Size = New System.Drawing.Size(72, 20)
        Me.numSalePrice.TabIndex = 1
        Me.numSalePrice.Text = "0"
        Me.numSalePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(920, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'grdProductSale
        '
        Me.grdProductSale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductSale.CaptionText = "Sale"
        Me.grdProductSale.DataMember = ""
        Me.grdProductSale.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductSale.Location = New System.Drawing.Point(8, 328)
        Me.grdProductSale.Name = "grdProductSale"
        Me.grdProductSale.ReadOnly = True
        Me.grdProductSale.ShowColumn = EagleControlLibrary.ProductSaleGrid.eGridStyle.ProductSaleItem
        Me.grdProductSale.Size = New System.Drawing.Size(656, 272)
        Me.grdProductSale.SortBy = EagleControlLibrary.ProductSaleGrid.eSortOrder.ItemDescending
        Me.grdProductSale.TabIndex = 3
        Me.grdProductSale.TabStop = False
        '
        'barInfo
        '
        Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlProductNameNo, Me.pnlUnit, Me.pnlCurrency})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(920, 22)
        Me.barInfo.TabIndex = 2
        Me.barInfo.Text = "Info"
        '
        'pnlProductNameNo
        '
        Me.pnlProductNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlProductNameNo.Width = 884
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlCurrency.Width = 10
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
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(216, 0)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(128, 16)
        Me.lblSearchProductNameNo.TabIndex = 179
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(216, 16)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(128, 20)
        Me.txtSearchProductNameNo.TabIndex = 1
        Me.txtSearchProductNameNo.Text = ""
        '
        'chkCustomerOffer
        '
        Me.chkCustomerOffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCustomerOffer.Location = New System.Drawing.Point(352, 16)
        Me.chkCustomerOffer.Name = "chkCustomerOffer"
        Me.chkCustomerOffer.Size = New System.Drawing.Size(144, 16)
        Me.chkCustomerOffer.TabIndex = 2
        Me.chkCustomerOffer.Text = "Customer Offer"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(672, 584)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
        Me.lnkTutorial.TabIndex = 180
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmProductSale
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.chkCustomerOffer)
        Me.Controls.Add(Me.lblSearchProductNameNo)
        Me.Controls.Add(Me.txtSearchProductNameNo)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.gbxSaleItem)
        Me.Controls.Add(Me.gbxSale)
        Me.Controls.Add(Me.grdProductSale)
        Me.Controls.Add(Me.grdProductPrice)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductSale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Sale"
        Me.gbxSale.ResumeLayout(False)
        Me.tbcProductSale.ResumeLayout(False)
        Me.tabParticular.ResumeLayout(False)
        CType(Me.nudSaleDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSaleGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSaleTax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAddress.ResumeLayout(False)
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSaleItem.ResumeLayout(False)
        CType(Me.nudSaleCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProductSale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
