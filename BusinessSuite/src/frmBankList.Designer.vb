<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbCountryWithBank = New EagleControlLibrary.FieldComboBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.aynDisconBank = New RalleTro.AllYesNoComboBox
        Me.lblDisconBank = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radBankCustom = New System.Windows.Forms.RadioButton
        Me.radBankMailLabel = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radBankIncharge = New System.Windows.Forms.RadioButton
        Me.radBankDetail = New System.Windows.Forms.RadioButton
        Me.fcbFieldWithBank = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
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
        Me.crvReportViewer.TabIndex = 7
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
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
        Me.txtReportTitle.Text = "Bank List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(264, 16)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 48)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'fcbCountryWithBank
        '
        Me.fcbCountryWithBank.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithBank.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithBank.DisplayMember = "CountryName"
        Me.fcbCountryWithBank.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithBank.Location = New System.Drawing.Point(520, 16)
        Me.fcbCountryWithBank.Mandatory = False
        Me.fcbCountryWithBank.MaxDropDownItems = 20
        Me.fcbCountryWithBank.MaxLength = 100
        Me.fcbCountryWithBank.Name = "fcbCountryWithBank"
        Me.fcbCountryWithBank.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryWithBank.TabIndex = 2
        Me.fcbCountryWithBank.ValueMember = "CountryID"
        Me.fcbCountryWithBank.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(264, 16)
        Me.lblCountryName.TabIndex = 74
        Me.lblCountryName.Text = "Country"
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
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(248, 16)
        Me.lblReportNote.TabIndex = 76
        Me.lblReportNote.Text = "Report Note"
        '
        'aynDisconBank
        '
        Me.aynDisconBank.AllowEdit = False
        Me.aynDisconBank.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconBank.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconBank.Name = "aynDisconBank"
        Me.aynDisconBank.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconBank.TabIndex = 4
        '
        'lblDisconBank
        '
        Me.lblDisconBank.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconBank.Name = "lblDisconBank"
        Me.lblDisconBank.Size = New System.Drawing.Size(48, 16)
        Me.lblDisconBank.TabIndex = 78
        Me.lblDisconBank.Text = "Discon"
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radBankCustom)
        Me.gbxList.Controls.Add(Me.radBankMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radBankIncharge)
        Me.gbxList.Controls.Add(Me.radBankDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 5
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radBankCustom
        '
        Me.radBankCustom.Location = New System.Drawing.Point(8, 64)
        Me.radBankCustom.Name = "radBankCustom"
        Me.radBankCustom.Size = New System.Drawing.Size(104, 16)
        Me.radBankCustom.TabIndex = 5
        Me.radBankCustom.Text = "Custom"
        Me.radBankCustom.Visible = False
        '
        'radBankMailLabel
        '
        Me.radBankMailLabel.Location = New System.Drawing.Point(8, 48)
        Me.radBankMailLabel.Name = "radBankMailLabel"
        Me.radBankMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radBankMailLabel.TabIndex = 2
        Me.radBankMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radBankIncharge
        '
        Me.radBankIncharge.Location = New System.Drawing.Point(8, 32)
        Me.radBankIncharge.Name = "radBankIncharge"
        Me.radBankIncharge.Size = New System.Drawing.Size(104, 16)
        Me.radBankIncharge.TabIndex = 1
        Me.radBankIncharge.Text = "In Charge"
        '
        'radBankDetail
        '
        Me.radBankDetail.Checked = True
        Me.radBankDetail.Location = New System.Drawing.Point(8, 16)
        Me.radBankDetail.Name = "radBankDetail"
        Me.radBankDetail.Size = New System.Drawing.Size(104, 16)
        Me.radBankDetail.TabIndex = 0
        Me.radBankDetail.TabStop = True
        Me.radBankDetail.Text = "Detail"
        '
        'fcbFieldWithBank
        '
        Me.fcbFieldWithBank.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithBank.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithBank.DisplayMember = "FieldName"
        Me.fcbFieldWithBank.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithBank.Location = New System.Drawing.Point(520, 56)
        Me.fcbFieldWithBank.Mandatory = False
        Me.fcbFieldWithBank.MaxDropDownItems = 20
        Me.fcbFieldWithBank.MaxLength = 50
        Me.fcbFieldWithBank.Name = "fcbFieldWithBank"
        Me.fcbFieldWithBank.Size = New System.Drawing.Size(208, 21)
        Me.fcbFieldWithBank.TabIndex = 3
        Me.fcbFieldWithBank.ValueMember = "FieldID"
        Me.fcbFieldWithBank.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(520, 40)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(208, 16)
        Me.lblFieldName.TabIndex = 85
        Me.lblFieldName.Text = "Field"
        '
        'frmBankList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.fcbFieldWithBank)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconBank)
        Me.Controls.Add(Me.aynDisconBank)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCountryWithBank)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmBankList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bank List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents aynDisconBank As RalleTro.AllYesNoComboBox
    Friend WithEvents lblDisconBank As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithBank As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radBankIncharge As System.Windows.Forms.RadioButton
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents radBankDetail As System.Windows.Forms.RadioButton
    Friend WithEvents radBankCustom As System.Windows.Forms.RadioButton
    Friend WithEvents radBankMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents fcbCountryWithBank As EagleControlLibrary.FieldComboBox
End Class
