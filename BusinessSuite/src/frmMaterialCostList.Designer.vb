Partial Class frmMaterialCostList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSupplierWithQuote As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCostAsAt As System.Windows.Forms.Label
    Friend WithEvents dteCostAsAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radCostBySupplier As System.Windows.Forms.RadioButton
    Friend WithEvents radCostByCategory As System.Windows.Forms.RadioButton
    Friend WithEvents chkStandardCost As System.Windows.Forms.CheckBox
    Friend WithEvents radCostCustom As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithQuote = New EagleControlLibrary.FieldComboBox
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.lblCostAsAt = New System.Windows.Forms.Label
        Me.dteCostAsAt = New System.Windows.Forms.DateTimePicker
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radCostCustom = New System.Windows.Forms.RadioButton
        Me.radCostBySupplier = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radCostByCategory = New System.Windows.Forms.RadioButton
        Me.chkStandardCost = New System.Windows.Forms.CheckBox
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
        Me.crvReportViewer.TabIndex = 4
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(232, 40)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.TabIndex = 97
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(232, 56)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 4
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(216, 16)
        Me.lblReportTitle.TabIndex = 95
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(216, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Material Cost List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.Size = New System.Drawing.Size(216, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(416, 0)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblSupplierNameBranch.TabIndex = 111
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithQuote
        '
        Me.fcbSupplierWithQuote.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbSupplierWithQuote.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSupplierWithQuote.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplierWithQuote.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplierWithQuote.Location = New System.Drawing.Point(416, 16)
        Me.fcbSupplierWithQuote.Mandatory = False
        Me.fcbSupplierWithQuote.MaxDropDownItems = 20
        Me.fcbSupplierWithQuote.MaxLength = 205
        Me.fcbSupplierWithQuote.Name = "fcbSupplierWithQuote"
        Me.fcbSupplierWithQuote.Size = New System.Drawing.Size(312, 21)
        Me.fcbSupplierWithQuote.TabIndex = 3
        Me.fcbSupplierWithQuote.ValueMember = "SupplierID"
        Me.fcbSupplierWithQuote.Word = Nothing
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
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.TabIndex = 112
        Me.lblFieldName.Text = "Field"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(112, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(216, 16)
        Me.lblReportNote.TabIndex = 118
        Me.lblReportNote.Text = "Report Note"
        '
        'lblCostAsAt
        '
        Me.lblCostAsAt.Location = New System.Drawing.Point(416, 40)
        Me.lblCostAsAt.Name = "lblCostAsAt"
        Me.lblCostAsAt.Size = New System.Drawing.Size(88, 16)
        Me.lblCostAsAt.TabIndex = 162
        Me.lblCostAsAt.Text = "Cost as at"
        '
        'dteCostAsAt
        '
        Me.dteCostAsAt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteCostAsAt.Location = New System.Drawing.Point(416, 56)
        Me.dteCostAsAt.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteCostAsAt.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteCostAsAt.Name = "dteCostAsAt"
        Me.dteCostAsAt.Size = New System.Drawing.Size(88, 20)
        Me.dteCostAsAt.TabIndex = 5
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
        Me.gbxList.Controls.Add(Me.radCostCustom)
        Me.gbxList.Controls.Add(Me.radCostBySupplier)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radCostByCategory)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(808, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(192, 80)
        Me.gbxList.TabIndex = 7
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radCostCustom
        '
        Me.radCostCustom.Location = New System.Drawing.Point(8, 48)
        Me.radCostCustom.Name = "radCostCustom"
        Me.radCostCustom.Size = New System.Drawing.Size(104, 16)
        Me.radCostCustom.TabIndex = 2
        Me.radCostCustom.Text = "Custom"
        Me.radCostCustom.Visible = False
        '
        'radCostBySupplier
        '
        Me.radCostBySupplier.Location = New System.Drawing.Point(8, 32)
        Me.radCostBySupplier.Name = "radCostBySupplier"
        Me.radCostBySupplier.Size = New System.Drawing.Size(104, 16)
        Me.radCostBySupplier.TabIndex = 1
        Me.radCostBySupplier.Text = "By Supplier"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(112, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Pre&view"
        '
        'radCostByCategory
        '
        Me.radCostByCategory.Checked = True
        Me.radCostByCategory.Location = New System.Drawing.Point(8, 16)
        Me.radCostByCategory.Name = "radCostByCategory"
        Me.radCostByCategory.Size = New System.Drawing.Size(104, 16)
        Me.radCostByCategory.TabIndex = 0
        Me.radCostByCategory.TabStop = True
        Me.radCostByCategory.Text = "By Category"
        '
        'chkStandardCost
        '
        Me.chkStandardCost.Location = New System.Drawing.Point(624, 56)
        Me.chkStandardCost.Name = "chkStandardCost"
        Me.chkStandardCost.Size = New System.Drawing.Size(96, 16)
        Me.chkStandardCost.TabIndex = 6
        Me.chkStandardCost.Text = "Standard Cost"
        '
        'frmMaterialCostList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkStandardCost)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblCostAsAt)
        Me.Controls.Add(Me.dteCostAsAt)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbSupplierWithQuote)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.Controls.Add(Me.lblSupplierNameBranch)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialCostList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Cost List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
