<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupplierQuery
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents colMaterialID As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colMaterialName As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colMaterialNo As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colMaterialNote As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents bclDisconMaterial As System.Windows.Forms.DataGridBoolColumn
	Friend WithEvents colLeadTime As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colSupplierID As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents colMaterialUnit As System.Windows.Forms.DataGridTextBoxColumn
	Friend WithEvents grdSupplier As EagleControlLibrary.SupplierGrid
	Friend WithEvents gbxView As System.Windows.Forms.GroupBox
	Friend WithEvents radParticular As System.Windows.Forms.RadioButton
	Friend WithEvents radContact As System.Windows.Forms.RadioButton
	Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents chkShowDisconSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents lblSearchSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents txtSearchSupplierNameBranch As System.Windows.Forms.TextBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents fcbCountryWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents grdIncharge As EagleControlLibrary.InchargeGrid
    Friend WithEvents lnkGroupEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents chkShowDisconPerson As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSupplierQuery))
        Me.colMaterialID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colMaterialName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colMaterialNo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colMaterialNote = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colLeadTime = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colMaterialUnit = New System.Windows.Forms.DataGridTextBoxColumn
        Me.bclDisconMaterial = New System.Windows.Forms.DataGridBoolColumn
        Me.colSupplierID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.chkShowDisconSupplier = New System.Windows.Forms.CheckBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblSearchSupplierNameBranch = New System.Windows.Forms.Label
        Me.txtSearchSupplierNameBranch = New System.Windows.Forms.TextBox
        Me.fcbCountryWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.grdSupplier = New EagleControlLibrary.SupplierGrid
        Me.gbxView = New System.Windows.Forms.GroupBox
        Me.radLocation = New System.Windows.Forms.RadioButton
        Me.radContact = New System.Windows.Forms.RadioButton
        Me.radParticular = New System.Windows.Forms.RadioButton
        Me.btnReset = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdIncharge = New EagleControlLibrary.InchargeGrid
        Me.lnkGroupEmail = New System.Windows.Forms.LinkLabel
        Me.chkShowDisconPerson = New System.Windows.Forms.CheckBox
        CType(Me.grdSupplier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxView.SuspendLayout()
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
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(672, 432)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(328, 21)
        Me.fcbFieldWithSupplier.TabIndex = 1
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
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
        'chkShowDisconSupplier
        '
        Me.chkShowDisconSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDisconSupplier.Location = New System.Drawing.Point(672, 544)
        Me.chkShowDisconSupplier.Name = "chkShowDisconSupplier"
        Me.chkShowDisconSupplier.Size = New System.Drawing.Size(168, 16)
        Me.chkShowDisconSupplier.TabIndex = 4
        Me.chkShowDisconSupplier.Text = "Show Discon Supplier"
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
        'lblSearchSupplierNameBranch
        '
        Me.lblSearchSupplierNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchSupplierNameBranch.Location = New System.Drawing.Point(672, 456)
        Me.lblSearchSupplierNameBranch.Name = "lblSearchSupplierNameBranch"
        Me.lblSearchSupplierNameBranch.Size = New System.Drawing.Size(328, 16)
        Me.lblSearchSupplierNameBranch.TabIndex = 171
        Me.lblSearchSupplierNameBranch.Text = "Search Supplier"
        '
        'txtSearchSupplierNameBranch
        '
        Me.txtSearchSupplierNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchSupplierNameBranch.Location = New System.Drawing.Point(672, 472)
        Me.txtSearchSupplierNameBranch.MaxLength = 205
        Me.txtSearchSupplierNameBranch.Name = "txtSearchSupplierNameBranch"
        Me.txtSearchSupplierNameBranch.Size = New System.Drawing.Size(328, 20)
        Me.txtSearchSupplierNameBranch.TabIndex = 2
        Me.txtSearchSupplierNameBranch.Text = ""
        '
        'fcbCountryWithSupplier
        '
        Me.fcbCountryWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbCountryWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithSupplier.DisplayMember = "CountryName"
        Me.fcbCountryWithSupplier.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithSupplier.Location = New System.Drawing.Point(672, 512)
        Me.fcbCountryWithSupplier.Mandatory = False
        Me.fcbCountryWithSupplier.MaxDropDownItems = 20
        Me.fcbCountryWithSupplier.MaxLength = 100
        Me.fcbCountryWithSupplier.Name = "fcbCountryWithSupplier"
        Me.fcbCountryWithSupplier.Size = New System.Drawing.Size(328, 21)
        Me.fcbCountryWithSupplier.TabIndex = 3
        Me.fcbCountryWithSupplier.ValueMember = "CountryID"
        Me.fcbCountryWithSupplier.Word = Nothing
        '
        'grdSupplier
        '
        Me.grdSupplier.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSupplier.CaptionText = "Supplier"
        Me.grdSupplier.DataMember = ""
        Me.grdSupplier.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSupplier.Location = New System.Drawing.Point(8, 8)
        Me.grdSupplier.Name = "grdSupplier"
        Me.grdSupplier.ReadOnly = True
        Me.grdSupplier.ShowColumn = EagleControlLibrary.SupplierGrid.eGridStyle.Particular
        Me.grdSupplier.Size = New System.Drawing.Size(992, 352)
        Me.grdSupplier.SortBy = EagleControlLibrary.SupplierGrid.eSortOrder.CompanyName
        Me.grdSupplier.TabIndex = 174
        Me.grdSupplier.TabStop = False
        '
        'gbxView
        '
        Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxView.Controls.Add(Me.radLocation)
        Me.gbxView.Controls.Add(Me.radContact)
        Me.gbxView.Controls.Add(Me.radParticular)
        Me.gbxView.Location = New System.Drawing.Point(672, 368)
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Size = New System.Drawing.Size(328, 40)
        Me.gbxView.TabIndex = 0
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "View"
        '
        'radLocation
        '
        Me.radLocation.Location = New System.Drawing.Point(112, 16)
        Me.radLocation.Name = "radLocation"
        Me.radLocation.Size = New System.Drawing.Size(96, 16)
        Me.radLocation.TabIndex = 1
        Me.radLocation.Text = "Location"
        '
        'radContact
        '
        Me.radContact.Location = New System.Drawing.Point(216, 16)
        Me.radContact.Name = "radContact"
        Me.radContact.Size = New System.Drawing.Size(96, 16)
        Me.radContact.TabIndex = 2
        Me.radContact.Text = "Contact"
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
        Me.grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
        Me.grdIncharge.Size = New System.Drawing.Size(656, 256)
        Me.grdIncharge.SortBy = EagleControlLibrary.InchargeGrid.eSortOrder.FullName
        Me.grdIncharge.TabIndex = 175
        Me.grdIncharge.TabStop = False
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
        'frmSupplierQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 624)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkShowDisconPerson)
        Me.Controls.Add(Me.lnkGroupEmail)
        Me.Controls.Add(Me.grdIncharge)
        Me.Controls.Add(Me.fcbCountryWithSupplier)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.gbxView)
        Me.Controls.Add(Me.grdSupplier)
        Me.Controls.Add(Me.lblSearchSupplierNameBranch)
        Me.Controls.Add(Me.txtSearchSupplierNameBranch)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.chkShowDisconSupplier)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblFieldName)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmSupplierQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Query"
        CType(Me.grdSupplier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxView.ResumeLayout(False)
        CType(Me.grdIncharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
