<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupplierBillQuery
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.fcbSupplierWithBillDebit = New EagleControlLibrary.FieldComboBox
		Me.lblSupplierNameBranch = New System.Windows.Forms.Label
		Me.chkBillPaymentDone = New System.Windows.Forms.CheckBox
		Me.btnExit = New System.Windows.Forms.Button
		Me.btnReset = New System.Windows.Forms.Button
		Me.barInfo = New System.Windows.Forms.StatusBar
		Me.pnlSupplierNameBranch = New System.Windows.Forms.StatusBarPanel
		Me.pcbBillPeriod = New RalleTro.PeriodComboBox
		Me.dteBillDateFrom = New System.Windows.Forms.DateTimePicker
		Me.dteBillDateTill = New System.Windows.Forms.DateTimePicker
		Me.lblBillPeriod = New System.Windows.Forms.Label
		Me.lblBillDateFrom = New System.Windows.Forms.Label
		Me.lblBillDateTill = New System.Windows.Forms.Label
		Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
		Me.lblFieldName = New System.Windows.Forms.Label
		Me.fcbReceiveNo = New EagleControlLibrary.FieldComboBox
		Me.fcbBillDebitNo = New EagleControlLibrary.FieldComboBox
		Me.lblReceiveNo = New System.Windows.Forms.Label
		Me.lblBillDebitNo = New System.Windows.Forms.Label
		Me.grdSupplierBill = New EagleControlLibrary.SupplierBillGrid
		Me.lblPaymentDateTill = New System.Windows.Forms.Label
		Me.lblPaymentDateFrom = New System.Windows.Forms.Label
		Me.lblPaymentPeriod = New System.Windows.Forms.Label
		Me.dtePaymentDateTill = New System.Windows.Forms.DateTimePicker
		Me.dtePaymentDateFrom = New System.Windows.Forms.DateTimePicker
		Me.pcbPaymentPeriod = New RalleTro.PeriodComboBox
		Me.FormContextMenu = New System.Windows.Forms.ContextMenu
		Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
		Me.cmnHelp = New System.Windows.Forms.MenuItem
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkAllSupplier = New System.Windows.Forms.CheckBox
		CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grdSupplierBill, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fcbSupplierWithBillDebit
		'
		Me.fcbSupplierWithBillDebit.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
		Me.fcbSupplierWithBillDebit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fcbSupplierWithBillDebit.BackColor = System.Drawing.SystemColors.Window
		Me.fcbSupplierWithBillDebit.DisplayMember = "CompanyNameBranch"
		Me.fcbSupplierWithBillDebit.ForeColor = System.Drawing.Color.Blue
		Me.fcbSupplierWithBillDebit.Location = New System.Drawing.Point(168, 536)
		Me.fcbSupplierWithBillDebit.Mandatory = False
		Me.fcbSupplierWithBillDebit.MaxDropDownItems = 20
		Me.fcbSupplierWithBillDebit.MaxLength = 205
		Me.fcbSupplierWithBillDebit.Name = "fcbSupplierWithBillDebit"
		Me.fcbSupplierWithBillDebit.Size = New System.Drawing.Size(312, 21)
		Me.fcbSupplierWithBillDebit.TabIndex = 1
		Me.fcbSupplierWithBillDebit.ValueMember = "SupplierID"
		Me.fcbSupplierWithBillDebit.Word = Nothing
		'
		'lblSupplierNameBranch
		'
		Me.lblSupplierNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblSupplierNameBranch.Location = New System.Drawing.Point(168, 520)
		Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
		Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
		Me.lblSupplierNameBranch.TabIndex = 82
		Me.lblSupplierNameBranch.Text = "Supplier"
		'
		'chkBillPaymentDone
		'
		Me.chkBillPaymentDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkBillPaymentDone.Location = New System.Drawing.Point(328, 576)
		Me.chkBillPaymentDone.Name = "chkBillPaymentDone"
		Me.chkBillPaymentDone.Size = New System.Drawing.Size(120, 16)
		Me.chkBillPaymentDone.TabIndex = 4
		Me.chkBillPaymentDone.Text = "Paid"
		'
		'btnExit
		'
		Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnExit.Location = New System.Drawing.Point(928, 568)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(72, 24)
		Me.btnExit.TabIndex = 12
		Me.btnExit.Text = "E&xit"
		'
		'btnReset
		'
		Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnReset.Location = New System.Drawing.Point(848, 568)
		Me.btnReset.Name = "btnReset"
		Me.btnReset.Size = New System.Drawing.Size(72, 24)
		Me.btnReset.TabIndex = 11
		Me.btnReset.Text = "&Reset"
		'
		'barInfo
		'
		Me.barInfo.Location = New System.Drawing.Point(0, 600)
		Me.barInfo.Name = "barInfo"
		Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlSupplierNameBranch})
		Me.barInfo.ShowPanels = True
		Me.barInfo.Size = New System.Drawing.Size(1008, 22)
		Me.barInfo.TabIndex = 88
		'
		'pnlSupplierNameBranch
		'
		Me.pnlSupplierNameBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.pnlSupplierNameBranch.Width = 992
		'
		'pcbBillPeriod
		'
		Me.pcbBillPeriod.AllowEdit = False
		Me.pcbBillPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.pcbBillPeriod.ForeColor = System.Drawing.Color.Blue
		Me.pcbBillPeriod.Location = New System.Drawing.Point(488, 536)
		Me.pcbBillPeriod.Name = "pcbBillPeriod"
		Me.pcbBillPeriod.Size = New System.Drawing.Size(160, 21)
		Me.pcbBillPeriod.TabIndex = 5
		'
		'dteBillDateFrom
		'
		Me.dteBillDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.dteBillDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dteBillDateFrom.Location = New System.Drawing.Point(656, 536)
		Me.dteBillDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dteBillDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dteBillDateFrom.Name = "dteBillDateFrom"
		Me.dteBillDateFrom.Size = New System.Drawing.Size(88, 20)
		Me.dteBillDateFrom.TabIndex = 6
		'
		'dteBillDateTill
		'
		Me.dteBillDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.dteBillDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dteBillDateTill.Location = New System.Drawing.Point(752, 536)
		Me.dteBillDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dteBillDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dteBillDateTill.Name = "dteBillDateTill"
		Me.dteBillDateTill.Size = New System.Drawing.Size(88, 20)
		Me.dteBillDateTill.TabIndex = 7
		'
		'lblBillPeriod
		'
		Me.lblBillPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblBillPeriod.Location = New System.Drawing.Point(488, 520)
		Me.lblBillPeriod.Name = "lblBillPeriod"
		Me.lblBillPeriod.Size = New System.Drawing.Size(160, 16)
		Me.lblBillPeriod.TabIndex = 92
		Me.lblBillPeriod.Text = "Bill Period"
		'
		'lblBillDateFrom
		'
		Me.lblBillDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblBillDateFrom.Location = New System.Drawing.Point(656, 520)
		Me.lblBillDateFrom.Name = "lblBillDateFrom"
		Me.lblBillDateFrom.Size = New System.Drawing.Size(104, 16)
		Me.lblBillDateFrom.TabIndex = 93
		Me.lblBillDateFrom.Text = "Bill Date From"
		'
		'lblBillDateTill
		'
		Me.lblBillDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblBillDateTill.Location = New System.Drawing.Point(752, 520)
		Me.lblBillDateTill.Name = "lblBillDateTill"
		Me.lblBillDateTill.Size = New System.Drawing.Size(88, 16)
		Me.lblBillDateTill.TabIndex = 94
		Me.lblBillDateTill.Text = "Bill Date Till"
		'
		'fcbFieldWithSupplier
		'
		Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
		Me.fcbFieldWithSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
		Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
		Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
		Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(8, 536)
		Me.fcbFieldWithSupplier.Mandatory = False
		Me.fcbFieldWithSupplier.MaxDropDownItems = 20
		Me.fcbFieldWithSupplier.MaxLength = 50
		Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
		Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(152, 21)
		Me.fcbFieldWithSupplier.TabIndex = 0
		Me.fcbFieldWithSupplier.ValueMember = "FieldID"
		Me.fcbFieldWithSupplier.Word = Nothing
		'
		'lblFieldName
		'
		Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblFieldName.Location = New System.Drawing.Point(8, 520)
		Me.lblFieldName.Name = "lblFieldName"
		Me.lblFieldName.Size = New System.Drawing.Size(152, 16)
		Me.lblFieldName.TabIndex = 136
		Me.lblFieldName.Text = "Field"
		'
		'fcbReceiveNo
		'
		Me.fcbReceiveNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
		Me.fcbReceiveNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fcbReceiveNo.BackColor = System.Drawing.SystemColors.Window
		Me.fcbReceiveNo.DisplayMember = "ReceiveNo"
		Me.fcbReceiveNo.ForeColor = System.Drawing.Color.Blue
		Me.fcbReceiveNo.Location = New System.Drawing.Point(8, 576)
		Me.fcbReceiveNo.Mandatory = False
		Me.fcbReceiveNo.MaxDropDownItems = 20
		Me.fcbReceiveNo.MaxLength = 15
		Me.fcbReceiveNo.Name = "fcbReceiveNo"
		Me.fcbReceiveNo.Size = New System.Drawing.Size(152, 21)
		Me.fcbReceiveNo.TabIndex = 2
		Me.fcbReceiveNo.ValueMember = "ReceiveInstID"
		Me.fcbReceiveNo.Word = Nothing
		'
		'fcbBillDebitNo
		'
		Me.fcbBillDebitNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
		Me.fcbBillDebitNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.fcbBillDebitNo.BackColor = System.Drawing.SystemColors.Window
		Me.fcbBillDebitNo.DisplayMember = "BillNo"
		Me.fcbBillDebitNo.ForeColor = System.Drawing.Color.Blue
		Me.fcbBillDebitNo.Location = New System.Drawing.Point(168, 576)
		Me.fcbBillDebitNo.Mandatory = False
		Me.fcbBillDebitNo.MaxDropDownItems = 20
		Me.fcbBillDebitNo.MaxLength = 15
		Me.fcbBillDebitNo.Name = "fcbBillDebitNo"
		Me.fcbBillDebitNo.Size = New System.Drawing.Size(152, 21)
		Me.fcbBillDebitNo.TabIndex = 3
		Me.fcbBillDebitNo.ValueMember = "BillInstID"
		Me.fcbBillDebitNo.Word = Nothing
		'
		'lblReceiveNo
		'
		Me.lblReceiveNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblReceiveNo.Location = New System.Drawing.Point(8, 560)
		Me.lblReceiveNo.Name = "lblReceiveNo"
		Me.lblReceiveNo.Size = New System.Drawing.Size(152, 16)
		Me.lblReceiveNo.TabIndex = 142
		Me.lblReceiveNo.Text = "Supplier DO No"
		'
		'lblBillDebitNo
		'
		Me.lblBillDebitNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblBillDebitNo.Location = New System.Drawing.Point(168, 560)
		Me.lblBillDebitNo.Name = "lblBillDebitNo"
		Me.lblBillDebitNo.Size = New System.Drawing.Size(152, 16)
		Me.lblBillDebitNo.TabIndex = 143
		Me.lblBillDebitNo.Text = "Bill / Debit Note No"
		'
		'grdSupplierBill
		'
		Me.grdSupplierBill.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdSupplierBill.CaptionText = "Supplier Bill"
		Me.grdSupplierBill.DataMember = ""
		Me.grdSupplierBill.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdSupplierBill.Location = New System.Drawing.Point(8, 8)
		Me.grdSupplierBill.Name = "grdSupplierBill"
		Me.grdSupplierBill.ReadOnly = True
		Me.grdSupplierBill.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.AllExcludeID
		Me.grdSupplierBill.Size = New System.Drawing.Size(992, 504)
		Me.grdSupplierBill.SortBy = EagleControlLibrary.SupplierBillGrid.eSortOrder.ByDate
		Me.grdSupplierBill.TabIndex = 144
		Me.grdSupplierBill.TabStop = False
		'
		'lblPaymentDateTill
		'
		Me.lblPaymentDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblPaymentDateTill.Location = New System.Drawing.Point(752, 560)
		Me.lblPaymentDateTill.Name = "lblPaymentDateTill"
		Me.lblPaymentDateTill.Size = New System.Drawing.Size(88, 16)
		Me.lblPaymentDateTill.TabIndex = 150
		Me.lblPaymentDateTill.Text = "Pay. Date Till"
		'
		'lblPaymentDateFrom
		'
		Me.lblPaymentDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblPaymentDateFrom.Location = New System.Drawing.Point(656, 560)
		Me.lblPaymentDateFrom.Name = "lblPaymentDateFrom"
		Me.lblPaymentDateFrom.Size = New System.Drawing.Size(112, 16)
		Me.lblPaymentDateFrom.TabIndex = 149
		Me.lblPaymentDateFrom.Text = "Pay. Date From"
		'
		'lblPaymentPeriod
		'
		Me.lblPaymentPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblPaymentPeriod.Location = New System.Drawing.Point(488, 560)
		Me.lblPaymentPeriod.Name = "lblPaymentPeriod"
		Me.lblPaymentPeriod.Size = New System.Drawing.Size(160, 16)
		Me.lblPaymentPeriod.TabIndex = 148
		Me.lblPaymentPeriod.Text = "Payment Period"
		'
		'dtePaymentDateTill
		'
		Me.dtePaymentDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.dtePaymentDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtePaymentDateTill.Location = New System.Drawing.Point(752, 576)
		Me.dtePaymentDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dtePaymentDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dtePaymentDateTill.Name = "dtePaymentDateTill"
		Me.dtePaymentDateTill.Size = New System.Drawing.Size(88, 20)
		Me.dtePaymentDateTill.TabIndex = 10
		'
		'dtePaymentDateFrom
		'
		Me.dtePaymentDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.dtePaymentDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtePaymentDateFrom.Location = New System.Drawing.Point(656, 576)
		Me.dtePaymentDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
		Me.dtePaymentDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
		Me.dtePaymentDateFrom.Name = "dtePaymentDateFrom"
		Me.dtePaymentDateFrom.Size = New System.Drawing.Size(88, 20)
		Me.dtePaymentDateFrom.TabIndex = 9
		'
		'pcbPaymentPeriod
		'
		Me.pcbPaymentPeriod.AllowEdit = False
		Me.pcbPaymentPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.pcbPaymentPeriod.ForeColor = System.Drawing.Color.Blue
		Me.pcbPaymentPeriod.Location = New System.Drawing.Point(488, 576)
		Me.pcbPaymentPeriod.Name = "pcbPaymentPeriod"
		Me.pcbPaymentPeriod.Size = New System.Drawing.Size(160, 21)
		Me.pcbPaymentPeriod.TabIndex = 8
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
		'chkAllSupplier
		'
		Me.chkAllSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkAllSupplier.Location = New System.Drawing.Point(848, 536)
		Me.chkAllSupplier.Name = "chkAllSupplier"
		Me.chkAllSupplier.Size = New System.Drawing.Size(144, 16)
		Me.chkAllSupplier.TabIndex = 188
		Me.chkAllSupplier.Text = "All Supplier"
		'
		'frmSupplierBillQuery
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1008, 622)
		Me.ContextMenu = Me.FormContextMenu
		Me.Controls.Add(Me.chkAllSupplier)
		Me.Controls.Add(Me.lblPaymentDateTill)
		Me.Controls.Add(Me.lblPaymentDateFrom)
		Me.Controls.Add(Me.lblPaymentPeriod)
		Me.Controls.Add(Me.dtePaymentDateTill)
		Me.Controls.Add(Me.dtePaymentDateFrom)
		Me.Controls.Add(Me.pcbPaymentPeriod)
		Me.Controls.Add(Me.grdSupplierBill)
		Me.Controls.Add(Me.lblBillDebitNo)
		Me.Controls.Add(Me.lblReceiveNo)
		Me.Controls.Add(Me.fcbBillDebitNo)
		Me.Controls.Add(Me.fcbReceiveNo)
		Me.Controls.Add(Me.fcbFieldWithSupplier)
		Me.Controls.Add(Me.lblFieldName)
		Me.Controls.Add(Me.lblBillDateTill)
		Me.Controls.Add(Me.lblBillDateFrom)
		Me.Controls.Add(Me.lblBillPeriod)
		Me.Controls.Add(Me.dteBillDateTill)
		Me.Controls.Add(Me.dteBillDateFrom)
		Me.Controls.Add(Me.pcbBillPeriod)
		Me.Controls.Add(Me.barInfo)
		Me.Controls.Add(Me.btnReset)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.chkBillPaymentDone)
		Me.Controls.Add(Me.lblSupplierNameBranch)
		Me.Controls.Add(Me.fcbSupplierWithBillDebit)
		Me.MinimumSize = New System.Drawing.Size(1016, 649)
		Me.Name = "frmSupplierBillQuery"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Supplier Bill Query"
		CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grdSupplierBill, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents btnReset As System.Windows.Forms.Button
	Friend WithEvents barInfo As System.Windows.Forms.StatusBar
	Friend WithEvents grdSupplierBill As EagleControlLibrary.SupplierBillGrid
	Friend WithEvents lblPaymentDateTill As System.Windows.Forms.Label
	Friend WithEvents lblPaymentDateFrom As System.Windows.Forms.Label
	Friend WithEvents lblPaymentPeriod As System.Windows.Forms.Label
	Friend WithEvents dtePaymentDateTill As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtePaymentDateFrom As System.Windows.Forms.DateTimePicker
	Friend WithEvents pcbPaymentPeriod As RalleTro.PeriodComboBox
	Friend WithEvents dteBillDateFrom As System.Windows.Forms.DateTimePicker
	Friend WithEvents dteBillDateTill As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblBillPeriod As System.Windows.Forms.Label
	Friend WithEvents pcbBillPeriod As RalleTro.PeriodComboBox
	Friend WithEvents lblReceiveNo As System.Windows.Forms.Label
	Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
	Friend WithEvents fcbSupplierWithBillDebit As EagleControlLibrary.FieldComboBox
	Friend WithEvents fcbBillDebitNo As EagleControlLibrary.FieldComboBox
	Friend WithEvents lblBillDebitNo As System.Windows.Forms.Label
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
	Friend WithEvents chkBillPaymentDone As System.Windows.Forms.CheckBox
	Friend WithEvents lblFieldName As System.Windows.Forms.Label
	Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
	Friend WithEvents pnlSupplierNameBranch As System.Windows.Forms.StatusBarPanel
	Friend WithEvents chkAllSupplier As System.Windows.Forms.CheckBox
	Friend WithEvents fcbReceiveNo As EagleControlLibrary.FieldComboBox
	Friend WithEvents lblBillDateFrom As System.Windows.Forms.Label
	Friend WithEvents lblBillDateTill As System.Windows.Forms.Label

End Class
