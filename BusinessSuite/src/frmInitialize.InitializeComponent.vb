Partial Public Class frmInitialize
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbxAutoNumber = New System.Windows.Forms.GroupBox
        Me.lblApplyAllOrganization = New System.Windows.Forms.Label
        Me.chkAutoItemCode = New System.Windows.Forms.CheckBox
        Me.numDigitItemCode = New RalleTro.NumberBox
        Me.txtPrefixItemCode = New System.Windows.Forms.TextBox
        Me.lblItemCode = New System.Windows.Forms.Label
        Me.infPaymentVoucherOrgNo = New System.Windows.Forms.Label
        Me.numDigitPaymentVoucherNo = New RalleTro.NumberBox
        Me.txtPrefixPaymentVoucherNo = New System.Windows.Forms.TextBox
        Me.lblPaymentVoucherNo = New System.Windows.Forms.Label
        Me.infEmployeeOrgNo = New System.Windows.Forms.Label
        Me.infReceiptOrgNo = New System.Windows.Forms.Label
        Me.numDigitReceiptNo = New RalleTro.NumberBox
        Me.txtPrefixReceiptNo = New System.Windows.Forms.TextBox
        Me.lblReceiptNo = New System.Windows.Forms.Label
        Me.infSaleOrgNo = New System.Windows.Forms.Label
        Me.infInvoiceOrgNo = New System.Windows.Forms.Label
        Me.infDeliveryOrgNo = New System.Windows.Forms.Label
        Me.infPurchaseOrgNo = New System.Windows.Forms.Label
        Me.infOfferOrgNo = New System.Windows.Forms.Label
        Me.numDigitEmployeeNo = New RalleTro.NumberBox
        Me.txtPrefixEmployeeNo = New System.Windows.Forms.TextBox
        Me.lblEmployeeNo = New System.Windows.Forms.Label
        Me.numDigitSaleNo = New RalleTro.NumberBox
        Me.txtPrefixSaleNo = New System.Windows.Forms.TextBox
        Me.numDigitInvoiceNo = New RalleTro.NumberBox
        Me.txtPrefixInvoiceNo = New System.Windows.Forms.TextBox
        Me.lblInvoiceNo = New System.Windows.Forms.Label
        Me.numDigitDeliveryNo = New RalleTro.NumberBox
        Me.txtPrefixDeliveryNo = New System.Windows.Forms.TextBox
        Me.numDigitPurchaseNo = New RalleTro.NumberBox
        Me.txtPrefixPurchaseNo = New System.Windows.Forms.TextBox
        Me.lblPurchaseOrderNo = New System.Windows.Forms.Label
        Me.infKeyNumber = New System.Windows.Forms.Label
        Me.lbl1stNumber = New System.Windows.Forms.Label
        Me.lblPrefix = New System.Windows.Forms.Label
        Me.numDigitOfferNo = New RalleTro.NumberBox
        Me.txtPrefixOfferNo = New System.Windows.Forms.TextBox
        Me.lblSaleNo = New System.Windows.Forms.Label
        Me.lblDeliveryOrderNo = New System.Windows.Forms.Label
        Me.lblOfferNo = New System.Windows.Forms.Label
        Me.infDebitOrgNo = New System.Windows.Forms.Label
        Me.numDigitDebitNo = New RalleTro.NumberBox
        Me.txtPrefixDebitNo = New System.Windows.Forms.TextBox
        Me.lblDebitNoteNo = New System.Windows.Forms.Label
        Me.infDiscrepancyOrgNo = New System.Windows.Forms.Label
        Me.numDigitDiscrepancyNo = New RalleTro.NumberBox
        Me.txtPrefixDiscrepancyNo = New System.Windows.Forms.TextBox
        Me.lblDiscrepancyNo = New System.Windows.Forms.Label
        Me.infReturnOrgNo = New System.Windows.Forms.Label
        Me.numDigitReturnNo = New RalleTro.NumberBox
        Me.txtPrefixReturnNo = New System.Windows.Forms.TextBox
        Me.lblDiscrepancyReturnNo = New System.Windows.Forms.Label
        Me.txtPrefixDisposeNo = New System.Windows.Forms.TextBox
        Me.infDisposeOrgNo = New System.Windows.Forms.Label
        Me.numDigitDisposeNo = New RalleTro.NumberBox
        Me.lblDiscrepancyDisposeNo = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.txtCurrencyName = New System.Windows.Forms.TextBox
        Me.lblCurrencyName = New System.Windows.Forms.Label
        Me.txtUnitSign = New System.Windows.Forms.TextBox
        Me.lblUnitSign = New System.Windows.Forms.Label
        Me.txtUnitName = New System.Windows.Forms.TextBox
        Me.lblUnitName = New System.Windows.Forms.Label
        Me.lblPaymentTerm = New System.Windows.Forms.Label
        Me.txtPaymentMode = New System.Windows.Forms.TextBox
        Me.lblPaymentMode = New System.Windows.Forms.Label
        Me.lblDays = New System.Windows.Forms.Label
        Me.txtPaymentNote = New System.Windows.Forms.TextBox
        Me.lblPaymentNote = New System.Windows.Forms.Label
        Me.gbxLocalCurrency = New System.Windows.Forms.GroupBox
        Me.lblSmallerUnit = New System.Windows.Forms.Label
        Me.txtSmallerUnit = New System.Windows.Forms.TextBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.fcbLocalCountryName = New EagleControlLibrary.FieldComboBox
        Me.gbxStandardUnit = New System.Windows.Forms.GroupBox
        Me.gbxStandardPaymentMode = New System.Windows.Forms.GroupBox
        Me.nudPaymentCharge = New RalleTro.NumberUpDown
        Me.nudPaymentTerm = New RalleTro.NumberUpDown
        Me.lblPercent = New System.Windows.Forms.Label
        Me.lblPaymentCharge = New System.Windows.Forms.Label
        Me.gbxStandardShipMethod = New System.Windows.Forms.GroupBox
        Me.nudShipCharge = New RalleTro.NumberUpDown
        Me.lblPercent01 = New System.Windows.Forms.Label
        Me.lblShipCharge = New System.Windows.Forms.Label
        Me.lblShipNote = New System.Windows.Forms.Label
        Me.txtShipNote = New System.Windows.Forms.TextBox
        Me.lblShipMethod = New System.Windows.Forms.Label
        Me.txtShipMethod = New System.Windows.Forms.TextBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.gbxAutoNumber.SuspendLayout()
        Me.gbxLocalCurrency.SuspendLayout()
        Me.gbxStandardUnit.SuspendLayout()
        Me.gbxStandardPaymentMode.SuspendLayout()
        CType(Me.nudPaymentCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPaymentTerm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxStandardShipMethod.SuspendLayout()
        CType(Me.nudShipCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxAutoNumber
        '
        Me.gbxAutoNumber.Controls.Add(Me.lblApplyAllOrganization)
        Me.gbxAutoNumber.Controls.Add(Me.chkAutoItemCode)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitItemCode)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixItemCode)
        Me.gbxAutoNumber.Controls.Add(Me.lblItemCode)
        Me.gbxAutoNumber.Controls.Add(Me.infPaymentVoucherOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitPaymentVoucherNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixPaymentVoucherNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblPaymentVoucherNo)
        Me.gbxAutoNumber.Controls.Add(Me.infEmployeeOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.infReceiptOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitReceiptNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixReceiptNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblReceiptNo)
        Me.gbxAutoNumber.Controls.Add(Me.infSaleOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.infInvoiceOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.infDeliveryOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.infPurchaseOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.infOfferOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitEmployeeNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixEmployeeNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblEmployeeNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitSaleNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixSaleNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitInvoiceNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixInvoiceNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblInvoiceNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitDeliveryNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixDeliveryNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitPurchaseNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixPurchaseNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblPurchaseOrderNo)
        Me.gbxAutoNumber.Controls.Add(Me.infKeyNumber)
        Me.gbxAutoNumber.Controls.Add(Me.lbl1stNumber)
        Me.gbxAutoNumber.Controls.Add(Me.lblPrefix)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitOfferNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixOfferNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblSaleNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblDeliveryOrderNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblOfferNo)
        Me.gbxAutoNumber.Controls.Add(Me.infDebitOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitDebitNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixDebitNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblDebitNoteNo)
        Me.gbxAutoNumber.Controls.Add(Me.infDiscrepancyOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitDiscrepancyNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixDiscrepancyNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblDiscrepancyNo)
        Me.gbxAutoNumber.Controls.Add(Me.infReturnOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitReturnNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixReturnNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblDiscrepancyReturnNo)
        Me.gbxAutoNumber.Controls.Add(Me.txtPrefixDisposeNo)
        Me.gbxAutoNumber.Controls.Add(Me.infDisposeOrgNo)
        Me.gbxAutoNumber.Controls.Add(Me.numDigitDisposeNo)
        Me.gbxAutoNumber.Controls.Add(Me.lblDiscrepancyDisposeNo)
        Me.gbxAutoNumber.Location = New System.Drawing.Point(344, 0)
        Me.gbxAutoNumber.Name = "gbxAutoNumber"
        Me.gbxAutoNumber.Size = New System.Drawing.Size(296, 472)
        Me.gbxAutoNumber.TabIndex = 4
        Me.gbxAutoNumber.TabStop = False
        Me.gbxAutoNumber.Text = "Auto Number"
        '
        'lblApplyAllOrganization
        '
        Me.lblApplyAllOrganization.Location = New System.Drawing.Point(8, 416)
        Me.lblApplyAllOrganization.Name = "lblApplyAllOrganization"
        Me.lblApplyAllOrganization.Size = New System.Drawing.Size(216, 16)
        Me.lblApplyAllOrganization.TabIndex = 56
        Me.lblApplyAllOrganization.Text = "Apply to all Organization"
        '
        'chkAutoItemCode
        '
        Me.chkAutoItemCode.Location = New System.Drawing.Point(136, 440)
        Me.chkAutoItemCode.Name = "chkAutoItemCode"
        Me.chkAutoItemCode.Size = New System.Drawing.Size(16, 16)
        Me.chkAutoItemCode.TabIndex = 24
        '
        'numDigitItemCode
        '
        Me.numDigitItemCode.AllowZero = True
        Me.numDigitItemCode.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitItemCode.Digit = Nothing
        Me.numDigitItemCode.Location = New System.Drawing.Point(200, 440)
        Me.numDigitItemCode.Mandatory = True
        Me.numDigitItemCode.MaxLength = 13
        Me.numDigitItemCode.Name = "numDigitItemCode"
        Me.numDigitItemCode.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitItemCode.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitItemCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitItemCode.Size = New System.Drawing.Size(88, 20)
        Me.numDigitItemCode.TabIndex = 26
        Me.numDigitItemCode.Text = ""
        Me.numDigitItemCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixItemCode
        '
        Me.txtPrefixItemCode.Location = New System.Drawing.Point(160, 440)
        Me.txtPrefixItemCode.MaxLength = 13
        Me.txtPrefixItemCode.Name = "txtPrefixItemCode"
        Me.txtPrefixItemCode.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixItemCode.TabIndex = 25
        Me.txtPrefixItemCode.Text = ""
        '
        'lblItemCode
        '
        Me.lblItemCode.Location = New System.Drawing.Point(8, 440)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Size = New System.Drawing.Size(120, 16)
        Me.lblItemCode.TabIndex = 53
        Me.lblItemCode.Text = "Item Code"
        '
        'infPaymentVoucherOrgNo
        '
        Me.infPaymentVoucherOrgNo.Location = New System.Drawing.Point(176, 256)
        Me.infPaymentVoucherOrgNo.Name = "infPaymentVoucherOrgNo"
        Me.infPaymentVoucherOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infPaymentVoucherOrgNo.TabIndex = 50
        Me.infPaymentVoucherOrgNo.Text = "00"
        Me.infPaymentVoucherOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'numDigitPaymentVoucherNo
        '
        Me.numDigitPaymentVoucherNo.AllowZero = True
        Me.numDigitPaymentVoucherNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitPaymentVoucherNo.Digit = Nothing
        Me.numDigitPaymentVoucherNo.Location = New System.Drawing.Point(200, 256)
        Me.numDigitPaymentVoucherNo.Mandatory = True
        Me.numDigitPaymentVoucherNo.MaxLength = 13
        Me.numDigitPaymentVoucherNo.Name = "numDigitPaymentVoucherNo"
        Me.numDigitPaymentVoucherNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitPaymentVoucherNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitPaymentVoucherNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitPaymentVoucherNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitPaymentVoucherNo.TabIndex = 15
        Me.numDigitPaymentVoucherNo.Text = ""
        Me.numDigitPaymentVoucherNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixPaymentVoucherNo
        '
        Me.txtPrefixPaymentVoucherNo.Location = New System.Drawing.Point(136, 256)
        Me.txtPrefixPaymentVoucherNo.MaxLength = 13
        Me.txtPrefixPaymentVoucherNo.Name = "txtPrefixPaymentVoucherNo"
        Me.txtPrefixPaymentVoucherNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixPaymentVoucherNo.TabIndex = 14
        Me.txtPrefixPaymentVoucherNo.Text = ""
        '
        'lblPaymentVoucherNo
        '
        Me.lblPaymentVoucherNo.Location = New System.Drawing.Point(8, 256)
        Me.lblPaymentVoucherNo.Name = "lblPaymentVoucherNo"
        Me.lblPaymentVoucherNo.Size = New System.Drawing.Size(128, 16)
        Me.lblPaymentVoucherNo.TabIndex = 49
        Me.lblPaymentVoucherNo.Text = "Payment Voucher No"
        '
        'infEmployeeOrgNo
        '
        Me.infEmployeeOrgNo.Location = New System.Drawing.Point(176, 88)
        Me.infEmployeeOrgNo.Name = "infEmployeeOrgNo"
        Me.infEmployeeOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infEmployeeOrgNo.TabIndex = 46
        Me.infEmployeeOrgNo.Text = "00"
        Me.infEmployeeOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'infReceiptOrgNo
        '
        Me.infReceiptOrgNo.Location = New System.Drawing.Point(176, 232)
        Me.infReceiptOrgNo.Name = "infReceiptOrgNo"
        Me.infReceiptOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infReceiptOrgNo.TabIndex = 29
        Me.infReceiptOrgNo.Text = "00"
        Me.infReceiptOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'numDigitReceiptNo
        '
        Me.numDigitReceiptNo.AllowZero = True
        Me.numDigitReceiptNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitReceiptNo.Digit = Nothing
        Me.numDigitReceiptNo.Location = New System.Drawing.Point(200, 232)
        Me.numDigitReceiptNo.Mandatory = True
        Me.numDigitReceiptNo.MaxLength = 13
        Me.numDigitReceiptNo.Name = "numDigitReceiptNo"
        Me.numDigitReceiptNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitReceiptNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitReceiptNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitReceiptNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitReceiptNo.TabIndex = 13
        Me.numDigitReceiptNo.Text = ""
        Me.numDigitReceiptNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixReceiptNo
        '
        Me.txtPrefixReceiptNo.Location = New System.Drawing.Point(136, 232)
        Me.txtPrefixReceiptNo.MaxLength = 13
        Me.txtPrefixReceiptNo.Name = "txtPrefixReceiptNo"
        Me.txtPrefixReceiptNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixReceiptNo.TabIndex = 12
        Me.txtPrefixReceiptNo.Text = ""
        '
        'lblReceiptNo
        '
        Me.lblReceiptNo.Location = New System.Drawing.Point(8, 232)
        Me.lblReceiptNo.Name = "lblReceiptNo"
        Me.lblReceiptNo.Size = New System.Drawing.Size(128, 16)
        Me.lblReceiptNo.TabIndex = 26
        Me.lblReceiptNo.Text = "Receipt No"
        '
        'infSaleOrgNo
        '
        Me.infSaleOrgNo.Location = New System.Drawing.Point(176, 208)
        Me.infSaleOrgNo.Name = "infSaleOrgNo"
        Me.infSaleOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infSaleOrgNo.TabIndex = 25
        Me.infSaleOrgNo.Text = "00"
        Me.infSaleOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'infInvoiceOrgNo
        '
        Me.infInvoiceOrgNo.Location = New System.Drawing.Point(176, 184)
        Me.infInvoiceOrgNo.Name = "infInvoiceOrgNo"
        Me.infInvoiceOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infInvoiceOrgNo.TabIndex = 24
        Me.infInvoiceOrgNo.Text = "00"
        Me.infInvoiceOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'infDeliveryOrgNo
        '
        Me.infDeliveryOrgNo.Location = New System.Drawing.Point(176, 160)
        Me.infDeliveryOrgNo.Name = "infDeliveryOrgNo"
        Me.infDeliveryOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infDeliveryOrgNo.TabIndex = 23
        Me.infDeliveryOrgNo.Text = "00"
        Me.infDeliveryOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'infPurchaseOrgNo
        '
        Me.infPurchaseOrgNo.Location = New System.Drawing.Point(176, 136)
        Me.infPurchaseOrgNo.Name = "infPurchaseOrgNo"
        Me.infPurchaseOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infPurchaseOrgNo.TabIndex = 22
        Me.infPurchaseOrgNo.Text = "00"
        Me.infPurchaseOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'infOfferOrgNo
        '
        Me.infOfferOrgNo.Location = New System.Drawing.Point(176, 112)
        Me.infOfferOrgNo.Name = "infOfferOrgNo"
        Me.infOfferOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infOfferOrgNo.TabIndex = 21
        Me.infOfferOrgNo.Text = "00"
        Me.infOfferOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'numDigitEmployeeNo
        '
        Me.numDigitEmployeeNo.AllowZero = True
        Me.numDigitEmployeeNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitEmployeeNo.Digit = Nothing
        Me.numDigitEmployeeNo.Location = New System.Drawing.Point(200, 88)
        Me.numDigitEmployeeNo.Mandatory = True
        Me.numDigitEmployeeNo.MaxLength = 13
        Me.numDigitEmployeeNo.Name = "numDigitEmployeeNo"
        Me.numDigitEmployeeNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitEmployeeNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitEmployeeNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitEmployeeNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitEmployeeNo.TabIndex = 1
        Me.numDigitEmployeeNo.Text = ""
        Me.numDigitEmployeeNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixEmployeeNo
        '
        Me.txtPrefixEmployeeNo.Location = New System.Drawing.Point(136, 88)
        Me.txtPrefixEmployeeNo.MaxLength = 13
        Me.txtPrefixEmployeeNo.Name = "txtPrefixEmployeeNo"
        Me.txtPrefixEmployeeNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixEmployeeNo.TabIndex = 0
        Me.txtPrefixEmployeeNo.Text = ""
        '
        'lblEmployeeNo
        '
        Me.lblEmployeeNo.Location = New System.Drawing.Point(8, 88)
        Me.lblEmployeeNo.Name = "lblEmployeeNo"
        Me.lblEmployeeNo.Size = New System.Drawing.Size(128, 16)
        Me.lblEmployeeNo.TabIndex = 18
        Me.lblEmployeeNo.Text = "Employee No"
        '
        'numDigitSaleNo
        '
        Me.numDigitSaleNo.AllowZero = True
        Me.numDigitSaleNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitSaleNo.Digit = Nothing
        Me.numDigitSaleNo.Location = New System.Drawing.Point(200, 208)
        Me.numDigitSaleNo.Mandatory = True
        Me.numDigitSaleNo.MaxLength = 13
        Me.numDigitSaleNo.Name = "numDigitSaleNo"
        Me.numDigitSaleNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitSaleNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitSaleNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitSaleNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitSaleNo.TabIndex = 11
        Me.numDigitSaleNo.Text = ""
        Me.numDigitSaleNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixSaleNo
        '
        Me.txtPrefixSaleNo.Location = New System.Drawing.Point(136, 208)
        Me.txtPrefixSaleNo.MaxLength = 13
        Me.txtPrefixSaleNo.Name = "txtPrefixSaleNo"
        Me.txtPrefixSaleNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixSaleNo.TabIndex = 10
        Me.txtPrefixSaleNo.Text = ""
        '
        'numDigitInvoiceNo
        '
        Me.numDigitInvoiceNo.AllowZero = True
        Me.numDigitInvoiceNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitInvoiceNo.Digit = Nothing
        Me.numDigitInvoiceNo.Location = New System.Drawing.Point(200, 184)
        Me.numDigitInvoiceNo.Mandatory = True
        Me.numDigitInvoiceNo.MaxLength = 13
        Me.numDigitInvoiceNo.Name = "numDigitInvoiceNo"
        Me.numDigitInvoiceNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitInvoiceNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitInvoiceNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitInvoiceNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitInvoiceNo.TabIndex = 9
        Me.numDigitInvoiceNo.Text = ""
        Me.numDigitInvoiceNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixInvoiceNo
        '
        Me.txtPrefixInvoiceNo.Location = New System.Drawing.Point(136, 184)
        Me.txtPrefixInvoiceNo.MaxLength = 13
        Me.txtPrefixInvoiceNo.Name = "txtPrefixInvoiceNo"
        Me.txtPrefixInvoiceNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixInvoiceNo.TabIndex = 8
        Me.txtPrefixInvoiceNo.Text = ""
        '
        'lblInvoiceNo
        '
        Me.lblInvoiceNo.Location = New System.Drawing.Point(8, 184)
        Me.lblInvoiceNo.Name = "lblInvoiceNo"
        Me.lblInvoiceNo.Size = New System.Drawing.Size(128, 16)
        Me.lblInvoiceNo.TabIndex = 13
        Me.lblInvoiceNo.Text = "Invoice No"
        '
        'numDigitDeliveryNo
        '
        Me.numDigitDeliveryNo.AllowZero = True
        Me.numDigitDeliveryNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitDeliveryNo.Digit = Nothing
        Me.numDigitDeliveryNo.Location = New System.Drawing.Point(200, 160)
        Me.numDigitDeliveryNo.Mandatory = True
        Me.numDigitDeliveryNo.MaxLength = 13
        Me.numDigitDeliveryNo.Name = "numDigitDeliveryNo"
        Me.numDigitDeliveryNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitDeliveryNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitDeliveryNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitDeliveryNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitDeliveryNo.TabIndex = 7
        Me.numDigitDeliveryNo.Text = ""
        Me.numDigitDeliveryNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixDeliveryNo
        '
        Me.txtPrefixDeliveryNo.Location = New System.Drawing.Point(136, 160)
        Me.txtPrefixDeliveryNo.MaxLength = 13
        Me.txtPrefixDeliveryNo.Name = "txtPrefixDeliveryNo"
        Me.txtPrefixDeliveryNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixDeliveryNo.TabIndex = 6
        Me.txtPrefixDeliveryNo.Text = ""
        '
        'numDigitPurchaseNo
        '
        Me.numDigitPurchaseNo.AllowZero = True
        Me.numDigitPurchaseNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitPurchaseNo.Digit = Nothing
        Me.numDigitPurchaseNo.Location = New System.Drawing.Point(200, 136)
        Me.numDigitPurchaseNo.Mandatory = True
        Me.numDigitPurchaseNo.MaxLength = 13
        Me.numDigitPurchaseNo.Name = "numDigitPurchaseNo"
        Me.numDigitPurchaseNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitPurchaseNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitPurchaseNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitPurchaseNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitPurchaseNo.TabIndex = 5
        Me.numDigitPurchaseNo.Text = ""
        Me.numDigitPurchaseNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixPurchaseNo
        '
        Me.txtPrefixPurchaseNo.Location = New System.Drawing.Point(136, 136)
        Me.txtPrefixPurchaseNo.MaxLength = 13
        Me.txtPrefixPurchaseNo.Name = "txtPrefixPurchaseNo"
        Me.txtPrefixPurchaseNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixPurchaseNo.TabIndex = 4
        Me.txtPrefixPurchaseNo.Text = ""
        '
        'lblPurchaseOrderNo
        '
        Me.lblPurchaseOrderNo.Location = New System.Drawing.Point(8, 136)
        Me.lblPurchaseOrderNo.Name = "lblPurchaseOrderNo"
        Me.lblPurchaseOrderNo.Size = New System.Drawing.Size(128, 16)
        Me.lblPurchaseOrderNo.TabIndex = 8
        Me.lblPurchaseOrderNo.Text = "Purchase Order No"
        '
        'infKeyNumber
        '
        Me.infKeyNumber.Location = New System.Drawing.Point(8, 24)
        Me.infKeyNumber.Name = "infKeyNumber"
        Me.infKeyNumber.Size = New System.Drawing.Size(280, 40)
        Me.infKeyNumber.TabIndex = 7
        Me.infKeyNumber.Text = "Please key in the 1st number for the document, total length must not exceed 15 cha" & _
            "racters. (max 13 digits)"
        '
        'lbl1stNumber
        '
        Me.lbl1stNumber.Location = New System.Drawing.Point(192, 72)
        Me.lbl1stNumber.Name = "lbl1stNumber"
        Me.lbl1stNumber.Size = New System.Drawing.Size(100, 16)
        Me.lbl1stNumber.TabIndex = 6
        Me.lbl1stNumber.Text = "1st Number"
        Me.lbl1stNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrefix
        '
        Me.lblPrefix.Location = New System.Drawing.Point(128, 72)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(40, 16)
        Me.lblPrefix.TabIndex = 5
        Me.lblPrefix.Text = "Prefix"
        Me.lblPrefix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numDigitOfferNo
        '
        Me.numDigitOfferNo.AllowZero = True
        Me.numDigitOfferNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitOfferNo.Digit = Nothing
        Me.numDigitOfferNo.Location = New System.Drawing.Point(200, 112)
        Me.numDigitOfferNo.Mandatory = True
        Me.numDigitOfferNo.MaxLength = 13
        Me.numDigitOfferNo.Name = "numDigitOfferNo"
        Me.numDigitOfferNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitOfferNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitOfferNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitOfferNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitOfferNo.TabIndex = 3
        Me.numDigitOfferNo.Text = ""
        Me.numDigitOfferNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrefixOfferNo
        '
        Me.txtPrefixOfferNo.Location = New System.Drawing.Point(136, 112)
        Me.txtPrefixOfferNo.MaxLength = 13
        Me.txtPrefixOfferNo.Name = "txtPrefixOfferNo"
        Me.txtPrefixOfferNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixOfferNo.TabIndex = 2
        Me.txtPrefixOfferNo.Text = ""
        '
        'lblSaleNo
        '
        Me.lblSaleNo.Location = New System.Drawing.Point(8, 208)
        Me.lblSaleNo.Name = "lblSaleNo"
        Me.lblSaleNo.Size = New System.Drawing.Size(128, 16)
        Me.lblSaleNo.TabIndex = 2
        Me.lblSaleNo.Text = "Sale No"
        '
        'lblDeliveryOrderNo
        '
        Me.lblDeliveryOrderNo.Location = New System.Drawing.Point(8, 160)
        Me.lblDeliveryOrderNo.Name = "lblDeliveryOrderNo"
        Me.lblDeliveryOrderNo.Size = New System.Drawing.Size(128, 16)
        Me.lblDeliveryOrderNo.TabIndex = 1
        Me.lblDeliveryOrderNo.Text = "Delivery Order No"
        '
        'lblOfferNo
        '
        Me.lblOfferNo.Location = New System.Drawing.Point(8, 112)
        Me.lblOfferNo.Name = "lblOfferNo"
        Me.lblOfferNo.Size = New System.Drawing.Size(128, 16)
        Me.lblOfferNo.TabIndex = 0
        Me.lblOfferNo.Text = "Offer No"
        '
        'infDebitOrgNo
        '
        Me.infDebitOrgNo.Location = New System.Drawing.Point(176, 304)
        Me.infDebitOrgNo.Name = "infDebitOrgNo"
        Me.infDebitOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infDebitOrgNo.TabIndex = 37
        Me.infDebitOrgNo.Text = "00"
        Me.infDebitOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.infDebitOrgNo.Visible = False
        '
        'numDigitDebitNo
        '
        Me.numDigitDebitNo.AllowZero = True
        Me.numDigitDebitNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitDebitNo.Digit = Nothing
        Me.numDigitDebitNo.Location = New System.Drawing.Point(200, 304)
        Me.numDigitDebitNo.Mandatory = True
        Me.numDigitDebitNo.MaxLength = 13
        Me.numDigitDebitNo.Name = "numDigitDebitNo"
        Me.numDigitDebitNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitDebitNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitDebitNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitDebitNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitDebitNo.TabIndex = 19
        Me.numDigitDebitNo.Text = ""
        Me.numDigitDebitNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numDigitDebitNo.Visible = False
        '
        'txtPrefixDebitNo
        '
        Me.txtPrefixDebitNo.Location = New System.Drawing.Point(136, 304)
        Me.txtPrefixDebitNo.MaxLength = 13
        Me.txtPrefixDebitNo.Name = "txtPrefixDebitNo"
        Me.txtPrefixDebitNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixDebitNo.TabIndex = 18
        Me.txtPrefixDebitNo.Text = ""
        Me.txtPrefixDebitNo.Visible = False
        '
        'lblDebitNoteNo
        '
        Me.lblDebitNoteNo.Location = New System.Drawing.Point(8, 304)
        Me.lblDebitNoteNo.Name = "lblDebitNoteNo"
        Me.lblDebitNoteNo.Size = New System.Drawing.Size(128, 16)
        Me.lblDebitNoteNo.TabIndex = 36
        Me.lblDebitNoteNo.Text = "Debit Note No"
        Me.lblDebitNoteNo.Visible = False
        '
        'infDiscrepancyOrgNo
        '
        Me.infDiscrepancyOrgNo.Location = New System.Drawing.Point(176, 280)
        Me.infDiscrepancyOrgNo.Name = "infDiscrepancyOrgNo"
        Me.infDiscrepancyOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infDiscrepancyOrgNo.TabIndex = 33
        Me.infDiscrepancyOrgNo.Text = "00"
        Me.infDiscrepancyOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.infDiscrepancyOrgNo.Visible = False
        '
        'numDigitDiscrepancyNo
        '
        Me.numDigitDiscrepancyNo.AllowZero = True
        Me.numDigitDiscrepancyNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitDiscrepancyNo.Digit = Nothing
        Me.numDigitDiscrepancyNo.Location = New System.Drawing.Point(200, 280)
        Me.numDigitDiscrepancyNo.Mandatory = True
        Me.numDigitDiscrepancyNo.MaxLength = 13
        Me.numDigitDiscrepancyNo.Name = "numDigitDiscrepancyNo"
        Me.numDigitDiscrepancyNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitDiscrepancyNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitDiscrepancyNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitDiscrepancyNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitDiscrepancyNo.TabIndex = 17
        Me.numDigitDiscrepancyNo.Text = ""
        Me.numDigitDiscrepancyNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numDigitDiscrepancyNo.Visible = False
        '
        'txtPrefixDiscrepancyNo
        '
        Me.txtPrefixDiscrepancyNo.Location = New System.Drawing.Point(136, 280)
        Me.txtPrefixDiscrepancyNo.MaxLength = 13
        Me.txtPrefixDiscrepancyNo.Name = "txtPrefixDiscrepancyNo"
        Me.txtPrefixDiscrepancyNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixDiscrepancyNo.TabIndex = 16
        Me.txtPrefixDiscrepancyNo.Text = ""
        Me.txtPrefixDiscrepancyNo.Visible = False
        '
        'lblDiscrepancyNo
        '
        Me.lblDiscrepancyNo.Location = New System.Drawing.Point(8, 280)
        Me.lblDiscrepancyNo.Name = "lblDiscrepancyNo"
        Me.lblDiscrepancyNo.Size = New System.Drawing.Size(128, 16)
        Me.lblDiscrepancyNo.TabIndex = 32
        Me.lblDiscrepancyNo.Text = "Discrepancy No"
        Me.lblDiscrepancyNo.Visible = False
        '
        'infReturnOrgNo
        '
        Me.infReturnOrgNo.Location = New System.Drawing.Point(176, 328)
        Me.infReturnOrgNo.Name = "infReturnOrgNo"
        Me.infReturnOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infReturnOrgNo.TabIndex = 41
        Me.infReturnOrgNo.Text = "00"
        Me.infReturnOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.infReturnOrgNo.Visible = False
        '
        'numDigitReturnNo
        '
        Me.numDigitReturnNo.AllowZero = True
        Me.numDigitReturnNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitReturnNo.Digit = Nothing
        Me.numDigitReturnNo.Location = New System.Drawing.Point(200, 328)
        Me.numDigitReturnNo.Mandatory = True
        Me.numDigitReturnNo.MaxLength = 13
        Me.numDigitReturnNo.Name = "numDigitReturnNo"
        Me.numDigitReturnNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitReturnNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitReturnNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitReturnNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitReturnNo.TabIndex = 21
        Me.numDigitReturnNo.Text = ""
        Me.numDigitReturnNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numDigitReturnNo.Visible = False
        '
        'txtPrefixReturnNo
        '
        Me.txtPrefixReturnNo.Location = New System.Drawing.Point(136, 328)
        Me.txtPrefixReturnNo.MaxLength = 13
        Me.txtPrefixReturnNo.Name = "txtPrefixReturnNo"
        Me.txtPrefixReturnNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixReturnNo.TabIndex = 20
        Me.txtPrefixReturnNo.Text = ""
        Me.txtPrefixReturnNo.Visible = False
        '
        'lblDiscrepancyReturnNo
        '
        Me.lblDiscrepancyReturnNo.Location = New System.Drawing.Point(8, 328)
        Me.lblDiscrepancyReturnNo.Name = "lblDiscrepancyReturnNo"
        Me.lblDiscrepancyReturnNo.Size = New System.Drawing.Size(128, 16)
        Me.lblDiscrepancyReturnNo.TabIndex = 40
        Me.lblDiscrepancyReturnNo.Text = "Discrepancy Return No"
        Me.lblDiscrepancyReturnNo.Visible = False
        '
        'txtPrefixDisposeNo
        '
        Me.txtPrefixDisposeNo.Location = New System.Drawing.Point(136, 352)
        Me.txtPrefixDisposeNo.MaxLength = 13
        Me.txtPrefixDisposeNo.Name = "txtPrefixDisposeNo"
        Me.txtPrefixDisposeNo.Size = New System.Drawing.Size(32, 20)
        Me.txtPrefixDisposeNo.TabIndex = 22
        Me.txtPrefixDisposeNo.Text = ""
        Me.txtPrefixDisposeNo.Visible = False
        '
        'infDisposeOrgNo
        '
        Me.infDisposeOrgNo.Location = New System.Drawing.Point(176, 352)
        Me.infDisposeOrgNo.Name = "infDisposeOrgNo"
        Me.infDisposeOrgNo.Size = New System.Drawing.Size(24, 16)
        Me.infDisposeOrgNo.TabIndex = 45
        Me.infDisposeOrgNo.Text = "00"
        Me.infDisposeOrgNo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.infDisposeOrgNo.Visible = False
        '
        'numDigitDisposeNo
        '
        Me.numDigitDisposeNo.AllowZero = True
        Me.numDigitDisposeNo.BackColor = System.Drawing.Color.LightYellow
        Me.numDigitDisposeNo.Digit = Nothing
        Me.numDigitDisposeNo.Location = New System.Drawing.Point(200, 352)
        Me.numDigitDisposeNo.Mandatory = True
        Me.numDigitDisposeNo.MaxLength = 13
        Me.numDigitDisposeNo.Name = "numDigitDisposeNo"
        Me.numDigitDisposeNo.NumberMax = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.numDigitDisposeNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDigitDisposeNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.numDigitDisposeNo.Size = New System.Drawing.Size(88, 20)
        Me.numDigitDisposeNo.TabIndex = 23
        Me.numDigitDisposeNo.Text = ""
        Me.numDigitDisposeNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numDigitDisposeNo.Visible = False
        '
        'lblDiscrepancyDisposeNo
        '
        Me.lblDiscrepancyDisposeNo.Location = New System.Drawing.Point(8, 352)
        Me.lblDiscrepancyDisposeNo.Name = "lblDiscrepancyDisposeNo"
        Me.lblDiscrepancyDisposeNo.Size = New System.Drawing.Size(128, 16)
        Me.lblDiscrepancyDisposeNo.TabIndex = 44
        Me.lblDiscrepancyDisposeNo.Text = "Discrepancy Dispose No"
        Me.lblDiscrepancyDisposeNo.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(488, 480)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(568, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'lblSymbol
        '
        Me.lblSymbol.Location = New System.Drawing.Point(8, 16)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(64, 16)
        Me.lblSymbol.TabIndex = 20
        Me.lblSymbol.Text = "Symbol"
        '
        'txtSymbol
        '
        Me.txtSymbol.BackColor = System.Drawing.Color.LightYellow
        Me.txtSymbol.Location = New System.Drawing.Point(8, 32)
        Me.txtSymbol.MaxLength = 10
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(72, 20)
        Me.txtSymbol.TabIndex = 0
        Me.txtSymbol.Text = ""
        '
        'txtCurrencyName
        '
        Me.txtCurrencyName.BackColor = System.Drawing.Color.LightYellow
        Me.txtCurrencyName.Location = New System.Drawing.Point(88, 32)
        Me.txtCurrencyName.MaxLength = 50
        Me.txtCurrencyName.Name = "txtCurrencyName"
        Me.txtCurrencyName.Size = New System.Drawing.Size(232, 20)
        Me.txtCurrencyName.TabIndex = 1
        Me.txtCurrencyName.Text = ""
        '
        'lblCurrencyName
        '
        Me.lblCurrencyName.Location = New System.Drawing.Point(88, 16)
        Me.lblCurrencyName.Name = "lblCurrencyName"
        Me.lblCurrencyName.Size = New System.Drawing.Size(232, 16)
        Me.lblCurrencyName.TabIndex = 23
        Me.lblCurrencyName.Text = "Currency"
        '
        'txtUnitSign
        '
        Me.txtUnitSign.BackColor = System.Drawing.Color.LightYellow
        Me.txtUnitSign.Location = New System.Drawing.Point(8, 32)
        Me.txtUnitSign.MaxLength = 10
        Me.txtUnitSign.Name = "txtUnitSign"
        Me.txtUnitSign.Size = New System.Drawing.Size(72, 20)
        Me.txtUnitSign.TabIndex = 0
        Me.txtUnitSign.Text = ""
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 16)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Size = New System.Drawing.Size(80, 16)
        Me.lblUnitSign.TabIndex = 25
        Me.lblUnitSign.Text = "Unit"
        '
        'txtUnitName
        '
        Me.txtUnitName.Location = New System.Drawing.Point(88, 32)
        Me.txtUnitName.MaxLength = 50
        Me.txtUnitName.Name = "txtUnitName"
        Me.txtUnitName.Size = New System.Drawing.Size(232, 20)
        Me.txtUnitName.TabIndex = 1
        Me.txtUnitName.Text = ""
        '
        'lblUnitName
        '
        Me.lblUnitName.Location = New System.Drawing.Point(88, 16)
        Me.lblUnitName.Name = "lblUnitName"
        Me.lblUnitName.Size = New System.Drawing.Size(232, 16)
        Me.lblUnitName.TabIndex = 27
        Me.lblUnitName.Text = "Unit Name"
        '
        'lblPaymentTerm
        '
        Me.lblPaymentTerm.Location = New System.Drawing.Point(120, 56)
        Me.lblPaymentTerm.Name = "lblPaymentTerm"
        Me.lblPaymentTerm.Size = New System.Drawing.Size(100, 16)
        Me.lblPaymentTerm.TabIndex = 31
        Me.lblPaymentTerm.Text = "Payment Term"
        '
        'txtPaymentMode
        '
        Me.txtPaymentMode.BackColor = System.Drawing.Color.LightYellow
        Me.txtPaymentMode.Location = New System.Drawing.Point(8, 32)
        Me.txtPaymentMode.MaxLength = 50
        Me.txtPaymentMode.Name = "txtPaymentMode"
        Me.txtPaymentMode.Size = New System.Drawing.Size(312, 20)
        Me.txtPaymentMode.TabIndex = 0
        Me.txtPaymentMode.Text = ""
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(8, 16)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(312, 16)
        Me.lblPaymentMode.TabIndex = 29
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'lblDays
        '
        Me.lblDays.Location = New System.Drawing.Point(192, 72)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(40, 16)
        Me.lblDays.TabIndex = 33
        Me.lblDays.Text = "days"
        '
        'txtPaymentNote
        '
        Me.txtPaymentNote.Location = New System.Drawing.Point(8, 112)
        Me.txtPaymentNote.MaxLength = 1000
        Me.txtPaymentNote.Multiline = True
        Me.txtPaymentNote.Name = "txtPaymentNote"
        Me.txtPaymentNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPaymentNote.Size = New System.Drawing.Size(312, 48)
        Me.txtPaymentNote.TabIndex = 4
        Me.txtPaymentNote.Text = ""
        '
        'lblPaymentNote
        '
        Me.lblPaymentNote.Location = New System.Drawing.Point(8, 96)
        Me.lblPaymentNote.Name = "lblPaymentNote"
        Me.lblPaymentNote.Size = New System.Drawing.Size(280, 16)
        Me.lblPaymentNote.TabIndex = 35
        Me.lblPaymentNote.Text = "Note"
        '
        'gbxLocalCurrency
        '
        Me.gbxLocalCurrency.Controls.Add(Me.lblSmallerUnit)
        Me.gbxLocalCurrency.Controls.Add(Me.txtSmallerUnit)
        Me.gbxLocalCurrency.Controls.Add(Me.txtCurrencyName)
        Me.gbxLocalCurrency.Controls.Add(Me.txtSymbol)
        Me.gbxLocalCurrency.Controls.Add(Me.lblSymbol)
        Me.gbxLocalCurrency.Controls.Add(Me.lblCurrencyName)
        Me.gbxLocalCurrency.Controls.Add(Me.lblCountryName)
        Me.gbxLocalCurrency.Controls.Add(Me.fcbLocalCountryName)
        Me.gbxLocalCurrency.Location = New System.Drawing.Point(8, 400)
        Me.gbxLocalCurrency.Name = "gbxLocalCurrency"
        Me.gbxLocalCurrency.Size = New System.Drawing.Size(328, 104)
        Me.gbxLocalCurrency.TabIndex = 3
        Me.gbxLocalCurrency.TabStop = False
        Me.gbxLocalCurrency.Text = "Local Currency"
        '
        'lblSmallerUnit
        '
        Me.lblSmallerUnit.Location = New System.Drawing.Point(184, 56)
        Me.lblSmallerUnit.Name = "lblSmallerUnit"
        Me.lblSmallerUnit.Size = New System.Drawing.Size(136, 16)
        Me.lblSmallerUnit.TabIndex = 25
        Me.lblSmallerUnit.Text = "Smaller Unit"
        '
        'txtSmallerUnit
        '
        Me.txtSmallerUnit.Location = New System.Drawing.Point(184, 72)
        Me.txtSmallerUnit.MaxLength = 50
        Me.txtSmallerUnit.Name = "txtSmallerUnit"
        Me.txtSmallerUnit.Size = New System.Drawing.Size(136, 20)
        Me.txtSmallerUnit.TabIndex = 3
        Me.txtSmallerUnit.Text = ""
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(8, 56)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(168, 16)
        Me.lblCountryName.TabIndex = 27
        Me.lblCountryName.Text = "Country"
        '
        'fcbLocalCountryName
        '
        Me.fcbLocalCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Rewrite
        Me.fcbLocalCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbLocalCountryName.DisplayMember = "CountryName"
        Me.fcbLocalCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbLocalCountryName.Location = New System.Drawing.Point(8, 72)
        Me.fcbLocalCountryName.Mandatory = False
        Me.fcbLocalCountryName.MaxDropDownItems = 20
        Me.fcbLocalCountryName.MaxLength = 100
        Me.fcbLocalCountryName.Name = "fcbLocalCountryName"
        Me.fcbLocalCountryName.Size = New System.Drawing.Size(168, 21)
        Me.fcbLocalCountryName.TabIndex = 2
        Me.fcbLocalCountryName.ValueMember = "CountryID"
        Me.fcbLocalCountryName.Word = Nothing
        '
        'gbxStandardUnit
        '
        Me.gbxStandardUnit.Controls.Add(Me.lblUnitName)
        Me.gbxStandardUnit.Controls.Add(Me.txtUnitName)
        Me.gbxStandardUnit.Controls.Add(Me.lblUnitSign)
        Me.gbxStandardUnit.Controls.Add(Me.txtUnitSign)
        Me.gbxStandardUnit.Location = New System.Drawing.Point(8, 0)
        Me.gbxStandardUnit.Name = "gbxStandardUnit"
        Me.gbxStandardUnit.Size = New System.Drawing.Size(328, 64)
        Me.gbxStandardUnit.TabIndex = 0
        Me.gbxStandardUnit.TabStop = False
        Me.gbxStandardUnit.Text = "Standard Unit"
        '
        'gbxStandardPaymentMode
        '
        Me.gbxStandardPaymentMode.Controls.Add(Me.nudPaymentCharge)
        Me.gbxStandardPaymentMode.Controls.Add(Me.nudPaymentTerm)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblPercent)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblPaymentNote)
        Me.gbxStandardPaymentMode.Controls.Add(Me.txtPaymentMode)
        Me.gbxStandardPaymentMode.Controls.Add(Me.txtPaymentNote)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblPaymentMode)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblPaymentCharge)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblDays)
        Me.gbxStandardPaymentMode.Controls.Add(Me.lblPaymentTerm)
        Me.gbxStandardPaymentMode.Location = New System.Drawing.Point(8, 64)
        Me.gbxStandardPaymentMode.Name = "gbxStandardPaymentMode"
        Me.gbxStandardPaymentMode.Size = New System.Drawing.Size(328, 168)
        Me.gbxStandardPaymentMode.TabIndex = 1
        Me.gbxStandardPaymentMode.TabStop = False
        Me.gbxStandardPaymentMode.Text = "Standard Payment Mode"
        '
        'nudPaymentCharge
        '
        Me.nudPaymentCharge.AllowZero = True
        Me.nudPaymentCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudPaymentCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPaymentCharge.Location = New System.Drawing.Point(8, 72)
        Me.nudPaymentCharge.Mandatory = False
        Me.nudPaymentCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPaymentCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudPaymentCharge.Name = "nudPaymentCharge"
        Me.nudPaymentCharge.Size = New System.Drawing.Size(88, 20)
        Me.nudPaymentCharge.TabIndex = 133
        Me.nudPaymentCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPaymentCharge.ThousandsSeparator = True
        '
        'nudPaymentTerm
        '
        Me.nudPaymentTerm.AllowZero = True
        Me.nudPaymentTerm.BackColor = System.Drawing.SystemColors.Window
        Me.nudPaymentTerm.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudPaymentTerm.Location = New System.Drawing.Point(120, 72)
        Me.nudPaymentTerm.Mandatory = False
        Me.nudPaymentTerm.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudPaymentTerm.Name = "nudPaymentTerm"
        Me.nudPaymentTerm.Size = New System.Drawing.Size(72, 20)
        Me.nudPaymentTerm.TabIndex = 3
        Me.nudPaymentTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudPaymentTerm.ThousandsSeparator = True
        '
        'lblPercent
        '
        Me.lblPercent.Location = New System.Drawing.Point(96, 72)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent.TabIndex = 131
        Me.lblPercent.Text = "%"
        '
        'lblPaymentCharge
        '
        Me.lblPaymentCharge.Location = New System.Drawing.Point(8, 56)
        Me.lblPaymentCharge.Name = "lblPaymentCharge"
        Me.lblPaymentCharge.Size = New System.Drawing.Size(104, 16)
        Me.lblPaymentCharge.TabIndex = 129
        Me.lblPaymentCharge.Text = "Payment Charge"
        '
        'gbxStandardShipMethod
        '
        Me.gbxStandardShipMethod.Controls.Add(Me.nudShipCharge)
        Me.gbxStandardShipMethod.Controls.Add(Me.lblPercent01)
        Me.gbxStandardShipMethod.Controls.Add(Me.lblShipCharge)
        Me.gbxStandardShipMethod.Controls.Add(Me.lblShipNote)
        Me.gbxStandardShipMethod.Controls.Add(Me.txtShipNote)
        Me.gbxStandardShipMethod.Controls.Add(Me.lblShipMethod)
        Me.gbxStandardShipMethod.Controls.Add(Me.txtShipMethod)
        Me.gbxStandardShipMethod.Location = New System.Drawing.Point(8, 232)
        Me.gbxStandardShipMethod.Name = "gbxStandardShipMethod"
        Me.gbxStandardShipMethod.Size = New System.Drawing.Size(328, 168)
        Me.gbxStandardShipMethod.TabIndex = 2
        Me.gbxStandardShipMethod.TabStop = False
        Me.gbxStandardShipMethod.Text = "Standard Ship Method"
        '
        'nudShipCharge
        '
        Me.nudShipCharge.AllowZero = True
        Me.nudShipCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudShipCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudShipCharge.Location = New System.Drawing.Point(8, 72)
        Me.nudShipCharge.Mandatory = False
        Me.nudShipCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudShipCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudShipCharge.Name = "nudShipCharge"
        Me.nudShipCharge.Size = New System.Drawing.Size(88, 20)
        Me.nudShipCharge.TabIndex = 2
        Me.nudShipCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudShipCharge.ThousandsSeparator = True
        '
        'lblPercent01
        '
        Me.lblPercent01.Location = New System.Drawing.Point(96, 72)
        Me.lblPercent01.Name = "lblPercent01"
        Me.lblPercent01.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent01.TabIndex = 127
        Me.lblPercent01.Text = "%"
        '
        'lblShipCharge
        '
        Me.lblShipCharge.Location = New System.Drawing.Point(8, 56)
        Me.lblShipCharge.Name = "lblShipCharge"
        Me.lblShipCharge.Size = New System.Drawing.Size(96, 16)
        Me.lblShipCharge.TabIndex = 125
        Me.lblShipCharge.Text = "Shipping Charge"
        '
        'lblShipNote
        '
        Me.lblShipNote.Location = New System.Drawing.Point(8, 96)
        Me.lblShipNote.Name = "lblShipNote"
        Me.lblShipNote.Size = New System.Drawing.Size(312, 16)
        Me.lblShipNote.TabIndex = 25
        Me.lblShipNote.Text = "Note"
        '
        'txtShipNote
        '
        Me.txtShipNote.Location = New System.Drawing.Point(8, 112)
        Me.txtShipNote.MaxLength = 1000
        Me.txtShipNote.Multiline = True
        Me.txtShipNote.Name = "txtShipNote"
        Me.txtShipNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShipNote.Size = New System.Drawing.Size(312, 48)
        Me.txtShipNote.TabIndex = 3
        Me.txtShipNote.Text = ""
        '
        'lblShipMethod
        '
        Me.lblShipMethod.Location = New System.Drawing.Point(8, 16)
        Me.lblShipMethod.Name = "lblShipMethod"
        Me.lblShipMethod.Size = New System.Drawing.Size(304, 16)
        Me.lblShipMethod.TabIndex = 24
        Me.lblShipMethod.Text = "Ship Method"
        '
        'txtShipMethod
        '
        Me.txtShipMethod.BackColor = System.Drawing.Color.LightYellow
        Me.txtShipMethod.Location = New System.Drawing.Point(8, 32)
        Me.txtShipMethod.MaxLength = 50
        Me.txtShipMethod.Name = "txtShipMethod"
        Me.txtShipMethod.Size = New System.Drawing.Size(312, 20)
        Me.txtShipMethod.TabIndex = 0
        Me.txtShipMethod.Text = ""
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
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(344, 488)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 83
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmInitialize
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(648, 510)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.gbxStandardShipMethod)
        Me.Controls.Add(Me.gbxLocalCurrency)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbxAutoNumber)
        Me.Controls.Add(Me.gbxStandardPaymentMode)
        Me.Controls.Add(Me.gbxStandardUnit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmInitialize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Initialize"
        Me.gbxAutoNumber.ResumeLayout(False)
        Me.gbxLocalCurrency.ResumeLayout(False)
        Me.gbxStandardUnit.ResumeLayout(False)
        Me.gbxStandardPaymentMode.ResumeLayout(False)
        CType(Me.nudPaymentCharge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPaymentTerm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxStandardShipMethod.ResumeLayout(False)
        CType(Me.nudShipCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
