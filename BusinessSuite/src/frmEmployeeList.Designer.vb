<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeList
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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblDepartmentName As System.Windows.Forms.Label
    Friend WithEvents lblTitleName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents lblDisconEmployee As System.Windows.Forms.Label
    Friend WithEvents aynDisconEmployee As RalleTro.AllYesNoComboBox
    Friend WithEvents radEmployeeMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents radEmployeeDetail As System.Windows.Forms.RadioButton
    Friend WithEvents radEmployeeByPosition As System.Windows.Forms.RadioButton
    Friend WithEvents lblPositionAsAt As System.Windows.Forms.Label
    Friend WithEvents dtePositionAsAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents fcbCountryWithEmployee As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbDepartmentWithEmployee As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbTitleWithEmployee As EagleControlLibrary.FieldComboBox
    Friend WithEvents radEmployeeCustom As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbCountryWithEmployee = New EagleControlLibrary.FieldComboBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.fcbDepartmentWithEmployee = New EagleControlLibrary.FieldComboBox
        Me.lblDepartmentName = New System.Windows.Forms.Label
        Me.fcbTitleWithEmployee = New EagleControlLibrary.FieldComboBox
        Me.lblTitleName = New System.Windows.Forms.Label
        Me.lblDisconEmployee = New System.Windows.Forms.Label
        Me.aynDisconEmployee = New RalleTro.AllYesNoComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radEmployeeCustom = New System.Windows.Forms.RadioButton
        Me.radEmployeeByPosition = New System.Windows.Forms.RadioButton
        Me.radEmployeeMailLabel = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radEmployeeDetail = New System.Windows.Forms.RadioButton
        Me.lblPositionAsAt = New System.Windows.Forms.Label
        Me.dtePositionAsAt = New System.Windows.Forms.DateTimePicker
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 104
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
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(240, 16)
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
        Me.txtReportTitle.Text = "Employee List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 48)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'fcbCountryWithEmployee
        '
        Me.fcbCountryWithEmployee.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithEmployee.DisplayMember = "CountryName"
        Me.fcbCountryWithEmployee.ForeColor = System.Drawing.Color.Blue
        Me.fcbCountryWithEmployee.Location = New System.Drawing.Point(264, 16)
        Me.fcbCountryWithEmployee.Mandatory = False
        Me.fcbCountryWithEmployee.MaxDropDownItems = 20
        Me.fcbCountryWithEmployee.MaxLength = 100
        Me.fcbCountryWithEmployee.Name = "fcbCountryWithEmployee"
        Me.fcbCountryWithEmployee.Size = New System.Drawing.Size(280, 21)
        Me.fcbCountryWithEmployee.TabIndex = 2
        Me.fcbCountryWithEmployee.ValueMember = "CountryID"
        Me.fcbCountryWithEmployee.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(264, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(272, 16)
        Me.lblCountryName.TabIndex = 74
        Me.lblCountryName.Text = "Country"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(240, 16)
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
        'fcbDepartmentWithEmployee
        '
        Me.fcbDepartmentWithEmployee.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbDepartmentWithEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.fcbDepartmentWithEmployee.DisplayMember = "DepartmentName"
        Me.fcbDepartmentWithEmployee.ForeColor = System.Drawing.Color.Blue
        Me.fcbDepartmentWithEmployee.Location = New System.Drawing.Point(264, 56)
        Me.fcbDepartmentWithEmployee.Mandatory = False
        Me.fcbDepartmentWithEmployee.MaxDropDownItems = 20
        Me.fcbDepartmentWithEmployee.MaxLength = 50
        Me.fcbDepartmentWithEmployee.Name = "fcbDepartmentWithEmployee"
        Me.fcbDepartmentWithEmployee.Size = New System.Drawing.Size(280, 21)
        Me.fcbDepartmentWithEmployee.TabIndex = 3
        Me.fcbDepartmentWithEmployee.ValueMember = "DepartmentID"
        Me.fcbDepartmentWithEmployee.Word = Nothing
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(264, 40)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(280, 16)
        Me.lblDepartmentName.TabIndex = 78
        Me.lblDepartmentName.Text = "Department"
        '
        'fcbTitleWithEmployee
        '
        Me.fcbTitleWithEmployee.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbTitleWithEmployee.BackColor = System.Drawing.SystemColors.Window
        Me.fcbTitleWithEmployee.DisplayMember = "TitleName"
        Me.fcbTitleWithEmployee.ForeColor = System.Drawing.Color.Blue
        Me.fcbTitleWithEmployee.Location = New System.Drawing.Point(552, 56)
        Me.fcbTitleWithEmployee.Mandatory = False
        Me.fcbTitleWithEmployee.MaxDropDownItems = 20
        Me.fcbTitleWithEmployee.MaxLength = 50
        Me.fcbTitleWithEmployee.Name = "fcbTitleWithEmployee"
        Me.fcbTitleWithEmployee.Size = New System.Drawing.Size(240, 21)
        Me.fcbTitleWithEmployee.TabIndex = 6
        Me.fcbTitleWithEmployee.ValueMember = "TitleID"
        Me.fcbTitleWithEmployee.Word = Nothing
        '
        'lblTitleName
        '
        Me.lblTitleName.Location = New System.Drawing.Point(552, 40)
        Me.lblTitleName.Name = "lblTitleName"
        Me.lblTitleName.Size = New System.Drawing.Size(240, 16)
        Me.lblTitleName.TabIndex = 80
        Me.lblTitleName.Text = "Job Title"
        '
        'lblDisconEmployee
        '
        Me.lblDisconEmployee.Location = New System.Drawing.Point(552, 0)
        Me.lblDisconEmployee.Name = "lblDisconEmployee"
        Me.lblDisconEmployee.Size = New System.Drawing.Size(56, 16)
        Me.lblDisconEmployee.TabIndex = 82
        Me.lblDisconEmployee.Text = "Left"
        '
        'aynDisconEmployee
        '
        Me.aynDisconEmployee.AllowEdit = False
        Me.aynDisconEmployee.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconEmployee.Location = New System.Drawing.Point(552, 16)
        Me.aynDisconEmployee.Name = "aynDisconEmployee"
        Me.aynDisconEmployee.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconEmployee.TabIndex = 4
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radEmployeeCustom)
        Me.gbxList.Controls.Add(Me.radEmployeeByPosition)
        Me.gbxList.Controls.Add(Me.radEmployeeMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radEmployeeDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 7
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radEmployeeCustom
        '
        Me.radEmployeeCustom.Location = New System.Drawing.Point(8, 64)
        Me.radEmployeeCustom.Name = "radEmployeeCustom"
        Me.radEmployeeCustom.Size = New System.Drawing.Size(104, 16)
        Me.radEmployeeCustom.TabIndex = 3
        Me.radEmployeeCustom.Text = "Custom"
        Me.radEmployeeCustom.Visible = False
        '
        'radEmployeeByPosition
        '
        Me.radEmployeeByPosition.Location = New System.Drawing.Point(8, 32)
        Me.radEmployeeByPosition.Name = "radEmployeeByPosition"
        Me.radEmployeeByPosition.Size = New System.Drawing.Size(104, 16)
        Me.radEmployeeByPosition.TabIndex = 1
        Me.radEmployeeByPosition.Text = "By Position"
        '
        'radEmployeeMailLabel
        '
        Me.radEmployeeMailLabel.Location = New System.Drawing.Point(8, 48)
        Me.radEmployeeMailLabel.Name = "radEmployeeMailLabel"
        Me.radEmployeeMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radEmployeeMailLabel.TabIndex = 2
        Me.radEmployeeMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Pre&view"
        '
        'radEmployeeDetail
        '
        Me.radEmployeeDetail.Checked = True
        Me.radEmployeeDetail.Location = New System.Drawing.Point(8, 16)
        Me.radEmployeeDetail.Name = "radEmployeeDetail"
        Me.radEmployeeDetail.Size = New System.Drawing.Size(104, 16)
        Me.radEmployeeDetail.TabIndex = 0
        Me.radEmployeeDetail.TabStop = True
        Me.radEmployeeDetail.Text = "Detail"
        '
        'lblPositionAsAt
        '
        Me.lblPositionAsAt.Location = New System.Drawing.Point(616, 0)
        Me.lblPositionAsAt.Name = "lblPositionAsAt"
        Me.lblPositionAsAt.Size = New System.Drawing.Size(88, 16)
        Me.lblPositionAsAt.TabIndex = 196
        Me.lblPositionAsAt.Text = "Position As At"
        '
        'dtePositionAsAt
        '
        Me.dtePositionAsAt.Enabled = False
        Me.dtePositionAsAt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtePositionAsAt.Location = New System.Drawing.Point(616, 16)
        Me.dtePositionAsAt.Name = "dtePositionAsAt"
        Me.dtePositionAsAt.Size = New System.Drawing.Size(88, 20)
        Me.dtePositionAsAt.TabIndex = 5
        '
        'frmEmployeeList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblPositionAsAt)
        Me.Controls.Add(Me.dtePositionAsAt)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconEmployee)
        Me.Controls.Add(Me.aynDisconEmployee)
        Me.Controls.Add(Me.lblTitleName)
        Me.Controls.Add(Me.fcbTitleWithEmployee)
        Me.Controls.Add(Me.lblDepartmentName)
        Me.Controls.Add(Me.fcbDepartmentWithEmployee)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCountryWithEmployee)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmEmployeeList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
