Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOrganization))
        Me.grdOrganization = New EagleControlLibrary.OrganizationGrid()
        Me.tbcOrganization = New System.Windows.Forms.TabControl()
        Me.tabDetail = New System.Windows.Forms.TabPage()
        Me.lblAddressFormat = New System.Windows.Forms.Label()
        Me.afbAddressFormat = New RalleTro.AddressFormatComboBox()
        Me.dcbOrganizationBranch = New EagleControlLibrary.DistinctComboBox()
        Me.dcbOrganizationName = New EagleControlLibrary.DistinctComboBox()
        Me.lblOrganizationBranch = New System.Windows.Forms.Label()
        Me.lblCurrencyName = New System.Windows.Forms.Label()
        Me.fcbCurrencyName = New EagleControlLibrary.FieldComboBox()
        Me.txtRegistrationNo = New System.Windows.Forms.TextBox()
        Me.lblRegNo = New System.Windows.Forms.Label()
        Me.lblOrganizationCode = New System.Windows.Forms.Label()
        Me.txtOrganizationCode = New System.Windows.Forms.TextBox()
        Me.lblOrganizationName = New System.Windows.Forms.Label()
        Me.chkDisconOrganization = New System.Windows.Forms.CheckBox()
        Me.lblOrganizationNote = New System.Windows.Forms.Label()
        Me.txtOrganizationNote = New System.Windows.Forms.TextBox()
        Me.btnEditCountryName = New System.Windows.Forms.Button()
        Me.btnEditStateName = New System.Windows.Forms.Button()
        Me.lblWebSite = New System.Windows.Forms.Label()
        Me.txtWebSite = New System.Windows.Forms.TextBox()
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox()
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox()
        Me.lblStateName = New System.Windows.Forms.Label()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.btnEditCityName = New System.Windows.Forms.Button()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.lblPostalCode = New System.Windows.Forms.Label()
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblCityName = New System.Windows.Forms.Label()
        Me.lblFaxNo = New System.Windows.Forms.Label()
        Me.lblPhoneNo = New System.Windows.Forms.Label()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.lblHandPhone = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtHandphone = New System.Windows.Forms.TextBox()
        Me.txtLocationContact = New System.Windows.Forms.TextBox()
        Me.lblLetterHead = New System.Windows.Forms.Label()
        Me.tabImage = New System.Windows.Forms.TabPage()
        Me.chkLetterHeadImage = New System.Windows.Forms.CheckBox()
        Me.infToBeOverride = New System.Windows.Forms.Label()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.lblTradeMark = New System.Windows.Forms.Label()
        Me.picTradeMark = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picAccreditor = New System.Windows.Forms.PictureBox()
        Me.lblAccreditor = New System.Windows.Forms.Label()
        Me.picCertificationBody = New System.Windows.Forms.PictureBox()
        Me.lblCertificationBody = New System.Windows.Forms.Label()
        Me.gbxUpdateImage = New System.Windows.Forms.GroupBox()
        Me.btnLoadImage = New System.Windows.Forms.Button()
        Me.btnImportImage = New System.Windows.Forms.Button()
        Me.btnClearImage = New System.Windows.Forms.Button()
        Me.infSelectImage = New System.Windows.Forms.Label()
        Me.lblArtisticName = New System.Windows.Forms.Label()
        Me.picArtisticName = New System.Windows.Forms.PictureBox()
        Me.nudArtisticNameWidth = New RalleTro.NumberUpDown()
        Me.nudLogoHeight = New RalleTro.NumberUpDown()
        Me.nudLogoWidth = New RalleTro.NumberUpDown()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.nudTradeMarkHeight = New RalleTro.NumberUpDown()
        Me.lblTradeMark01 = New System.Windows.Forms.Label()
        Me.lblCertificationBody01 = New System.Windows.Forms.Label()
        Me.lblAccreditor01 = New System.Windows.Forms.Label()
        Me.nudTradeMarkWidth = New RalleTro.NumberUpDown()
        Me.nudCertificationBodyHeight = New RalleTro.NumberUpDown()
        Me.lblArtisticName01 = New System.Windows.Forms.Label()
        Me.lblLogo01 = New System.Windows.Forms.Label()
        Me.nudCertificationBodyWidth = New RalleTro.NumberUpDown()
        Me.nudAccreditorHeight = New RalleTro.NumberUpDown()
        Me.nudAccreditorWidth = New RalleTro.NumberUpDown()
        Me.nudArtisticNameHeight = New RalleTro.NumberUpDown()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxView = New System.Windows.Forms.GroupBox()
        Me.radLocation = New System.Windows.Forms.RadioButton()
        Me.radContact = New System.Windows.Forms.RadioButton()
        Me.radParticular = New System.Windows.Forms.RadioButton()
        Me.btnEditFieldName = New System.Windows.Forms.Button()
        Me.fcbFieldName = New EagleControlLibrary.FieldComboBox()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        CType(Me.grdOrganization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcOrganization.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabImage.SuspendLayout()
        Me.gbxUpdateImage.SuspendLayout()
        CType(Me.nudArtisticNameWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTradeMarkHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTradeMarkWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCertificationBodyHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCertificationBodyWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAccreditorHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAccreditorWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudArtisticNameHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdOrganization
        '
        Me.grdOrganization.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdOrganization.CaptionText = "Organization"
        Me.grdOrganization.DataMember = ""
        Me.grdOrganization.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOrganization.Location = New System.Drawing.Point(8, 8)
        Me.grdOrganization.Name = "grdOrganization"
        Me.grdOrganization.ReadOnly = True
        Me.grdOrganization.ShowColumn = EagleControlLibrary.OrganizationGrid.eGridStyle.Minimal
        Me.grdOrganization.Size = New System.Drawing.Size(992, 280)
        Me.grdOrganization.SortBy = EagleControlLibrary.OrganizationGrid.eSortOrder.ByOrganizationCode
        Me.grdOrganization.TabIndex = 0
        Me.grdOrganization.TabStop = False
        '
        'tbcOrganization
        '
        Me.tbcOrganization.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcOrganization.Controls.Add(Me.tabDetail)
        Me.tbcOrganization.Controls.Add(Me.tabImage)
        Me.tbcOrganization.Location = New System.Drawing.Point(0, 288)
        Me.tbcOrganization.Name = "tbcOrganization"
        Me.tbcOrganization.SelectedIndex = 0
        Me.tbcOrganization.Size = New System.Drawing.Size(1008, 280)
        Me.tbcOrganization.TabIndex = 0
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.lblAddressFormat)
        Me.tabDetail.Controls.Add(Me.afbAddressFormat)
        Me.tabDetail.Controls.Add(Me.dcbOrganizationBranch)
        Me.tabDetail.Controls.Add(Me.dcbOrganizationName)
        Me.tabDetail.Controls.Add(Me.lblOrganizationBranch)
        Me.tabDetail.Controls.Add(Me.lblCurrencyName)
        Me.tabDetail.Controls.Add(Me.fcbCurrencyName)
        Me.tabDetail.Controls.Add(Me.txtRegistrationNo)
        Me.tabDetail.Controls.Add(Me.lblRegNo)
        Me.tabDetail.Controls.Add(Me.lblOrganizationCode)
        Me.tabDetail.Controls.Add(Me.txtOrganizationCode)
        Me.tabDetail.Controls.Add(Me.lblOrganizationName)
        Me.tabDetail.Controls.Add(Me.chkDisconOrganization)
        Me.tabDetail.Controls.Add(Me.lblOrganizationNote)
        Me.tabDetail.Controls.Add(Me.txtOrganizationNote)
        Me.tabDetail.Controls.Add(Me.btnEditCountryName)
        Me.tabDetail.Controls.Add(Me.btnEditStateName)
        Me.tabDetail.Controls.Add(Me.lblWebSite)
        Me.tabDetail.Controls.Add(Me.txtWebSite)
        Me.tabDetail.Controls.Add(Me.fcbStateName)
        Me.tabDetail.Controls.Add(Me.fcbCountryName)
        Me.tabDetail.Controls.Add(Me.lblStateName)
        Me.tabDetail.Controls.Add(Me.lblCountryName)
        Me.tabDetail.Controls.Add(Me.btnEditCityName)
        Me.tabDetail.Controls.Add(Me.txtPostalCode)
        Me.tabDetail.Controls.Add(Me.lblPlace)
        Me.tabDetail.Controls.Add(Me.lblPostalCode)
        Me.tabDetail.Controls.Add(Me.fcbCityName)
        Me.tabDetail.Controls.Add(Me.txtPlace)
        Me.tabDetail.Controls.Add(Me.lblCityName)
        Me.tabDetail.Controls.Add(Me.lblFaxNo)
        Me.tabDetail.Controls.Add(Me.lblPhoneNo)
        Me.tabDetail.Controls.Add(Me.txtPhoneNo)
        Me.tabDetail.Controls.Add(Me.txtFaxNo)
        Me.tabDetail.Controls.Add(Me.lblHandPhone)
        Me.tabDetail.Controls.Add(Me.txtEmail)
        Me.tabDetail.Controls.Add(Me.lblEmail)
        Me.tabDetail.Controls.Add(Me.txtHandphone)
        Me.tabDetail.Controls.Add(Me.txtLocationContact)
        Me.tabDetail.Controls.Add(Me.lblLetterHead)
        Me.tabDetail.Location = New System.Drawing.Point(4, 22)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(1000, 254)
        Me.tabDetail.TabIndex = 0
        Me.tabDetail.Text = "Detail"
        '
        'lblAddressFormat
        '
        Me.lblAddressFormat.Location = New System.Drawing.Point(592, 48)
        Me.lblAddressFormat.Name = "lblAddressFormat"
        Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
        Me.lblAddressFormat.TabIndex = 226
        Me.lblAddressFormat.Text = "Format"
        '
        'afbAddressFormat
        '
        Me.afbAddressFormat.AllowEdit = False
        Me.afbAddressFormat.ForeColor = System.Drawing.Color.Blue
        Me.afbAddressFormat.Location = New System.Drawing.Point(592, 64)
        Me.afbAddressFormat.Name = "afbAddressFormat"
        Me.afbAddressFormat.Size = New System.Drawing.Size(80, 21)
        Me.afbAddressFormat.TabIndex = 225
        Me.afbAddressFormat.TabStop = False
        '
        'dcbOrganizationBranch
        '
        Me.dcbOrganizationBranch.AllowEdit = True
        Me.dcbOrganizationBranch.BackColor = System.Drawing.SystemColors.Window
        Me.dcbOrganizationBranch.DisplayMember = "OrganizationBranch"
        Me.dcbOrganizationBranch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbOrganizationBranch.Location = New System.Drawing.Point(8, 104)
        Me.dcbOrganizationBranch.Mandatory = False
        Me.dcbOrganizationBranch.MaxLength = 100
        Me.dcbOrganizationBranch.Name = "dcbOrganizationBranch"
        Me.dcbOrganizationBranch.Size = New System.Drawing.Size(344, 21)
        Me.dcbOrganizationBranch.TabIndex = 4
        Me.dcbOrganizationBranch.ValueMember = "OrganizationBranch"
        '
        'dcbOrganizationName
        '
        Me.dcbOrganizationName.AllowEdit = True
        Me.dcbOrganizationName.BackColor = System.Drawing.Color.LightYellow
        Me.dcbOrganizationName.DisplayMember = "OrganizationName"
        Me.dcbOrganizationName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbOrganizationName.Location = New System.Drawing.Point(8, 64)
        Me.dcbOrganizationName.Mandatory = True
        Me.dcbOrganizationName.MaxLength = 100
        Me.dcbOrganizationName.Name = "dcbOrganizationName"
        Me.dcbOrganizationName.Size = New System.Drawing.Size(344, 21)
        Me.dcbOrganizationName.TabIndex = 3
        Me.dcbOrganizationName.ValueMember = "OrganizationName"
        '
        'lblOrganizationBranch
        '
        Me.lblOrganizationBranch.Location = New System.Drawing.Point(8, 88)
        Me.lblOrganizationBranch.Name = "lblOrganizationBranch"
        Me.lblOrganizationBranch.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationBranch.TabIndex = 181
        Me.lblOrganizationBranch.Text = "Branch / Division"
        '
        'lblCurrencyName
        '
        Me.lblCurrencyName.Location = New System.Drawing.Point(8, 128)
        Me.lblCurrencyName.Name = "lblCurrencyName"
        Me.lblCurrencyName.Size = New System.Drawing.Size(104, 16)
        Me.lblCurrencyName.TabIndex = 179
        Me.lblCurrencyName.Text = "Currency"
        '
        'fcbCurrencyName
        '
        Me.fcbCurrencyName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.None
        Me.fcbCurrencyName.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCurrencyName.DisplayMember = "CurrencyName"
        Me.fcbCurrencyName.ForeColor = System.Drawing.Color.Gray
        Me.fcbCurrencyName.Location = New System.Drawing.Point(8, 144)
        Me.fcbCurrencyName.Mandatory = True
        Me.fcbCurrencyName.MaxDropDownItems = 20
        Me.fcbCurrencyName.MaxLength = 50
        Me.fcbCurrencyName.Name = "fcbCurrencyName"
        Me.fcbCurrencyName.Size = New System.Drawing.Size(344, 21)
        Me.fcbCurrencyName.TabIndex = 5
        Me.fcbCurrencyName.ValueMember = "CurrencyID"
        Me.fcbCurrencyName.Word = Nothing
        '
        'txtRegistrationNo
        '
        Me.txtRegistrationNo.Location = New System.Drawing.Point(120, 24)
        Me.txtRegistrationNo.MaxLength = 30
        Me.txtRegistrationNo.Name = "txtRegistrationNo"
        Me.txtRegistrationNo.Size = New System.Drawing.Size(104, 20)
        Me.txtRegistrationNo.TabIndex = 1
        Me.txtRegistrationNo.Text = ""
        '
        'lblRegNo
        '
        Me.lblRegNo.Location = New System.Drawing.Point(120, 8)
        Me.lblRegNo.Name = "lblRegNo"
        Me.lblRegNo.Size = New System.Drawing.Size(104, 16)
        Me.lblRegNo.TabIndex = 147
        Me.lblRegNo.Text = "Registration No."
        '
        'lblOrganizationCode
        '
        Me.lblOrganizationCode.Location = New System.Drawing.Point(8, 8)
        Me.lblOrganizationCode.Name = "lblOrganizationCode"
        Me.lblOrganizationCode.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationCode.TabIndex = 145
        Me.lblOrganizationCode.Text = "Organization Code"
        '
        'txtOrganizationCode
        '
        Me.txtOrganizationCode.Location = New System.Drawing.Point(8, 24)
        Me.txtOrganizationCode.MaxLength = 15
        Me.txtOrganizationCode.Name = "txtOrganizationCode"
        Me.txtOrganizationCode.Size = New System.Drawing.Size(104, 20)
        Me.txtOrganizationCode.TabIndex = 0
        Me.txtOrganizationCode.Text = ""
        '
        'lblOrganizationName
        '
        Me.lblOrganizationName.Location = New System.Drawing.Point(8, 48)
        Me.lblOrganizationName.Name = "lblOrganizationName"
        Me.lblOrganizationName.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationName.TabIndex = 146
        Me.lblOrganizationName.Text = "Organization Name"
        '
        'chkDisconOrganization
        '
        Me.chkDisconOrganization.Location = New System.Drawing.Point(256, 32)
        Me.chkDisconOrganization.Name = "chkDisconOrganization"
        Me.chkDisconOrganization.Size = New System.Drawing.Size(96, 16)
        Me.chkDisconOrganization.TabIndex = 2
        Me.chkDisconOrganization.Text = "Discontinued"
        '
        'lblOrganizationNote
        '
        Me.lblOrganizationNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrganizationNote.Location = New System.Drawing.Point(680, 168)
        Me.lblOrganizationNote.Name = "lblOrganizationNote"
        Me.lblOrganizationNote.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationNote.TabIndex = 16
        Me.lblOrganizationNote.Text = "Note"
        '
        'txtOrganizationNote
        '
        Me.txtOrganizationNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrganizationNote.Location = New System.Drawing.Point(680, 184)
        Me.txtOrganizationNote.MaxLength = 1000
        Me.txtOrganizationNote.Multiline = True
        Me.txtOrganizationNote.Name = "txtOrganizationNote"
        Me.txtOrganizationNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrganizationNote.Size = New System.Drawing.Size(312, 64)
        Me.txtOrganizationNote.TabIndex = 20
        Me.txtOrganizationNote.Text = ""
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Location = New System.Drawing.Point(632, 184)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 14
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'btnEditStateName
        '
        Me.btnEditStateName.Location = New System.Drawing.Point(632, 144)
        Me.btnEditStateName.Name = "btnEditStateName"
        Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditStateName.TabIndex = 12
        Me.btnEditStateName.TabStop = False
        Me.btnEditStateName.Text = "Edit..."
        '
        'lblWebSite
        '
        Me.lblWebSite.Location = New System.Drawing.Point(360, 208)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(104, 16)
        Me.lblWebSite.TabIndex = 115
        Me.lblWebSite.Text = "Web Site"
        '
        'txtWebSite
        '
        Me.txtWebSite.BackColor = System.Drawing.Color.Honeydew
        Me.txtWebSite.Location = New System.Drawing.Point(360, 224)
        Me.txtWebSite.MaxLength = 100
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
        Me.txtWebSite.TabIndex = 15
        Me.txtWebSite.Text = ""
        '
        'fcbStateName
        '
        Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Add
        Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbStateName.DisplayMember = "StateName"
        Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbStateName.Location = New System.Drawing.Point(360, 144)
        Me.fcbStateName.Mandatory = False
        Me.fcbStateName.MaxDropDownItems = 20
        Me.fcbStateName.MaxLength = 100
        Me.fcbStateName.Name = "fcbStateName"
        Me.fcbStateName.Size = New System.Drawing.Size(272, 21)
        Me.fcbStateName.TabIndex = 11
        Me.fcbStateName.ValueMember = "StateID"
        Me.fcbStateName.Word = Nothing
        '
        'fcbCountryName
        '
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Add
        Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryName.DisplayMember = "CountryName"
        Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCountryName.Location = New System.Drawing.Point(360, 184)
        Me.fcbCountryName.Mandatory = False
        Me.fcbCountryName.MaxDropDownItems = 20
        Me.fcbCountryName.MaxLength = 100
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryName.TabIndex = 13
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(360, 128)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(104, 16)
        Me.lblStateName.TabIndex = 27
        Me.lblStateName.Text = "State"
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(360, 168)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(104, 16)
        Me.lblCountryName.TabIndex = 26
        Me.lblCountryName.Text = "Country"
        '
        'btnEditCityName
        '
        Me.btnEditCityName.Location = New System.Drawing.Point(632, 104)
        Me.btnEditCityName.Name = "btnEditCityName"
        Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCityName.TabIndex = 10
        Me.btnEditCityName.TabStop = False
        Me.btnEditCityName.Text = "Edit..."
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Location = New System.Drawing.Point(592, 24)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
        Me.txtPostalCode.TabIndex = 8
        Me.txtPostalCode.Text = ""
        '
        'lblPlace
        '
        Me.lblPlace.Location = New System.Drawing.Point(360, 8)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(104, 16)
        Me.lblPlace.TabIndex = 28
        Me.lblPlace.Text = "Place"
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Location = New System.Drawing.Point(592, 8)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
        Me.lblPostalCode.TabIndex = 21
        Me.lblPostalCode.Text = "Postal Code"
        '
        'fcbCityName
        '
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Add
        Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCityName.DisplayMember = "CityName"
        Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCityName.Location = New System.Drawing.Point(360, 104)
        Me.fcbCityName.Mandatory = False
        Me.fcbCityName.MaxDropDownItems = 20
        Me.fcbCityName.MaxLength = 100
        Me.fcbCityName.Name = "fcbCityName"
        Me.fcbCityName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCityName.TabIndex = 9
        Me.fcbCityName.ValueMember = "CityID"
        Me.fcbCityName.Word = Nothing
        '
        'txtPlace
        '
        Me.txtPlace.BackColor = System.Drawing.Color.Honeydew
        Me.txtPlace.Location = New System.Drawing.Point(360, 24)
        Me.txtPlace.MaxLength = 400
        Me.txtPlace.Multiline = True
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPlace.Size = New System.Drawing.Size(224, 64)
        Me.txtPlace.TabIndex = 7
        Me.txtPlace.Text = ""
        '
        'lblCityName
        '
        Me.lblCityName.Location = New System.Drawing.Point(360, 88)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Size = New System.Drawing.Size(104, 16)
        Me.lblCityName.TabIndex = 30
        Me.lblCityName.Text = "City"
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFaxNo.Location = New System.Drawing.Point(680, 88)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(104, 16)
        Me.lblFaxNo.TabIndex = 39
        Me.lblFaxNo.Text = "Fax No"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhoneNo.Location = New System.Drawing.Point(680, 8)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(104, 16)
        Me.lblPhoneNo.TabIndex = 38
        Me.lblPhoneNo.Text = "Tel No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneNo.Location = New System.Drawing.Point(680, 24)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
        Me.txtPhoneNo.TabIndex = 16
        Me.txtPhoneNo.Text = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaxNo.Location = New System.Drawing.Point(680, 104)
        Me.txtFaxNo.MaxLength = 100
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(312, 20)
        Me.txtFaxNo.TabIndex = 18
        Me.txtFaxNo.Text = ""
        '
        'lblHandPhone
        '
        Me.lblHandPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHandPhone.Location = New System.Drawing.Point(680, 48)
        Me.lblHandPhone.Name = "lblHandPhone"
        Me.lblHandPhone.Size = New System.Drawing.Size(104, 16)
        Me.lblHandPhone.TabIndex = 41
        Me.lblHandPhone.Text = "Hand Phone"
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BackColor = System.Drawing.Color.Honeydew
        Me.txtEmail.Location = New System.Drawing.Point(680, 144)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(312, 20)
        Me.txtEmail.TabIndex = 19
        Me.txtEmail.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail.Location = New System.Drawing.Point(680, 128)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(104, 16)
        Me.lblEmail.TabIndex = 40
        Me.lblEmail.Text = "Email"
        '
        'txtHandphone
        '
        Me.txtHandphone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHandphone.Location = New System.Drawing.Point(680, 64)
        Me.txtHandphone.MaxLength = 100
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
        Me.txtHandphone.TabIndex = 17
        Me.txtHandphone.Text = ""
        '
        'txtLocationContact
        '
        Me.txtLocationContact.Location = New System.Drawing.Point(8, 184)
        Me.txtLocationContact.MaxLength = 1000
        Me.txtLocationContact.Multiline = True
        Me.txtLocationContact.Name = "txtLocationContact"
        Me.txtLocationContact.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocationContact.Size = New System.Drawing.Size(344, 64)
        Me.txtLocationContact.TabIndex = 6
        Me.txtLocationContact.Text = ""
        '
        'lblLetterHead
        '
        Me.lblLetterHead.Location = New System.Drawing.Point(8, 168)
        Me.lblLetterHead.Name = "lblLetterHead"
        Me.lblLetterHead.Size = New System.Drawing.Size(104, 16)
        Me.lblLetterHead.TabIndex = 166
        Me.lblLetterHead.Text = "Letter Head"
        '
        'tabImage
        '
        Me.tabImage.Controls.Add(Me.chkLetterHeadImage)
        Me.tabImage.Controls.Add(Me.infToBeOverride)
        Me.tabImage.Controls.Add(Me.lblLogo)
        Me.tabImage.Controls.Add(Me.lblTradeMark)
        Me.tabImage.Controls.Add(Me.picTradeMark)
        Me.tabImage.Controls.Add(Me.picLogo)
        Me.tabImage.Controls.Add(Me.picAccreditor)
        Me.tabImage.Controls.Add(Me.lblAccreditor)
        Me.tabImage.Controls.Add(Me.picCertificationBody)
        Me.tabImage.Controls.Add(Me.lblCertificationBody)
        Me.tabImage.Controls.Add(Me.gbxUpdateImage)
        Me.tabImage.Controls.Add(Me.lblArtisticName)
        Me.tabImage.Controls.Add(Me.picArtisticName)
        Me.tabImage.Controls.Add(Me.nudArtisticNameWidth)
        Me.tabImage.Controls.Add(Me.nudLogoHeight)
        Me.tabImage.Controls.Add(Me.nudLogoWidth)
        Me.tabImage.Controls.Add(Me.lblHeight)
        Me.tabImage.Controls.Add(Me.lblWidth)
        Me.tabImage.Controls.Add(Me.nudTradeMarkHeight)
        Me.tabImage.Controls.Add(Me.lblTradeMark01)
        Me.tabImage.Controls.Add(Me.lblCertificationBody01)
        Me.tabImage.Controls.Add(Me.lblAccreditor01)
        Me.tabImage.Controls.Add(Me.nudTradeMarkWidth)
        Me.tabImage.Controls.Add(Me.nudCertificationBodyHeight)
        Me.tabImage.Controls.Add(Me.lblArtisticName01)
        Me.tabImage.Controls.Add(Me.lblLogo01)
        Me.tabImage.Controls.Add(Me.nudCertificationBodyWidth)
        Me.tabImage.Controls.Add(Me.nudAccreditorHeight)
        Me.tabImage.Controls.Add(Me.nudAccreditorWidth)
        Me.tabImage.Controls.Add(Me.nudArtisticNameHeight)
        Me.tabImage.Controls.Add(Me.lblUnit)
        Me.tabImage.Location = New System.Drawing.Point(4, 22)
        Me.tabImage.Name = "tabImage"
        Me.tabImage.Size = New System.Drawing.Size(1000, 254)
        Me.tabImage.TabIndex = 3
        Me.tabImage.Text = "Image"
        '
        'chkLetterHeadImage
        '
        Me.chkLetterHeadImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLetterHeadImage.Location = New System.Drawing.Point(888, 104)
        Me.chkLetterHeadImage.Name = "chkLetterHeadImage"
        Me.chkLetterHeadImage.Size = New System.Drawing.Size(104, 32)
        Me.chkLetterHeadImage.TabIndex = 205
        Me.chkLetterHeadImage.Text = "Use Letterhead image"
        '
        'infToBeOverride
        '
        Me.infToBeOverride.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.infToBeOverride.Location = New System.Drawing.Point(896, 160)
        Me.infToBeOverride.Name = "infToBeOverride"
        Me.infToBeOverride.Size = New System.Drawing.Size(96, 56)
        Me.infToBeOverride.TabIndex = 204
        Me.infToBeOverride.Text = "Setting can be overrided by Report Configuration."
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(8, 8)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(104, 16)
        Me.lblLogo.TabIndex = 150
        Me.lblLogo.Text = "Logo"
        '
        'lblTradeMark
        '
        Me.lblTradeMark.Location = New System.Drawing.Point(208, 8)
        Me.lblTradeMark.Name = "lblTradeMark"
        Me.lblTradeMark.Size = New System.Drawing.Size(104, 16)
        Me.lblTradeMark.TabIndex = 148
        Me.lblTradeMark.Text = "Trade Mark"
        '
        'picTradeMark
        '
        Me.picTradeMark.BackColor = System.Drawing.SystemColors.Window
        Me.picTradeMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTradeMark.Image = CType(resources.GetObject("picTradeMark.Image"), System.Drawing.Image)
        Me.picTradeMark.Location = New System.Drawing.Point(208, 24)
        Me.picTradeMark.Name = "picTradeMark"
        Me.picTradeMark.Size = New System.Drawing.Size(168, 136)
        Me.picTradeMark.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTradeMark.TabIndex = 147
        Me.picTradeMark.TabStop = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Window
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(8, 24)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(168, 136)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 149
        Me.picLogo.TabStop = False
        '
        'picAccreditor
        '
        Me.picAccreditor.BackColor = System.Drawing.SystemColors.Window
        Me.picAccreditor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAccreditor.Image = CType(resources.GetObject("picAccreditor.Image"), System.Drawing.Image)
        Me.picAccreditor.Location = New System.Drawing.Point(440, 24)
        Me.picAccreditor.Name = "picAccreditor"
        Me.picAccreditor.Size = New System.Drawing.Size(80, 80)
        Me.picAccreditor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAccreditor.TabIndex = 151
        Me.picAccreditor.TabStop = False
        '
        'lblAccreditor
        '
        Me.lblAccreditor.Location = New System.Drawing.Point(440, 8)
        Me.lblAccreditor.Name = "lblAccreditor"
        Me.lblAccreditor.Size = New System.Drawing.Size(80, 16)
        Me.lblAccreditor.TabIndex = 153
        Me.lblAccreditor.Text = "Accreditor"
        '
        'picCertificationBody
        '
        Me.picCertificationBody.BackColor = System.Drawing.SystemColors.Window
        Me.picCertificationBody.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCertificationBody.Image = CType(resources.GetObject("picCertificationBody.Image"), System.Drawing.Image)
        Me.picCertificationBody.Location = New System.Drawing.Point(440, 160)
        Me.picCertificationBody.Name = "picCertificationBody"
        Me.picCertificationBody.Size = New System.Drawing.Size(80, 80)
        Me.picCertificationBody.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCertificationBody.TabIndex = 152
        Me.picCertificationBody.TabStop = False
        '
        'lblCertificationBody
        '
        Me.lblCertificationBody.Location = New System.Drawing.Point(440, 128)
        Me.lblCertificationBody.Name = "lblCertificationBody"
        Me.lblCertificationBody.Size = New System.Drawing.Size(72, 32)
        Me.lblCertificationBody.TabIndex = 154
        Me.lblCertificationBody.Text = "Certification Body"
        '
        'gbxUpdateImage
        '
        Me.gbxUpdateImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxUpdateImage.Controls.Add(Me.btnLoadImage)
        Me.gbxUpdateImage.Controls.Add(Me.btnImportImage)
        Me.gbxUpdateImage.Controls.Add(Me.btnClearImage)
        Me.gbxUpdateImage.Controls.Add(Me.infSelectImage)
        Me.gbxUpdateImage.Location = New System.Drawing.Point(632, 8)
        Me.gbxUpdateImage.Name = "gbxUpdateImage"
        Me.gbxUpdateImage.Size = New System.Drawing.Size(360, 88)
        Me.gbxUpdateImage.TabIndex = 0
        Me.gbxUpdateImage.TabStop = False
        Me.gbxUpdateImage.Text = "Update Image"
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Location = New System.Drawing.Point(184, 56)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(80, 24)
        Me.btnLoadImage.TabIndex = 1
        Me.btnLoadImage.Text = "Load Image"
        '
        'btnImportImage
        '
        Me.btnImportImage.Location = New System.Drawing.Point(8, 56)
        Me.btnImportImage.Name = "btnImportImage"
        Me.btnImportImage.Size = New System.Drawing.Size(168, 24)
        Me.btnImportImage.TabIndex = 0
        Me.btnImportImage.Text = "Import Image From HQ"
        '
        'btnClearImage
        '
        Me.btnClearImage.Location = New System.Drawing.Point(272, 56)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(80, 24)
        Me.btnClearImage.TabIndex = 2
        Me.btnClearImage.Text = "Clear Image"
        '
        'infSelectImage
        '
        Me.infSelectImage.Location = New System.Drawing.Point(8, 16)
        Me.infSelectImage.Name = "infSelectImage"
        Me.infSelectImage.Size = New System.Drawing.Size(344, 32)
        Me.infSelectImage.TabIndex = 174
        Me.infSelectImage.Text = "*Click once on the picture box,  then press 'Clear Image' or 'Load Image' button" & _
            " accordingly."
        '
        'lblArtisticName
        '
        Me.lblArtisticName.Location = New System.Drawing.Point(8, 184)
        Me.lblArtisticName.Name = "lblArtisticName"
        Me.lblArtisticName.Size = New System.Drawing.Size(120, 16)
        Me.lblArtisticName.TabIndex = 150
        Me.lblArtisticName.Text = "Artistic Name"
        '
        'picArtisticName
        '
        Me.picArtisticName.BackColor = System.Drawing.SystemColors.Window
        Me.picArtisticName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picArtisticName.Image = CType(resources.GetObject("picArtisticName.Image"), System.Drawing.Image)
        Me.picArtisticName.Location = New System.Drawing.Point(8, 200)
        Me.picArtisticName.Name = "picArtisticName"
        Me.picArtisticName.Size = New System.Drawing.Size(368, 40)
        Me.picArtisticName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picArtisticName.TabIndex = 149
        Me.picArtisticName.TabStop = False
        '
        'nudArtisticNameWidth
        '
        Me.nudArtisticNameWidth.AllowZero = True
        Me.nudArtisticNameWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudArtisticNameWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudArtisticNameWidth.DecimalPlaces = 1
        Me.nudArtisticNameWidth.Enabled = False
        Me.nudArtisticNameWidth.Location = New System.Drawing.Point(744, 152)
        Me.nudArtisticNameWidth.Mandatory = False
        Me.nudArtisticNameWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudArtisticNameWidth.Name = "nudArtisticNameWidth"
        Me.nudArtisticNameWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudArtisticNameWidth.TabIndex = 3
        Me.nudArtisticNameWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudArtisticNameWidth.ThousandsSeparator = True
        '
        'nudLogoHeight
        '
        Me.nudLogoHeight.AllowZero = True
        Me.nudLogoHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudLogoHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudLogoHeight.DecimalPlaces = 1
        Me.nudLogoHeight.Enabled = False
        Me.nudLogoHeight.Location = New System.Drawing.Point(816, 128)
        Me.nudLogoHeight.Mandatory = False
        Me.nudLogoHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLogoHeight.Name = "nudLogoHeight"
        Me.nudLogoHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudLogoHeight.TabIndex = 2
        Me.nudLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLogoHeight.ThousandsSeparator = True
        '
        'nudLogoWidth
        '
        Me.nudLogoWidth.AllowZero = True
        Me.nudLogoWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudLogoWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudLogoWidth.DecimalPlaces = 1
        Me.nudLogoWidth.Enabled = False
        Me.nudLogoWidth.Location = New System.Drawing.Point(744, 128)
        Me.nudLogoWidth.Mandatory = False
        Me.nudLogoWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLogoWidth.Name = "nudLogoWidth"
        Me.nudLogoWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudLogoWidth.TabIndex = 1
        Me.nudLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLogoWidth.ThousandsSeparator = True
        '
        'lblHeight
        '
        Me.lblHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeight.Location = New System.Drawing.Point(824, 104)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(40, 16)
        Me.lblHeight.TabIndex = 190
        Me.lblHeight.Text = "Height"
        '
        'lblWidth
        '
        Me.lblWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWidth.Location = New System.Drawing.Point(752, 104)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(40, 16)
        Me.lblWidth.TabIndex = 189
        Me.lblWidth.Text = "Width"
        '
        'nudTradeMarkHeight
        '
        Me.nudTradeMarkHeight.AllowZero = True
        Me.nudTradeMarkHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTradeMarkHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudTradeMarkHeight.DecimalPlaces = 1
        Me.nudTradeMarkHeight.Enabled = False
        Me.nudTradeMarkHeight.Location = New System.Drawing.Point(816, 224)
        Me.nudTradeMarkHeight.Mandatory = False
        Me.nudTradeMarkHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTradeMarkHeight.Name = "nudTradeMarkHeight"
        Me.nudTradeMarkHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudTradeMarkHeight.TabIndex = 10
        Me.nudTradeMarkHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTradeMarkHeight.ThousandsSeparator = True
        '
        'lblTradeMark01
        '
        Me.lblTradeMark01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTradeMark01.Location = New System.Drawing.Point(640, 224)
        Me.lblTradeMark01.Name = "lblTradeMark01"
        Me.lblTradeMark01.Size = New System.Drawing.Size(104, 16)
        Me.lblTradeMark01.TabIndex = 188
        Me.lblTradeMark01.Text = "Trade Mark"
        '
        'lblCertificationBody01
        '
        Me.lblCertificationBody01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCertificationBody01.Location = New System.Drawing.Point(640, 200)
        Me.lblCertificationBody01.Name = "lblCertificationBody01"
        Me.lblCertificationBody01.Size = New System.Drawing.Size(104, 16)
        Me.lblCertificationBody01.TabIndex = 187
        Me.lblCertificationBody01.Text = "Certification Body"
        '
        'lblAccreditor01
        '
        Me.lblAccreditor01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAccreditor01.Location = New System.Drawing.Point(640, 176)
        Me.lblAccreditor01.Name = "lblAccreditor01"
        Me.lblAccreditor01.Size = New System.Drawing.Size(104, 16)
        Me.lblAccreditor01.TabIndex = 186
        Me.lblAccreditor01.Text = "Accreditor"
        '
        'nudTradeMarkWidth
        '
        Me.nudTradeMarkWidth.AllowZero = True
        Me.nudTradeMarkWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudTradeMarkWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudTradeMarkWidth.DecimalPlaces = 1
        Me.nudTradeMarkWidth.Enabled = False
        Me.nudTradeMarkWidth.Location = New System.Drawing.Point(744, 224)
        Me.nudTradeMarkWidth.Mandatory = False
        Me.nudTradeMarkWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTradeMarkWidth.Name = "nudTradeMarkWidth"
        Me.nudTradeMarkWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudTradeMarkWidth.TabIndex = 9
        Me.nudTradeMarkWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTradeMarkWidth.ThousandsSeparator = True
        '
        'nudCertificationBodyHeight
        '
        Me.nudCertificationBodyHeight.AllowZero = True
        Me.nudCertificationBodyHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCertificationBodyHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudCertificationBodyHeight.DecimalPlaces = 1
        Me.nudCertificationBodyHeight.Enabled = False
        Me.nudCertificationBodyHeight.Location = New System.Drawing.Point(816, 200)
        Me.nudCertificationBodyHeight.Mandatory = False
        Me.nudCertificationBodyHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudCertificationBodyHeight.Name = "nudCertificationBodyHeight"
        Me.nudCertificationBodyHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudCertificationBodyHeight.TabIndex = 8
        Me.nudCertificationBodyHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCertificationBodyHeight.ThousandsSeparator = True
        '
        'lblArtisticName01
        '
        Me.lblArtisticName01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArtisticName01.Location = New System.Drawing.Point(640, 152)
        Me.lblArtisticName01.Name = "lblArtisticName01"
        Me.lblArtisticName01.Size = New System.Drawing.Size(104, 16)
        Me.lblArtisticName01.TabIndex = 185
        Me.lblArtisticName01.Text = "Artistic Name"
        '
        'lblLogo01
        '
        Me.lblLogo01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLogo01.Location = New System.Drawing.Point(640, 128)
        Me.lblLogo01.Name = "lblLogo01"
        Me.lblLogo01.Size = New System.Drawing.Size(104, 16)
        Me.lblLogo01.TabIndex = 184
        Me.lblLogo01.Text = "Logo"
        '
        'nudCertificationBodyWidth
        '
        Me.nudCertificationBodyWidth.AllowZero = True
        Me.nudCertificationBodyWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudCertificationBodyWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudCertificationBodyWidth.DecimalPlaces = 1
        Me.nudCertificationBodyWidth.Enabled = False
        Me.nudCertificationBodyWidth.Location = New System.Drawing.Point(744, 200)
        Me.nudCertificationBodyWidth.Mandatory = False
        Me.nudCertificationBodyWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudCertificationBodyWidth.Name = "nudCertificationBodyWidth"
        Me.nudCertificationBodyWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudCertificationBodyWidth.TabIndex = 7
        Me.nudCertificationBodyWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCertificationBodyWidth.ThousandsSeparator = True
        '
        'nudAccreditorHeight
        '
        Me.nudAccreditorHeight.AllowZero = True
        Me.nudAccreditorHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAccreditorHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccreditorHeight.DecimalPlaces = 1
        Me.nudAccreditorHeight.Enabled = False
        Me.nudAccreditorHeight.Location = New System.Drawing.Point(816, 176)
        Me.nudAccreditorHeight.Mandatory = False
        Me.nudAccreditorHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudAccreditorHeight.Name = "nudAccreditorHeight"
        Me.nudAccreditorHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudAccreditorHeight.TabIndex = 6
        Me.nudAccreditorHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccreditorHeight.ThousandsSeparator = True
        '
        'nudAccreditorWidth
        '
        Me.nudAccreditorWidth.AllowZero = True
        Me.nudAccreditorWidth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAccreditorWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccreditorWidth.DecimalPlaces = 1
        Me.nudAccreditorWidth.Enabled = False
        Me.nudAccreditorWidth.Location = New System.Drawing.Point(744, 176)
        Me.nudAccreditorWidth.Mandatory = False
        Me.nudAccreditorWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudAccreditorWidth.Name = "nudAccreditorWidth"
        Me.nudAccreditorWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudAccreditorWidth.TabIndex = 5
        Me.nudAccreditorWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccreditorWidth.ThousandsSeparator = True
        '
        'nudArtisticNameHeight
        '
        Me.nudArtisticNameHeight.AllowZero = True
        Me.nudArtisticNameHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudArtisticNameHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudArtisticNameHeight.DecimalPlaces = 1
        Me.nudArtisticNameHeight.Enabled = False
        Me.nudArtisticNameHeight.Location = New System.Drawing.Point(816, 152)
        Me.nudArtisticNameHeight.Mandatory = False
        Me.nudArtisticNameHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudArtisticNameHeight.Name = "nudArtisticNameHeight"
        Me.nudArtisticNameHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudArtisticNameHeight.TabIndex = 4
        Me.nudArtisticNameHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudArtisticNameHeight.ThousandsSeparator = True
        '
        'lblUnit
        '
        Me.lblUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUnit.Location = New System.Drawing.Point(928, 232)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(56, 16)
        Me.lblUnit.TabIndex = 201
        Me.lblUnit.Text = "Unit (mm)"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(768, 592)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(608, 592)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Nex&t"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(848, 592)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 6
        Me.btnCorrect.Text = "&Correct"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(688, 592)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 4
        Me.btnImport.Text = "&Import"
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
        'gbxView
        '
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Location = New System.Drawing.Point(280, 576)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Size = New System.Drawing.Size(232, 40)
        Me.gbxView.TabIndex = 8
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "View"
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(84, 16)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.Size = New System.Drawing.Size(72, 16)
        Me.radLocation.TabIndex = 3
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(160, 16)
        Me.radContact.Name = "radContact"
        Me.radContact.Size = New System.Drawing.Size(64, 16)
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
        'btnEditFieldName
        '
        Me.btnEditFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditFieldName.Location = New System.Drawing.Point(232, 592)
        Me.btnEditFieldName.Name = "btnEditFieldName"
        Me.btnEditFieldName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditFieldName.TabIndex = 2
        Me.btnEditFieldName.TabStop = False
        Me.btnEditFieldName.Text = "Edit..."
        '
        'fcbFieldName
        '
        Me.fcbFieldName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Add
        Me.fcbFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldName.DisplayMember = "FieldName"
        Me.fcbFieldName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbFieldName.Location = New System.Drawing.Point(8, 592)
        Me.fcbFieldName.Mandatory = False
        Me.fcbFieldName.MaxDropDownItems = 20
        Me.fcbFieldName.MaxLength = 50
        Me.fcbFieldName.Name = "fcbFieldName"
        Me.fcbFieldName.Size = New System.Drawing.Size(224, 21)
        Me.fcbFieldName.TabIndex = 1
        Me.fcbFieldName.ValueMember = "FieldID"
        Me.fcbFieldName.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(8, 576)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(224, 16)
        Me.lblFieldName.TabIndex = 177
        Me.lblFieldName.Text = "Field"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(536, 600)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
        Me.lnkTutorial.TabIndex = 179
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmOrganization
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.btnEditFieldName)
        Me.Controls.Add(Me.fcbFieldName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.tbcOrganization)
        Me.Controls.Add(Me.grdOrganization)
        Me.Controls.Add(Me.gbxView)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmOrganization"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Organization Editor"
        CType(Me.grdOrganization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcOrganization.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabImage.ResumeLayout(False)
        Me.gbxUpdateImage.ResumeLayout(False)
        CType(Me.nudArtisticNameWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTradeMarkHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTradeMarkWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCertificationBodyHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCertificationBodyWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAccreditorHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAccreditorWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudArtisticNameHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
