<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramUpgrade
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

    Friend WithEvents ContactLic As RalleTro.LicenseComboBox
    Friend WithEvents FinanceToolLic As RalleTro.LicenseComboBox
    Friend WithEvents ProductSaleLic As RalleTro.LicenseComboBox
    Friend WithEvents WarehousingLic As RalleTro.LicenseComboBox
    Friend WithEvents InvoicingLic As RalleTro.LicenseComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lblFinanceTool As System.Windows.Forms.Label
    Friend WithEvents lblProductSale As System.Windows.Forms.Label
    Friend WithEvents lblWarehousing As System.Windows.Forms.Label
    Friend WithEvents lblInvoicing As System.Windows.Forms.Label
    Friend WithEvents lblPurchasing As System.Windows.Forms.Label
    Friend WithEvents PurchasingLic As RalleTro.LicenseComboBox
    Friend WithEvents gbxLicenseSetting As System.Windows.Forms.GroupBox
    Friend WithEvents btnReverseToFreeVersion As System.Windows.Forms.Button
    Friend WithEvents btnUpgrade As System.Windows.Forms.Button
    Friend WithEvents txtUpgradeKey As System.Windows.Forms.TextBox
    Friend WithEvents lblUpgradeKey As System.Windows.Forms.Label
    Friend WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents lblModule As System.Windows.Forms.Label
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents lnkBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents gbxUpgradeToPaid As System.Windows.Forms.GroupBox
    Friend WithEvents gbxTrial As System.Windows.Forms.GroupBox
    Friend WithEvents btnTry As System.Windows.Forms.Button
    Friend WithEvents infTry As System.Windows.Forms.Label
    Friend WithEvents lnkEmailDevice As System.Windows.Forms.LinkLabel
    Friend WithEvents txtComputer As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ContactLic = New RalleTro.LicenseComboBox()
        Me.FinanceToolLic = New RalleTro.LicenseComboBox()
        Me.ProductSaleLic = New RalleTro.LicenseComboBox()
        Me.WarehousingLic = New RalleTro.LicenseComboBox()
        Me.InvoicingLic = New RalleTro.LicenseComboBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblFinanceTool = New System.Windows.Forms.Label()
        Me.lblProductSale = New System.Windows.Forms.Label()
        Me.lblWarehousing = New System.Windows.Forms.Label()
        Me.lblInvoicing = New System.Windows.Forms.Label()
        Me.lblPurchasing = New System.Windows.Forms.Label()
        Me.PurchasingLic = New RalleTro.LicenseComboBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtComputer = New System.Windows.Forms.TextBox()
        Me.btnReverseToFreeVersion = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnUpgrade = New System.Windows.Forms.Button()
        Me.gbxLicenseSetting = New System.Windows.Forms.GroupBox()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.lblModule = New System.Windows.Forms.Label()
        Me.txtUpgradeKey = New System.Windows.Forms.TextBox()
        Me.lblUpgradeKey = New System.Windows.Forms.Label()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkBuy = New System.Windows.Forms.LinkLabel()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        Me.gbxUpgradeToPaid = New System.Windows.Forms.GroupBox()
        Me.gbxTrial = New System.Windows.Forms.GroupBox()
        Me.infTry = New System.Windows.Forms.Label()
        Me.btnTry = New System.Windows.Forms.Button()
        Me.lnkEmailDevice = New System.Windows.Forms.LinkLabel()
        Me.gbxLicenseSetting.SuspendLayout()
        Me.gbxUpgradeToPaid.SuspendLayout()
        Me.gbxTrial.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContactLic
        '
        Me.ContactLic.AllowEdit = False
        Me.ContactLic.ForeColor = System.Drawing.Color.Blue
        Me.ContactLic.Location = New System.Drawing.Point(120, 160)
        Me.ContactLic.Name = "ContactLic"
        Me.ContactLic.Size = New System.Drawing.Size(136, 21)
        Me.ContactLic.TabIndex = 5
        '
        'FinanceToolLic
        '
        Me.FinanceToolLic.AllowEdit = False
        Me.FinanceToolLic.ForeColor = System.Drawing.Color.Blue
        Me.FinanceToolLic.Location = New System.Drawing.Point(120, 136)
        Me.FinanceToolLic.Name = "FinanceToolLic"
        Me.FinanceToolLic.Size = New System.Drawing.Size(136, 21)
        Me.FinanceToolLic.TabIndex = 4
        '
        'ProductSaleLic
        '
        Me.ProductSaleLic.AllowEdit = False
        Me.ProductSaleLic.ForeColor = System.Drawing.Color.Blue
        Me.ProductSaleLic.Location = New System.Drawing.Point(120, 112)
        Me.ProductSaleLic.Name = "ProductSaleLic"
        Me.ProductSaleLic.Size = New System.Drawing.Size(136, 21)
        Me.ProductSaleLic.TabIndex = 3
        '
        'WarehousingLic
        '
        Me.WarehousingLic.AllowEdit = False
        Me.WarehousingLic.ForeColor = System.Drawing.Color.Blue
        Me.WarehousingLic.Location = New System.Drawing.Point(120, 88)
        Me.WarehousingLic.Name = "WarehousingLic"
        Me.WarehousingLic.Size = New System.Drawing.Size(136, 21)
        Me.WarehousingLic.TabIndex = 2
        '
        'InvoicingLic
        '
        Me.InvoicingLic.AllowEdit = False
        Me.InvoicingLic.ForeColor = System.Drawing.Color.Blue
        Me.InvoicingLic.Location = New System.Drawing.Point(120, 64)
        Me.InvoicingLic.Name = "InvoicingLic"
        Me.InvoicingLic.Size = New System.Drawing.Size(136, 21)
        Me.InvoicingLic.TabIndex = 1
        '
        'lblContact
        '
        Me.lblContact.Location = New System.Drawing.Point(8, 160)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(112, 16)
        Me.lblContact.TabIndex = 58
        Me.lblContact.Text = "Contact"
        '
        'lblFinanceTool
        '
        Me.lblFinanceTool.Location = New System.Drawing.Point(8, 136)
        Me.lblFinanceTool.Name = "lblFinanceTool"
        Me.lblFinanceTool.Size = New System.Drawing.Size(112, 16)
        Me.lblFinanceTool.TabIndex = 57
        Me.lblFinanceTool.Text = "Finance Tool"
        '
        'lblProductSale
        '
        Me.lblProductSale.Location = New System.Drawing.Point(8, 112)
        Me.lblProductSale.Name = "lblProductSale"
        Me.lblProductSale.Size = New System.Drawing.Size(112, 16)
        Me.lblProductSale.TabIndex = 56
        Me.lblProductSale.Text = "Product Sale"
        '
        'lblWarehousing
        '
        Me.lblWarehousing.Location = New System.Drawing.Point(8, 88)
        Me.lblWarehousing.Name = "lblWarehousing"
        Me.lblWarehousing.Size = New System.Drawing.Size(112, 16)
        Me.lblWarehousing.TabIndex = 55
        Me.lblWarehousing.Text = "Inventory"
        '
        'lblInvoicing
        '
        Me.lblInvoicing.Location = New System.Drawing.Point(8, 64)
        Me.lblInvoicing.Name = "lblInvoicing"
        Me.lblInvoicing.Size = New System.Drawing.Size(112, 16)
        Me.lblInvoicing.TabIndex = 54
        Me.lblInvoicing.Text = "Invoicing"
        '
        'lblPurchasing
        '
        Me.lblPurchasing.Location = New System.Drawing.Point(8, 40)
        Me.lblPurchasing.Name = "lblPurchasing"
        Me.lblPurchasing.Size = New System.Drawing.Size(112, 16)
        Me.lblPurchasing.TabIndex = 53
        Me.lblPurchasing.Text = "Purchasing"
        '
        'PurchasingLic
        '
        Me.PurchasingLic.AllowEdit = False
        Me.PurchasingLic.ForeColor = System.Drawing.Color.Blue
        Me.PurchasingLic.Location = New System.Drawing.Point(120, 40)
        Me.PurchasingLic.Name = "PurchasingLic"
        Me.PurchasingLic.Size = New System.Drawing.Size(136, 21)
        Me.PurchasingLic.TabIndex = 0
        '
        'lblServerName
        '
        Me.lblServerName.Location = New System.Drawing.Point(8, 24)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(112, 16)
        Me.lblServerName.TabIndex = 64
        Me.lblServerName.Text = "Server Name"
        '
        'txtComputer
        '
        Me.txtComputer.BackColor = System.Drawing.Color.LightYellow
        Me.txtComputer.Location = New System.Drawing.Point(112, 24)
        Me.txtComputer.MaxLength = 15
        Me.txtComputer.Name = "txtComputer"
        Me.txtComputer.Size = New System.Drawing.Size(144, 20)
        Me.txtComputer.TabIndex = 0
        Me.txtComputer.Text = ""
        '
        'btnReverseToFreeVersion
        '
        Me.btnReverseToFreeVersion.Location = New System.Drawing.Point(8, 200)
        Me.btnReverseToFreeVersion.Name = "btnReverseToFreeVersion"
        Me.btnReverseToFreeVersion.Size = New System.Drawing.Size(152, 24)
        Me.btnReverseToFreeVersion.TabIndex = 1
        Me.btnReverseToFreeVersion.Text = "Reverse To Free Version"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(192, 424)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'btnUpgrade
        '
        Me.btnUpgrade.Location = New System.Drawing.Point(184, 96)
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(72, 24)
        Me.btnUpgrade.TabIndex = 2
        Me.btnUpgrade.Text = "Upgrade"
        '
        'gbxLicenseSetting
        '
        Me.gbxLicenseSetting.Controls.Add(Me.lblLicenseType)
        Me.gbxLicenseSetting.Controls.Add(Me.lblModule)
        Me.gbxLicenseSetting.Controls.Add(Me.InvoicingLic)
        Me.gbxLicenseSetting.Controls.Add(Me.lblContact)
        Me.gbxLicenseSetting.Controls.Add(Me.lblFinanceTool)
        Me.gbxLicenseSetting.Controls.Add(Me.lblProductSale)
        Me.gbxLicenseSetting.Controls.Add(Me.lblWarehousing)
        Me.gbxLicenseSetting.Controls.Add(Me.lblInvoicing)
        Me.gbxLicenseSetting.Controls.Add(Me.ContactLic)
        Me.gbxLicenseSetting.Controls.Add(Me.lblPurchasing)
        Me.gbxLicenseSetting.Controls.Add(Me.PurchasingLic)
        Me.gbxLicenseSetting.Controls.Add(Me.FinanceToolLic)
        Me.gbxLicenseSetting.Controls.Add(Me.ProductSaleLic)
        Me.gbxLicenseSetting.Controls.Add(Me.WarehousingLic)
        Me.gbxLicenseSetting.Location = New System.Drawing.Point(8, 0)
        Me.gbxLicenseSetting.Name = "gbxLicenseSetting"
        Me.gbxLicenseSetting.Size = New System.Drawing.Size(264, 192)
        Me.gbxLicenseSetting.TabIndex = 0
        Me.gbxLicenseSetting.TabStop = False
        Me.gbxLicenseSetting.Text = "License Setting"
        '
        'lblLicenseType
        '
        Me.lblLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseType.Location = New System.Drawing.Point(152, 16)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(80, 16)
        Me.lblLicenseType.TabIndex = 64
        Me.lblLicenseType.Text = "License Type"
        '
        'lblModule
        '
        Me.lblModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModule.Location = New System.Drawing.Point(16, 16)
        Me.lblModule.Name = "lblModule"
        Me.lblModule.Size = New System.Drawing.Size(56, 16)
        Me.lblModule.TabIndex = 65
        Me.lblModule.Text = "Module"
        '
        'txtUpgradeKey
        '
        Me.txtUpgradeKey.BackColor = System.Drawing.Color.LightYellow
        Me.txtUpgradeKey.Location = New System.Drawing.Point(8, 64)
        Me.txtUpgradeKey.MaxLength = 200
        Me.txtUpgradeKey.Name = "txtUpgradeKey"
        Me.txtUpgradeKey.Size = New System.Drawing.Size(248, 20)
        Me.txtUpgradeKey.TabIndex = 1
        Me.txtUpgradeKey.Text = ""
        '
        'lblUpgradeKey
        '
        Me.lblUpgradeKey.Location = New System.Drawing.Point(8, 48)
        Me.lblUpgradeKey.Name = "lblUpgradeKey"
        Me.lblUpgradeKey.Size = New System.Drawing.Size(100, 16)
        Me.lblUpgradeKey.TabIndex = 71
        Me.lblUpgradeKey.Text = "Upgrade Key"
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(192, 200)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(72, 24)
        Me.btnChange.TabIndex = 2
        Me.btnChange.Text = "C&hange"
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
        'lnkBuy
        '
        Me.lnkBuy.Location = New System.Drawing.Point(8, 104)
        Me.lnkBuy.Name = "lnkBuy"
        Me.lnkBuy.Size = New System.Drawing.Size(40, 16)
        Me.lnkBuy.TabIndex = 3
        Me.lnkBuy.TabStop = True
        Me.lnkBuy.Text = "Buy"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(64, 104)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(48, 16)
        Me.lnkTutorial.TabIndex = 4
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'gbxUpgradeToPaid
        '
        Me.gbxUpgradeToPaid.Controls.Add(Me.txtComputer)
        Me.gbxUpgradeToPaid.Controls.Add(Me.lblServerName)
        Me.gbxUpgradeToPaid.Controls.Add(Me.txtUpgradeKey)
        Me.gbxUpgradeToPaid.Controls.Add(Me.lblUpgradeKey)
        Me.gbxUpgradeToPaid.Controls.Add(Me.lnkBuy)
        Me.gbxUpgradeToPaid.Controls.Add(Me.lnkTutorial)
        Me.gbxUpgradeToPaid.Controls.Add(Me.btnUpgrade)
        Me.gbxUpgradeToPaid.Location = New System.Drawing.Point(8, 288)
        Me.gbxUpgradeToPaid.Name = "gbxUpgradeToPaid"
        Me.gbxUpgradeToPaid.Size = New System.Drawing.Size(264, 128)
        Me.gbxUpgradeToPaid.TabIndex = 4
        Me.gbxUpgradeToPaid.TabStop = False
        Me.gbxUpgradeToPaid.Text = "Upgrade to Paid Version"
        '
        'gbxTrial
        '
        Me.gbxTrial.Controls.Add(Me.infTry)
        Me.gbxTrial.Controls.Add(Me.btnTry)
        Me.gbxTrial.Location = New System.Drawing.Point(8, 232)
        Me.gbxTrial.Name = "gbxTrial"
        Me.gbxTrial.Size = New System.Drawing.Size(264, 56)
        Me.gbxTrial.TabIndex = 3
        Me.gbxTrial.TabStop = False
        Me.gbxTrial.Text = "30 days trial before purchase"
        '
        'infTry
        '
        Me.infTry.Location = New System.Drawing.Point(8, 16)
        Me.infTry.Name = "infTry"
        Me.infTry.Size = New System.Drawing.Size(168, 32)
        Me.infTry.TabIndex = 6
        Me.infTry.Text = "Place order after you had tried and found satisfaction."
        '
        'btnTry
        '
        Me.btnTry.Location = New System.Drawing.Point(184, 24)
        Me.btnTry.Name = "btnTry"
        Me.btnTry.Size = New System.Drawing.Size(72, 24)
        Me.btnTry.TabIndex = 0
        Me.btnTry.Text = "Try"
        '
        'lnkEmailDevice
        '
        Me.lnkEmailDevice.Location = New System.Drawing.Point(8, 432)
        Me.lnkEmailDevice.Name = "lnkEmailDevice"
        Me.lnkEmailDevice.Size = New System.Drawing.Size(136, 16)
        Me.lnkEmailDevice.TabIndex = 200
        Me.lnkEmailDevice.TabStop = True
        Me.lnkEmailDevice.Text = "Email device information"
        '
        'frmProgramUpgrade
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(280, 454)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkEmailDevice)
        Me.Controls.Add(Me.gbxTrial)
        Me.Controls.Add(Me.gbxUpgradeToPaid)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.gbxLicenseSetting)
        Me.Controls.Add(Me.btnReverseToFreeVersion)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmProgramUpgrade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Program Upgrade"
        Me.gbxLicenseSetting.ResumeLayout(False)
        Me.gbxUpgradeToPaid.ResumeLayout(False)
        Me.gbxTrial.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
