Partial Class frmOrganizationList
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents crvReportViewer As RalleTro.ReportViewer
	'UPGRADE_WARNING: Event btnExit.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
	Friend WithEvents lblReportTitle As System.Windows.Forms.Label
	Friend WithEvents lblReportNote As System.Windows.Forms.Label
	Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	'UPGRADE_WARNING: Event cmnChangeLabel.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
	Friend WithEvents lblCountryName As System.Windows.Forms.Label
   'UPGRADE_WARNING: Event cmnHelp.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
   Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
	Friend WithEvents gbxList As System.Windows.Forms.GroupBox
   'UPGRADE_WARNING: Event btnPreview.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
   Friend WithEvents btnPreview As System.Windows.Forms.Button
	Friend WithEvents lblFieldName As System.Windows.Forms.Label
	Friend WithEvents lblDisconBank As System.Windows.Forms.Label
	'UPGRADE_WARNING: Event radOrganizationMailLabel.CheckedChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Friend WithEvents radOrganizationMailLabel As System.Windows.Forms.RadioButton
	'UPGRADE_WARNING: Event radOrganizationDetail.CheckedChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Friend WithEvents radOrganizationDetail As System.Windows.Forms.RadioButton
	Friend WithEvents aynDisconOrganization As RalleTro.AllYesNoComboBox
	Friend WithEvents fcbCountryWithOrganization As EagleControlLibrary.FieldComboBox
	'UPGRADE_WARNING: Event radOrganizationCustom.CheckedChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Friend WithEvents radOrganizationCustom As System.Windows.Forms.RadioButton
	Friend WithEvents fcbFieldWithOrganization As EagleControlLibrary.FieldComboBox
   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Me.crvReportViewer = New RalleTro.ReportViewer()
      Me.btnExit = New System.Windows.Forms.Button()
      Me.lblReportTitle = New System.Windows.Forms.Label()
      Me.txtReportTitle = New System.Windows.Forms.TextBox()
      Me.txtReportNote = New System.Windows.Forms.TextBox()
      Me.fcbCountryWithOrganization = New EagleControlLibrary.FieldComboBox()
      Me.lblCountryName = New System.Windows.Forms.Label()
      Me.lblReportNote = New System.Windows.Forms.Label()
      Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
      Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
      Me.cmnHelp = New System.Windows.Forms.MenuItem()
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.gbxList = New System.Windows.Forms.GroupBox()
      Me.radOrganizationCustom = New System.Windows.Forms.RadioButton()
      Me.radOrganizationMailLabel = New System.Windows.Forms.RadioButton()
      Me.btnPreview = New System.Windows.Forms.Button()
      Me.radOrganizationDetail = New System.Windows.Forms.RadioButton()
      Me.fcbFieldWithOrganization = New EagleControlLibrary.FieldComboBox()
      Me.lblFieldName = New System.Windows.Forms.Label()
      Me.lblDisconBank = New System.Windows.Forms.Label()
      Me.aynDisconOrganization = New RalleTro.AllYesNoComboBox()
      Me.gbxList.SuspendLayout()
      Me.SuspendLayout()
      '
      'crvReportViewer
      '
      Me.crvReportViewer.ActiveViewIndex = -1
      Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
      Me.crvReportViewer.DockPadding.Top = 56
      Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
      Me.crvReportViewer.Name = "crvReportViewer"
      Me.crvReportViewer.ReportSource = Nothing
      Me.crvReportViewer.ShowCloseButton = False
      Me.crvReportViewer.ShowGotoPageButton = False
      Me.crvReportViewer.ShowGroupTreeButton = False
      Me.crvReportViewer.ShowRefreshButton = False
      Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
      Me.crvReportViewer.TabIndex = 7
      '
      'btnExit
      '
      Me.btnExit.Location = New System.Drawing.Point(120, 48)
      Me.btnExit.Name = "btnExit"
      Me.btnExit.Size = New System.Drawing.Size(72, 24)
      Me.btnExit.TabIndex = 3
      Me.btnExit.Text = "E&xit"
      '
      'lblReportTitle
      '
      Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
      Me.lblReportTitle.Name = "lblReportTitle"
      Me.lblReportTitle.Size = New System.Drawing.Size(248, 16)
      Me.lblReportTitle.TabIndex = 71
      Me.lblReportTitle.Text = "Report Title"
      '
      'txtReportTitle
      '
      Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
      Me.txtReportTitle.MaxLength = 100
      Me.txtReportTitle.Name = "txtReportTitle"
      Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
      Me.txtReportTitle.TabIndex = 0
      Me.txtReportTitle.Text = "Organization List"
      '
      'txtReportNote
      '
      Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
      Me.txtReportNote.MaxLength = 1000
      Me.txtReportNote.Multiline = True
      Me.txtReportNote.Name = "txtReportNote"
      Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.txtReportNote.Size = New System.Drawing.Size(248, 44)
      Me.txtReportNote.TabIndex = 1
      Me.txtReportNote.Text = "Content subject to change without prior notice"
      '
      'fcbCountryWithOrganization
      '
      Me.fcbCountryWithOrganization.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.All
      Me.fcbCountryWithOrganization.BackColor = System.Drawing.SystemColors.Window
      Me.fcbCountryWithOrganization.DisplayMember = "CountryName"
      Me.fcbCountryWithOrganization.ForeColor = System.Drawing.Color.Gray
      Me.fcbCountryWithOrganization.Location = New System.Drawing.Point(520, 16)
      Me.fcbCountryWithOrganization.Mandatory = False
      Me.fcbCountryWithOrganization.MaxDropDownItems = 20
      Me.fcbCountryWithOrganization.MaxLength = 100
      Me.fcbCountryWithOrganization.Name = "fcbCountryWithOrganization"
      Me.fcbCountryWithOrganization.Size = New System.Drawing.Size(272, 21)
      Me.fcbCountryWithOrganization.TabIndex = 2
      Me.fcbCountryWithOrganization.ValueMember = "CountryID"
      Me.fcbCountryWithOrganization.Word = Nothing
      '
      'lblCountryName
      '
      Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
      Me.lblCountryName.Name = "lblCountryName"
      Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
      Me.lblCountryName.TabIndex = 74
      Me.lblCountryName.Text = "Country"
      '
      'lblReportNote
      '
      Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
      Me.lblReportNote.Name = "lblReportNote"
      Me.lblReportNote.Size = New System.Drawing.Size(248, 16)
      Me.lblReportNote.TabIndex = 76
      Me.lblReportNote.Text = "Report Note"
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
      'gbxList
      '
      Me.gbxList.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
      Me.gbxList.Controls.Add(Me.radOrganizationCustom)
      Me.gbxList.Controls.Add(Me.radOrganizationMailLabel)
      Me.gbxList.Controls.Add(Me.btnPreview)
      Me.gbxList.Controls.Add(Me.radOrganizationDetail)
      Me.gbxList.Controls.Add(Me.btnExit)
      Me.gbxList.Location = New System.Drawing.Point(800, 0)
      Me.gbxList.Name = "gbxList"
      Me.gbxList.Size = New System.Drawing.Size(200, 80)
      Me.gbxList.TabIndex = 5
      Me.gbxList.TabStop = False
      Me.gbxList.Text = "List"
      '
      'radOrganizationCustom
      '
      Me.radOrganizationCustom.Location = New System.Drawing.Point(8, 48)
      Me.radOrganizationCustom.Name = "radOrganizationCustom"
      Me.radOrganizationCustom.Size = New System.Drawing.Size(104, 16)
      Me.radOrganizationCustom.TabIndex = 6
      Me.radOrganizationCustom.Text = "Custom"
      Me.radOrganizationCustom.Visible = False
      '
      'radOrganizationMailLabel
      '
      Me.radOrganizationMailLabel.Location = New System.Drawing.Point(8, 32)
      Me.radOrganizationMailLabel.Name = "radOrganizationMailLabel"
      Me.radOrganizationMailLabel.Size = New System.Drawing.Size(104, 16)
      Me.radOrganizationMailLabel.TabIndex = 1
      Me.radOrganizationMailLabel.Text = "Mail Label"
      '
      'btnPreview
      '
      Me.btnPreview.Location = New System.Drawing.Point(120, 16)
      Me.btnPreview.Name = "btnPreview"
      Me.btnPreview.Size = New System.Drawing.Size(72, 24)
      Me.btnPreview.TabIndex = 2
      Me.btnPreview.Text = "Pre&view"
      '
      'radOrganizationDetail
      '
      Me.radOrganizationDetail.Checked = True
      Me.radOrganizationDetail.Location = New System.Drawing.Point(8, 16)
      Me.radOrganizationDetail.Name = "radOrganizationDetail"
      Me.radOrganizationDetail.Size = New System.Drawing.Size(104, 16)
      Me.radOrganizationDetail.TabIndex = 0
      Me.radOrganizationDetail.TabStop = True
      Me.radOrganizationDetail.Text = "Detail"
      '
      'fcbFieldWithOrganization
      '
      Me.fcbFieldWithOrganization.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.All
      Me.fcbFieldWithOrganization.BackColor = System.Drawing.SystemColors.Window
      Me.fcbFieldWithOrganization.DisplayMember = "FieldName"
      Me.fcbFieldWithOrganization.ForeColor = System.Drawing.Color.Gray
      Me.fcbFieldWithOrganization.Location = New System.Drawing.Point(520, 56)
      Me.fcbFieldWithOrganization.Mandatory = False
      Me.fcbFieldWithOrganization.MaxDropDownItems = 20
      Me.fcbFieldWithOrganization.MaxLength = 50
      Me.fcbFieldWithOrganization.Name = "fcbFieldWithOrganization"
      Me.fcbFieldWithOrganization.Size = New System.Drawing.Size(208, 21)
      Me.fcbFieldWithOrganization.TabIndex = 3
      Me.fcbFieldWithOrganization.ValueMember = "FieldID"
      Me.fcbFieldWithOrganization.Word = Nothing
      '
      'lblFieldName
      '
      Me.lblFieldName.Location = New System.Drawing.Point(520, 40)
      Me.lblFieldName.Name = "lblFieldName"
      Me.lblFieldName.Size = New System.Drawing.Size(208, 16)
      Me.lblFieldName.TabIndex = 89
      Me.lblFieldName.Text = "Field"
      '
      'lblDisconBank
      '
      Me.lblDisconBank.Location = New System.Drawing.Point(736, 40)
      Me.lblDisconBank.Name = "lblDisconBank"
      Me.lblDisconBank.Size = New System.Drawing.Size(48, 16)
      Me.lblDisconBank.TabIndex = 87
      Me.lblDisconBank.Text = "Discon"
      '
      'aynDisconOrganization
      '
      Me.aynDisconOrganization.AllowEdit = False
      Me.aynDisconOrganization.ForeColor = System.Drawing.Color.Blue
      Me.aynDisconOrganization.Location = New System.Drawing.Point(736, 56)
      Me.aynDisconOrganization.Name = "aynDisconOrganization"
      Me.aynDisconOrganization.Size = New System.Drawing.Size(56, 21)
      Me.aynDisconOrganization.TabIndex = 4
      '
      'frmOrganizationList
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(1008, 622)
      Me.ContextMenu = Me.FormContextMenu
      Me.Controls.Add(Me.fcbFieldWithOrganization)
      Me.Controls.Add(Me.lblFieldName)
      Me.Controls.Add(Me.lblDisconBank)
      Me.Controls.Add(Me.aynDisconOrganization)
      Me.Controls.Add(Me.gbxList)
      Me.Controls.Add(Me.lblReportNote)
      Me.Controls.Add(Me.fcbCountryWithOrganization)
      Me.Controls.Add(Me.lblCountryName)
      Me.Controls.Add(Me.lblReportTitle)
      Me.Controls.Add(Me.txtReportTitle)
      Me.Controls.Add(Me.txtReportNote)
      Me.Controls.Add(Me.crvReportViewer)
      Me.MinimumSize = New System.Drawing.Size(1016, 649)
      Me.Name = "frmOrganizationList"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Organization List"
      Me.gbxList.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
#End Region 
End Class
