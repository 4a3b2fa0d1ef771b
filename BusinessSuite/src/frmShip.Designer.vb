<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShip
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

    Friend WithEvents grdShip As EagleControlLibrary.ShipGrid
    Friend WithEvents numShipFee As RalleTro.NumberBox
    Friend WithEvents lblShipCharge As System.Windows.Forms.Label
    Friend WithEvents txtShipNote As System.Windows.Forms.TextBox
    Friend WithEvents lblShipMethod As System.Windows.Forms.Label
    Friend WithEvents txtShipMethod As System.Windows.Forms.TextBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblShipNote As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents chkShipSameHQ As System.Windows.Forms.CheckBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents nudShipCharge As RalleTro.NumberUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdShip = New EagleControlLibrary.ShipGrid()
        Me.numShipFee = New RalleTro.NumberBox()
        Me.lblShipCharge = New System.Windows.Forms.Label()
        Me.lblShipNote = New System.Windows.Forms.Label()
        Me.txtShipNote = New System.Windows.Forms.TextBox()
        Me.lblShipMethod = New System.Windows.Forms.Label()
        Me.txtShipMethod = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.chkShipSameHQ = New System.Windows.Forms.CheckBox()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.nudShipCharge = New RalleTro.NumberUpDown()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdShip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShipCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdShip
        '
        Me.grdShip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdShip.CaptionText = "Ship Method"
        Me.grdShip.CurrencyFormat = Nothing
        Me.grdShip.DataMember = ""
        Me.grdShip.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdShip.Location = New System.Drawing.Point(8, 8)
        Me.grdShip.Name = "grdShip"
        Me.grdShip.PercentFormat = Nothing
        Me.grdShip.ReadOnly = True
        Me.grdShip.ShowColumn = EagleControlLibrary.ShipGrid.eGridStyle.SHIP_METHOD
        Me.grdShip.Size = New System.Drawing.Size(512, 360)
        Me.grdShip.SortBy = EagleControlLibrary.ShipGrid.eSortOrder.SHIP_METHOD
        Me.grdShip.TabIndex = 0
        Me.grdShip.TabStop = False
        '
        'numShipFee
        '
        Me.numShipFee.AllowZero = True
        Me.numShipFee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.numShipFee.BackColor = System.Drawing.SystemColors.Window
        Me.numShipFee.Digit = Nothing
        Me.numShipFee.Location = New System.Drawing.Point(8, 424)
        Me.numShipFee.Mandatory = False
        Me.numShipFee.MaxLength = 21
        Me.numShipFee.Name = "numShipFee"
        Me.numShipFee.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numShipFee.NumberMin = New Decimal(New Integer() {-1530494977, 232830, 0, -2147352576})
        Me.numShipFee.Size = New System.Drawing.Size(40, 20)
        Me.numShipFee.TabIndex = 1
        Me.numShipFee.TabStop = False
        Me.numShipFee.Text = "0"
        Me.numShipFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numShipFee.Visible = False
        '
        'lblShipCharge
        '
        Me.lblShipCharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShipCharge.Location = New System.Drawing.Point(336, 376)
        Me.lblShipCharge.Name = "lblShipCharge"
        Me.lblShipCharge.Size = New System.Drawing.Size(104, 16)
        Me.lblShipCharge.TabIndex = 9
        Me.lblShipCharge.Text = "Shipping Charge"
        '
        'lblShipNote
        '
        Me.lblShipNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblShipNote.Location = New System.Drawing.Point(8, 400)
        Me.lblShipNote.Name = "lblShipNote"
        Me.lblShipNote.Size = New System.Drawing.Size(104, 16)
        Me.lblShipNote.TabIndex = 13
        Me.lblShipNote.Text = "Note"
        '
        'txtShipNote
        '
        Me.txtShipNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShipNote.Location = New System.Drawing.Point(112, 400)
        Me.txtShipNote.MaxLength = 1000
        Me.txtShipNote.Multiline = True
        Me.txtShipNote.Name = "txtShipNote"
        Me.txtShipNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShipNote.Size = New System.Drawing.Size(408, 40)
        Me.txtShipNote.TabIndex = 2
        Me.txtShipNote.Text = ""
        '
        'lblShipMethod
        '
        Me.lblShipMethod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblShipMethod.Location = New System.Drawing.Point(8, 376)
        Me.lblShipMethod.Name = "lblShipMethod"
        Me.lblShipMethod.Size = New System.Drawing.Size(104, 16)
        Me.lblShipMethod.TabIndex = 11
        Me.lblShipMethod.Text = "Ship Method"
        '
        'txtShipMethod
        '
        Me.txtShipMethod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShipMethod.BackColor = System.Drawing.Color.LightYellow
        Me.txtShipMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipMethod.Location = New System.Drawing.Point(112, 376)
        Me.txtShipMethod.MaxLength = 50
        Me.txtShipMethod.Name = "txtShipMethod"
        Me.txtShipMethod.Size = New System.Drawing.Size(216, 20)
        Me.txtShipMethod.TabIndex = 0
        Me.txtShipMethod.Text = ""
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(128, 448)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Nex&t"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(288, 448)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 5
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(368, 448)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(448, 448)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(208, 448)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Add"
        '
        'chkShipSameHQ
        '
        Me.chkShipSameHQ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShipSameHQ.Location = New System.Drawing.Point(8, 456)
        Me.chkShipSameHQ.Name = "chkShipSameHQ"
        Me.chkShipSameHQ.Size = New System.Drawing.Size(104, 16)
        Me.chkShipSameHQ.TabIndex = 4
        Me.chkShipSameHQ.TabStop = False
        Me.chkShipSameHQ.Text = "Same as HQ"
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
        Me.lblPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercent.Location = New System.Drawing.Point(504, 376)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(16, 16)
        Me.lblPercent.TabIndex = 10
        Me.lblPercent.Text = "%"
        '
        'nudShipCharge
        '
        Me.nudShipCharge.AllowZero = True
        Me.nudShipCharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudShipCharge.BackColor = System.Drawing.SystemColors.Window
        Me.nudShipCharge.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudShipCharge.Location = New System.Drawing.Point(440, 376)
        Me.nudShipCharge.Mandatory = False
        Me.nudShipCharge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudShipCharge.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudShipCharge.Name = "nudShipCharge"
        Me.nudShipCharge.Size = New System.Drawing.Size(64, 20)
        Me.nudShipCharge.TabIndex = 1
        Me.nudShipCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudShipCharge.ThousandsSeparator = True
        '
        'frmShip
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 478)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.nudShipCharge)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.chkShipSameHQ)
        Me.Controls.Add(Me.grdShip)
        Me.Controls.Add(Me.txtShipNote)
        Me.Controls.Add(Me.txtShipMethod)
        Me.Controls.Add(Me.numShipFee)
        Me.Controls.Add(Me.lblShipMethod)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblShipCharge)
        Me.Controls.Add(Me.lblShipNote)
        Me.MinimumSize = New System.Drawing.Size(536, 505)
        Me.Name = "frmShip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shipping Method Editor"
        CType(Me.grdShip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShipCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
