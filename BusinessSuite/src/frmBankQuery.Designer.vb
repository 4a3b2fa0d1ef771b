<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankQuery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowDisconPerson As System.Windows.Forms.CheckBox
    Friend WithEvents grdBank As EagleControlLibrary.BankGrid
    Friend WithEvents grdIncharge As EagleControlLibrary.InchargeGrid
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbxView = New System.Windows.Forms.GroupBox
        Me.radParticular = New System.Windows.Forms.RadioButton
        Me.radLocation = New System.Windows.Forms.RadioButton
        Me.radContact = New System.Windows.Forms.RadioButton
        Me.chkShowDisconPerson = New System.Windows.Forms.CheckBox
        Me.grdBank = New EagleControlLibrary.BankGrid
        Me.grdIncharge = New EagleControlLibrary.InchargeGrid
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxView
        '
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Location = New System.Drawing.Point(8, 8)
        Me.gbxView.Size = New System.Drawing.Size(248, 104)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.TabIndex = 0
        Me.gbxView.Text = "View"
        '
        'radParticular
        '
        Me.radParticular.Location = New System.Drawing.Point(8, 16)
        Me.radParticular.Size = New System.Drawing.Size(232, 24)
        Me.radParticular.Name = "radParticular"
        Me.radParticular.TabIndex = 0
        Me.radParticular.Text = "Particular"
        Me.radParticular.Checked = True
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(8, 40)
        Me.radLocation.Size = New System.Drawing.Size(232, 24)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.TabIndex = 1
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(8, 64)
        Me.radContact.Size = New System.Drawing.Size(232, 24)
        Me.radContact.Name = "radContact"
        Me.radContact.TabIndex = 2
        Me.radContact.Text = "Contact"
        '
        'chkShowDisconPerson
        '
        Me.chkShowDisconPerson.Location = New System.Drawing.Point(16, 120)
        Me.chkShowDisconPerson.Size = New System.Drawing.Size(232, 24)
        Me.chkShowDisconPerson.Name = "chkShowDisconPerson"
        Me.chkShowDisconPerson.TabIndex = 1
        Me.chkShowDisconPerson.Text = "Show Left Person In Charge"
        '
        'grdBank
        '
        Me.grdBank.DataMember = ""
        Me.grdBank.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdBank.ReadOnly = True
        Me.grdBank.TabStop = False
        Me.grdBank.Location = New System.Drawing.Point(264, 8)
        Me.grdBank.Size = New System.Drawing.Size(520, 336)
        Me.grdBank.Name = "grdBank"
        Me.grdBank.TabIndex = 2
        Me.grdBank.CaptionText = "Bank"
        Me.grdBank.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'grdIncharge
        '
        Me.grdIncharge.DataMember = ""
        Me.grdIncharge.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIncharge.ReadOnly = True
        Me.grdIncharge.TabStop = False
        Me.grdIncharge.Location = New System.Drawing.Point(264, 352)
        Me.grdIncharge.Size = New System.Drawing.Size(520, 200)
        Me.grdIncharge.Name = "grdIncharge"
        Me.grdIncharge.TabIndex = 3
        Me.grdIncharge.CaptionText = "Person In Charge"
        Me.grdIncharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(632, 560)
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "&Reset"
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(712, 560)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'frmBankQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 592)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.chkShowDisconPerson)
        Me.Controls.Add(Me.grdBank)
        Me.Controls.Add(Me.grdIncharge)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmBankQuery"
        Me.Text = "Bank Query"
        CType(Me.grdBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
