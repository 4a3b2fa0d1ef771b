#Region "Imports"
Imports System.IO
Imports NS = NebulaSoftware
Imports Business_Suite.Module_Function
Imports System.ComponentModel
#End Region

Partial Public Class frmOrganizationInformation
    Inherits System.Windows.Forms.Form


#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOrganizationInformation))
        Me.btnEditCityName = New System.Windows.Forms.Button
        Me.btnEditCountryName = New System.Windows.Forms.Button
        Me.btnEditStateName = New System.Windows.Forms.Button
        Me.txtPostalCode = New System.Windows.Forms.TextBox
        Me.lblPlace = New System.Windows.Forms.Label
        Me.lblPostalCode = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
        Me.lblCityName = New System.Windows.Forms.Label
        Me.lblStateName = New System.Windows.Forms.Label
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.txtHandphone = New System.Windows.Forms.TextBox
        Me.lblFaxNo = New System.Windows.Forms.Label
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.lblWebSite = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.txtWebSite = New System.Windows.Forms.TextBox
        Me.lblHandPhone = New System.Windows.Forms.Label
        Me.lblOrganizationCode = New System.Windows.Forms.Label
        Me.txtOrganizationCode = New System.Windows.Forms.TextBox
        Me.txtOrganizationName = New System.Windows.Forms.TextBox
        Me.lblOrganizationName = New System.Windows.Forms.Label
        Me.txtRegistrationNo = New System.Windows.Forms.TextBox
        Me.lblRegNo = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblLogo = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblOrganizationNote = New System.Windows.Forms.Label
        Me.lblCertificationBody = New System.Windows.Forms.Label
        Me.lblAccreditor = New System.Windows.Forms.Label
        Me.picCertificationBody = New System.Windows.Forms.PictureBox
        Me.picAccreditor = New System.Windows.Forms.PictureBox
        Me.lblTradeMark = New System.Windows.Forms.Label
        Me.picTradeMark = New System.Windows.Forms.PictureBox
        Me.picArtisticName = New System.Windows.Forms.PictureBox
        Me.lblLetterHead = New System.Windows.Forms.Label
        Me.txtLocationContact = New System.Windows.Forms.TextBox
        Me.txtOrganizationNote = New System.Windows.Forms.TextBox
        Me.lblArtisticName = New System.Windows.Forms.Label
        Me.tbcOrganization = New System.Windows.Forms.TabControl
        Me.tabDetail = New System.Windows.Forms.TabPage
        Me.btnEditFieldName = New System.Windows.Forms.Button
        Me.fcbFieldName = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.txtOrganizationBranch = New System.Windows.Forms.TextBox
        Me.lblOrganizationBranch = New System.Windows.Forms.Label
        Me.tabImage = New System.Windows.Forms.TabPage
        Me.chkLetterHeadImage = New System.Windows.Forms.CheckBox
        Me.infToBeOverride = New System.Windows.Forms.Label
        Me.gbxUpdateImage = New System.Windows.Forms.GroupBox
        Me.infSelectImage = New System.Windows.Forms.Label
        Me.btnLoadImage = New System.Windows.Forms.Button
        Me.btnClearImage = New System.Windows.Forms.Button
        Me.nudAccreditorHeight = New RalleTro.NumberUpDown
        Me.nudAccreditorWidth = New RalleTro.NumberUpDown
        Me.nudArtisticNameHeight = New RalleTro.NumberUpDown
        Me.nudArtisticNameWidth = New RalleTro.NumberUpDown
        Me.nudLogoHeight = New RalleTro.NumberUpDown
        Me.nudLogoWidth = New RalleTro.NumberUpDown
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.lblAccreditor01 = New System.Windows.Forms.Label
        Me.ArtisticName01 = New System.Windows.Forms.Label
        Me.lblLogo01 = New System.Windows.Forms.Label
        Me.nudCertificationBodyHeight = New RalleTro.NumberUpDown
        Me.nudCertificationBodyWidth = New RalleTro.NumberUpDown
        Me.lblTradeMark01 = New System.Windows.Forms.Label
        Me.lblCertificationBody01 = New System.Windows.Forms.Label
        Me.nudTradeMarkHeight = New RalleTro.NumberUpDown
        Me.nudTradeMarkWidth = New RalleTro.NumberUpDown
        Me.lblUnit = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.lnkSubmitDirectory = New System.Windows.Forms.LinkLabel
        Me.btnRegister = New System.Windows.Forms.Button
        Me.tbcOrganization.SuspendLayout()
        Me.tabDetail.SuspendLayout()
        Me.tabImage.SuspendLayout()
        Me.gbxUpdateImage.SuspendLayout()
        CType(Me.nudAccreditorHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAccreditorWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudArtisticNameHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudArtisticNameWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCertificationBodyHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCertificationBodyWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTradeMarkHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTradeMarkWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEditCityName
        '
        Me.btnEditCityName.Location = New System.Drawing.Point(280, 328)
        Me.btnEditCityName.Name = "btnEditCityName"
        Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCityName.TabIndex = 10
        Me.btnEditCityName.TabStop = False
        Me.btnEditCityName.Text = "Edit..."
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Location = New System.Drawing.Point(280, 408)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 14
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'btnEditStateName
        '
        Me.btnEditStateName.Location = New System.Drawing.Point(280, 368)
        Me.btnEditStateName.Name = "btnEditStateName"
        Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditStateName.TabIndex = 12
        Me.btnEditStateName.TabStop = False
        Me.btnEditStateName.Text = "Edit..."
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Location = New System.Drawing.Point(240, 248)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
        Me.txtPostalCode.TabIndex = 8
        Me.txtPostalCode.Text = ""
        '
        'lblPlace
        '
        Me.lblPlace.Location = New System.Drawing.Point(8, 232)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(104, 16)
        Me.lblPlace.TabIndex = 118
        Me.lblPlace.Text = "Place"
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Location = New System.Drawing.Point(240, 232)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
        Me.lblPostalCode.TabIndex = 119
        Me.lblPostalCode.Text = "Postal Code"
        '
        'txtPlace
        '
        Me.txtPlace.BackColor = System.Drawing.Color.Honeydew
        Me.txtPlace.Location = New System.Drawing.Point(8, 248)
        Me.txtPlace.MaxLength = 400
        Me.txtPlace.Multiline = True
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPlace.Size = New System.Drawing.Size(224, 64)
        Me.txtPlace.TabIndex = 7
        Me.txtPlace.Text = ""
        '
        'fcbCityName
        '
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCityName.DisplayMember = "CityName"
        Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCityName.Location = New System.Drawing.Point(8, 328)
        Me.fcbCityName.Mandatory = False
        Me.fcbCityName.MaxDropDownItems = 20
        Me.fcbCityName.MaxLength = 100
        Me.fcbCityName.Name = "fcbCityName"
        Me.fcbCityName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCityName.TabIndex = 9
        Me.fcbCityName.ValueMember = "CityID"
        Me.fcbCityName.Word = Nothing
        '
        'fcbStateName
        '
        Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbStateName.DisplayMember = "StateName"
        Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbStateName.Location = New System.Drawing.Point(8, 368)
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
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryName.DisplayMember = "CountryName"
        Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCountryName.Location = New System.Drawing.Point(8, 408)
        Me.fcbCountryName.Mandatory = False
        Me.fcbCountryName.MaxDropDownItems = 20
        Me.fcbCountryName.MaxLength = 100
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryName.TabIndex = 13
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'lblCityName
        '
        Me.lblCityName.Location = New System.Drawing.Point(8, 312)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Size = New System.Drawing.Size(104, 16)
        Me.lblCityName.TabIndex = 120
        Me.lblCityName.Text = "City"
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(8, 352)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(104, 16)
        Me.lblStateName.TabIndex = 117
        Me.lblStateName.Text = "State"
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(8, 392)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(104, 16)
        Me.lblCountryName.TabIndex = 116
        Me.lblCountryName.Text = "Country"
        '
        'txtHandphone
        '
        Me.txtHandphone.Location = New System.Drawing.Point(328, 288)
        Me.txtHandphone.MaxLength = 100
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
        Me.txtHandphone.TabIndex = 17
        Me.txtHandphone.Text = ""
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Location = New System.Drawing.Point(328, 312)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(104, 16)
        Me.lblFaxNo.TabIndex = 133
        Me.lblFaxNo.Text = "Fax No"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Location = New System.Drawing.Point(328, 328)
        Me.txtFaxNo.MaxLength = 100
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(312, 20)
        Me.txtFaxNo.TabIndex = 18
        Me.txtFaxNo.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Honeydew
        Me.txtEmail.Location = New System.Drawing.Point(328, 368)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(312, 20)
        Me.txtEmail.TabIndex = 19
        Me.txtEmail.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(328, 352)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(104, 16)
        Me.lblEmail.TabIndex = 134
        Me.lblEmail.Text = "Email"
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Location = New System.Drawing.Point(328, 232)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(104, 16)
        Me.lblPhoneNo.TabIndex = 132
        Me.lblPhoneNo.Text = "Tel No"
        '
        'lblWebSite
        '
        Me.lblWebSite.Location = New System.Drawing.Point(8, 432)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(104, 16)
        Me.lblWebSite.TabIndex = 136
        Me.lblWebSite.Text = "Web Site"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(328, 248)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
        Me.txtPhoneNo.TabIndex = 16
        Me.txtPhoneNo.Text = ""
        '
        'txtWebSite
        '
        Me.txtWebSite.BackColor = System.Drawing.Color.Honeydew
        Me.txtWebSite.Location = New System.Drawing.Point(8, 448)
        Me.txtWebSite.MaxLength = 100
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
        Me.txtWebSite.TabIndex = 15
        Me.txtWebSite.Text = ""
        '
        'lblHandPhone
        '
        Me.lblHandPhone.Location = New System.Drawing.Point(328, 272)
        Me.lblHandPhone.Name = "lblHandPhone"
        Me.lblHandPhone.Size = New System.Drawing.Size(104, 16)
        Me.lblHandPhone.TabIndex = 135
        Me.lblHandPhone.Text = "Hand Phone"
        '
        'lblOrganizationCode
        '
        Me.lblOrganizationCode.Location = New System.Drawing.Point(8, 8)
        Me.lblOrganizationCode.Name = "lblOrganizationCode"
        Me.lblOrganizationCode.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationCode.TabIndex = 139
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
        'txtOrganizationName
        '
        Me.txtOrganizationName.BackColor = System.Drawing.Color.LightYellow
        Me.txtOrganizationName.Location = New System.Drawing.Point(8, 64)
        Me.txtOrganizationName.MaxLength = 100
        Me.txtOrganizationName.Name = "txtOrganizationName"
        Me.txtOrganizationName.Size = New System.Drawing.Size(632, 20)
        Me.txtOrganizationName.TabIndex = 4
        Me.txtOrganizationName.Text = ""
        '
        'lblOrganizationName
        '
        Me.lblOrganizationName.Location = New System.Drawing.Point(8, 48)
        Me.lblOrganizationName.Name = "lblOrganizationName"
        Me.lblOrganizationName.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationName.TabIndex = 140
        Me.lblOrganizationName.Text = "Organization Name"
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
        Me.lblRegNo.TabIndex = 141
        Me.lblRegNo.Text = "Registration No."
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.Window
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(8, 24)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(168, 136)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 143
        Me.picLogo.TabStop = False
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(8, 8)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(104, 16)
        Me.lblLogo.TabIndex = 144
        Me.lblLogo.Text = "Logo"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(576, 512)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(496, 512)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'lblOrganizationNote
        '
        Me.lblOrganizationNote.Location = New System.Drawing.Point(328, 392)
        Me.lblOrganizationNote.Name = "lblOrganizationNote"
        Me.lblOrganizationNote.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationNote.TabIndex = 150
        Me.lblOrganizationNote.Text = "Note"
        '
        'lblCertificationBody
        '
        Me.lblCertificationBody.Location = New System.Drawing.Point(408, 152)
        Me.lblCertificationBody.Name = "lblCertificationBody"
        Me.lblCertificationBody.Size = New System.Drawing.Size(80, 32)
        Me.lblCertificationBody.TabIndex = 158
        Me.lblCertificationBody.Text = "Certification Body"
        '
        'lblAccreditor
        '
        Me.lblAccreditor.Location = New System.Drawing.Point(408, 8)
        Me.lblAccreditor.Name = "lblAccreditor"
        Me.lblAccreditor.Size = New System.Drawing.Size(80, 16)
        Me.lblAccreditor.TabIndex = 157
        Me.lblAccreditor.Text = "Accreditor"
        '
        'picCertificationBody
        '
        Me.picCertificationBody.BackColor = System.Drawing.SystemColors.Window
        Me.picCertificationBody.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCertificationBody.Image = CType(resources.GetObject("picCertificationBody.Image"), System.Drawing.Image)
        Me.picCertificationBody.Location = New System.Drawing.Point(408, 184)
        Me.picCertificationBody.Name = "picCertificationBody"
        Me.picCertificationBody.Size = New System.Drawing.Size(80, 80)
        Me.picCertificationBody.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCertificationBody.TabIndex = 156
        Me.picCertificationBody.TabStop = False
        '
        'picAccreditor
        '
        Me.picAccreditor.BackColor = System.Drawing.SystemColors.Window
        Me.picAccreditor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAccreditor.Image = CType(resources.GetObject("picAccreditor.Image"), System.Drawing.Image)
        Me.picAccreditor.Location = New System.Drawing.Point(408, 24)
        Me.picAccreditor.Name = "picAccreditor"
        Me.picAccreditor.Size = New System.Drawing.Size(80, 80)
        Me.picAccreditor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAccreditor.TabIndex = 155
        Me.picAccreditor.TabStop = False
        '
        'lblTradeMark
        '
        Me.lblTradeMark.Location = New System.Drawing.Point(208, 8)
        Me.lblTradeMark.Name = "lblTradeMark"
        Me.lblTradeMark.Size = New System.Drawing.Size(104, 16)
        Me.lblTradeMark.TabIndex = 160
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
        Me.picTradeMark.TabIndex = 159
        Me.picTradeMark.TabStop = False
        '
        'picArtisticName
        '
        Me.picArtisticName.BackColor = System.Drawing.SystemColors.Window
        Me.picArtisticName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picArtisticName.Image = CType(resources.GetObject("picArtisticName.Image"), System.Drawing.Image)
        Me.picArtisticName.Location = New System.Drawing.Point(8, 216)
        Me.picArtisticName.Name = "picArtisticName"
        Me.picArtisticName.Size = New System.Drawing.Size(368, 40)
        Me.picArtisticName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picArtisticName.TabIndex = 161
        Me.picArtisticName.TabStop = False
        '
        'lblLetterHead
        '
        Me.lblLetterHead.Location = New System.Drawing.Point(8, 128)
        Me.lblLetterHead.Name = "lblLetterHead"
        Me.lblLetterHead.Size = New System.Drawing.Size(104, 16)
        Me.lblLetterHead.TabIndex = 165
        Me.lblLetterHead.Text = "Letter Head"
        '
        'txtLocationContact
        '
        Me.txtLocationContact.Location = New System.Drawing.Point(8, 144)
        Me.txtLocationContact.MaxLength = 1000
        Me.txtLocationContact.Multiline = True
        Me.txtLocationContact.Name = "txtLocationContact"
        Me.txtLocationContact.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocationContact.Size = New System.Drawing.Size(632, 80)
        Me.txtLocationContact.TabIndex = 6
        Me.txtLocationContact.Text = ""
        '
        'txtOrganizationNote
        '
        Me.txtOrganizationNote.Location = New System.Drawing.Point(328, 408)
        Me.txtOrganizationNote.MaxLength = 1000
        Me.txtOrganizationNote.Multiline = True
        Me.txtOrganizationNote.Name = "txtOrganizationNote"
        Me.txtOrganizationNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrganizationNote.Size = New System.Drawing.Size(312, 64)
        Me.txtOrganizationNote.TabIndex = 20
        Me.txtOrganizationNote.Text = ""
        '
        'lblArtisticName
        '
        Me.lblArtisticName.Location = New System.Drawing.Point(8, 200)
        Me.lblArtisticName.Name = "lblArtisticName"
        Me.lblArtisticName.Size = New System.Drawing.Size(104, 16)
        Me.lblArtisticName.TabIndex = 166
        Me.lblArtisticName.Text = "Artistic Name"
        '
        'tbcOrganization
        '
        Me.tbcOrganization.Controls.Add(Me.tabDetail)
        Me.tbcOrganization.Controls.Add(Me.tabImage)
        Me.tbcOrganization.Location = New System.Drawing.Point(0, 0)
        Me.tbcOrganization.Name = "tbcOrganization"
        Me.tbcOrganization.SelectedIndex = 0
        Me.tbcOrganization.Size = New System.Drawing.Size(656, 504)
        Me.tbcOrganization.TabIndex = 1
        '
        'tabDetail
        '
        Me.tabDetail.Controls.Add(Me.btnEditFieldName)
        Me.tabDetail.Controls.Add(Me.fcbFieldName)
        Me.tabDetail.Controls.Add(Me.lblFieldName)
        Me.tabDetail.Controls.Add(Me.txtOrganizationBranch)
        Me.tabDetail.Controls.Add(Me.lblOrganizationBranch)
        Me.tabDetail.Controls.Add(Me.fcbStateName)
        Me.tabDetail.Controls.Add(Me.fcbCountryName)
        Me.tabDetail.Controls.Add(Me.lblCityName)
        Me.tabDetail.Controls.Add(Me.btnEditCityName)
        Me.tabDetail.Controls.Add(Me.lblCountryName)
        Me.tabDetail.Controls.Add(Me.txtHandphone)
        Me.tabDetail.Controls.Add(Me.lblStateName)
        Me.tabDetail.Controls.Add(Me.lblFaxNo)
        Me.tabDetail.Controls.Add(Me.txtFaxNo)
        Me.tabDetail.Controls.Add(Me.txtOrganizationNote)
        Me.tabDetail.Controls.Add(Me.txtEmail)
        Me.tabDetail.Controls.Add(Me.btnEditStateName)
        Me.tabDetail.Controls.Add(Me.txtPostalCode)
        Me.tabDetail.Controls.Add(Me.lblPhoneNo)
        Me.tabDetail.Controls.Add(Me.lblWebSite)
        Me.tabDetail.Controls.Add(Me.txtPhoneNo)
        Me.tabDetail.Controls.Add(Me.txtWebSite)
        Me.tabDetail.Controls.Add(Me.lblHandPhone)
        Me.tabDetail.Controls.Add(Me.lblOrganizationCode)
        Me.tabDetail.Controls.Add(Me.txtOrganizationCode)
        Me.tabDetail.Controls.Add(Me.txtOrganizationName)
        Me.tabDetail.Controls.Add(Me.lblOrganizationName)
        Me.tabDetail.Controls.Add(Me.txtRegistrationNo)
        Me.tabDetail.Controls.Add(Me.lblRegNo)
        Me.tabDetail.Controls.Add(Me.lblPlace)
        Me.tabDetail.Controls.Add(Me.lblPostalCode)
        Me.tabDetail.Controls.Add(Me.txtPlace)
        Me.tabDetail.Controls.Add(Me.lblEmail)
        Me.tabDetail.Controls.Add(Me.fcbCityName)
        Me.tabDetail.Controls.Add(Me.btnEditCountryName)
        Me.tabDetail.Controls.Add(Me.lblOrganizationNote)
        Me.tabDetail.Controls.Add(Me.lblLetterHead)
        Me.tabDetail.Controls.Add(Me.txtLocationContact)
        Me.tabDetail.Location = New System.Drawing.Point(4, 22)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(648, 478)
        Me.tabDetail.TabIndex = 0
        Me.tabDetail.Text = "Detail"
        '
        'btnEditFieldName
        '
        Me.btnEditFieldName.Location = New System.Drawing.Point(600, 24)
        Me.btnEditFieldName.Name = "btnEditFieldName"
        Me.btnEditFieldName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditFieldName.TabIndex = 3
        Me.btnEditFieldName.TabStop = False
        Me.btnEditFieldName.Text = "Edit..."
        '
        'fcbFieldName
        '
        Me.fcbFieldName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbFieldName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldName.DisplayMember = "FieldName"
        Me.fcbFieldName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbFieldName.Location = New System.Drawing.Point(288, 24)
        Me.fcbFieldName.Mandatory = False
        Me.fcbFieldName.MaxDropDownItems = 20
        Me.fcbFieldName.MaxLength = 50
        Me.fcbFieldName.Name = "fcbFieldName"
        Me.fcbFieldName.Size = New System.Drawing.Size(312, 21)
        Me.fcbFieldName.TabIndex = 2
        Me.fcbFieldName.ValueMember = "FieldID"
        Me.fcbFieldName.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(288, 8)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(312, 16)
        Me.lblFieldName.TabIndex = 168
        Me.lblFieldName.Text = "Field"
        '
        'txtOrganizationBranch
        '
        Me.txtOrganizationBranch.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrganizationBranch.Location = New System.Drawing.Point(8, 104)
        Me.txtOrganizationBranch.MaxLength = 100
        Me.txtOrganizationBranch.Name = "txtOrganizationBranch"
        Me.txtOrganizationBranch.Size = New System.Drawing.Size(632, 20)
        Me.txtOrganizationBranch.TabIndex = 5
        Me.txtOrganizationBranch.Text = ""
        '
        'lblOrganizationBranch
        '
        Me.lblOrganizationBranch.Location = New System.Drawing.Point(8, 88)
        Me.lblOrganizationBranch.Name = "lblOrganizationBranch"
        Me.lblOrganizationBranch.Size = New System.Drawing.Size(104, 16)
        Me.lblOrganizationBranch.TabIndex = 152
        Me.lblOrganizationBranch.Text = "Branch / Division"
        '
        'tabImage
        '
        Me.tabImage.Controls.Add(Me.chkLetterHeadImage)
        Me.tabImage.Controls.Add(Me.infToBeOverride)
        Me.tabImage.Controls.Add(Me.gbxUpdateImage)
        Me.tabImage.Controls.Add(Me.lblAccreditor)
        Me.tabImage.Controls.Add(Me.picCertificationBody)
        Me.tabImage.Controls.Add(Me.picAccreditor)
        Me.tabImage.Controls.Add(Me.lblCertificationBody)
        Me.tabImage.Controls.Add(Me.lblTradeMark)
        Me.tabImage.Controls.Add(Me.picTradeMark)
        Me.tabImage.Controls.Add(Me.picLogo)
        Me.tabImage.Controls.Add(Me.lblLogo)
        Me.tabImage.Controls.Add(Me.picArtisticName)
        Me.tabImage.Controls.Add(Me.lblArtisticName)
        Me.tabImage.Controls.Add(Me.nudAccreditorHeight)
        Me.tabImage.Controls.Add(Me.nudAccreditorWidth)
        Me.tabImage.Controls.Add(Me.nudArtisticNameHeight)
        Me.tabImage.Controls.Add(Me.nudArtisticNameWidth)
        Me.tabImage.Controls.Add(Me.nudLogoHeight)
        Me.tabImage.Controls.Add(Me.nudLogoWidth)
        Me.tabImage.Controls.Add(Me.lblHeight)
        Me.tabImage.Controls.Add(Me.lblWidth)
        Me.tabImage.Controls.Add(Me.lblAccreditor01)
        Me.tabImage.Controls.Add(Me.ArtisticName01)
        Me.tabImage.Controls.Add(Me.lblLogo01)
        Me.tabImage.Controls.Add(Me.nudCertificationBodyHeight)
        Me.tabImage.Controls.Add(Me.nudCertificationBodyWidth)
        Me.tabImage.Controls.Add(Me.lblTradeMark01)
        Me.tabImage.Controls.Add(Me.lblCertificationBody01)
        Me.tabImage.Controls.Add(Me.nudTradeMarkHeight)
        Me.tabImage.Controls.Add(Me.nudTradeMarkWidth)
        Me.tabImage.Controls.Add(Me.lblUnit)
        Me.tabImage.Location = New System.Drawing.Point(4, 22)
        Me.tabImage.Name = "tabImage"
        Me.tabImage.Size = New System.Drawing.Size(648, 478)
        Me.tabImage.TabIndex = 1
        Me.tabImage.Text = "Image"
        '
        'chkLetterHeadImage
        '
        Me.chkLetterHeadImage.Location = New System.Drawing.Point(448, 448)
        Me.chkLetterHeadImage.Name = "chkLetterHeadImage"
        Me.chkLetterHeadImage.Size = New System.Drawing.Size(184, 16)
        Me.chkLetterHeadImage.TabIndex = 204
        Me.chkLetterHeadImage.Text = "Use Letterhead image"
        '
        'infToBeOverride
        '
        Me.infToBeOverride.Location = New System.Drawing.Point(16, 456)
        Me.infToBeOverride.Name = "infToBeOverride"
        Me.infToBeOverride.Size = New System.Drawing.Size(296, 16)
        Me.infToBeOverride.TabIndex = 203
        Me.infToBeOverride.Text = "Setting can be overrided by Report Configuration."
        '
        'gbxUpdateImage
        '
        Me.gbxUpdateImage.Controls.Add(Me.infSelectImage)
        Me.gbxUpdateImage.Controls.Add(Me.btnLoadImage)
        Me.gbxUpdateImage.Controls.Add(Me.btnClearImage)
        Me.gbxUpdateImage.Enabled = False
        Me.gbxUpdateImage.Location = New System.Drawing.Point(448, 320)
        Me.gbxUpdateImage.Name = "gbxUpdateImage"
        Me.gbxUpdateImage.Size = New System.Drawing.Size(184, 120)
        Me.gbxUpdateImage.TabIndex = 10
        Me.gbxUpdateImage.TabStop = False
        Me.gbxUpdateImage.Text = "Update Image"
        '
        'infSelectImage
        '
        Me.infSelectImage.Location = New System.Drawing.Point(8, 16)
        Me.infSelectImage.Name = "infSelectImage"
        Me.infSelectImage.Size = New System.Drawing.Size(168, 56)
        Me.infSelectImage.TabIndex = 174
        Me.infSelectImage.Text = "*Click once on the picture box,  then press 'Clear Image' or 'Load Image' button accordingly."
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Location = New System.Drawing.Point(8, 88)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(80, 24)
        Me.btnLoadImage.TabIndex = 0
        Me.btnLoadImage.Text = "Load Image"
        '
        'btnClearImage
        '
        Me.btnClearImage.Location = New System.Drawing.Point(96, 88)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(80, 24)
        Me.btnClearImage.TabIndex = 1
        Me.btnClearImage.Text = "Clear Image"
        '
        'nudAccreditorHeight
        '
        Me.nudAccreditorHeight.AllowZero = True
        Me.nudAccreditorHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccreditorHeight.DecimalPlaces = 1
        Me.nudAccreditorHeight.Enabled = False
        Me.nudAccreditorHeight.Location = New System.Drawing.Point(200, 376)
        Me.nudAccreditorHeight.Mandatory = False
        Me.nudAccreditorHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudAccreditorHeight.Name = "nudAccreditorHeight"
        Me.nudAccreditorHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudAccreditorHeight.TabIndex = 5
        Me.nudAccreditorHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccreditorHeight.ThousandsSeparator = True
        '
        'nudAccreditorWidth
        '
        Me.nudAccreditorWidth.AllowZero = True
        Me.nudAccreditorWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudAccreditorWidth.DecimalPlaces = 1
        Me.nudAccreditorWidth.Enabled = False
        Me.nudAccreditorWidth.Location = New System.Drawing.Point(128, 376)
        Me.nudAccreditorWidth.Mandatory = False
        Me.nudAccreditorWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudAccreditorWidth.Name = "nudAccreditorWidth"
        Me.nudAccreditorWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudAccreditorWidth.TabIndex = 4
        Me.nudAccreditorWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudAccreditorWidth.ThousandsSeparator = True
        '
        'nudArtisticNameHeight
        '
        Me.nudArtisticNameHeight.AllowZero = True
        Me.nudArtisticNameHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudArtisticNameHeight.DecimalPlaces = 1
        Me.nudArtisticNameHeight.Enabled = False
        Me.nudArtisticNameHeight.Location = New System.Drawing.Point(200, 352)
        Me.nudArtisticNameHeight.Mandatory = False
        Me.nudArtisticNameHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudArtisticNameHeight.Name = "nudArtisticNameHeight"
        Me.nudArtisticNameHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudArtisticNameHeight.TabIndex = 3
        Me.nudArtisticNameHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudArtisticNameHeight.ThousandsSeparator = True
        '
        'nudArtisticNameWidth
        '
        Me.nudArtisticNameWidth.AllowZero = True
        Me.nudArtisticNameWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudArtisticNameWidth.DecimalPlaces = 1
        Me.nudArtisticNameWidth.Enabled = False
        Me.nudArtisticNameWidth.Location = New System.Drawing.Point(128, 352)
        Me.nudArtisticNameWidth.Mandatory = False
        Me.nudArtisticNameWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudArtisticNameWidth.Name = "nudArtisticNameWidth"
        Me.nudArtisticNameWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudArtisticNameWidth.TabIndex = 2
        Me.nudArtisticNameWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudArtisticNameWidth.ThousandsSeparator = True
        '
        'nudLogoHeight
        '
        Me.nudLogoHeight.AllowZero = True
        Me.nudLogoHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudLogoHeight.DecimalPlaces = 1
        Me.nudLogoHeight.Enabled = False
        Me.nudLogoHeight.Location = New System.Drawing.Point(200, 328)
        Me.nudLogoHeight.Mandatory = False
        Me.nudLogoHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLogoHeight.Name = "nudLogoHeight"
        Me.nudLogoHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudLogoHeight.TabIndex = 1
        Me.nudLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLogoHeight.ThousandsSeparator = True
        '
        'nudLogoWidth
        '
        Me.nudLogoWidth.AllowZero = True
        Me.nudLogoWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudLogoWidth.DecimalPlaces = 1
        Me.nudLogoWidth.Enabled = False
        Me.nudLogoWidth.Location = New System.Drawing.Point(128, 328)
        Me.nudLogoWidth.Mandatory = False
        Me.nudLogoWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudLogoWidth.Name = "nudLogoWidth"
        Me.nudLogoWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudLogoWidth.TabIndex = 0
        Me.nudLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLogoWidth.ThousandsSeparator = True
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(208, 312)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(40, 16)
        Me.lblHeight.TabIndex = 173
        Me.lblHeight.Text = "Height"
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(136, 312)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(40, 16)
        Me.lblWidth.TabIndex = 172
        Me.lblWidth.Text = "Width"
        '
        'lblAccreditor01
        '
        Me.lblAccreditor01.Location = New System.Drawing.Point(16, 376)
        Me.lblAccreditor01.Name = "lblAccreditor01"
        Me.lblAccreditor01.Size = New System.Drawing.Size(112, 16)
        Me.lblAccreditor01.TabIndex = 169
        Me.lblAccreditor01.Text = "Accreditor"
        '
        'ArtisticName01
        '
        Me.ArtisticName01.Location = New System.Drawing.Point(16, 352)
        Me.ArtisticName01.Name = "ArtisticName01"
        Me.ArtisticName01.Size = New System.Drawing.Size(112, 16)
        Me.ArtisticName01.TabIndex = 168
        Me.ArtisticName01.Text = "Artistic Name"
        '
        'lblLogo01
        '
        Me.lblLogo01.Location = New System.Drawing.Point(16, 328)
        Me.lblLogo01.Name = "lblLogo01"
        Me.lblLogo01.Size = New System.Drawing.Size(112, 16)
        Me.lblLogo01.TabIndex = 167
        Me.lblLogo01.Text = "Logo"
        '
        'nudCertificationBodyHeight
        '
        Me.nudCertificationBodyHeight.AllowZero = True
        Me.nudCertificationBodyHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudCertificationBodyHeight.DecimalPlaces = 1
        Me.nudCertificationBodyHeight.Enabled = False
        Me.nudCertificationBodyHeight.Location = New System.Drawing.Point(200, 400)
        Me.nudCertificationBodyHeight.Mandatory = False
        Me.nudCertificationBodyHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudCertificationBodyHeight.Name = "nudCertificationBodyHeight"
        Me.nudCertificationBodyHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudCertificationBodyHeight.TabIndex = 7
        Me.nudCertificationBodyHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCertificationBodyHeight.ThousandsSeparator = True
        '
        'nudCertificationBodyWidth
        '
        Me.nudCertificationBodyWidth.AllowZero = True
        Me.nudCertificationBodyWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudCertificationBodyWidth.DecimalPlaces = 1
        Me.nudCertificationBodyWidth.Enabled = False
        Me.nudCertificationBodyWidth.Location = New System.Drawing.Point(128, 400)
        Me.nudCertificationBodyWidth.Mandatory = False
        Me.nudCertificationBodyWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudCertificationBodyWidth.Name = "nudCertificationBodyWidth"
        Me.nudCertificationBodyWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudCertificationBodyWidth.TabIndex = 6
        Me.nudCertificationBodyWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudCertificationBodyWidth.ThousandsSeparator = True
        '
        'lblTradeMark01
        '
        Me.lblTradeMark01.Location = New System.Drawing.Point(16, 424)
        Me.lblTradeMark01.Name = "lblTradeMark01"
        Me.lblTradeMark01.Size = New System.Drawing.Size(112, 16)
        Me.lblTradeMark01.TabIndex = 171
        Me.lblTradeMark01.Text = "Trade Mark"
        '
        'lblCertificationBody01
        '
        Me.lblCertificationBody01.Location = New System.Drawing.Point(16, 400)
        Me.lblCertificationBody01.Name = "lblCertificationBody01"
        Me.lblCertificationBody01.Size = New System.Drawing.Size(112, 16)
        Me.lblCertificationBody01.TabIndex = 170
        Me.lblCertificationBody01.Text = "Certification Body"
        '
        'nudTradeMarkHeight
        '
        Me.nudTradeMarkHeight.AllowZero = True
        Me.nudTradeMarkHeight.BackColor = System.Drawing.SystemColors.Window
        Me.nudTradeMarkHeight.DecimalPlaces = 1
        Me.nudTradeMarkHeight.Enabled = False
        Me.nudTradeMarkHeight.Location = New System.Drawing.Point(200, 424)
        Me.nudTradeMarkHeight.Mandatory = False
        Me.nudTradeMarkHeight.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTradeMarkHeight.Name = "nudTradeMarkHeight"
        Me.nudTradeMarkHeight.Size = New System.Drawing.Size(56, 20)
        Me.nudTradeMarkHeight.TabIndex = 9
        Me.nudTradeMarkHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTradeMarkHeight.ThousandsSeparator = True
        '
        'nudTradeMarkWidth
        '
        Me.nudTradeMarkWidth.AllowZero = True
        Me.nudTradeMarkWidth.BackColor = System.Drawing.SystemColors.Window
        Me.nudTradeMarkWidth.DecimalPlaces = 1
        Me.nudTradeMarkWidth.Enabled = False
        Me.nudTradeMarkWidth.Location = New System.Drawing.Point(128, 424)
        Me.nudTradeMarkWidth.Mandatory = False
        Me.nudTradeMarkWidth.Maximum = New Decimal(New Integer() {550, 0, 0, 0})
        Me.nudTradeMarkWidth.Name = "nudTradeMarkWidth"
        Me.nudTradeMarkWidth.Size = New System.Drawing.Size(56, 20)
        Me.nudTradeMarkWidth.TabIndex = 8
        Me.nudTradeMarkWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTradeMarkWidth.ThousandsSeparator = True
        '
        'lblUnit
        '
        Me.lblUnit.Location = New System.Drawing.Point(304, 424)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(56, 16)
        Me.lblUnit.TabIndex = 202
        Me.lblUnit.Text = "Unit (mm)"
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
        'lnkTutorial
        '
        Me.lnkTutorial.Location = New System.Drawing.Point(8, 520)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 84
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'lnkSubmitDirectory
        '
        Me.lnkSubmitDirectory.Location = New System.Drawing.Point(112, 520)
        Me.lnkSubmitDirectory.Name = "lnkSubmitDirectory"
        Me.lnkSubmitDirectory.Size = New System.Drawing.Size(208, 16)
        Me.lnkSubmitDirectory.TabIndex = 85
        Me.lnkSubmitDirectory.TabStop = True
        Me.lnkSubmitDirectory.Text = "Submit Website To Free Web Directory"
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(416, 512)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.TabIndex = 86
        Me.btnRegister.Text = "Register"
        Me.btnRegister.Visible = False
        '
        'frmOrganizationInformation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(664, 542)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.lnkSubmitDirectory)
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.tbcOrganization)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmOrganizationInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Organization Information"
        Me.tbcOrganization.ResumeLayout(False)
        Me.tabDetail.ResumeLayout(False)
        Me.tabImage.ResumeLayout(False)
        Me.gbxUpdateImage.ResumeLayout(False)
        CType(Me.nudAccreditorHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAccreditorWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudArtisticNameHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudArtisticNameWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCertificationBodyHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCertificationBodyWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTradeMarkHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTradeMarkWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
