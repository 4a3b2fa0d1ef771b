Partial Class frmProductContentQuery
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

	Friend WithEvents grdMaterial As EagleControlLibrary.MaterialGrid
	Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents grdProductContent As EagleControlLibrary.ProductContentGrid
	Friend WithEvents barInfo As System.Windows.Forms.StatusBar
	Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
	Friend WithEvents btnReset As System.Windows.Forms.Button
	Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
	Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
	Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
	Friend WithEvents chkShowDiscontinuedProductMaterial As System.Windows.Forms.CheckBox
	Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
	Friend WithEvents lblSelectProductCategory As System.Windows.Forms.Label
	Friend WithEvents lblSelectMaterialCategory As System.Windows.Forms.Label
	Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
	Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
	Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
	Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
	Friend WithEvents txtItemFeature As System.Windows.Forms.TextBox
	Friend WithEvents infItemFeature As System.Windows.Forms.Label
	Friend WithEvents txtItemSpecification As System.Windows.Forms.TextBox
	Friend WithEvents infItemSpecification As System.Windows.Forms.Label
	Friend WithEvents pnlItemNameNo As System.Windows.Forms.StatusBarPanel
	Friend WithEvents pnlMaterial As System.Windows.Forms.Panel
	Friend WithEvents pnlProduct As System.Windows.Forms.Panel

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
		Me.grdProduct = New EagleControlLibrary.ProductGrid
		Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
		Me.grdMaterial = New EagleControlLibrary.MaterialGrid
		Me.btnExit = New System.Windows.Forms.Button
		Me.grdProductContent = New EagleControlLibrary.ProductContentGrid
		Me.lblSelectProductCategory = New System.Windows.Forms.Label
		Me.lblSelectMaterialCategory = New System.Windows.Forms.Label
		Me.chkShowDiscontinuedProductMaterial = New System.Windows.Forms.CheckBox
		Me.btnReset = New System.Windows.Forms.Button
		Me.barInfo = New System.Windows.Forms.StatusBar
		Me.pnlItemNameNo = New System.Windows.Forms.StatusBarPanel
		Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
		Me.FormContextMenu = New System.Windows.Forms.ContextMenu
		Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
		Me.cmnHelp = New System.Windows.Forms.MenuItem
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblSearchProductNameNo = New System.Windows.Forms.Label
		Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
		Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label
		Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox
		Me.txtItemFeature = New System.Windows.Forms.TextBox
		Me.infItemFeature = New System.Windows.Forms.Label
		Me.txtItemSpecification = New System.Windows.Forms.TextBox
		Me.infItemSpecification = New System.Windows.Forms.Label
		Me.pnlMaterial = New System.Windows.Forms.Panel
		Me.pnlProduct = New System.Windows.Forms.Panel
		CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.grdProductContent, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlItemNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlMaterial.SuspendLayout()
		Me.pnlProduct.SuspendLayout()
		Me.SuspendLayout()
		'
		'fcbCategoryWithProduct
		'
		Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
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
		Me.grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Query
		Me.grdProduct.Size = New System.Drawing.Size(492, 272)
		Me.grdProduct.SortBy = EagleControlLibrary.ProductGrid.eSortOrder.None
		Me.grdProduct.TabIndex = 1
		Me.grdProduct.TabStop = False
		'
		'fcbCategoryWithMaterial
		'
		Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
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
		Me.grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.Query
		Me.grdMaterial.Size = New System.Drawing.Size(492, 272)
		Me.grdMaterial.SortBy = EagleControlLibrary.MaterialGrid.eSortOrder.None
		Me.grdMaterial.TabIndex = 3
		Me.grdMaterial.TabStop = False
		'
		'btnExit
		'
		Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnExit.Location = New System.Drawing.Point(928, 568)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(72, 24)
		Me.btnExit.TabIndex = 6
		Me.btnExit.Text = "E&xit"
		'
		'grdProductContent
		'
		Me.grdProductContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grdProductContent.CaptionText = "Product Content"
		Me.grdProductContent.DataMember = ""
		Me.grdProductContent.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdProductContent.Location = New System.Drawing.Point(8, 320)
		Me.grdProductContent.Name = "grdProductContent"
		Me.grdProductContent.ReadOnly = True
		Me.grdProductContent.ShowColumn = EagleControlLibrary.ProductContentGrid.eGridStyle.Product
		Me.grdProductContent.Size = New System.Drawing.Size(656, 272)
		Me.grdProductContent.SortBy = EagleControlLibrary.ProductContentGrid.eSortOrder.None
		Me.grdProductContent.TabIndex = 93
		Me.grdProductContent.TabStop = False
		'
		'lblSelectProductCategory
		'
		Me.lblSelectProductCategory.Location = New System.Drawing.Point(0, 0)
		Me.lblSelectProductCategory.Name = "lblSelectProductCategory"
		Me.lblSelectProductCategory.Size = New System.Drawing.Size(304, 16)
		Me.lblSelectProductCategory.TabIndex = 94
		Me.lblSelectProductCategory.Text = "Select Product Category"
		'
		'lblSelectMaterialCategory
		'
		Me.lblSelectMaterialCategory.Location = New System.Drawing.Point(0, 0)
		Me.lblSelectMaterialCategory.Name = "lblSelectMaterialCategory"
		Me.lblSelectMaterialCategory.Size = New System.Drawing.Size(312, 16)
		Me.lblSelectMaterialCategory.TabIndex = 95
		Me.lblSelectMaterialCategory.Text = "Select Material Category"
		'
		'chkShowDiscontinuedProductMaterial
		'
		Me.chkShowDiscontinuedProductMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkShowDiscontinuedProductMaterial.Location = New System.Drawing.Point(672, 560)
		Me.chkShowDiscontinuedProductMaterial.Name = "chkShowDiscontinuedProductMaterial"
		Me.chkShowDiscontinuedProductMaterial.Size = New System.Drawing.Size(168, 32)
		Me.chkShowDiscontinuedProductMaterial.TabIndex = 4
		Me.chkShowDiscontinuedProductMaterial.Text = "Show Discontinued Product and Material"
		'
		'btnReset
		'
		Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnReset.Location = New System.Drawing.Point(848, 568)
		Me.btnReset.Name = "btnReset"
		Me.btnReset.Size = New System.Drawing.Size(72, 24)
		Me.btnReset.TabIndex = 5
		Me.btnReset.Text = "&Reset"
		'
		'barInfo
		'
		Me.barInfo.Location = New System.Drawing.Point(0, 600)
		Me.barInfo.Name = "barInfo"
		Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlItemNameNo, Me.pnlUnit})
		Me.barInfo.ShowPanels = True
		Me.barInfo.Size = New System.Drawing.Size(1008, 22)
		Me.barInfo.TabIndex = 99
		'
		'pnlItemNameNo
		'
		Me.pnlItemNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.pnlItemNameNo.Width = 982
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
		Me.cmnHelp.Visible = False
		'
		'lblSearchProductNameNo
		'
		Me.lblSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblSearchProductNameNo.Location = New System.Drawing.Point(312, 0)
		Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
		Me.lblSearchProductNameNo.Size = New System.Drawing.Size(180, 16)
		Me.lblSearchProductNameNo.TabIndex = 181
		Me.lblSearchProductNameNo.Text = "Search Product"
		'
		'txtSearchProductNameNo
		'
		Me.txtSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtSearchProductNameNo.Location = New System.Drawing.Point(312, 16)
		Me.txtSearchProductNameNo.MaxLength = 100
		Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
		Me.txtSearchProductNameNo.Size = New System.Drawing.Size(180, 20)
		Me.txtSearchProductNameNo.TabIndex = 1
		Me.txtSearchProductNameNo.Text = ""
		'
		'lblSearchMaterialNameNo
		'
		Me.lblSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(320, 0)
		Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
		Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(172, 16)
		Me.lblSearchMaterialNameNo.TabIndex = 179
		Me.lblSearchMaterialNameNo.Text = "Search Material"
		'
		'txtSearchMaterialNameNo
		'
		Me.txtSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(320, 16)
		Me.txtSearchMaterialNameNo.MaxLength = 100
		Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
		Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(172, 20)
		Me.txtSearchMaterialNameNo.TabIndex = 3
		Me.txtSearchMaterialNameNo.Text = ""
		'
		'txtItemFeature
		'
		Me.txtItemFeature.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtItemFeature.Location = New System.Drawing.Point(672, 344)
		Me.txtItemFeature.MaxLength = 1000
		Me.txtItemFeature.Multiline = True
		Me.txtItemFeature.Name = "txtItemFeature"
		Me.txtItemFeature.ReadOnly = True
		Me.txtItemFeature.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtItemFeature.Size = New System.Drawing.Size(328, 88)
		Me.txtItemFeature.TabIndex = 184
		Me.txtItemFeature.Text = ""
		'
		'infItemFeature
		'
		Me.infItemFeature.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.infItemFeature.Location = New System.Drawing.Point(672, 328)
		Me.infItemFeature.Name = "infItemFeature"
		Me.infItemFeature.Size = New System.Drawing.Size(328, 16)
		Me.infItemFeature.TabIndex = 185
		Me.infItemFeature.Text = "Feature"
		'
		'txtItemSpecification
		'
		Me.txtItemSpecification.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtItemSpecification.Location = New System.Drawing.Point(672, 456)
		Me.txtItemSpecification.MaxLength = 1000
		Me.txtItemSpecification.Multiline = True
		Me.txtItemSpecification.Name = "txtItemSpecification"
		Me.txtItemSpecification.ReadOnly = True
		Me.txtItemSpecification.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtItemSpecification.Size = New System.Drawing.Size(328, 88)
		Me.txtItemSpecification.TabIndex = 182
		Me.txtItemSpecification.Text = ""
		'
		'infItemSpecification
		'
		Me.infItemSpecification.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.infItemSpecification.Location = New System.Drawing.Point(672, 440)
		Me.infItemSpecification.Name = "infItemSpecification"
		Me.infItemSpecification.Size = New System.Drawing.Size(328, 16)
		Me.infItemSpecification.TabIndex = 183
		Me.infItemSpecification.Text = "Specification"
		'
		'pnlMaterial
		'
		Me.pnlMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlMaterial.Controls.Add(Me.lblSelectMaterialCategory)
		Me.pnlMaterial.Controls.Add(Me.grdMaterial)
		Me.pnlMaterial.Controls.Add(Me.fcbCategoryWithMaterial)
		Me.pnlMaterial.Controls.Add(Me.lblSearchMaterialNameNo)
		Me.pnlMaterial.Controls.Add(Me.txtSearchMaterialNameNo)
		Me.pnlMaterial.Location = New System.Drawing.Point(508, 0)
		Me.pnlMaterial.Name = "pnlMaterial"
		Me.pnlMaterial.Size = New System.Drawing.Size(492, 312)
		Me.pnlMaterial.TabIndex = 186
		'
		'pnlProduct
		'
		Me.pnlProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.pnlProduct.Controls.Add(Me.grdProduct)
		Me.pnlProduct.Controls.Add(Me.lblSearchProductNameNo)
		Me.pnlProduct.Controls.Add(Me.txtSearchProductNameNo)
		Me.pnlProduct.Controls.Add(Me.fcbCategoryWithProduct)
		Me.pnlProduct.Controls.Add(Me.lblSelectProductCategory)
		Me.pnlProduct.Location = New System.Drawing.Point(8, 0)
		Me.pnlProduct.Name = "pnlProduct"
		Me.pnlProduct.Size = New System.Drawing.Size(492, 312)
		Me.pnlProduct.TabIndex = 187
		'
		'frmProductContentQuery
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(1008, 622)
		Me.ContextMenu = Me.FormContextMenu
		Me.Controls.Add(Me.pnlProduct)
		Me.Controls.Add(Me.pnlMaterial)
		Me.Controls.Add(Me.txtItemFeature)
		Me.Controls.Add(Me.infItemFeature)
		Me.Controls.Add(Me.txtItemSpecification)
		Me.Controls.Add(Me.infItemSpecification)
		Me.Controls.Add(Me.barInfo)
		Me.Controls.Add(Me.grdProductContent)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.btnReset)
		Me.Controls.Add(Me.chkShowDiscontinuedProductMaterial)
		Me.MinimumSize = New System.Drawing.Size(1016, 649)
		Me.Name = "frmProductContentQuery"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Bill Of Material Query"
		CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.grdProductContent, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlItemNameNo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlMaterial.ResumeLayout(False)
		Me.pnlProduct.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
