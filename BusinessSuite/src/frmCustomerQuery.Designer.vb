<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerQuery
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCustomerQuery))
        Me.colMaterialID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colMaterialName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colMaterialNo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colMaterialNote = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colLeadTime = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.colMaterialUnit = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.bclDisconMaterial = New System.Windows.Forms.DataGridBoolColumn()
        Me.colSupplierID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.chkShowDisconCustomer = New System.Windows.Forms.CheckBox()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblSearchCustomerNameBranch = New System.Windows.Forms.Label()
        Me.txtSearchCustomerNameBranch = New System.Windows.Forms.TextBox()
        Me.fcbCountryWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.gbxView = New System.Windows.Forms.GroupBox()
        Me.radContact = New System.Windows.Forms.RadioButton()
        Me.radLocation = New System.Windows.Forms.RadioButton()
        Me.radParticular = New System.Windows.Forms.RadioButton()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.grdCustomer = New EagleControlLibrary.CustomerGrid()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.grdIncharge = New EagleControlLibrary.InchargeGrid()
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn6 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn7 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn8 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn9 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn10 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn11 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridBoolColumn1 = New System.Windows.Forms.DataGridBoolColumn()
        Me.lnkGroupEmail = New System.Windows.Forms.LinkLabel()
        Me.chkShowDisconPerson = New System.Windows.Forms.CheckBox()
        Me.gbxView.SuspendLayout()
        CType(Me.grdCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colMaterialID
        '
        Me.colMaterialID.Format = ""
        Me.colMaterialID.FormatInfo = Nothing
        Me.colMaterialID.MappingName = ""
        Me.colMaterialID.Width = -1
        '
        'colMaterialName
        '
        Me.colMaterialName.Format = ""
        Me.colMaterialName.FormatInfo = Nothing
        Me.colMaterialName.MappingName = ""
        Me.colMaterialName.Width = -1
        '
        'colMaterialNo
        '
        Me.colMaterialNo.Format = ""
        Me.colMaterialNo.FormatInfo = Nothing
        Me.colMaterialNo.MappingName = ""
        Me.colMaterialNo.Width = -1
        '
        'colMaterialNote
        '
        Me.colMaterialNote.Format = ""
        Me.colMaterialNote.FormatInfo = Nothing
        Me.colMaterialNote.MappingName = ""
        Me.colMaterialNote.Width = -1
        '
        'colLeadTime
        '
        Me.colLeadTime.Format = ""
        Me.colLeadTime.FormatInfo = Nothing
        Me.colLeadTime.MappingName = ""
        Me.colLeadTime.Width = -1
        '
        'colMaterialUnit
        '
        Me.colMaterialUnit.Format = ""
        Me.colMaterialUnit.FormatInfo = Nothing
        Me.colMaterialUnit.MappingName = ""
        Me.colMaterialUnit.Width = -1
        '
        'bclDisconMaterial
        '
        Me.bclDisconMaterial.FalseValue = False
        Me.bclDisconMaterial.MappingName = ""
        Me.bclDisconMaterial.NullValue = resources.GetObject("bclDisconMaterial.NullValue")
        Me.bclDisconMaterial.TrueValue = True
        Me.bclDisconMaterial.Width = -1
        '
        'colSupplierID
        '
        Me.colSupplierID.Format = ""
        Me.colSupplierID.FormatInfo = Nothing
        Me.colSupplierID.MappingName = ""
        Me.colSupplierID.Width = -1
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(672, 432)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(328, 21)
        Me.fcbFieldWithCustomer.TabIndex = 1
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(672, 416)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(328, 16)
        Me.lblFieldName.TabIndex = 10
        Me.lblFieldName.Text = "Field"
        '
        'chkShowDisconCustomer
        '
        Me.chkShowDisconCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDisconCustomer.Location = New System.Drawing.Point(672, 544)
        Me.chkShowDisconCustomer.Name = "chkShowDisconCustomer"
        Me.chkShowDisconCustomer.Size = New System.Drawing.Size(168, 16)
        Me.chkShowDisconCustomer.TabIndex = 4
        Me.chkShowDisconCustomer.Text = "Show Discon Customer"
        '
        'lblCountryName
        '
        Me.lblCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCountryName.Location = New System.Drawing.Point(672, 496)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(328, 16)
        Me.lblCountryName.TabIndex = 1
        Me.lblCountryName.Text = "Country"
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
        'lblSearchCustomerNameBranch
        '
        Me.lblSearchCustomerNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchCustomerNameBranch.Location = New System.Drawing.Point(672, 456)
        Me.lblSearchCustomerNameBranch.Name = "lblSearchCustomerNameBranch"
        Me.lblSearchCustomerNameBranch.Size = New System.Drawing.Size(328, 16)
        Me.lblSearchCustomerNameBranch.TabIndex = 171
        Me.lblSearchCustomerNameBranch.Text = "Search Customer"
        '
        'txtSearchCustomerNameBranch
        '
        Me.txtSearchCustomerNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchCustomerNameBranch.Location = New System.Drawing.Point(672, 472)
        Me.txtSearchCustomerNameBranch.MaxLength = 205
        Me.txtSearchCustomerNameBranch.Name = "txtSearchCustomerNameBranch"
        Me.txtSearchCustomerNameBranch.Size = New System.Drawing.Size(328, 20)
        Me.txtSearchCustomerNameBranch.TabIndex = 2
        Me.txtSearchCustomerNameBranch.Text = ""
        '
        'fcbCountryWithCustomer
        '
        Me.fcbCountryWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbCountryWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithCustomer.DisplayMember = "CountryName"
        Me.fcbCountryWithCustomer.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithCustomer.Location = New System.Drawing.Point(672, 512)
        Me.fcbCountryWithCustomer.Mandatory = False
        Me.fcbCountryWithCustomer.MaxDropDownItems = 20
        Me.fcbCountryWithCustomer.MaxLength = 100
        Me.fcbCountryWithCustomer.Name = "fcbCountryWithCustomer"
        Me.fcbCountryWithCustomer.Size = New System.Drawing.Size(328, 21)
        Me.fcbCountryWithCustomer.TabIndex = 3
        Me.fcbCountryWithCustomer.ValueMember = "CountryID"
        Me.fcbCountryWithCustomer.Word = Nothing
        '
        'gbxView
        '
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Location = New System.Drawing.Point(672, 368)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Size = New System.Drawing.Size(328, 40)
        Me.gbxView.TabIndex = 0
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "View"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(216, 16)
        Me.radContact.Name = "radContact"
        Me.radContact.Size = New System.Drawing.Size(96, 16)
        Me.radContact.TabIndex = 2
        Me.radContact.Text = "Contact"
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(112, 16)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.Size = New System.Drawing.Size(96, 16)
        Me.radLocation.TabIndex = 1
        Me.radLocation.Text = "Location"
        '
        'radParticular
        '
        Me.radParticular.Checked = True
        Me.radParticular.Location = New System.Drawing.Point(8, 16)
        Me.radParticular.Name = "radParticular"
        Me.radParticular.Size = New System.Drawing.Size(96, 16)
        Me.radParticular.TabIndex = 0
        Me.radParticular.TabStop = True
        Me.radParticular.Text = "Particular"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 592)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "&Reset"
        '
        'grdCustomer
        '
        Me.grdCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCustomer.CaptionText = "Customer"
        Me.grdCustomer.DataMember = ""
        Me.grdCustomer.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCustomer.Location = New System.Drawing.Point(8, 8)
        Me.grdCustomer.Name = "grdCustomer"
        Me.grdCustomer.ReadOnly = True
        Me.grdCustomer.ShowColumn = EagleControlLibrary.CustomerGrid.eGridStyle.Particular
        Me.grdCustomer.Size = New System.Drawing.Size(992, 352)
        Me.grdCustomer.SortBy = EagleControlLibrary.CustomerGrid.eSortOrder.asFieldName_CountryName_CompanyName
        Me.grdCustomer.TabIndex = 177
        Me.grdCustomer.TabStop = False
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
        Me.cmnHelp.Visible = False
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdIncharge
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5, Me.DataGridTextBoxColumn6, Me.DataGridTextBoxColumn7, Me.DataGridTextBoxColumn8, Me.DataGridTextBoxColumn9, Me.DataGridTextBoxColumn10, Me.DataGridTextBoxColumn11, Me.DataGridBoolColumn1})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = ""
        '
        'grdIncharge
        '
        Me.grdIncharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdIncharge.CaptionText = "Person In Charge"
        Me.grdIncharge.DataMember = ""
        Me.grdIncharge.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdIncharge.Location = New System.Drawing.Point(8, 360)
        Me.grdIncharge.Name = "grdIncharge"
        Me.grdIncharge.ReadOnly = True
        Me.grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Left
        Me.grdIncharge.Size = New System.Drawing.Size(656, 256)
        Me.grdIncharge.SortBy = EagleControlLibrary.InchargeGrid.eSortOrder.Low2High
        Me.grdIncharge.TabIndex = 178
        Me.grdIncharge.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.grdIncharge.TabStop = False
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "IchID"
        Me.DataGridTextBoxColumn1.MappingName = "InchargeID"
        Me.DataGridTextBoxColumn1.Width = 0
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "PerID"
        Me.DataGridTextBoxColumn2.MappingName = "PersonID"
        Me.DataGridTextBoxColumn2.Width = 0
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "DptID"
        Me.DataGridTextBoxColumn3.MappingName = "DepartmentID"
        Me.DataGridTextBoxColumn3.Width = 0
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "TitID"
        Me.DataGridTextBoxColumn4.MappingName = "TitleID"
        Me.DataGridTextBoxColumn4.Width = 0
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Identity No"
        Me.DataGridTextBoxColumn5.MappingName = "IdentityNo"
        Me.DataGridTextBoxColumn5.Width = 0
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.HeaderText = "Full Name"
        Me.DataGridTextBoxColumn6.MappingName = "FullName"
        Me.DataGridTextBoxColumn6.Width = 200
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Format = ""
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.HeaderText = "Given Name"
        Me.DataGridTextBoxColumn7.MappingName = "GivenName"
        Me.DataGridTextBoxColumn7.Width = 0
        '
        'DataGridTextBoxColumn8
        '
        Me.DataGridTextBoxColumn8.Format = ""
        Me.DataGridTextBoxColumn8.FormatInfo = Nothing
        Me.DataGridTextBoxColumn8.HeaderText = "Surname"
        Me.DataGridTextBoxColumn8.MappingName = "Surname"
        Me.DataGridTextBoxColumn8.Width = 0
        '
        'DataGridTextBoxColumn9
        '
        Me.DataGridTextBoxColumn9.Format = ""
        Me.DataGridTextBoxColumn9.FormatInfo = Nothing
        Me.DataGridTextBoxColumn9.HeaderText = "Department"
        Me.DataGridTextBoxColumn9.MappingName = "DepartmentName"
        Me.DataGridTextBoxColumn9.Width = 150
        '
        'DataGridTextBoxColumn10
        '
        Me.DataGridTextBoxColumn10.Format = ""
        Me.DataGridTextBoxColumn10.FormatInfo = Nothing
        Me.DataGridTextBoxColumn10.HeaderText = "Job Title"
        Me.DataGridTextBoxColumn10.MappingName = "TitleName"
        Me.DataGridTextBoxColumn10.Width = 150
        '
        'DataGridTextBoxColumn11
        '
        Me.DataGridTextBoxColumn11.Format = ""
        Me.DataGridTextBoxColumn11.FormatInfo = Nothing
        Me.DataGridTextBoxColumn11.HeaderText = "Note"
        Me.DataGridTextBoxColumn11.MappingName = "InchargeNote"
        Me.DataGridTextBoxColumn11.Width = 75
        '
        'DataGridBoolColumn1
        '
        Me.DataGridBoolColumn1.FalseValue = False
        Me.DataGridBoolColumn1.HeaderText = "Left"
        Me.DataGridBoolColumn1.MappingName = "DisconPerson"
        Me.DataGridBoolColumn1.NullValue = resources.GetObject("DataGridBoolColumn1.NullValue")
        Me.DataGridBoolColumn1.TrueValue = True
        Me.DataGridBoolColumn1.Width = 0
        '
        'lnkGroupEmail
        '
        Me.lnkGroupEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkGroupEmail.Location = New System.Drawing.Point(672, 592)
        Me.lnkGroupEmail.Name = "lnkGroupEmail"
        Me.lnkGroupEmail.Size = New System.Drawing.Size(160, 16)
        Me.lnkGroupEmail.TabIndex = 6
        Me.lnkGroupEmail.TabStop = True
        Me.lnkGroupEmail.Text = "Group Email"
        '
        'chkShowDisconPerson
        '
        Me.chkShowDisconPerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDisconPerson.Location = New System.Drawing.Point(864, 544)
        Me.chkShowDisconPerson.Name = "chkShowDisconPerson"
        Me.chkShowDisconPerson.Size = New System.Drawing.Size(136, 16)
        Me.chkShowDisconPerson.TabIndex = 5
        Me.chkShowDisconPerson.Text = "Show Left"
        '
        'frmCustomerQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 624)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkShowDisconPerson)
        Me.Controls.Add(Me.lnkGroupEmail)
        Me.Controls.Add(Me.grdIncharge)
        Me.Controls.Add(Me.fcbCountryWithCustomer)
        Me.Controls.Add(Me.grdCustomer)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.lblSearchCustomerNameBranch)
        Me.Controls.Add(Me.txtSearchCustomerNameBranch)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.chkShowDisconCustomer)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblFieldName)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmCustomerQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Query"
        Me.gbxView.ResumeLayout(False)
        CType(Me.grdCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents colMaterialID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colMaterialNo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colMaterialNote As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents bclDisconMaterial As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents colLeadTime As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colSupplierID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents colMaterialUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lnkGroupEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents chkShowDisconPerson As System.Windows.Forms.CheckBox
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents grdIncharge As EagleControlLibrary.InchargeGrid
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colMaterialName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents grdCustomer As EagleControlLibrary.CustomerGrid
    Friend WithEvents DataGridTextBoxColumn6 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn7 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn8 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridBoolColumn1 As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents DataGridTextBoxColumn9 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn10 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn11 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents chkShowDisconCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents fcbCountryWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents txtSearchCustomerNameBranch As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSearchCustomerNameBranch As System.Windows.Forms.Label
End Class
