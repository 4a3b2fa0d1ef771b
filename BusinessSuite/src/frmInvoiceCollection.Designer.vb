<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceCollection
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
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblDueBy As System.Windows.Forms.Label
    Friend WithEvents dteDueBy As System.Windows.Forms.DateTimePicker
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents grdInvoiceCollection As EagleControlLibrary.InvoiceCollectionGrid
    Friend WithEvents btnCollect As System.Windows.Forms.Button
    Friend WithEvents lblInvoiceTo As System.Windows.Forms.Label
    Friend WithEvents fcbCustomerWithInvoice As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkCollectionDone As System.Windows.Forms.CheckBox
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblCollectAmount As System.Windows.Forms.Label
    Friend WithEvents numCollectAmount As RalleTro.NumberBox
    Friend WithEvents pnlInvoiceInstBalance As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlInvoiceInstAmount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlInvoiceInstDeposit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlInvoiceInstReceived As System.Windows.Forms.StatusBarPanel
    Friend WithEvents btnInvoiceSettled As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdInvoiceCollection = New EagleControlLibrary.InvoiceCollectionGrid
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.lblInvoiceTo = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCollect = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblDueBy = New System.Windows.Forms.Label
        Me.dteDueBy = New System.Windows.Forms.DateTimePicker
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlInvoiceInstAmount = New System.Windows.Forms.StatusBarPanel
        Me.pnlInvoiceInstDeposit = New System.Windows.Forms.StatusBarPanel
        Me.pnlInvoiceInstReceived = New System.Windows.Forms.StatusBarPanel
        Me.pnlInvoiceInstBalance = New System.Windows.Forms.StatusBarPanel
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel
        Me.fcbCustomerWithInvoice = New EagleControlLibrary.FieldComboBox
        Me.chkCollectionDone = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCollectAmount = New System.Windows.Forms.Label
        Me.numCollectAmount = New RalleTro.NumberBox
        Me.btnInvoiceSettled = New System.Windows.Forms.Button
        CType(Me.grdInvoiceCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlInvoiceInstAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlInvoiceInstDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlInvoiceInstReceived, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlInvoiceInstBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdInvoiceCollection
        '
        Me.grdInvoiceCollection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdInvoiceCollection.CaptionText = "Invoice Collection"
        Me.grdInvoiceCollection.DataMember = ""
        Me.grdInvoiceCollection.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdInvoiceCollection.Location = New System.Drawing.Point(8, 8)
        Me.grdInvoiceCollection.Name = "grdInvoiceCollection"
        Me.grdInvoiceCollection.ReadOnly = True
        Me.grdInvoiceCollection.ShowColumn = EagleControlLibrary.InvoiceCollectionGrid.eGridStyle.LastReceived
        Me.grdInvoiceCollection.Size = New System.Drawing.Size(992, 504)
        Me.grdInvoiceCollection.SortBy = EagleControlLibrary.InvoiceCollectionGrid.eSortOrder.InvoiceNo
        Me.grdInvoiceCollection.TabIndex = 0
        Me.grdInvoiceCollection.TabStop = False
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.RegistedDataOnly
        Me.fcbFieldWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(8, 536)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithCustomer.TabIndex = 0
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(8, 520)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.TabIndex = 169
        Me.lblFieldName.Text = "Field"
        '
        'lblInvoiceTo
        '
        Me.lblInvoiceTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInvoiceTo.Location = New System.Drawing.Point(192, 520)
        Me.lblInvoiceTo.Name = "lblInvoiceTo"
        Me.lblInvoiceTo.Size = New System.Drawing.Size(320, 16)
        Me.lblInvoiceTo.TabIndex = 168
        Me.lblInvoiceTo.Text = "Invoice To"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(760, 568)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 24)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "Nex&t"
        '
        'btnCollect
        '
        Me.btnCollect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollect.Location = New System.Drawing.Point(848, 568)
        Me.btnCollect.Name = "btnCollect"
        Me.btnCollect.Size = New System.Drawing.Size(72, 24)
        Me.btnCollect.TabIndex = 6
        Me.btnCollect.Text = "Collect"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 568)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        '
        'lblDueBy
        '
        Me.lblDueBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDueBy.Location = New System.Drawing.Point(616, 520)
        Me.lblDueBy.Name = "lblDueBy"
        Me.lblDueBy.Size = New System.Drawing.Size(88, 16)
        Me.lblDueBy.TabIndex = 184
        Me.lblDueBy.Text = "Due By"
        '
        'dteDueBy
        '
        Me.dteDueBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDueBy.Format = System.Windows.Forms.DateTimePickerFormat.[Custom]
        Me.dteDueBy.Location = New System.Drawing.Point(616, 536)
        Me.dteDueBy.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDueBy.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDueBy.Name = "dteDueBy"
        Me.dteDueBy.Size = New System.Drawing.Size(88, 20)
        Me.dteDueBy.TabIndex = 3
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInvoiceInstAmount, Me.pnlInvoiceInstDeposit, Me.pnlInvoiceInstReceived, Me.pnlInvoiceInstBalance, Me.pnlCurrency})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.TabIndex = 186
        Me.barInfo.Text = "Info"
        '
        'pnlInvoiceInstAmount
        '
        Me.pnlInvoiceInstAmount.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlInvoiceInstAmount.MinWidth = 200
        Me.pnlInvoiceInstAmount.Width = 200
        '
        'pnlInvoiceInstDeposit
        '
        Me.pnlInvoiceInstDeposit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlInvoiceInstDeposit.MinWidth = 200
        Me.pnlInvoiceInstDeposit.Width = 200
        '
        'pnlInvoiceInstReceived
        '
        Me.pnlInvoiceInstReceived.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlInvoiceInstReceived.MinWidth = 200
        Me.pnlInvoiceInstReceived.Width = 200
        '
        'pnlInvoiceInstBalance
        '
        Me.pnlInvoiceInstBalance.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlInvoiceInstBalance.MinWidth = 200
        Me.pnlInvoiceInstBalance.Width = 200
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlCurrency.Width = 192
        '
        'fcbCustomerWithInvoice
        '
        Me.fcbCustomerWithInvoice.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.RegistedDataOnly
        Me.fcbCustomerWithInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCustomerWithInvoice.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCustomerWithInvoice.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithInvoice.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithInvoice.Location = New System.Drawing.Point(192, 536)
        Me.fcbCustomerWithInvoice.Mandatory = True
        Me.fcbCustomerWithInvoice.MaxDropDownItems = 20
        Me.fcbCustomerWithInvoice.MaxLength = 205
        Me.fcbCustomerWithInvoice.Name = "fcbCustomerWithInvoice"
        Me.fcbCustomerWithInvoice.Size = New System.Drawing.Size(320, 21)
        Me.fcbCustomerWithInvoice.TabIndex = 1
        Me.fcbCustomerWithInvoice.ValueMember = "CustomerID"
        Me.fcbCustomerWithInvoice.Word = Nothing
        '
        'chkCollectionDone
        '
        Me.chkCollectionDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCollectionDone.Location = New System.Drawing.Point(520, 536)
        Me.chkCollectionDone.Name = "chkCollectionDone"
        Me.chkCollectionDone.Size = New System.Drawing.Size(80, 16)
        Me.chkCollectionDone.TabIndex = 2
        Me.chkCollectionDone.Text = "Collected"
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
        'lblCollectAmount
        '
        Me.lblCollectAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCollectAmount.Location = New System.Drawing.Point(712, 520)
        Me.lblCollectAmount.Name = "lblCollectAmount"
        Me.lblCollectAmount.Size = New System.Drawing.Size(120, 16)
        Me.lblCollectAmount.TabIndex = 196
        Me.lblCollectAmount.Text = "Collect Amount"
        '
        'numCollectAmount
        '
        Me.numCollectAmount.AllowZero = True
        Me.numCollectAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.numCollectAmount.BackColor = System.Drawing.SystemColors.Control
        Me.numCollectAmount.Digit = Nothing
        Me.numCollectAmount.Location = New System.Drawing.Point(712, 536)
        Me.numCollectAmount.Mandatory = True
        Me.numCollectAmount.MaxLength = 21
        Me.numCollectAmount.Name = "numCollectAmount"
        Me.numCollectAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numCollectAmount.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numCollectAmount.ReadOnly = True
        Me.numCollectAmount.Size = New System.Drawing.Size(120, 20)
        Me.numCollectAmount.TabIndex = 9
        Me.numCollectAmount.TabStop = False
        Me.numCollectAmount.Text = "0"
        Me.numCollectAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnInvoiceSettled
        '
        Me.btnInvoiceSettled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInvoiceSettled.Location = New System.Drawing.Point(928, 536)
        Me.btnInvoiceSettled.Name = "btnInvoiceSettled"
        Me.btnInvoiceSettled.Size = New System.Drawing.Size(72, 24)
        Me.btnInvoiceSettled.TabIndex = 5
        Me.btnInvoiceSettled.Text = "Settled"
        Me.btnInvoiceSettled.Visible = False
        '
        'frmInvoiceCollection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.btnInvoiceSettled)
        Me.Controls.Add(Me.lblCollectAmount)
        Me.Controls.Add(Me.numCollectAmount)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.chkCollectionDone)
        Me.Controls.Add(Me.fcbCustomerWithInvoice)
        Me.Controls.Add(Me.lblDueBy)
        Me.Controls.Add(Me.dteDueBy)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCollect)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblInvoiceTo)
        Me.Controls.Add(Me.grdInvoiceCollection)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmInvoiceCollection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Collection"
        CType(Me.grdInvoiceCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlInvoiceInstAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlInvoiceInstDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlInvoiceInstReceived, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlInvoiceInstBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
