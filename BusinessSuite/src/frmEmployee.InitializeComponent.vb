Partial Public Class frmEmployee
    Inherits Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEmployee))
        Me.tbcEmployee = New System.Windows.Forms.TabControl
        Me.tabParticular = New System.Windows.Forms.TabPage
        Me.btnEditGenderName = New System.Windows.Forms.Button
        Me.btnEditSaluteName = New System.Windows.Forms.Button
        Me.lblGivenName = New System.Windows.Forms.Label
        Me.txtGivenName = New System.Windows.Forms.TextBox
        Me.lblSaluteName = New System.Windows.Forms.Label
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.fcbSaluteName = New EagleControlLibrary.FieldComboBox
        Me.lblSurname = New System.Windows.Forms.Label
        Me.lblGender = New System.Windows.Forms.Label
        Me.fcbGenderName = New EagleControlLibrary.FieldComboBox
        Me.lblDateLeft = New System.Windows.Forms.Label
        Me.dteDateLeft = New System.Windows.Forms.DateTimePicker
        Me.lblDateJoin = New System.Windows.Forms.Label
        Me.lblDateBirth = New System.Windows.Forms.Label
        Me.dteDateJoin = New System.Windows.Forms.DateTimePicker
        Me.dteDateBirth = New System.Windows.Forms.DateTimePicker
        Me.txtIdentityNo = New System.Windows.Forms.TextBox
        Me.lblIdentityNo = New System.Windows.Forms.Label
        Me.lblEmployeeNo = New System.Windows.Forms.Label
        Me.txtEmployeeNo = New System.Windows.Forms.TextBox
        Me.txtFullName = New System.Windows.Forms.TextBox
        Me.lblFullName = New System.Windows.Forms.Label
        Me.chkDisconEmployee = New System.Windows.Forms.CheckBox
        Me.lblEmployeeNote = New System.Windows.Forms.Label
        Me.txtEmployeeNote = New System.Windows.Forms.TextBox
        Me.lblEmployeePhoto = New System.Windows.Forms.Label
        Me.picSignature = New System.Windows.Forms.PictureBox
        Me.lblSignature = New System.Windows.Forms.Label
        Me.picEmployeePhoto = New System.Windows.Forms.PictureBox
        Me.btnLoadImage = New System.Windows.Forms.Button
        Me.btnClearImage = New System.Windows.Forms.Button
        Me.infSelectImage = New System.Windows.Forms.Label
        Me.tabCommunication = New System.Windows.Forms.TabPage
        Me.lblAddressFormat = New System.Windows.Forms.Label
        Me.afbAddressFormat = New RalleTro.AddressFormatComboBox
        Me.btnEditCityName = New System.Windows.Forms.Button
        Me.btnEditStateName = New System.Windows.Forms.Button
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
        Me.txtPostalCode = New System.Windows.Forms.TextBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.lblStateName = New System.Windows.Forms.Label
        Me.lblPlace = New System.Windows.Forms.Label
        Me.lblPostalCode = New System.Windows.Forms.Label
        Me.lblCityName = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.btnEditCountryName = New System.Windows.Forms.Button
        Me.txtWebSite = New System.Windows.Forms.TextBox
        Me.lblWebSite = New System.Windows.Forms.Label
        Me.txtHandphone = New System.Windows.Forms.TextBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblHandPhone = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.lblFaxNo = New System.Windows.Forms.Label
        Me.lblContactPerson = New System.Windows.Forms.Label
        Me.lblEmergencyContact = New System.Windows.Forms.Label
        Me.txtContactPerson = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtEmergencyContact = New System.Windows.Forms.TextBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.gbxView = New System.Windows.Forms.GroupBox
        Me.radLocation = New System.Windows.Forms.RadioButton
        Me.radContact = New System.Windows.Forms.RadioButton
        Me.radParticular = New System.Windows.Forms.RadioButton
        Me.chkShowDisconEmployee = New System.Windows.Forms.CheckBox
        Me.lblSearchCountry = New System.Windows.Forms.Label
        Me.fcbSearchCountryName = New EagleControlLibrary.FieldComboBox
        Me.lblSearchFullName = New System.Windows.Forms.Label
        Me.txtSearchFullName = New System.Windows.Forms.TextBox
        Me.grdEmployee = New EagleControlLibrary.EmployeeGrid
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPosition = New System.Windows.Forms.Button
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        Me.tbcEmployee.SuspendLayout()
        Me.tabParticular.SuspendLayout()
        Me.tabCommunication.SuspendLayout()
        Me.gbxView.SuspendLayout()
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcEmployee
        '
        Me.tbcEmployee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcEmployee.Controls.Add(Me.tabParticular)
        Me.tbcEmployee.Controls.Add(Me.tabCommunication)
        Me.tbcEmployee.Location = New System.Drawing.Point(0, 336)
        Me.tbcEmployee.Name = "tbcEmployee"
        Me.tbcEmployee.SelectedIndex = 0
        Me.tbcEmployee.Size = New System.Drawing.Size(1008, 216)
        Me.tbcEmployee.TabIndex = 3
        '
        'tabParticular
        '
        Me.tabParticular.Controls.Add(Me.btnEditGenderName)
        Me.tabParticular.Controls.Add(Me.btnEditSaluteName)
        Me.tabParticular.Controls.Add(Me.lblGivenName)
        Me.tabParticular.Controls.Add(Me.txtGivenName)
        Me.tabParticular.Controls.Add(Me.lblSaluteName)
        Me.tabParticular.Controls.Add(Me.txtSurname)
        Me.tabParticular.Controls.Add(Me.fcbSaluteName)
        Me.tabParticular.Controls.Add(Me.lblSurname)
        Me.tabParticular.Controls.Add(Me.lblGender)
        Me.tabParticular.Controls.Add(Me.fcbGenderName)
        Me.tabParticular.Controls.Add(Me.lblDateLeft)
        Me.tabParticular.Controls.Add(Me.dteDateLeft)
        Me.tabParticular.Controls.Add(Me.lblDateJoin)
        Me.tabParticular.Controls.Add(Me.lblDateBirth)
        Me.tabParticular.Controls.Add(Me.dteDateJoin)
        Me.tabParticular.Controls.Add(Me.dteDateBirth)
        Me.tabParticular.Controls.Add(Me.txtIdentityNo)
        Me.tabParticular.Controls.Add(Me.lblIdentityNo)
        Me.tabParticular.Controls.Add(Me.lblEmployeeNo)
        Me.tabParticular.Controls.Add(Me.txtEmployeeNo)
        Me.tabParticular.Controls.Add(Me.txtFullName)
        Me.tabParticular.Controls.Add(Me.lblFullName)
        Me.tabParticular.Controls.Add(Me.chkDisconEmployee)
        Me.tabParticular.Controls.Add(Me.lblEmployeeNote)
        Me.tabParticular.Controls.Add(Me.txtEmployeeNote)
        Me.tabParticular.Controls.Add(Me.lblEmployeePhoto)
        Me.tabParticular.Controls.Add(Me.picSignature)
        Me.tabParticular.Controls.Add(Me.lblSignature)
        Me.tabParticular.Controls.Add(Me.picEmployeePhoto)
        Me.tabParticular.Controls.Add(Me.btnLoadImage)
        Me.tabParticular.Controls.Add(Me.btnClearImage)
        Me.tabParticular.Controls.Add(Me.infSelectImage)
        Me.tabParticular.Location = New System.Drawing.Point(4, 22)
        Me.tabParticular.Name = "tabParticular"
        Me.tabParticular.Size = New System.Drawing.Size(1000, 190)
        Me.tabParticular.TabIndex = 0
        Me.tabParticular.Text = "Particular"
        '
        'btnEditGenderName
        '
        Me.btnEditGenderName.Location = New System.Drawing.Point(312, 144)
        Me.btnEditGenderName.Name = "btnEditGenderName"
        Me.btnEditGenderName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditGenderName.TabIndex = 9
        Me.btnEditGenderName.TabStop = False
        Me.btnEditGenderName.Text = "Edit..."
        '
        'btnEditSaluteName
        '
        Me.btnEditSaluteName.Location = New System.Drawing.Point(136, 144)
        Me.btnEditSaluteName.Name = "btnEditSaluteName"
        Me.btnEditSaluteName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditSaluteName.TabIndex = 7
        Me.btnEditSaluteName.TabStop = False
        Me.btnEditSaluteName.Text = "Edit..."
        '
        'lblGivenName
        '
        Me.lblGivenName.Location = New System.Drawing.Point(8, 88)
        Me.lblGivenName.Name = "lblGivenName"
        Me.lblGivenName.Size = New System.Drawing.Size(168, 16)
        Me.lblGivenName.TabIndex = 58
        Me.lblGivenName.Text = "Given Name"
        '
        'txtGivenName
        '
        Me.txtGivenName.BackColor = System.Drawing.SystemColors.Window
        Me.txtGivenName.Location = New System.Drawing.Point(8, 104)
        Me.txtGivenName.MaxLength = 100
        Me.txtGivenName.Name = "txtGivenName"
        Me.txtGivenName.Size = New System.Drawing.Size(168, 20)
        Me.txtGivenName.TabIndex = 4
        Me.txtGivenName.Text = ""
        '
        'lblSaluteName
        '
        Me.lblSaluteName.Location = New System.Drawing.Point(8, 128)
        Me.lblSaluteName.Name = "lblSaluteName"
        Me.lblSaluteName.Size = New System.Drawing.Size(128, 16)
        Me.lblSaluteName.TabIndex = 47
        Me.lblSaluteName.Text = "Title"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(184, 104)
        Me.txtSurname.MaxLength = 100
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(168, 20)
        Me.txtSurname.TabIndex = 5
        Me.txtSurname.Text = ""
        '
        'fcbSaluteName
        '
        Me.fcbSaluteName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbSaluteName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSaluteName.DisplayMember = "SaluteName"
        Me.fcbSaluteName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbSaluteName.Location = New System.Drawing.Point(8, 144)
        Me.fcbSaluteName.Mandatory = False
        Me.fcbSaluteName.MaxDropDownItems = 20
        Me.fcbSaluteName.MaxLength = 15
        Me.fcbSaluteName.Name = "fcbSaluteName"
        Me.fcbSaluteName.Size = New System.Drawing.Size(128, 21)
        Me.fcbSaluteName.TabIndex = 6
        Me.fcbSaluteName.ValueMember = "SaluteID"
        Me.fcbSaluteName.Word = Nothing
        '
        'lblSurname
        '
        Me.lblSurname.Location = New System.Drawing.Point(184, 88)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Size = New System.Drawing.Size(168, 16)
        Me.lblSurname.TabIndex = 44
        Me.lblSurname.Text = "Surname"
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(184, 128)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(128, 16)
        Me.lblGender.TabIndex = 43
        Me.lblGender.Text = "Gender"
        '
        'fcbGenderName
        '
        Me.fcbGenderName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbGenderName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbGenderName.DisplayMember = "GenderName"
        Me.fcbGenderName.ForeColor = System.Drawing.Color.Blue
        Me.fcbGenderName.Location = New System.Drawing.Point(184, 144)
        Me.fcbGenderName.Mandatory = False
        Me.fcbGenderName.MaxDropDownItems = 20
        Me.fcbGenderName.MaxLength = 15
        Me.fcbGenderName.Name = "fcbGenderName"
        Me.fcbGenderName.Size = New System.Drawing.Size(128, 21)
        Me.fcbGenderName.TabIndex = 8
        Me.fcbGenderName.ValueMember = "GenderID"
        Me.fcbGenderName.Word = Nothing
        '
        'lblDateLeft
        '
        Me.lblDateLeft.Location = New System.Drawing.Point(568, 8)
        Me.lblDateLeft.Name = "lblDateLeft"
        Me.lblDateLeft.Size = New System.Drawing.Size(88, 16)
        Me.lblDateLeft.TabIndex = 41
        Me.lblDateLeft.Text = "Date Left"
        '
        'dteDateLeft
        '
        Me.dteDateLeft.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateLeft.Location = New System.Drawing.Point(568, 24)
        Me.dteDateLeft.MaxDate = New Date(2133, 12, 31, 0, 0, 0, 0)
        Me.dteDateLeft.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateLeft.Name = "dteDateLeft"
        Me.dteDateLeft.Size = New System.Drawing.Size(88, 20)
        Me.dteDateLeft.TabIndex = 12
        '
        'lblDateJoin
        '
        Me.lblDateJoin.Location = New System.Drawing.Point(464, 8)
        Me.lblDateJoin.Name = "lblDateJoin"
        Me.lblDateJoin.Size = New System.Drawing.Size(88, 16)
        Me.lblDateJoin.TabIndex = 39
        Me.lblDateJoin.Text = "Date Join"
        '
        'lblDateBirth
        '
        Me.lblDateBirth.Location = New System.Drawing.Point(360, 8)
        Me.lblDateBirth.Name = "lblDateBirth"
        Me.lblDateBirth.Size = New System.Drawing.Size(88, 16)
        Me.lblDateBirth.TabIndex = 38
        Me.lblDateBirth.Text = "Date Birth"
        '
        'dteDateJoin
        '
        Me.dteDateJoin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateJoin.Location = New System.Drawing.Point(464, 24)
        Me.dteDateJoin.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateJoin.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateJoin.Name = "dteDateJoin"
        Me.dteDateJoin.Size = New System.Drawing.Size(88, 20)
        Me.dteDateJoin.TabIndex = 11
        '
        'dteDateBirth
        '
        Me.dteDateBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateBirth.Location = New System.Drawing.Point(360, 24)
        Me.dteDateBirth.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateBirth.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateBirth.Name = "dteDateBirth"
        Me.dteDateBirth.Size = New System.Drawing.Size(88, 20)
        Me.dteDateBirth.TabIndex = 10
        '
        'txtIdentityNo
        '
        Me.txtIdentityNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtIdentityNo.Location = New System.Drawing.Point(120, 24)
        Me.txtIdentityNo.MaxLength = 30
        Me.txtIdentityNo.Name = "txtIdentityNo"
        Me.txtIdentityNo.Size = New System.Drawing.Size(144, 20)
        Me.txtIdentityNo.TabIndex = 1
        Me.txtIdentityNo.Text = ""
        '
        'lblIdentityNo
        '
        Me.lblIdentityNo.Location = New System.Drawing.Point(120, 8)
        Me.lblIdentityNo.Name = "lblIdentityNo"
        Me.lblIdentityNo.Size = New System.Drawing.Size(144, 16)
        Me.lblIdentityNo.TabIndex = 34
        Me.lblIdentityNo.Text = "Identity No"
        '
        'lblEmployeeNo
        '
        Me.lblEmployeeNo.Location = New System.Drawing.Point(8, 8)
        Me.lblEmployeeNo.Name = "lblEmployeeNo"
        Me.lblEmployeeNo.Size = New System.Drawing.Size(104, 16)
        Me.lblEmployeeNo.TabIndex = 6
        Me.lblEmployeeNo.Text = "Employee No"
        '
        'txtEmployeeNo
        '
        Me.txtEmployeeNo.Location = New System.Drawing.Point(8, 24)
        Me.txtEmployeeNo.MaxLength = 15
        Me.txtEmployeeNo.Name = "txtEmployeeNo"
        Me.txtEmployeeNo.Size = New System.Drawing.Size(104, 20)
        Me.txtEmployeeNo.TabIndex = 0
        Me.txtEmployeeNo.Text = ""
        '
        'txtFullName
        '
        Me.txtFullName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFullName.Location = New System.Drawing.Point(8, 64)
        Me.txtFullName.MaxLength = 100
        Me.txtFullName.Multiline = True
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(344, 20)
        Me.txtFullName.TabIndex = 3
        Me.txtFullName.Text = ""
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(8, 48)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Size = New System.Drawing.Size(344, 16)
        Me.lblFullName.TabIndex = 7
        Me.lblFullName.Text = "Full Name"
        '
        'chkDisconEmployee
        '
        Me.chkDisconEmployee.Location = New System.Drawing.Point(272, 24)
        Me.chkDisconEmployee.Name = "chkDisconEmployee"
        Me.chkDisconEmployee.Size = New System.Drawing.Size(72, 16)
        Me.chkDisconEmployee.TabIndex = 2
        Me.chkDisconEmployee.TabStop = False
        Me.chkDisconEmployee.Text = "Left"
        '
        'lblEmployeeNote
        '
        Me.lblEmployeeNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmployeeNote.Location = New System.Drawing.Point(360, 48)
        Me.lblEmployeeNote.Name = "lblEmployeeNote"
        Me.lblEmployeeNote.Size = New System.Drawing.Size(296, 16)
        Me.lblEmployeeNote.TabIndex = 9
        Me.lblEmployeeNote.Text = "Note"
        '
        'txtEmployeeNote
        '
        Me.txtEmployeeNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmployeeNote.Location = New System.Drawing.Point(360, 64)
        Me.txtEmployeeNote.MaxLength = 1000
        Me.txtEmployeeNote.Multiline = True
        Me.txtEmployeeNote.Name = "txtEmployeeNote"
        Me.txtEmployeeNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmployeeNote.Size = New System.Drawing.Size(296, 56)
        Me.txtEmployeeNote.TabIndex = 13
        Me.txtEmployeeNote.Text = ""
        '
        'lblEmployeePhoto
        '
        Me.lblEmployeePhoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmployeePhoto.Location = New System.Drawing.Point(664, 8)
        Me.lblEmployeePhoto.Name = "lblEmployeePhoto"
        Me.lblEmployeePhoto.Size = New System.Drawing.Size(120, 16)
        Me.lblEmployeePhoto.TabIndex = 171
        Me.lblEmployeePhoto.Text = "Employee Photo"
        '
        'picSignature
        '
        Me.picSignature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSignature.BackColor = System.Drawing.SystemColors.Window
        Me.picSignature.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSignature.Image = CType(resources.GetObject("picSignature.Image"), System.Drawing.Image)
        Me.picSignature.Location = New System.Drawing.Point(792, 24)
        Me.picSignature.Name = "picSignature"
        Me.picSignature.Size = New System.Drawing.Size(200, 160)
        Me.picSignature.TabIndex = 107
        Me.picSignature.TabStop = False
        '
        'lblSignature
        '
        Me.lblSignature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSignature.Location = New System.Drawing.Point(792, 8)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(200, 16)
        Me.lblSignature.TabIndex = 108
        Me.lblSignature.Text = "Signature"
        '
        'picEmployeePhoto
        '
        Me.picEmployeePhoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picEmployeePhoto.BackColor = System.Drawing.SystemColors.Window
        Me.picEmployeePhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picEmployeePhoto.Image = CType(resources.GetObject("picEmployeePhoto.Image"), System.Drawing.Image)
        Me.picEmployeePhoto.Location = New System.Drawing.Point(664, 24)
        Me.picEmployeePhoto.Name = "picEmployeePhoto"
        Me.picEmployeePhoto.Size = New System.Drawing.Size(120, 160)
        Me.picEmployeePhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEmployeePhoto.TabIndex = 106
        Me.picEmployeePhoto.TabStop = False
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadImage.Location = New System.Drawing.Point(576, 128)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(80, 24)
        Me.btnLoadImage.TabIndex = 14
        Me.btnLoadImage.Text = "Load Image"
        '
        'btnClearImage
        '
        Me.btnClearImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearImage.Location = New System.Drawing.Point(576, 160)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(80, 24)
        Me.btnClearImage.TabIndex = 15
        Me.btnClearImage.Text = "Clear Image"
        '
        'infSelectImage
        '
        Me.infSelectImage.Location = New System.Drawing.Point(376, 128)
        Me.infSelectImage.Name = "infSelectImage"
        Me.infSelectImage.Size = New System.Drawing.Size(192, 48)
        Me.infSelectImage.TabIndex = 175
        Me.infSelectImage.Text = "*Click once on the picture box,  then press 'Clear Image' or 'Load Image' button " + _
            "accordingly."
        '
        'tabCommunication
        '
        Me.tabCommunication.Controls.Add(Me.lblAddressFormat)
        Me.tabCommunication.Controls.Add(Me.afbAddressFormat)
        Me.tabCommunication.Controls.Add(Me.btnEditCityName)
        Me.tabCommunication.Controls.Add(Me.btnEditStateName)
        Me.tabCommunication.Controls.Add(Me.fcbCityName)
        Me.tabCommunication.Controls.Add(Me.fcbStateName)
        Me.tabCommunication.Controls.Add(Me.fcbCountryName)
        Me.tabCommunication.Controls.Add(Me.txtPostalCode)
        Me.tabCommunication.Controls.Add(Me.lblCountryName)
        Me.tabCommunication.Controls.Add(Me.lblStateName)
        Me.tabCommunication.Controls.Add(Me.lblPlace)
        Me.tabCommunication.Controls.Add(Me.lblPostalCode)
        Me.tabCommunication.Controls.Add(Me.lblCityName)
        Me.tabCommunication.Controls.Add(Me.txtPlace)
        Me.tabCommunication.Controls.Add(Me.btnEditCountryName)
        Me.tabCommunication.Controls.Add(Me.txtWebSite)
        Me.tabCommunication.Controls.Add(Me.lblWebSite)
        Me.tabCommunication.Controls.Add(Me.txtHandphone)
        Me.tabCommunication.Controls.Add(Me.lblPhoneNo)
        Me.tabCommunication.Controls.Add(Me.txtPhoneNo)
        Me.tabCommunication.Controls.Add(Me.lblHandPhone)
        Me.tabCommunication.Controls.Add(Me.txtEmail)
        Me.tabCommunication.Controls.Add(Me.txtFaxNo)
        Me.tabCommunication.Controls.Add(Me.lblFaxNo)
        Me.tabCommunication.Controls.Add(Me.lblContactPerson)
        Me.tabCommunication.Controls.Add(Me.lblEmergencyContact)
        Me.tabCommunication.Controls.Add(Me.txtContactPerson)
        Me.tabCommunication.Controls.Add(Me.lblEmail)
        Me.tabCommunication.Controls.Add(Me.txtEmergencyContact)
        Me.tabCommunication.Location = New System.Drawing.Point(4, 22)
        Me.tabCommunication.Name = "tabCommunication"
        Me.tabCommunication.Size = New System.Drawing.Size(1000, 190)
        Me.tabCommunication.TabIndex = 1
        Me.tabCommunication.Text = "Communication"
        Me.tabCommunication.Visible = False
        '
        'lblAddressFormat
        '
        Me.lblAddressFormat.Location = New System.Drawing.Point(256, 48)
        Me.lblAddressFormat.Name = "lblAddressFormat"
        Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
        Me.lblAddressFormat.TabIndex = 220
        Me.lblAddressFormat.Text = "Format"
        '
        'afbAddressFormat
        '
        Me.afbAddressFormat.AllowEdit = False
        Me.afbAddressFormat.ForeColor = System.Drawing.Color.Blue
        Me.afbAddressFormat.Location = New System.Drawing.Point(256, 64)
        Me.afbAddressFormat.Name = "afbAddressFormat"
        Me.afbAddressFormat.Size = New System.Drawing.Size(80, 21)
        Me.afbAddressFormat.TabIndex = 2
        Me.afbAddressFormat.TabStop = False
        '
        'btnEditCityName
        '
        Me.btnEditCityName.Location = New System.Drawing.Point(296, 104)
        Me.btnEditCityName.Name = "btnEditCityName"
        Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCityName.TabIndex = 4
        Me.btnEditCityName.TabStop = False
        Me.btnEditCityName.Text = "Edit..."
        '
        'btnEditStateName
        '
        Me.btnEditStateName.Location = New System.Drawing.Point(296, 144)
        Me.btnEditStateName.Name = "btnEditStateName"
        Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditStateName.TabIndex = 6
        Me.btnEditStateName.TabStop = False
        Me.btnEditStateName.Text = "Edit..."
        '
        'fcbCityName
        '
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCityName.DisplayMember = "CityName"
        Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCityName.Location = New System.Drawing.Point(8, 104)
        Me.fcbCityName.Mandatory = False
        Me.fcbCityName.MaxDropDownItems = 20
        Me.fcbCityName.MaxLength = 100
        Me.fcbCityName.Name = "fcbCityName"
        Me.fcbCityName.Size = New System.Drawing.Size(288, 21)
        Me.fcbCityName.TabIndex = 3
        Me.fcbCityName.ValueMember = "CityID"
        Me.fcbCityName.Word = Nothing
        '
        'fcbStateName
        '
        Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbStateName.DisplayMember = "StateName"
        Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbStateName.Location = New System.Drawing.Point(8, 144)
        Me.fcbStateName.Mandatory = False
        Me.fcbStateName.MaxDropDownItems = 20
        Me.fcbStateName.MaxLength = 100
        Me.fcbStateName.Name = "fcbStateName"
        Me.fcbStateName.Size = New System.Drawing.Size(288, 21)
        Me.fcbStateName.TabIndex = 5
        Me.fcbStateName.ValueMember = "StateID"
        Me.fcbStateName.Word = Nothing
        '
        'fcbCountryName
        '
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryName.DisplayMember = "CountryName"
        Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbCountryName.Location = New System.Drawing.Point(344, 24)
        Me.fcbCountryName.Mandatory = False
        Me.fcbCountryName.MaxDropDownItems = 20
        Me.fcbCountryName.MaxLength = 100
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.Size = New System.Drawing.Size(280, 21)
        Me.fcbCountryName.TabIndex = 7
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Location = New System.Drawing.Point(256, 24)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
        Me.txtPostalCode.TabIndex = 1
        Me.txtPostalCode.Text = ""
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(344, 8)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(280, 16)
        Me.lblCountryName.TabIndex = 26
        Me.lblCountryName.Text = "Country"
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(8, 128)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(288, 16)
        Me.lblStateName.TabIndex = 27
        Me.lblStateName.Text = "State"
        '
        'lblPlace
        '
        Me.lblPlace.Location = New System.Drawing.Point(8, 8)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(240, 16)
        Me.lblPlace.TabIndex = 28
        Me.lblPlace.Text = "Place"
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Location = New System.Drawing.Point(256, 8)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
        Me.lblPostalCode.TabIndex = 29
        Me.lblPostalCode.Text = "Postal Code"
        '
        'lblCityName
        '
        Me.lblCityName.Location = New System.Drawing.Point(8, 88)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Size = New System.Drawing.Size(288, 16)
        Me.lblCityName.TabIndex = 30
        Me.lblCityName.Text = "City"
        '
        'txtPlace
        '
        Me.txtPlace.BackColor = System.Drawing.Color.Honeydew
        Me.txtPlace.Location = New System.Drawing.Point(8, 24)
        Me.txtPlace.MaxLength = 400
        Me.txtPlace.Multiline = True
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPlace.Size = New System.Drawing.Size(240, 64)
        Me.txtPlace.TabIndex = 0
        Me.txtPlace.Text = ""
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Location = New System.Drawing.Point(624, 24)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 8
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'txtWebSite
        '
        Me.txtWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebSite.BackColor = System.Drawing.Color.Honeydew
        Me.txtWebSite.Location = New System.Drawing.Point(672, 64)
        Me.txtWebSite.MaxLength = 100
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(320, 20)
        Me.txtWebSite.TabIndex = 13
        Me.txtWebSite.Text = ""
        '
        'lblWebSite
        '
        Me.lblWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWebSite.Location = New System.Drawing.Point(672, 48)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(320, 16)
        Me.lblWebSite.TabIndex = 47
        Me.lblWebSite.Text = "Web Site"
        '
        'txtHandphone
        '
        Me.txtHandphone.Location = New System.Drawing.Point(344, 104)
        Me.txtHandphone.MaxLength = 100
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(320, 20)
        Me.txtHandphone.TabIndex = 10
        Me.txtHandphone.Text = ""
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Location = New System.Drawing.Point(344, 48)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(320, 16)
        Me.lblPhoneNo.TabIndex = 38
        Me.lblPhoneNo.Text = "Tel No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(344, 64)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(320, 20)
        Me.txtPhoneNo.TabIndex = 9
        Me.txtPhoneNo.Text = ""
        '
        'lblHandPhone
        '
        Me.lblHandPhone.Location = New System.Drawing.Point(344, 88)
        Me.lblHandPhone.Name = "lblHandPhone"
        Me.lblHandPhone.Size = New System.Drawing.Size(320, 16)
        Me.lblHandPhone.TabIndex = 41
        Me.lblHandPhone.Text = "Hand Phone"
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BackColor = System.Drawing.Color.Honeydew
        Me.txtEmail.Location = New System.Drawing.Point(672, 24)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(320, 20)
        Me.txtEmail.TabIndex = 12
        Me.txtEmail.Text = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Location = New System.Drawing.Point(344, 144)
        Me.txtFaxNo.MaxLength = 100
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(320, 20)
        Me.txtFaxNo.TabIndex = 11
        Me.txtFaxNo.Text = ""
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Location = New System.Drawing.Point(344, 128)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(320, 16)
        Me.lblFaxNo.TabIndex = 49
        Me.lblFaxNo.Text = "Fax No"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContactPerson.Location = New System.Drawing.Point(672, 128)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(320, 16)
        Me.lblContactPerson.TabIndex = 45
        Me.lblContactPerson.Text = "Contact Person"
        '
        'lblEmergencyContact
        '
        Me.lblEmergencyContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmergencyContact.Location = New System.Drawing.Point(672, 88)
        Me.lblEmergencyContact.Name = "lblEmergencyContact"
        Me.lblEmergencyContact.Size = New System.Drawing.Size(320, 16)
        Me.lblEmergencyContact.TabIndex = 44
        Me.lblEmergencyContact.Text = "Emergency Contact"
        '
        'txtContactPerson
        '
        Me.txtContactPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContactPerson.Location = New System.Drawing.Point(672, 144)
        Me.txtContactPerson.MaxLength = 100
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Size = New System.Drawing.Size(320, 20)
        Me.txtContactPerson.TabIndex = 15
        Me.txtContactPerson.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail.Location = New System.Drawing.Point(672, 8)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(320, 16)
        Me.lblEmail.TabIndex = 40
        Me.lblEmail.Text = "Email"
        '
        'txtEmergencyContact
        '
        Me.txtEmergencyContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmergencyContact.Location = New System.Drawing.Point(672, 104)
        Me.txtEmergencyContact.MaxLength = 100
        Me.txtEmergencyContact.Name = "txtEmergencyContact"
        Me.txtEmergencyContact.Size = New System.Drawing.Size(320, 20)
        Me.txtEmergencyContact.TabIndex = 14
        Me.txtEmergencyContact.Text = ""
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(608, 592)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 4
        Me.btnImport.Text = "&Import"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(528, 560)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Nex&t"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(688, 592)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(848, 592)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(768, 592)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 6
        Me.btnCorrect.Text = "&Correct"
        '
        'gbxView
        '
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Location = New System.Drawing.Point(8, 560)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Size = New System.Drawing.Size(176, 56)
        Me.gbxView.TabIndex = 9
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "View"
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(88, 16)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.Size = New System.Drawing.Size(80, 16)
        Me.radLocation.TabIndex = 3
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(8, 32)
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
        'chkShowDisconEmployee
        '
        Me.chkShowDisconEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowDisconEmployee.Location = New System.Drawing.Point(192, 600)
        Me.chkShowDisconEmployee.Name = "chkShowDisconEmployee"
        Me.chkShowDisconEmployee.Size = New System.Drawing.Size(168, 16)
        Me.chkShowDisconEmployee.TabIndex = 189
        Me.chkShowDisconEmployee.Text = "Show Left"
        '
        'lblSearchCountry
        '
        Me.lblSearchCountry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSearchCountry.Location = New System.Drawing.Point(192, 560)
        Me.lblSearchCountry.Name = "lblSearchCountry"
        Me.lblSearchCountry.Size = New System.Drawing.Size(168, 16)
        Me.lblSearchCountry.TabIndex = 190
        Me.lblSearchCountry.Text = "Search Country"
        '
        'fcbSearchCountryName
        '
        Me.fcbSearchCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSearchCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbSearchCountryName.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSearchCountryName.DisplayMember = "CountryName"
        Me.fcbSearchCountryName.ForeColor = System.Drawing.Color.Blue
        Me.fcbSearchCountryName.Location = New System.Drawing.Point(192, 576)
        Me.fcbSearchCountryName.Mandatory = False
        Me.fcbSearchCountryName.MaxDropDownItems = 20
        Me.fcbSearchCountryName.MaxLength = 100
        Me.fcbSearchCountryName.Name = "fcbSearchCountryName"
        Me.fcbSearchCountryName.Size = New System.Drawing.Size(168, 21)
        Me.fcbSearchCountryName.TabIndex = 0
        Me.fcbSearchCountryName.ValueMember = "CountryID"
        Me.fcbSearchCountryName.Word = Nothing
        '
        'lblSearchFullName
        '
        Me.lblSearchFullName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSearchFullName.Location = New System.Drawing.Point(368, 560)
        Me.lblSearchFullName.Name = "lblSearchFullName"
        Me.lblSearchFullName.Size = New System.Drawing.Size(152, 16)
        Me.lblSearchFullName.TabIndex = 191
        Me.lblSearchFullName.Text = "Search Full Name"
        '
        'txtSearchFullName
        '
        Me.txtSearchFullName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSearchFullName.Location = New System.Drawing.Point(368, 576)
        Me.txtSearchFullName.MaxLength = 100
        Me.txtSearchFullName.Name = "txtSearchFullName"
        Me.txtSearchFullName.Size = New System.Drawing.Size(152, 20)
        Me.txtSearchFullName.TabIndex = 1
        Me.txtSearchFullName.Text = ""
        '
        'grdEmployee
        '
        Me.grdEmployee.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdEmployee.CaptionText = "Employee Position"
        Me.grdEmployee.DataMember = ""
        Me.grdEmployee.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdEmployee.Location = New System.Drawing.Point(8, 8)
        Me.grdEmployee.Name = "grdEmployee"
        Me.grdEmployee.ReadOnly = True
        Me.grdEmployee.ShowColumn = EagleControlLibrary.EmployeeGrid.eGridStyle.Particular
        Me.grdEmployee.Size = New System.Drawing.Size(992, 328)
        Me.grdEmployee.SortBy = EagleControlLibrary.EmployeeGrid.eSortOrder.PositionName
        Me.grdEmployee.TabIndex = 0
        Me.grdEmployee.TabStop = False
        '
        'OpenFileDialog1
        '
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
        'btnPosition
        '
        Me.btnPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPosition.Location = New System.Drawing.Point(528, 592)
        Me.btnPosition.Name = "btnPosition"
        Me.btnPosition.Size = New System.Drawing.Size(72, 24)
        Me.btnPosition.TabIndex = 3
        Me.btnPosition.Text = "Position"
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(432, 600)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 194
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmEmployee
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.grdEmployee)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.chkShowDisconEmployee)
        Me.Controls.Add(Me.lblSearchCountry)
        Me.Controls.Add(Me.fcbSearchCountryName)
        Me.Controls.Add(Me.lblSearchFullName)
        Me.Controls.Add(Me.txtSearchFullName)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.tbcEmployee)
        Me.Controls.Add(Me.btnPosition)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Editor"
        Me.tbcEmployee.ResumeLayout(False)
        Me.tabParticular.ResumeLayout(False)
        Me.tabCommunication.ResumeLayout(False)
        Me.gbxView.ResumeLayout(False)
        CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
