Partial Public Class frmProductOffer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbxOffer = New System.Windows.Forms.GroupBox
        Me.btnEditCompany = New System.Windows.Forms.Button
        Me.fcbOfferAttention = New EagleControlLibrary.FieldComboBox
        Me.nudOfferGST = New RalleTro.NumberUpDown
        Me.nudOfferTax = New RalleTro.NumberUpDown
        Me.lblOfferAttention = New System.Windows.Forms.Label
        Me.fcbOfferNo = New EagleControlLibrary.FieldComboBox
        Me.lblOfferRemark = New System.Windows.Forms.Label
        Me.lblValidDay = New System.Windows.Forms.Label
        Me.lblDeliveryVia = New System.Windows.Forms.Label
        Me.fcbShipMethod = New EagleControlLibrary.FieldComboBox
        Me.fcbCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblOfferTo = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblOfferNo = New System.Windows.Forms.Label
        Me.lblOfferDate = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.dteOfferDate = New System.Windows.Forms.DateTimePicker
        Me.txtOfferRemark = New System.Windows.Forms.TextBox
        Me.chkStandardPrice = New System.Windows.Forms.CheckBox
        Me.lblOfferGST = New System.Windows.Forms.Label
        Me.lblOfferTax = New System.Windows.Forms.Label
        Me.fcbPaymentMode = New EagleControlLibrary.FieldComboBox
        Me.lblPaymentMode = New System.Windows.Forms.Label
        Me.nudOfferValid = New RalleTro.NumberUpDown
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblPercent = New System.Windows.Forms.Label
        Me.lblPercent01 = New System.Windows.Forms.Label
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.grdProduct = New EagleControlLibrary.ProductGrid
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.gbxUnitPrice = New System.Windows.Forms.GroupBox
        Me.lblPercent03 = New System.Windows.Forms.Label
        Me.lblPercent02 = New System.Windows.Forms.Label
        Me.lblPriceNote = New System.Windows.Forms.Label
        Me.txtPriceNote = New System.Windows.Forms.TextBox
        Me.nudProductTolerance = New RalleTro.NumberUpDown
        Me.nudDeliveryIn = New RalleTro.NumberUpDown
        Me.nudProductCharge = New RalleTro.NumberUpDown
        Me.lblPreGST = New System.Windows.Forms.Label
        Me.lblPriceWEFrom = New System.Windows.Forms.Label
        Me.dtePriceWEFrom = New System.Windows.Forms.DateTimePicker
        Me.lblProductTolerance = New System.Windows.Forms.Label
        Me.numProductFee = New RalleTro.NumberBox
        Me.lblProductFee = New System.Windows.Forms.Label
        Me.lblProductCharge = New System.Windows.Forms.Label
        Me.lblDeliveryIn = New System.Windows.Forms.Label
        Me.lblProductMOQ = New System.Windows.Forms.Label
        Me.numMOQ = New RalleTro.NumberBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.numPrice = New RalleTro.NumberBox
        Me.lblPrice = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grdProductPrice = New EagleControlLibrary.ProductPriceGrid
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlProductNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel
        Me.pnlPriceRange = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.pnlOfferValidTill = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.btnEditProduct = New System.Windows.Forms.Button
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.gbxOffer.SuspendLayout()
        CType(Me.nudOfferGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOfferTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOfferValid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxUnitPrice.SuspendLayout()
        CType(Me.nudProductTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeliveryIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudProductCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlPriceRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlOfferValidTill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxOffer
        '
        Me.gbxOffer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxOffer.Controls.Add(Me.btnEditCompany)
        Me.gbxOffer.Controls.Add(Me.fcbOfferAttention)
        Me.gbxOffer.Controls.Add(Me.nudOfferGST)
        Me.gbxOffer.Controls.Add(Me.nudOfferTax)
        Me.gbxOffer.Controls.Add(Me.lblOfferAttention)
        Me.gbxOffer.Controls.Add(Me.fcbOfferNo)
        Me.gbxOffer.Controls.Add(Me.lblOfferRemark)
        Me.gbxOffer.Controls.Add(Me.lblValidDay)
        Me.gbxOffer.Controls.Add(Me.lblDeliveryVia)
        Me.gbxOffer.Controls.Add(Me.fcbShipMethod)
        Me.gbxOffer.Controls.Add(Me.fcbCustomer)
        Me.gbxOffer.Controls.Add(Me.lblOfferTo)
        Me.gbxOffer.Controls.Add(Me.btnNext)
        Me.gbxOffer.Controls.Add(Me.lblOfferNo)
        Me.gbxOffer.Controls.Add(Me.lblOfferDate)
        Me.gbxOffer.Controls.Add(Me.btnUpdate)
        Me.gbxOffer.Controls.Add(Me.btnNew)
        Me.gbxOffer.Controls.Add(Me.btnRemove)
        Me.gbxOffer.Controls.Add(Me.dteOfferDate)
        Me.gbxOffer.Controls.Add(Me.txtOfferRemark)
        Me.gbxOffer.Controls.Add(Me.chkStandardPrice)
        Me.gbxOffer.Controls.Add(Me.lblOfferGST)
        Me.gbxOffer.Controls.Add(Me.lblOfferTax)
        Me.gbxOffer.Controls.Add(Me.fcbPaymentMode)
        Me.gbxOffer.Controls.Add(Me.lblPaymentMode)
        Me.gbxOffer.Controls.Add(Me.nudOfferValid)
        Me.gbxOffer.Controls.Add(Me.btnPrint)
        Me.gbxOffer.Controls.Add(Me.lblPercent)
        Me.gbxOffer.Controls.Add(Me.lblPercent01)
        Me.gbxOffer.Controls.Add(Me.fcbFieldWithCustomer)
        Me.gbxOffer.Controls.Add(Me.lblFieldName)
        Me.gbxOffer.Location = New System.Drawing.Point(512, 0)
        Me.gbxOffer.Name = "gbxOffer"
        Me.gbxOffer.Size = New System.Drawing.Size(488, 296)
        Me.gbxOffer.TabIndex = 3
        Me.gbxOffer.TabStop = False
        Me.gbxOffer.Text = "Offer"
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
        'fcbOfferAttention
        '
        Me.fcbOfferAttention.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbOfferAttention.BackColor = System.Drawing.SystemColors.Window
        Me.fcbOfferAttention.DisplayMember = "FullName"
        Me.fcbOfferAttention.ForeColor = System.Drawing.Color.DimGray
        Me.fcbOfferAttention.Location = New System.Drawing.Point(8, 152)
        Me.fcbOfferAttention.Mandatory = False
        Me.fcbOfferAttention.MaxDropDownItems = 20
        Me.fcbOfferAttention.MaxLength = 100
        Me.fcbOfferAttention.Name = "fcbOfferAttention"
        Me.fcbOfferAttention.Size = New System.Drawing.Size(472, 21)
        Me.fcbOfferAttention.TabIndex = 11
        Me.fcbOfferAttention.ValueMember = "PersonID"
        Me.fcbOfferAttention.Word = Nothing
        '
        'nudOfferGST
        '
        Me.nudOfferGST.AllowZero = True
        Me.nudOfferGST.BackColor = System.Drawing.SystemColors.Window
        Me.nudOfferGST.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudOfferGST.Location = New System.Drawing.Point(408, 72)
        Me.nudOfferGST.Mandatory = False
        Me.nudOfferGST.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudOfferGST.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudOfferGST.Name = "nudOfferGST"
        Me.nudOfferGST.Size = New System.Drawing.Size(56, 20)
        Me.nudOfferGST.TabIndex = 7
        Me.nudOfferGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOfferGST.ThousandsSeparator = True
        '
        'nudOfferTax
        '
        Me.nudOfferTax.AllowZero = True
        Me.nudOfferTax.BackColor = System.Drawing.SystemColors.Window
        Me.nudOfferTax.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudOfferTax.Location = New System.Drawing.Point(328, 72)
        Me.nudOfferTax.Mandatory = False
        Me.nudOfferTax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudOfferTax.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudOfferTax.Name = "nudOfferTax"
        Me.nudOfferTax.Size = New System.Drawing.Size(56, 20)
        Me.nudOfferTax.TabIndex = 6
        Me.nudOfferTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOfferTax.ThousandsSeparator = True
        '
        'lblOfferAttention
        '
        Me.lblOfferAttention.Location = New System.Drawing.Point(8, 136)
        Me.lblOfferAttention.Name = "lblOfferAttention"
        Me.lblOfferAttention.Size = New System.Drawing.Size(472, 16)
        Me.lblOfferAttention.TabIndex = 138
        Me.lblOfferAttention.Text = "Offer Attention"
        '
        'fcbOfferNo
        '
        Me.fcbOfferNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbOfferNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbOfferNo.DisplayMember = "OfferNo"
        Me.fcbOfferNo.ForeColor = System.Drawing.Color.Gray
        Me.fcbOfferNo.Location = New System.Drawing.Point(8, 72)
        Me.fcbOfferNo.Mandatory = True
        Me.fcbOfferNo.MaxDropDownItems = 20
        Me.fcbOfferNo.MaxLength = 15
        Me.fcbOfferNo.Name = "fcbOfferNo"
        Me.fcbOfferNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbOfferNo.TabIndex = 3
        Me.fcbOfferNo.ValueMember = "OfferID"
        Me.fcbOfferNo.Word = Nothing
        '
        'lblOfferRemark
        '
        Me.lblOfferRemark.Location = New System.Drawing.Point(8, 176)
        Me.lblOfferRemark.Name = "lblOfferRemark"
        Me.lblOfferRemark.Size = New System.Drawing.Size(464, 16)
        Me.lblOfferRemark.TabIndex = 116
        Me.lblOfferRemark.Text = "Remark"
        '
        'lblValidDay
        '
        Me.lblValidDay.Location = New System.Drawing.Point(264, 56)
        Me.lblValidDay.Name = "lblValidDay"
        Me.lblValidDay.Size = New System.Drawing.Size(64, 16)
        Me.lblValidDay.TabIndex = 115
        Me.lblValidDay.Text = "Valid (days)"
        '
        'lblDeliveryVia
        '
        Me.lblDeliveryVia.Location = New System.Drawing.Point(8, 96)
        Me.lblDeliveryVia.Name = "lblDeliveryVia"
        Me.lblDeliveryVia.Size = New System.Drawing.Size(152, 16)
        Me.lblDeliveryVia.TabIndex = 105
        Me.lblDeliveryVia.Text = "Delivery Via"
        '
        'fcbShipMethod
        '
        Me.fcbShipMethod.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbShipMethod.BackColor = System.Drawing.SystemColors.Window
        Me.fcbShipMethod.DisplayMember = "ShipMethod"
        Me.fcbShipMethod.ForeColor = System.Drawing.Color.Gray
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
        'fcbCustomer
        '
        Me.fcbCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCustomer.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCustomer.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbCustomer.Location = New System.Drawing.Point(8, 32)
        Me.fcbCustomer.Mandatory = True
        Me.fcbCustomer.MaxDropDownItems = 20
        Me.fcbCustomer.MaxLength = 205
        Me.fcbCustomer.Name = "fcbCustomer"
        Me.fcbCustomer.Size = New System.Drawing.Size(272, 21)
        Me.fcbCustomer.TabIndex = 0
        Me.fcbCustomer.ValueMember = "CustomerID"
        Me.fcbCustomer.Word = Nothing
        '
        'lblOfferTo
        '
        Me.lblOfferTo.Location = New System.Drawing.Point(8, 16)
        Me.lblOfferTo.Name = "lblOfferTo"
        Me.lblOfferTo.Size = New System.Drawing.Size(272, 16)
        Me.lblOfferTo.TabIndex = 99
        Me.lblOfferTo.Text = "Offer To"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(88, 264)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 13
        Me.btnNext.Text = "Nex&t"
        '
        'lblOfferNo
        '
        Me.lblOfferNo.Location = New System.Drawing.Point(8, 56)
        Me.lblOfferNo.Name = "lblOfferNo"
        Me.lblOfferNo.Size = New System.Drawing.Size(152, 16)
        Me.lblOfferNo.TabIndex = 31
        Me.lblOfferNo.Text = "Offer No"
        '
        'lblOfferDate
        '
        Me.lblOfferDate.Location = New System.Drawing.Point(168, 56)
        Me.lblOfferDate.Name = "lblOfferDate"
        Me.lblOfferDate.Size = New System.Drawing.Size(88, 16)
        Me.lblOfferDate.TabIndex = 30
        Me.lblOfferDate.Text = "Offer Date"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(328, 264)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 16
        Me.btnUpdate.Text = "&Update"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(248, 264)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 24)
        Me.btnNew.TabIndex = 15
        Me.btnNew.Text = "&New"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(408, 264)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 17
        Me.btnRemove.Text = "Re&move"
        '
        'dteOfferDate
        '
        Me.dteOfferDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteOfferDate.Location = New System.Drawing.Point(168, 72)
        Me.dteOfferDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteOfferDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteOfferDate.Name = "dteOfferDate"
        Me.dteOfferDate.Size = New System.Drawing.Size(88, 20)
        Me.dteOfferDate.TabIndex = 4
        '
        'txtOfferRemark
        '
        Me.txtOfferRemark.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOfferRemark.Location = New System.Drawing.Point(8, 192)
        Me.txtOfferRemark.MaxLength = 1000
        Me.txtOfferRemark.Multiline = True
        Me.txtOfferRemark.Name = "txtOfferRemark"
        Me.txtOfferRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOfferRemark.Size = New System.Drawing.Size(472, 64)
        Me.txtOfferRemark.TabIndex = 12
        Me.txtOfferRemark.Text = ""
        '
        'chkStandardPrice
        '
        Me.chkStandardPrice.Location = New System.Drawing.Point(336, 112)
        Me.chkStandardPrice.Name = "chkStandardPrice"
        Me.chkStandardPrice.Size = New System.Drawing.Size(104, 16)
        Me.chkStandardPrice.TabIndex = 10
        Me.chkStandardPrice.Text = "Standard Price"
        '
        'lblOfferGST
        '
        Me.lblOfferGST.Location = New System.Drawing.Point(408, 56)
        Me.lblOfferGST.Name = "lblOfferGST"
        Me.lblOfferGST.Size = New System.Drawing.Size(72, 16)
        Me.lblOfferGST.TabIndex = 112
        Me.lblOfferGST.Text = "GST"
        '
        'lblOfferTax
        '
        Me.lblOfferTax.Location = New System.Drawing.Point(328, 56)
        Me.lblOfferTax.Name = "lblOfferTax"
        Me.lblOfferTax.Size = New System.Drawing.Size(64, 16)
        Me.lblOfferTax.TabIndex = 127
        Me.lblOfferTax.Text = "Tax"
        '
        'fcbPaymentMode
        '
        Me.fcbPaymentMode.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbPaymentMode.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPaymentMode.DisplayMember = "PaymentMode"
        Me.fcbPaymentMode.ForeColor = System.Drawing.Color.Gray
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
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(168, 96)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(152, 16)
        Me.lblPaymentMode.TabIndex = 117
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'nudOfferValid
        '
        Me.nudOfferValid.AllowZero = True
        Me.nudOfferValid.BackColor = System.Drawing.SystemColors.Window
        Me.nudOfferValid.Increment = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudOfferValid.Location = New System.Drawing.Point(264, 72)
        Me.nudOfferValid.Mandatory = False
        Me.nudOfferValid.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudOfferValid.Name = "nudOfferValid"
        Me.nudOfferValid.Size = New System.Drawing.Size(56, 20)
        Me.nudOfferValid.TabIndex = 5
        Me.nudOfferValid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudOfferValid.ThousandsSeparator = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(168, 264)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 14
        Me.btnPrint.Text = "&Print"
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(384, 72)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent.TabIndex = 130
        Me.lblPercent.Text = "%"
        '
        'lblPercent01
        '
        Me.lblPercent01.Location = New System.Drawing.Point(464, 72)
        Me.lblPercent01.Name = "lblPercent01"
        Me.lblPercent01.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent01.TabIndex = 134
        Me.lblPercent01.Text = "%"
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(328, 32)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(152, 21)
        Me.fcbFieldWithCustomer.TabIndex = 2
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(328, 16)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(152, 16)
        Me.lblFieldName.TabIndex = 32
        Me.lblFieldName.Text = "Field"
        '
        'grdProduct
        '
        Me.grdProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProduct.CaptionText = "Product"
        Me.grdProduct.DataMember = ""
        Me.grdProduct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProduct.Location = New System.Drawing.Point(8, 40)
        Me.grdProduct.Name = "grdProduct"
        Me.grdProduct.ReadOnly = True
        Me.grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.NotCreated
        Me.grdProduct.Size = New System.Drawing.Size(496, 256)
        Me.grdProduct.SortBy = EagleControlLibrary.ProductGrid.eSortOrder.CreatedDate
        Me.grdProduct.TabIndex = 41
        Me.grdProduct.TabStop = False
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(248, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(248, 16)
        Me.lblCategoryName.TabIndex = 0
        Me.lblCategoryName.Text = "Category"
        '
        'gbxUnitPrice
        '
        Me.gbxUnitPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxUnitPrice.Controls.Add(Me.lblPercent03)
        Me.gbxUnitPrice.Controls.Add(Me.lblPercent02)
        Me.gbxUnitPrice.Controls.Add(Me.lblPriceNote)
        Me.gbxUnitPrice.Controls.Add(Me.txtPriceNote)
        Me.gbxUnitPrice.Controls.Add(Me.nudProductTolerance)
        Me.gbxUnitPrice.Controls.Add(Me.nudDeliveryIn)
        Me.gbxUnitPrice.Controls.Add(Me.nudProductCharge)
        Me.gbxUnitPrice.Controls.Add(Me.lblPreGST)
        Me.gbxUnitPrice.Controls.Add(Me.lblPriceWEFrom)
        Me.gbxUnitPrice.Controls.Add(Me.dtePriceWEFrom)
        Me.gbxUnitPrice.Controls.Add(Me.lblProductTolerance)
        Me.gbxUnitPrice.Controls.Add(Me.numProductFee)
        Me.gbxUnitPrice.Controls.Add(Me.lblProductFee)
        Me.gbxUnitPrice.Controls.Add(Me.lblProductCharge)
        Me.gbxUnitPrice.Controls.Add(Me.lblDeliveryIn)
        Me.gbxUnitPrice.Controls.Add(Me.lblProductMOQ)
        Me.gbxUnitPrice.Controls.Add(Me.numMOQ)
        Me.gbxUnitPrice.Controls.Add(Me.btnImport)
        Me.gbxUnitPrice.Controls.Add(Me.numPrice)
        Me.gbxUnitPrice.Controls.Add(Me.lblPrice)
        Me.gbxUnitPrice.Controls.Add(Me.btnAdd)
        Me.gbxUnitPrice.Controls.Add(Me.btnCorrect)
        Me.gbxUnitPrice.Controls.Add(Me.btnDelete)
        Me.gbxUnitPrice.Location = New System.Drawing.Point(672, 296)
        Me.gbxUnitPrice.Name = "gbxUnitPrice"
        Me.gbxUnitPrice.Size = New System.Drawing.Size(328, 288)
        Me.gbxUnitPrice.TabIndex = 4
        Me.gbxUnitPrice.TabStop = False
        Me.gbxUnitPrice.Text = "Unit Price"
        '
        'lblPercent03
        '
        Me.lblPercent03.Location = New System.Drawing.Point(304, 72)
        Me.lblPercent03.Name = "lblPercent03"
        Me.lblPercent03.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent03.TabIndex = 147
        Me.lblPercent03.Text = "%"
        '
        'lblPercent02
        '
        Me.lblPercent02.Location = New System.Drawing.Point(224, 72)
        Me.lblPercent02.Name = "lblPercent02"
        Me.lblPercent02.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent02.TabIndex = 4
        Me.lblPercent02.Text = "%"
        '
        'lblPriceNote
        '
        Me.lblPriceNote.Location = New System.Drawing.Point(8, 136)
        Me.lblPriceNote.Name = "lblPriceNote"
        Me.lblPriceNote.Size = New System.Drawing.Size(312, 16)
        Me.lblPriceNote.TabIndex = 145
        Me.lblPriceNote.Text = "Note"
        '
        'txtPriceNote
        '
        Me.txtPriceNote.Location = New System.Drawing.Point(8, 152)
        Me.txtPriceNote.MaxLength = 1000
        Me.txtPriceNote.Multiline = True
        Me.txtPriceNote.Name = "txtPriceNote"
        Me.txtPriceNote.Size = New System.Drawing.Size(312, 96)
        Me.txtPriceNote.TabIndex = 7
        Me.txtPriceNote.Text = ""
        '
        'nudProductTolerance
        '
        Me.nudProductTolerance.AllowZero = True
        Me.nudProductTolerance.BackColor = System.Drawing.SystemColors.Window
        Me.nudProductTolerance.DecimalPlaces = 1
        Me.nudProductTolerance.Location = New System.Drawing.Point(248, 72)
        Me.nudProductTolerance.Mandatory = False
        Me.nudProductTolerance.Name = "nudProductTolerance"
        Me.nudProductTolerance.Size = New System.Drawing.Size(56, 20)
        Me.nudProductTolerance.TabIndex = 5
        Me.nudProductTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudProductTolerance.ThousandsSeparator = True
        '
        'nudDeliveryIn
        '
        Me.nudDeliveryIn.AllowZero = True
        Me.nudDeliveryIn.BackColor = System.Drawing.SystemColors.Window
        Me.nudDeliveryIn.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDeliveryIn.Location = New System.Drawing.Point(8, 72)
        Me.nudDeliveryIn.Mandatory = False
        Me.nudDeliveryIn.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudDeliveryIn.Name = "nudDeliveryIn"
        Me.nudDeliveryIn.Size = New System.Drawing.Size(72, 20)
        Me.nudDeliveryIn.TabIndex = 2
        Me.nudDeliveryIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDeliveryIn.ThousandsSeparator = True
        '
        'nudProductCharge
        '
        Me.nudProductCharge.AllowZero = True
        Me.nudProductCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudProductCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudProductCharge.Location = New System.Drawing.Point(168, 72)
        Me.nudProductCharge.Mandatory = False
        Me.nudProductCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudProductCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudProductCharge.Name = "nudProductCharge"
        Me.nudProductCharge.Size = New System.Drawing.Size(56, 20)
        Me.nudProductCharge.TabIndex = 4
        Me.nudProductCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudProductCharge.ThousandsSeparator = True
        '
        'lblPreGST
        '
        Me.lblPreGST.Location = New System.Drawing.Point(152, 32)
        Me.lblPreGST.Name = "lblPreGST"
        Me.lblPreGST.Size = New System.Drawing.Size(64, 16)
        Me.lblPreGST.TabIndex = 135
        Me.lblPreGST.Text = "pre-GST"
        '
        'lblPriceWEFrom
        '
        Me.lblPriceWEFrom.Location = New System.Drawing.Point(232, 16)
        Me.lblPriceWEFrom.Name = "lblPriceWEFrom"
        Me.lblPriceWEFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblPriceWEFrom.TabIndex = 129
        Me.lblPriceWEFrom.Text = "Effective Date"
        '
        'dtePriceWEFrom
        '
        Me.dtePriceWEFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtePriceWEFrom.Location = New System.Drawing.Point(232, 32)
        Me.dtePriceWEFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dtePriceWEFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dtePriceWEFrom.Name = "dtePriceWEFrom"
        Me.dtePriceWEFrom.Size = New System.Drawing.Size(88, 20)
        Me.dtePriceWEFrom.TabIndex = 1
        '
        'lblProductTolerance
        '
        Me.lblProductTolerance.Location = New System.Drawing.Point(248, 56)
        Me.lblProductTolerance.Name = "lblProductTolerance"
        Me.lblProductTolerance.Size = New System.Drawing.Size(72, 16)
        Me.lblProductTolerance.TabIndex = 127
        Me.lblProductTolerance.Text = "Tolerance"
        '
        'numProductFee
        '
        Me.numProductFee.AllowZero = True
        Me.numProductFee.BackColor = System.Drawing.SystemColors.Window
        Me.numProductFee.Digit = Nothing
        Me.numProductFee.Location = New System.Drawing.Point(88, 72)
        Me.numProductFee.Mandatory = False
        Me.numProductFee.MaxLength = 21
        Me.numProductFee.Name = "numProductFee"
        Me.numProductFee.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductFee.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numProductFee.Size = New System.Drawing.Size(72, 20)
        Me.numProductFee.TabIndex = 3
        Me.numProductFee.Text = "0"
        Me.numProductFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProductFee
        '
        Me.lblProductFee.Location = New System.Drawing.Point(88, 56)
        Me.lblProductFee.Name = "lblProductFee"
        Me.lblProductFee.Size = New System.Drawing.Size(64, 16)
        Me.lblProductFee.TabIndex = 116
        Me.lblProductFee.Text = "Fee"
        '
        'lblProductCharge
        '
        Me.lblProductCharge.Location = New System.Drawing.Point(168, 56)
        Me.lblProductCharge.Name = "lblProductCharge"
        Me.lblProductCharge.Size = New System.Drawing.Size(72, 16)
        Me.lblProductCharge.TabIndex = 111
        Me.lblProductCharge.Text = "Charge"
        '
        'lblDeliveryIn
        '
        Me.lblDeliveryIn.Location = New System.Drawing.Point(8, 56)
        Me.lblDeliveryIn.Name = "lblDeliveryIn"
        Me.lblDeliveryIn.Size = New System.Drawing.Size(80, 16)
        Me.lblDeliveryIn.TabIndex = 44
        Me.lblDeliveryIn.Text = "Del. In (days)"
        '
        'lblProductMOQ
        '
        Me.lblProductMOQ.Location = New System.Drawing.Point(8, 96)
        Me.lblProductMOQ.Name = "lblProductMOQ"
        Me.lblProductMOQ.Size = New System.Drawing.Size(72, 16)
        Me.lblProductMOQ.TabIndex = 39
        Me.lblProductMOQ.Text = "MOQ"
        '
        'numMOQ
        '
        Me.numMOQ.AllowZero = False
        Me.numMOQ.BackColor = System.Drawing.SystemColors.Window
        Me.numMOQ.Digit = Nothing
        Me.numMOQ.Location = New System.Drawing.Point(8, 112)
        Me.numMOQ.Mandatory = False
        Me.numMOQ.MaxLength = 21
        Me.numMOQ.Name = "numMOQ"
        Me.numMOQ.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMOQ.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMOQ.Size = New System.Drawing.Size(72, 20)
        Me.numMOQ.TabIndex = 6
        Me.numMOQ.Text = "1"
        Me.numMOQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(8, 256)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 8
        Me.btnImport.Text = "&Import"
        '
        'numPrice
        '
        Me.numPrice.AllowZero = True
        Me.numPrice.BackColor = System.Drawing.Color.LightYellow
        Me.numPrice.Digit = Nothing
        Me.numPrice.Location = New System.Drawing.Point(8, 32)
        Me.numPrice.Mandatory = True
        Me.numPrice.MaxLength = 21
        Me.numPrice.Name = "numPrice"
        Me.numPrice.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numPrice.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPrice.Size = New System.Drawing.Size(144, 20)
        Me.numPrice.TabIndex = 0
        Me.numPrice.Text = "0"
        Me.numPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPrice
        '
        Me.lblPrice.Location = New System.Drawing.Point(8, 16)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(144, 16)
        Me.lblPrice.TabIndex = 27
        Me.lblPrice.Text = "Price"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 256)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 256)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 10
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 256)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "&Delete"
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
        'grdProductPrice
        '
        Me.grdProductPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductPrice.CaptionText = "Product Price"
        Me.grdProductPrice.DataMember = ""
        Me.grdProductPrice.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductPrice.Location = New System.Drawing.Point(8, 304)
        Me.grdProductPrice.Name = "grdProductPrice"
        Me.grdProductPrice.ReadOnly = True
        Me.grdProductPrice.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.Show
        Me.grdProductPrice.Size = New System.Drawing.Size(656, 296)
        Me.grdProductPrice.SortBy = EagleControlLibrary.ProductPriceGrid.eSortOrder.None
        Me.grdProductPrice.TabIndex = 35
        Me.grdProductPrice.TabStop = False
        '
        'barInfo
        '
        Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlProductNameNo, Me.pnlCurrency, Me.pnlPriceRange, Me.pnlUnit, Me.pnlOfferValidTill})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(920, 22)
        Me.barInfo.TabIndex = 28
        '
        'pnlProductNameNo
        '
        Me.pnlProductNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlProductNameNo.Width = 864
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlCurrency.Width = 10
        '
        'pnlPriceRange
        '
        Me.pnlPriceRange.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlPriceRange.Width = 10
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'pnlOfferValidTill
        '
        Me.pnlOfferValidTill.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlOfferValidTill.Width = 10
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
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(264, 0)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(160, 16)
        Me.lblSearchProductNameNo.TabIndex = 175
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(264, 16)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(160, 20)
        Me.txtSearchProductNameNo.TabIndex = 1
        Me.txtSearchProductNameNo.Text = ""
        '
        'btnEditProduct
        '
        Me.btnEditProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditProduct.Location = New System.Drawing.Point(432, 8)
        Me.btnEditProduct.Name = "btnEditProduct"
        Me.btnEditProduct.Size = New System.Drawing.Size(72, 24)
        Me.btnEditProduct.TabIndex = 2
        Me.btnEditProduct.Text = "Edit Prd."
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(672, 584)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
        Me.lnkTutorial.TabIndex = 139
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmProductOffer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnEditProduct)
        Me.Controls.Add(Me.lblSearchProductNameNo)
        Me.Controls.Add(Me.txtSearchProductNameNo)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.gbxUnitPrice)
        Me.Controls.Add(Me.gbxOffer)
        Me.Controls.Add(Me.grdProductPrice)
        Me.Controls.Add(Me.grdProduct)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lnkTutorial)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductOffer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Offer"
        Me.gbxOffer.ResumeLayout(False)
        CType(Me.nudOfferGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOfferTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOfferValid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxUnitPrice.ResumeLayout(False)
        CType(Me.nudProductTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeliveryIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudProductCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlPriceRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlOfferValidTill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
