Partial Class frmSupplierBillInstalment
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
        MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents numBillInstPaid As RalleTro.NumberBox
    Friend WithEvents numBillInstAmount As RalleTro.NumberBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblSupplierBillNo As System.Windows.Forms.Label
    Friend WithEvents fcbBillNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents grdInstalment As EagleControlLibrary.InstalmentGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents grdPurchaseInstalment As EagleControlLibrary.PurchaseInstalmentGrid
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblTransactDate As System.Windows.Forms.Label
    Friend WithEvents dteTransactDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTransactNote As System.Windows.Forms.TextBox
    Friend WithEvents lblTransactNote As System.Windows.Forms.Label
    Friend WithEvents numTransactCredit As RalleTro.NumberBox
    Friend WithEvents lblTransactCredit As System.Windows.Forms.Label
    Friend WithEvents lblDepositUsedForBill As System.Windows.Forms.Label
    Friend WithEvents numTotalDepositForBill As RalleTro.NumberBox
    Friend WithEvents lblTotalDepositForBill As System.Windows.Forms.Label
    Friend WithEvents numDepositUsedForBill As RalleTro.NumberBox
    Friend WithEvents numDepositBalanceForBill As RalleTro.NumberBox
    Friend WithEvents lblDepositBalanceForBill As System.Windows.Forms.Label
    Friend WithEvents lblTransactNo As System.Windows.Forms.Label
    Friend WithEvents txtTransactNo As System.Windows.Forms.TextBox
    Friend WithEvents gbxSupplierBill As System.Windows.Forms.GroupBox
    Friend WithEvents gbxPurchaseDepositUse As System.Windows.Forms.GroupBox
    Friend WithEvents lblTransactDescription As System.Windows.Forms.Label
    Friend WithEvents numExchangeRate As RalleTro.NumberBox
    Friend WithEvents lblExchangeRate As System.Windows.Forms.Label
    Friend WithEvents numCurrencyCredit As RalleTro.NumberBox
    Friend WithEvents numCurrencyBalance As RalleTro.NumberBox
    Friend WithEvents lblCurrencyCredit As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyBalance As System.Windows.Forms.Label
    Friend WithEvents numBillInstBalance As RalleTro.NumberBox
    Friend WithEvents lblBillInstBalance As System.Windows.Forms.Label
    Friend WithEvents dcbTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents chkShowBillPaymentDone As System.Windows.Forms.CheckBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBillInstAmount As System.Windows.Forms.Label
    Friend WithEvents lblBillInstPaid As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.chkShowBillPaymentDone = New System.Windows.Forms.CheckBox()
        Me.lblDepositUsedForBill = New System.Windows.Forms.Label()
        Me.numDepositUsedForBill = New RalleTro.NumberBox()
        Me.numBillInstPaid = New RalleTro.NumberBox()
        Me.numTotalDepositForBill = New RalleTro.NumberBox()
        Me.numBillInstAmount = New RalleTro.NumberBox()
        Me.numDepositBalanceForBill = New RalleTro.NumberBox()
        Me.numTransactCredit = New RalleTro.NumberBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblTotalDepositForBill = New System.Windows.Forms.Label()
        Me.lblSupplierBillNo = New System.Windows.Forms.Label()
        Me.fcbBillNo = New EagleControlLibrary.FieldComboBox()
        Me.lblDepositBalanceForBill = New System.Windows.Forms.Label()
        Me.lblTransactCredit = New System.Windows.Forms.Label()
        Me.grdInstalment = New EagleControlLibrary.InstalmentGrid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.barInfo = New System.Windows.Forms.StatusBar()
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel()
        Me.grdPurchaseInstalment = New EagleControlLibrary.PurchaseInstalmentGrid()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblTransactDescription = New System.Windows.Forms.Label()
        Me.lblTransactDate = New System.Windows.Forms.Label()
        Me.dteTransactDate = New System.Windows.Forms.DateTimePicker()
        Me.txtTransactNote = New System.Windows.Forms.TextBox()
        Me.lblTransactNote = New System.Windows.Forms.Label()
        Me.lblTransactNo = New System.Windows.Forms.Label()
        Me.txtTransactNo = New System.Windows.Forms.TextBox()
        Me.gbxSupplierBill = New System.Windows.Forms.GroupBox()
        Me.lblBillInstBalance = New System.Windows.Forms.Label()
        Me.numBillInstBalance = New RalleTro.NumberBox()
        Me.lblBillInstPaid = New System.Windows.Forms.Label()
        Me.lblBillInstAmount = New System.Windows.Forms.Label()
        Me.gbxPurchaseDepositUse = New System.Windows.Forms.GroupBox()
        Me.lblCurrencyBalance = New System.Windows.Forms.Label()
        Me.lblCurrencyCredit = New System.Windows.Forms.Label()
        Me.numCurrencyBalance = New RalleTro.NumberBox()
        Me.numCurrencyCredit = New RalleTro.NumberBox()
        Me.lblExchangeRate = New System.Windows.Forms.Label()
        Me.numExchangeRate = New RalleTro.NumberBox()
        Me.dcbTransactionDescription = New EagleControlLibrary.DistinctComboBox()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        CType(Me.grdInstalment,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pnlCurrency,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.grdPurchaseInstalment,System.ComponentModel.ISupportInitialize).BeginInit
        Me.gbxSupplierBill.SuspendLayout
        Me.gbxPurchaseDepositUse.SuspendLayout
        Me.SuspendLayout
        '
        'chkShowBillPaymentDone
        '
        Me.chkShowBillPaymentDone.Location = New System.Drawing.Point(232, 24)
        Me.chkShowBillPaymentDone.Name = "chkShowBillPaymentDone"
        Me.chkShowBillPaymentDone.Size = New System.Drawing.Size(88, 32)
        Me.chkShowBillPaymentDone.TabIndex = 1
        Me.chkShowBillPaymentDone.Text = "Show Fully Paid"
        Me.chkShowBillPaymentDone.Visible = false
        '
        'lblDepositUsedForBill
        '
        Me.lblDepositUsedForBill.Location = New System.Drawing.Point(120, 16)
        Me.lblDepositUsedForBill.Name = "lblDepositUsedForBill"
        Me.lblDepositUsedForBill.Size = New System.Drawing.Size(96, 16)
        Me.lblDepositUsedForBill.TabIndex = 220
        Me.lblDepositUsedForBill.Text = "Deposit Used"
        '
        'numDepositUsedForBill
        '
        Me.numDepositUsedForBill.AllowZero = true
        Me.numDepositUsedForBill.BackColor = System.Drawing.SystemColors.Control
        Me.numDepositUsedForBill.Digit = Nothing
        Me.numDepositUsedForBill.Location = New System.Drawing.Point(120, 32)
        Me.numDepositUsedForBill.Mandatory = false
        Me.numDepositUsedForBill.MaxLength = 21
        Me.numDepositUsedForBill.Name = "numDepositUsedForBill"
        Me.numDepositUsedForBill.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numDepositUsedForBill.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDepositUsedForBill.ReadOnly = true
        Me.numDepositUsedForBill.Size = New System.Drawing.Size(96, 20)
        Me.numDepositUsedForBill.TabIndex = 219
        Me.numDepositUsedForBill.TabStop = false
        Me.numDepositUsedForBill.Text = "0"
        Me.numDepositUsedForBill.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numBillInstPaid
        '
        Me.numBillInstPaid.AllowZero = true
        Me.numBillInstPaid.BackColor = System.Drawing.SystemColors.Control
        Me.numBillInstPaid.Digit = Nothing
        Me.numBillInstPaid.Location = New System.Drawing.Point(120, 72)
        Me.numBillInstPaid.Mandatory = false
        Me.numBillInstPaid.MaxLength = 21
        Me.numBillInstPaid.Name = "numBillInstPaid"
        Me.numBillInstPaid.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numBillInstPaid.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numBillInstPaid.ReadOnly = true
        Me.numBillInstPaid.Size = New System.Drawing.Size(96, 20)
        Me.numBillInstPaid.TabIndex = 218
        Me.numBillInstPaid.TabStop = false
        Me.numBillInstPaid.Text = "0"
        Me.numBillInstPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numTotalDepositForBill
        '
        Me.numTotalDepositForBill.AllowZero = true
        Me.numTotalDepositForBill.BackColor = System.Drawing.SystemColors.Control
        Me.numTotalDepositForBill.Digit = Nothing
        Me.numTotalDepositForBill.Location = New System.Drawing.Point(8, 32)
        Me.numTotalDepositForBill.Mandatory = false
        Me.numTotalDepositForBill.MaxLength = 21
        Me.numTotalDepositForBill.Name = "numTotalDepositForBill"
        Me.numTotalDepositForBill.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numTotalDepositForBill.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTotalDepositForBill.ReadOnly = true
        Me.numTotalDepositForBill.Size = New System.Drawing.Size(104, 20)
        Me.numTotalDepositForBill.TabIndex = 215
        Me.numTotalDepositForBill.TabStop = false
        Me.numTotalDepositForBill.Text = "0"
        Me.numTotalDepositForBill.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numBillInstAmount
        '
        Me.numBillInstAmount.AllowZero = true
        Me.numBillInstAmount.BackColor = System.Drawing.SystemColors.Control
        Me.numBillInstAmount.Digit = Nothing
        Me.numBillInstAmount.Location = New System.Drawing.Point(8, 72)
        Me.numBillInstAmount.Mandatory = false
        Me.numBillInstAmount.MaxLength = 21
        Me.numBillInstAmount.Name = "numBillInstAmount"
        Me.numBillInstAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numBillInstAmount.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numBillInstAmount.ReadOnly = true
        Me.numBillInstAmount.Size = New System.Drawing.Size(104, 20)
        Me.numBillInstAmount.TabIndex = 213
        Me.numBillInstAmount.TabStop = false
        Me.numBillInstAmount.Text = "0"
        Me.numBillInstAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numDepositBalanceForBill
        '
        Me.numDepositBalanceForBill.AllowZero = true
        Me.numDepositBalanceForBill.BackColor = System.Drawing.SystemColors.Control
        Me.numDepositBalanceForBill.Digit = Nothing
        Me.numDepositBalanceForBill.Location = New System.Drawing.Point(224, 32)
        Me.numDepositBalanceForBill.Mandatory = false
        Me.numDepositBalanceForBill.MaxLength = 21
        Me.numDepositBalanceForBill.Name = "numDepositBalanceForBill"
        Me.numDepositBalanceForBill.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numDepositBalanceForBill.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numDepositBalanceForBill.ReadOnly = true
        Me.numDepositBalanceForBill.Size = New System.Drawing.Size(96, 20)
        Me.numDepositBalanceForBill.TabIndex = 210
        Me.numDepositBalanceForBill.TabStop = false
        Me.numDepositBalanceForBill.Text = "0"
        Me.numDepositBalanceForBill.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numTransactCredit
        '
        Me.numTransactCredit.AllowZero = false
        Me.numTransactCredit.BackColor = System.Drawing.Color.LightPink
        Me.numTransactCredit.Digit = Nothing
        Me.numTransactCredit.Location = New System.Drawing.Point(224, 72)
        Me.numTransactCredit.Mandatory = true
        Me.numTransactCredit.MaxLength = 21
        Me.numTransactCredit.Name = "numTransactCredit"
        Me.numTransactCredit.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numTransactCredit.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTransactCredit.Size = New System.Drawing.Size(96, 20)
        Me.numTransactCredit.TabIndex = 2
        Me.numTransactCredit.Text = "0"
        Me.numTransactCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 400)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'lblTotalDepositForBill
        '
        Me.lblTotalDepositForBill.Location = New System.Drawing.Point(8, 16)
        Me.lblTotalDepositForBill.Name = "lblTotalDepositForBill"
        Me.lblTotalDepositForBill.Size = New System.Drawing.Size(104, 16)
        Me.lblTotalDepositForBill.TabIndex = 216
        Me.lblTotalDepositForBill.Text = "Deposit"
        '
        'lblSupplierBillNo
        '
        Me.lblSupplierBillNo.Location = New System.Drawing.Point(8, 16)
        Me.lblSupplierBillNo.Name = "lblSupplierBillNo"
        Me.lblSupplierBillNo.Size = New System.Drawing.Size(208, 16)
        Me.lblSupplierBillNo.TabIndex = 214
        Me.lblSupplierBillNo.Text = "Supplier Bill No"
        '
        'fcbBillNo
        '
        Me.fcbBillNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbBillNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbBillNo.DisplayMember = "BillNo"
        Me.fcbBillNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbBillNo.Location = New System.Drawing.Point(8, 32)
        Me.fcbBillNo.Mandatory = true
        Me.fcbBillNo.MaxDropDownItems = 20
        Me.fcbBillNo.MaxLength = 15
        Me.fcbBillNo.Name = "fcbBillNo"
        Me.fcbBillNo.Size = New System.Drawing.Size(208, 21)
        Me.fcbBillNo.TabIndex = 0
        Me.fcbBillNo.ValueMember = "BillInstID"
        Me.fcbBillNo.Word = Nothing
        '
        'lblDepositBalanceForBill
        '
        Me.lblDepositBalanceForBill.Location = New System.Drawing.Point(224, 16)
        Me.lblDepositBalanceForBill.Name = "lblDepositBalanceForBill"
        Me.lblDepositBalanceForBill.Size = New System.Drawing.Size(96, 16)
        Me.lblDepositBalanceForBill.TabIndex = 211
        Me.lblDepositBalanceForBill.Text = "Deposit Balance"
        '
        'lblTransactCredit
        '
        Me.lblTransactCredit.Location = New System.Drawing.Point(224, 56)
        Me.lblTransactCredit.Name = "lblTransactCredit"
        Me.lblTransactCredit.Size = New System.Drawing.Size(96, 16)
        Me.lblTransactCredit.TabIndex = 209
        Me.lblTransactCredit.Text = "Credit"
        '
        'grdInstalment
        '
        Me.grdInstalment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grdInstalment.CaptionText = "Instalment"
        Me.grdInstalment.DataMember = ""
        Me.grdInstalment.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdInstalment.Location = New System.Drawing.Point(8, 208)
        Me.grdInstalment.Name = "grdInstalment"
        Me.grdInstalment.ReadOnly = true
        Me.grdInstalment.ShowColumn = EagleControlLibrary.InstalmentGrid.eGridStyle.FULL
        Me.grdInstalment.Size = New System.Drawing.Size(656, 200)
        Me.grdInstalment.SortBy = EagleControlLibrary.InstalmentGrid.eSortOrder.DEFAULT_
        Me.grdInstalment.TabIndex = 223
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
        'barInfo
        '
        Me.barInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 408)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlCurrency})
        Me.barInfo.ShowPanels = true
        Me.barInfo.Size = New System.Drawing.Size(928, 22)
        Me.barInfo.TabIndex = 224
        Me.barInfo.Text = "Info"
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlCurrency.Width = 912
        '
        'grdPurchaseInstalment
        '
        Me.grdPurchaseInstalment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.grdPurchaseInstalment.CaptionText = "Purchase Order Deposit"
        Me.grdPurchaseInstalment.DataMember = ""
        Me.grdPurchaseInstalment.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPurchaseInstalment.Location = New System.Drawing.Point(8, 8)
        Me.grdPurchaseInstalment.Name = "grdPurchaseInstalment"
        Me.grdPurchaseInstalment.ReadOnly = true
        Me.grdPurchaseInstalment.ShowColumn = EagleControlLibrary.PurchaseInstalmentGrid.eGridStyle.SMALL
        Me.grdPurchaseInstalment.Size = New System.Drawing.Size(656, 200)
        Me.grdPurchaseInstalment.SortBy = EagleControlLibrary.PurchaseInstalmentGrid.eSortOrder.DEFAULT_
        Me.grdPurchaseInstalment.TabIndex = 225
        Me.grdPurchaseInstalment.TabStop = false
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(8, 256)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Nex&t"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(88, 256)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(168, 256)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 7
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(248, 256)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "&Delete"
        '
        'lblTransactDescription
        '
        Me.lblTransactDescription.Location = New System.Drawing.Point(8, 136)
        Me.lblTransactDescription.Name = "lblTransactDescription"
        Me.lblTransactDescription.Size = New System.Drawing.Size(312, 16)
        Me.lblTransactDescription.TabIndex = 236
        Me.lblTransactDescription.Text = "Description"
        '
        'lblTransactDate
        '
        Me.lblTransactDate.Location = New System.Drawing.Point(120, 56)
        Me.lblTransactDate.Name = "lblTransactDate"
        Me.lblTransactDate.Size = New System.Drawing.Size(104, 16)
        Me.lblTransactDate.TabIndex = 241
        Me.lblTransactDate.Text = "Transaction Date"
        '
        'dteTransactDate
        '
        Me.dteTransactDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteTransactDate.Location = New System.Drawing.Point(120, 72)
        Me.dteTransactDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteTransactDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteTransactDate.Name = "dteTransactDate"
        Me.dteTransactDate.Size = New System.Drawing.Size(96, 20)
        Me.dteTransactDate.TabIndex = 1
        '
        'txtTransactNote
        '
        Me.txtTransactNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtTransactNote.Location = New System.Drawing.Point(8, 192)
        Me.txtTransactNote.MaxLength = 1000
        Me.txtTransactNote.Multiline = true
        Me.txtTransactNote.Name = "txtTransactNote"
        Me.txtTransactNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTransactNote.Size = New System.Drawing.Size(312, 56)
        Me.txtTransactNote.TabIndex = 4
        Me.txtTransactNote.Text = ""
        '
        'lblTransactNote
        '
        Me.lblTransactNote.Location = New System.Drawing.Point(8, 176)
        Me.lblTransactNote.Name = "lblTransactNote"
        Me.lblTransactNote.Size = New System.Drawing.Size(312, 16)
        Me.lblTransactNote.TabIndex = 243
        Me.lblTransactNote.Text = "Note"
        '
        'lblTransactNo
        '
        Me.lblTransactNo.Location = New System.Drawing.Point(8, 56)
        Me.lblTransactNo.Name = "lblTransactNo"
        Me.lblTransactNo.Size = New System.Drawing.Size(104, 16)
        Me.lblTransactNo.TabIndex = 239
        Me.lblTransactNo.Text = "Transaction No"
        '
        'txtTransactNo
        '
        Me.txtTransactNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtTransactNo.Location = New System.Drawing.Point(8, 72)
        Me.txtTransactNo.MaxLength = 30
        Me.txtTransactNo.Name = "txtTransactNo"
        Me.txtTransactNo.Size = New System.Drawing.Size(104, 20)
        Me.txtTransactNo.TabIndex = 0
        Me.txtTransactNo.Text = ""
        '
        'gbxSupplierBill
        '
        Me.gbxSupplierBill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbxSupplierBill.Controls.Add(Me.lblBillInstBalance)
        Me.gbxSupplierBill.Controls.Add(Me.numBillInstBalance)
        Me.gbxSupplierBill.Controls.Add(Me.lblBillInstPaid)
        Me.gbxSupplierBill.Controls.Add(Me.lblBillInstAmount)
        Me.gbxSupplierBill.Controls.Add(Me.lblSupplierBillNo)
        Me.gbxSupplierBill.Controls.Add(Me.fcbBillNo)
        Me.gbxSupplierBill.Controls.Add(Me.chkShowBillPaymentDone)
        Me.gbxSupplierBill.Controls.Add(Me.numBillInstPaid)
        Me.gbxSupplierBill.Controls.Add(Me.numBillInstAmount)
        Me.gbxSupplierBill.Location = New System.Drawing.Point(672, 0)
        Me.gbxSupplierBill.Name = "gbxSupplierBill"
        Me.gbxSupplierBill.Size = New System.Drawing.Size(328, 104)
        Me.gbxSupplierBill.TabIndex = 0
        Me.gbxSupplierBill.TabStop = false
        Me.gbxSupplierBill.Text = "Supplier Bill"
        '
        'lblBillInstBalance
        '
        Me.lblBillInstBalance.Location = New System.Drawing.Point(224, 56)
        Me.lblBillInstBalance.Name = "lblBillInstBalance"
        Me.lblBillInstBalance.Size = New System.Drawing.Size(88, 16)
        Me.lblBillInstBalance.TabIndex = 225
        Me.lblBillInstBalance.Text = "Balance"
        '
        'numBillInstBalance
        '
        Me.numBillInstBalance.AllowZero = true
        Me.numBillInstBalance.BackColor = System.Drawing.SystemColors.Control
        Me.numBillInstBalance.Digit = Nothing
        Me.numBillInstBalance.Location = New System.Drawing.Point(224, 72)
        Me.numBillInstBalance.Mandatory = false
        Me.numBillInstBalance.MaxLength = 21
        Me.numBillInstBalance.Name = "numBillInstBalance"
        Me.numBillInstBalance.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numBillInstBalance.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numBillInstBalance.ReadOnly = true
        Me.numBillInstBalance.Size = New System.Drawing.Size(96, 20)
        Me.numBillInstBalance.TabIndex = 224
        Me.numBillInstBalance.TabStop = false
        Me.numBillInstBalance.Text = "0"
        Me.numBillInstBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBillInstPaid
        '
        Me.lblBillInstPaid.Location = New System.Drawing.Point(120, 56)
        Me.lblBillInstPaid.Name = "lblBillInstPaid"
        Me.lblBillInstPaid.Size = New System.Drawing.Size(88, 16)
        Me.lblBillInstPaid.TabIndex = 223
        Me.lblBillInstPaid.Text = "Total Paid"
        '
        'lblBillInstAmount
        '
        Me.lblBillInstAmount.Location = New System.Drawing.Point(8, 56)
        Me.lblBillInstAmount.Name = "lblBillInstAmount"
        Me.lblBillInstAmount.Size = New System.Drawing.Size(88, 16)
        Me.lblBillInstAmount.TabIndex = 222
        Me.lblBillInstAmount.Text = "Grand Total"
        '
        'gbxPurchaseDepositUse
        '
        Me.gbxPurchaseDepositUse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblCurrencyBalance)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblCurrencyCredit)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numCurrencyBalance)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numCurrencyCredit)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblExchangeRate)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numExchangeRate)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.dcbTransactionDescription)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.txtTransactNo)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblDepositUsedForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblDepositBalanceForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numDepositBalanceForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numTotalDepositForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTransactDate)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.dteTransactDate)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numDepositUsedForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTotalDepositForBill)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTransactNo)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.numTransactCredit)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTransactCredit)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTransactDescription)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.txtTransactNote)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.lblTransactNote)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.btnCorrect)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.btnDelete)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.btnAdd)
        Me.gbxPurchaseDepositUse.Controls.Add(Me.btnNext)
        Me.gbxPurchaseDepositUse.Location = New System.Drawing.Point(672, 104)
        Me.gbxPurchaseDepositUse.Name = "gbxPurchaseDepositUse"
        Me.gbxPurchaseDepositUse.Size = New System.Drawing.Size(328, 288)
        Me.gbxPurchaseDepositUse.TabIndex = 1
        Me.gbxPurchaseDepositUse.TabStop = false
        Me.gbxPurchaseDepositUse.Text = "Purchase Deposit Use"
        '
        'lblCurrencyBalance
        '
        Me.lblCurrencyBalance.Location = New System.Drawing.Point(120, 96)
        Me.lblCurrencyBalance.Name = "lblCurrencyBalance"
        Me.lblCurrencyBalance.Size = New System.Drawing.Size(96, 16)
        Me.lblCurrencyBalance.TabIndex = 264
        Me.lblCurrencyBalance.Text = "Balance"
        '
        'lblCurrencyCredit
        '
        Me.lblCurrencyCredit.Location = New System.Drawing.Point(224, 96)
        Me.lblCurrencyCredit.Name = "lblCurrencyCredit"
        Me.lblCurrencyCredit.Size = New System.Drawing.Size(96, 16)
        Me.lblCurrencyCredit.TabIndex = 263
        Me.lblCurrencyCredit.Text = "Credit"
        '
        'numCurrencyBalance
        '
        Me.numCurrencyBalance.AllowZero = true
        Me.numCurrencyBalance.BackColor = System.Drawing.SystemColors.Control
        Me.numCurrencyBalance.Digit = Nothing
        Me.numCurrencyBalance.Location = New System.Drawing.Point(120, 112)
        Me.numCurrencyBalance.Mandatory = false
        Me.numCurrencyBalance.MaxLength = 21
        Me.numCurrencyBalance.Name = "numCurrencyBalance"
        Me.numCurrencyBalance.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numCurrencyBalance.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCurrencyBalance.ReadOnly = true
        Me.numCurrencyBalance.Size = New System.Drawing.Size(96, 20)
        Me.numCurrencyBalance.TabIndex = 262
        Me.numCurrencyBalance.TabStop = false
        Me.numCurrencyBalance.Text = "0"
        Me.numCurrencyBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numCurrencyCredit
        '
        Me.numCurrencyCredit.AllowZero = true
        Me.numCurrencyCredit.BackColor = System.Drawing.SystemColors.Control
        Me.numCurrencyCredit.Digit = Nothing
        Me.numCurrencyCredit.Location = New System.Drawing.Point(224, 112)
        Me.numCurrencyCredit.Mandatory = false
        Me.numCurrencyCredit.MaxLength = 21
        Me.numCurrencyCredit.Name = "numCurrencyCredit"
        Me.numCurrencyCredit.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numCurrencyCredit.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numCurrencyCredit.ReadOnly = true
        Me.numCurrencyCredit.Size = New System.Drawing.Size(96, 20)
        Me.numCurrencyCredit.TabIndex = 261
        Me.numCurrencyCredit.TabStop = false
        Me.numCurrencyCredit.Text = "0"
        Me.numCurrencyCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblExchangeRate
        '
        Me.lblExchangeRate.Location = New System.Drawing.Point(8, 96)
        Me.lblExchangeRate.Name = "lblExchangeRate"
        Me.lblExchangeRate.Size = New System.Drawing.Size(104, 16)
        Me.lblExchangeRate.TabIndex = 260
        Me.lblExchangeRate.Text = "Exchange Rate"
        '
        'numExchangeRate
        '
        Me.numExchangeRate.AllowZero = true
        Me.numExchangeRate.BackColor = System.Drawing.SystemColors.Control
        Me.numExchangeRate.Digit = Nothing
        Me.numExchangeRate.Location = New System.Drawing.Point(8, 112)
        Me.numExchangeRate.Mandatory = false
        Me.numExchangeRate.MaxLength = 21
        Me.numExchangeRate.Name = "numExchangeRate"
        Me.numExchangeRate.NumberMax = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.numExchangeRate.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numExchangeRate.ReadOnly = true
        Me.numExchangeRate.Size = New System.Drawing.Size(104, 20)
        Me.numExchangeRate.TabIndex = 245
        Me.numExchangeRate.Text = "0"
        Me.numExchangeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dcbTransactionDescription
        '
        Me.dcbTransactionDescription.AllowEdit = true
        Me.dcbTransactionDescription.BackColor = System.Drawing.Color.LightYellow
        Me.dcbTransactionDescription.DisplayMember = "TransactionDescription"
        Me.dcbTransactionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbTransactionDescription.Location = New System.Drawing.Point(8, 152)
        Me.dcbTransactionDescription.Mandatory = true
        Me.dcbTransactionDescription.MaxDropDownItems = 15
        Me.dcbTransactionDescription.MaxLength = 100
        Me.dcbTransactionDescription.Name = "dcbTransactionDescription"
        Me.dcbTransactionDescription.Size = New System.Drawing.Size(312, 21)
        Me.dcbTransactionDescription.TabIndex = 244
        Me.dcbTransactionDescription.ValueMember = "TransactionDescription"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(672, 392)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(80, 16)
        Me.lnkTutorial.TabIndex = 254
        Me.lnkTutorial.TabStop = true
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmSupplierBillInstalment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 430)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.gbxPurchaseDepositUse)
        Me.Controls.Add(Me.gbxSupplierBill)
        Me.Controls.Add(Me.grdPurchaseInstalment)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.grdInstalment)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 457)
        Me.Name = "frmSupplierBillInstalment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Use Purchase Order's Deposit"
        CType(Me.grdInstalment,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pnlCurrency,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grdPurchaseInstalment,System.ComponentModel.ISupportInitialize).EndInit
        Me.gbxSupplierBill.ResumeLayout(false)
        Me.gbxPurchaseDepositUse.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
