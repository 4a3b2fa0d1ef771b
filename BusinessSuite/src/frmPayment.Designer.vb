Option Strict Off
Option Explicit On

Partial Class frmPayment
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.grdPayment = New EagleControlLibrary.PaymentGrid
		Me.lblDays = New System.Windows.Forms.Label
		Me.numPaymentFee = New RalleTro.NumberBox
		Me.lblPaymentCharge = New System.Windows.Forms.Label
		Me.lblPaymentTerm = New System.Windows.Forms.Label
		Me.lblPaymentNote = New System.Windows.Forms.Label
		Me.txtPaymentNote = New System.Windows.Forms.TextBox
		Me.lblPaymentMode = New System.Windows.Forms.Label
		Me.txtPaymentMode = New System.Windows.Forms.TextBox
		Me.btnNext = New System.Windows.Forms.Button
		Me.btnCorrect = New System.Windows.Forms.Button
		Me.btnDelete = New System.Windows.Forms.Button
		Me.btnExit = New System.Windows.Forms.Button
		Me.btnAdd = New System.Windows.Forms.Button
		Me.chkPaySameHQ = New System.Windows.Forms.CheckBox
		Me.FormContextMenu = New System.Windows.Forms.ContextMenu
		Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
		Me.cmnHelp = New System.Windows.Forms.MenuItem
		Me.lblPercent = New System.Windows.Forms.Label
		Me.nudPaymentTerm = New RalleTro.NumberUpDown
		Me.nudPaymentCharge = New RalleTro.NumberUpDown
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudPaymentTerm, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudPaymentCharge, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grdPayment
		'
		Me.grdPayment.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.grdPayment.CaptionText = "Payment Mode"
		Me.grdPayment.CurrencyFormat = Nothing
		Me.grdPayment.DataMember = ""
		Me.grdPayment.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdPayment.Location = New System.Drawing.Point(8, 8)
		Me.grdPayment.Name = "grdPayment"
		Me.grdPayment.PercentFormat = Nothing
		Me.grdPayment.ReadOnly = True
		Me.grdPayment.ShowColumn = CType(0, EagleControlLibrary.PaymentGrid.eGridStyle)
		Me.grdPayment.Size = New System.Drawing.Size(512, 336)
		Me.grdPayment.SortBy = CType(0, EagleControlLibrary.PaymentGrid.eSortOrder)
		Me.grdPayment.TabIndex = 0
		Me.grdPayment.TabStop = False
		'
		'lblDays
		'
		Me.lblDays.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblDays.Location = New System.Drawing.Point(184, 376)
		Me.lblDays.Name = "lblDays"
		Me.lblDays.Size = New System.Drawing.Size(40, 16)
		Me.lblDays.TabIndex = 14
		Me.lblDays.Text = "days"
		'
		'numPaymentFee
		'
		Me.numPaymentFee.AllowZero = True
		Me.numPaymentFee.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.numPaymentFee.BackColor = System.Drawing.SystemColors.Window
		Me.numPaymentFee.Digit = Nothing
		Me.numPaymentFee.Location = New System.Drawing.Point(8, 424)
		Me.numPaymentFee.Mandatory = False
		Me.numPaymentFee.MaxLength = 21
		Me.numPaymentFee.Name = "numPaymentFee"
		Me.numPaymentFee.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
		Me.numPaymentFee.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
		Me.numPaymentFee.Size = New System.Drawing.Size(40, 20)
		Me.numPaymentFee.TabIndex = 1
		Me.numPaymentFee.TabStop = False
		Me.numPaymentFee.Text = "0"
		Me.numPaymentFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.numPaymentFee.Visible = False
		'
		'lblPaymentCharge
		'
		Me.lblPaymentCharge.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.lblPaymentCharge.Location = New System.Drawing.Point(336, 352)
		Me.lblPaymentCharge.Name = "lblPaymentCharge"
		Me.lblPaymentCharge.Size = New System.Drawing.Size(96, 16)
		Me.lblPaymentCharge.TabIndex = 16
		Me.lblPaymentCharge.Text = "Payment Charge"
		'
		'lblPaymentTerm
		'
		Me.lblPaymentTerm.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblPaymentTerm.Location = New System.Drawing.Point(8, 376)
		Me.lblPaymentTerm.Name = "lblPaymentTerm"
		Me.lblPaymentTerm.Size = New System.Drawing.Size(104, 16)
		Me.lblPaymentTerm.TabIndex = 12
		Me.lblPaymentTerm.Text = "Payment Term"
		'
		'lblPaymentNote
		'
		Me.lblPaymentNote.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblPaymentNote.Location = New System.Drawing.Point(8, 400)
		Me.lblPaymentNote.Name = "lblPaymentNote"
		Me.lblPaymentNote.Size = New System.Drawing.Size(104, 16)
		Me.lblPaymentNote.TabIndex = 13
		Me.lblPaymentNote.Text = "Note"
		'
		'txtPaymentNote
		'
		Me.txtPaymentNote.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtPaymentNote.Location = New System.Drawing.Point(112, 400)
		Me.txtPaymentNote.MaxLength = 1000
		Me.txtPaymentNote.Multiline = True
		Me.txtPaymentNote.Name = "txtPaymentNote"
		Me.txtPaymentNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtPaymentNote.Size = New System.Drawing.Size(408, 40)
		Me.txtPaymentNote.TabIndex = 3
		Me.txtPaymentNote.Text = ""
		'
		'lblPaymentMode
		'
		Me.lblPaymentMode.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lblPaymentMode.Location = New System.Drawing.Point(8, 352)
		Me.lblPaymentMode.Name = "lblPaymentMode"
		Me.lblPaymentMode.Size = New System.Drawing.Size(104, 16)
		Me.lblPaymentMode.TabIndex = 11
		Me.lblPaymentMode.Text = "Payment Mode"
		'
		'txtPaymentMode
		'
		Me.txtPaymentMode.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtPaymentMode.BackColor = System.Drawing.Color.LightYellow
		Me.txtPaymentMode.Location = New System.Drawing.Point(112, 352)
		Me.txtPaymentMode.MaxLength = 50
		Me.txtPaymentMode.Name = "txtPaymentMode"
		Me.txtPaymentMode.Size = New System.Drawing.Size(216, 20)
		Me.txtPaymentMode.TabIndex = 0
		Me.txtPaymentMode.Text = ""
		'
		'btnNext
		'
		Me.btnNext.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnNext.Location = New System.Drawing.Point(128, 448)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(72, 24)
		Me.btnNext.TabIndex = 4
		Me.btnNext.Text = "Nex&t"
		'
		'btnCorrect
		'
		Me.btnCorrect.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnCorrect.Location = New System.Drawing.Point(288, 448)
		Me.btnCorrect.Name = "btnCorrect"
		Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
		Me.btnCorrect.TabIndex = 6
		Me.btnCorrect.Text = "&Correct"
		'
		'btnDelete
		'
		Me.btnDelete.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnDelete.Location = New System.Drawing.Point(368, 448)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(72, 24)
		Me.btnDelete.TabIndex = 7
		Me.btnDelete.Text = "&Delete"
		'
		'btnExit
		'
		Me.btnExit.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnExit.Location = New System.Drawing.Point(448, 448)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(72, 24)
		Me.btnExit.TabIndex = 8
		Me.btnExit.Text = "E&xit"
		'
		'btnAdd
		'
		Me.btnAdd.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnAdd.Location = New System.Drawing.Point(208, 448)
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(72, 24)
		Me.btnAdd.TabIndex = 5
		Me.btnAdd.Text = "&Add"
		'
		'chkPaySameHQ
		'
		Me.chkPaySameHQ.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.chkPaySameHQ.Location = New System.Drawing.Point(8, 456)
		Me.chkPaySameHQ.Name = "chkPaySameHQ"
		Me.chkPaySameHQ.Size = New System.Drawing.Size(104, 16)
		Me.chkPaySameHQ.TabIndex = 5
		Me.chkPaySameHQ.TabStop = False
		Me.chkPaySameHQ.Text = "Same as HQ"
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
		'lblPercent
		'
		Me.lblPercent.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.lblPercent.Location = New System.Drawing.Point(504, 352)
		Me.lblPercent.Name = "lblPercent"
		Me.lblPercent.Size = New System.Drawing.Size(16, 16)
		Me.lblPercent.TabIndex = 17
		Me.lblPercent.Text = "%"
		'
		'nudPaymentTerm
		'
		Me.nudPaymentTerm.AllowZero = True
		Me.nudPaymentTerm.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.nudPaymentTerm.BackColor = System.Drawing.SystemColors.Window
		Me.nudPaymentTerm.Increment = New Decimal(New Integer() {15, 0, 0, 0})
		Me.nudPaymentTerm.Location = New System.Drawing.Point(112, 376)
		Me.nudPaymentTerm.Mandatory = False
		Me.nudPaymentTerm.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
		Me.nudPaymentTerm.Name = "nudPaymentTerm"
		Me.nudPaymentTerm.Size = New System.Drawing.Size(64, 20)
		Me.nudPaymentTerm.TabIndex = 2
		Me.nudPaymentTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.nudPaymentTerm.ThousandsSeparator = True
		'
		'nudPaymentCharge
		'
		Me.nudPaymentCharge.AllowZero = True
		Me.nudPaymentCharge.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.nudPaymentCharge.BackColor = System.Drawing.SystemColors.Window
		Me.nudPaymentCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
		Me.nudPaymentCharge.Location = New System.Drawing.Point(432, 352)
		Me.nudPaymentCharge.Mandatory = False
		Me.nudPaymentCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me.nudPaymentCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
		Me.nudPaymentCharge.Name = "nudPaymentCharge"
		Me.nudPaymentCharge.Size = New System.Drawing.Size(72, 20)
		Me.nudPaymentCharge.TabIndex = 1
		Me.nudPaymentCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.nudPaymentCharge.ThousandsSeparator = True
		'
		'frmPayment
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(528, 478)
		Me.ContextMenu = Me.FormContextMenu
		Me.Controls.Add(Me.nudPaymentCharge)
		Me.Controls.Add(Me.nudPaymentTerm)
		Me.Controls.Add(Me.lblPercent)
		Me.Controls.Add(Me.chkPaySameHQ)
		Me.Controls.Add(Me.grdPayment)
		Me.Controls.Add(Me.numPaymentFee)
		Me.Controls.Add(Me.txtPaymentMode)
		Me.Controls.Add(Me.txtPaymentNote)
		Me.Controls.Add(Me.lblDays)
		Me.Controls.Add(Me.btnAdd)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btnCorrect)
		Me.Controls.Add(Me.btnNext)
		Me.Controls.Add(Me.lblPaymentMode)
		Me.Controls.Add(Me.lblPaymentNote)
		Me.Controls.Add(Me.lblPaymentTerm)
		Me.Controls.Add(Me.lblPaymentCharge)
		Me.MinimumSize = New System.Drawing.Size(536, 505)
		Me.Name = "frmPayment"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Payment Method Editor"
		CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudPaymentTerm, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudPaymentCharge, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnCorrect As System.Windows.Forms.Button
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents btnAdd As System.Windows.Forms.Button
	Friend WithEvents txtPaymentNote As System.Windows.Forms.TextBox
	Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
	Friend WithEvents txtPaymentMode As System.Windows.Forms.TextBox
	Friend WithEvents lblPaymentTerm As System.Windows.Forms.Label
	Friend WithEvents grdPayment As EagleControlLibrary.PaymentGrid
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents lblPaymentNote As System.Windows.Forms.Label
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents lblDays As System.Windows.Forms.Label
	Friend WithEvents numPaymentFee As RalleTro.NumberBox
	Friend WithEvents chkPaySameHQ As System.Windows.Forms.CheckBox
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
	Friend WithEvents lblPercent As System.Windows.Forms.Label
	Friend WithEvents nudPaymentTerm As RalleTro.NumberUpDown
	Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
	Friend WithEvents nudPaymentCharge As RalleTro.NumberUpDown
	Friend WithEvents lblPaymentCharge As System.Windows.Forms.Label
#End Region

End Class
