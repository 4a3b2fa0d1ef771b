Partial Class frmSupplier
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

    Friend WithEvents txtSupplierNote As System.Windows.Forms.TextBox
    Friend WithEvents lblSupplierCode As System.Windows.Forms.Label
    Friend WithEvents lblSupplierName As System.Windows.Forms.Label
    Friend WithEvents lblSupplierNote As System.Windows.Forms.Label
    Friend WithEvents txtSupplierCode As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtHandphone As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents fcbFieldName As EagleControlLibrary.FieldComboBox
    Friend WithEvents grdSupplier As EagleControlLibrary.SupplierGrid
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents fcbCityName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbStateName As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnEditStateName As System.Windows.Forms.Button
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents btnEditCityName As System.Windows.Forms.Button
    Friend WithEvents btnEditFieldName As System.Windows.Forms.Button
    Friend WithEvents fcbCurrencyName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkDisconSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblSupplierBranch As System.Windows.Forms.Label
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnIncharge As System.Windows.Forms.Button
    Friend WithEvents dcbSupplierName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbSupplierBranch As EagleControlLibrary.DistinctComboBox
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRegNo As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdSupplier = New EagleControlLibrary.SupplierGrid
        Me.fcbFieldName = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.lblSupplierNote = New System.Windows.Forms.Label
        Me.lblSupplierName = New System.Windows.Forms.Label
        Me.lblSupplierCode = New System.Windows.Forms.Label
        Me.chkDisconSupplier = New System.Windows.Forms.CheckBox
        Me.txtSupplierNote = New System.Windows.Forms.TextBox
        Me.txtSupplierCode = New System.Windows.Forms.TextBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblWebSite = New System.Windows.Forms.Label
        Me.txtWebSite = New System.Windows.Forms.TextBox
        Me.lblHandPhone = New System.Windows.Forms.Label
        Me.txtHandphone = New System.Windows.Forms.TextBox
        Me.lblFaxNo = New System.Windows.Forms.Label
        Me.txtFaxNo = New System.Windows.Forms.TextBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblCityName = New System.Windows.Forms.Label
        Me.lblPostalCode = New System.Windows.Forms.Label
        Me.lblPlace = New System.Windows.Forms.Label
        Me.lblStateName = New System.Windows.Forms.Label
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.txtPostalCode = New System.Windows.Forms.TextBox
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.dcbSupplierBranch = New EagleControlLibrary.DistinctComboBox
        Me.dcbSupplierName = New EagleControlLibrary.DistinctComboBox
        Me.lblSupplierBranch = New System.Windows.Forms.Label
        Me.lblCurrencyName = New System.Windows.Forms.Label
        Me.fcbCurrencyName = New EagleControlLibrary.FieldComboBox
        Me.btnEditFieldName = New System.Windows.Forms.Button
        Me.btnEditCityName = New System.Windows.Forms.Button
        Me.btnEditCountryName = New System.Windows.Forms.Button
        Me.btnEditStateName = New System.Windows.Forms.Button
        Me.fcbCityName = New EagleControlLibrary.FieldComboBox
        Me.fcbStateName = New EagleControlLibrary.FieldComboBox
        Me.fcbCountryName = New EagleControlLibrary.FieldComboBox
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
        Me.lblPaymentMode = New System.Windows.Forms.Label
        Me.fcbPaymentMode = New EagleControlLibrary.FieldComboBox
        Me.lblAddressFormat = New System.Windows.Forms.Label
        Me.afbAddressFormat = New RalleTro.AddressFormatComboBox
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel
        CType(Me.grdSupplier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdSupplier
        '
        Me.grdSupplier.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.grdSupplier.CaptionText = "Supplier"
        Me.grdSupplier.DataMember = ""
        Me.grdSupplier.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSupplier.Location = New System.Drawing.Point(8, 8)
        Me.grdSupplier.Name = "grdSupplier"
        Me.grdSupplier.ReadOnly = True
        Me.grdSupplier.ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
        Me.grdSupplier.Size = New System.Drawing.Size(992, 328)
        Me.grdSupplier.SortBy = EagleControlLibrary.SupplierGrid.eSortOrder.SupplierName
        Me.grdSupplier.TabIndex = 0
        Me.grdSupplier.TabStop = False
        '
        'fcbFieldName
        '
        Me.fcbFieldName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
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
        Me.fcbFieldName.TabIndex = 1
        Me.fcbFieldName.ValueMember = "FieldID"
        Me.fcbFieldName.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(8, 344)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(312, 16)
        Me.lblFieldName.TabIndex = 33
        Me.lblFieldName.Text = "Field"
        '
        'lblSupplierNote
        '
        Me.lblSupplierNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierNote.Location = New System.Drawing.Point(688, 504)
        Me.lblSupplierNote.Name = "lblSupplierNote"
        Me.lblSupplierNote.Size = New System.Drawing.Size(312, 16)
        Me.lblSupplierNote.TabIndex = 7
        Me.lblSupplierNote.Text = "Note"
        '
        'lblSupplierName
        '
        Me.lblSupplierName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierName.Location = New System.Drawing.Point(8, 424)
        Me.lblSupplierName.Name = "lblSupplierName"
        Me.lblSupplierName.Size = New System.Drawing.Size(352, 16)
        Me.lblSupplierName.TabIndex = 6
        Me.lblSupplierName.Text = "Supplier Name"
        '
        'lblSupplierCode
        '
        Me.lblSupplierCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierCode.Location = New System.Drawing.Point(8, 384)
        Me.lblSupplierCode.Name = "lblSupplierCode"
        Me.lblSupplierCode.Size = New System.Drawing.Size(104, 16)
        Me.lblSupplierCode.TabIndex = 5
        Me.lblSupplierCode.Text = "Supplier Code"
        '
        'chkDisconSupplier
        '
        Me.chkDisconSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDisconSupplier.Location = New System.Drawing.Point(264, 400)
        Me.chkDisconSupplier.Name = "chkDisconSupplier"
        Me.chkDisconSupplier.Size = New System.Drawing.Size(96, 16)
        Me.chkDisconSupplier.TabIndex = 5
        Me.chkDisconSupplier.TabStop = False
        Me.chkDisconSupplier.Text = "Discontinued"
        '
        'txtSupplierNote
        '
        Me.txtSupplierNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSupplierNote.Location = New System.Drawing.Point(688, 520)
        Me.txtSupplierNote.MaxLength = 1000
        Me.txtSupplierNote.Multiline = True
        Me.txtSupplierNote.Name = "txtSupplierNote"
        Me.txtSupplierNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSupplierNote.Size = New System.Drawing.Size(312, 56)
        Me.txtSupplierNote.TabIndex = 24
        Me.txtSupplierNote.Text = ""
        '
        'txtSupplierCode
        '
        Me.txtSupplierCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSupplierCode.Location = New System.Drawing.Point(8, 400)
        Me.txtSupplierCode.MaxLength = 15
        Me.txtSupplierCode.Name = "txtSupplierCode"
        Me.txtSupplierCode.Size = New System.Drawing.Size(104, 20)
        Me.txtSupplierCode.TabIndex = 3
        Me.txtSupplierCode.Text = ""
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 31
        Me.btnExit.Text = "E&xit"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(448, 592)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 25
        Me.btnNext.Text = "Nex&t"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(848, 592)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 30
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(768, 592)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 29
        Me.btnCorrect.Text = "&Correct"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(688, 592)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 28
        Me.btnAdd.Text = "&Add"
        '
        'lblWebSite
        '
        Me.lblWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblWebSite.Location = New System.Drawing.Point(368, 544)
        Me.lblWebSite.Name = "lblWebSite"
        Me.lblWebSite.Size = New System.Drawing.Size(312, 16)
        Me.lblWebSite.TabIndex = 32
        Me.lblWebSite.Text = "Web Site"
        '
        'txtWebSite
        '
        Me.txtWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWebSite.BackColor = System.Drawing.Color.Honeydew
        Me.txtWebSite.Location = New System.Drawing.Point(368, 560)
        Me.txtWebSite.MaxLength = 100
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(312, 20)
        Me.txtWebSite.TabIndex = 19
        Me.txtWebSite.Text = ""
        '
        'lblHandPhone
        '
        Me.lblHandPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHandPhone.Location = New System.Drawing.Point(688, 384)
        Me.lblHandPhone.Name = "lblHandPhone"
        Me.lblHandPhone.Size = New System.Drawing.Size(312, 16)
        Me.lblHandPhone.TabIndex = 28
        Me.lblHandPhone.Text = "Hand Phone"
        '
        'txtHandphone
        '
        Me.txtHandphone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHandphone.Location = New System.Drawing.Point(688, 400)
        Me.txtHandphone.MaxLength = 100
        Me.txtHandphone.Name = "txtHandphone"
        Me.txtHandphone.Size = New System.Drawing.Size(312, 20)
        Me.txtHandphone.TabIndex = 21
        Me.txtHandphone.Text = ""
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFaxNo.Location = New System.Drawing.Point(688, 424)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(312, 16)
        Me.lblFaxNo.TabIndex = 24
        Me.lblFaxNo.Text = "Fax No"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaxNo.Location = New System.Drawing.Point(688, 440)
        Me.txtFaxNo.MaxLength = 100
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(312, 20)
        Me.txtFaxNo.TabIndex = 22
        Me.txtFaxNo.Text = ""
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhoneNo.Location = New System.Drawing.Point(688, 344)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(312, 16)
        Me.lblPhoneNo.TabIndex = 22
        Me.lblPhoneNo.Text = "Tel No"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneNo.Location = New System.Drawing.Point(688, 360)
        Me.txtPhoneNo.MaxLength = 100
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(312, 20)
        Me.txtPhoneNo.TabIndex = 20
        Me.txtPhoneNo.Text = ""
        '
        'lblCityName
        '
        Me.lblCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCityName.Location = New System.Drawing.Point(368, 424)
        Me.lblCityName.Name = "lblCityName"
        Me.lblCityName.Size = New System.Drawing.Size(272, 16)
        Me.lblCityName.TabIndex = 20
        Me.lblCityName.Text = "City"
        '
        'lblPostalCode
        '
        Me.lblPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPostalCode.Location = New System.Drawing.Point(600, 344)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.Size = New System.Drawing.Size(80, 16)
        Me.lblPostalCode.TabIndex = 19
        Me.lblPostalCode.Text = "Postal Code"
        '
        'lblPlace
        '
        Me.lblPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPlace.Location = New System.Drawing.Point(368, 344)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(224, 16)
        Me.lblPlace.TabIndex = 18
        Me.lblPlace.Text = "Place"
        '
        'lblStateName
        '
        Me.lblStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStateName.Location = New System.Drawing.Point(368, 464)
        Me.lblStateName.Name = "lblStateName"
        Me.lblStateName.Size = New System.Drawing.Size(272, 16)
        Me.lblStateName.TabIndex = 17
        Me.lblStateName.Text = "State"
        '
        'lblCountryName
        '
        Me.lblCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCountryName.Location = New System.Drawing.Point(368, 504)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
        Me.lblCountryName.TabIndex = 16
        Me.lblCountryName.Text = "Country"
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPostalCode.Location = New System.Drawing.Point(600, 360)
        Me.txtPostalCode.MaxLength = 15
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(80, 20)
        Me.txtPostalCode.TabIndex = 11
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
        Me.txtPlace.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPlace.Size = New System.Drawing.Size(224, 64)
        Me.txtPlace.TabIndex = 10
        Me.txtPlace.Text = ""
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
        Me.txtEmail.TabIndex = 23
        Me.txtEmail.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail.Location = New System.Drawing.Point(688, 464)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(312, 16)
        Me.lblEmail.TabIndex = 26
        Me.lblEmail.Text = "Email"
        '
        'dcbSupplierBranch
        '
        Me.dcbSupplierBranch.AllowEdit = True
        Me.dcbSupplierBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcbSupplierBranch.BackColor = System.Drawing.SystemColors.Window
        Me.dcbSupplierBranch.DisplayMember = "SupplierBranch"
        Me.dcbSupplierBranch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbSupplierBranch.Location = New System.Drawing.Point(8, 480)
        Me.dcbSupplierBranch.Mandatory = False
        Me.dcbSupplierBranch.MaxLength = 100
        Me.dcbSupplierBranch.Name = "dcbSupplierBranch"
        Me.dcbSupplierBranch.Size = New System.Drawing.Size(352, 21)
        Me.dcbSupplierBranch.TabIndex = 7
        Me.dcbSupplierBranch.ValueMember = "SupplierBranch"
        '
        'dcbSupplierName
        '
        Me.dcbSupplierName.AllowEdit = True
        Me.dcbSupplierName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcbSupplierName.BackColor = System.Drawing.Color.LightYellow
        Me.dcbSupplierName.DisplayMember = "SupplierName"
        Me.dcbSupplierName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbSupplierName.Location = New System.Drawing.Point(8, 440)
        Me.dcbSupplierName.Mandatory = True
        Me.dcbSupplierName.MaxLength = 100
        Me.dcbSupplierName.Name = "dcbSupplierName"
        Me.dcbSupplierName.Size = New System.Drawing.Size(352, 21)
        Me.dcbSupplierName.TabIndex = 6
        Me.dcbSupplierName.ValueMember = "SupplierName"
        '
        'lblSupplierBranch
        '
        Me.lblSupplierBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierBranch.Location = New System.Drawing.Point(8, 464)
        Me.lblSupplierBranch.Name = "lblSupplierBranch"
        Me.lblSupplierBranch.Size = New System.Drawing.Size(352, 16)
        Me.lblSupplierBranch.TabIndex = 182
        Me.lblSupplierBranch.Text = "Branch / Division"
        '
        'lblCurrencyName
        '
        Me.lblCurrencyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurrencyName.Location = New System.Drawing.Point(8, 504)
        Me.lblCurrencyName.Name = "lblCurrencyName"
        Me.lblCurrencyName.Size = New System.Drawing.Size(168, 16)
        Me.lblCurrencyName.TabIndex = 113
        Me.lblCurrencyName.Text = "Currency"
        '
        'fcbCurrencyName
        '
        Me.fcbCurrencyName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Blank
        Me.fcbCurrencyName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCurrencyName.BackColor = System.Drawing.Color.LightYellow
        Me.fcbCurrencyName.DisplayMember = "CurrencyName"
        Me.fcbCurrencyName.ForeColor = System.Drawing.Color.Gray
        Me.fcbCurrencyName.Location = New System.Drawing.Point(8, 520)
        Me.fcbCurrencyName.Mandatory = True
        Me.fcbCurrencyName.MaxDropDownItems = 20
        Me.fcbCurrencyName.MaxLength = 50
        Me.fcbCurrencyName.Name = "fcbCurrencyName"
        Me.fcbCurrencyName.Size = New System.Drawing.Size(168, 21)
        Me.fcbCurrencyName.TabIndex = 8
        Me.fcbCurrencyName.ValueMember = "CurrencyID"
        Me.fcbCurrencyName.Word = Nothing
        '
        'btnEditFieldName
        '
        Me.btnEditFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditFieldName.Location = New System.Drawing.Point(320, 360)
        Me.btnEditFieldName.Name = "btnEditFieldName"
        Me.btnEditFieldName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditFieldName.TabIndex = 2
        Me.btnEditFieldName.TabStop = False
        Me.btnEditFieldName.Text = "Edit..."
        '
        'btnEditCityName
        '
        Me.btnEditCityName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditCityName.Location = New System.Drawing.Point(640, 440)
        Me.btnEditCityName.Name = "btnEditCityName"
        Me.btnEditCityName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCityName.TabIndex = 14
        Me.btnEditCityName.TabStop = False
        Me.btnEditCityName.Text = "Edit..."
        '
        'btnEditCountryName
        '
        Me.btnEditCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditCountryName.Location = New System.Drawing.Point(640, 520)
        Me.btnEditCountryName.Name = "btnEditCountryName"
        Me.btnEditCountryName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditCountryName.TabIndex = 18
        Me.btnEditCountryName.TabStop = False
        Me.btnEditCountryName.Text = "Edit..."
        '
        'btnEditStateName
        '
        Me.btnEditStateName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditStateName.Location = New System.Drawing.Point(640, 480)
        Me.btnEditStateName.Name = "btnEditStateName"
        Me.btnEditStateName.Size = New System.Drawing.Size(40, 23)
        Me.btnEditStateName.TabIndex = 16
        Me.btnEditStateName.TabStop = False
        Me.btnEditStateName.Text = "Edit..."
        '
        'fcbCityName
        '
        Me.fcbCityName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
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
        Me.fcbCityName.TabIndex = 13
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
        Me.fcbStateName.Location = New System.Drawing.Point(368, 480)
        Me.fcbStateName.Mandatory = False
        Me.fcbStateName.MaxDropDownItems = 20
        Me.fcbStateName.MaxLength = 100
        Me.fcbStateName.Name = "fcbStateName"
        Me.fcbStateName.Size = New System.Drawing.Size(272, 21)
        Me.fcbStateName.TabIndex = 15
        Me.fcbStateName.ValueMember = "StateID"
        Me.fcbStateName.Word = Nothing
        '
        'fcbCountryName
        '
        Me.fcbCountryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.System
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
        Me.fcbCountryName.TabIndex = 17
        Me.fcbCountryName.ValueMember = "CountryID"
        Me.fcbCountryName.Word = Nothing
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Location = New System.Drawing.Point(608, 592)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(72, 24)
        Me.btnImport.TabIndex = 27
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
        Me.btnIncharge.TabIndex = 26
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
        Me.gbxView.TabIndex = 32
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
        'txtRegistrationNo
        '
        Me.txtRegistrationNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRegistrationNo.Location = New System.Drawing.Point(120, 400)
        Me.txtRegistrationNo.MaxLength = 30
        Me.txtRegistrationNo.Name = "txtRegistrationNo"
        Me.txtRegistrationNo.Size = New System.Drawing.Size(104, 20)
        Me.txtRegistrationNo.TabIndex = 4
        Me.txtRegistrationNo.Text = ""
        '
        'lblRegNo
        '
        Me.lblRegNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRegNo.Location = New System.Drawing.Point(120, 384)
        Me.lblRegNo.Name = "lblRegNo"
        Me.lblRegNo.Size = New System.Drawing.Size(104, 16)
        Me.lblRegNo.TabIndex = 188
        Me.lblRegNo.Text = "Registration No."
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPaymentMode.Location = New System.Drawing.Point(184, 504)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(176, 16)
        Me.lblPaymentMode.TabIndex = 190
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'fcbPaymentMode
        '
        Me.fcbPaymentMode.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Blank
        Me.fcbPaymentMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbPaymentMode.BackColor = System.Drawing.SystemColors.Window
        Me.fcbPaymentMode.DisplayMember = "PaymentMode"
        Me.fcbPaymentMode.ForeColor = System.Drawing.Color.Blue
        Me.fcbPaymentMode.Location = New System.Drawing.Point(184, 520)
        Me.fcbPaymentMode.Mandatory = False
        Me.fcbPaymentMode.MaxDropDownItems = 20
        Me.fcbPaymentMode.MaxLength = 50
        Me.fcbPaymentMode.Name = "fcbPaymentMode"
        Me.fcbPaymentMode.Size = New System.Drawing.Size(176, 21)
        Me.fcbPaymentMode.TabIndex = 9
        Me.fcbPaymentMode.ValueMember = "PaymentID"
        Me.fcbPaymentMode.Word = Nothing
        '
        'lblAddressFormat
        '
        Me.lblAddressFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAddressFormat.Location = New System.Drawing.Point(600, 384)
        Me.lblAddressFormat.Name = "lblAddressFormat"
        Me.lblAddressFormat.Size = New System.Drawing.Size(80, 16)
        Me.lblAddressFormat.TabIndex = 224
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
        Me.afbAddressFormat.TabIndex = 12
        Me.afbAddressFormat.TabStop = False
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(368, 600)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(72, 16)
        Me.lnkTutorial.TabIndex = 225
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmSupplier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.lblAddressFormat)
        Me.Controls.Add(Me.afbAddressFormat)
        Me.Controls.Add(Me.lblPaymentMode)
        Me.Controls.Add(Me.fcbPaymentMode)
        Me.Controls.Add(Me.txtRegistrationNo)
        Me.Controls.Add(Me.txtSupplierNote)
        Me.Controls.Add(Me.txtFaxNo)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.txtHandphone)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtWebSite)
        Me.Controls.Add(Me.txtPostalCode)
        Me.Controls.Add(Me.txtPlace)
        Me.Controls.Add(Me.txtSupplierCode)
        Me.Controls.Add(Me.lblRegNo)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.btnIncharge)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.grdSupplier)
        Me.Controls.Add(Me.lblSupplierNote)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblPhoneNo)
        Me.Controls.Add(Me.lblHandPhone)
        Me.Controls.Add(Me.lblFaxNo)
        Me.Controls.Add(Me.lblWebSite)
        Me.Controls.Add(Me.fcbCountryName)
        Me.Controls.Add(Me.lblCityName)
        Me.Controls.Add(Me.lblPostalCode)
        Me.Controls.Add(Me.lblPlace)
        Me.Controls.Add(Me.lblStateName)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.btnEditCityName)
        Me.Controls.Add(Me.btnEditCountryName)
        Me.Controls.Add(Me.btnEditStateName)
        Me.Controls.Add(Me.fcbCityName)
        Me.Controls.Add(Me.fcbStateName)
        Me.Controls.Add(Me.chkDisconSupplier)
        Me.Controls.Add(Me.dcbSupplierBranch)
        Me.Controls.Add(Me.dcbSupplierName)
        Me.Controls.Add(Me.lblSupplierBranch)
        Me.Controls.Add(Me.lblCurrencyName)
        Me.Controls.Add(Me.fcbCurrencyName)
        Me.Controls.Add(Me.btnEditFieldName)
        Me.Controls.Add(Me.fcbFieldName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblSupplierName)
        Me.Controls.Add(Me.lblSupplierCode)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmSupplier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Editor"
        CType(Me.grdSupplier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
