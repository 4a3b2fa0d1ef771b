<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupplierBillList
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
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTill As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents aynPaymentDone As RalleTro.AllYesNoComboBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents chkIncludeDebitNote As System.Windows.Forms.CheckBox
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSupplierWithBillDebit As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkHideDetail As System.Windows.Forms.CheckBox
    Friend WithEvents lblPaymentPeriod As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radBillBySupplier As System.Windows.Forms.RadioButton
    Friend WithEvents lblBillPaymentDone As System.Windows.Forms.Label
    Friend WithEvents radBillCustom As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblTill = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblPaymentPeriod = New System.Windows.Forms.Label
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithBillDebit = New EagleControlLibrary.FieldComboBox
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.aynPaymentDone = New RalleTro.AllYesNoComboBox
        Me.lblBillPaymentDone = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.chkIncludeDebitNote = New System.Windows.Forms.CheckBox
        Me.chkHideDetail = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radBillCustom = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radBillBySupplier = New System.Windows.Forms.RadioButton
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
        Me.crvReportViewer.TabIndex = 0
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(208, 16)
        Me.lblReportTitle.TabIndex = 114
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(216, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Supplier Bill List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(216, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'lblTill
        '
        Me.lblTill.Location = New System.Drawing.Point(512, 40)
        Me.lblTill.Name = "lblTill"
        Me.lblTill.Size = New System.Drawing.Size(80, 16)
        Me.lblTill.TabIndex = 124
        Me.lblTill.Text = "Till"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(416, 40)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(80, 16)
        Me.lblFrom.TabIndex = 123
        Me.lblFrom.Text = "From"
        '
        'dteDateTill
        '
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(512, 56)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 6
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(416, 56)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 5
        '
        'lblPaymentPeriod
        '
        Me.lblPaymentPeriod.Location = New System.Drawing.Point(232, 40)
        Me.lblPaymentPeriod.Name = "lblPaymentPeriod"
        Me.lblPaymentPeriod.Size = New System.Drawing.Size(168, 16)
        Me.lblPaymentPeriod.TabIndex = 120
        Me.lblPaymentPeriod.Text = "Payment Period"
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(416, 0)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblSupplierNameBranch.TabIndex = 118
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithBillDebit
        '
        Me.fcbSupplierWithBillDebit.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbSupplierWithBillDebit.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSupplierWithBillDebit.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplierWithBillDebit.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplierWithBillDebit.Location = New System.Drawing.Point(416, 16)
        Me.fcbSupplierWithBillDebit.Mandatory = False
        Me.fcbSupplierWithBillDebit.MaxDropDownItems = 20
        Me.fcbSupplierWithBillDebit.MaxLength = 205
        Me.fcbSupplierWithBillDebit.Name = "fcbSupplierWithBillDebit"
        Me.fcbSupplierWithBillDebit.Size = New System.Drawing.Size(312, 21)
        Me.fcbSupplierWithBillDebit.TabIndex = 3
        Me.fcbSupplierWithBillDebit.ValueMember = "SupplierID"
        Me.fcbSupplierWithBillDebit.Word = Nothing
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(232, 56)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(176, 21)
        Me.pcbPeriod.TabIndex = 4
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(232, 16)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithSupplier.TabIndex = 2
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(232, 0)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(168, 16)
        Me.lblFieldName.TabIndex = 125
        Me.lblFieldName.Text = "Field"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(112, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'aynPaymentDone
        '
        Me.aynPaymentDone.AllowEdit = False
        Me.aynPaymentDone.ForeColor = System.Drawing.Color.Blue
        Me.aynPaymentDone.Location = New System.Drawing.Point(608, 56)
        Me.aynPaymentDone.Name = "aynPaymentDone"
        Me.aynPaymentDone.Size = New System.Drawing.Size(64, 21)
        Me.aynPaymentDone.TabIndex = 7
        '
        'lblBillPaymentDone
        '
        Me.lblBillPaymentDone.Location = New System.Drawing.Point(608, 40)
        Me.lblBillPaymentDone.Name = "lblBillPaymentDone"
        Me.lblBillPaymentDone.Size = New System.Drawing.Size(56, 16)
        Me.lblBillPaymentDone.TabIndex = 131
        Me.lblBillPaymentDone.Text = "Paid"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(216, 16)
        Me.lblReportNote.TabIndex = 132
        Me.lblReportNote.Text = "Report Note"
        '
        'chkIncludeDebitNote
        '
        Me.chkIncludeDebitNote.Location = New System.Drawing.Point(680, 80)
        Me.chkIncludeDebitNote.Name = "chkIncludeDebitNote"
        Me.chkIncludeDebitNote.Size = New System.Drawing.Size(120, 16)
        Me.chkIncludeDebitNote.TabIndex = 8
        Me.chkIncludeDebitNote.Text = "Include Debit Note"
        Me.chkIncludeDebitNote.Visible = False
        '
        'chkHideDetail
        '
        Me.chkHideDetail.Location = New System.Drawing.Point(680, 56)
        Me.chkHideDetail.Name = "chkHideDetail"
        Me.chkHideDetail.Size = New System.Drawing.Size(104, 16)
        Me.chkHideDetail.TabIndex = 9
        Me.chkHideDetail.Text = "Hide Detail"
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
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radBillCustom)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radBillBySupplier)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(808, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(192, 80)
        Me.gbxList.TabIndex = 10
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radBillCustom
        '
        Me.radBillCustom.Location = New System.Drawing.Point(8, 32)
        Me.radBillCustom.Name = "radBillCustom"
        Me.radBillCustom.Size = New System.Drawing.Size(104, 16)
        Me.radBillCustom.TabIndex = 9
        Me.radBillCustom.Text = "Custom"
        Me.radBillCustom.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(112, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Pre&view"
        '
        'radBillBySupplier
        '
        Me.radBillBySupplier.Checked = True
        Me.radBillBySupplier.Location = New System.Drawing.Point(8, 16)
        Me.radBillBySupplier.Name = "radBillBySupplier"
        Me.radBillBySupplier.Size = New System.Drawing.Size(104, 16)
        Me.radBillBySupplier.TabIndex = 0
        Me.radBillBySupplier.TabStop = True
        Me.radBillBySupplier.Text = "By Supplier"
        '
        'frmSupplierBillList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.chkHideDetail)
        Me.Controls.Add(Me.fcbSupplierWithBillDebit)
        Me.Controls.Add(Me.chkIncludeDebitNote)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.lblBillPaymentDone)
        Me.Controls.Add(Me.aynPaymentDone)
        Me.Controls.Add(Me.lblTill)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.lblPaymentPeriod)
        Me.Controls.Add(Me.lblSupplierNameBranch)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmSupplierBillList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Bill List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
