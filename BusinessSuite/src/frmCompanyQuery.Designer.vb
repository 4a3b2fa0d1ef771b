<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyQuery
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

    Friend WithEvents gbxCompanyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents radAllGroup As System.Windows.Forms.RadioButton
    Friend WithEvents radBank As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplier As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents radOrganization As System.Windows.Forms.RadioButton
    Friend WithEvents radUnspecified As System.Windows.Forms.RadioButton
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowDisconPerson As System.Windows.Forms.CheckBox
    Friend WithEvents grdCompany As EagleControlLibrary.CompanyGrid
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
        Me.gbxCompanyGroup = New System.Windows.Forms.GroupBox
        Me.radAllGroup = New System.Windows.Forms.RadioButton
        Me.radBank = New System.Windows.Forms.RadioButton
        Me.radSupplier = New System.Windows.Forms.RadioButton
        Me.radCustomer = New System.Windows.Forms.RadioButton
        Me.radOrganization = New System.Windows.Forms.RadioButton
        Me.radUnspecified = New System.Windows.Forms.RadioButton
        Me.gbxView = New System.Windows.Forms.GroupBox
        Me.radParticular = New System.Windows.Forms.RadioButton
        Me.radLocation = New System.Windows.Forms.RadioButton
        Me.radContact = New System.Windows.Forms.RadioButton
        Me.chkShowDisconPerson = New System.Windows.Forms.CheckBox
        Me.grdCompany = New EagleControlLibrary.CompanyGrid
        Me.grdIncharge = New EagleControlLibrary.InchargeGrid
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxCompanyGroup.SuspendLayout()
        Me.gbxView.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxCompanyGroup
        '
        Me.gbxCompanyGroup.Controls.Add(Me.radAllGroup)
        Me.gbxCompanyGroup.Controls.Add(Me.radBank)
        Me.gbxCompanyGroup.Controls.Add(Me.radSupplier)
        Me.gbxCompanyGroup.Controls.Add(Me.radCustomer)
        Me.gbxCompanyGroup.Controls.Add(Me.radOrganization)
        Me.gbxCompanyGroup.Controls.Add(Me.radUnspecified)
        Me.gbxCompanyGroup.Location = New System.Drawing.Point(8, 8)
        Me.gbxCompanyGroup.Size = New System.Drawing.Size(248, 176)
        Me.gbxCompanyGroup.Name = "gbxCompanyGroup"
        Me.gbxCompanyGroup.TabIndex = 0
        Me.gbxCompanyGroup.Text = "Company Group"
        '
        'radAllGroup
        '
        Me.radAllGroup.Location = New System.Drawing.Point(8, 16)
        Me.radAllGroup.Size = New System.Drawing.Size(232, 24)
        Me.radAllGroup.Name = "radAllGroup"
        Me.radAllGroup.TabIndex = 0
        Me.radAllGroup.Text = "All"
        Me.radAllGroup.Checked = True
        '
        'radBank
        '
        Me.radBank.Location = New System.Drawing.Point(8, 40)
        Me.radBank.Size = New System.Drawing.Size(232, 24)
        Me.radBank.Name = "radBank"
        Me.radBank.TabIndex = 1
        Me.radBank.Text = "Bank"
        '
        'radSupplier
        '
        Me.radSupplier.Location = New System.Drawing.Point(8, 64)
        Me.radSupplier.Size = New System.Drawing.Size(232, 24)
        Me.radSupplier.Name = "radSupplier"
        Me.radSupplier.TabIndex = 2
        Me.radSupplier.Text = "Supplier"
        '
        'radCustomer
        '
        Me.radCustomer.Location = New System.Drawing.Point(8, 88)
        Me.radCustomer.Size = New System.Drawing.Size(232, 24)
        Me.radCustomer.Name = "radCustomer"
        Me.radCustomer.TabIndex = 3
        Me.radCustomer.Text = "Customer"
        '
        'radOrganization
        '
        Me.radOrganization.Location = New System.Drawing.Point(8, 112)
        Me.radOrganization.Size = New System.Drawing.Size(232, 24)
        Me.radOrganization.Name = "radOrganization"
        Me.radOrganization.TabIndex = 4
        Me.radOrganization.Text = "Organization"
        '
        'radUnspecified
        '
        Me.radUnspecified.Location = New System.Drawing.Point(8, 136)
        Me.radUnspecified.Size = New System.Drawing.Size(232, 24)
        Me.radUnspecified.Name = "radUnspecified"
        Me.radUnspecified.TabIndex = 5
        Me.radUnspecified.Text = "Unspecified"
        '
        'gbxView
        '
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Location = New System.Drawing.Point(8, 192)
        Me.gbxView.Size = New System.Drawing.Size(248, 104)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.TabIndex = 1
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
        Me.chkShowDisconPerson.Location = New System.Drawing.Point(16, 304)
        Me.chkShowDisconPerson.Size = New System.Drawing.Size(232, 24)
        Me.chkShowDisconPerson.Name = "chkShowDisconPerson"
        Me.chkShowDisconPerson.TabIndex = 2
        Me.chkShowDisconPerson.Text = "Show Left Person In Charge"
        '
        'grdCompany
        '
        Me.grdCompany.DataMember = ""
        Me.grdCompany.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCompany.ReadOnly = True
        Me.grdCompany.TabStop = False
        Me.grdCompany.Location = New System.Drawing.Point(264, 8)
        Me.grdCompany.Size = New System.Drawing.Size(520, 336)
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.TabIndex = 3
        Me.grdCompany.CaptionText = "Company"
        Me.grdCompany.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.grdIncharge.TabIndex = 4
        Me.grdIncharge.CaptionText = "Person In Charge"
        Me.grdIncharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(632, 560)
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.TabIndex = 5
        Me.btnReset.Text = "&Reset"
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(712, 560)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 6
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
        'frmCompanyQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 592)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxCompanyGroup)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.chkShowDisconPerson)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.grdIncharge)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmCompanyQuery"
        Me.Text = "Company Query"
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxCompanyGroup.ResumeLayout(False)
        Me.gbxView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
