<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeQuery
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
  Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
  Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents lblJobDescription As System.Windows.Forms.Label
  Friend WithEvents txtJobDescription As System.Windows.Forms.TextBox
  Friend WithEvents txtSearchFullName As System.Windows.Forms.TextBox
  Friend WithEvents btnReset As System.Windows.Forms.Button
  Friend WithEvents gbxView As System.Windows.Forms.GroupBox
  Friend WithEvents radLocation As System.Windows.Forms.RadioButton
  Friend WithEvents radContact As System.Windows.Forms.RadioButton
  Friend WithEvents radParticular As System.Windows.Forms.RadioButton
  Friend WithEvents chkShowDisconEmployee As System.Windows.Forms.CheckBox
  Friend WithEvents btnExit As System.Windows.Forms.Button
  Friend WithEvents grdEmployee As EagleControlLibrary.EmployeeGrid
  Friend WithEvents grdPosition As EagleControlLibrary.PositionGrid
  Friend WithEvents lblSearchFullName As System.Windows.Forms.Label
  Friend WithEvents lblCountryName As System.Windows.Forms.Label
  Friend WithEvents lblPositionAsAt As System.Windows.Forms.Label
  Friend WithEvents dtePositionAsAt As System.Windows.Forms.DateTimePicker
  Friend WithEvents fcbCountryWithEmployee As EagleControlLibrary.FieldComboBox
  Friend WithEvents lnkGroupEmail As System.Windows.Forms.LinkLabel

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.FormContextMenu = New System.Windows.Forms.ContextMenu
    Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
    Me.cmnHelp = New System.Windows.Forms.MenuItem
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.lblJobDescription = New System.Windows.Forms.Label
    Me.txtJobDescription = New System.Windows.Forms.TextBox
    Me.txtSearchFullName = New System.Windows.Forms.TextBox
    Me.fcbCountryWithEmployee = New EagleControlLibrary.FieldComboBox
    Me.btnReset = New System.Windows.Forms.Button
    Me.gbxView = New System.Windows.Forms.GroupBox
    Me.radLocation = New System.Windows.Forms.RadioButton
    Me.radContact = New System.Windows.Forms.RadioButton
    Me.radParticular = New System.Windows.Forms.RadioButton
    Me.chkShowDisconEmployee = New System.Windows.Forms.CheckBox
    Me.btnExit = New System.Windows.Forms.Button
    Me.grdEmployee = New EagleControlLibrary.EmployeeGrid
    Me.grdPosition = New EagleControlLibrary.PositionGrid
    Me.lblSearchFullName = New System.Windows.Forms.Label
    Me.lblCountryName = New System.Windows.Forms.Label
    Me.lblPositionAsAt = New System.Windows.Forms.Label
    Me.dtePositionAsAt = New System.Windows.Forms.DateTimePicker
    Me.lnkGroupEmail = New System.Windows.Forms.LinkLabel
    Me.gbxView.SuspendLayout()
    CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdPosition, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.cmnHelp.Visible = False
    '
    'lblJobDescription
    '
    Me.lblJobDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblJobDescription.Location = New System.Drawing.Point(512, 416)
    Me.lblJobDescription.Name = "lblJobDescription"
    Me.lblJobDescription.Size = New System.Drawing.Size(312, 16)
    Me.lblJobDescription.TabIndex = 188
    Me.lblJobDescription.Text = "Jobs Description"
    '
    'txtJobDescription
    '
    Me.txtJobDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtJobDescription.Location = New System.Drawing.Point(512, 432)
    Me.txtJobDescription.MaxLength = 4000
    Me.txtJobDescription.Multiline = True
    Me.txtJobDescription.Name = "txtJobDescription"
    Me.txtJobDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.txtJobDescription.Size = New System.Drawing.Size(312, 184)
    Me.txtJobDescription.TabIndex = 3
    Me.txtJobDescription.Text = ""
    '
    'txtSearchFullName
    '
    Me.txtSearchFullName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtSearchFullName.Location = New System.Drawing.Point(832, 392)
    Me.txtSearchFullName.MaxLength = 100
    Me.txtSearchFullName.Name = "txtSearchFullName"
    Me.txtSearchFullName.Size = New System.Drawing.Size(168, 20)
    Me.txtSearchFullName.TabIndex = 2
    Me.txtSearchFullName.Text = ""
    '
    'fcbCountryWithEmployee
    '
    Me.fcbCountryWithEmployee.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
    Me.fcbCountryWithEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fcbCountryWithEmployee.BackColor = System.Drawing.SystemColors.Window
    Me.fcbCountryWithEmployee.DisplayMember = "CountryName"
    Me.fcbCountryWithEmployee.ForeColor = System.Drawing.Color.Blue
    Me.fcbCountryWithEmployee.Location = New System.Drawing.Point(608, 392)
    Me.fcbCountryWithEmployee.Mandatory = False
    Me.fcbCountryWithEmployee.MaxDropDownItems = 20
    Me.fcbCountryWithEmployee.MaxLength = 100
    Me.fcbCountryWithEmployee.Name = "fcbCountryWithEmployee"
    Me.fcbCountryWithEmployee.Size = New System.Drawing.Size(216, 21)
    Me.fcbCountryWithEmployee.TabIndex = 1
    Me.fcbCountryWithEmployee.ValueMember = "CountryID"
    Me.fcbCountryWithEmployee.Word = Nothing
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
    'gbxView
    '
    Me.gbxView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gbxView.Controls.Add(Me.radLocation)
    Me.gbxView.Controls.Add(Me.radContact)
    Me.gbxView.Controls.Add(Me.radParticular)
    Me.gbxView.Location = New System.Drawing.Point(840, 456)
    Me.gbxView.Name = "gbxView"
    Me.gbxView.Size = New System.Drawing.Size(160, 88)
    Me.gbxView.TabIndex = 5
    Me.gbxView.TabStop = False
    Me.gbxView.Text = "View"
    '
    'radLocation
    '
    Me.radLocation.Location = New System.Drawing.Point(8, 40)
    Me.radLocation.Name = "radLocation"
    Me.radLocation.Size = New System.Drawing.Size(112, 16)
    Me.radLocation.TabIndex = 1
    Me.radLocation.Text = "Location"
    '
    'radContact
    '
    Me.radContact.Location = New System.Drawing.Point(8, 64)
    Me.radContact.Name = "radContact"
    Me.radContact.Size = New System.Drawing.Size(112, 16)
    Me.radContact.TabIndex = 2
    Me.radContact.Text = "Contact"
    '
    'radParticular
    '
    Me.radParticular.Checked = True
    Me.radParticular.Location = New System.Drawing.Point(8, 16)
    Me.radParticular.Name = "radParticular"
    Me.radParticular.Size = New System.Drawing.Size(112, 16)
    Me.radParticular.TabIndex = 0
    Me.radParticular.TabStop = True
    Me.radParticular.Text = "Particular"
    '
    'chkShowDisconEmployee
    '
    Me.chkShowDisconEmployee.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkShowDisconEmployee.Location = New System.Drawing.Point(840, 432)
    Me.chkShowDisconEmployee.Name = "chkShowDisconEmployee"
    Me.chkShowDisconEmployee.Size = New System.Drawing.Size(136, 16)
    Me.chkShowDisconEmployee.TabIndex = 4
    Me.chkShowDisconEmployee.Text = "Show Left"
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
    Me.grdEmployee.Size = New System.Drawing.Size(992, 360)
    Me.grdEmployee.SortBy = EagleControlLibrary.EmployeeGrid.eSortOrder.EmployeeID
    Me.grdEmployee.TabIndex = 189
    Me.grdEmployee.TabStop = False
    '
    'grdPosition
    '
    Me.grdPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdPosition.CaptionText = "Position"
    Me.grdPosition.DataMember = ""
    Me.grdPosition.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.grdPosition.Location = New System.Drawing.Point(8, 368)
    Me.grdPosition.Name = "grdPosition"
    Me.grdPosition.ReadOnly = True
    Me.grdPosition.ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
    Me.grdPosition.Size = New System.Drawing.Size(496, 248)
    Me.grdPosition.SortBy = EagleControlLibrary.PositionGrid.eSortOrder.PositionID
    Me.grdPosition.TabIndex = 190
    Me.grdPosition.TabStop = False
    '
    'lblSearchFullName
    '
    Me.lblSearchFullName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblSearchFullName.Location = New System.Drawing.Point(832, 376)
    Me.lblSearchFullName.Name = "lblSearchFullName"
    Me.lblSearchFullName.Size = New System.Drawing.Size(168, 16)
    Me.lblSearchFullName.TabIndex = 192
    Me.lblSearchFullName.Text = "Search Full Name"
    '
    'lblCountryName
    '
    Me.lblCountryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblCountryName.Location = New System.Drawing.Point(608, 376)
    Me.lblCountryName.Name = "lblCountryName"
    Me.lblCountryName.Size = New System.Drawing.Size(216, 16)
    Me.lblCountryName.TabIndex = 191
    Me.lblCountryName.Text = "Country"
    '
    'lblPositionAsAt
    '
    Me.lblPositionAsAt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblPositionAsAt.Location = New System.Drawing.Point(512, 376)
    Me.lblPositionAsAt.Name = "lblPositionAsAt"
    Me.lblPositionAsAt.Size = New System.Drawing.Size(88, 16)
    Me.lblPositionAsAt.TabIndex = 194
    Me.lblPositionAsAt.Text = "Position As At"
    '
    'dtePositionAsAt
    '
    Me.dtePositionAsAt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dtePositionAsAt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.dtePositionAsAt.Location = New System.Drawing.Point(512, 392)
    Me.dtePositionAsAt.Name = "dtePositionAsAt"
    Me.dtePositionAsAt.Size = New System.Drawing.Size(88, 20)
    Me.dtePositionAsAt.TabIndex = 0
    '
    'lnkGroupEmail
    '
    Me.lnkGroupEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lnkGroupEmail.Location = New System.Drawing.Point(848, 560)
    Me.lnkGroupEmail.Name = "lnkGroupEmail"
    Me.lnkGroupEmail.Size = New System.Drawing.Size(152, 16)
    Me.lnkGroupEmail.TabIndex = 6
    Me.lnkGroupEmail.TabStop = True
    Me.lnkGroupEmail.Text = "Group Email"
    '
    'frmEmployeeQuery
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(1008, 622)
    Me.ContextMenu = Me.FormContextMenu
    Me.Controls.Add(Me.lnkGroupEmail)
    Me.Controls.Add(Me.lblPositionAsAt)
    Me.Controls.Add(Me.dtePositionAsAt)
    Me.Controls.Add(Me.lblSearchFullName)
    Me.Controls.Add(Me.lblCountryName)
    Me.Controls.Add(Me.grdPosition)
    Me.Controls.Add(Me.grdEmployee)
    Me.Controls.Add(Me.lblJobDescription)
    Me.Controls.Add(Me.txtJobDescription)
    Me.Controls.Add(Me.txtSearchFullName)
    Me.Controls.Add(Me.fcbCountryWithEmployee)
    Me.Controls.Add(Me.btnReset)
    Me.Controls.Add(Me.gbxView)
    Me.Controls.Add(Me.chkShowDisconEmployee)
    Me.Controls.Add(Me.btnExit)
    Me.MinimumSize = New System.Drawing.Size(1016, 649)
    Me.Name = "frmEmployeeQuery"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Employee Query"
    Me.gbxView.ResumeLayout(False)
    CType(Me.grdEmployee, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdPosition, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
