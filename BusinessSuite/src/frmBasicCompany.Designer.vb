Partial Class frmBasicCompany
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblCompanyBranch As System.Windows.Forms.Label
    Friend WithEvents dcbCompanyBranch As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbCompanyName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents InfCompanyName As System.Windows.Forms.Label
    Friend WithEvents infExist As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    Friend WithEvents fcbCurrencyName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.btnAdd = New System.Windows.Forms.Button
		Me.btnExit = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.FormContextMenu = New System.Windows.Forms.ContextMenu
		Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
		Me.cmnHelp = New System.Windows.Forms.MenuItem
		Me.lblCompanyBranch = New System.Windows.Forms.Label
		Me.InfCompanyName = New System.Windows.Forms.Label
		Me.dcbCompanyBranch = New EagleControlLibrary.DistinctComboBox
		Me.dcbCompanyName = New EagleControlLibrary.DistinctComboBox
		Me.lblAddressFormat = New System.Windows.Forms.Label
		Me.afbAddressFormat = New RalleTro.AddressFormatComboBox
		Me.txtPostalCode = New System.Windows.Forms.TextBox
		Me.txtPlace = New System.Windows.Forms.TextBox
		Me.lblCityName = New System.Windows.Forms.Label
		Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
		Me.fcbCityName = New EagleControlLibrary.FieldComboBox
		Me.fcbStateName = New EagleControlLibrary.FieldComboBox
		Me.lblStateName = New System.Windows.Forms.Label
		Me.lblCountryName = New System.Windows.Forms.Label
		Me.lblPostalCode = New System.Windows.Forms.Label
		Me.lblPlace = New System.Windows.Forms.Label
		Me.txtEmail = New System.Windows.Forms.TextBox
		Me.txtWebSite = New System.Windows.Forms.TextBox
		Me.lblEmail = New System.Windows.Forms.Label
		Me.lblWebSite = New System.Windows.Forms.Label
		Me.btnNext = New System.Windows.Forms.Button
		Me.infExist = New System.Windows.Forms.Label
		Me.lblCurrencyName = New System.Windows.Forms.Label
		Me.fcbCurrencyName = New EagleControlLibrary.FieldComboBox
		Me.btnDelete = New System.Windows.Forms.Button
		Me.btnCorrect = New System.Windows.Forms.Button
		Me.txtFaxNo = New System.Windows.Forms.TextBox
		Me.txtPhoneNo = New System.Windows.Forms.TextBox
		Me.txtHandphone = New System.Windows.Forms.TextBox
		Me.lblHandPhone = New System.Windows.Forms.Label
		Me.lblFaxNo = New System.Windows.Forms.Label
		Me.lblPhoneNo = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'btnAdd
		'
		Me.btnAdd.Location = New System.Drawing.Point(328, 296)
		Me.btnAdd.Name = "btnAdd"
		Me.btnAdd.Size = New System.Drawing.Size(72, 24)
		Me.btnAdd.TabIndex = 15
		Me.btnAdd.Text = "&Add"
		'
		'btnExit
		'
		Me.btnExit.Location = New System.Drawing.Point(568, 296)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(72, 24)
		Me.btnExit.TabIndex = 18
		Me.btnExit.Text = "E&xit"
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
		'lblCompanyBranch
		'
		Me.lblCompanyBranch.Location = New System.Drawing.Point(8, 48)
		Me.lblCompanyBranch.Name = "lblCompanyBranch"
		Me.lblCompanyBranch.Size = New System.Drawing.Size(312, 16)
		Me.lblCompanyBranch.TabIndex = 222
		Me.lblCompanyBranch.Text = "Branch / Division"
		'
		'InfCompanyName
		'
		Me.InfCompanyName.Location = New System.Drawing.Point(8, 8)
		Me.InfCompanyName.Name = "InfCompanyName"
		Me.InfCompanyName.Size = New System.Drawing.Size(312, 16)
		Me.InfCompanyName.TabIndex = 221
		Me.InfCompanyName.Text = "Company Name"
		'
		'dcbCompanyBranch
		'
		Me.dcbCompanyBranch.AllowEdit = True
		Me.dcbCompanyBranch.BackColor = System.Drawing.SystemColors.Window
		Me.dcbCompanyBranch.DisplayMember = "CompanyBranch"
		Me.dcbCompanyBranch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dcbCompanyBranch.Location = New System.Drawing.Point(8, 64)
		Me.dcbCompanyBranch.Mandatory = False
		Me.dcbCompanyBranch.MaxLength = 100
		Me.dcbCompanyBranch.Name = "dcbCompanyBranch"
		Me.dcbCompanyBranch.Size = New System.Drawing.Size(312, 21)
		Me.dcbCompanyBranch.TabIndex = 1
		Me.dcbCompanyBranch.ValueMember = "CompanyBranch"
		'
		'dcbCompanyName
		'
		Me.dcbCompanyName.AllowEdit = True
		Me.dcbCompanyName.BackColor = System.Drawing.Color.LightYellow
		Me.dcbCompanyName.DisplayMember = "CompanyName"
		Me.dcbCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.dcbCompanyName.Location = New System.Drawing.Point(8, 24)
		Me.dcbCompanyName.Mandatory = True
		Me.dcbCompanyName.MaxLength = 100
		Me.dcbCompanyName.Name = "dcbCompanyName"
		Me.dcbCompanyName.Size = New System.Drawing.Size(312, 21)
		Me.dcbCompanyName.TabIndex = 0
		Me.dcbCompanyName.ValueMember = "CompanyName"
		'
		'lblAddressFormat
		'
		Me.lblAddressFormat.Location = New System.Drawing.Point(560, 88)
		Me.lblAddressFormat.Name = "lblAddressFormat"
		Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
		Me.lblAddressFormat.TabIndex = 234
		Me.lblAddressFormat.Text = "Format"
		'
		'afbAddressFormat
		'
		Me.afbAddressFormat.AllowEdit = False
		Me.afbAddressFormat.ForeColor = System.Drawing.Color.Blue
		Me.afbAddressFormat.Location = New System.Drawing.Point(560, 104)
		Me.afbAddressFormat.Name = "afbAddressFormat"
		Me.afbAddressFormat.Size = New System.Drawing.Size(80, 21)
		Me.afbAddressFormat.TabIndex = 10
		Me.afbAddressFormat.TabStop = False
		'
		'txtPostalCode
		'
		Me.txtPostalCode.Location = New System.Drawing.Point(560, 64)
		Me.txtPostalCode.MaxLength = 15
		Me.txtPostalCode.Name = "txtPostalCode"
		Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
		Me.txtPostalCode.TabIndex = 9
		Me.txtPostalCode.Text = ""
		'
		'txtPlace
		'
		Me.txtPlace.BackColor = System.Drawing.SystemColors.Window
		Me.txtPlace.Location = New System.Drawing.Point(328, 64)
		Me.txtPlace.MaxLength = 400
		Me.txtPlace.Multiline = True
		Me.txtPlace.Name = "txtPlace"
		Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtPlace.Size = New System.Drawing.Size(224, 96)
		Me.txtPlace.TabIndex = 8
		Me.txtPlace.Text = ""
		'
		'lblCityName
		'
		Me.lblCityName.Location = New System.Drawing.Point(328, 168)
		Me.lblCityName.Name = "lblCityName"
		Me.lblCityName.Size = New System.Drawing.Size(312, 16)
		Me.lblCityName.TabIndex = 233
		Me.lblCityName.Text = "City"
		'
		'fcbCountryName
		'
		Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Copy
		Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
		Me.fcbCountryName.DisplayMember = "CountryName"
		Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fcbCountryName.Location = New System.Drawing.Point(328, 264)
		Me.fcbCountryName.Mandatory = False
		Me.fcbCountryName.MaxDropDownItems = 20
		Me.fcbCountryName.MaxLength = 100
		Me.fcbCountryName.Name = "fcbCountryName"
		Me.fcbCountryName.Size = New System.Drawing.Size(312, 21)
		Me.fcbCountryName.TabIndex = 13
		Me.fcbCountryName.ValueMember = "CountryID"
		Me.fcbCountryName.Word = Nothing
		'
		'fcbCityName
		'
		Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Copy
		Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
		Me.fcbCityName.DisplayMember = "CityName"
		Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fcbCityName.Location = New System.Drawing.Point(328, 184)
		Me.fcbCityName.Mandatory = False
		Me.fcbCityName.MaxDropDownItems = 20
		Me.fcbCityName.MaxLength = 100
		Me.fcbCityName.Name = "fcbCityName"
		Me.fcbCityName.Size = New System.Drawing.Size(312, 21)
		Me.fcbCityName.TabIndex = 11
		Me.fcbCityName.ValueMember = "CityID"
		Me.fcbCityName.Word = Nothing
		'
		'fcbStateName
		'
		Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Copy
		Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
		Me.fcbStateName.DisplayMember = "StateName"
		Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fcbStateName.Location = New System.Drawing.Point(328, 224)
		Me.fcbStateName.Mandatory = False
		Me.fcbStateName.MaxDropDownItems = 20
		Me.fcbStateName.MaxLength = 100
		Me.fcbStateName.Name = "fcbStateName"
		Me.fcbStateName.Size = New System.Drawing.Size(312, 21)
		Me.fcbStateName.TabIndex = 12
		Me.fcbStateName.ValueMember = "StateID"
		Me.fcbStateName.Word = Nothing
		'
		'lblStateName
		'
		Me.lblStateName.Location = New System.Drawing.Point(328, 208)
		Me.lblStateName.Name = "lblStateName"
		Me.lblStateName.Size = New System.Drawing.Size(312, 16)
		Me.lblStateName.TabIndex = 230
		Me.lblStateName.Text = "State"
		'
		'lblCountryName
		'
		Me.lblCountryName.Location = New System.Drawing.Point(328, 248)
		Me.lblCountryName.Name = "lblCountryName"
		Me.lblCountryName.Size = New System.Drawing.Size(312, 16)
		Me.lblCountryName.TabIndex = 229
		Me.lblCountryName.Text = "Country"
		'
		'lblPostalCode
		'
		Me.lblPostalCode.Location = New System.Drawing.Point(560, 48)
		Me.lblPostalCode.Name = "lblPostalCode"
		Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
		Me.lblPostalCode.TabIndex = 232
		Me.lblPostalCode.Text = "Postal Code"
		'
		'lblPlace
		'
		Me.lblPlace.Location = New System.Drawing.Point(328, 48)
		Me.lblPlace.Name = "lblPlace"
		Me.lblPlace.Size = New System.Drawing.Size(224, 16)
		Me.lblPlace.TabIndex = 231
		Me.lblPlace.Text = "Place"
		'
		'txtEmail
		'
		Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
		Me.txtEmail.Location = New System.Drawing.Point(8, 264)
		Me.txtEmail.MaxLength = 100
		Me.txtEmail.Name = "txtEmail"
		Me.txtEmail.Size = New System.Drawing.Size(312, 20)
		Me.txtEmail.TabIndex = 6
		Me.txtEmail.Text = ""
		'
		'txtWebSite
		'
		Me.txtWebSite.BackColor = System.Drawing.SystemColors.Window
		Me.txtWebSite.Location = New System.Drawing.Point(8, 104)
		Me.txtWebSite.MaxLength = 100
		Me.txtWebSite.Name = "txtWebSite"
		Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
		Me.txtWebSite.TabIndex = 2
		Me.txtWebSite.Text = ""
		'
		'lblEmail
		'
		Me.lblEmail.Location = New System.Drawing.Point(8, 248)
		Me.lblEmail.Name = "lblEmail"
		Me.lblEmail.Size = New System.Drawing.Size(312, 16)
		Me.lblEmail.TabIndex = 237
		Me.lblEmail.Text = "Email"
		'
		'lblWebSite
		'
		Me.lblWebSite.Location = New System.Drawing.Point(8, 88)
		Me.lblWebSite.Name = "lblWebSite"
		Me.lblWebSite.Size = New System.Drawing.Size(312, 16)
		Me.lblWebSite.TabIndex = 238
		Me.lblWebSite.Text = "Web Site"
		'
		'btnNext
		'
		Me.btnNext.Location = New System.Drawing.Point(248, 296)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(72, 24)
		Me.btnNext.TabIndex = 14
		Me.btnNext.Text = "Nex&t"
		'
		'infExist
		'
		Me.infExist.Location = New System.Drawing.Point(8, 296)
		Me.infExist.Name = "infExist"
		Me.infExist.Size = New System.Drawing.Size(232, 24)
		Me.infExist.TabIndex = 240
		'
		'lblCurrencyName
		'
		Me.lblCurrencyName.Location = New System.Drawing.Point(328, 8)
		Me.lblCurrencyName.Name = "lblCurrencyName"
		Me.lblCurrencyName.Size = New System.Drawing.Size(312, 16)
		Me.lblCurrencyName.TabIndex = 242
		Me.lblCurrencyName.Text = "Currency"
		'
		'fcbCurrencyName
		'
		Me.fcbCurrencyName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Person
		Me.fcbCurrencyName.BackColor = System.Drawing.Color.LightYellow
		Me.fcbCurrencyName.DisplayMember = "CurrencyName"
		Me.fcbCurrencyName.ForeColor = System.Drawing.Color.Gray
		Me.fcbCurrencyName.Location = New System.Drawing.Point(328, 24)
		Me.fcbCurrencyName.Mandatory = True
		Me.fcbCurrencyName.MaxDropDownItems = 20
		Me.fcbCurrencyName.MaxLength = 50
		Me.fcbCurrencyName.Name = "fcbCurrencyName"
		Me.fcbCurrencyName.Size = New System.Drawing.Size(312, 21)
		Me.fcbCurrencyName.TabIndex = 7
		Me.fcbCurrencyName.ValueMember = "CurrencyID"
		Me.fcbCurrencyName.Word = Nothing
		'
		'btnDelete
		'
		Me.btnDelete.Location = New System.Drawing.Point(488, 296)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(72, 24)
		Me.btnDelete.TabIndex = 17
		Me.btnDelete.Text = "&Delete"
		'
		'btnCorrect
		'
		Me.btnCorrect.Location = New System.Drawing.Point(408, 296)
		Me.btnCorrect.Name = "btnCorrect"
		Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
		Me.btnCorrect.TabIndex = 16
		Me.btnCorrect.Text = "&Correct"
		'
		'txtFaxNo
		'
		Me.txtFaxNo.Location = New System.Drawing.Point(8, 224)
		Me.txtFaxNo.MaxLength = 100
		Me.txtFaxNo.Name = "txtFaxNo"
		Me.txtFaxNo.Size = New System.Drawing.Size(312, 20)
		Me.txtFaxNo.TabIndex = 5
		Me.txtFaxNo.Text = ""
		'
		'txtPhoneNo
		'
		Me.txtPhoneNo.Location = New System.Drawing.Point(8, 144)
		Me.txtPhoneNo.MaxLength = 100
		Me.txtPhoneNo.Name = "txtPhoneNo"
		Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
		Me.txtPhoneNo.TabIndex = 3
		Me.txtPhoneNo.Text = ""
		'
		'txtHandphone
		'
		Me.txtHandphone.Location = New System.Drawing.Point(8, 184)
		Me.txtHandphone.MaxLength = 100
		Me.txtHandphone.Name = "txtHandphone"
		Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
		Me.txtHandphone.TabIndex = 4
		Me.txtHandphone.Text = ""
		'
		'lblHandPhone
		'
		Me.lblHandPhone.Location = New System.Drawing.Point(8, 168)
		Me.lblHandPhone.Name = "lblHandPhone"
		Me.lblHandPhone.Size = New System.Drawing.Size(312, 16)
		Me.lblHandPhone.TabIndex = 252
		Me.lblHandPhone.Text = "Hand Phone"
		'
		'lblFaxNo
		'
		Me.lblFaxNo.Location = New System.Drawing.Point(8, 208)
		Me.lblFaxNo.Name = "lblFaxNo"
		Me.lblFaxNo.Size = New System.Drawing.Size(312, 16)
		Me.lblFaxNo.TabIndex = 250
		Me.lblFaxNo.Text = "Fax No"
		'
		'lblPhoneNo
		'
		Me.lblPhoneNo.Location = New System.Drawing.Point(8, 128)
		Me.lblPhoneNo.Name = "lblPhoneNo"
		Me.lblPhoneNo.Size = New System.Drawing.Size(312, 16)
		Me.lblPhoneNo.TabIndex = 249
		Me.lblPhoneNo.Text = "Tel No"
		'
		'frmBasicCompany
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(648, 326)
		Me.ControlBox = False
		Me.Controls.Add(Me.txtFaxNo)
		Me.Controls.Add(Me.txtPhoneNo)
		Me.Controls.Add(Me.txtHandphone)
		Me.Controls.Add(Me.lblHandPhone)
		Me.Controls.Add(Me.lblFaxNo)
		Me.Controls.Add(Me.lblPhoneNo)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btnCorrect)
		Me.Controls.Add(Me.lblCurrencyName)
		Me.Controls.Add(Me.fcbCurrencyName)
		Me.Controls.Add(Me.infExist)
		Me.Controls.Add(Me.btnNext)
		Me.Controls.Add(Me.txtEmail)
		Me.Controls.Add(Me.txtWebSite)
		Me.Controls.Add(Me.lblEmail)
		Me.Controls.Add(Me.lblWebSite)
		Me.Controls.Add(Me.lblAddressFormat)
		Me.Controls.Add(Me.afbAddressFormat)
		Me.Controls.Add(Me.txtPostalCode)
		Me.Controls.Add(Me.txtPlace)
		Me.Controls.Add(Me.lblCityName)
		Me.Controls.Add(Me.fcbCountryName)
		Me.Controls.Add(Me.fcbCityName)
		Me.Controls.Add(Me.fcbStateName)
		Me.Controls.Add(Me.lblStateName)
		Me.Controls.Add(Me.lblCountryName)
		Me.Controls.Add(Me.lblPostalCode)
		Me.Controls.Add(Me.lblPlace)
		Me.Controls.Add(Me.lblCompanyBranch)
		Me.Controls.Add(Me.InfCompanyName)
		Me.Controls.Add(Me.dcbCompanyBranch)
		Me.Controls.Add(Me.dcbCompanyName)
		Me.Controls.Add(Me.btnAdd)
		Me.Controls.Add(Me.btnExit)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmBasicCompany"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Basic Company Editor"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
