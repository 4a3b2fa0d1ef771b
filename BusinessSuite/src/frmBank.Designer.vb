Partial Class frmBank
    Inherits System.Windows.Forms.Form

    '窗體覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        '請不要移除此處的程式碼
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows 窗體設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows 窗體設計工具所需的程序
    '可以使用 Windows 窗體設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents lblBankCode As System.Windows.Forms.Label
    Friend WithEvents txtBankCode As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents btnEditCityName As System.Windows.Forms.Button
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents btnEditStateName As System.Windows.Forms.Button
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents txtBankNote As System.Windows.Forms.TextBox
    Friend WithEvents grdBank As EagleControlLibrary.BankGrid
    Friend WithEvents lblBankNote As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkDisconBank As System.Windows.Forms.CheckBox
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents lblBankBranch As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnIncharge As System.Windows.Forms.Button
    Friend WithEvents dcbBankName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbBankBranch As EagleControlLibrary.DistinctComboBox
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRegNo As System.Windows.Forms.Label
    Friend WithEvents btnEditFieldName As System.Windows.Forms.Button
    Friend WithEvents fcbFieldName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.btnNext = New System.Windows.Forms.Button
    Me.btnAdd = New System.Windows.Forms.Button
    Me.btnExit = New System.Windows.Forms.Button
    Me.btnDelete = New System.Windows.Forms.Button
    Me.btnCorrect = New System.Windows.Forms.Button
    Me.lblBankBranch = New System.Windows.Forms.Label
    Me.lblBankName = New System.Windows.Forms.Label
    Me.chkDisconBank = New System.Windows.Forms.CheckBox
    Me.lblBankCode = New System.Windows.Forms.Label
    Me.txtBankCode = New System.Windows.Forms.TextBox
    Me.txtHandphone = New System.Windows.Forms.TextBox
    Me.txtFaxNo = New System.Windows.Forms.TextBox
    Me.txtEmail = New System.Windows.Forms.TextBox
    Me.txtPhoneNo = New System.Windows.Forms.TextBox
    Me.txtWebSite = New System.Windows.Forms.TextBox
    Me.txtPostalCode = New System.Windows.Forms.TextBox
    Me.txtPlace = New System.Windows.Forms.TextBox
    Me.lblFaxNo = New System.Windows.Forms.Label
    Me.lblEmail = New System.Windows.Forms.Label
    Me.lblPhoneNo = New System.Windows.Forms.Label
    Me.lblWebSite = New System.Windows.Forms.Label
    Me.lblHandPhone = New System.Windows.Forms.Label
    Me.btnEditCityName = New System.Windows.Forms.Button
    Me.btnEditCountryName = New System.Windows.Forms.Button
    Me.btnEditStateName = New System.Windows.Forms.Button
    Me.lblPlace = New System.Windows.Forms.Label
    Me.lblPostalCode = New System.Windows.Forms.Label
    Me.fcbCityName = New EagleControlLibrary.FieldComboBox
    Me.fcbStateName = New EagleControlLibrary.FieldComboBox
    Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
    Me.lblCityName = New System.Windows.Forms.Label
    Me.lblStateName = New System.Windows.Forms.Label
    Me.lblCountryName = New System.Windows.Forms.Label
    Me.txtBankNote = New System.Windows.Forms.TextBox
    Me.lblBankNote = New System.Windows.Forms.Label
    Me.grdBank = New EagleControlLibrary.BankGrid
    Me.dcbBankName = New EagleControlLibrary.DistinctComboBox
    Me.dcbBankBranch = New EagleControlLibrary.DistinctComboBox
    Me.btnImport = New System.Windows.Forms.Button
    Me.FormContextMenu = New System.Windows.Forms.ContextMenu
    Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
    Me.cmnHelp = New System.Windows.Forms.MenuItem
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.btnIncharge = New System.Windows.Forms.Button
    Me.gbxView = New System.Windows.Forms.GroupBox
    Me.radLocation = New System.Windows.Forms.RadioButton
    Me.radContact = New System.Windows.Forms.RadioButton
    Me.radParticular = New System.Windows.Forms.RadioButton
    Me.txtRegistrationNo = New System.Windows.Forms.TextBox
    Me.lblRegNo = New System.Windows.Forms.Label
    Me.btnEditFieldName = New System.Windows.Forms.Button
    Me.fcbFieldName = New EagleControlLibrary.FieldComboBox
    Me.lblFieldName = New System.Windows.Forms.Label
    Me.lblAddressFormat = New System.Windows.Forms.Label
    Me.afbAddressFormat = New RalleTro.AddressFormatComboBox
    Me.lnkTutorial = New System.Windows.Forms.LinkLabel
    CType(Me.grdBank, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbxView.SuspendLayout()
    Me.SuspendLayout()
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
    'btnExit
    '
    Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnExit.Location = New System.Drawing.Point(928, 592)
    Me.btnExit.Name = "btnExit"
    Me.btnExit.Size = New System.Drawing.Size(72, 24)
    Me.btnExit.TabIndex = 28
    Me.btnExit.Text = "E&xit"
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
    'lblBankBranch
    '
    Me.lblBankBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblBankBranch.Location = New System.Drawing.Point(8, 464)
    Me.lblBankBranch.Name = "lblBankBranch"
    Me.lblBankBranch.Size = New System.Drawing.Size(352, 16)
    Me.lblBankBranch.TabIndex = 22
    Me.lblBankBranch.Text = "Branch / Division"
    '
    'lblBankName
    '
    Me.lblBankName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblBankName.Location = New System.Drawing.Point(8, 424)
    Me.lblBankName.Name = "lblBankName"
    Me.lblBankName.Size = New System.Drawing.Size(352, 16)
    Me.lblBankName.TabIndex = 21
    Me.lblBankName.Text = "Bank Name"
    '
    'chkDisconBank
    '
    Me.chkDisconBank.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.chkDisconBank.Location = New System.Drawing.Point(264, 400)
    Me.chkDisconBank.Name = "chkDisconBank"
    Me.chkDisconBank.Size = New System.Drawing.Size(96, 16)
    Me.chkDisconBank.TabIndex = 4
    Me.chkDisconBank.TabStop = False
    Me.chkDisconBank.Text = "Discontinued"
    '
    'lblBankCode
    '
    Me.lblBankCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblBankCode.Location = New System.Drawing.Point(8, 384)
    Me.lblBankCode.Name = "lblBankCode"
    Me.lblBankCode.Size = New System.Drawing.Size(104, 16)
    Me.lblBankCode.TabIndex = 45
    Me.lblBankCode.Text = "Bank Code"
    '
    'txtBankCode
    '
    Me.txtBankCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.txtBankCode.Location = New System.Drawing.Point(8, 400)
    Me.txtBankCode.MaxLength = 15
    Me.txtBankCode.Name = "txtBankCode"
    Me.txtBankCode.Size = New System.Drawing.Size(104, 20)
    Me.txtBankCode.TabIndex = 2
    Me.txtBankCode.Text = ""
    '
    'txtHandphone
    '
    Me.txtHandphone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtHandphone.Location = New System.Drawing.Point(688, 400)
    Me.txtHandphone.MaxLength = 100
    Me.txtHandphone.Name = "txtHandphone"
    Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
    Me.txtHandphone.TabIndex = 18
    Me.txtHandphone.Text = ""
    '
    'txtFaxNo
    '
    Me.txtFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtFaxNo.Location = New System.Drawing.Point(688, 440)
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
    Me.txtEmail.Location = New System.Drawing.Point(688, 480)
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
    Me.txtPhoneNo.Location = New System.Drawing.Point(688, 360)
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
    Me.txtWebSite.Location = New System.Drawing.Point(368, 560)
    Me.txtWebSite.MaxLength = 100
    Me.txtWebSite.Name = "txtWebSite"
    Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
    Me.txtWebSite.TabIndex = 16
    Me.txtWebSite.Text = ""
    '
    'txtPostalCode
    '
    Me.txtPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.txtPostalCode.Location = New System.Drawing.Point(600, 360)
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
    Me.txtPlace.Location = New System.Drawing.Point(368, 360)
    Me.txtPlace.MaxLength = 400
    Me.txtPlace.Multiline = True
    Me.txtPlace.Name = "txtPlace"
    Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.txtPlace.Size = New System.Drawing.Size(224, 64)
    Me.txtPlace.TabIndex = 7
    Me.txtPlace.Text = ""
    '
    'lblFaxNo
    '
    Me.lblFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblFaxNo.Location = New System.Drawing.Point(688, 424)
    Me.lblFaxNo.Name = "lblFaxNo"
    Me.lblFaxNo.Size = New System.Drawing.Size(312, 16)
    Me.lblFaxNo.TabIndex = 156
    Me.lblFaxNo.Text = "Fax No"
    '
    'lblEmail
    '
    Me.lblEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblEmail.Location = New System.Drawing.Point(688, 464)
    Me.lblEmail.Name = "lblEmail"
    Me.lblEmail.Size = New System.Drawing.Size(312, 16)
    Me.lblEmail.TabIndex = 157
    Me.lblEmail.Text = "Email"
    '
    'lblPhoneNo
    '
    Me.lblPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblPhoneNo.Location = New System.Drawing.Point(688, 344)
    Me.lblPhoneNo.Name = "lblPhoneNo"
    Me.lblPhoneNo.Size = New System.Drawing.Size(312, 16)
    Me.lblPhoneNo.TabIndex = 155
    Me.lblPhoneNo.Text = "Tel No"
    '
    'lblWebSite
    '
    Me.lblWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblWebSite.Location = New System.Drawing.Point(368, 544)
    Me.lblWebSite.Name = "lblWebSite"
    Me.lblWebSite.Size = New System.Drawing.Size(312, 16)
    Me.lblWebSite.TabIndex = 159
    Me.lblWebSite.Text = "Web Site"
    '
    'lblHandPhone
    '
    Me.lblHandPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblHandPhone.Location = New System.Drawing.Point(688, 384)
    Me.lblHandPhone.Name = "lblHandPhone"
    Me.lblHandPhone.Size = New System.Drawing.Size(312, 16)
    Me.lblHandPhone.TabIndex = 158
    Me.lblHandPhone.Text = "Hand Phone"
    '
    'btnEditCityName
    '
    Me.btnEditCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEditCityName.Location = New System.Drawing.Point(640, 440)
    Me.btnEditCityName.Name = "btnEditCityName"
    Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
    Me.btnEditCityName.TabIndex = 11
    Me.btnEditCityName.TabStop = False
    Me.btnEditCityName.Text = "Edit..."
    '
    'btnEditCountryName
    '
    Me.btnEditCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEditCountryName.Location = New System.Drawing.Point(640, 520)
    Me.btnEditCountryName.Name = "btnEditCountryName"
    Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
    Me.btnEditCountryName.TabIndex = 15
    Me.btnEditCountryName.TabStop = False
    Me.btnEditCountryName.Text = "Edit..."
    '
    'btnEditStateName
    '
    Me.btnEditStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEditStateName.Location = New System.Drawing.Point(640, 480)
    Me.btnEditStateName.Name = "btnEditStateName"
    Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
    Me.btnEditStateName.TabIndex = 13
    Me.btnEditStateName.TabStop = False
    Me.btnEditStateName.Text = "Edit..."
    '
    'lblPlace
    '
    Me.lblPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblPlace.Location = New System.Drawing.Point(368, 344)
    Me.lblPlace.Name = "lblPlace"
    Me.lblPlace.Size = New System.Drawing.Size(224, 16)
    Me.lblPlace.TabIndex = 141
    Me.lblPlace.Text = "Place"
    '
    'lblPostalCode
    '
    Me.lblPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblPostalCode.Location = New System.Drawing.Point(600, 344)
    Me.lblPostalCode.Name = "lblPostalCode"
    Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
    Me.lblPostalCode.TabIndex = 142
    Me.lblPostalCode.Text = "Postal Code"
    '
    'fcbCityName
    '
    Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
    Me.fcbCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.fcbCityName.BackColor = System.Drawing.SystemColors.Window
    Me.fcbCityName.DisplayMember = "CityName"
    Me.fcbCityName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.fcbCityName.Location = New System.Drawing.Point(368, 440)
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
    Me.fcbStateName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
    Me.fcbStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.fcbStateName.BackColor = System.Drawing.SystemColors.Window
    Me.fcbStateName.DisplayMember = "StateName"
    Me.fcbStateName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.fcbStateName.Location = New System.Drawing.Point(368, 480)
    Me.fcbStateName.Mandatory = False
    Me.fcbStateName.MaxDropDownItems = 20
    Me.fcbStateName.MaxLength = 100
    Me.fcbStateName.Name = "fcbStateName"
    Me.fcbStateName.Size = New System.Drawing.Size(272, 21)
    Me.fcbStateName.TabIndex = 12
    Me.fcbStateName.ValueMember = "StateID"
    Me.fcbStateName.Word = Nothing
    '
    'fcbCountryName
    '
    Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
    Me.fcbCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.fcbCountryName.BackColor = System.Drawing.SystemColors.Window
    Me.fcbCountryName.DisplayMember = "CountryName"
    Me.fcbCountryName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.fcbCountryName.Location = New System.Drawing.Point(368, 520)
    Me.fcbCountryName.Mandatory = False
    Me.fcbCountryName.MaxDropDownItems = 20
    Me.fcbCountryName.MaxLength = 100
    Me.fcbCountryName.Name = "fcbCountryName"
    Me.fcbCountryName.Size = New System.Drawing.Size(272, 21)
    Me.fcbCountryName.TabIndex = 14
    Me.fcbCountryName.ValueMember = "CountryID"
    Me.fcbCountryName.Word = Nothing
    '
    'lblCityName
    '
    Me.lblCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblCityName.Location = New System.Drawing.Point(368, 424)
    Me.lblCityName.Name = "lblCityName"
    Me.lblCityName.Size = New System.Drawing.Size(272, 16)
    Me.lblCityName.TabIndex = 143
    Me.lblCityName.Text = "City"
    '
    'lblStateName
    '
    Me.lblStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblStateName.Location = New System.Drawing.Point(368, 464)
    Me.lblStateName.Name = "lblStateName"
    Me.lblStateName.Size = New System.Drawing.Size(272, 16)
    Me.lblStateName.TabIndex = 140
    Me.lblStateName.Text = "State"
    '
    'lblCountryName
    '
    Me.lblCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblCountryName.Location = New System.Drawing.Point(368, 504)
    Me.lblCountryName.Name = "lblCountryName"
    Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
    Me.lblCountryName.TabIndex = 139
    Me.lblCountryName.Text = "Country"
    '
    'txtBankNote
    '
    Me.txtBankNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtBankNote.Location = New System.Drawing.Point(688, 520)
    Me.txtBankNote.MaxLength = 1000
    Me.txtBankNote.Multiline = True
    Me.txtBankNote.Name = "txtBankNote"
    Me.txtBankNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtBankNote.Size = New System.Drawing.Size(312, 64)
    Me.txtBankNote.TabIndex = 21
    Me.txtBankNote.Text = ""
    '
    'lblBankNote
    '
    Me.lblBankNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblBankNote.Location = New System.Drawing.Point(688, 504)
    Me.lblBankNote.Name = "lblBankNote"
    Me.lblBankNote.Size = New System.Drawing.Size(312, 16)
    Me.lblBankNote.TabIndex = 161
    Me.lblBankNote.Text = "Note"
    '
    'grdBank
    '
    Me.grdBank.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdBank.CaptionText = "Bank"
    Me.grdBank.DataMember = ""
    Me.grdBank.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.grdBank.Location = New System.Drawing.Point(8, 8)
    Me.grdBank.Name = "grdBank"
    Me.grdBank.ReadOnly = True
    Me.grdBank.ShowColumn = EagleControlLibrary.BankGrid.eGridStyle.Particular
    Me.grdBank.Size = New System.Drawing.Size(992, 328)
    Me.grdBank.SortBy = EagleControlLibrary.BankGrid.eSortOrder.No
    Me.grdBank.TabIndex = 162
    Me.grdBank.TabStop = False
    '
    'dcbBankName
    '
    Me.dcbBankName.AllowEdit = True
    Me.dcbBankName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.dcbBankName.BackColor = System.Drawing.Color.LightYellow
    Me.dcbBankName.DisplayMember = "BankName"
    Me.dcbBankName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.dcbBankName.Location = New System.Drawing.Point(8, 440)
    Me.dcbBankName.Mandatory = True
    Me.dcbBankName.MaxLength = 100
    Me.dcbBankName.Name = "dcbBankName"
    Me.dcbBankName.Size = New System.Drawing.Size(352, 21)
    Me.dcbBankName.TabIndex = 5
    Me.dcbBankName.ValueMember = "BankName"
    '
    'dcbBankBranch
    '
    Me.dcbBankBranch.AllowEdit = True
    Me.dcbBankBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.dcbBankBranch.BackColor = System.Drawing.SystemColors.Window
    Me.dcbBankBranch.DisplayMember = "BankBranch"
    Me.dcbBankBranch.ForeColor = System.Drawing.SystemColors.WindowText
    Me.dcbBankBranch.Location = New System.Drawing.Point(8, 480)
    Me.dcbBankBranch.Mandatory = False
    Me.dcbBankBranch.MaxLength = 100
    Me.dcbBankBranch.Name = "dcbBankBranch"
    Me.dcbBankBranch.Size = New System.Drawing.Size(352, 21)
    Me.dcbBankBranch.TabIndex = 6
    Me.dcbBankBranch.ValueMember = "BankBranch"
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
    'btnIncharge
    '
    Me.btnIncharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnIncharge.Location = New System.Drawing.Point(528, 592)
    Me.btnIncharge.Name = "btnIncharge"
    Me.btnIncharge.Size = New System.Drawing.Size(72, 24)
    Me.btnIncharge.TabIndex = 23
    Me.btnIncharge.Text = "In Charge"
    '
    'gbxView
    '
    Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.gbxView.Controls.Add(Me.radLocation)
    Me.gbxView.Controls.Add(Me.radContact)
    Me.gbxView.Controls.Add(Me.radParticular)
    Me.gbxView.Location = New System.Drawing.Point(8, 576)
    Me.gbxView.Name = "gbxView"
    Me.gbxView.Size = New System.Drawing.Size(232, 40)
    Me.gbxView.TabIndex = 29
    Me.gbxView.TabStop = False
    Me.gbxView.Text = "View"
    '
    'radLocation
    '
    Me.radLocation.Location = New System.Drawing.Point(84, 16)
    Me.radLocation.Name = "radLocation"
    Me.radLocation.Size = New System.Drawing.Size(72, 16)
    Me.radLocation.TabIndex = 1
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
    'txtRegistrationNo
    '
    Me.txtRegistrationNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.txtRegistrationNo.Location = New System.Drawing.Point(120, 400)
    Me.txtRegistrationNo.MaxLength = 30
    Me.txtRegistrationNo.Name = "txtRegistrationNo"
    Me.txtRegistrationNo.Size = New System.Drawing.Size(104, 20)
    Me.txtRegistrationNo.TabIndex = 3
    Me.txtRegistrationNo.Text = ""
    '
    'lblRegNo
    '
    Me.lblRegNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblRegNo.Location = New System.Drawing.Point(120, 384)
    Me.lblRegNo.Name = "lblRegNo"
    Me.lblRegNo.Size = New System.Drawing.Size(104, 16)
    Me.lblRegNo.TabIndex = 169
    Me.lblRegNo.Text = "Registration No."
    '
    'btnEditFieldName
    '
    Me.btnEditFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEditFieldName.Location = New System.Drawing.Point(320, 360)
    Me.btnEditFieldName.Name = "btnEditFieldName"
    Me.btnEditFieldName.Size = New System.Drawing.Size(40, 23)
    Me.btnEditFieldName.TabIndex = 1
    Me.btnEditFieldName.TabStop = False
    Me.btnEditFieldName.Text = "Edit..."
    '
    'fcbFieldName
    '
    Me.fcbFieldName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
    Me.fcbFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.fcbFieldName.BackColor = System.Drawing.SystemColors.Window
    Me.fcbFieldName.DisplayMember = "FieldName"
    Me.fcbFieldName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.fcbFieldName.Location = New System.Drawing.Point(8, 360)
    Me.fcbFieldName.Mandatory = False
    Me.fcbFieldName.MaxDropDownItems = 20
    Me.fcbFieldName.MaxLength = 50
    Me.fcbFieldName.Name = "fcbFieldName"
    Me.fcbFieldName.Size = New System.Drawing.Size(312, 21)
    Me.fcbFieldName.TabIndex = 0
    Me.fcbFieldName.ValueMember = "FieldID"
    Me.fcbFieldName.Word = Nothing
    '
    'lblFieldName
    '
    Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblFieldName.Location = New System.Drawing.Point(8, 344)
    Me.lblFieldName.Name = "lblFieldName"
    Me.lblFieldName.Size = New System.Drawing.Size(312, 16)
    Me.lblFieldName.TabIndex = 172
    Me.lblFieldName.Text = "Field"
    '
    'lblAddressFormat
    '
    Me.lblAddressFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblAddressFormat.Location = New System.Drawing.Point(600, 384)
    Me.lblAddressFormat.Name = "lblAddressFormat"
    Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
    Me.lblAddressFormat.TabIndex = 174
    Me.lblAddressFormat.Text = "Format"
    '
    'afbAddressFormat
    '
    Me.afbAddressFormat.AllowEdit = False
    Me.afbAddressFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.afbAddressFormat.ForeColor = System.Drawing.Color.Blue
    Me.afbAddressFormat.Location = New System.Drawing.Point(600, 400)
    Me.afbAddressFormat.Name = "afbAddressFormat"
    Me.afbAddressFormat.Size = New System.Drawing.Size(80, 21)
    Me.afbAddressFormat.TabIndex = 9
    Me.afbAddressFormat.TabStop = False
    '
    'lnkTutorial
    '
    Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lnkTutorial.Location = New System.Drawing.Point(368, 600)
    Me.lnkTutorial.Name = "lnkTutorial"
    Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
    Me.lnkTutorial.TabIndex = 179
    Me.lnkTutorial.TabStop = True
    Me.lnkTutorial.Text = "Tutorial"
    '
    'frmBank
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(1008, 622)
    Me.ContextMenu = Me.FormContextMenu
    Me.Controls.Add(Me.lnkTutorial)
    Me.Controls.Add(Me.lblAddressFormat)
    Me.Controls.Add(Me.afbAddressFormat)
    Me.Controls.Add(Me.btnEditFieldName)
    Me.Controls.Add(Me.fcbFieldName)
    Me.Controls.Add(Me.lblFieldName)
    Me.Controls.Add(Me.txtRegistrationNo)
    Me.Controls.Add(Me.txtBankNote)
    Me.Controls.Add(Me.txtBankCode)
    Me.Controls.Add(Me.txtPlace)
    Me.Controls.Add(Me.txtPostalCode)
    Me.Controls.Add(Me.txtWebSite)
    Me.Controls.Add(Me.txtPhoneNo)
    Me.Controls.Add(Me.txtEmail)
    Me.Controls.Add(Me.txtFaxNo)
    Me.Controls.Add(Me.txtHandphone)
    Me.Controls.Add(Me.lblRegNo)
    Me.Controls.Add(Me.gbxView)
    Me.Controls.Add(Me.btnIncharge)
    Me.Controls.Add(Me.btnImport)
    Me.Controls.Add(Me.grdBank)
    Me.Controls.Add(Me.btnNext)
    Me.Controls.Add(Me.btnAdd)
    Me.Controls.Add(Me.btnExit)
    Me.Controls.Add(Me.btnDelete)
    Me.Controls.Add(Me.btnCorrect)
    Me.Controls.Add(Me.lblBankNote)
    Me.Controls.Add(Me.lblBankName)
    Me.Controls.Add(Me.lblBankBranch)
    Me.Controls.Add(Me.dcbBankName)
    Me.Controls.Add(Me.dcbBankBranch)
    Me.Controls.Add(Me.lblBankCode)
    Me.Controls.Add(Me.chkDisconBank)
    Me.Controls.Add(Me.lblPostalCode)
    Me.Controls.Add(Me.lblPlace)
    Me.Controls.Add(Me.fcbCountryName)
    Me.Controls.Add(Me.lblCountryName)
    Me.Controls.Add(Me.fcbStateName)
    Me.Controls.Add(Me.fcbCityName)
    Me.Controls.Add(Me.lblCityName)
    Me.Controls.Add(Me.lblStateName)
    Me.Controls.Add(Me.btnEditStateName)
    Me.Controls.Add(Me.btnEditCountryName)
    Me.Controls.Add(Me.btnEditCityName)
    Me.Controls.Add(Me.lblPhoneNo)
    Me.Controls.Add(Me.lblEmail)
    Me.Controls.Add(Me.lblFaxNo)
    Me.Controls.Add(Me.lblHandPhone)
    Me.Controls.Add(Me.lblWebSite)
    Me.MinimumSize = New System.Drawing.Size(1016, 649)
    Me.Name = "frmBank"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Bank Editor"
    CType(Me.grdBank, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbxView.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
