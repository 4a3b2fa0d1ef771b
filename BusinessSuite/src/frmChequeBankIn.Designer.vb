<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChequeBankIn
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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.chkAddAfterPrint = New System.Windows.Forms.CheckBox
        Me.lblTransactDescription = New System.Windows.Forms.Label
        Me.dteDate = New System.Windows.Forms.DateTimePicker
        Me.lblChequeInDate = New System.Windows.Forms.Label
        Me.lblChequeInAmount = New System.Windows.Forms.Label
        Me.numTransactCredit = New RalleTro.NumberBox
        Me.txtChequeNo = New System.Windows.Forms.TextBox
        Me.lblChequeNo = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.fcbToAccountNo = New EagleControlLibrary.FieldComboBox
        Me.lblAccountNo = New System.Windows.Forms.Label
        Me.txtAccountNo = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblChequeRemark = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.lblSpace = New System.Windows.Forms.Label
        Me.nudAccountSpace = New RalleTro.NumberUpDown
        Me.chkIncludeLabel = New System.Windows.Forms.CheckBox
        Me.infUnit = New System.Windows.Forms.Label
        Me.nudTopOffset = New RalleTro.NumberUpDown
        Me.nudLeftOffset = New RalleTro.NumberUpDown
        Me.lblLeftOffset = New System.Windows.Forms.Label
        Me.lblTopOffset = New System.Windows.Forms.Label
        Me.cbxPrinter = New System.Windows.Forms.ComboBox
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.prtPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblName = New System.Windows.Forms.Label
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.fcbSymbol = New EagleControlLibrary.FieldComboBox
        Me.fcbAccountTypeWithAccount = New EagleControlLibrary.FieldComboBox
        Me.lblAccountTypeName = New System.Windows.Forms.Label
        Me.btnEditAccount = New System.Windows.Forms.Button
        Me.dcbDescription = New EagleControlLibrary.DistinctComboBox
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        CType(Me.nudAccountSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTopOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeftOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 144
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
        Me.crvReportViewer.TabIndex = 34
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnPrint.Location = New System.Drawing.Point(928, 104)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 18
        Me.btnPrint.Text = "&Print"
        '
        'btnExit
        '
        Me.btnExit.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnExit.Location = New System.Drawing.Point(928, 136)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 19
        Me.btnExit.Text = "E&xit"
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnPreview.Location = New System.Drawing.Point(928, 72)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 17
        Me.btnPreview.Text = "Pre&view"
        '
        'chkAddAfterPrint
        '
        Me.chkAddAfterPrint.Location = New System.Drawing.Point(248, 136)
        Me.chkAddAfterPrint.Name = "chkAddAfterPrint"
        Me.chkAddAfterPrint.Size = New System.Drawing.Size(144, 16)
        Me.chkAddAfterPrint.TabIndex = 7
        Me.chkAddAfterPrint.Text = "Add to record after print"
        '
        'lblTransactDescription
        '
        Me.lblTransactDescription.Location = New System.Drawing.Point(8, 48)
        Me.lblTransactDescription.Name = "lblTransactDescription"
        Me.lblTransactDescription.Size = New System.Drawing.Size(384, 16)
        Me.lblTransactDescription.TabIndex = 70
        Me.lblTransactDescription.Text = "Description"
        '
        'dteDate
        '
        Me.dteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDate.Location = New System.Drawing.Point(120, 104)
        Me.dteDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDate.Name = "dteDate"
        Me.dteDate.Size = New System.Drawing.Size(96, 20)
        Me.dteDate.TabIndex = 4
        '
        'lblChequeInDate
        '
        Me.lblChequeInDate.Location = New System.Drawing.Point(120, 88)
        Me.lblChequeInDate.Name = "lblChequeInDate"
        Me.lblChequeInDate.Size = New System.Drawing.Size(96, 16)
        Me.lblChequeInDate.TabIndex = 59
        Me.lblChequeInDate.Text = "Date"
        '
        'lblChequeInAmount
        '
        Me.lblChequeInAmount.Location = New System.Drawing.Point(264, 88)
        Me.lblChequeInAmount.Name = "lblChequeInAmount"
        Me.lblChequeInAmount.Size = New System.Drawing.Size(104, 16)
        Me.lblChequeInAmount.TabIndex = 58
        Me.lblChequeInAmount.Text = "Amount"
        '
        'numTransactCredit
        '
        Me.numTransactCredit.AllowZero = False
        Me.numTransactCredit.BackColor = System.Drawing.Color.LightYellow
        Me.numTransactCredit.Digit = Nothing
        Me.numTransactCredit.Location = New System.Drawing.Point(288, 104)
        Me.numTransactCredit.Mandatory = True
        Me.numTransactCredit.MaxLength = 21
        Me.numTransactCredit.Name = "numTransactCredit"
        Me.numTransactCredit.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numTransactCredit.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numTransactCredit.Size = New System.Drawing.Size(112, 20)
        Me.numTransactCredit.TabIndex = 6
        Me.numTransactCredit.Text = "1"
        Me.numTransactCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChequeNo
        '
        Me.txtChequeNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtChequeNo.Location = New System.Drawing.Point(8, 104)
        Me.txtChequeNo.MaxLength = 30
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.ReadOnly = True
        Me.txtChequeNo.Size = New System.Drawing.Size(104, 20)
        Me.txtChequeNo.TabIndex = 3
        Me.txtChequeNo.Text = ""
        '
        'lblChequeNo
        '
        Me.lblChequeNo.Location = New System.Drawing.Point(8, 88)
        Me.lblChequeNo.Name = "lblChequeNo"
        Me.lblChequeNo.Size = New System.Drawing.Size(104, 16)
        Me.lblChequeNo.TabIndex = 55
        Me.lblChequeNo.Text = "Cheque No"
        '
        'lblAccount
        '
        Me.lblAccount.Location = New System.Drawing.Point(136, 8)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(216, 16)
        Me.lblAccount.TabIndex = 53
        Me.lblAccount.Text = "Account"
        '
        'fcbToAccountNo
        '
        Me.fcbToAccountNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbToAccountNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbToAccountNo.DisplayMember = "AccountCodeNo"
        Me.fcbToAccountNo.ForeColor = System.Drawing.Color.Gray
        Me.fcbToAccountNo.Location = New System.Drawing.Point(136, 24)
        Me.fcbToAccountNo.Mandatory = False
        Me.fcbToAccountNo.MaxDropDownItems = 20
        Me.fcbToAccountNo.MaxLength = 120
        Me.fcbToAccountNo.Name = "fcbToAccountNo"
        Me.fcbToAccountNo.Size = New System.Drawing.Size(224, 21)
        Me.fcbToAccountNo.TabIndex = 1
        Me.fcbToAccountNo.ValueMember = "AccountID"
        Me.fcbToAccountNo.Word = Nothing
        '
        'lblAccountNo
        '
        Me.lblAccountNo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblAccountNo.Location = New System.Drawing.Point(408, 8)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.Size = New System.Drawing.Size(208, 16)
        Me.lblAccountNo.TabIndex = 70
        Me.lblAccountNo.Text = "Account No"
        '
        'txtAccountNo
        '
        Me.txtAccountNo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtAccountNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtAccountNo.Location = New System.Drawing.Point(408, 24)
        Me.txtAccountNo.MaxLength = 100
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(208, 20)
        Me.txtAccountNo.TabIndex = 8
        Me.txtAccountNo.Text = ""
        '
        'txtName
        '
        Me.txtName.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtName.Location = New System.Drawing.Point(408, 64)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(272, 20)
        Me.txtName.TabIndex = 10
        Me.txtName.Text = ""
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtPhoneNo.Location = New System.Drawing.Point(408, 104)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(272, 20)
        Me.txtPhoneNo.TabIndex = 11
        Me.txtPhoneNo.Text = ""
        '
        'lblChequeRemark
        '
        Me.lblChequeRemark.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblChequeRemark.Location = New System.Drawing.Point(688, 88)
        Me.lblChequeRemark.Name = "lblChequeRemark"
        Me.lblChequeRemark.Size = New System.Drawing.Size(128, 16)
        Me.lblChequeRemark.TabIndex = 68
        Me.lblChequeRemark.Text = "Remark"
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtRemark.Location = New System.Drawing.Point(688, 104)
        Me.txtRemark.MaxLength = 1000
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemark.Size = New System.Drawing.Size(232, 56)
        Me.txtRemark.TabIndex = 16
        Me.txtRemark.Text = ""
        '
        'lblSpace
        '
        Me.lblSpace.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblSpace.Location = New System.Drawing.Point(624, 8)
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(56, 16)
        Me.lblSpace.TabIndex = 61
        Me.lblSpace.Text = "Space"
        '
        'nudAccountSpace
        '
        Me.nudAccountSpace.AllowZero = True
        Me.nudAccountSpace.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.nudAccountSpace.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccountSpace.Location = New System.Drawing.Point(624, 24)
        Me.nudAccountSpace.Mandatory = False
        Me.nudAccountSpace.Name = "nudAccountSpace"
        Me.nudAccountSpace.Size = New System.Drawing.Size(56, 20)
        Me.nudAccountSpace.TabIndex = 9
        Me.nudAccountSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccountSpace.ThousandsSeparator = True
        '
        'chkIncludeLabel
        '
        Me.chkIncludeLabel.Location = New System.Drawing.Point(408, 136)
        Me.chkIncludeLabel.Name = "chkIncludeLabel"
        Me.chkIncludeLabel.Size = New System.Drawing.Size(96, 16)
        Me.chkIncludeLabel.TabIndex = 12
        Me.chkIncludeLabel.Text = "Include Label"
        '
        'infUnit
        '
        Me.infUnit.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.infUnit.Location = New System.Drawing.Point(832, 64)
        Me.infUnit.Name = "infUnit"
        Me.infUnit.Size = New System.Drawing.Size(64, 16)
        Me.infUnit.TabIndex = 214
        Me.infUnit.Text = "Unit: mm"
        '
        'nudTopOffset
        '
        Me.nudTopOffset.AllowZero = True
        Me.nudTopOffset.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.nudTopOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudTopOffset.DecimalPlaces = 1
        Me.nudTopOffset.Location = New System.Drawing.Point(760, 64)
        Me.nudTopOffset.Mandatory = False
        Me.nudTopOffset.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTopOffset.Minimum = New Decimal(New Integer() {550, 0, 0, -2147483648})
        Me.nudTopOffset.Name = "nudTopOffset"
        Me.nudTopOffset.Size = New System.Drawing.Size(64, 20)
        Me.nudTopOffset.TabIndex = 15
        Me.nudTopOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTopOffset.ThousandsSeparator = True
        '
        'nudLeftOffset
        '
        Me.nudLeftOffset.AllowZero = True
        Me.nudLeftOffset.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.nudLeftOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudLeftOffset.DecimalPlaces = 1
        Me.nudLeftOffset.Location = New System.Drawing.Point(688, 64)
        Me.nudLeftOffset.Mandatory = False
        Me.nudLeftOffset.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLeftOffset.Minimum = New Decimal(New Integer() {550, 0, 0, -2147483648})
        Me.nudLeftOffset.Name = "nudLeftOffset"
        Me.nudLeftOffset.Size = New System.Drawing.Size(64, 20)
        Me.nudLeftOffset.TabIndex = 14
        Me.nudLeftOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLeftOffset.ThousandsSeparator = True
        '
        'lblLeftOffset
        '
        Me.lblLeftOffset.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblLeftOffset.Location = New System.Drawing.Point(688, 48)
        Me.lblLeftOffset.Name = "lblLeftOffset"
        Me.lblLeftOffset.Size = New System.Drawing.Size(64, 16)
        Me.lblLeftOffset.TabIndex = 62
        Me.lblLeftOffset.Text = "Left Offset"
        '
        'lblTopOffset
        '
        Me.lblTopOffset.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblTopOffset.Location = New System.Drawing.Point(760, 48)
        Me.lblTopOffset.Name = "lblTopOffset"
        Me.lblTopOffset.Size = New System.Drawing.Size(64, 16)
        Me.lblTopOffset.TabIndex = 63
        Me.lblTopOffset.Text = "Top Offset"
        '
        'cbxPrinter
        '
        Me.cbxPrinter.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cbxPrinter.Location = New System.Drawing.Point(688, 24)
        Me.cbxPrinter.Name = "cbxPrinter"
        Me.cbxPrinter.Size = New System.Drawing.Size(312, 21)
        Me.cbxPrinter.TabIndex = 13
        '
        'lblPrinter
        '
        Me.lblPrinter.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblPrinter.Location = New System.Drawing.Point(688, 8)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(304, 16)
        Me.lblPrinter.TabIndex = 59
        Me.lblPrinter.Text = "Printer"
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
        'lblName
        '
        Me.lblName.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblName.Location = New System.Drawing.Point(408, 48)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(272, 16)
        Me.lblName.TabIndex = 215
        Me.lblName.Text = "Name"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblPhoneNo.Location = New System.Drawing.Point(408, 88)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(272, 16)
        Me.lblPhoneNo.TabIndex = 216
        Me.lblPhoneNo.Text = "Tel No"
        '
        'fcbSymbol
        '
        Me.fcbSymbol.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSymbol.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSymbol.DisplayMember = "Symbol"
        Me.fcbSymbol.Enabled = False
        Me.fcbSymbol.ForeColor = System.Drawing.Color.Gray
        Me.fcbSymbol.Location = New System.Drawing.Point(224, 104)
        Me.fcbSymbol.Mandatory = False
        Me.fcbSymbol.MaxDropDownItems = 20
        Me.fcbSymbol.MaxLength = 10
        Me.fcbSymbol.Name = "fcbSymbol"
        Me.fcbSymbol.Size = New System.Drawing.Size(64, 21)
        Me.fcbSymbol.TabIndex = 5
        Me.fcbSymbol.ValueMember = "CurrencyID"
        Me.fcbSymbol.Word = Nothing
        '
        'fcbAccountTypeWithAccount
        '
        Me.fcbAccountTypeWithAccount.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbAccountTypeWithAccount.BackColor = System.Drawing.SystemColors.Window
        Me.fcbAccountTypeWithAccount.DisplayMember = "AccountTypeName"
        Me.fcbAccountTypeWithAccount.ForeColor = System.Drawing.Color.Blue
        Me.fcbAccountTypeWithAccount.Location = New System.Drawing.Point(8, 24)
        Me.fcbAccountTypeWithAccount.Mandatory = False
        Me.fcbAccountTypeWithAccount.MaxDropDownItems = 20
        Me.fcbAccountTypeWithAccount.MaxLength = 50
        Me.fcbAccountTypeWithAccount.Name = "fcbAccountTypeWithAccount"
        Me.fcbAccountTypeWithAccount.Size = New System.Drawing.Size(120, 21)
        Me.fcbAccountTypeWithAccount.TabIndex = 0
        Me.fcbAccountTypeWithAccount.ValueMember = "AccountTypeID"
        Me.fcbAccountTypeWithAccount.Word = Nothing
        '
        'lblAccountTypeName
        '
        Me.lblAccountTypeName.Location = New System.Drawing.Point(8, 8)
        Me.lblAccountTypeName.Name = "lblAccountTypeName"
        Me.lblAccountTypeName.Size = New System.Drawing.Size(120, 16)
        Me.lblAccountTypeName.TabIndex = 219
        Me.lblAccountTypeName.Text = "Account Type"
        '
        'btnEditAccount
        '
        Me.btnEditAccount.Location = New System.Drawing.Point(360, 24)
        Me.btnEditAccount.Name = "btnEditAccount"
        Me.btnEditAccount.Size = New System.Drawing.Size(40, 23)
        Me.btnEditAccount.TabIndex = 244
        Me.btnEditAccount.TabStop = False
        Me.btnEditAccount.Text = "Edit..."
        '
        'dcbDescription
        '
        Me.dcbDescription.AllowEdit = True
        Me.dcbDescription.BackColor = System.Drawing.Color.LightYellow
        Me.dcbDescription.DisplayMember = "TransactionDescription"
        Me.dcbDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbDescription.Location = New System.Drawing.Point(8, 64)
        Me.dcbDescription.Mandatory = True
        Me.dcbDescription.MaxDropDownItems = 15
        Me.dcbDescription.MaxLength = 100
        Me.dcbDescription.Name = "dcbDescription"
        Me.dcbDescription.Size = New System.Drawing.Size(392, 21)
        Me.dcbDescription.TabIndex = 245
        Me.dcbDescription.ValueMember = "TransactionDescription"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(8, 128)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(56, 16)
        Me.lnkTutorial.TabIndex = 255
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmChequeBankIn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.dcbDescription)
        Me.Controls.Add(Me.btnEditAccount)
        Me.Controls.Add(Me.fcbAccountTypeWithAccount)
        Me.Controls.Add(Me.lblAccountTypeName)
        Me.Controls.Add(Me.fcbSymbol)
        Me.Controls.Add(Me.lblPhoneNo)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.txtChequeNo)
        Me.Controls.Add(Me.numTransactCredit)
        Me.Controls.Add(Me.txtAccountNo)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.lblChequeNo)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.fcbToAccountNo)
        Me.Controls.Add(Me.lblTransactDescription)
        Me.Controls.Add(Me.dteDate)
        Me.Controls.Add(Me.lblChequeInDate)
        Me.Controls.Add(Me.lblChequeInAmount)
        Me.Controls.Add(Me.lblAccountNo)
        Me.Controls.Add(Me.chkAddAfterPrint)
        Me.Controls.Add(Me.lblChequeRemark)
        Me.Controls.Add(Me.lblSpace)
        Me.Controls.Add(Me.nudAccountSpace)
        Me.Controls.Add(Me.chkIncludeLabel)
        Me.Controls.Add(Me.infUnit)
        Me.Controls.Add(Me.nudTopOffset)
        Me.Controls.Add(Me.nudLeftOffset)
        Me.Controls.Add(Me.lblLeftOffset)
        Me.Controls.Add(Me.lblTopOffset)
        Me.Controls.Add(Me.cbxPrinter)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmChequeBankIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cheque Bank In"
        CType(Me.nudAccountSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTopOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeftOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbxPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeNo As System.Windows.Forms.Label
    Friend WithEvents dteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents chkIncludeLabel As System.Windows.Forms.CheckBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeRemark As System.Windows.Forms.Label
    Friend WithEvents prtPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents chkAddAfterPrint As System.Windows.Forms.CheckBox
    Friend WithEvents lblChequeInDate As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblChequeInAmount As System.Windows.Forms.Label
    Friend WithEvents lblLeftOffset As System.Windows.Forms.Label
    Friend WithEvents lblTopOffset As System.Windows.Forms.Label
    Friend WithEvents nudAccountSpace As RalleTro.NumberUpDown
    Friend WithEvents nudTopOffset As RalleTro.NumberUpDown
    Friend WithEvents nudLeftOffset As RalleTro.NumberUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblAccountNo As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents numTransactCredit As RalleTro.NumberBox
    Friend WithEvents fcbToAccountNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents lblTransactDescription As System.Windows.Forms.Label
    Friend WithEvents fcbSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbAccountTypeWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblAccountTypeName As System.Windows.Forms.Label
    Friend WithEvents infUnit As System.Windows.Forms.Label
    Friend WithEvents btnEditAccount As System.Windows.Forms.Button
    Friend WithEvents dcbDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
End Class
