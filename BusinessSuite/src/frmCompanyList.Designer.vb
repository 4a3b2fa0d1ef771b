Partial Class frmCompanyList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblDisconBank As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents fcbFieldWithCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents aynDisconCompany As RalleTro.AllYesNoComboBox
    Friend WithEvents fcbCountryWithCompany As EagleControlLibrary.FieldComboBox
    Friend WithEvents radCompanyCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radCompanyMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents radCompanyIncharge As System.Windows.Forms.RadioButton
    Friend WithEvents radCompanyDetail As System.Windows.Forms.RadioButton
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.crvReportViewer = New RalleTro.ReportViewer()
        Me.fcbFieldWithCompany = New EagleControlLibrary.FieldComboBox()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.lblDisconBank = New System.Windows.Forms.Label()
        Me.aynDisconCompany = New RalleTro.AllYesNoComboBox()
        Me.lblReportNote = New System.Windows.Forms.Label()
        Me.fcbCountryWithCompany = New EagleControlLibrary.FieldComboBox()
        Me.lblCountryName = New System.Windows.Forms.Label()
        Me.lblReportTitle = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.txtReportNote = New System.Windows.Forms.TextBox()
        Me.gbxList = New System.Windows.Forms.GroupBox()
        Me.radCompanyCustom = New System.Windows.Forms.RadioButton()
        Me.radCompanyMailLabel = New System.Windows.Forms.RadioButton()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.radCompanyIncharge = New System.Windows.Forms.RadioButton()
        Me.radCompanyDetail = New System.Windows.Forms.RadioButton()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 64
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 8
        '
        'fcbFieldWithCompany
        '
        Me.fcbFieldWithCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCompany.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCompany.DisplayMember = "FieldName"
        Me.fcbFieldWithCompany.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithCompany.Location = New System.Drawing.Point(520, 56)
        Me.fcbFieldWithCompany.Mandatory = False
        Me.fcbFieldWithCompany.MaxDropDownItems = 20
        Me.fcbFieldWithCompany.MaxLength = 50
        Me.fcbFieldWithCompany.Name = "fcbFieldWithCompany"
        Me.fcbFieldWithCompany.Size = New System.Drawing.Size(208, 21)
        Me.fcbFieldWithCompany.TabIndex = 89
        Me.fcbFieldWithCompany.ValueMember = "FieldID"
        Me.fcbFieldWithCompany.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(520, 40)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(208, 16)
        Me.lblFieldName.TabIndex = 95
        Me.lblFieldName.Text = "Field"
        '
        'lblDisconBank
        '
        Me.lblDisconBank.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconBank.Name = "lblDisconBank"
        Me.lblDisconBank.Size = New System.Drawing.Size(48, 16)
        Me.lblDisconBank.TabIndex = 94
        Me.lblDisconBank.Text = "Discon"
        '
        'aynDisconCompany
        '
        Me.aynDisconCompany.AllowEdit = False
        Me.aynDisconCompany.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconCompany.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconCompany.Name = "aynDisconCompany"
        Me.aynDisconCompany.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconCompany.TabIndex = 90
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(248, 16)
        Me.lblReportNote.TabIndex = 93
        Me.lblReportNote.Text = "Report Note"
        '
        'fcbCountryWithCompany
        '
        Me.fcbCountryWithCompany.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithCompany.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithCompany.DisplayMember = "CountryName"
        Me.fcbCountryWithCompany.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithCompany.Location = New System.Drawing.Point(520, 16)
        Me.fcbCountryWithCompany.Mandatory = False
        Me.fcbCountryWithCompany.MaxDropDownItems = 20
        Me.fcbCountryWithCompany.MaxLength = 100
        Me.fcbCountryWithCompany.Name = "fcbCountryWithCompany"
        Me.fcbCountryWithCompany.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryWithCompany.TabIndex = 88
        Me.fcbCountryWithCompany.ValueMember = "CountryID"
        Me.fcbCountryWithCompany.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(264, 16)
        Me.lblCountryName.TabIndex = 92
        Me.lblCountryName.Text = "Country"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(248, 16)
        Me.lblReportTitle.TabIndex = 91
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 86
        Me.txtReportTitle.Text = "Company List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 48)
        Me.txtReportNote.TabIndex = 87
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'gbxList
        '
        Me.gbxList.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.gbxList.Controls.Add(Me.radCompanyCustom)
        Me.gbxList.Controls.Add(Me.radCompanyMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radCompanyIncharge)
        Me.gbxList.Controls.Add(Me.radCompanyDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 96
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radCompanyCustom
        '
        Me.radCompanyCustom.Location = New System.Drawing.Point(8, 64)
        Me.radCompanyCustom.Name = "radCompanyCustom"
        Me.radCompanyCustom.Size = New System.Drawing.Size(104, 16)
        Me.radCompanyCustom.TabIndex = 5
        Me.radCompanyCustom.Text = "Custom"
        Me.radCompanyCustom.Visible = False
        '
        'radCompanyMailLabel
        '
        Me.radCompanyMailLabel.Location = New System.Drawing.Point(8, 48)
        Me.radCompanyMailLabel.Name = "radCompanyMailLabel"
        Me.radCompanyMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radCompanyMailLabel.TabIndex = 2
        Me.radCompanyMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radCompanyIncharge
        '
        Me.radCompanyIncharge.Location = New System.Drawing.Point(8, 32)
        Me.radCompanyIncharge.Name = "radCompanyIncharge"
        Me.radCompanyIncharge.Size = New System.Drawing.Size(104, 16)
        Me.radCompanyIncharge.TabIndex = 1
        Me.radCompanyIncharge.Text = "In Charge"
        '
        'radCompanyDetail
        '
        Me.radCompanyDetail.Checked = True
        Me.radCompanyDetail.Location = New System.Drawing.Point(8, 16)
        Me.radCompanyDetail.Name = "radCompanyDetail"
        Me.radCompanyDetail.Size = New System.Drawing.Size(104, 16)
        Me.radCompanyDetail.TabIndex = 0
        Me.radCompanyDetail.TabStop = True
        Me.radCompanyDetail.Text = "Detail"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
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
        Me.cmnHelp.Visible = False
        '
        'frmCompanyList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.fcbFieldWithCompany)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblDisconBank)
        Me.Controls.Add(Me.aynDisconCompany)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCountryWithCompany)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmCompanyList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
