<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterialList
	Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblDisconMaterial As System.Windows.Forms.Label
    Friend WithEvents radMaterialCustom As System.Windows.Forms.RadioButton
    Friend WithEvents aynDisconMaterial As RalleTro.AllYesNoComboBox
    Friend WithEvents radMaterialPhoto As System.Windows.Forms.RadioButton
    Friend WithEvents radMaterialDetail As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnPreview = New System.Windows.Forms.Button
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.lblDisconMaterial = New System.Windows.Forms.Label
        Me.aynDisconMaterial = New RalleTro.AllYesNoComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radMaterialCustom = New System.Windows.Forms.RadioButton
        Me.radMaterialDetail = New System.Windows.Forms.RadioButton
        Me.radMaterialPhoto = New System.Windows.Forms.RadioButton
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(120, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Pre&view"
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 56
        Me.crvReportViewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 3
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(520, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(168, 16)
        Me.lblCategoryName.TabIndex = 83
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(520, 16)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 2
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(104, 16)
        Me.lblReportTitle.TabIndex = 81
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(248, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Material List"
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
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(120, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(264, 0)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(96, 16)
        Me.lblReportNote.TabIndex = 84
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
        'lblDisconMaterial
        '
        Me.lblDisconMaterial.Location = New System.Drawing.Point(704, 0)
        Me.lblDisconMaterial.Name = "lblDisconMaterial"
        Me.lblDisconMaterial.Size = New System.Drawing.Size(56, 16)
        Me.lblDisconMaterial.TabIndex = 86
        Me.lblDisconMaterial.Text = "Discon"
        '
        'aynDisconMaterial
        '
        Me.aynDisconMaterial.AllowEdit = False
        Me.aynDisconMaterial.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconMaterial.Location = New System.Drawing.Point(704, 16)
        Me.aynDisconMaterial.Name = "aynDisconMaterial"
        Me.aynDisconMaterial.Size = New System.Drawing.Size(56, 21)
        Me.aynDisconMaterial.TabIndex = 3
        '
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radMaterialCustom)
        Me.gbxList.Controls.Add(Me.radMaterialDetail)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Controls.Add(Me.radMaterialPhoto)
        Me.gbxList.Location = New System.Drawing.Point(800, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(200, 80)
        Me.gbxList.TabIndex = 88
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radMaterialCustom
        '
        Me.radMaterialCustom.Location = New System.Drawing.Point(8, 48)
        Me.radMaterialCustom.Name = "radMaterialCustom"
        Me.radMaterialCustom.Size = New System.Drawing.Size(104, 16)
        Me.radMaterialCustom.TabIndex = 6
        Me.radMaterialCustom.Text = "Custom"
        Me.radMaterialCustom.Visible = False
        '
        'radMaterialDetail
        '
        Me.radMaterialDetail.Checked = True
        Me.radMaterialDetail.Location = New System.Drawing.Point(8, 16)
        Me.radMaterialDetail.Name = "radMaterialDetail"
        Me.radMaterialDetail.Size = New System.Drawing.Size(104, 16)
        Me.radMaterialDetail.TabIndex = 0
        Me.radMaterialDetail.TabStop = True
        Me.radMaterialDetail.Text = "Detail"
        '
        'radMaterialPhoto
        '
        Me.radMaterialPhoto.Location = New System.Drawing.Point(8, 32)
        Me.radMaterialPhoto.Name = "radMaterialPhoto"
        Me.radMaterialPhoto.Size = New System.Drawing.Size(104, 16)
        Me.radMaterialPhoto.TabIndex = 89
        Me.radMaterialPhoto.Text = "Photo"
        '
        'frmMaterialList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconMaterial)
        Me.Controls.Add(Me.aynDisconMaterial)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
