Option Strict Off
Option Explicit On
Partial Class frmMaterialCostQuery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grdMaterialCost As EagleControlLibrary.MaterialCostGrid
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdMaterialCost = New EagleControlLibrary.MaterialCostGrid
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblQuoteDateTill = New System.Windows.Forms.Label
        Me.lblQuoteDateFrom = New System.Windows.Forms.Label
        Me.lblQuotePeriod = New System.Windows.Forms.Label
        Me.dteQuoteDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteQuoteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithQuote = New EagleControlLibrary.FieldComboBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.chkShowQuoteExpired = New System.Windows.Forms.CheckBox
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlSupplierNameBranch = New System.Windows.Forms.StatusBarPanel
        Me.grdCostHistory = New EagleControlLibrary.MaterialCostGrid
        Me.lblHistoryTill = New System.Windows.Forms.Label
        Me.lblHistoryFrom = New System.Windows.Forms.Label
        Me.lblHistoryPeriod = New System.Windows.Forms.Label
        Me.dteHistoryTill = New System.Windows.Forms.DateTimePicker
        Me.dteHistoryFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbHistory = New RalleTro.PeriodComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAllSupplier = New System.Windows.Forms.CheckBox
        Me.lblMaterialNameNo = New System.Windows.Forms.Label
        Me.fcbMaterialNameNo = New EagleControlLibrary.FieldComboBox
        CType(Me.grdMaterialCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCostHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdMaterialCost
        '
        Me.grdMaterialCost.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMaterialCost.CaptionText = "Material Cost"
        Me.grdMaterialCost.DataMember = ""
        Me.grdMaterialCost.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterialCost.Location = New System.Drawing.Point(8, 8)
        Me.grdMaterialCost.Name = "grdMaterialCost"
        Me.grdMaterialCost.ReadOnly = True
        Me.grdMaterialCost.ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.CostQuery_Auto
        Me.grdMaterialCost.Size = New System.Drawing.Size(992, 376)
        Me.grdMaterialCost.SortBy = EagleControlLibrary.MaterialCostGrid.eSortOrder.MaterialNameNo_Desc
        Me.grdMaterialCost.TabIndex = 0
        Me.grdMaterialCost.TabStop = False
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithSupplier.DisplayMember = "FieldName"
        Me.fcbFieldWithSupplier.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(512, 416)
        Me.fcbFieldWithSupplier.Mandatory = False
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.MaxLength = 50
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(296, 21)
        Me.fcbFieldWithSupplier.TabIndex = 0
        Me.fcbFieldWithSupplier.ValueMember = "FieldID"
        Me.fcbFieldWithSupplier.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(512, 400)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(296, 16)
        Me.lblFieldName.TabIndex = 150
        Me.lblFieldName.Text = "Field"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCategoryName.Location = New System.Drawing.Point(512, 480)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(296, 16)
        Me.lblCategoryName.TabIndex = 148
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(512, 496)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(296, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 2
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblQuoteDateTill
        '
        Me.lblQuoteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuoteDateTill.Location = New System.Drawing.Point(912, 440)
        Me.lblQuoteDateTill.Name = "lblQuoteDateTill"
        Me.lblQuoteDateTill.Size = New System.Drawing.Size(80, 16)
        Me.lblQuoteDateTill.TabIndex = 147
        Me.lblQuoteDateTill.Text = "Quo. Date Till"
        '
        'lblQuoteDateFrom
        '
        Me.lblQuoteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuoteDateFrom.Location = New System.Drawing.Point(816, 440)
        Me.lblQuoteDateFrom.Name = "lblQuoteDateFrom"
        Me.lblQuoteDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblQuoteDateFrom.TabIndex = 146
        Me.lblQuoteDateFrom.Text = "Quo. Date From"
        '
        'lblQuotePeriod
        '
        Me.lblQuotePeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuotePeriod.Location = New System.Drawing.Point(816, 400)
        Me.lblQuotePeriod.Name = "lblQuotePeriod"
        Me.lblQuotePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblQuotePeriod.TabIndex = 145
        Me.lblQuotePeriod.Text = "Quotation Period"
        '
        'dteQuoteDateTill
        '
        Me.dteQuoteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteQuoteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteQuoteDateTill.Location = New System.Drawing.Point(912, 456)
        Me.dteQuoteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteQuoteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteQuoteDateTill.Name = "dteQuoteDateTill"
        Me.dteQuoteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteQuoteDateTill.TabIndex = 7
        '
        'dteQuoteDateFrom
        '
        Me.dteQuoteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteQuoteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteQuoteDateFrom.Location = New System.Drawing.Point(816, 456)
        Me.dteQuoteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteQuoteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteQuoteDateFrom.Name = "dteQuoteDateFrom"
        Me.dteQuoteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteQuoteDateFrom.TabIndex = 6
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(816, 416)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 5
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(512, 440)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(296, 16)
        Me.lblSupplierNameBranch.TabIndex = 141
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithQuote
        '
        Me.fcbSupplierWithQuote.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSupplierWithQuote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbSupplierWithQuote.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSupplierWithQuote.DisplayMember = "CompanyNameBranch"
        Me.fcbSupplierWithQuote.ForeColor = System.Drawing.Color.Blue
        Me.fcbSupplierWithQuote.Location = New System.Drawing.Point(512, 456)
        Me.fcbSupplierWithQuote.Mandatory = False
        Me.fcbSupplierWithQuote.MaxDropDownItems = 20
        Me.fcbSupplierWithQuote.MaxLength = 205
        Me.fcbSupplierWithQuote.Name = "fcbSupplierWithQuote"
        Me.fcbSupplierWithQuote.Size = New System.Drawing.Size(296, 21)
        Me.fcbSupplierWithQuote.TabIndex = 1
        Me.fcbSupplierWithQuote.ValueMember = "SupplierID"
        Me.fcbSupplierWithQuote.Word = Nothing
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 568)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 11
        Me.btnReset.Text = "&Reset"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 568)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "E&xit"
        '
        'chkShowQuoteExpired
        '
        Me.chkShowQuoteExpired.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowQuoteExpired.Location = New System.Drawing.Point(512, 568)
        Me.chkShowQuoteExpired.Name = "chkShowQuoteExpired"
        Me.chkShowQuoteExpired.Size = New System.Drawing.Size(168, 16)
        Me.chkShowQuoteExpired.TabIndex = 4
        Me.chkShowQuoteExpired.Text = "Show Expired Quotation"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlSupplierNameBranch})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.TabIndex = 155
        '
        'pnlSupplierNameBranch
        '
        Me.pnlSupplierNameBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlSupplierNameBranch.Width = 992
        '
        'grdCostHistory
        '
        Me.grdCostHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCostHistory.CaptionText = "Material Cost"
        Me.grdCostHistory.DataMember = ""
        Me.grdCostHistory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCostHistory.Location = New System.Drawing.Point(8, 392)
        Me.grdCostHistory.Name = "grdCostHistory"
        Me.grdCostHistory.ReadOnly = True
        Me.grdCostHistory.ShowColumn = EagleControlLibrary.MaterialCostGrid.eGridStyle.CostHistory_Auto
        Me.grdCostHistory.Size = New System.Drawing.Size(496, 208)
        Me.grdCostHistory.SortBy = EagleControlLibrary.MaterialCostGrid.eSortOrder.CostWEFrom_DESC
        Me.grdCostHistory.TabIndex = 156
        Me.grdCostHistory.TabStop = False
        '
        'lblHistoryTill
        '
        Me.lblHistoryTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryTill.Location = New System.Drawing.Point(912, 520)
        Me.lblHistoryTill.Name = "lblHistoryTill"
        Me.lblHistoryTill.Size = New System.Drawing.Size(80, 16)
        Me.lblHistoryTill.TabIndex = 175
        Me.lblHistoryTill.Text = "History Till"
        '
        'lblHistoryFrom
        '
        Me.lblHistoryFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryFrom.Location = New System.Drawing.Point(816, 520)
        Me.lblHistoryFrom.Name = "lblHistoryFrom"
        Me.lblHistoryFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblHistoryFrom.TabIndex = 174
        Me.lblHistoryFrom.Text = "History From"
        '
        'lblHistoryPeriod
        '
        Me.lblHistoryPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryPeriod.Location = New System.Drawing.Point(816, 480)
        Me.lblHistoryPeriod.Name = "lblHistoryPeriod"
        Me.lblHistoryPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblHistoryPeriod.TabIndex = 173
        Me.lblHistoryPeriod.Text = "History Period"
        '
        'dteHistoryTill
        '
        Me.dteHistoryTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteHistoryTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteHistoryTill.Location = New System.Drawing.Point(912, 536)
        Me.dteHistoryTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteHistoryTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteHistoryTill.Name = "dteHistoryTill"
        Me.dteHistoryTill.Size = New System.Drawing.Size(88, 20)
        Me.dteHistoryTill.TabIndex = 10
        '
        'dteHistoryFrom
        '
        Me.dteHistoryFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteHistoryFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteHistoryFrom.Location = New System.Drawing.Point(816, 536)
        Me.dteHistoryFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteHistoryFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteHistoryFrom.Name = "dteHistoryFrom"
        Me.dteHistoryFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteHistoryFrom.TabIndex = 9
        '
        'pcbHistory
        '
        Me.pcbHistory.AllowEdit = False
        Me.pcbHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pcbHistory.ForeColor = System.Drawing.Color.Blue
        Me.pcbHistory.Location = New System.Drawing.Point(816, 496)
        Me.pcbHistory.Name = "pcbHistory"
        Me.pcbHistory.Size = New System.Drawing.Size(184, 21)
        Me.pcbHistory.TabIndex = 8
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
        'chkAllSupplier
        '
        Me.chkAllSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAllSupplier.Location = New System.Drawing.Point(696, 568)
        Me.chkAllSupplier.Name = "chkAllSupplier"
        Me.chkAllSupplier.Size = New System.Drawing.Size(144, 16)
        Me.chkAllSupplier.TabIndex = 187
        Me.chkAllSupplier.Text = "All Supplier"
        '
        'lblMaterialNameNo
        '
        Me.lblMaterialNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMaterialNameNo.Location = New System.Drawing.Point(512, 520)
        Me.lblMaterialNameNo.Name = "lblMaterialNameNo"
        Me.lblMaterialNameNo.Size = New System.Drawing.Size(296, 16)
        Me.lblMaterialNameNo.TabIndex = 189
        Me.lblMaterialNameNo.Text = "Material"
        '
        'fcbMaterialNameNo
        '
        Me.fcbMaterialNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Customization
        Me.fcbMaterialNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbMaterialNameNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbMaterialNameNo.DisplayMember = "ItemNameNo"
        Me.fcbMaterialNameNo.ForeColor = System.Drawing.Color.Black
        Me.fcbMaterialNameNo.Location = New System.Drawing.Point(512, 536)
        Me.fcbMaterialNameNo.Mandatory = False
        Me.fcbMaterialNameNo.MaxDropDownItems = 20
        Me.fcbMaterialNameNo.MaxLength = 105
        Me.fcbMaterialNameNo.Name = "fcbMaterialNameNo"
        Me.fcbMaterialNameNo.Size = New System.Drawing.Size(296, 21)
        Me.fcbMaterialNameNo.TabIndex = 188
        Me.fcbMaterialNameNo.ValueMember = "MaterialID"
        Me.fcbMaterialNameNo.Word = Nothing
        '
        'frmMaterialCostQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblMaterialNameNo)
        Me.Controls.Add(Me.fcbMaterialNameNo)
        Me.Controls.Add(Me.chkAllSupplier)
        Me.Controls.Add(Me.lblHistoryTill)
        Me.Controls.Add(Me.lblHistoryFrom)
        Me.Controls.Add(Me.lblHistoryPeriod)
        Me.Controls.Add(Me.dteHistoryTill)
        Me.Controls.Add(Me.dteHistoryFrom)
        Me.Controls.Add(Me.pcbHistory)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.grdCostHistory)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.chkShowQuoteExpired)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.Controls.Add(Me.lblQuoteDateTill)
        Me.Controls.Add(Me.lblQuoteDateFrom)
        Me.Controls.Add(Me.lblQuotePeriod)
        Me.Controls.Add(Me.dteQuoteDateTill)
        Me.Controls.Add(Me.dteQuoteDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.lblSupplierNameBranch)
        Me.Controls.Add(Me.fcbSupplierWithQuote)
        Me.Controls.Add(Me.grdMaterialCost)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialCostQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Cost Query"
        CType(Me.grdMaterialCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCostHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblQuoteDateFrom As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdCostHistory As EagleControlLibrary.MaterialCostGrid
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbMaterialNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkAllSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents lblQuoteDateTill As System.Windows.Forms.Label
    Friend WithEvents lblHistoryPeriod As System.Windows.Forms.Label
    Friend WithEvents dteHistoryTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbHistory As RalleTro.PeriodComboBox
    Friend WithEvents dteHistoryFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblHistoryTill As System.Windows.Forms.Label
    Friend WithEvents lblHistoryFrom As System.Windows.Forms.Label
    Friend WithEvents lblQuotePeriod As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSupplierWithQuote As EagleControlLibrary.FieldComboBox
    Friend WithEvents dteQuoteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteQuoteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkShowQuoteExpired As System.Windows.Forms.CheckBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents pnlSupplierNameBranch As System.Windows.Forms.StatusBarPanel
End Class
