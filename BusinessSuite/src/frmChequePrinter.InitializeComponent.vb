Partial Public Class frmChequePrinter
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmChequePrinter))
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.prtPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn7 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn8 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn9 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn10 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn11 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn12 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn13 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridBoolColumn1 = New System.Windows.Forms.DataGridBoolColumn
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabFrontPage = New System.Windows.Forms.TabPage
        Me.numChequeNo = New RalleTro.NumberBox
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.btnEditAccount = New System.Windows.Forms.Button
        Me.gbxPayTo = New System.Windows.Forms.GroupBox
        Me.gbxGroup = New System.Windows.Forms.GroupBox
        Me.radCustomerNameBranch = New System.Windows.Forms.RadioButton
        Me.radSupplierNameBranch = New System.Windows.Forms.RadioButton
        Me.radAll = New System.Windows.Forms.RadioButton
        Me.radBankNameBranch = New System.Windows.Forms.RadioButton
        Me.radUnspecified = New System.Windows.Forms.RadioButton
        Me.radOrganizationNameBranch = New System.Windows.Forms.RadioButton
        Me.radAccountNameNo = New System.Windows.Forms.RadioButton
        Me.chkAllOrganization = New System.Windows.Forms.CheckBox
        Me.chkIndividual = New System.Windows.Forms.CheckBox
        Me.chkPad = New System.Windows.Forms.CheckBox
        Me.txtPay = New System.Windows.Forms.TextBox
        Me.inflSelectPay = New System.Windows.Forms.Label
        Me.fcbCompany = New EagleControlLibrary.FieldComboBox
        Me.infGroup = New System.Windows.Forms.Label
        Me.chkLeft = New System.Windows.Forms.CheckBox
        Me.chkDiscontinued = New System.Windows.Forms.CheckBox
        Me.chkNameOnly = New System.Windows.Forms.CheckBox
        Me.fcbPay = New EagleControlLibrary.FieldComboBox
        Me.infPay = New System.Windows.Forms.Label
        Me.chkCrossOrBearer = New System.Windows.Forms.CheckBox
        Me.lblChequeNo = New System.Windows.Forms.Label
        Me.lblChequeDate = New System.Windows.Forms.Label
        Me.lblChequeOutAmount = New System.Windows.Forms.Label
        Me.numAmount = New RalleTro.NumberBox
        Me.lblPayFromAccount = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.fcbFromAccountNo = New EagleControlLibrary.FieldComboBox
        Me.dteDate = New System.Windows.Forms.DateTimePicker
        Me.fcbSymbol = New EagleControlLibrary.FieldComboBox
        Me.gbxRemitTo = New System.Windows.Forms.GroupBox
        Me.txtToTransactNo = New System.Windows.Forms.TextBox
        Me.lblToRemitDate = New System.Windows.Forms.Label
        Me.dteToRemitDate = New System.Windows.Forms.DateTimePicker
        Me.lblToTransactNo = New System.Windows.Forms.Label
        Me.dcbToTransactionDescription = New EagleControlLibrary.DistinctComboBox
        Me.lblToTransactionDescription = New System.Windows.Forms.Label
        Me.chkAddAfterPrint = New System.Windows.Forms.CheckBox
        Me.gbxDateFormat = New System.Windows.Forms.GroupBox
        Me.lblFormat = New System.Windows.Forms.Label
        Me.lblDateSpace = New System.Windows.Forms.Label
        Me.dfbDateFormat = New RalleTro.DateFormatComboBox
        Me.nudDateSpace = New RalleTro.NumberUpDown
        Me.tabBackPage = New System.Windows.Forms.TabPage
        Me.nudAccountSpace = New RalleTro.NumberUpDown
        Me.chkByOrganization = New System.Windows.Forms.CheckBox
        Me.chkIncludeLabel = New System.Windows.Forms.CheckBox
        Me.lblSpace01 = New System.Windows.Forms.Label
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblAccountNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtAccountNo = New System.Windows.Forms.TextBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.lblChequeRemark = New System.Windows.Forms.Label
        Me.nblMeasureCharacterWidth = New System.Windows.Forms.Label
        Me.tabSetup = New System.Windows.Forms.TabPage
        Me.btnChangeSide = New System.Windows.Forms.Button
        Me.btnUpdateAll = New System.Windows.Forms.Button
        Me.gbxPrint = New System.Windows.Forms.GroupBox
        Me.infUnit = New System.Windows.Forms.Label
        Me.nudTopOffset = New RalleTro.NumberUpDown
        Me.nudLeftOffset = New RalleTro.NumberUpDown
        Me.lblLeftOffset = New System.Windows.Forms.Label
        Me.lblTopOffset = New System.Windows.Forms.Label
        Me.cbxPrinter = New System.Windows.Forms.ComboBox
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.btnDefault = New System.Windows.Forms.Button
        Me.grdReportSetting = New EagleControlLibrary.ReportSettingGrid
        Me.chkBackPage = New System.Windows.Forms.CheckBox
        Me.tbcCheque = New System.Windows.Forms.TabControl
        Me.tabFrontPage.SuspendLayout()
        Me.gbxPayTo.SuspendLayout()
        Me.gbxGroup.SuspendLayout()
        Me.gbxRemitTo.SuspendLayout()
        Me.gbxDateFormat.SuspendLayout()
        CType(Me.nudDateSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBackPage.SuspendLayout()
        CType(Me.nudAccountSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSetup.SuspendLayout()
        Me.gbxPrint.SuspendLayout()
        CType(Me.nudTopOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeftOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdReportSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcCheque.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.DisplayGroupTree = False
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 240
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowExportButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowPageNavigateButtons = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.ShowTextSearchButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 33
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(928, 8)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Pre&view"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 72)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(928, 40)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Nothing
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5, Me.DataGridTextBoxColumn6, Me.DataGridTextBoxColumn7, Me.DataGridTextBoxColumn8, Me.DataGridTextBoxColumn9, Me.DataGridTextBoxColumn10, Me.DataGridTextBoxColumn11, Me.DataGridTextBoxColumn12, Me.DataGridTextBoxColumn13, Me.DataGridBoolColumn1})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = ""
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "ObjID"
        Me.DataGridTextBoxColumn1.MappingName = "ReportObjectID"
        Me.DataGridTextBoxColumn1.Width = 0
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "RptID"
        Me.DataGridTextBoxColumn2.MappingName = "ReportID"
        Me.DataGridTextBoxColumn2.Width = 0
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "DocID"
        Me.DataGridTextBoxColumn3.MappingName = "DocumentID"
        Me.DataGridTextBoxColumn3.Width = 0
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Document Name"
        Me.DataGridTextBoxColumn4.MappingName = "DocumentName"
        Me.DataGridTextBoxColumn4.Width = 0
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Report Object"
        Me.DataGridTextBoxColumn5.MappingName = "ReportObject"
        Me.DataGridTextBoxColumn5.Width = 0
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "Object Name"
        Me.DataGridTextBoxColumn6.MappingName = "ReportObjectName"
        Me.DataGridTextBoxColumn6.Width = 130
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DataGridTextBoxColumn7.Format = "n1"
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.HeaderText = "Left(mm)|"
        Me.DataGridTextBoxColumn7.MappingName = "mmLeft"
        Me.DataGridTextBoxColumn7.Width = 60
        '
        'DataGridTextBoxColumn8
        '
        Me.DataGridTextBoxColumn8.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DataGridTextBoxColumn8.Format = "n1"
        Me.DataGridTextBoxColumn8.FormatInfo = Nothing
        Me.DataGridTextBoxColumn8.HeaderText = "Top(mm)|"
        Me.DataGridTextBoxColumn8.MappingName = "mmTop"
        Me.DataGridTextBoxColumn8.Width = 60
        '
        'DataGridTextBoxColumn9
        '
        Me.DataGridTextBoxColumn9.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DataGridTextBoxColumn9.Format = "n1"
        Me.DataGridTextBoxColumn9.FormatInfo = Nothing
        Me.DataGridTextBoxColumn9.HeaderText = "Width(mm)|"
        Me.DataGridTextBoxColumn9.MappingName = "mmWidth"
        Me.DataGridTextBoxColumn9.Width = 60
        '
        'DataGridTextBoxColumn10
        '
        Me.DataGridTextBoxColumn10.Format = "n1"
        Me.DataGridTextBoxColumn10.FormatInfo = Nothing
        Me.DataGridTextBoxColumn10.HeaderText = "Height(mm)|"
        Me.DataGridTextBoxColumn10.MappingName = "mmHeight"
        Me.DataGridTextBoxColumn10.Width = 0
        '
        'DataGridTextBoxColumn11
        '
        Me.DataGridTextBoxColumn11.Format = "n1"
        Me.DataGridTextBoxColumn11.FormatInfo = Nothing
        Me.DataGridTextBoxColumn11.HeaderText = "Set1(mm)|"
        Me.DataGridTextBoxColumn11.MappingName = "mmSet1"
        Me.DataGridTextBoxColumn11.Width = 0
        '
        'DataGridTextBoxColumn12
        '
        Me.DataGridTextBoxColumn12.Format = "n1"
        Me.DataGridTextBoxColumn12.FormatInfo = Nothing
        Me.DataGridTextBoxColumn12.HeaderText = "Set2(mm)|"
        Me.DataGridTextBoxColumn12.MappingName = "mmSet2"
        Me.DataGridTextBoxColumn12.Width = 0
        '
        'DataGridTextBoxColumn13
        '
        Me.DataGridTextBoxColumn13.Format = "n4"
        Me.DataGridTextBoxColumn13.FormatInfo = Nothing
        Me.DataGridTextBoxColumn13.HeaderText = "Para1|"
        Me.DataGridTextBoxColumn13.MappingName = "Parameter1"
        Me.DataGridTextBoxColumn13.Width = 0
        '
        'DataGridBoolColumn1
        '
        Me.DataGridBoolColumn1.FalseValue = CType(False, Object)
        Me.DataGridBoolColumn1.HeaderText = "Show"
        Me.DataGridBoolColumn1.MappingName = "ShowObject"
        Me.DataGridBoolColumn1.NullValue = CType(resources.GetObject("DataGridBoolColumn1.NullValue"), Object)
        Me.DataGridBoolColumn1.TrueValue = CType(True, Object)
        Me.DataGridBoolColumn1.Width = 0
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
        'tabFrontPage
        '
        Me.tabFrontPage.Controls.Add(Me.numChequeNo)
        Me.tabFrontPage.Controls.Add(Me.lnkTutorial)
        Me.tabFrontPage.Controls.Add(Me.btnEditAccount)
        Me.tabFrontPage.Controls.Add(Me.gbxPayTo)
        Me.tabFrontPage.Controls.Add(Me.lblChequeNo)
        Me.tabFrontPage.Controls.Add(Me.lblChequeDate)
        Me.tabFrontPage.Controls.Add(Me.lblChequeOutAmount)
        Me.tabFrontPage.Controls.Add(Me.numAmount)
        Me.tabFrontPage.Controls.Add(Me.lblPayFromAccount)
        Me.tabFrontPage.Controls.Add(Me.btnNext)
        Me.tabFrontPage.Controls.Add(Me.fcbFromAccountNo)
        Me.tabFrontPage.Controls.Add(Me.dteDate)
        Me.tabFrontPage.Controls.Add(Me.fcbSymbol)
        Me.tabFrontPage.Controls.Add(Me.gbxRemitTo)
        Me.tabFrontPage.Location = New System.Drawing.Point(4, 22)
        Me.tabFrontPage.Name = "tabFrontPage"
        Me.tabFrontPage.Size = New System.Drawing.Size(912, 206)
        Me.tabFrontPage.TabIndex = 0
        Me.tabFrontPage.Text = "Front"
        '
        'numChequeNo
        '
        Me.numChequeNo.AllowZero = True
        Me.numChequeNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numChequeNo.BackColor = System.Drawing.Color.LightYellow
        Me.numChequeNo.Digit = Nothing
        Me.numChequeNo.Location = New System.Drawing.Point(448, 160)
        Me.numChequeNo.Mandatory = True
        Me.numChequeNo.MaxLength = 21
        Me.numChequeNo.Name = "numChequeNo"
        Me.numChequeNo.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numChequeNo.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numChequeNo.Size = New System.Drawing.Size(88, 20)
        Me.numChequeNo.TabIndex = 256
        Me.numChequeNo.Text = "0"
        Me.numChequeNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(448, 184)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(56, 16)
        Me.lnkTutorial.TabIndex = 255
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'btnEditAccount
        '
        Me.btnEditAccount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditAccount.Location = New System.Drawing.Point(856, 120)
        Me.btnEditAccount.Name = "btnEditAccount"
        Me.btnEditAccount.Size = New System.Drawing.Size(40, 23)
        Me.btnEditAccount.TabIndex = 243
        Me.btnEditAccount.TabStop = False
        Me.btnEditAccount.Text = "Edit..."
        '
        'gbxPayTo
        '
        Me.gbxPayTo.Controls.Add(Me.gbxGroup)
        Me.gbxPayTo.Controls.Add(Me.chkIndividual)
        Me.gbxPayTo.Controls.Add(Me.chkPad)
        Me.gbxPayTo.Controls.Add(Me.txtPay)
        Me.gbxPayTo.Controls.Add(Me.inflSelectPay)
        Me.gbxPayTo.Controls.Add(Me.fcbCompany)
        Me.gbxPayTo.Controls.Add(Me.infGroup)
        Me.gbxPayTo.Controls.Add(Me.chkLeft)
        Me.gbxPayTo.Controls.Add(Me.chkDiscontinued)
        Me.gbxPayTo.Controls.Add(Me.chkNameOnly)
        Me.gbxPayTo.Controls.Add(Me.fcbPay)
        Me.gbxPayTo.Controls.Add(Me.infPay)
        Me.gbxPayTo.Controls.Add(Me.chkCrossOrBearer)
        Me.gbxPayTo.Location = New System.Drawing.Point(8, 0)
        Me.gbxPayTo.Name = "gbxPayTo"
        Me.gbxPayTo.Size = New System.Drawing.Size(424, 200)
        Me.gbxPayTo.TabIndex = 0
        Me.gbxPayTo.TabStop = False
        Me.gbxPayTo.Text = "Pay to"
        '
        'gbxGroup
        '
        Me.gbxGroup.Controls.Add(Me.radCustomerNameBranch)
        Me.gbxGroup.Controls.Add(Me.radSupplierNameBranch)
        Me.gbxGroup.Controls.Add(Me.radAll)
        Me.gbxGroup.Controls.Add(Me.radBankNameBranch)
        Me.gbxGroup.Controls.Add(Me.radUnspecified)
        Me.gbxGroup.Controls.Add(Me.radOrganizationNameBranch)
        Me.gbxGroup.Controls.Add(Me.radAccountNameNo)
        Me.gbxGroup.Controls.Add(Me.chkAllOrganization)
        Me.gbxGroup.Location = New System.Drawing.Point(8, 136)
        Me.gbxGroup.Name = "gbxGroup"
        Me.gbxGroup.Size = New System.Drawing.Size(408, 56)
        Me.gbxGroup.TabIndex = 9
        Me.gbxGroup.TabStop = False
        Me.gbxGroup.Text = "Group"
        '
        'radCustomerNameBranch
        '
        Me.radCustomerNameBranch.Location = New System.Drawing.Point(296, 16)
        Me.radCustomerNameBranch.Name = "radCustomerNameBranch"
        Me.radCustomerNameBranch.Size = New System.Drawing.Size(96, 16)
        Me.radCustomerNameBranch.TabIndex = 3
        Me.radCustomerNameBranch.Text = "Customer"
        '
        'radSupplierNameBranch
        '
        Me.radSupplierNameBranch.Location = New System.Drawing.Point(200, 16)
        Me.radSupplierNameBranch.Name = "radSupplierNameBranch"
        Me.radSupplierNameBranch.Size = New System.Drawing.Size(96, 16)
        Me.radSupplierNameBranch.TabIndex = 2
        Me.radSupplierNameBranch.Text = "Supplier"
        '
        'radAll
        '
        Me.radAll.Checked = True
        Me.radAll.Location = New System.Drawing.Point(8, 16)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(96, 16)
        Me.radAll.TabIndex = 0
        Me.radAll.TabStop = True
        Me.radAll.Text = "All"
        '
        'radBankNameBranch
        '
        Me.radBankNameBranch.Location = New System.Drawing.Point(104, 16)
        Me.radBankNameBranch.Name = "radBankNameBranch"
        Me.radBankNameBranch.Size = New System.Drawing.Size(96, 16)
        Me.radBankNameBranch.TabIndex = 1
        Me.radBankNameBranch.Text = "Bank"
        '
        'radUnspecified
        '
        Me.radUnspecified.Location = New System.Drawing.Point(200, 32)
        Me.radUnspecified.Name = "radUnspecified"
        Me.radUnspecified.Size = New System.Drawing.Size(96, 16)
        Me.radUnspecified.TabIndex = 6
        Me.radUnspecified.Text = "Unspecified"
        '
        'radOrganizationNameBranch
        '
        Me.radOrganizationNameBranch.Location = New System.Drawing.Point(104, 32)
        Me.radOrganizationNameBranch.Name = "radOrganizationNameBranch"
        Me.radOrganizationNameBranch.Size = New System.Drawing.Size(96, 16)
        Me.radOrganizationNameBranch.TabIndex = 5
        Me.radOrganizationNameBranch.Text = "Organization"
        '
        'radAccountNameNo
        '
        Me.radAccountNameNo.Location = New System.Drawing.Point(8, 32)
        Me.radAccountNameNo.Name = "radAccountNameNo"
        Me.radAccountNameNo.Size = New System.Drawing.Size(96, 16)
        Me.radAccountNameNo.TabIndex = 4
        Me.radAccountNameNo.Text = "Account"
        '
        'chkAllOrganization
        '
        Me.chkAllOrganization.Location = New System.Drawing.Point(296, 32)
        Me.chkAllOrganization.Name = "chkAllOrganization"
        Me.chkAllOrganization.Size = New System.Drawing.Size(104, 16)
        Me.chkAllOrganization.TabIndex = 8
        Me.chkAllOrganization.Text = "All Organization"
        '
        'chkIndividual
        '
        Me.chkIndividual.Location = New System.Drawing.Point(320, 56)
        Me.chkIndividual.Name = "chkIndividual"
        Me.chkIndividual.Size = New System.Drawing.Size(96, 16)
        Me.chkIndividual.TabIndex = 4
        Me.chkIndividual.Text = "Individual"
        '
        'chkPad
        '
        Me.chkPad.Checked = True
        Me.chkPad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPad.Location = New System.Drawing.Point(320, 96)
        Me.chkPad.Name = "chkPad"
        Me.chkPad.Size = New System.Drawing.Size(96, 16)
        Me.chkPad.TabIndex = 7
        Me.chkPad.Text = "Pad with *"
        '
        'txtPay
        '
        Me.txtPay.BackColor = System.Drawing.Color.LightYellow
        Me.txtPay.Location = New System.Drawing.Point(8, 112)
        Me.txtPay.MaxLength = 100
        Me.txtPay.Name = "txtPay"
        Me.txtPay.Size = New System.Drawing.Size(408, 20)
        Me.txtPay.TabIndex = 8
        Me.txtPay.Text = ""
        '
        'inflSelectPay
        '
        Me.inflSelectPay.Location = New System.Drawing.Point(8, 56)
        Me.inflSelectPay.Name = "inflSelectPay"
        Me.inflSelectPay.Size = New System.Drawing.Size(192, 16)
        Me.inflSelectPay.TabIndex = 123
        '
        'fcbCompany
        '
        Me.fcbCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCompany.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCompany.DisplayMember = "CompanyNameRegistrationNo"
        Me.fcbCompany.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbCompany.ItemHeight = 13
        Me.fcbCompany.Location = New System.Drawing.Point(8, 32)
        Me.fcbCompany.Mandatory = False
        Me.fcbCompany.MaxDropDownItems = 20
        Me.fcbCompany.MaxLength = 205
        Me.fcbCompany.Name = "fcbCompany"
        Me.fcbCompany.Size = New System.Drawing.Size(408, 21)
        Me.fcbCompany.TabIndex = 2
        Me.fcbCompany.ValueMember = "CompanyID"
        Me.fcbCompany.Word = Nothing
        '
        'infGroup
        '
        Me.infGroup.Location = New System.Drawing.Point(8, 16)
        Me.infGroup.Name = "infGroup"
        Me.infGroup.Size = New System.Drawing.Size(192, 16)
        Me.infGroup.TabIndex = 125
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(208, 56)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(112, 16)
        Me.chkLeft.TabIndex = 3
        Me.chkLeft.Text = "Left"
        '
        'chkDiscontinued
        '
        Me.chkDiscontinued.Location = New System.Drawing.Point(320, 16)
        Me.chkDiscontinued.Name = "chkDiscontinued"
        Me.chkDiscontinued.Size = New System.Drawing.Size(96, 16)
        Me.chkDiscontinued.TabIndex = 1
        Me.chkDiscontinued.Text = "Discontinued"
        '
        'chkNameOnly
        '
        Me.chkNameOnly.Location = New System.Drawing.Point(208, 16)
        Me.chkNameOnly.Name = "chkNameOnly"
        Me.chkNameOnly.Size = New System.Drawing.Size(112, 16)
        Me.chkNameOnly.TabIndex = 0
        Me.chkNameOnly.Text = "Name Only"
        '
        'fcbPay
        '
        Me.fcbPay.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbPay.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPay.DisplayMember = "FullName"
        Me.fcbPay.Enabled = False
        Me.fcbPay.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbPay.ItemHeight = 13
        Me.fcbPay.Location = New System.Drawing.Point(8, 72)
        Me.fcbPay.Mandatory = False
        Me.fcbPay.MaxDropDownItems = 20
        Me.fcbPay.MaxLength = 135
        Me.fcbPay.Name = "fcbPay"
        Me.fcbPay.Size = New System.Drawing.Size(408, 21)
        Me.fcbPay.TabIndex = 5
        Me.fcbPay.ValueMember = "PersonID"
        Me.fcbPay.Word = Nothing
        '
        'infPay
        '
        Me.infPay.Location = New System.Drawing.Point(8, 96)
        Me.infPay.Name = "infPay"
        Me.infPay.Size = New System.Drawing.Size(192, 16)
        Me.infPay.TabIndex = 23
        Me.infPay.Text = "Pay"
        '
        'chkCrossOrBearer
        '
        Me.chkCrossOrBearer.Checked = True
        Me.chkCrossOrBearer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCrossOrBearer.Location = New System.Drawing.Point(208, 96)
        Me.chkCrossOrBearer.Name = "chkCrossOrBearer"
        Me.chkCrossOrBearer.Size = New System.Drawing.Size(112, 16)
        Me.chkCrossOrBearer.TabIndex = 6
        Me.chkCrossOrBearer.Text = "Cross 'Or Bearer'"
        '
        'lblChequeNo
        '
        Me.lblChequeNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChequeNo.Location = New System.Drawing.Point(448, 144)
        Me.lblChequeNo.Name = "lblChequeNo"
        Me.lblChequeNo.Size = New System.Drawing.Size(88, 16)
        Me.lblChequeNo.TabIndex = 53
        Me.lblChequeNo.Text = "Cheque No"
        '
        'lblChequeDate
        '
        Me.lblChequeDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChequeDate.Location = New System.Drawing.Point(624, 144)
        Me.lblChequeDate.Name = "lblChequeDate"
        Me.lblChequeDate.Size = New System.Drawing.Size(88, 16)
        Me.lblChequeDate.TabIndex = 28
        Me.lblChequeDate.Text = "Date"
        '
        'lblChequeOutAmount
        '
        Me.lblChequeOutAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChequeOutAmount.Location = New System.Drawing.Point(768, 144)
        Me.lblChequeOutAmount.Name = "lblChequeOutAmount"
        Me.lblChequeOutAmount.Size = New System.Drawing.Size(96, 16)
        Me.lblChequeOutAmount.TabIndex = 26
        Me.lblChequeOutAmount.Text = "Amount"
        '
        'numAmount
        '
        Me.numAmount.AllowZero = False
        Me.numAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numAmount.BackColor = System.Drawing.Color.LightYellow
        Me.numAmount.Digit = Nothing
        Me.numAmount.Location = New System.Drawing.Point(792, 160)
        Me.numAmount.Mandatory = True
        Me.numAmount.MaxLength = 21
        Me.numAmount.Name = "numAmount"
        Me.numAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numAmount.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numAmount.Size = New System.Drawing.Size(104, 20)
        Me.numAmount.TabIndex = 7
        Me.numAmount.Text = "1"
        Me.numAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPayFromAccount
        '
        Me.lblPayFromAccount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPayFromAccount.Location = New System.Drawing.Point(448, 104)
        Me.lblPayFromAccount.Name = "lblPayFromAccount"
        Me.lblPayFromAccount.Size = New System.Drawing.Size(408, 16)
        Me.lblPayFromAccount.TabIndex = 51
        Me.lblPayFromAccount.Text = "Pay from Account"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(544, 160)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "Nex&t"
        '
        'fcbFromAccountNo
        '
        Me.fcbFromAccountNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFromAccountNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbFromAccountNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbFromAccountNo.DisplayMember = "AccountCodeNo"
        Me.fcbFromAccountNo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.fcbFromAccountNo.ItemHeight = 13
        Me.fcbFromAccountNo.Location = New System.Drawing.Point(448, 120)
        Me.fcbFromAccountNo.Mandatory = True
        Me.fcbFromAccountNo.MaxDropDownItems = 20
        Me.fcbFromAccountNo.MaxLength = 120
        Me.fcbFromAccountNo.Name = "fcbFromAccountNo"
        Me.fcbFromAccountNo.Size = New System.Drawing.Size(408, 21)
        Me.fcbFromAccountNo.TabIndex = 2
        Me.fcbFromAccountNo.ValueMember = "AccountID"
        Me.fcbFromAccountNo.Word = Nothing
        '
        'dteDate
        '
        Me.dteDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDate.Location = New System.Drawing.Point(624, 160)
        Me.dteDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDate.Name = "dteDate"
        Me.dteDate.Size = New System.Drawing.Size(96, 20)
        Me.dteDate.TabIndex = 5
        '
        'fcbSymbol
        '
        Me.fcbSymbol.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbSymbol.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSymbol.DisplayMember = "Symbol"
        Me.fcbSymbol.Enabled = False
        Me.fcbSymbol.ForeColor = System.Drawing.Color.Gray
        Me.fcbSymbol.Location = New System.Drawing.Point(728, 160)
        Me.fcbSymbol.Mandatory = False
        Me.fcbSymbol.MaxDropDownItems = 20
        Me.fcbSymbol.MaxLength = 10
        Me.fcbSymbol.Name = "fcbSymbol"
        Me.fcbSymbol.Size = New System.Drawing.Size(64, 21)
        Me.fcbSymbol.TabIndex = 6
        Me.fcbSymbol.ValueMember = "CurrencyID"
        Me.fcbSymbol.Word = Nothing
        '
        'gbxRemitTo
        '
        Me.gbxRemitTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxRemitTo.Controls.Add(Me.txtToTransactNo)
        Me.gbxRemitTo.Controls.Add(Me.lblToRemitDate)
        Me.gbxRemitTo.Controls.Add(Me.dteToRemitDate)
        Me.gbxRemitTo.Controls.Add(Me.lblToTransactNo)
        Me.gbxRemitTo.Controls.Add(Me.dcbToTransactionDescription)
        Me.gbxRemitTo.Controls.Add(Me.lblToTransactionDescription)
        Me.gbxRemitTo.Enabled = False
        Me.gbxRemitTo.Location = New System.Drawing.Point(440, 0)
        Me.gbxRemitTo.Name = "gbxRemitTo"
        Me.gbxRemitTo.Size = New System.Drawing.Size(464, 104)
        Me.gbxRemitTo.TabIndex = 1
        Me.gbxRemitTo.TabStop = False
        Me.gbxRemitTo.Text = "Receiving Account"
        '
        'txtToTransactNo
        '
        Me.txtToTransactNo.Location = New System.Drawing.Point(112, 32)
        Me.txtToTransactNo.MaxLength = 30
        Me.txtToTransactNo.Name = "txtToTransactNo"
        Me.txtToTransactNo.Size = New System.Drawing.Size(112, 20)
        Me.txtToTransactNo.TabIndex = 1
        Me.txtToTransactNo.Text = ""
        '
        'lblToRemitDate
        '
        Me.lblToRemitDate.Location = New System.Drawing.Point(8, 16)
        Me.lblToRemitDate.Name = "lblToRemitDate"
        Me.lblToRemitDate.Size = New System.Drawing.Size(96, 16)
        Me.lblToRemitDate.TabIndex = 258
        Me.lblToRemitDate.Text = "Receive Date"
        '
        'dteToRemitDate
        '
        Me.dteToRemitDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteToRemitDate.Location = New System.Drawing.Point(8, 32)
        Me.dteToRemitDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteToRemitDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteToRemitDate.Name = "dteToRemitDate"
        Me.dteToRemitDate.Size = New System.Drawing.Size(96, 20)
        Me.dteToRemitDate.TabIndex = 0
        '
        'lblToTransactNo
        '
        Me.lblToTransactNo.Location = New System.Drawing.Point(112, 16)
        Me.lblToTransactNo.Name = "lblToTransactNo"
        Me.lblToTransactNo.Size = New System.Drawing.Size(112, 16)
        Me.lblToTransactNo.TabIndex = 259
        Me.lblToTransactNo.Text = "Transaction No"
        '
        'dcbToTransactionDescription
        '
        Me.dcbToTransactionDescription.AllowEdit = True
        Me.dcbToTransactionDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dcbToTransactionDescription.BackColor = System.Drawing.Color.LightYellow
        Me.dcbToTransactionDescription.DisplayMember = "TransactionDescription"
        Me.dcbToTransactionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbToTransactionDescription.Location = New System.Drawing.Point(8, 72)
        Me.dcbToTransactionDescription.Mandatory = True
        Me.dcbToTransactionDescription.MaxDropDownItems = 15
        Me.dcbToTransactionDescription.MaxLength = 100
        Me.dcbToTransactionDescription.Name = "dcbToTransactionDescription"
        Me.dcbToTransactionDescription.Size = New System.Drawing.Size(448, 21)
        Me.dcbToTransactionDescription.TabIndex = 2
        Me.dcbToTransactionDescription.ValueMember = "TransactionDescription"
        '
        'lblToTransactionDescription
        '
        Me.lblToTransactionDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblToTransactionDescription.Location = New System.Drawing.Point(8, 56)
        Me.lblToTransactionDescription.Name = "lblToTransactionDescription"
        Me.lblToTransactionDescription.Size = New System.Drawing.Size(448, 16)
        Me.lblToTransactionDescription.TabIndex = 257
        Me.lblToTransactionDescription.Text = "Receive Description"
        '
        'chkAddAfterPrint
        '
        Me.chkAddAfterPrint.Checked = True
        Me.chkAddAfterPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddAfterPrint.Location = New System.Drawing.Point(224, 72)
        Me.chkAddAfterPrint.Name = "chkAddAfterPrint"
        Me.chkAddAfterPrint.Size = New System.Drawing.Size(152, 16)
        Me.chkAddAfterPrint.TabIndex = 3
        Me.chkAddAfterPrint.Text = "Add to record after print"
        '
        'gbxDateFormat
        '
        Me.gbxDateFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDateFormat.Controls.Add(Me.lblFormat)
        Me.gbxDateFormat.Controls.Add(Me.lblDateSpace)
        Me.gbxDateFormat.Controls.Add(Me.dfbDateFormat)
        Me.gbxDateFormat.Controls.Add(Me.nudDateSpace)
        Me.gbxDateFormat.Location = New System.Drawing.Point(728, 120)
        Me.gbxDateFormat.Name = "gbxDateFormat"
        Me.gbxDateFormat.Size = New System.Drawing.Size(176, 64)
        Me.gbxDateFormat.TabIndex = 6
        Me.gbxDateFormat.TabStop = False
        Me.gbxDateFormat.Text = "Date Format"
        '
        'lblFormat
        '
        Me.lblFormat.Location = New System.Drawing.Point(8, 16)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(96, 16)
        Me.lblFormat.TabIndex = 206
        Me.lblFormat.Text = "Format"
        '
        'lblDateSpace
        '
        Me.lblDateSpace.Location = New System.Drawing.Point(112, 16)
        Me.lblDateSpace.Name = "lblDateSpace"
        Me.lblDateSpace.Size = New System.Drawing.Size(56, 16)
        Me.lblDateSpace.TabIndex = 207
        Me.lblDateSpace.Text = "Space"
        '
        'dfbDateFormat
        '
        Me.dfbDateFormat.AllowEdit = False
        Me.dfbDateFormat.ForeColor = System.Drawing.Color.Blue
        Me.dfbDateFormat.ItemHeight = 13
        Me.dfbDateFormat.Location = New System.Drawing.Point(8, 32)
        Me.dfbDateFormat.MaxDropDownItems = 15
        Me.dfbDateFormat.Name = "dfbDateFormat"
        Me.dfbDateFormat.Size = New System.Drawing.Size(96, 21)
        Me.dfbDateFormat.TabIndex = 0
        '
        'nudDateSpace
        '
        Me.nudDateSpace.AllowZero = True
        Me.nudDateSpace.BackColor = System.Drawing.SystemColors.Window
        Me.nudDateSpace.Location = New System.Drawing.Point(112, 32)
        Me.nudDateSpace.Mandatory = False
        Me.nudDateSpace.Name = "nudDateSpace"
        Me.nudDateSpace.Size = New System.Drawing.Size(56, 20)
        Me.nudDateSpace.TabIndex = 1
        Me.nudDateSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDateSpace.ThousandsSeparator = True
        '
        'tabBackPage
        '
        Me.tabBackPage.Controls.Add(Me.nudAccountSpace)
        Me.tabBackPage.Controls.Add(Me.chkByOrganization)
        Me.tabBackPage.Controls.Add(Me.chkIncludeLabel)
        Me.tabBackPage.Controls.Add(Me.lblSpace01)
        Me.tabBackPage.Controls.Add(Me.lblPhoneNo)
        Me.tabBackPage.Controls.Add(Me.lblName)
        Me.tabBackPage.Controls.Add(Me.lblAccountNo)
        Me.tabBackPage.Controls.Add(Me.txtPhoneNo)
        Me.tabBackPage.Controls.Add(Me.txtName)
        Me.tabBackPage.Controls.Add(Me.txtAccountNo)
        Me.tabBackPage.Controls.Add(Me.txtRemark)
        Me.tabBackPage.Controls.Add(Me.lblChequeRemark)
        Me.tabBackPage.Controls.Add(Me.nblMeasureCharacterWidth)
        Me.tabBackPage.Location = New System.Drawing.Point(4, 22)
        Me.tabBackPage.Name = "tabBackPage"
        Me.tabBackPage.Size = New System.Drawing.Size(912, 206)
        Me.tabBackPage.TabIndex = 2
        Me.tabBackPage.Text = "Back"
        Me.tabBackPage.Visible = False
        '
        'nudAccountSpace
        '
        Me.nudAccountSpace.AllowZero = True
        Me.nudAccountSpace.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccountSpace.Location = New System.Drawing.Point(328, 24)
        Me.nudAccountSpace.Mandatory = False
        Me.nudAccountSpace.Name = "nudAccountSpace"
        Me.nudAccountSpace.Size = New System.Drawing.Size(48, 20)
        Me.nudAccountSpace.TabIndex = 1
        Me.nudAccountSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccountSpace.ThousandsSeparator = True
        '
        'chkByOrganization
        '
        Me.chkByOrganization.Location = New System.Drawing.Point(328, 64)
        Me.chkByOrganization.Name = "chkByOrganization"
        Me.chkByOrganization.Size = New System.Drawing.Size(152, 16)
        Me.chkByOrganization.TabIndex = 3
        Me.chkByOrganization.Text = "By Selected Organization"
        Me.chkByOrganization.Visible = False
        '
        'chkIncludeLabel
        '
        Me.chkIncludeLabel.Location = New System.Drawing.Point(328, 112)
        Me.chkIncludeLabel.Name = "chkIncludeLabel"
        Me.chkIncludeLabel.Size = New System.Drawing.Size(104, 16)
        Me.chkIncludeLabel.TabIndex = 5
        Me.chkIncludeLabel.Text = "Include Label"
        '
        'lblSpace01
        '
        Me.lblSpace01.Location = New System.Drawing.Point(328, 8)
        Me.lblSpace01.Name = "lblSpace01"
        Me.lblSpace01.Size = New System.Drawing.Size(48, 16)
        Me.lblSpace01.TabIndex = 36
        Me.lblSpace01.Text = "Space"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Location = New System.Drawing.Point(8, 88)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(312, 16)
        Me.lblPhoneNo.TabIndex = 34
        Me.lblPhoneNo.Text = "Tel No"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 48)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(312, 16)
        Me.lblName.TabIndex = 33
        Me.lblName.Text = "Name"
        '
        'lblAccountNo
        '
        Me.lblAccountNo.Location = New System.Drawing.Point(8, 8)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.Size = New System.Drawing.Size(312, 16)
        Me.lblAccountNo.TabIndex = 32
        Me.lblAccountNo.Text = "Account No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(8, 104)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
        Me.txtPhoneNo.TabIndex = 4
        Me.txtPhoneNo.Text = ""
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(8, 64)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(312, 20)
        Me.txtName.TabIndex = 2
        Me.txtName.Text = ""
        '
        'txtAccountNo
        '
        Me.txtAccountNo.Location = New System.Drawing.Point(8, 24)
        Me.txtAccountNo.MaxLength = 100
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(312, 20)
        Me.txtAccountNo.TabIndex = 0
        Me.txtAccountNo.Text = ""
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.Location = New System.Drawing.Point(504, 24)
        Me.txtRemark.MaxLength = 1000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemark.Size = New System.Drawing.Size(400, 104)
        Me.txtRemark.TabIndex = 6
        Me.txtRemark.Text = ""
        '
        'lblChequeRemark
        '
        Me.lblChequeRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChequeRemark.Location = New System.Drawing.Point(504, 8)
        Me.lblChequeRemark.Name = "lblChequeRemark"
        Me.lblChequeRemark.Size = New System.Drawing.Size(400, 16)
        Me.lblChequeRemark.TabIndex = 28
        Me.lblChequeRemark.Text = "Remark"
        '
        'nblMeasureCharacterWidth
        '
        Me.nblMeasureCharacterWidth.AutoSize = True
        Me.nblMeasureCharacterWidth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nblMeasureCharacterWidth.Location = New System.Drawing.Point(16, 168)
        Me.nblMeasureCharacterWidth.Name = "nblMeasureCharacterWidth"
        Me.nblMeasureCharacterWidth.Size = New System.Drawing.Size(506, 18)
        Me.nblMeasureCharacterWidth.TabIndex = 34
        Me.nblMeasureCharacterWidth.Text = "1234567890abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.nblMeasureCharacterWidth.Visible = False
        '
        'tabSetup
        '
        Me.tabSetup.Controls.Add(Me.btnChangeSide)
        Me.tabSetup.Controls.Add(Me.btnUpdateAll)
        Me.tabSetup.Controls.Add(Me.gbxPrint)
        Me.tabSetup.Controls.Add(Me.btnDefault)
        Me.tabSetup.Controls.Add(Me.grdReportSetting)
        Me.tabSetup.Controls.Add(Me.chkBackPage)
        Me.tabSetup.Controls.Add(Me.gbxDateFormat)
        Me.tabSetup.Location = New System.Drawing.Point(4, 22)
        Me.tabSetup.Name = "tabSetup"
        Me.tabSetup.Size = New System.Drawing.Size(912, 206)
        Me.tabSetup.TabIndex = 1
        Me.tabSetup.Text = "Setup"
        Me.tabSetup.Visible = False
        '
        'btnChangeSide
        '
        Me.btnChangeSide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeSide.Location = New System.Drawing.Point(600, 144)
        Me.btnChangeSide.Name = "btnChangeSide"
        Me.btnChangeSide.Size = New System.Drawing.Size(80, 24)
        Me.btnChangeSide.TabIndex = 3
        Me.btnChangeSide.Text = "Change Side"
        '
        'btnUpdateAll
        '
        Me.btnUpdateAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateAll.Location = New System.Drawing.Point(512, 144)
        Me.btnUpdateAll.Name = "btnUpdateAll"
        Me.btnUpdateAll.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdateAll.TabIndex = 2
        Me.btnUpdateAll.Text = "Update All"
        '
        'gbxPrint
        '
        Me.gbxPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPrint.Controls.Add(Me.infUnit)
        Me.gbxPrint.Controls.Add(Me.nudTopOffset)
        Me.gbxPrint.Controls.Add(Me.nudLeftOffset)
        Me.gbxPrint.Controls.Add(Me.lblLeftOffset)
        Me.gbxPrint.Controls.Add(Me.lblTopOffset)
        Me.gbxPrint.Controls.Add(Me.cbxPrinter)
        Me.gbxPrint.Controls.Add(Me.lblPrinter)
        Me.gbxPrint.Controls.Add(Me.chkAddAfterPrint)
        Me.gbxPrint.Location = New System.Drawing.Point(512, 8)
        Me.gbxPrint.Name = "gbxPrint"
        Me.gbxPrint.Size = New System.Drawing.Size(392, 104)
        Me.gbxPrint.TabIndex = 1
        Me.gbxPrint.TabStop = False
        Me.gbxPrint.Text = "Print"
        '
        'infUnit
        '
        Me.infUnit.Location = New System.Drawing.Point(144, 72)
        Me.infUnit.Name = "infUnit"
        Me.infUnit.Size = New System.Drawing.Size(64, 16)
        Me.infUnit.TabIndex = 52
        Me.infUnit.Text = "Unit: mm"
        '
        'nudTopOffset
        '
        Me.nudTopOffset.AllowZero = True
        Me.nudTopOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudTopOffset.DecimalPlaces = 1
        Me.nudTopOffset.Location = New System.Drawing.Point(80, 72)
        Me.nudTopOffset.Mandatory = False
        Me.nudTopOffset.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTopOffset.Minimum = New Decimal(New Integer() {550, 0, 0, -2147483648})
        Me.nudTopOffset.Name = "nudTopOffset"
        Me.nudTopOffset.Size = New System.Drawing.Size(64, 20)
        Me.nudTopOffset.TabIndex = 2
        Me.nudTopOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTopOffset.ThousandsSeparator = True
        '
        'nudLeftOffset
        '
        Me.nudLeftOffset.AllowZero = True
        Me.nudLeftOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudLeftOffset.DecimalPlaces = 1
        Me.nudLeftOffset.Location = New System.Drawing.Point(8, 72)
        Me.nudLeftOffset.Mandatory = False
        Me.nudLeftOffset.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLeftOffset.Minimum = New Decimal(New Integer() {550, 0, 0, -2147483648})
        Me.nudLeftOffset.Name = "nudLeftOffset"
        Me.nudLeftOffset.Size = New System.Drawing.Size(64, 20)
        Me.nudLeftOffset.TabIndex = 1
        Me.nudLeftOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLeftOffset.ThousandsSeparator = True
        '
        'lblLeftOffset
        '
        Me.lblLeftOffset.Location = New System.Drawing.Point(8, 56)
        Me.lblLeftOffset.Name = "lblLeftOffset"
        Me.lblLeftOffset.Size = New System.Drawing.Size(64, 16)
        Me.lblLeftOffset.TabIndex = 45
        Me.lblLeftOffset.Text = "Left Offset"
        '
        'lblTopOffset
        '
        Me.lblTopOffset.Location = New System.Drawing.Point(80, 56)
        Me.lblTopOffset.Name = "lblTopOffset"
        Me.lblTopOffset.Size = New System.Drawing.Size(64, 16)
        Me.lblTopOffset.TabIndex = 46
        Me.lblTopOffset.Text = "Top Offset"
        '
        'cbxPrinter
        '
        Me.cbxPrinter.ItemHeight = 13
        Me.cbxPrinter.Location = New System.Drawing.Point(8, 32)
        Me.cbxPrinter.Name = "cbxPrinter"
        Me.cbxPrinter.Size = New System.Drawing.Size(376, 21)
        Me.cbxPrinter.TabIndex = 0
        '
        'lblPrinter
        '
        Me.lblPrinter.Location = New System.Drawing.Point(8, 16)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(376, 16)
        Me.lblPrinter.TabIndex = 51
        Me.lblPrinter.Text = "Printer"
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Location = New System.Drawing.Point(512, 176)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(72, 24)
        Me.btnDefault.TabIndex = 4
        Me.btnDefault.Text = "Default"
        '
        'grdReportSetting
        '
        Me.grdReportSetting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdReportSetting.CaptionText = "Report Setting"
        Me.grdReportSetting.DataMember = ""
        Me.grdReportSetting.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdReportSetting.Location = New System.Drawing.Point(8, 8)
        Me.grdReportSetting.Name = "grdReportSetting"
        Me.grdReportSetting.ShowColumn = EagleControlLibrary.ReportSettingGrid.eGridStyle.Setup
        Me.grdReportSetting.Size = New System.Drawing.Size(496, 192)
        Me.grdReportSetting.SortBy = EagleControlLibrary.ReportSettingGrid.eSortOrder.ReportObjectID
        Me.grdReportSetting.TabIndex = 0
        Me.grdReportSetting.TabStop = False
        '
        'chkBackPage
        '
        Me.chkBackPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBackPage.Location = New System.Drawing.Point(600, 184)
        Me.chkBackPage.Name = "chkBackPage"
        Me.chkBackPage.Size = New System.Drawing.Size(72, 16)
        Me.chkBackPage.TabIndex = 5
        Me.chkBackPage.Text = "Back"
        '
        'tbcCheque
        '
        Me.tbcCheque.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcCheque.Controls.Add(Me.tabFrontPage)
        Me.tbcCheque.Controls.Add(Me.tabBackPage)
        Me.tbcCheque.Controls.Add(Me.tabSetup)
        Me.tbcCheque.ItemSize = New System.Drawing.Size(42, 18)
        Me.tbcCheque.Location = New System.Drawing.Point(0, 0)
        Me.tbcCheque.Name = "tbcCheque"
        Me.tbcCheque.SelectedIndex = 0
        Me.tbcCheque.Size = New System.Drawing.Size(920, 232)
        Me.tbcCheque.TabIndex = 0
        '
        'frmChequePrinter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.tbcCheque)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmChequePrinter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cheque Printer"
        Me.tabFrontPage.ResumeLayout(False)
        Me.gbxPayTo.ResumeLayout(False)
        Me.gbxGroup.ResumeLayout(False)
        Me.gbxRemitTo.ResumeLayout(False)
        Me.gbxDateFormat.ResumeLayout(False)
        CType(Me.nudDateSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBackPage.ResumeLayout(False)
        CType(Me.nudAccountSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSetup.ResumeLayout(False)
        Me.gbxPrint.ResumeLayout(False)
        CType(Me.nudTopOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeftOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdReportSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcCheque.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
