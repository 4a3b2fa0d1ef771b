Partial Public Class frmInstalmentQuery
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
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grdInstalment As EagleControlLibrary.InstalmentGrid
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblTransactNote As System.Windows.Forms.Label
    Friend WithEvents txtTransactNote As System.Windows.Forms.TextBox
    Friend WithEvents lblInstalmentDateTill As System.Windows.Forms.Label
    Friend WithEvents lblInstalmentDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblInstalmentPeriod As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents lblPurchaseNo As System.Windows.Forms.Label
    Friend WithEvents fcbPurchaseNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierBillNo As System.Windows.Forms.Label
    Friend WithEvents fcbBillNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblBuyNo As System.Windows.Forms.Label
    Friend WithEvents fcbBuyNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbOrderNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents fcbInvoiceNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents lblSaleNo As System.Windows.Forms.Label
    Friend WithEvents fcbSaleNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxPurchaseSeries As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSaleSeries As System.Windows.Forms.GroupBox
    Friend WithEvents chkClearPaid As System.Windows.Forms.CheckBox
    Friend WithEvents chkClearCollect As System.Windows.Forms.CheckBox
    Friend WithEvents fcbSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierField As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCustomerField As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdInstalment = New EagleControlLibrary.InstalmentGrid()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblTransactNote = New System.Windows.Forms.Label()
        Me.txtTransactNote = New System.Windows.Forms.TextBox()
        Me.lblInstalmentDateTill = New System.Windows.Forms.Label()
        Me.lblInstalmentDateFrom = New System.Windows.Forms.Label()
        Me.lblInstalmentPeriod = New System.Windows.Forms.Label()
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker()
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.pcbPeriod = New RalleTro.PeriodComboBox()
        Me.lblPurchaseNo = New System.Windows.Forms.Label()
        Me.fcbPurchaseNo = New EagleControlLibrary.FieldComboBox()
        Me.lblSupplierBillNo = New System.Windows.Forms.Label()
        Me.fcbBillNo = New EagleControlLibrary.FieldComboBox()
        Me.lblBuyNo = New System.Windows.Forms.Label()
        Me.fcbBuyNo = New EagleControlLibrary.FieldComboBox()
        Me.fcbOrderNo = New EagleControlLibrary.FieldComboBox()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.fcbInvoiceNo = New EagleControlLibrary.FieldComboBox()
        Me.lblInvoiceNo = New System.Windows.Forms.Label()
        Me.lblSaleNo = New System.Windows.Forms.Label()
        Me.fcbSaleNo = New EagleControlLibrary.FieldComboBox()
        Me.gbxPurchaseSeries = New System.Windows.Forms.GroupBox()
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox()
        Me.lblSupplierField = New System.Windows.Forms.Label()
        Me.fcbSupplier = New EagleControlLibrary.FieldComboBox()
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label()
        Me.chkClearPaid = New System.Windows.Forms.CheckBox()
        Me.gbxSaleSeries = New System.Windows.Forms.GroupBox()
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.lblCustomerField = New System.Windows.Forms.Label()
        Me.fcbCustomer = New EagleControlLibrary.FieldComboBox()
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label()
        Me.chkClearCollect = New System.Windows.Forms.CheckBox()
        Me.btnReset = New System.Windows.Forms.Button()
        CType(Me.grdInstalment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPurchaseSeries.SuspendLayout()
        Me.gbxSaleSeries.SuspendLayout()
        Me.SuspendLayout()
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
        Me.cmnHelp.Visible = False
        '
        'grdInstalment
        '
        Me.grdInstalment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdInstalment.CaptionText = "Instalment:"
        Me.grdInstalment.DataMember = ""
        Me.grdInstalment.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdInstalment.Location = New System.Drawing.Point(8, 8)
        Me.grdInstalment.Name = "grdInstalment"
        Me.grdInstalment.ReadOnly = True
        Me.grdInstalment.ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.Payment
        Me.grdInstalment.Size = New System.Drawing.Size(992, 400)
        Me.grdInstalment.SortBy = EagleControlLibrary.InstalmentGrid.eSortOrder.NoSort
        Me.grdInstalment.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        '
        'lblTransactNote
        '
        Me.lblTransactNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTransactNote.Location = New System.Drawing.Point(624, 464)
        Me.lblTransactNote.Name = "lblTransactNote"
        Me.lblTransactNote.Size = New System.Drawing.Size(376, 16)
        Me.lblTransactNote.TabIndex = 211
        Me.lblTransactNote.Text = "Note"
        '
        'txtTransactNote
        '
        Me.txtTransactNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTransactNote.Location = New System.Drawing.Point(624, 480)
        Me.txtTransactNote.MaxLength = 1000
        Me.txtTransactNote.Multiline = True
        Me.txtTransactNote.Name = "txtTransactNote"
        Me.txtTransactNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTransactNote.Size = New System.Drawing.Size(376, 96)
        Me.txtTransactNote.TabIndex = 207
        Me.txtTransactNote.Text = ""
        '
        'lblInstalmentDateTill
        '
        Me.lblInstalmentDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInstalmentDateTill.Location = New System.Drawing.Point(912, 416)
        Me.lblInstalmentDateTill.Name = "lblInstalmentDateTill"
        Me.lblInstalmentDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblInstalmentDateTill.TabIndex = 210
        Me.lblInstalmentDateTill.Text = "Ins. Date Till"
        '
        'lblInstalmentDateFrom
        '
        Me.lblInstalmentDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInstalmentDateFrom.Location = New System.Drawing.Point(816, 416)
        Me.lblInstalmentDateFrom.Name = "lblInstalmentDateFrom"
        Me.lblInstalmentDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblInstalmentDateFrom.TabIndex = 209
        Me.lblInstalmentDateFrom.Text = "Ins. Date From"
        '
        'lblInstalmentPeriod
        '
        Me.lblInstalmentPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInstalmentPeriod.Location = New System.Drawing.Point(624, 416)
        Me.lblInstalmentPeriod.Name = "lblInstalmentPeriod"
        Me.lblInstalmentPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblInstalmentPeriod.TabIndex = 208
        Me.lblInstalmentPeriod.Text = "Instalment Period"
        '
        'dteDateTill
        '
        Me.dteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(912, 432)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 206
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(816, 432)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 205
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(624, 432)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 204
        '
        'lblPurchaseNo
        '
        Me.lblPurchaseNo.Location = New System.Drawing.Point(8, 56)
        Me.lblPurchaseNo.Name = "lblPurchaseNo"
        Me.lblPurchaseNo.Size = New System.Drawing.Size(152, 16)
        Me.lblPurchaseNo.TabIndex = 213
        Me.lblPurchaseNo.Text = "PO No"
        '
        'fcbPurchaseNo
        '
        Me.fcbPurchaseNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbPurchaseNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPurchaseNo.DisplayMember = "PurchaseNo"
        Me.fcbPurchaseNo.ForeColor = System.Drawing.Color.Gray
        Me.fcbPurchaseNo.Location = New System.Drawing.Point(8, 72)
        Me.fcbPurchaseNo.Mandatory = False
        Me.fcbPurchaseNo.MaxDropDownItems = 20
        Me.fcbPurchaseNo.MaxLength = 15
        Me.fcbPurchaseNo.Name = "fcbPurchaseNo"
        Me.fcbPurchaseNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbPurchaseNo.TabIndex = 212
        Me.fcbPurchaseNo.ValueMember = "PurchaseInstID"
        Me.fcbPurchaseNo.Word = Nothing
        '
        'lblSupplierBillNo
        '
        Me.lblSupplierBillNo.Location = New System.Drawing.Point(168, 56)
        Me.lblSupplierBillNo.Name = "lblSupplierBillNo"
        Me.lblSupplierBillNo.Size = New System.Drawing.Size(152, 16)
        Me.lblSupplierBillNo.TabIndex = 215
        Me.lblSupplierBillNo.Text = "Supplier Bill No"
        '
        'fcbBillNo
        '
        Me.fcbBillNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbBillNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbBillNo.DisplayMember = "BillNo"
        Me.fcbBillNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbBillNo.Location = New System.Drawing.Point(168, 72)
        Me.fcbBillNo.Mandatory = False
        Me.fcbBillNo.MaxDropDownItems = 20
        Me.fcbBillNo.MaxLength = 15
        Me.fcbBillNo.Name = "fcbBillNo"
        Me.fcbBillNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbBillNo.TabIndex = 214
        Me.fcbBillNo.ValueMember = "BillInstID"
        Me.fcbBillNo.Word = Nothing
        '
        'lblBuyNo
        '
        Me.lblBuyNo.Location = New System.Drawing.Point(328, 56)
        Me.lblBuyNo.Name = "lblBuyNo"
        Me.lblBuyNo.Size = New System.Drawing.Size(152, 16)
        Me.lblBuyNo.TabIndex = 217
        Me.lblBuyNo.Text = "Supplier Sale No"
        '
        'fcbBuyNo
        '
        Me.fcbBuyNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbBuyNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbBuyNo.DisplayMember = "BuyNo"
        Me.fcbBuyNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbBuyNo.Location = New System.Drawing.Point(328, 72)
        Me.fcbBuyNo.Mandatory = False
        Me.fcbBuyNo.MaxDropDownItems = 20
        Me.fcbBuyNo.MaxLength = 15
        Me.fcbBuyNo.Name = "fcbBuyNo"
        Me.fcbBuyNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbBuyNo.TabIndex = 216
        Me.fcbBuyNo.ValueMember = "BuyInstID"
        Me.fcbBuyNo.Word = Nothing
        '
        'fcbOrderNo
        '
        Me.fcbOrderNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbOrderNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbOrderNo.DisplayMember = "OrderNo"
        Me.fcbOrderNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbOrderNo.Location = New System.Drawing.Point(8, 72)
        Me.fcbOrderNo.Mandatory = False
        Me.fcbOrderNo.MaxDropDownItems = 20
        Me.fcbOrderNo.MaxLength = 15
        Me.fcbOrderNo.Name = "fcbOrderNo"
        Me.fcbOrderNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbOrderNo.TabIndex = 218
        Me.fcbOrderNo.ValueMember = "OrderInstID"
        Me.fcbOrderNo.Word = Nothing
        '
        'lblOrderNo
        '
        Me.lblOrderNo.Location = New System.Drawing.Point(8, 56)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(152, 16)
        Me.lblOrderNo.TabIndex = 219
        Me.lblOrderNo.Text = "Order No"
        '
        'fcbInvoiceNo
        '
        Me.fcbInvoiceNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbInvoiceNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbInvoiceNo.DisplayMember = "InvoiceNo"
        Me.fcbInvoiceNo.ForeColor = System.Drawing.Color.Gray
        Me.fcbInvoiceNo.Location = New System.Drawing.Point(168, 72)
        Me.fcbInvoiceNo.Mandatory = False
        Me.fcbInvoiceNo.MaxDropDownItems = 20
        Me.fcbInvoiceNo.MaxLength = 15
        Me.fcbInvoiceNo.Name = "fcbInvoiceNo"
        Me.fcbInvoiceNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbInvoiceNo.TabIndex = 220
        Me.fcbInvoiceNo.ValueMember = "InvoiceInstID"
        Me.fcbInvoiceNo.Word = Nothing
        '
        'lblInvoiceNo
        '
        Me.lblInvoiceNo.Location = New System.Drawing.Point(168, 56)
        Me.lblInvoiceNo.Name = "lblInvoiceNo"
        Me.lblInvoiceNo.Size = New System.Drawing.Size(152, 16)
        Me.lblInvoiceNo.TabIndex = 221
        Me.lblInvoiceNo.Text = "Invoice No"
        '
        'lblSaleNo
        '
        Me.lblSaleNo.Location = New System.Drawing.Point(328, 56)
        Me.lblSaleNo.Name = "lblSaleNo"
        Me.lblSaleNo.Size = New System.Drawing.Size(152, 16)
        Me.lblSaleNo.TabIndex = 223
        Me.lblSaleNo.Text = "Sale No"
        '
        'fcbSaleNo
        '
        Me.fcbSaleNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbSaleNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSaleNo.DisplayMember = "SaleNo"
        Me.fcbSaleNo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbSaleNo.Location = New System.Drawing.Point(328, 72)
        Me.fcbSaleNo.Mandatory = False
        Me.fcbSaleNo.MaxDropDownItems = 20
        Me.fcbSaleNo.MaxLength = 15
        Me.fcbSaleNo.Name = "fcbSaleNo"
        Me.fcbSaleNo.Size = New System.Drawing.Size(152, 21)
        Me.fcbSaleNo.TabIndex = 222
        Me.fcbSaleNo.ValueMember = "SaleInstID"
        Me.fcbSaleNo.Word = Nothing
        '
        'gbxPurchaseSeries
        '
        Me.gbxPurchaseSeries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxPurchaseSeries.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxPurchaseSeries.Controls.Add(Me.lblSupplierField)
        Me.gbxPurchaseSeries.Controls.Add(Me.fcbSupplier)
        Me.gbxPurchaseSeries.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxPurchaseSeries.Controls.Add(Me.fcbPurchaseNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.lblPurchaseNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.fcbBuyNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.lblBuyNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.fcbBillNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.lblSupplierBillNo)
        Me.gbxPurchaseSeries.Controls.Add(Me.chkClearPaid)
        Me.gbxPurchaseSeries.Location = New System.Drawing.Point(8, 408)
        Me.gbxPurchaseSeries.Name = "gbxPurchaseSeries"
        Me.gbxPurchaseSeries.Size = New System.Drawing.Size(608, 104)
        Me.gbxPurchaseSeries.TabIndex = 224
        Me.gbxPurchaseSeries.TabStop = False
        Me.gbxPurchaseSeries.Text = "Purchase"
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(8, 32)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(152, 21)
        Me.fcbFieldWithSupplier.TabIndex = 229
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
        '
        'lblSupplierField
        '
        Me.lblSupplierField.Location = New System.Drawing.Point(8, 16)
        Me.lblSupplierField.Name = "lblSupplierField"
        Me.lblSupplierField.Size = New System.Drawing.Size(152, 16)
        Me.lblSupplierField.TabIndex = 230
        Me.lblSupplierField.Text = "Field"
        '
        'fcbSupplier
        '
        Me.fcbSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSupplier.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplier.Location = New System.Drawing.Point(168, 32)
        Me.fcbSupplier.Mandatory = False
        Me.fcbSupplier.MaxDropDownItems = 20
        Me.fcbSupplier.MaxLength = 205
        Me.fcbSupplier.Name = "fcbSupplier"
        Me.fcbSupplier.Size = New System.Drawing.Size(312, 21)
        Me.fcbSupplier.TabIndex = 227
        Me.fcbSupplier.ValueMember = "SupplierID"
        Me.fcbSupplier.Word = Nothing
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(168, 16)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblSupplierNameBranch.TabIndex = 228
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'chkClearPaid
        '
        Me.chkClearPaid.Location = New System.Drawing.Point(496, 72)
        Me.chkClearPaid.Name = "chkClearPaid"
        Me.chkClearPaid.Size = New System.Drawing.Size(104, 16)
        Me.chkClearPaid.TabIndex = 226
        Me.chkClearPaid.Text = "Cleared / Paid"
        '
        'gbxSaleSeries
        '
        Me.gbxSaleSeries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxSaleSeries.Controls.Add(Me.fcbFieldWithCustomer)
        Me.gbxSaleSeries.Controls.Add(Me.lblCustomerField)
        Me.gbxSaleSeries.Controls.Add(Me.fcbCustomer)
        Me.gbxSaleSeries.Controls.Add(Me.lblCustomerNameBranch)
        Me.gbxSaleSeries.Controls.Add(Me.chkClearCollect)
        Me.gbxSaleSeries.Controls.Add(Me.fcbSaleNo)
        Me.gbxSaleSeries.Controls.Add(Me.lblSaleNo)
        Me.gbxSaleSeries.Controls.Add(Me.lblInvoiceNo)
        Me.gbxSaleSeries.Controls.Add(Me.fcbInvoiceNo)
        Me.gbxSaleSeries.Controls.Add(Me.lblOrderNo)
        Me.gbxSaleSeries.Controls.Add(Me.fcbOrderNo)
        Me.gbxSaleSeries.Location = New System.Drawing.Point(8, 512)
        Me.gbxSaleSeries.Name = "gbxSaleSeries"
        Me.gbxSaleSeries.Size = New System.Drawing.Size(608, 104)
        Me.gbxSaleSeries.TabIndex = 225
        Me.gbxSaleSeries.TabStop = False
        Me.gbxSaleSeries.Text = "Sale"
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(8, 32)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(152, 21)
        Me.fcbFieldWithCustomer.TabIndex = 230
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblCustomerField
        '
        Me.lblCustomerField.Location = New System.Drawing.Point(8, 16)
        Me.lblCustomerField.Name = "lblCustomerField"
        Me.lblCustomerField.Size = New System.Drawing.Size(152, 16)
        Me.lblCustomerField.TabIndex = 231
        Me.lblCustomerField.Text = "Field"
        '
        'fcbCustomer
        '
        Me.fcbCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Nothing
        Me.fcbCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCustomer.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbCustomer.Location = New System.Drawing.Point(168, 32)
        Me.fcbCustomer.Mandatory = False
        Me.fcbCustomer.MaxDropDownItems = 20
        Me.fcbCustomer.MaxLength = 205
        Me.fcbCustomer.Name = "fcbCustomer"
        Me.fcbCustomer.Size = New System.Drawing.Size(312, 21)
        Me.fcbCustomer.TabIndex = 228
        Me.fcbCustomer.ValueMember = "CustomerID"
        Me.fcbCustomer.Word = Nothing
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(168, 16)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCustomerNameBranch.TabIndex = 229
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'chkClearCollect
        '
        Me.chkClearCollect.Location = New System.Drawing.Point(496, 72)
        Me.chkClearCollect.Name = "chkClearCollect"
        Me.chkClearCollect.Size = New System.Drawing.Size(96, 16)
        Me.chkClearCollect.TabIndex = 227
        Me.chkClearCollect.Text = "Cleared / Paid"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 592)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 226
        Me.btnReset.Text = "&Reset"
        '
        'frmInstalmentQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.gbxSaleSeries)
        Me.Controls.Add(Me.gbxPurchaseSeries)
        Me.Controls.Add(Me.lblTransactNote)
        Me.Controls.Add(Me.txtTransactNote)
        Me.Controls.Add(Me.lblInstalmentDateTill)
        Me.Controls.Add(Me.lblInstalmentDateFrom)
        Me.Controls.Add(Me.lblInstalmentPeriod)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grdInstalment)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmInstalmentQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment / Instalment Query"
        CType(Me.grdInstalment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPurchaseSeries.ResumeLayout(False)
        Me.gbxSaleSeries.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
