<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountList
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

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents fcbCompanyWithAccount As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCompanyNameBranch As System.Windows.Forms.Label
    Friend WithEvents lblDisconAccount As System.Windows.Forms.Label
    Friend WithEvents aynDisconAccount As RalleTro.AllYesNoComboBox
    Friend WithEvents radAccountByCompany As System.Windows.Forms.RadioButton
    Friend WithEvents radAccountByType As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radAccountCustom As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbCompanyWithAccount = New EagleControlLibrary.FieldComboBox
        Me.lblCompanyNameBranch = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.lblDisconAccount = New System.Windows.Forms.Label
        Me.aynDisconAccount = New RalleTro.AllYesNoComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radAccountCustom = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radAccountByType = New System.Windows.Forms.RadioButton
        Me.radAccountByCompany = New System.Windows.Forms.RadioButton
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
        Me.txtReportTitle.Text = "Account List"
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
        'fcbCompanyWithAccount
        '
        Me.fcbCompanyWithAccount.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCompanyWithAccount.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCompanyWithAccount.DisplayMember = "CompanyNameBranch"
        Me.fcbCompanyWithAccount.ForeColor = System.Drawing.Color.Blue
        Me.fcbCompanyWithAccount.Location = New System.Drawing.Point(520, 16)
        Me.fcbCompanyWithAccount.Mandatory = False
        Me.fcbCompanyWithAccount.MaxDropDownItems = 20
        Me.fcbCompanyWithAccount.MaxLength = 205
        Me.fcbCompanyWithAccount.Name = "fcbCompanyWithAccount"
        Me.fcbCompanyWithAccount.Size = New System.Drawing.Size(272, 21)
        Me.fcbCompanyWithAccount.TabIndex = 2
        Me.fcbCompanyWithAccount.ValueMember = "CompanyID"
        Me.fcbCompanyWithAccount.Word = Nothing
        '
        'lblCompanyNameBranch
        '
        Me.lblCompanyNameBranch.Location = New System.Drawing.Point(520, 0)
        Me.lblCompanyNameBranch.Name = "lblCompanyNameBranch"
        Me.lblCompanyNameBranch.Size = New System.Drawing.Size(264, 16)
        Me.lblCompanyNameBranch.TabIndex = 74
        Me.lblCompanyNameBranch.Text = "Company"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(248, 16)
        Me.lblReportNote.TabIndex = 75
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
        'lblDisconAccount
        '
        Me.lblDisconAccount.Location = New System.Drawing.Point(520, 40)
        Me.lblDisconAccount.Name = "lblDisconAccount"
        Me.lblDisconAccount.Size = New System.Drawing.Size(64, 16)
        Me.lblDisconAccount.TabIndex = 80
        Me.lblDisconAccount.Text = "Discon"
        '
        'aynDisconAccount
        '
        Me.aynDisconAccount.AllowEdit = False
        Me.aynDisconAccount.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconAccount.Location = New System.Drawing.Point(520, 56)
        Me.aynDisconAccount.Name = "aynDisconAccount"
        Me.aynDisconAccount.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconAccount.TabIndex = 3
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radAccountCustom)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radAccountByType)
        Me.gbxList.Controls.Add(Me.radAccountByCompany)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 4
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radAccountCustom
        '
        Me.radAccountCustom.Location = New System.Drawing.Point(8, 48)
        Me.radAccountCustom.Name = "radAccountCustom"
        Me.radAccountCustom.Size = New System.Drawing.Size(104, 16)
        Me.radAccountCustom.TabIndex = 6
        Me.radAccountCustom.Text = "Custom"
        Me.radAccountCustom.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Pre&view"
        '
        'radAccountByType
        '
        Me.radAccountByType.Location = New System.Drawing.Point(8, 32)
        Me.radAccountByType.Name = "radAccountByType"
        Me.radAccountByType.Size = New System.Drawing.Size(104, 16)
        Me.radAccountByType.TabIndex = 1
        Me.radAccountByType.Text = "By Type"
        '
        'radAccountByCompany
        '
        Me.radAccountByCompany.Checked = True
        Me.radAccountByCompany.Location = New System.Drawing.Point(8, 16)
        Me.radAccountByCompany.Name = "radAccountByCompany"
        Me.radAccountByCompany.Size = New System.Drawing.Size(104, 16)
        Me.radAccountByCompany.TabIndex = 0
        Me.radAccountByCompany.TabStop = True
        Me.radAccountByCompany.Text = "By Company"
        '
        'frmAccountList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconAccount)
        Me.Controls.Add(Me.aynDisconAccount)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCompanyWithAccount)
        Me.Controls.Add(Me.lblCompanyNameBranch)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmAccountList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
