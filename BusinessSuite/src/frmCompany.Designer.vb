Partial Class frmCompany
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdCompany As EagleControlLibrary.CompanyGrid
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents radUnspecified As System.Windows.Forms.RadioButton
    Friend WithEvents radOrganizationNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radBankNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radCustomerNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplierNameBranch As System.Windows.Forms.RadioButton
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonNote As System.Windows.Forms.Label
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents btnEditCityName As System.Windows.Forms.Button
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents btnEditStateName As System.Windows.Forms.Button
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRegNo As System.Windows.Forms.Label
    Friend WithEvents lblCompanyBranch As System.Windows.Forms.Label
    Friend WithEvents btnEditFieldName As System.Windows.Forms.Button
    Friend WithEvents fcbFieldName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents dcbCompanyBranch As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbCompanyName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblCompanyCode As System.Windows.Forms.Label
    Friend WithEvents chkDisconCompany As System.Windows.Forms.CheckBox
    Friend WithEvents txtCompanyNote As System.Windows.Forms.TextBox
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxCompanyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents btnIncharge As System.Windows.Forms.Button
    Friend WithEvents chkAllOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grdCompany = New EagleControlLibrary.CompanyGrid()
        Me.gbxView = New System.Windows.Forms.GroupBox()
        Me.radLocation = New System.Windows.Forms.RadioButton()
        Me.radContact = New System.Windows.Forms.RadioButton()
        Me.radParticular = New System.Windows.Forms.RadioButton()
        Me.gbxCompanyGroup = New System.Windows.Forms.GroupBox()
        Me.radUnspecified = New System.Windows.Forms.RadioButton()
        Me.radOrganizationNameBranch = New System.Windows.Forms.RadioButton()
        Me.radBankNameBranch = New System.Windows.Forms.RadioButton()
        Me.radCustomerNameBranch = New System.Windows.Forms.RadioButton()
        Me.radSupplierNameBranch = New System.Windows.Forms.RadioButton()
        Me.radAll = New System.Windows.Forms.RadioButton()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.txtCompanyNote = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.txtWebSite = New System.Windows.Forms.TextBox()
        Me.txtHandphone = New System.Windows.Forms.TextBox()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblPersonNote = New System.Windows.Forms.Label()
        Me.lblHandPhone = New System.Windows.Forms.Label()
        Me.lblFaxNo = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblPhoneNo = New System.Windows.Forms.Label()
        Me.lblWebSite = New System.Windows.Forms.Label()
        Me.btnEditCityName = New System.Windows.Forms.Button()
        Me.btnEditCountryName = New System.Windows.Forms.Button()
        Me.lblCityName = New System.Windows.Forms.Label()
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox()
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox()
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox()
        Me.lblStateName = New System.Windows.Forms.Label()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.btnEditStateName = New System.Windows.Forms.Button()
        Me.lblPostalCode = New System.Windows.Forms.Label()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtRegistrationNo = New System.Windows.Forms.TextBox()
        Me.txtCompanyCode = New System.Windows.Forms.TextBox()
        Me.lblRegNo = New System.Windows.Forms.Label()
        Me.lblCompanyBranch = New System.Windows.Forms.Label()
        Me.btnEditFieldName = New System.Windows.Forms.Button()
        Me.fcbFieldName = New EagleControlLibrary.FieldComboBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.dcbCompanyBranch = New EagleControlLibrary.DistinctComboBox()
        Me.dcbCompanyName = New EagleControlLibrary.DistinctComboBox()
        Me.lblCompanyCode = New System.Windows.Forms.Label()
        Me.chkDisconCompany = New System.Windows.Forms.CheckBox()
        Me.lblAddressFormat = New System.Windows.Forms.Label()
        Me.afbAddressFormat = New RalleTro.AddressFormatComboBox()
        Me.btnIncharge = New System.Windows.Forms.Button()
        Me.chkAllOrganization = New System.Windows.Forms.CheckBox()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
        Me.gbxCompanyGroup.SuspendLayout()
        Me.SuspendLayout()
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
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 28
        Me.btnExit.Text = "E&xit"
        '
        'grdCompany
        '
        Me.grdCompany.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCompany.DataMember = ""
        Me.grdCompany.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCompany.Location = New System.Drawing.Point(8, 8)
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.ReadOnly = True
        Me.grdCompany.ShowColumn = EagleControlLibrary.CompanyGrid.eGridStyle.Particular
        Me.grdCompany.Size = New System.Drawing.Size(992, 320)
        Me.grdCompany.SortBy = EagleControlLibrary.CompanyGrid.eSortOrder.CompanyOrder
        Me.grdCompany.TabIndex = 0
        Me.grdCompany.TabStop = False
        '
        'gbxView
        '
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Location = New System.Drawing.Point(216, 544)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Size = New System.Drawing.Size(96, 72)
        Me.gbxView.TabIndex = 31
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "View"
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(8, 32)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.Size = New System.Drawing.Size(80, 16)
        Me.radLocation.TabIndex = 1
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(8, 48)
        Me.radContact.Name = "radContact"
        Me.radContact.Size = New System.Drawing.Size(80, 16)
        Me.radContact.TabIndex = 2
        Me.radContact.Text = "Contact"
        '
        'radParticular
        '
        Me.radParticular.Checked = True
        Me.radParticular.Location = New System.Drawing.Point(8, 16)
        Me.radParticular.Name = "radParticular"
        Me.radParticular.Size = New System.Drawing.Size(80, 16)
        Me.radParticular.TabIndex = 0
        Me.radParticular.TabStop = True
        Me.radParticular.Text = "Particular"
        '
        'gbxCompanyGroup
        '
        Me.gbxCompanyGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxCompanyGroup.Controls.Add(Me.radUnspecified)
        Me.gbxCompanyGroup.Controls.Add(Me.radOrganizationNameBranch)
        Me.gbxCompanyGroup.Controls.Add(Me.radBankNameBranch)
        Me.gbxCompanyGroup.Controls.Add(Me.radCustomerNameBranch)
        Me.gbxCompanyGroup.Controls.Add(Me.radSupplierNameBranch)
        Me.gbxCompanyGroup.Controls.Add(Me.radAll)
        Me.gbxCompanyGroup.Location = New System.Drawing.Point(8, 544)
        Me.gbxCompanyGroup.Name = "gbxCompanyGroup"
        Me.gbxCompanyGroup.Size = New System.Drawing.Size(200, 72)
        Me.gbxCompanyGroup.TabIndex = 30
        Me.gbxCompanyGroup.TabStop = False
        Me.gbxCompanyGroup.Text = "Group"
        '
        'radUnspecified
        '
        Me.radUnspecified.Location = New System.Drawing.Point(104, 48)
        Me.radUnspecified.Name = "radUnspecified"
        Me.radUnspecified.Size = New System.Drawing.Size(88, 16)
        Me.radUnspecified.TabIndex = 5
        Me.radUnspecified.Text = "Unspecified"
        '
        'radOrganizationNameBranch
        '
        Me.radOrganizationNameBranch.Location = New System.Drawing.Point(8, 48)
        Me.radOrganizationNameBranch.Name = "radOrganizationNameBranch"
        Me.radOrganizationNameBranch.Size = New System.Drawing.Size(88, 16)
        Me.radOrganizationNameBranch.TabIndex = 2
        Me.radOrganizationNameBranch.Text = "Organization"
        '
        'radBankNameBranch
        '
        Me.radBankNameBranch.Location = New System.Drawing.Point(104, 16)
        Me.radBankNameBranch.Name = "radBankNameBranch"
        Me.radBankNameBranch.Size = New System.Drawing.Size(88, 16)
        Me.radBankNameBranch.TabIndex = 3
        Me.radBankNameBranch.Text = "Bank"
        '
        'radCustomerNameBranch
        '
        Me.radCustomerNameBranch.Location = New System.Drawing.Point(104, 32)
        Me.radCustomerNameBranch.Name = "radCustomerNameBranch"
        Me.radCustomerNameBranch.Size = New System.Drawing.Size(88, 16)
        Me.radCustomerNameBranch.TabIndex = 4
        Me.radCustomerNameBranch.Text = "Customer"
        '
        'radSupplierNameBranch
        '
        Me.radSupplierNameBranch.Location = New System.Drawing.Point(8, 32)
        Me.radSupplierNameBranch.Name = "radSupplierNameBranch"
        Me.radSupplierNameBranch.Size = New System.Drawing.Size(88, 16)
        Me.radSupplierNameBranch.TabIndex = 1
        Me.radSupplierNameBranch.Text = "Supplier"
        '
        'radAll
        '
        Me.radAll.Checked = True
        Me.radAll.Location = New System.Drawing.Point(8, 16)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(88, 16)
        Me.radAll.TabIndex = 0
        Me.radAll.TabStop = True
        Me.radAll.Text = "All"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(608, 592)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 24
        Me.btnImport.Text = "&Import"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(448, 592)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 22
        Me.btnNext.Text = "Nex&t"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(688, 592)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 25
        Me.btnAdd.Text = "&Add"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(848, 592)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 27
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(768, 592)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 26
        Me.btnCorrect.Text = "&Correct"
        '
        'txtCompanyNote
        '
        Me.txtCompanyNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompanyNote.Location = New System.Drawing.Point(688, 512)
        Me.txtCompanyNote.MaxLength = 1000
        Me.txtCompanyNote.Multiline = True
        Me.txtCompanyNote.Name = "txtCompanyNote"
        Me.txtCompanyNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCompanyNote.Size = New System.Drawing.Size(312, 64)
        Me.txtCompanyNote.TabIndex = 21
        Me.txtCompanyNote.Text = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaxNo.Location = New System.Drawing.Point(688, 432)
        Me.txtFaxNo.MaxLength = 100
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(312, 20)
        Me.txtFaxNo.TabIndex = 19
        Me.txtFaxNo.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BackColor = System.Drawing.Color.Honeydew
        Me.txtEmail.Location = New System.Drawing.Point(688, 472)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(312, 20)
        Me.txtEmail.TabIndex = 20
        Me.txtEmail.Text = ""
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneNo.Location = New System.Drawing.Point(688, 352)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
        Me.txtPhoneNo.TabIndex = 17
        Me.txtPhoneNo.Text = ""
        '
        'txtWebSite
        '
        Me.txtWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWebSite.BackColor = System.Drawing.Color.Honeydew
        Me.txtWebSite.Location = New System.Drawing.Point(368, 552)
        Me.txtWebSite.MaxLength = 100
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
        Me.txtWebSite.TabIndex = 16
        Me.txtWebSite.Text = ""
        '
        'txtHandphone
        '
        Me.txtHandphone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHandphone.Location = New System.Drawing.Point(688, 392)
        Me.txtHandphone.MaxLength = 100
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
        Me.txtHandphone.TabIndex = 18
        Me.txtHandphone.Text = ""
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPostalCode.Location = New System.Drawing.Point(600, 352)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
        Me.txtPostalCode.TabIndex = 8
        Me.txtPostalCode.Text = ""
        '
        'txtPlace
        '
        Me.txtPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPlace.BackColor = System.Drawing.Color.Honeydew
        Me.txtPlace.Location = New System.Drawing.Point(368, 352)
        Me.txtPlace.MaxLength = 400
        Me.txtPlace.Multiline = True
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPlace.Size = New System.Drawing.Size(224, 56)
        Me.txtPlace.TabIndex = 7
        Me.txtPlace.Text = ""
        '
        'lblPersonNote
        '
        Me.lblPersonNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPersonNote.Location = New System.Drawing.Point(688, 496)
        Me.lblPersonNote.Name = "lblPersonNote"
        Me.lblPersonNote.Size = New System.Drawing.Size(312, 16)
        Me.lblPersonNote.TabIndex = 201
        Me.lblPersonNote.Text = "Note"
        '
        'lblHandPhone
        '
        Me.lblHandPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHandPhone.Location = New System.Drawing.Point(688, 376)
        Me.lblHandPhone.Name = "lblHandPhone"
        Me.lblHandPhone.Size = New System.Drawing.Size(312, 16)
        Me.lblHandPhone.TabIndex = 199
        Me.lblHandPhone.Text = "Hand Phone"
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFaxNo.Location = New System.Drawing.Point(688, 416)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(312, 16)
        Me.lblFaxNo.TabIndex = 197
        Me.lblFaxNo.Text = "Fax No"
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail.Location = New System.Drawing.Point(688, 456)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(312, 16)
        Me.lblEmail.TabIndex = 198
        Me.lblEmail.Text = "Email"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhoneNo.Location = New System.Drawing.Point(688, 336)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(312, 16)
        Me.lblPhoneNo.TabIndex = 196
        Me.lblPhoneNo.Text = "Tel No"
        '
        'lblWebSite
        '
        Me.lblWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWebSite.Location = New System.Drawing.Point(368, 536)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(312, 16)
        Me.lblWebSite.TabIndex = 200
        Me.lblWebSite.Text = "Web Site"
        '
        'btnEditCityName
        '
        Me.btnEditCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditCityName.Location = New System.Drawing.Point(640, 432)
        Me.btnEditCityName.Name = "btnEditCityName"
        Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCityName.TabIndex = 11
        Me.btnEditCityName.TabStop = False
        Me.btnEditCityName.Text = "Edit..."
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditCountryName.Location = New System.Drawing.Point(640, 512)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 15
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'lblCityName
        '
        Me.lblCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCityName.Location = New System.Drawing.Point(368, 416)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Size = New System.Drawing.Size(272, 16)
        Me.lblCityName.TabIndex = 195
        Me.lblCityName.Text = "City"
        '
        'fcbCountryName
        '
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
        Me.fcbCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryName.DisplayMember = "CountryName"
        Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCountryName.Location = New System.Drawing.Point(368, 512)
        Me.fcbCountryName.Mandatory = False
        Me.fcbCountryName.MaxDropDownItems = 20
        Me.fcbCountryName.MaxLength = 100
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryName.TabIndex = 14
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'fcbCityName
        '
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
        Me.fcbCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCityName.DisplayMember = "CityName"
        Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCityName.Location = New System.Drawing.Point(368, 432)
        Me.fcbCityName.Mandatory = False
        Me.fcbCityName.MaxDropDownItems = 20
        Me.fcbCityName.MaxLength = 100
        Me.fcbCityName.Name = "fcbCityName"
        Me.fcbCityName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCityName.TabIndex = 10
        Me.fcbCityName.ValueMember = "CityID"
        Me.fcbCityName.Word = Nothing
        '
        'fcbStateName
        '
        Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
        Me.fcbStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbStateName.DisplayMember = "StateName"
        Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbStateName.Location = New System.Drawing.Point(368, 472)
        Me.fcbStateName.Mandatory = False
        Me.fcbStateName.MaxDropDownItems = 20
        Me.fcbStateName.MaxLength = 100
        Me.fcbStateName.Name = "fcbStateName"
        Me.fcbStateName.Size = New System.Drawing.Size(272, 21)
        Me.fcbStateName.TabIndex = 12
        Me.fcbStateName.ValueMember = "StateID"
        Me.fcbStateName.Word = Nothing
        '
        'lblStateName
        '
        Me.lblStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStateName.Location = New System.Drawing.Point(368, 456)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(272, 16)
        Me.lblStateName.TabIndex = 192
        Me.lblStateName.Text = "State"
        '
        'lblCountryName
        '
        Me.lblCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCountryName.Location = New System.Drawing.Point(368, 496)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
        Me.lblCountryName.TabIndex = 191
        Me.lblCountryName.Text = "Country"
        '
        'btnEditStateName
        '
        Me.btnEditStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditStateName.Location = New System.Drawing.Point(640, 472)
        Me.btnEditStateName.Name = "btnEditStateName"
        Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditStateName.TabIndex = 13
        Me.btnEditStateName.TabStop = False
        Me.btnEditStateName.Text = "Edit..."
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPostalCode.Location = New System.Drawing.Point(600, 336)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
        Me.lblPostalCode.TabIndex = 194
        Me.lblPostalCode.Text = "Postal Code"
        '
        'lblPlace
        '
        Me.lblPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPlace.Location = New System.Drawing.Point(368, 336)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(224, 16)
        Me.lblPlace.TabIndex = 193
        Me.lblPlace.Text = "Place"
        '
        'txtRegistrationNo
        '
        Me.txtRegistrationNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRegistrationNo.Location = New System.Drawing.Point(120, 392)
        Me.txtRegistrationNo.MaxLength = 30
        Me.txtRegistrationNo.Name = "txtRegistrationNo"
        Me.txtRegistrationNo.Size = New System.Drawing.Size(104, 20)
        Me.txtRegistrationNo.TabIndex = 3
        Me.txtRegistrationNo.Text = ""
        '
        'txtCompanyCode
        '
        Me.txtCompanyCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCompanyCode.Location = New System.Drawing.Point(8, 392)
        Me.txtCompanyCode.MaxLength = 15
        Me.txtCompanyCode.Name = "txtCompanyCode"
        Me.txtCompanyCode.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanyCode.TabIndex = 2
        Me.txtCompanyCode.Text = ""
        '
        'lblRegNo
        '
        Me.lblRegNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRegNo.Location = New System.Drawing.Point(120, 376)
        Me.lblRegNo.Name = "lblRegNo"
        Me.lblRegNo.Size = New System.Drawing.Size(104, 16)
        Me.lblRegNo.TabIndex = 214
        Me.lblRegNo.Text = "Registration No."
        '
        'lblCompanyBranch
        '
        Me.lblCompanyBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCompanyBranch.Location = New System.Drawing.Point(8, 456)
        Me.lblCompanyBranch.Name = "lblCompanyBranch"
        Me.lblCompanyBranch.Size = New System.Drawing.Size(352, 16)
        Me.lblCompanyBranch.TabIndex = 210
        Me.lblCompanyBranch.Text = "Branch / Division"
        '
        'btnEditFieldName
        '
        Me.btnEditFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditFieldName.Location = New System.Drawing.Point(320, 352)
        Me.btnEditFieldName.Name = "btnEditFieldName"
        Me.btnEditFieldName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditFieldName.TabIndex = 1
        Me.btnEditFieldName.TabStop = False
        Me.btnEditFieldName.Text = "Edit..."
        '
        'fcbFieldName
        '
        Me.fcbFieldName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
        Me.fcbFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldName.DisplayMember = "FieldName"
        Me.fcbFieldName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbFieldName.Location = New System.Drawing.Point(8, 352)
        Me.fcbFieldName.Mandatory = False
        Me.fcbFieldName.MaxDropDownItems = 20
        Me.fcbFieldName.MaxLength = 50
        Me.fcbFieldName.Name = "fcbFieldName"
        Me.fcbFieldName.Size = New System.Drawing.Size(312, 21)
        Me.fcbFieldName.TabIndex = 0
        Me.fcbFieldName.ValueMember = "FieldID"
        Me.fcbFieldName.Word = Nothing
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCompanyName.Location = New System.Drawing.Point(8, 416)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(352, 16)
        Me.lblCompanyName.TabIndex = 208
        Me.lblCompanyName.Text = "Company Name"
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(8, 336)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(312, 16)
        Me.lblFieldName.TabIndex = 209
        Me.lblFieldName.Text = "Field"
        '
        'dcbCompanyBranch
        '
        Me.dcbCompanyBranch.AllowEdit = True
        Me.dcbCompanyBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcbCompanyBranch.BackColor = System.Drawing.SystemColors.Window
        Me.dcbCompanyBranch.DisplayMember = "CompanyBranch"
        Me.dcbCompanyBranch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbCompanyBranch.Location = New System.Drawing.Point(8, 472)
        Me.dcbCompanyBranch.Mandatory = False
        Me.dcbCompanyBranch.MaxLength = 100
        Me.dcbCompanyBranch.Name = "dcbCompanyBranch"
        Me.dcbCompanyBranch.Size = New System.Drawing.Size(352, 21)
        Me.dcbCompanyBranch.TabIndex = 6
        Me.dcbCompanyBranch.ValueMember = "CompanyBranch"
        '
        'dcbCompanyName
        '
        Me.dcbCompanyName.AllowEdit = True
        Me.dcbCompanyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcbCompanyName.BackColor = System.Drawing.Color.LightYellow
        Me.dcbCompanyName.DisplayMember = "CompanyName"
        Me.dcbCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbCompanyName.Location = New System.Drawing.Point(8, 432)
        Me.dcbCompanyName.Mandatory = True
        Me.dcbCompanyName.MaxLength = 100
        Me.dcbCompanyName.Name = "dcbCompanyName"
        Me.dcbCompanyName.Size = New System.Drawing.Size(352, 21)
        Me.dcbCompanyName.TabIndex = 5
        Me.dcbCompanyName.ValueMember = "CompanyName"
        '
        'lblCompanyCode
        '
        Me.lblCompanyCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCompanyCode.Location = New System.Drawing.Point(8, 376)
        Me.lblCompanyCode.Name = "lblCompanyCode"
        Me.lblCompanyCode.Size = New System.Drawing.Size(104, 16)
        Me.lblCompanyCode.TabIndex = 207
        Me.lblCompanyCode.Text = "Company Code"
        '
        'chkDisconCompany
        '
        Me.chkDisconCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDisconCompany.Location = New System.Drawing.Point(264, 392)
        Me.chkDisconCompany.Name = "chkDisconCompany"
        Me.chkDisconCompany.Size = New System.Drawing.Size(96, 16)
        Me.chkDisconCompany.TabIndex = 4
        Me.chkDisconCompany.TabStop = False
        Me.chkDisconCompany.Text = "Discontinued"
        '
        'lblAddressFormat
        '
        Me.lblAddressFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAddressFormat.Location = New System.Drawing.Point(600, 376)
        Me.lblAddressFormat.Name = "lblAddressFormat"
        Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
        Me.lblAddressFormat.TabIndex = 216
        Me.lblAddressFormat.Text = "Format"
        '
        'afbAddressFormat
        '
        Me.afbAddressFormat.AllowEdit = False
        Me.afbAddressFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.afbAddressFormat.ForeColor = System.Drawing.Color.Blue
        Me.afbAddressFormat.Location = New System.Drawing.Point(600, 392)
        Me.afbAddressFormat.Name = "afbAddressFormat"
        Me.afbAddressFormat.Size = New System.Drawing.Size(80, 21)
        Me.afbAddressFormat.TabIndex = 9
        Me.afbAddressFormat.TabStop = False
        '
        'btnIncharge
        '
        Me.btnIncharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIncharge.Location = New System.Drawing.Point(528, 592)
        Me.btnIncharge.Name = "btnIncharge"
        Me.btnIncharge.Size = New System.Drawing.Size(72, 24)
        Me.btnIncharge.TabIndex = 23
        Me.btnIncharge.Text = "In Charge"
        '
        'chkAllOrganization
        '
        Me.chkAllOrganization.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAllOrganization.Location = New System.Drawing.Point(8, 520)
        Me.chkAllOrganization.Name = "chkAllOrganization"
        Me.chkAllOrganization.Size = New System.Drawing.Size(112, 16)
        Me.chkAllOrganization.TabIndex = 29
        Me.chkAllOrganization.Text = "All Organization"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(368, 600)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
        Me.lnkTutorial.TabIndex = 217
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.chkAllOrganization)
        Me.Controls.Add(Me.btnIncharge)
        Me.Controls.Add(Me.lblAddressFormat)
        Me.Controls.Add(Me.afbAddressFormat)
        Me.Controls.Add(Me.txtRegistrationNo)
        Me.Controls.Add(Me.txtCompanyCode)
        Me.Controls.Add(Me.txtCompanyNote)
        Me.Controls.Add(Me.txtFaxNo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.txtWebSite)
        Me.Controls.Add(Me.txtHandphone)
        Me.Controls.Add(Me.txtPostalCode)
        Me.Controls.Add(Me.txtPlace)
        Me.Controls.Add(Me.lblRegNo)
        Me.Controls.Add(Me.lblCompanyBranch)
        Me.Controls.Add(Me.btnEditFieldName)
        Me.Controls.Add(Me.fcbFieldName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.dcbCompanyBranch)
        Me.Controls.Add(Me.dcbCompanyName)
        Me.Controls.Add(Me.lblCompanyCode)
        Me.Controls.Add(Me.chkDisconCompany)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.lblPersonNote)
        Me.Controls.Add(Me.lblHandPhone)
        Me.Controls.Add(Me.lblFaxNo)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblPhoneNo)
        Me.Controls.Add(Me.lblWebSite)
        Me.Controls.Add(Me.btnEditCityName)
        Me.Controls.Add(Me.btnEditCountryName)
        Me.Controls.Add(Me.lblCityName)
        Me.Controls.Add(Me.fcbCountryName)
        Me.Controls.Add(Me.fcbCityName)
        Me.Controls.Add(Me.fcbStateName)
        Me.Controls.Add(Me.lblStateName)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.btnEditStateName)
        Me.Controls.Add(Me.lblPostalCode)
        Me.Controls.Add(Me.lblPlace)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.gbxCompanyGroup)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Editor"
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        Me.gbxCompanyGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
