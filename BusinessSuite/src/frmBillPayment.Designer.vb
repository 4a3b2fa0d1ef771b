<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillPayment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdBillPayment = New System.Windows.Forms.DataGrid
        Me.gbxBillPayment = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithBill = New EagleControlLibrary.FieldComboBox
        Me.chkBillPaymentDone = New System.Windows.Forms.CheckBox
        Me.lblPaymentDate = New System.Windows.Forms.Label
        Me.dtePaymentDate = New System.Windows.Forms.DateTimePicker
        Me.lblBillInstPaid = New System.Windows.Forms.Label
        Me.numBillInstPaid = New RalleTro.NumberBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPay = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlCurrency = New System.Windows.Forms.StatusBarPanel
        Me.pnlBillInstAmount = New System.Windows.Forms.StatusBarPanel
        Me.pnlBillInstPaid = New System.Windows.Forms.StatusBarPanel
        Me.pnlBillInstBalance = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxBillPayment.SuspendLayout()
        CType(Me.grdBillPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBillInstAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBillInstPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBillInstBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdBillPayment
        '
        Me.grdBillPayment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdBillPayment.TabStop = False
        Me.grdBillPayment.Location = New System.Drawing.Point(0, 0)
        Me.grdBillPayment.Name = "grdBillPayment"
        Me.grdBillPayment.Size = New System.Drawing.Size(664, 536)
        Me.grdBillPayment.TabIndex = 0
        Me.grdBillPayment.DataMember = ""
        Me.grdBillPayment.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdBillPayment.ReadOnly = True
        Me.grdBillPayment.CaptionText = "Supplier Bill"
        '
        'gbxBillPayment
        '
        Me.gbxBillPayment.Controls.Add(Me.lblFieldName)
        Me.gbxBillPayment.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxBillPayment.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxBillPayment.Controls.Add(Me.fcbSupplierWithBill)
        Me.gbxBillPayment.Controls.Add(Me.chkBillPaymentDone)
        Me.gbxBillPayment.Controls.Add(Me.lblPaymentDate)
        Me.gbxBillPayment.Controls.Add(Me.dtePaymentDate)
        Me.gbxBillPayment.Controls.Add(Me.lblBillInstPaid)
        Me.gbxBillPayment.Controls.Add(Me.numBillInstPaid)
        Me.gbxBillPayment.Controls.Add(Me.btnNext)
        Me.gbxBillPayment.Controls.Add(Me.btnPay)
        Me.gbxBillPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxBillPayment.Location = New System.Drawing.Point(672, 0)
        Me.gbxBillPayment.Name = "gbxBillPayment"
        Me.gbxBillPayment.Size = New System.Drawing.Size(328, 232)
        Me.gbxBillPayment.TabIndex = 1
        Me.gbxBillPayment.TabStop = False
        Me.gbxBillPayment.Text = "Bill Payment"
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 20)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(96, 20)
        Me.lblFieldName.TabIndex = 0
        Me.lblFieldName.Text = "Field"
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.Color.White
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.Word = Nothing
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(104, 18)
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(216, 21)
        Me.fcbFieldWithSupplier.TabIndex = 1
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(8, 44)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(96, 20)
        Me.lblSupplierNameBranch.TabIndex = 2
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithBill
        '
        Me.fcbSupplierWithBill.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSupplierWithBill.MaxDropDownItems = 20
        Me.fcbSupplierWithBill.Word = Nothing
        Me.fcbSupplierWithBill.Location = New System.Drawing.Point(104, 42)
        Me.fcbSupplierWithBill.Name = "fcbSupplierWithBill"
        Me.fcbSupplierWithBill.Size = New System.Drawing.Size(216, 21)
        Me.fcbSupplierWithBill.TabIndex = 3
        '
        'chkBillPaymentDone
        '
        Me.chkBillPaymentDone.Location = New System.Drawing.Point(104, 68)
        Me.chkBillPaymentDone.Name = "chkBillPaymentDone"
        Me.chkBillPaymentDone.Size = New System.Drawing.Size(216, 20)
        Me.chkBillPaymentDone.TabIndex = 4
        Me.chkBillPaymentDone.Text = "Show Paid Bill"
        '
        'lblPaymentDate
        '
        Me.lblPaymentDate.Location = New System.Drawing.Point(8, 96)
        Me.lblPaymentDate.Name = "lblPaymentDate"
        Me.lblPaymentDate.Size = New System.Drawing.Size(96, 20)
        Me.lblPaymentDate.TabIndex = 5
        Me.lblPaymentDate.Text = "Payment Date"
        '
        'dtePaymentDate
        '
        Me.dtePaymentDate.Location = New System.Drawing.Point(104, 94)
        Me.dtePaymentDate.Name = "dtePaymentDate"
        Me.dtePaymentDate.Size = New System.Drawing.Size(120, 20)
        Me.dtePaymentDate.TabIndex = 6
        Me.dtePaymentDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblBillInstPaid
        '
        Me.lblBillInstPaid.Location = New System.Drawing.Point(8, 120)
        Me.lblBillInstPaid.Name = "lblBillInstPaid"
        Me.lblBillInstPaid.Size = New System.Drawing.Size(96, 20)
        Me.lblBillInstPaid.TabIndex = 7
        Me.lblBillInstPaid.Text = "Paid Amount"
        '
        'numBillInstPaid
        '
        Me.numBillInstPaid.AllowZero = True
        Me.numBillInstPaid.BackColor = System.Drawing.Color.LightPink
        Me.numBillInstPaid.Digit = Nothing
        Me.numBillInstPaid.Mandatory = True
        Me.numBillInstPaid.MaxLength = 21
        Me.numBillInstPaid.Location = New System.Drawing.Point(104, 118)
        Me.numBillInstPaid.Name = "numBillInstPaid"
        Me.numBillInstPaid.Size = New System.Drawing.Size(120, 20)
        Me.numBillInstPaid.TabIndex = 8
        Me.numBillInstPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBillInstPaid.Text = "0"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 196)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 9
        Me.btnNext.Text = "&Next"
        '
        'btnPay
        '
        Me.btnPay.Location = New System.Drawing.Point(248, 196)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(72, 24)
        Me.btnPay.TabIndex = 10
        Me.btnPay.Text = "&Pay"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 508)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 538)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlCurrency, Me.pnlBillInstAmount, Me.pnlBillInstPaid, Me.pnlBillInstBalance})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1000, 22)
        Me.barInfo.Text = "Info"
        '
        'pnlCurrency
        '
        Me.pnlCurrency.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlCurrency.Width = 10
        '
        'pnlBillInstAmount
        '
        Me.pnlBillInstAmount.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlBillInstAmount.Width = 10
        '
        'pnlBillInstPaid
        '
        Me.pnlBillInstPaid.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlBillInstPaid.Width = 10
        '
        'pnlBillInstBalance
        '
        Me.pnlBillInstBalance.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlBillInstBalance.Width = 10
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
        Me.cmnChangeLabel.Index = 0
        Me.cmnChangeLabel.Text = "Change Label"
        Me.cmnHelp.Index = 1
        Me.cmnHelp.Text = "Help"
        '
        'frmBillPayment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdBillPayment)
        Me.Controls.Add(Me.gbxBillPayment)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmBillPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bill Payment"
        CType(Me.grdBillPayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBillInstAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBillInstPaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBillInstBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxBillPayment.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdBillPayment As System.Windows.Forms.DataGrid
    Friend WithEvents gbxBillPayment As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithBill As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkBillPaymentDone As System.Windows.Forms.CheckBox
    Friend WithEvents lblPaymentDate As System.Windows.Forms.Label
    Friend WithEvents dtePaymentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBillInstPaid As System.Windows.Forms.Label
    Friend WithEvents numBillInstPaid As RalleTro.NumberBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBillInstAmount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBillInstPaid As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBillInstBalance As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
