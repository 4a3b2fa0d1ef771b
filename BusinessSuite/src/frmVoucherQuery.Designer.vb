Option Strict On
Option Explicit On

Partial Class frmVoucherQuery
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtTransactDescription = New System.Windows.Forms.TextBox
        Me.txtVoucherNote = New System.Windows.Forms.TextBox
        Me.lblTransactDescription = New System.Windows.Forms.Label
        Me.lblVoucherNote = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblVoucherDateTill = New System.Windows.Forms.Label
        Me.lblVoucherDateFrom = New System.Windows.Forms.Label
        Me.lblVoucherPeriod = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdVoucher = New EagleControlLibrary.VoucherGrid
        Me.radPaymentVoucher = New System.Windows.Forms.RadioButton
        Me.radReceipt = New System.Windows.Forms.RadioButton
        CType(Me.grdVoucher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTransactDescription
        '
        Me.txtTransactDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTransactDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtTransactDescription.Location = New System.Drawing.Point(352, 552)
        Me.txtTransactDescription.MaxLength = 100
        Me.txtTransactDescription.Multiline = True
        Me.txtTransactDescription.Name = "txtTransactDescription"
        Me.txtTransactDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTransactDescription.Size = New System.Drawing.Size(280, 64)
        Me.txtTransactDescription.TabIndex = 3
        Me.txtTransactDescription.Text = ""
        '
        'txtVoucherNote
        '
        Me.txtVoucherNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVoucherNote.Location = New System.Drawing.Point(640, 552)
        Me.txtVoucherNote.MaxLength = 1000
        Me.txtVoucherNote.Multiline = True
        Me.txtVoucherNote.Name = "txtVoucherNote"
        Me.txtVoucherNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVoucherNote.Size = New System.Drawing.Size(280, 64)
        Me.txtVoucherNote.TabIndex = 4
        Me.txtVoucherNote.Text = ""
        '
        'lblTransactDescription
        '
        Me.lblTransactDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTransactDescription.Location = New System.Drawing.Point(352, 536)
        Me.lblTransactDescription.Name = "lblTransactDescription"
        Me.lblTransactDescription.Size = New System.Drawing.Size(280, 16)
        Me.lblTransactDescription.TabIndex = 183
        Me.lblTransactDescription.Text = "Description"
        '
        'lblVoucherNote
        '
        Me.lblVoucherNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherNote.Location = New System.Drawing.Point(640, 536)
        Me.lblVoucherNote.Name = "lblVoucherNote"
        Me.lblVoucherNote.Size = New System.Drawing.Size(280, 16)
        Me.lblVoucherNote.TabIndex = 182
        Me.lblVoucherNote.Text = "Note"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'lblVoucherDateTill
        '
        Me.lblVoucherDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherDateTill.Location = New System.Drawing.Point(104, 576)
        Me.lblVoucherDateTill.Name = "lblVoucherDateTill"
        Me.lblVoucherDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblVoucherDateTill.TabIndex = 181
        Me.lblVoucherDateTill.Text = "Date Till"
        '
        'lblVoucherDateFrom
        '
        Me.lblVoucherDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherDateFrom.Location = New System.Drawing.Point(8, 576)
        Me.lblVoucherDateFrom.Name = "lblVoucherDateFrom"
        Me.lblVoucherDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblVoucherDateFrom.TabIndex = 180
        Me.lblVoucherDateFrom.Text = "Date From"
        '
        'lblVoucherPeriod
        '
        Me.lblVoucherPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVoucherPeriod.Location = New System.Drawing.Point(8, 536)
        Me.lblVoucherPeriod.Name = "lblVoucherPeriod"
        Me.lblVoucherPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblVoucherPeriod.TabIndex = 179
        Me.lblVoucherPeriod.Text = "Period"
        '
        'dteDateTill
        '
        Me.dteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(104, 592)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 2
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(8, 592)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 1
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(8, 552)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 0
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
        'grdVoucher
        '
        Me.grdVoucher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdVoucher.CaptionText = "Receipt / Payment Voucher"
        Me.grdVoucher.DataMember = ""
        Me.grdVoucher.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdVoucher.Location = New System.Drawing.Point(8, 8)
        Me.grdVoucher.Name = "grdVoucher"
        Me.grdVoucher.ReadOnly = True
        Me.grdVoucher.ShowColumn = EagleControlLibrary.VoucherGrid.eGridStyle.All
        Me.grdVoucher.Size = New System.Drawing.Size(992, 520)
        Me.grdVoucher.SortBy = EagleControlLibrary.VoucherGrid.eSortOrder.VoucherDate
        Me.grdVoucher.TabIndex = 185
        Me.grdVoucher.TabStop = False
        '
        'radPaymentVoucher
        '
        Me.radPaymentVoucher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radPaymentVoucher.Location = New System.Drawing.Point(200, 576)
        Me.radPaymentVoucher.Name = "radPaymentVoucher"
        Me.radPaymentVoucher.Size = New System.Drawing.Size(152, 16)
        Me.radPaymentVoucher.TabIndex = 187
        Me.radPaymentVoucher.Text = "Payment Voucher"
        '
        'radReceipt
        '
        Me.radReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radReceipt.Checked = True
        Me.radReceipt.Location = New System.Drawing.Point(200, 552)
        Me.radReceipt.Name = "radReceipt"
        Me.radReceipt.Size = New System.Drawing.Size(152, 16)
        Me.radReceipt.TabIndex = 186
        Me.radReceipt.TabStop = True
        Me.radReceipt.Text = "Receipt"
        '
        'frmVoucherQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.radPaymentVoucher)
        Me.Controls.Add(Me.radReceipt)
        Me.Controls.Add(Me.txtTransactDescription)
        Me.Controls.Add(Me.txtVoucherNote)
        Me.Controls.Add(Me.grdVoucher)
        Me.Controls.Add(Me.lblTransactDescription)
        Me.Controls.Add(Me.lblVoucherNote)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblVoucherDateTill)
        Me.Controls.Add(Me.lblVoucherDateFrom)
        Me.Controls.Add(Me.lblVoucherPeriod)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmVoucherQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipt / Payment Voucher Query"
        CType(Me.grdVoucher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents grdVoucher As EagleControlLibrary.VoucherGrid
    Friend WithEvents txtTransactDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtVoucherNote As System.Windows.Forms.TextBox
    Friend WithEvents lblTransactDescription As System.Windows.Forms.Label
    Friend WithEvents lblVoucherNote As System.Windows.Forms.Label
    Friend WithEvents lblVoucherDateTill As System.Windows.Forms.Label
    Friend WithEvents lblVoucherDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblVoucherPeriod As System.Windows.Forms.Label
    Friend WithEvents radPaymentVoucher As System.Windows.Forms.RadioButton
    Friend WithEvents radReceipt As System.Windows.Forms.RadioButton

#End Region
End Class
