<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerson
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

    Friend WithEvents grdPerson As EagleControlLibrary.PersonGrid
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents gbxPerson As System.Windows.Forms.GroupBox
    Friend WithEvents lblSaluteName As System.Windows.Forms.Label
    Friend WithEvents fcbSaluteName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblGenderName As System.Windows.Forms.Label
    Friend WithEvents fcbGenderName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents lblGivenName As System.Windows.Forms.Label
    Friend WithEvents txtGivenName As System.Windows.Forms.TextBox
    Friend WithEvents lblSurname As System.Windows.Forms.Label
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentityNo As System.Windows.Forms.Label
    Friend WithEvents txtIdentityNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonNote As System.Windows.Forms.Label
    Friend WithEvents txtPersonNote As System.Windows.Forms.TextBox
    Friend WithEvents chkDisconPerson As System.Windows.Forms.CheckBox
    Friend WithEvents gbxAddress As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents gbxContact As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHandphone As System.Windows.Forms.Label
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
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
        Me.grdPerson = New EagleControlLibrary.PersonGrid
        Me.gbxView = New System.Windows.Forms.GroupBox
        Me.radParticular = New System.Windows.Forms.RadioButton
        Me.radLocation = New System.Windows.Forms.RadioButton
        Me.radContact = New System.Windows.Forms.RadioButton
        Me.gbxPerson = New System.Windows.Forms.GroupBox
        Me.lblSaluteName = New System.Windows.Forms.Label
        Me.fcbSaluteName = New EagleControlLibrary.FieldComboBox
        Me.lblGenderName = New System.Windows.Forms.Label
        Me.fcbGenderName = New EagleControlLibrary.FieldComboBox
        Me.lblFullName = New System.Windows.Forms.Label
        Me.txtFullName = New System.Windows.Forms.TextBox
        Me.lblGivenName = New System.Windows.Forms.Label
        Me.txtGivenName = New System.Windows.Forms.TextBox
        Me.lblSurname = New System.Windows.Forms.Label
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.lblIdentityNo = New System.Windows.Forms.Label
        Me.txtIdentityNo = New System.Windows.Forms.TextBox
        Me.lblPersonNote = New System.Windows.Forms.Label
        Me.txtPersonNote = New System.Windows.Forms.TextBox
        Me.chkDisconPerson = New System.Windows.Forms.CheckBox
        Me.gbxAddress = New System.Windows.Forms.GroupBox
        Me.lblPlace = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.lblPostalCode = New System.Windows.Forms.Label
        Me.txtPostalCode = New System.Windows.Forms.TextBox
        Me.lblCityName = New System.Windows.Forms.Label
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox
        Me.lblStateName = New System.Windows.Forms.Label
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
        Me.lblAddressFormat = New System.Windows.Forms.Label
        Me.afbAddressFormat = New RalleTro.AddressFormatComboBox
        Me.gbxContact = New System.Windows.Forms.GroupBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblHandphone = New System.Windows.Forms.Label
        Me.txtHandphone = New System.Windows.Forms.TextBox
        Me.lblFaxNo = New System.Windows.Forms.Label
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblWebSite = New System.Windows.Forms.Label
        Me.txtWebSite = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
        Me.gbxPerson.SuspendLayout()
        Me.gbxAddress.SuspendLayout()
        Me.gbxContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdPerson
        '
        Me.grdPerson.DataMember = ""
        Me.grdPerson.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPerson.ReadOnly = True
        Me.grdPerson.TabStop = False
        Me.grdPerson.Location = New System.Drawing.Point(8, 8)
        Me.grdPerson.Size = New System.Drawing.Size(776, 256)
        Me.grdPerson.Name = "grdPerson"
        Me.grdPerson.TabIndex = 0
        Me.grdPerson.CaptionText = "Person"
        Me.grdPerson.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'gbxView
        '
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Location = New System.Drawing.Point(8, 272)
        Me.gbxView.Size = New System.Drawing.Size(256, 48)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.TabIndex = 1
        Me.gbxView.Text = "View"
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'radParticular
        '
        Me.radParticular.Location = New System.Drawing.Point(8, 16)
        Me.radParticular.Size = New System.Drawing.Size(80, 24)
        Me.radParticular.Name = "radParticular"
        Me.radParticular.TabIndex = 0
        Me.radParticular.Text = "Particular"
        Me.radParticular.Checked = True
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(88, 16)
        Me.radLocation.Size = New System.Drawing.Size(80, 24)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.TabIndex = 1
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(168, 16)
        Me.radContact.Size = New System.Drawing.Size(80, 24)
        Me.radContact.Name = "radContact"
        Me.radContact.TabIndex = 2
        Me.radContact.Text = "Contact"
        '
        'gbxPerson
        '
        Me.gbxPerson.Controls.Add(Me.lblSaluteName)
        Me.gbxPerson.Controls.Add(Me.fcbSaluteName)
        Me.gbxPerson.Controls.Add(Me.lblGenderName)
        Me.gbxPerson.Controls.Add(Me.fcbGenderName)
        Me.gbxPerson.Controls.Add(Me.lblFullName)
        Me.gbxPerson.Controls.Add(Me.txtFullName)
        Me.gbxPerson.Controls.Add(Me.lblGivenName)
        Me.gbxPerson.Controls.Add(Me.txtGivenName)
        Me.gbxPerson.Controls.Add(Me.lblSurname)
        Me.gbxPerson.Controls.Add(Me.txtSurname)
        Me.gbxPerson.Controls.Add(Me.lblIdentityNo)
        Me.gbxPerson.Controls.Add(Me.txtIdentityNo)
        Me.gbxPerson.Controls.Add(Me.lblPersonNote)
        Me.gbxPerson.Controls.Add(Me.txtPersonNote)
        Me.gbxPerson.Controls.Add(Me.chkDisconPerson)
        Me.gbxPerson.Location = New System.Drawing.Point(8, 328)
        Me.gbxPerson.Size = New System.Drawing.Size(256, 264)
        Me.gbxPerson.Name = "gbxPerson"
        Me.gbxPerson.TabIndex = 2
        Me.gbxPerson.Text = "Person"
        Me.gbxPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblSaluteName
        '
        Me.lblSaluteName.Location = New System.Drawing.Point(8, 16)
        Me.lblSaluteName.Size = New System.Drawing.Size(112, 16)
        Me.lblSaluteName.Name = "lblSaluteName"
        Me.lblSaluteName.Text = "Salute"
        '
        'fcbSaluteName
        '
        Me.fcbSaluteName.Location = New System.Drawing.Point(8, 32)
        Me.fcbSaluteName.Size = New System.Drawing.Size(112, 21)
        Me.fcbSaluteName.Name = "fcbSaluteName"
        Me.fcbSaluteName.TabIndex = 0
        Me.fcbSaluteName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbSaluteName.MaxLength = 30
        '
        'lblGenderName
        '
        Me.lblGenderName.Location = New System.Drawing.Point(128, 16)
        Me.lblGenderName.Size = New System.Drawing.Size(112, 16)
        Me.lblGenderName.Name = "lblGenderName"
        Me.lblGenderName.Text = "Gender"
        '
        'fcbGenderName
        '
        Me.fcbGenderName.Location = New System.Drawing.Point(128, 32)
        Me.fcbGenderName.Size = New System.Drawing.Size(112, 21)
        Me.fcbGenderName.Name = "fcbGenderName"
        Me.fcbGenderName.TabIndex = 1
        Me.fcbGenderName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblFullName
        '
        Me.lblFullName.Location = New System.Drawing.Point(8, 56)
        Me.lblFullName.Size = New System.Drawing.Size(232, 16)
        Me.lblFullName.Name = "lblFullName"
        Me.lblFullName.Text = "Full Name"
        '
        'txtFullName
        '
        Me.txtFullName.Location = New System.Drawing.Point(8, 72)
        Me.txtFullName.Size = New System.Drawing.Size(232, 20)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.TabIndex = 2
        Me.txtFullName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFullName.MaxLength = 100
        '
        'lblGivenName
        '
        Me.lblGivenName.Location = New System.Drawing.Point(8, 96)
        Me.lblGivenName.Size = New System.Drawing.Size(112, 16)
        Me.lblGivenName.Name = "lblGivenName"
        Me.lblGivenName.Text = "Given Name"
        '
        'txtGivenName
        '
        Me.txtGivenName.Location = New System.Drawing.Point(8, 112)
        Me.txtGivenName.Size = New System.Drawing.Size(112, 20)
        Me.txtGivenName.Name = "txtGivenName"
        Me.txtGivenName.TabIndex = 3
        Me.txtGivenName.MaxLength = 50
        '
        'lblSurname
        '
        Me.lblSurname.Location = New System.Drawing.Point(128, 96)
        Me.lblSurname.Size = New System.Drawing.Size(112, 16)
        Me.lblSurname.Name = "lblSurname"
        Me.lblSurname.Text = "Surname"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(128, 112)
        Me.txtSurname.Size = New System.Drawing.Size(112, 20)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.TabIndex = 4
        Me.txtSurname.MaxLength = 50
        '
        'lblIdentityNo
        '
        Me.lblIdentityNo.Location = New System.Drawing.Point(8, 136)
        Me.lblIdentityNo.Size = New System.Drawing.Size(232, 16)
        Me.lblIdentityNo.Name = "lblIdentityNo"
        Me.lblIdentityNo.Text = "Identity No"
        '
        'txtIdentityNo
        '
        Me.txtIdentityNo.Location = New System.Drawing.Point(8, 152)
        Me.txtIdentityNo.Size = New System.Drawing.Size(232, 20)
        Me.txtIdentityNo.Name = "txtIdentityNo"
        Me.txtIdentityNo.TabIndex = 5
        Me.txtIdentityNo.MaxLength = 50
        '
        'lblPersonNote
        '
        Me.lblPersonNote.Location = New System.Drawing.Point(8, 176)
        Me.lblPersonNote.Size = New System.Drawing.Size(232, 16)
        Me.lblPersonNote.Name = "lblPersonNote"
        Me.lblPersonNote.Text = "Note"
        '
        'txtPersonNote
        '
        Me.txtPersonNote.Location = New System.Drawing.Point(8, 192)
        Me.txtPersonNote.Size = New System.Drawing.Size(232, 40)
        Me.txtPersonNote.Name = "txtPersonNote"
        Me.txtPersonNote.TabIndex = 6
        Me.txtPersonNote.MaxLength = 1000
        Me.txtPersonNote.Multiline = True
        Me.txtPersonNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'chkDisconPerson
        '
        Me.chkDisconPerson.Location = New System.Drawing.Point(8, 236)
        Me.chkDisconPerson.Size = New System.Drawing.Size(232, 24)
        Me.chkDisconPerson.Name = "chkDisconPerson"
        Me.chkDisconPerson.TabIndex = 7
        Me.chkDisconPerson.Text = "Discontinued"
        '
        'gbxAddress
        '
        Me.gbxAddress.Controls.Add(Me.lblPlace)
        Me.gbxAddress.Controls.Add(Me.txtPlace)
        Me.gbxAddress.Controls.Add(Me.lblPostalCode)
        Me.gbxAddress.Controls.Add(Me.txtPostalCode)
        Me.gbxAddress.Controls.Add(Me.lblCityName)
        Me.gbxAddress.Controls.Add(Me.fcbCityName)
        Me.gbxAddress.Controls.Add(Me.lblStateName)
        Me.gbxAddress.Controls.Add(Me.fcbStateName)
        Me.gbxAddress.Controls.Add(Me.lblCountryName)
        Me.gbxAddress.Controls.Add(Me.fcbCountryName)
        Me.gbxAddress.Controls.Add(Me.lblAddressFormat)
        Me.gbxAddress.Controls.Add(Me.afbAddressFormat)
        Me.gbxAddress.Location = New System.Drawing.Point(272, 272)
        Me.gbxAddress.Size = New System.Drawing.Size(256, 320)
        Me.gbxAddress.Name = "gbxAddress"
        Me.gbxAddress.TabIndex = 3
        Me.gbxAddress.Text = "Address"
        Me.gbxAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblPlace
        '
        Me.lblPlace.Location = New System.Drawing.Point(8, 16)
        Me.lblPlace.Size = New System.Drawing.Size(232, 16)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Text = "Place"
        '
        'txtPlace
        '
        Me.txtPlace.Location = New System.Drawing.Point(8, 32)
        Me.txtPlace.Size = New System.Drawing.Size(232, 56)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.TabIndex = 0
        Me.txtPlace.BackColor = System.Drawing.Color.LightYellow
        Me.txtPlace.MaxLength = 1000
        Me.txtPlace.Multiline = True
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Location = New System.Drawing.Point(8, 92)
        Me.lblPostalCode.Size = New System.Drawing.Size(232, 16)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Text = "Postal Code"
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Location = New System.Drawing.Point(8, 108)
        Me.txtPostalCode.Size = New System.Drawing.Size(232, 20)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.TabIndex = 1
        Me.txtPostalCode.MaxLength = 20
        '
        'lblCityName
        '
        Me.lblCityName.Location = New System.Drawing.Point(8, 132)
        Me.lblCityName.Size = New System.Drawing.Size(232, 16)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Text = "City"
        '
        'fcbCityName
        '
        Me.fcbCityName.Location = New System.Drawing.Point(8, 148)
        Me.fcbCityName.Size = New System.Drawing.Size(232, 21)
        Me.fcbCityName.Name = "fcbCityName"
        Me.fcbCityName.TabIndex = 2
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbCityName.MaxLength = 50
        '
        'lblStateName
        '
        Me.lblStateName.Location = New System.Drawing.Point(8, 172)
        Me.lblStateName.Size = New System.Drawing.Size(232, 16)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Text = "State"
        '
        'fcbStateName
        '
        Me.fcbStateName.Location = New System.Drawing.Point(8, 188)
        Me.fcbStateName.Size = New System.Drawing.Size(232, 21)
        Me.fcbStateName.Name = "fcbStateName"
        Me.fcbStateName.TabIndex = 3
        Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbStateName.MaxLength = 50
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(8, 212)
        Me.lblCountryName.Size = New System.Drawing.Size(232, 16)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Text = "Country"
        '
        'fcbCountryName
        '
        Me.fcbCountryName.Location = New System.Drawing.Point(8, 228)
        Me.fcbCountryName.Size = New System.Drawing.Size(232, 21)
        Me.fcbCountryName.Name = "fcbCountryName"
        Me.fcbCountryName.TabIndex = 4
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbCountryName.MaxLength = 50
        '
        'lblAddressFormat
        '
        Me.lblAddressFormat.Location = New System.Drawing.Point(8, 252)
        Me.lblAddressFormat.Size = New System.Drawing.Size(232, 16)
        Me.lblAddressFormat.Name = "lblAddressFormat"
        Me.lblAddressFormat.Text = "Address Format"
        '
        'afbAddressFormat
        '
        Me.afbAddressFormat.Location = New System.Drawing.Point(8, 268)
        Me.afbAddressFormat.Size = New System.Drawing.Size(112, 21)
        Me.afbAddressFormat.Name = "afbAddressFormat"
        Me.afbAddressFormat.TabIndex = 5
        Me.afbAddressFormat.AllowEdit = False
        '
        'gbxContact
        '
        Me.gbxContact.Controls.Add(Me.lblPhoneNo)
        Me.gbxContact.Controls.Add(Me.txtPhoneNo)
        Me.gbxContact.Controls.Add(Me.lblHandphone)
        Me.gbxContact.Controls.Add(Me.txtHandphone)
        Me.gbxContact.Controls.Add(Me.lblFaxNo)
        Me.gbxContact.Controls.Add(Me.txtFaxNo)
        Me.gbxContact.Controls.Add(Me.lblEmail)
        Me.gbxContact.Controls.Add(Me.txtEmail)
        Me.gbxContact.Controls.Add(Me.lblWebSite)
        Me.gbxContact.Controls.Add(Me.txtWebSite)
        Me.gbxContact.Location = New System.Drawing.Point(536, 272)
        Me.gbxContact.Size = New System.Drawing.Size(248, 264)
        Me.gbxContact.Name = "gbxContact"
        Me.gbxContact.TabIndex = 4
        Me.gbxContact.Text = "Contact"
        Me.gbxContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Location = New System.Drawing.Point(8, 16)
        Me.lblPhoneNo.Size = New System.Drawing.Size(232, 16)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Text = "Tel No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(8, 32)
        Me.txtPhoneNo.Size = New System.Drawing.Size(232, 20)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.TabIndex = 0
        Me.txtPhoneNo.MaxLength = 50
        '
        'lblHandphone
        '
        Me.lblHandphone.Location = New System.Drawing.Point(8, 56)
        Me.lblHandphone.Size = New System.Drawing.Size(232, 16)
        Me.lblHandphone.Name = "lblHandphone"
        Me.lblHandphone.Text = "Hand Phone"
        '
        'txtHandphone
        '
        Me.txtHandphone.Location = New System.Drawing.Point(8, 72)
        Me.txtHandphone.Size = New System.Drawing.Size(232, 20)
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.TabIndex = 1
        Me.txtHandphone.MaxLength = 50
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Location = New System.Drawing.Point(8, 96)
        Me.lblFaxNo.Size = New System.Drawing.Size(232, 16)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Text = "Fax No"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Location = New System.Drawing.Point(8, 112)
        Me.txtFaxNo.Size = New System.Drawing.Size(232, 20)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.TabIndex = 2
        Me.txtFaxNo.MaxLength = 50
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(8, 136)
        Me.lblEmail.Size = New System.Drawing.Size(232, 16)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(8, 152)
        Me.txtEmail.Size = New System.Drawing.Size(232, 20)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 3
        Me.txtEmail.BackColor = System.Drawing.Color.LightYellow
        Me.txtEmail.MaxLength = 100
        '
        'lblWebSite
        '
        Me.lblWebSite.Location = New System.Drawing.Point(8, 176)
        Me.lblWebSite.Size = New System.Drawing.Size(232, 16)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Text = "Web Site"
        '
        'txtWebSite
        '
        Me.txtWebSite.Location = New System.Drawing.Point(8, 192)
        Me.txtWebSite.Size = New System.Drawing.Size(232, 20)
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.TabIndex = 4
        Me.txtWebSite.BackColor = System.Drawing.Color.LightYellow
        Me.txtWebSite.MaxLength = 100
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(552, 544)
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "&Next"
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(632, 544)
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(712, 544)
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.TabIndex = 7
        Me.btnCorrect.Text = "&Correct"
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(632, 576)
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(712, 576)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 9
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
        'frmPerson
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 608)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdPerson)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.gbxPerson)
        Me.Controls.Add(Me.gbxAddress)
        Me.Controls.Add(Me.gbxContact)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmPerson"
        Me.Text = "Person Editor"
        CType(Me.grdPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        Me.gbxPerson.ResumeLayout(False)
        Me.gbxAddress.ResumeLayout(False)
        Me.gbxContact.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
