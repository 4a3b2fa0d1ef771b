Partial Class frmUser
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents chkSearchResignedUser As System.Windows.Forms.CheckBox
    Friend WithEvents lblFinanceTool As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents lblProductSale As System.Windows.Forms.Label
    Friend WithEvents lblWarehousing As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblInvoicing As System.Windows.Forms.Label
    Friend WithEvents lblPurchasing As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblTitleName As System.Windows.Forms.Label
    Friend WithEvents lblDepartmentName As System.Windows.Forms.Label
    Friend WithEvents fcbTitleName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbDepartmentName As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grdUser As EagleControlLibrary.UserGrid
    Friend WithEvents ualPurchasing As EagleControlLibrary.FieldComboBox
    Friend WithEvents ualInvoicing As EagleControlLibrary.FieldComboBox
    Friend WithEvents ualWarehousing As EagleControlLibrary.FieldComboBox
    Friend WithEvents ualProductSale As EagleControlLibrary.FieldComboBox
    Friend WithEvents ualFinanceTool As EagleControlLibrary.FieldComboBox
    Friend WithEvents ualContact As EagleControlLibrary.FieldComboBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlFullName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlIdentityNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblCompanyNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkIsGlobal As System.Windows.Forms.CheckBox
    Friend WithEvents radOrganizationNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radBankNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplierNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents chkAllOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents gbxUserCompany As System.Windows.Forms.GroupBox
    Friend WithEvents gbxAccessLevel As System.Windows.Forms.GroupBox
    Friend WithEvents lblUserNamePasswordLength As System.Windows.Forms.Label
    Friend WithEvents txtLoginUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccessOrganization As System.Windows.Forms.Label
    Friend WithEvents fcbAccessOrganization As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents gbxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents radUnspecified As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.chkSearchResignedUser = New System.Windows.Forms.CheckBox
        Me.lblFinanceTool = New System.Windows.Forms.Label
        Me.lblContact = New System.Windows.Forms.Label
        Me.lblProductSale = New System.Windows.Forms.Label
        Me.lblWarehousing = New System.Windows.Forms.Label
        Me.lblUserNamePasswordLength = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.lblInvoicing = New System.Windows.Forms.Label
        Me.lblPurchasing = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtLoginUserName = New System.Windows.Forms.TextBox
        Me.lblTitleName = New System.Windows.Forms.Label
        Me.lblDepartmentName = New System.Windows.Forms.Label
        Me.fcbTitleName = New EagleControlLibrary.FieldComboBox
        Me.fcbDepartmentName = New EagleControlLibrary.FieldComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdUser = New EagleControlLibrary.UserGrid
        Me.ualPurchasing = New EagleControlLibrary.FieldComboBox
        Me.ualInvoicing = New EagleControlLibrary.FieldComboBox
        Me.ualWarehousing = New EagleControlLibrary.FieldComboBox
        Me.ualProductSale = New EagleControlLibrary.FieldComboBox
        Me.ualFinanceTool = New EagleControlLibrary.FieldComboBox
        Me.ualContact = New EagleControlLibrary.FieldComboBox
        Me.chkIsGlobal = New System.Windows.Forms.CheckBox
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlFullName = New System.Windows.Forms.StatusBarPanel
        Me.pnlIdentityNo = New System.Windows.Forms.StatusBarPanel
        Me.lblCompanyNameBranch = New System.Windows.Forms.Label
        Me.fcbCompany = New EagleControlLibrary.FieldComboBox
        Me.gbxUserCompany = New System.Windows.Forms.GroupBox
        Me.radUnspecified = New System.Windows.Forms.RadioButton
        Me.chkAllOrganization = New System.Windows.Forms.CheckBox
        Me.radOrganizationNameBranch = New System.Windows.Forms.RadioButton
        Me.radBankNameBranch = New System.Windows.Forms.RadioButton
        Me.radCustomerNameBranch = New System.Windows.Forms.RadioButton
        Me.radSupplierNameBranch = New System.Windows.Forms.RadioButton
        Me.gbxAccessLevel = New System.Windows.Forms.GroupBox
        Me.fcbAccessOrganization = New EagleControlLibrary.FieldComboBox
        Me.lblAccessOrganization = New System.Windows.Forms.Label
        Me.btnList = New System.Windows.Forms.Button
        Me.gbxSearch = New System.Windows.Forms.GroupBox
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        CType(Me.grdUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFullName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlIdentityNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxUserCompany.SuspendLayout()
        Me.gbxAccessLevel.SuspendLayout()
        Me.gbxSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSearchResignedUser
        '
        Me.chkSearchResignedUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchResignedUser.Location = New System.Drawing.Point(680, 216)
        Me.chkSearchResignedUser.Name = "chkSearchResignedUser"
        Me.chkSearchResignedUser.Size = New System.Drawing.Size(144, 16)
        Me.chkSearchResignedUser.TabIndex = 178
        Me.chkSearchResignedUser.Text = "Search Resigned User"
        '
        'lblFinanceTool
        '
        Me.lblFinanceTool.Location = New System.Drawing.Point(8, 152)
        Me.lblFinanceTool.Name = "lblFinanceTool"
        Me.lblFinanceTool.Size = New System.Drawing.Size(120, 16)
        Me.lblFinanceTool.TabIndex = 174
        Me.lblFinanceTool.Text = "Finance Tool"
        '
        'lblContact
        '
        Me.lblContact.Location = New System.Drawing.Point(8, 176)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(120, 16)
        Me.lblContact.TabIndex = 172
        Me.lblContact.Text = "Contact"
        '
        'lblProductSale
        '
        Me.lblProductSale.Location = New System.Drawing.Point(8, 128)
        Me.lblProductSale.Name = "lblProductSale"
        Me.lblProductSale.Size = New System.Drawing.Size(120, 16)
        Me.lblProductSale.TabIndex = 170
        Me.lblProductSale.Text = "Product Sale"
        '
        'lblWarehousing
        '
        Me.lblWarehousing.Location = New System.Drawing.Point(8, 104)
        Me.lblWarehousing.Name = "lblWarehousing"
        Me.lblWarehousing.Size = New System.Drawing.Size(120, 16)
        Me.lblWarehousing.TabIndex = 168
        Me.lblWarehousing.Text = "Warehousing"
        '
        'lblUserNamePasswordLength
        '
        Me.lblUserNamePasswordLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserNamePasswordLength.Location = New System.Drawing.Point(840, 272)
        Me.lblUserNamePasswordLength.Name = "lblUserNamePasswordLength"
        Me.lblUserNamePasswordLength.Size = New System.Drawing.Size(144, 16)
        Me.lblUserNamePasswordLength.TabIndex = 166
        Me.lblUserNamePasswordLength.Text = "* Minimum 3 alphanumerics"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(840, 568)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "Re&move"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(920, 568)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(760, 568)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 5
        Me.btnUpdate.Text = "&Update"
        '
        'lblInvoicing
        '
        Me.lblInvoicing.Location = New System.Drawing.Point(8, 80)
        Me.lblInvoicing.Name = "lblInvoicing"
        Me.lblInvoicing.Size = New System.Drawing.Size(120, 16)
        Me.lblInvoicing.TabIndex = 162
        Me.lblInvoicing.Text = "Invoicing"
        '
        'lblPurchasing
        '
        Me.lblPurchasing.Location = New System.Drawing.Point(8, 56)
        Me.lblPurchasing.Name = "lblPurchasing"
        Me.lblPurchasing.Size = New System.Drawing.Size(120, 16)
        Me.lblPurchasing.TabIndex = 160
        Me.lblPurchasing.Text = "Purchasing"
        '
        'lblUserName
        '
        Me.lblUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserName.Location = New System.Drawing.Point(672, 256)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(152, 16)
        Me.lblUserName.TabIndex = 158
        Me.lblUserName.Text = "User Name"
        '
        'txtLoginUserName
        '
        Me.txtLoginUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoginUserName.BackColor = System.Drawing.Color.LightYellow
        Me.txtLoginUserName.Location = New System.Drawing.Point(672, 272)
        Me.txtLoginUserName.MaxLength = 30
        Me.txtLoginUserName.Name = "txtLoginUserName"
        Me.txtLoginUserName.Size = New System.Drawing.Size(152, 20)
        Me.txtLoginUserName.TabIndex = 3
        Me.txtLoginUserName.Text = ""
        '
        'lblTitleName
        '
        Me.lblTitleName.Location = New System.Drawing.Point(8, 56)
        Me.lblTitleName.Name = "lblTitleName"
        Me.lblTitleName.Size = New System.Drawing.Size(312, 16)
        Me.lblTitleName.TabIndex = 156
        Me.lblTitleName.Text = "Job Title"
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(8, 16)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(312, 16)
        Me.lblDepartmentName.TabIndex = 155
        Me.lblDepartmentName.Text = "Department"
        '
        'fcbTitleName
        '
        Me.fcbTitleName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbTitleName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbTitleName.DisplayMember = "TitleName"
        Me.fcbTitleName.ForeColor = System.Drawing.Color.Blue
        Me.fcbTitleName.Location = New System.Drawing.Point(8, 72)
        Me.fcbTitleName.Mandatory = False
        Me.fcbTitleName.MaxDropDownItems = 20
        Me.fcbTitleName.MaxLength = 50
        Me.fcbTitleName.Name = "fcbTitleName"
        Me.fcbTitleName.Size = New System.Drawing.Size(312, 21)
        Me.fcbTitleName.TabIndex = 2
        Me.fcbTitleName.ValueMember = "TitleID"
        Me.fcbTitleName.Word = Nothing
        '
        'fcbDepartmentName
        '
        Me.fcbDepartmentName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbDepartmentName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbDepartmentName.DisplayMember = "DepartmentName"
        Me.fcbDepartmentName.ForeColor = System.Drawing.Color.Blue
        Me.fcbDepartmentName.Location = New System.Drawing.Point(8, 32)
        Me.fcbDepartmentName.Mandatory = False
        Me.fcbDepartmentName.MaxDropDownItems = 20
        Me.fcbDepartmentName.MaxLength = 50
        Me.fcbDepartmentName.Name = "fcbDepartmentName"
        Me.fcbDepartmentName.Size = New System.Drawing.Size(312, 21)
        Me.fcbDepartmentName.TabIndex = 1
        Me.fcbDepartmentName.ValueMember = "DepartmentID"
        Me.fcbDepartmentName.Word = Nothing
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
        'grdUser
        '
        Me.grdUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdUser.DataMember = ""
        Me.grdUser.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdUser.Location = New System.Drawing.Point(8, 8)
        Me.grdUser.Name = "grdUser"
        Me.grdUser.ReadOnly = True
        Me.grdUser.ShowColumn = EagleControlLibrary.UserGrid.eGridStyle.User_Auto
        Me.grdUser.Size = New System.Drawing.Size(656, 584)
        Me.grdUser.SortBy = EagleControlLibrary.UserGrid.eSortOrder.FullName
        Me.grdUser.TabIndex = 180
        '
        'ualPurchasing
        '
        Me.ualPurchasing.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualPurchasing.BackColor = System.Drawing.SystemColors.Window
        Me.ualPurchasing.DisplayMember = "UserLevel"
        Me.ualPurchasing.ForeColor = System.Drawing.Color.Blue
        Me.ualPurchasing.Location = New System.Drawing.Point(136, 56)
        Me.ualPurchasing.Mandatory = False
        Me.ualPurchasing.MaxDropDownItems = 20
        Me.ualPurchasing.MaxLength = 50
        Me.ualPurchasing.Name = "ualPurchasing"
        Me.ualPurchasing.Size = New System.Drawing.Size(184, 21)
        Me.ualPurchasing.TabIndex = 1
        Me.ualPurchasing.ValueMember = "AccessID"
        Me.ualPurchasing.Word = Nothing
        '
        'ualInvoicing
        '
        Me.ualInvoicing.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualInvoicing.BackColor = System.Drawing.SystemColors.Window
        Me.ualInvoicing.DisplayMember = "UserLevel"
        Me.ualInvoicing.ForeColor = System.Drawing.Color.Blue
        Me.ualInvoicing.Location = New System.Drawing.Point(136, 80)
        Me.ualInvoicing.Mandatory = False
        Me.ualInvoicing.MaxDropDownItems = 20
        Me.ualInvoicing.MaxLength = 50
        Me.ualInvoicing.Name = "ualInvoicing"
        Me.ualInvoicing.Size = New System.Drawing.Size(184, 21)
        Me.ualInvoicing.TabIndex = 2
        Me.ualInvoicing.ValueMember = "AccessID"
        Me.ualInvoicing.Word = Nothing
        '
        'ualWarehousing
        '
        Me.ualWarehousing.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualWarehousing.BackColor = System.Drawing.SystemColors.Window
        Me.ualWarehousing.DisplayMember = "UserLevel"
        Me.ualWarehousing.ForeColor = System.Drawing.Color.Blue
        Me.ualWarehousing.Location = New System.Drawing.Point(136, 104)
        Me.ualWarehousing.Mandatory = False
        Me.ualWarehousing.MaxDropDownItems = 20
        Me.ualWarehousing.MaxLength = 50
        Me.ualWarehousing.Name = "ualWarehousing"
        Me.ualWarehousing.Size = New System.Drawing.Size(184, 21)
        Me.ualWarehousing.TabIndex = 3
        Me.ualWarehousing.ValueMember = "AccessID"
        Me.ualWarehousing.Word = Nothing
        '
        'ualProductSale
        '
        Me.ualProductSale.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualProductSale.BackColor = System.Drawing.SystemColors.Window
        Me.ualProductSale.DisplayMember = "UserLevel"
        Me.ualProductSale.ForeColor = System.Drawing.Color.Blue
        Me.ualProductSale.Location = New System.Drawing.Point(136, 128)
        Me.ualProductSale.Mandatory = False
        Me.ualProductSale.MaxDropDownItems = 20
        Me.ualProductSale.MaxLength = 50
        Me.ualProductSale.Name = "ualProductSale"
        Me.ualProductSale.Size = New System.Drawing.Size(184, 21)
        Me.ualProductSale.TabIndex = 4
        Me.ualProductSale.ValueMember = "AccessID"
        Me.ualProductSale.Word = Nothing
        '
        'ualFinanceTool
        '
        Me.ualFinanceTool.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualFinanceTool.BackColor = System.Drawing.SystemColors.Window
        Me.ualFinanceTool.DisplayMember = "UserLevel"
        Me.ualFinanceTool.ForeColor = System.Drawing.Color.Blue
        Me.ualFinanceTool.Location = New System.Drawing.Point(136, 152)
        Me.ualFinanceTool.Mandatory = False
        Me.ualFinanceTool.MaxDropDownItems = 20
        Me.ualFinanceTool.MaxLength = 50
        Me.ualFinanceTool.Name = "ualFinanceTool"
        Me.ualFinanceTool.Size = New System.Drawing.Size(184, 21)
        Me.ualFinanceTool.TabIndex = 5
        Me.ualFinanceTool.ValueMember = "AccessID"
        Me.ualFinanceTool.Word = Nothing
        '
        'ualContact
        '
        Me.ualContact.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.ualContact.BackColor = System.Drawing.SystemColors.Window
        Me.ualContact.DisplayMember = "UserLevel"
        Me.ualContact.ForeColor = System.Drawing.Color.Blue
        Me.ualContact.Location = New System.Drawing.Point(136, 176)
        Me.ualContact.Mandatory = False
        Me.ualContact.MaxDropDownItems = 20
        Me.ualContact.MaxLength = 50
        Me.ualContact.Name = "ualContact"
        Me.ualContact.Size = New System.Drawing.Size(184, 21)
        Me.ualContact.TabIndex = 6
        Me.ualContact.ValueMember = "AccessID"
        Me.ualContact.Word = Nothing
        '
        'chkIsGlobal
        '
        Me.chkIsGlobal.Location = New System.Drawing.Point(208, 208)
        Me.chkIsGlobal.Name = "chkIsGlobal"
        Me.chkIsGlobal.Size = New System.Drawing.Size(104, 16)
        Me.chkIsGlobal.TabIndex = 7
        Me.chkIsGlobal.Text = "Global User"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlFullName, Me.pnlIdentityNo})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.TabIndex = 188
        Me.barInfo.Text = "Info"
        '
        'pnlFullName
        '
        Me.pnlFullName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlFullName.Width = 982
        '
        'pnlIdentityNo
        '
        Me.pnlIdentityNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlIdentityNo.Width = 10
        '
        'lblCompanyNameBranch
        '
        Me.lblCompanyNameBranch.Location = New System.Drawing.Point(8, 16)
        Me.lblCompanyNameBranch.Name = "lblCompanyNameBranch"
        Me.lblCompanyNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCompanyNameBranch.TabIndex = 215
        Me.lblCompanyNameBranch.Text = "Company"
        '
        'fcbCompany
        '
        Me.fcbCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCompany.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCompany.DisplayMember = "CompanyNameBranch"
        Me.fcbCompany.ForeColor = System.Drawing.Color.Gray
        Me.fcbCompany.Location = New System.Drawing.Point(8, 32)
        Me.fcbCompany.Mandatory = False
        Me.fcbCompany.MaxDropDownItems = 20
        Me.fcbCompany.MaxLength = 205
        Me.fcbCompany.Name = "fcbCompany"
        Me.fcbCompany.Size = New System.Drawing.Size(312, 21)
        Me.fcbCompany.TabIndex = 0
        Me.fcbCompany.ValueMember = "CompanyID"
        Me.fcbCompany.Word = Nothing
        '
        'gbxUserCompany
        '
        Me.gbxUserCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxUserCompany.Controls.Add(Me.radUnspecified)
        Me.gbxUserCompany.Controls.Add(Me.chkAllOrganization)
        Me.gbxUserCompany.Controls.Add(Me.radOrganizationNameBranch)
        Me.gbxUserCompany.Controls.Add(Me.radBankNameBranch)
        Me.gbxUserCompany.Controls.Add(Me.radCustomerNameBranch)
        Me.gbxUserCompany.Controls.Add(Me.radSupplierNameBranch)
        Me.gbxUserCompany.Controls.Add(Me.lblCompanyNameBranch)
        Me.gbxUserCompany.Controls.Add(Me.fcbCompany)
        Me.gbxUserCompany.Location = New System.Drawing.Point(672, 8)
        Me.gbxUserCompany.Name = "gbxUserCompany"
        Me.gbxUserCompany.Size = New System.Drawing.Size(328, 96)
        Me.gbxUserCompany.TabIndex = 0
        Me.gbxUserCompany.TabStop = False
        Me.gbxUserCompany.Text = "User Company"
        '
        'radUnspecified
        '
        Me.radUnspecified.Location = New System.Drawing.Point(112, 72)
        Me.radUnspecified.Name = "radUnspecified"
        Me.radUnspecified.Size = New System.Drawing.Size(104, 16)
        Me.radUnspecified.TabIndex = 216
        Me.radUnspecified.Text = "Unspecified"
        '
        'chkAllOrganization
        '
        Me.chkAllOrganization.Location = New System.Drawing.Point(216, 72)
        Me.chkAllOrganization.Name = "chkAllOrganization"
        Me.chkAllOrganization.Size = New System.Drawing.Size(104, 16)
        Me.chkAllOrganization.TabIndex = 5
        Me.chkAllOrganization.Text = "All Organization"
        '
        'radOrganizationNameBranch
        '
        Me.radOrganizationNameBranch.Location = New System.Drawing.Point(8, 72)
        Me.radOrganizationNameBranch.Name = "radOrganizationNameBranch"
        Me.radOrganizationNameBranch.Size = New System.Drawing.Size(104, 16)
        Me.radOrganizationNameBranch.TabIndex = 4
        Me.radOrganizationNameBranch.Text = "Organization"
        '
        'radBankNameBranch
        '
        Me.radBankNameBranch.Location = New System.Drawing.Point(8, 56)
        Me.radBankNameBranch.Name = "radBankNameBranch"
        Me.radBankNameBranch.Size = New System.Drawing.Size(104, 16)
        Me.radBankNameBranch.TabIndex = 1
        Me.radBankNameBranch.Text = "Bank"
        '
        'radCustomerNameBranch
        '
        Me.radCustomerNameBranch.Location = New System.Drawing.Point(216, 56)
        Me.radCustomerNameBranch.Name = "radCustomerNameBranch"
        Me.radCustomerNameBranch.Size = New System.Drawing.Size(104, 16)
        Me.radCustomerNameBranch.TabIndex = 3
        Me.radCustomerNameBranch.Text = "Customer"
        '
        'radSupplierNameBranch
        '
        Me.radSupplierNameBranch.Location = New System.Drawing.Point(112, 56)
        Me.radSupplierNameBranch.Name = "radSupplierNameBranch"
        Me.radSupplierNameBranch.Size = New System.Drawing.Size(104, 16)
        Me.radSupplierNameBranch.TabIndex = 2
        Me.radSupplierNameBranch.Text = "Supplier"
        '
        'gbxAccessLevel
        '
        Me.gbxAccessLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxAccessLevel.Controls.Add(Me.fcbAccessOrganization)
        Me.gbxAccessLevel.Controls.Add(Me.lblAccessOrganization)
        Me.gbxAccessLevel.Controls.Add(Me.lblWarehousing)
        Me.gbxAccessLevel.Controls.Add(Me.lblPurchasing)
        Me.gbxAccessLevel.Controls.Add(Me.lblInvoicing)
        Me.gbxAccessLevel.Controls.Add(Me.ualPurchasing)
        Me.gbxAccessLevel.Controls.Add(Me.ualInvoicing)
        Me.gbxAccessLevel.Controls.Add(Me.ualWarehousing)
        Me.gbxAccessLevel.Controls.Add(Me.ualProductSale)
        Me.gbxAccessLevel.Controls.Add(Me.ualFinanceTool)
        Me.gbxAccessLevel.Controls.Add(Me.ualContact)
        Me.gbxAccessLevel.Controls.Add(Me.chkIsGlobal)
        Me.gbxAccessLevel.Controls.Add(Me.lblFinanceTool)
        Me.gbxAccessLevel.Controls.Add(Me.lblContact)
        Me.gbxAccessLevel.Controls.Add(Me.lblProductSale)
        Me.gbxAccessLevel.Location = New System.Drawing.Point(672, 296)
        Me.gbxAccessLevel.Name = "gbxAccessLevel"
        Me.gbxAccessLevel.Size = New System.Drawing.Size(328, 232)
        Me.gbxAccessLevel.TabIndex = 4
        Me.gbxAccessLevel.TabStop = False
        Me.gbxAccessLevel.Text = "Access Level"
        '
        'fcbAccessOrganization
        '
        Me.fcbAccessOrganization.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbAccessOrganization.BackColor = System.Drawing.SystemColors.Window
        Me.fcbAccessOrganization.DisplayMember = "CompanyNameBranch"
        Me.fcbAccessOrganization.ForeColor = System.Drawing.Color.Blue
        Me.fcbAccessOrganization.Location = New System.Drawing.Point(8, 32)
        Me.fcbAccessOrganization.Mandatory = False
        Me.fcbAccessOrganization.MaxDropDownItems = 20
        Me.fcbAccessOrganization.MaxLength = 205
        Me.fcbAccessOrganization.Name = "fcbAccessOrganization"
        Me.fcbAccessOrganization.Size = New System.Drawing.Size(312, 21)
        Me.fcbAccessOrganization.TabIndex = 0
        Me.fcbAccessOrganization.ValueMember = "OrganizationID"
        Me.fcbAccessOrganization.Word = Nothing
        '
        'lblAccessOrganization
        '
        Me.lblAccessOrganization.Location = New System.Drawing.Point(8, 16)
        Me.lblAccessOrganization.Name = "lblAccessOrganization"
        Me.lblAccessOrganization.Size = New System.Drawing.Size(312, 16)
        Me.lblAccessOrganization.TabIndex = 189
        Me.lblAccessOrganization.Text = "Access Organization"
        '
        'btnList
        '
        Me.btnList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnList.Location = New System.Drawing.Point(680, 568)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(72, 24)
        Me.btnList.TabIndex = 189
        Me.btnList.Text = "List"
        '
        'gbxSearch
        '
        Me.gbxSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxSearch.Controls.Add(Me.fcbDepartmentName)
        Me.gbxSearch.Controls.Add(Me.lblDepartmentName)
        Me.gbxSearch.Controls.Add(Me.lblTitleName)
        Me.gbxSearch.Controls.Add(Me.fcbTitleName)
        Me.gbxSearch.Location = New System.Drawing.Point(672, 104)
        Me.gbxSearch.Name = "gbxSearch"
        Me.gbxSearch.Size = New System.Drawing.Size(328, 104)
        Me.gbxSearch.TabIndex = 190
        Me.gbxSearch.TabStop = False
        Me.gbxSearch.Text = "Search"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(680, 536)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 195
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.gbxSearch)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.gbxAccessLevel)
        Me.Controls.Add(Me.gbxUserCompany)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.txtLoginUserName)
        Me.Controls.Add(Me.grdUser)
        Me.Controls.Add(Me.lblUserNamePasswordLength)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.chkSearchResignedUser)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User"
        CType(Me.grdUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFullName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlIdentityNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxUserCompany.ResumeLayout(False)
        Me.gbxAccessLevel.ResumeLayout(False)
        Me.gbxSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
