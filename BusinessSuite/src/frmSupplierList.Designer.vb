<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSupplierList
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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblDisconSupplier As System.Windows.Forms.Label
    Friend WithEvents aynDisconSupplier As RalleTro.AllYesNoComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbCountryWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblCountryName = New System.Windows.Forms.Label
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.lblDisconSupplier = New System.Windows.Forms.Label
        Me.aynDisconSupplier = New RalleTro.AllYesNoComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radSupplierCustom = New System.Windows.Forms.RadioButton
        Me.radSupplierMailLabel = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radSupplierIncharge = New System.Windows.Forms.RadioButton
        Me.radSupplierDetail = New System.Windows.Forms.RadioButton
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
        Me.lblReportTitle.Size = New System.Drawing.Size(104, 16)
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
        Me.txtReportTitle.Text = "Supplier List"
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
        'fcbCountryWithSupplier
        '
        Me.fcbCountryWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCountryWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCountryWithSupplier.DisplayMember = "CountryName"
        Me.fcbCountryWithSupplier.ForeColor = System.Drawing.Color.Gray
        Me.fcbCountryWithSupplier.Location = New System.Drawing.Point(520, 16)
        Me.fcbCountryWithSupplier.Mandatory = False
        Me.fcbCountryWithSupplier.MaxDropDownItems = 20
        Me.fcbCountryWithSupplier.MaxLength = 100
        Me.fcbCountryWithSupplier.Name = "fcbCountryWithSupplier"
        Me.fcbCountryWithSupplier.Size = New System.Drawing.Size(272, 21)
        Me.fcbCountryWithSupplier.TabIndex = 2
        Me.fcbCountryWithSupplier.ValueMember = "CountryID"
        Me.fcbCountryWithSupplier.Word = Nothing
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Gray
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(520, 56)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(208, 21)
        Me.fcbFieldWithSupplier.TabIndex = 3
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
        '
        'lblCountryName
        '
        Me.lblCountryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCountryName.Name = "lblCountryName"
        Me.lblCountryName.Size = New System.Drawing.Size(264, 16)
        Me.lblCountryName.TabIndex = 74
        Me.lblCountryName.Text = "Country"
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(520, 40)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(208, 16)
        Me.lblFieldName.TabIndex = 75
        Me.lblFieldName.Text = "Field"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(104, 16)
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
        'lblDisconSupplier
        '
        Me.lblDisconSupplier.Location = New System.Drawing.Point(736, 40)
        Me.lblDisconSupplier.Name = "lblDisconSupplier"
        Me.lblDisconSupplier.Size = New System.Drawing.Size(56, 16)
        Me.lblDisconSupplier.TabIndex = 80
        Me.lblDisconSupplier.Text = "Discon"
        '
        'aynDisconSupplier
        '
        Me.aynDisconSupplier.AllowEdit = False
        Me.aynDisconSupplier.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconSupplier.Location = New System.Drawing.Point(736, 56)
        Me.aynDisconSupplier.Name = "aynDisconSupplier"
        Me.aynDisconSupplier.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconSupplier.TabIndex = 79
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radSupplierCustom)
        Me.gbxList.Controls.Add(Me.radSupplierMailLabel)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radSupplierIncharge)
        Me.gbxList.Controls.Add(Me.radSupplierDetail)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 88)
        Me.gbxList.TabIndex = 4
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radSupplierCustom
        '
        Me.radSupplierCustom.Location = New System.Drawing.Point(8, 64)
        Me.radSupplierCustom.Name = "radSupplierCustom"
        Me.radSupplierCustom.Size = New System.Drawing.Size(104, 16)
        Me.radSupplierCustom.TabIndex = 6
        Me.radSupplierCustom.Text = "Custom"
        Me.radSupplierCustom.Visible = False
        '
        'radSupplierMailLabel
        '
        Me.radSupplierMailLabel.Location = New System.Drawing.Point(8, 48)
        Me.radSupplierMailLabel.Name = "radSupplierMailLabel"
        Me.radSupplierMailLabel.Size = New System.Drawing.Size(104, 16)
        Me.radSupplierMailLabel.TabIndex = 2
        Me.radSupplierMailLabel.Text = "Mail Label"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radSupplierIncharge
        '
        Me.radSupplierIncharge.Location = New System.Drawing.Point(8, 32)
        Me.radSupplierIncharge.Name = "radSupplierIncharge"
        Me.radSupplierIncharge.Size = New System.Drawing.Size(104, 16)
        Me.radSupplierIncharge.TabIndex = 1
        Me.radSupplierIncharge.Text = "In Charge"
        '
        'radSupplierDetail
        '
        Me.radSupplierDetail.Checked = True
        Me.radSupplierDetail.Location = New System.Drawing.Point(8, 16)
        Me.radSupplierDetail.Name = "radSupplierDetail"
        Me.radSupplierDetail.Size = New System.Drawing.Size(104, 16)
        Me.radSupplierDetail.TabIndex = 0
        Me.radSupplierDetail.TabStop = True
        Me.radSupplierDetail.Text = "Detail"
        '
        'frmSupplierList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconSupplier)
        Me.Controls.Add(Me.aynDisconSupplier)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.fcbCountryWithSupplier)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCountryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmSupplierList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radSupplierMailLabel As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radSupplierIncharge As System.Windows.Forms.RadioButton
    Friend WithEvents radSupplierDetail As System.Windows.Forms.RadioButton
    Friend WithEvents fcbCountryWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents radSupplierCustom As System.Windows.Forms.RadioButton
End Class
