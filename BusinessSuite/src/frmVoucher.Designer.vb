<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoucher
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
    Friend WithEvents dteVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents numVoucherAmount As RalleTro.NumberBox
    Friend WithEvents txtVoucherAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents txtVoucherNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblVoucherNote As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents lblVoucherDescription As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents chkDiscontinued As System.Windows.Forms.CheckBox
    Friend WithEvents lblVoucherAddress As System.Windows.Forms.Label
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents chkLeft As System.Windows.Forms.CheckBox
    Friend WithEvents chkNameOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndividual As System.Windows.Forms.CheckBox
    Friend WithEvents fcbVoucherTo As EagleControlLibrary.FieldComboBox
    Friend WithEvents pncVoucherAttention As EagleControlLibrary.PersonNameComboBox
    Friend WithEvents fcbFullName As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxFor As System.Windows.Forms.GroupBox
    Friend WithEvents grdVoucher As EagleControlLibrary.VoucherGrid
    Friend WithEvents infVoucherTo As System.Windows.Forms.Label
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents lblVoucherAmount As System.Windows.Forms.Label
    Friend WithEvents lblVoucherAttention As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents dcbTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtVoucherAddress = New System.Windows.Forms.TextBox
        Me.lblVoucherDate = New System.Windows.Forms.Label
        Me.dteVoucherDate = New System.Windows.Forms.DateTimePicker
        Me.lblVoucherAmount = New System.Windows.Forms.Label
        Me.numVoucherAmount = New RalleTro.NumberBox
        Me.lblVoucherDescription = New System.Windows.Forms.Label
        Me.gbxFor = New System.Windows.Forms.GroupBox
        Me.chkIndividual = New System.Windows.Forms.CheckBox
        Me.lblFullName = New System.Windows.Forms.Label
        Me.pncVoucherAttention = New EagleControlLibrary.PersonNameComboBox
        Me.fcbVoucherTo = New EagleControlLibrary.FieldComboBox
        Me.chkLeft = New System.Windows.Forms.CheckBox
        Me.fcbFullName = New EagleControlLibrary.FieldComboBox
        Me.infVoucherTo = New System.Windows.Forms.Label
        Me.lblVoucherAttention = New System.Windows.Forms.Label
        Me.chkNameOnly = New System.Windows.Forms.CheckBox
        Me.chkDiscontinued = New System.Windows.Forms.CheckBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.txtVoucherNote = New System.Windows.Forms.TextBox
        Me.lblVoucherNote = New System.Windows.Forms.Label
        Me.fcbSymbol = New EagleControlLibrary.FieldComboBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblVoucherAddress = New System.Windows.Forms.Label
        Me.grdVoucher = New EagleControlLibrary.VoucherGrid
        Me.dcbTransactionDescription = New EagleControlLibrary.DistinctComboBox
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.gbxFor.SuspendLayout()
        CType(Me.grdVoucher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVoucherAddress
        '
        Me.txtVoucherAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtVoucherAddress.Location = New System.Drawing.Point(392, 504)
        Me.txtVoucherAddress.MaxLength = 1000
        Me.txtVoucherAddress.Multiline = True
        Me.txtVoucherAddress.Name = "txtVoucherAddress"
        Me.txtVoucherAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVoucherAddress.Size = New System.Drawing.Size(288, 80)
        Me.txtVoucherAddress.TabIndex = 5
        Me.txtVoucherAddress.Text = ""
        '
        'lblVoucherDate
        '
        Me.lblVoucherDate.Location = New System.Drawing.Point(392, 448)
        Me.lblVoucherDate.Name = "lblVoucherDate"
        Me.lblVoucherDate.Size = New System.Drawing.Size(88, 16)
        Me.lblVoucherDate.TabIndex = 95
        Me.lblVoucherDate.Text = "Date"
        '
        'dteVoucherDate
        '
        Me.dteVoucherDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteVoucherDate.Location = New System.Drawing.Point(392, 464)
        Me.dteVoucherDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteVoucherDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteVoucherDate.Name = "dteVoucherDate"
        Me.dteVoucherDate.Size = New System.Drawing.Size(88, 20)
        Me.dteVoucherDate.TabIndex = 1
        '
        'lblVoucherAmount
        '
        Me.lblVoucherAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherAmount.Location = New System.Drawing.Point(864, 448)
        Me.lblVoucherAmount.Name = "lblVoucherAmount"
        Me.lblVoucherAmount.Size = New System.Drawing.Size(120, 16)
        Me.lblVoucherAmount.TabIndex = 93
        Me.lblVoucherAmount.Text = "Amount"
        '
        'numVoucherAmount
        '
        Me.numVoucherAmount.AllowZero = False
        Me.numVoucherAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numVoucherAmount.BackColor = System.Drawing.SystemColors.Control
        Me.numVoucherAmount.Digit = Nothing
        Me.numVoucherAmount.Location = New System.Drawing.Point(904, 464)
        Me.numVoucherAmount.Mandatory = True
        Me.numVoucherAmount.MaxLength = 21
        Me.numVoucherAmount.Name = "numVoucherAmount"
        Me.numVoucherAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numVoucherAmount.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numVoucherAmount.ReadOnly = True
        Me.numVoucherAmount.Size = New System.Drawing.Size(96, 20)
        Me.numVoucherAmount.TabIndex = 4
        Me.numVoucherAmount.Text = "0"
        Me.numVoucherAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVoucherDescription
        '
        Me.lblVoucherDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblVoucherDescription.Location = New System.Drawing.Point(488, 448)
        Me.lblVoucherDescription.Name = "lblVoucherDescription"
        Me.lblVoucherDescription.Size = New System.Drawing.Size(344, 16)
        Me.lblVoucherDescription.TabIndex = 99
        Me.lblVoucherDescription.Text = "Description"
        '
        'gbxFor
        '
        Me.gbxFor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxFor.Controls.Add(Me.chkIndividual)
        Me.gbxFor.Controls.Add(Me.lblFullName)
        Me.gbxFor.Controls.Add(Me.pncVoucherAttention)
        Me.gbxFor.Controls.Add(Me.fcbVoucherTo)
        Me.gbxFor.Controls.Add(Me.chkLeft)
        Me.gbxFor.Controls.Add(Me.fcbFullName)
        Me.gbxFor.Controls.Add(Me.infVoucherTo)
        Me.gbxFor.Controls.Add(Me.lblVoucherAttention)
        Me.gbxFor.Controls.Add(Me.chkNameOnly)
        Me.gbxFor.Controls.Add(Me.chkDiscontinued)
        Me.gbxFor.Location = New System.Drawing.Point(8, 448)
        Me.gbxFor.Name = "gbxFor"
        Me.gbxFor.Size = New System.Drawing.Size(376, 168)
        Me.gbxFor.TabIndex = 0
        Me.gbxFor.TabStop = False
        Me.gbxFor.Text = "For"
        '
        'chkIndividual
        '
        Me.chkIndividual.Location = New System.Drawing.Point(8, 144)
        Me.chkIndividual.Name = "chkIndividual"
        Me.chkIndividual.Size = New System.Drawing.Size(112, 16)
        Me.chkIndividual.TabIndex = 12
        Me.chkIndividual.Text = "Individual"
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(8, 56)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(152, 16)
        Me.lblFullName.TabIndex = 141
        Me.lblFullName.Text = "Full Name"
        '
        'pncVoucherAttention
        '
        Me.pncVoucherAttention.AllowEdit = True
        Me.pncVoucherAttention.BackColor = System.Drawing.SystemColors.Window
        Me.pncVoucherAttention.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pncVoucherAttention.Location = New System.Drawing.Point(8, 112)
        Me.pncVoucherAttention.Mandatory = False
        Me.pncVoucherAttention.MaxDropDownItems = 10
        Me.pncVoucherAttention.MaxLength = 135
        Me.pncVoucherAttention.Name = "pncVoucherAttention"
        Me.pncVoucherAttention.Size = New System.Drawing.Size(360, 21)
        Me.pncVoucherAttention.TabIndex = 5
        '
        'fcbVoucherTo
        '
        Me.fcbVoucherTo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbVoucherTo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbVoucherTo.DisplayMember = "CompanyNameBranch"
        Me.fcbVoucherTo.Enabled = False
        Me.fcbVoucherTo.ForeColor = System.Drawing.Color.Blue
        Me.fcbVoucherTo.ItemHeight = 13
        Me.fcbVoucherTo.Location = New System.Drawing.Point(8, 32)
        Me.fcbVoucherTo.Mandatory = False
        Me.fcbVoucherTo.MaxDropDownItems = 20
        Me.fcbVoucherTo.MaxLength = 205
        Me.fcbVoucherTo.Name = "fcbVoucherTo"
        Me.fcbVoucherTo.Size = New System.Drawing.Size(360, 21)
        Me.fcbVoucherTo.TabIndex = 2
        Me.fcbVoucherTo.ValueMember = "CompanyID"
        Me.fcbVoucherTo.Word = Nothing
        '
        'chkLeft
        '
        Me.chkLeft.Location = New System.Drawing.Point(264, 56)
        Me.chkLeft.Name = "chkLeft"
        Me.chkLeft.Size = New System.Drawing.Size(104, 16)
        Me.chkLeft.TabIndex = 3
        Me.chkLeft.Text = "Left"
        '
        'fcbFullName
        '
        Me.fcbFullName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFullName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFullName.DisplayMember = "FullName"
        Me.fcbFullName.ForeColor = System.Drawing.Color.Gray
        Me.fcbFullName.Location = New System.Drawing.Point(8, 72)
        Me.fcbFullName.Mandatory = False
        Me.fcbFullName.MaxDropDownItems = 20
        Me.fcbFullName.MaxLength = 100
        Me.fcbFullName.Name = "fcbFullName"
        Me.fcbFullName.Size = New System.Drawing.Size(360, 21)
        Me.fcbFullName.TabIndex = 4
        Me.fcbFullName.ValueMember = "PersonID"
        Me.fcbFullName.Word = Nothing
        '
        'infVoucherTo
        '
        Me.infVoucherTo.Location = New System.Drawing.Point(8, 16)
        Me.infVoucherTo.Name = "infVoucherTo"
        Me.infVoucherTo.Size = New System.Drawing.Size(152, 16)
        Me.infVoucherTo.TabIndex = 122
        Me.infVoucherTo.Text = "Voucher To"
        '
        'lblVoucherAttention
        '
        Me.lblVoucherAttention.Location = New System.Drawing.Point(8, 96)
        Me.lblVoucherAttention.Name = "lblVoucherAttention"
        Me.lblVoucherAttention.Size = New System.Drawing.Size(152, 16)
        Me.lblVoucherAttention.TabIndex = 136
        Me.lblVoucherAttention.Text = "Attention"
        '
        'chkNameOnly
        '
        Me.chkNameOnly.Location = New System.Drawing.Point(160, 16)
        Me.chkNameOnly.Name = "chkNameOnly"
        Me.chkNameOnly.Size = New System.Drawing.Size(104, 16)
        Me.chkNameOnly.TabIndex = 0
        Me.chkNameOnly.Text = "Name Only"
        '
        'chkDiscontinued
        '
        Me.chkDiscontinued.Enabled = False
        Me.chkDiscontinued.Location = New System.Drawing.Point(264, 16)
        Me.chkDiscontinued.Name = "chkDiscontinued"
        Me.chkDiscontinued.Size = New System.Drawing.Size(104, 16)
        Me.chkDiscontinued.TabIndex = 1
        Me.chkDiscontinued.Text = "Discontinued"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(688, 592)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "&Add"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(528, 592)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "Nex&t"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "E&xit"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(848, 592)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(768, 592)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 10
        Me.btnCorrect.Text = "&Correct"
        '
        'txtVoucherNote
        '
        Me.txtVoucherNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtVoucherNote.Location = New System.Drawing.Point(688, 504)
        Me.txtVoucherNote.MaxLength = 1000
        Me.txtVoucherNote.Multiline = True
        Me.txtVoucherNote.Name = "txtVoucherNote"
        Me.txtVoucherNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVoucherNote.Size = New System.Drawing.Size(312, 80)
        Me.txtVoucherNote.TabIndex = 6
        Me.txtVoucherNote.Text = ""
        '
        'lblVoucherNote
        '
        Me.lblVoucherNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblVoucherNote.Location = New System.Drawing.Point(688, 488)
        Me.lblVoucherNote.Name = "lblVoucherNote"
        Me.lblVoucherNote.Size = New System.Drawing.Size(312, 16)
        Me.lblVoucherNote.TabIndex = 131
        Me.lblVoucherNote.Text = "Note"
        '
        'fcbSymbol
        '
        Me.fcbSymbol.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbSymbol.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSymbol.DisplayMember = "Symbol"
        Me.fcbSymbol.Enabled = False
        Me.fcbSymbol.ForeColor = System.Drawing.Color.Gray
        Me.fcbSymbol.Location = New System.Drawing.Point(840, 464)
        Me.fcbSymbol.Mandatory = False
        Me.fcbSymbol.MaxDropDownItems = 20
        Me.fcbSymbol.MaxLength = 10
        Me.fcbSymbol.Name = "fcbSymbol"
        Me.fcbSymbol.Size = New System.Drawing.Size(64, 21)
        Me.fcbSymbol.TabIndex = 3
        Me.fcbSymbol.ValueMember = "CurrencyID"
        Me.fcbSymbol.Word = Nothing
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(608, 592)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "&Print"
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
        'lblVoucherAddress
        '
        Me.lblVoucherAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherAddress.Location = New System.Drawing.Point(392, 488)
        Me.lblVoucherAddress.Name = "lblVoucherAddress"
        Me.lblVoucherAddress.Size = New System.Drawing.Size(288, 16)
        Me.lblVoucherAddress.TabIndex = 91
        Me.lblVoucherAddress.Text = "Address"
        '
        'grdVoucher
        '
        Me.grdVoucher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdVoucher.CaptionText = "Voucher"
        Me.grdVoucher.DataMember = ""
        Me.grdVoucher.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdVoucher.Location = New System.Drawing.Point(8, 8)
        Me.grdVoucher.Name = "grdVoucher"
        Me.grdVoucher.ReadOnly = True
        Me.grdVoucher.ShowColumn = EagleControlLibrary.VoucherGrid.eGridStyle.All
        Me.grdVoucher.Size = New System.Drawing.Size(992, 432)
        Me.grdVoucher.SortBy = EagleControlLibrary.VoucherGrid.eSortOrder.TransactAt
        Me.grdVoucher.TabIndex = 134
        Me.grdVoucher.TabStop = False
        '
        'dcbTransactionDescription
        '
        Me.dcbTransactionDescription.AllowEdit = True
        Me.dcbTransactionDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dcbTransactionDescription.BackColor = System.Drawing.Color.LightYellow
        Me.dcbTransactionDescription.DisplayMember = "TransactionDescription"
        Me.dcbTransactionDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbTransactionDescription.Location = New System.Drawing.Point(488, 464)
        Me.dcbTransactionDescription.Mandatory = True
        Me.dcbTransactionDescription.MaxDropDownItems = 15
        Me.dcbTransactionDescription.MaxLength = 100
        Me.dcbTransactionDescription.Name = "dcbTransactionDescription"
        Me.dcbTransactionDescription.Size = New System.Drawing.Size(344, 21)
        Me.dcbTransactionDescription.TabIndex = 2
        Me.dcbTransactionDescription.ValueMember = "TransactionDescription"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(464, 600)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(56, 16)
        Me.lnkTutorial.TabIndex = 254
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmVoucher
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.dcbTransactionDescription)
        Me.Controls.Add(Me.grdVoucher)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.fcbSymbol)
        Me.Controls.Add(Me.lblVoucherNote)
        Me.Controls.Add(Me.txtVoucherNote)
        Me.Controls.Add(Me.txtVoucherAddress)
        Me.Controls.Add(Me.numVoucherAmount)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.gbxFor)
        Me.Controls.Add(Me.lblVoucherDescription)
        Me.Controls.Add(Me.lblVoucherDate)
        Me.Controls.Add(Me.dteVoucherDate)
        Me.Controls.Add(Me.lblVoucherAmount)
        Me.Controls.Add(Me.lblVoucherAddress)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmVoucher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipt / Payment Voucher"
        Me.gbxFor.ResumeLayout(False)
        CType(Me.grdVoucher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
