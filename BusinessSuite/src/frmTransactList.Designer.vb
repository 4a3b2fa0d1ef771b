Partial Class frmTransactList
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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblTill As System.Windows.Forms.Label
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblAccountNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbAccountWithTransact As EagleControlLibrary.FieldComboBox
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radTransactByAccount As System.Windows.Forms.RadioButton
    Friend WithEvents radTransactCustom As System.Windows.Forms.RadioButton
    Friend WithEvents chkHideDetail As System.Windows.Forms.CheckBox
    Friend WithEvents radTransactByCompany As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbAccountWithTransact = New EagleControlLibrary.FieldComboBox
        Me.lblAccountNameNo = New System.Windows.Forms.Label
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTill = New System.Windows.Forms.Label
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radTransactByCompany = New System.Windows.Forms.RadioButton
        Me.radTransactCustom = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radTransactByAccount = New System.Windows.Forms.RadioButton
        Me.chkHideDetail = New System.Windows.Forms.CheckBox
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
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(96, 16)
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
        Me.txtReportTitle.Text = "Transaction List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(248, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'fcbAccountWithTransact
        '
        Me.fcbAccountWithTransact.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbAccountWithTransact.BackColor = System.Drawing.SystemColors.Window
        Me.fcbAccountWithTransact.DisplayMember = "AccountCodeNo"
        Me.fcbAccountWithTransact.ForeColor = System.Drawing.Color.Blue
        Me.fcbAccountWithTransact.Location = New System.Drawing.Point(264, 16)
        Me.fcbAccountWithTransact.Mandatory = False
        Me.fcbAccountWithTransact.MaxDropDownItems = 20
        Me.fcbAccountWithTransact.MaxLength = 120
        Me.fcbAccountWithTransact.Name = "fcbAccountWithTransact"
        Me.fcbAccountWithTransact.Size = New System.Drawing.Size(272, 21)
        Me.fcbAccountWithTransact.TabIndex = 2
        Me.fcbAccountWithTransact.ValueMember = "AccountID"
        Me.fcbAccountWithTransact.Word = Nothing
        '
        'lblAccountNameNo
        '
        Me.lblAccountNameNo.Location = New System.Drawing.Point(264, 0)
        Me.lblAccountNameNo.Name = "lblAccountNameNo"
        Me.lblAccountNameNo.Size = New System.Drawing.Size(264, 16)
        Me.lblAccountNameNo.TabIndex = 74
        Me.lblAccountNameNo.Text = "Account"
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(544, 56)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 4
        '
        'dteDateTill
        '
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(640, 56)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 5
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(544, 40)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblFrom.TabIndex = 104
        Me.lblFrom.Text = "From"
        '
        'lblTill
        '
        Me.lblTill.Location = New System.Drawing.Point(640, 40)
        Me.lblTill.Name = "lblTill"
        Me.lblTill.Size = New System.Drawing.Size(80, 16)
        Me.lblTill.TabIndex = 105
        Me.lblTill.Text = "Till"
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(544, 16)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(176, 21)
        Me.pcbPeriod.TabIndex = 3
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(544, 0)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(176, 16)
        Me.lblPeriod.TabIndex = 101
        Me.lblPeriod.Text = "Period"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(96, 16)
        Me.lblReportNote.TabIndex = 106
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
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radTransactByCompany)
        Me.gbxList.Controls.Add(Me.radTransactCustom)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radTransactByAccount)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 6
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radTransactByCompany
        '
        Me.radTransactByCompany.Location = New System.Drawing.Point(8, 32)
        Me.radTransactByCompany.Name = "radTransactByCompany"
        Me.radTransactByCompany.Size = New System.Drawing.Size(104, 16)
        Me.radTransactByCompany.TabIndex = 8
        Me.radTransactByCompany.Text = "By Company"
        '
        'radTransactCustom
        '
        Me.radTransactCustom.Location = New System.Drawing.Point(8, 48)
        Me.radTransactCustom.Name = "radTransactCustom"
        Me.radTransactCustom.Size = New System.Drawing.Size(104, 16)
        Me.radTransactCustom.TabIndex = 7
        Me.radTransactCustom.Text = "Custom"
        Me.radTransactCustom.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Pre&view"
        '
        'radTransactByAccount
        '
        Me.radTransactByAccount.Checked = True
        Me.radTransactByAccount.Location = New System.Drawing.Point(8, 16)
        Me.radTransactByAccount.Name = "radTransactByAccount"
        Me.radTransactByAccount.Size = New System.Drawing.Size(104, 16)
        Me.radTransactByAccount.TabIndex = 0
        Me.radTransactByAccount.TabStop = True
        Me.radTransactByAccount.Text = "By Account"
        '
        'chkHideDetail
        '
        Me.chkHideDetail.Location = New System.Drawing.Point(544, 88)
        Me.chkHideDetail.Name = "chkHideDetail"
        Me.chkHideDetail.Size = New System.Drawing.Size(104, 16)
        Me.chkHideDetail.TabIndex = 107
        Me.chkHideDetail.Text = "Hide Detail"
        '
        'frmTransactList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkHideDetail)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblTill)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.fcbAccountWithTransact)
        Me.Controls.Add(Me.lblAccountNameNo)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmTransactList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
