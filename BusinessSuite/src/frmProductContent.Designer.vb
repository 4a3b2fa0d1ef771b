Imports EagleControlLibrary
Imports RalleTro

Partial Class frmProductContent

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
    Friend WithEvents grdMaterial As EagleControlLibrary.MaterialGrid
    Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
    Friend WithEvents numMaterialVolume As RalleTro.NumberBox
    Friend WithEvents lblMaterialVolume As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdProductContent As EagleControlLibrary.ProductContentGrid
    Friend WithEvents gbxProductContent As System.Windows.Forms.GroupBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblProductCategory As System.Windows.Forms.Label
    Friend WithEvents lblMaterialCategory As System.Windows.Forms.Label
    Friend WithEvents txtItemSpecification As System.Windows.Forms.TextBox
    Friend WithEvents infItemSpecification As System.Windows.Forms.Label
    Friend WithEvents txtItemFeature As System.Windows.Forms.TextBox
    Friend WithEvents infItemFeature As System.Windows.Forms.Label
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents pnlProduct As System.Windows.Forms.Panel
    Friend WithEvents pnlMaterial As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.grdProduct = New EagleControlLibrary.ProductGrid
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.grdMaterial = New EagleControlLibrary.MaterialGrid
        Me.numMaterialVolume = New RalleTro.NumberBox
        Me.lblMaterialVolume = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grdProductContent = New EagleControlLibrary.ProductContentGrid
        Me.lblProductCategory = New System.Windows.Forms.Label
        Me.lblMaterialCategory = New System.Windows.Forms.Label
        Me.gbxProductContent = New System.Windows.Forms.GroupBox
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.txtItemFeature = New System.Windows.Forms.TextBox
        Me.infItemFeature = New System.Windows.Forms.Label
        Me.txtItemSpecification = New System.Windows.Forms.TextBox
        Me.infItemSpecification = New System.Windows.Forms.Label
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.pnlProduct = New System.Windows.Forms.Panel
        Me.pnlMaterial = New System.Windows.Forms.Panel
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProductContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxProductContent.SuspendLayout()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProduct.SuspendLayout()
        Me.pnlMaterial.SuspendLayout()
        Me.SuspendLayout()
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEdit
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(0, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(304, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'grdProduct
        '
        Me.grdProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdProduct.CaptionText = "Product"
        Me.grdProduct.DataMember = ""
        Me.grdProduct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProduct.Location = New System.Drawing.Point(0, 40)
        Me.grdProduct.Name = "grdProduct"
        Me.grdProduct.ReadOnly = True
        Me.grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
        Me.grdProduct.Size = New System.Drawing.Size(492, 280)
        Me.grdProduct.SortBy = EagleControlLibrary.ProductGrid.eSortOrder.UPC
        Me.grdProduct.TabIndex = 1
        Me.grdProduct.TabStop = False
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEdit
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(0, 16)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 2
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'grdMaterial
        '
        Me.grdMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdMaterial.CaptionText = "Material"
        Me.grdMaterial.DataMember = ""
        Me.grdMaterial.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterial.Location = New System.Drawing.Point(0, 40)
        Me.grdMaterial.Name = "grdMaterial"
        Me.grdMaterial.ReadOnly = True
        Me.grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Standard
        Me.grdMaterial.Size = New System.Drawing.Size(492, 280)
        Me.grdMaterial.SortBy = EagleControlLibrary.MaterialGrid.eSortOrder.UPC
        Me.grdMaterial.TabIndex = 3
        Me.grdMaterial.TabStop = False
        '
        'numMaterialVolume
        '
        Me.numMaterialVolume.AllowZero = False
        Me.numMaterialVolume.BackColor = System.Drawing.Color.LightYellow
        Me.numMaterialVolume.Digit = Nothing
        Me.numMaterialVolume.Location = New System.Drawing.Point(8, 32)
        Me.numMaterialVolume.Mandatory = True
        Me.numMaterialVolume.MaxLength = 21
        Me.numMaterialVolume.Name = "numMaterialVolume"
        Me.numMaterialVolume.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialVolume.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialVolume.Size = New System.Drawing.Size(112, 20)
        Me.numMaterialVolume.TabIndex = 0
        Me.numMaterialVolume.Text = "1"
        Me.numMaterialVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaterialVolume
        '
        Me.lblMaterialVolume.Location = New System.Drawing.Point(8, 16)
        Me.lblMaterialVolume.Name = "lblMaterialVolume"
        Me.lblMaterialVolume.Size = New System.Drawing.Size(112, 16)
        Me.lblMaterialVolume.TabIndex = 37
        Me.lblMaterialVolume.Text = "Material Volume"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 232)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(88, 232)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 2
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(168, 232)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        '
        'grdProductContent
        '
        Me.grdProductContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductContent.CaptionText = "Product BOM"
        Me.grdProductContent.DataMember = ""
        Me.grdProductContent.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductContent.Location = New System.Drawing.Point(8, 328)
        Me.grdProductContent.Name = "grdProductContent"
        Me.grdProductContent.ReadOnly = True
        Me.grdProductContent.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Standard
        Me.grdProductContent.Size = New System.Drawing.Size(656, 264)
        Me.grdProductContent.SortBy = EagleControlLibrary.ProductContentGrid.eSortOrder.UnSort
        Me.grdProductContent.TabIndex = 93
        Me.grdProductContent.TabStop = False
        '
        'lblProductCategory
        '
        Me.lblProductCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblProductCategory.Name = "lblProductCategory"
        Me.lblProductCategory.Size = New System.Drawing.Size(304, 16)
        Me.lblProductCategory.TabIndex = 94
        Me.lblProductCategory.Text = "Product Category"
        '
        'lblMaterialCategory
        '
        Me.lblMaterialCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMaterialCategory.Name = "lblMaterialCategory"
        Me.lblMaterialCategory.Size = New System.Drawing.Size(312, 16)
        Me.lblMaterialCategory.TabIndex = 95
        Me.lblMaterialCategory.Text = "Material Category"
        '
        'gbxProductContent
        '
        Me.gbxProductContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProductContent.Controls.Add(Me.btnDeleteAll)
        Me.gbxProductContent.Controls.Add(Me.txtItemFeature)
        Me.gbxProductContent.Controls.Add(Me.infItemFeature)
        Me.gbxProductContent.Controls.Add(Me.txtItemSpecification)
        Me.gbxProductContent.Controls.Add(Me.infItemSpecification)
        Me.gbxProductContent.Controls.Add(Me.numMaterialVolume)
        Me.gbxProductContent.Controls.Add(Me.lblMaterialVolume)
        Me.gbxProductContent.Controls.Add(Me.btnDelete)
        Me.gbxProductContent.Controls.Add(Me.btnCorrect)
        Me.gbxProductContent.Controls.Add(Me.btnAdd)
        Me.gbxProductContent.Location = New System.Drawing.Point(672, 320)
        Me.gbxProductContent.Name = "gbxProductContent"
        Me.gbxProductContent.Size = New System.Drawing.Size(328, 264)
        Me.gbxProductContent.TabIndex = 2
        Me.gbxProductContent.TabStop = False
        Me.gbxProductContent.Text = "Product BOM"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Location = New System.Drawing.Point(248, 232)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(72, 24)
        Me.btnDeleteAll.TabIndex = 97
        Me.btnDeleteAll.Text = "Delete All"
        '
        'txtItemFeature
        '
        Me.txtItemFeature.Location = New System.Drawing.Point(8, 72)
        Me.txtItemFeature.MaxLength = 1000
        Me.txtItemFeature.Multiline = True
        Me.txtItemFeature.Name = "txtItemFeature"
        Me.txtItemFeature.ReadOnly = True
        Me.txtItemFeature.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemFeature.Size = New System.Drawing.Size(312, 64)
        Me.txtItemFeature.TabIndex = 95
        Me.txtItemFeature.Text = ""
        '
        'infItemFeature
        '
        Me.infItemFeature.Location = New System.Drawing.Point(8, 56)
        Me.infItemFeature.Name = "infItemFeature"
        Me.infItemFeature.Size = New System.Drawing.Size(304, 16)
        Me.infItemFeature.TabIndex = 96
        Me.infItemFeature.Text = "Feature"
        '
        'txtItemSpecification
        '
        Me.txtItemSpecification.Location = New System.Drawing.Point(8, 160)
        Me.txtItemSpecification.MaxLength = 1000
        Me.txtItemSpecification.Multiline = True
        Me.txtItemSpecification.Name = "txtItemSpecification"
        Me.txtItemSpecification.ReadOnly = True
        Me.txtItemSpecification.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemSpecification.Size = New System.Drawing.Size(312, 64)
        Me.txtItemSpecification.TabIndex = 0
        Me.txtItemSpecification.Text = ""
        '
        'infItemSpecification
        '
        Me.infItemSpecification.Location = New System.Drawing.Point(8, 144)
        Me.infItemSpecification.Name = "infItemSpecification"
        Me.infItemSpecification.Size = New System.Drawing.Size(304, 16)
        Me.infItemSpecification.TabIndex = 94
        Me.infItemSpecification.Text = "Specification"
        '
        'barInfo
        '
        Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlUnit})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(920, 22)
        Me.barInfo.TabIndex = 99
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlMaterialNameNo.Width = 894
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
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
        '
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(320, 0)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(172, 16)
        Me.lblSearchMaterialNameNo.TabIndex = 175
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(320, 16)
        Me.txtSearchMaterialNameNo.MaxLength = 100
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(172, 20)
        Me.txtSearchMaterialNameNo.TabIndex = 3
        Me.txtSearchMaterialNameNo.Text = ""
        '
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(312, 0)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(180, 16)
        Me.lblSearchProductNameNo.TabIndex = 177
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(312, 16)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(180, 20)
        Me.txtSearchProductNameNo.TabIndex = 1
        Me.txtSearchProductNameNo.Text = ""
        '
        'pnlProduct
        '
        Me.pnlProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlProduct.Controls.Add(Me.lblSearchProductNameNo)
        Me.pnlProduct.Controls.Add(Me.txtSearchProductNameNo)
        Me.pnlProduct.Controls.Add(Me.fcbCategoryWithProduct)
        Me.pnlProduct.Controls.Add(Me.lblProductCategory)
        Me.pnlProduct.Controls.Add(Me.grdProduct)
        Me.pnlProduct.Location = New System.Drawing.Point(8, 0)
        Me.pnlProduct.Name = "pnlProduct"
        Me.pnlProduct.Size = New System.Drawing.Size(492, 320)
        Me.pnlProduct.TabIndex = 178
        '
        'pnlMaterial
        '
        Me.pnlMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMaterial.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.pnlMaterial.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.pnlMaterial.Controls.Add(Me.grdMaterial)
        Me.pnlMaterial.Controls.Add(Me.lblMaterialCategory)
        Me.pnlMaterial.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.pnlMaterial.Location = New System.Drawing.Point(508, 0)
        Me.pnlMaterial.Name = "pnlMaterial"
        Me.pnlMaterial.Size = New System.Drawing.Size(492, 320)
        Me.pnlMaterial.TabIndex = 179
        '
        'frmProductContent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.pnlMaterial)
        Me.Controls.Add(Me.pnlProduct)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.gbxProductContent)
        Me.Controls.Add(Me.grdProductContent)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductContent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bill Of Material"
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProductContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxProductContent.ResumeLayout(False)
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProduct.ResumeLayout(False)
        Me.pnlMaterial.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
