<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductQuery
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

    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
    Friend WithEvents dcbProductName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents txtProductNote As System.Windows.Forms.TextBox
    Friend WithEvents lblProductNote As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblSelectProductNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents chkDisconProduct As System.Windows.Forms.CheckBox
    Friend WithEvents lblItemFeature As System.Windows.Forms.Label
    Friend WithEvents txtItemFeature As System.Windows.Forms.TextBox
    Friend WithEvents txtItemSpecification As System.Windows.Forms.TextBox
    Friend WithEvents lblItemSpecification As System.Windows.Forms.Label
    Friend WithEvents lblProductPhoto As System.Windows.Forms.Label
    Friend WithEvents picItemPhoto As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProductQuery))
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.dcbProductName = New EagleControlLibrary.DistinctComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblProductName = New System.Windows.Forms.Label
        Me.grdProduct = New EagleControlLibrary.ProductGrid
        Me.lblSelectProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.chkDisconProduct = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.txtProductNote = New System.Windows.Forms.TextBox
        Me.lblProductNote = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblItemFeature = New System.Windows.Forms.Label
        Me.txtItemFeature = New System.Windows.Forms.TextBox
        Me.txtItemSpecification = New System.Windows.Forms.TextBox
        Me.lblItemSpecification = New System.Windows.Forms.Label
        Me.lblProductPhoto = New System.Windows.Forms.Label
        Me.picItemPhoto = New System.Windows.Forms.PictureBox
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 592)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 5
        Me.btnReset.Text = "&Reset"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        '
        'dcbProductName
        '
        Me.dcbProductName.AllowEdit = False
        Me.dcbProductName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dcbProductName.BackColor = System.Drawing.SystemColors.Window
        Me.dcbProductName.DisplayMember = "ItemName"
        Me.dcbProductName.ForeColor = System.Drawing.Color.Blue
        Me.dcbProductName.Items.AddRange(New Object() {"", "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "", "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "", "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", _
            "AMD Processor", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Nebula Desktop", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk"})
        Me.dcbProductName.Location = New System.Drawing.Point(8, 472)
        Me.dcbProductName.Mandatory = False
        Me.dcbProductName.MaxLength = 50
        Me.dcbProductName.Name = "dcbProductName"
        Me.dcbProductName.Size = New System.Drawing.Size(312, 21)
        Me.dcbProductName.TabIndex = 1
        Me.dcbProductName.ValueMember = "ItemName"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 416)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(312, 16)
        Me.lblCategoryName.TabIndex = 13
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.no
        Me.fcbCategoryWithProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 432)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblProductName
        '
        Me.lblProductName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProductName.Location = New System.Drawing.Point(8, 456)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(312, 16)
        Me.lblProductName.TabIndex = 1
        Me.lblProductName.Text = "Product Name"
        '
        'grdProduct
        '
        Me.grdProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProduct.CaptionText = "Product"
        Me.grdProduct.DataMember = ""
        Me.grdProduct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProduct.Location = New System.Drawing.Point(8, 8)
        Me.grdProduct.Name = "grdProduct"
        Me.grdProduct.ReadOnly = True
        Me.grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Filter
        Me.grdProduct.Size = New System.Drawing.Size(992, 400)
        Me.grdProduct.SortBy = EagleControlLibrary.ProductGrid.eSortOrder.ProductID
        Me.grdProduct.TabIndex = 0
        Me.grdProduct.TabStop = False
        '
        'lblSelectProductNameNo
        '
        Me.lblSelectProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSelectProductNameNo.Location = New System.Drawing.Point(8, 496)
        Me.lblSelectProductNameNo.Name = "lblSelectProductNameNo"
        Me.lblSelectProductNameNo.Size = New System.Drawing.Size(176, 16)
        Me.lblSelectProductNameNo.TabIndex = 173
        Me.lblSelectProductNameNo.Text = "Select Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(8, 512)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(176, 20)
        Me.txtSearchProductNameNo.TabIndex = 2
        Me.txtSearchProductNameNo.Text = ""
        '
        'chkDisconProduct
        '
        Me.chkDisconProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDisconProduct.Location = New System.Drawing.Point(192, 512)
        Me.chkDisconProduct.Name = "chkDisconProduct"
        Me.chkDisconProduct.Size = New System.Drawing.Size(128, 16)
        Me.chkDisconProduct.TabIndex = 3
        Me.chkDisconProduct.Text = "Discontinued"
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
        'txtProductNote
        '
        Me.txtProductNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtProductNote.Location = New System.Drawing.Point(8, 560)
        Me.txtProductNote.MaxLength = 1000
        Me.txtProductNote.Multiline = True
        Me.txtProductNote.Name = "txtProductNote"
        Me.txtProductNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProductNote.Size = New System.Drawing.Size(312, 56)
        Me.txtProductNote.TabIndex = 4
        Me.txtProductNote.Text = ""
        '
        'lblProductNote
        '
        Me.lblProductNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProductNote.Location = New System.Drawing.Point(8, 544)
        Me.lblProductNote.Name = "lblProductNote"
        Me.lblProductNote.Size = New System.Drawing.Size(312, 16)
        Me.lblProductNote.TabIndex = 174
        Me.lblProductNote.Text = "Note"
        '
        'lblItemFeature
        '
        Me.lblItemFeature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemFeature.Location = New System.Drawing.Point(328, 416)
        Me.lblItemFeature.Name = "lblItemFeature"
        Me.lblItemFeature.Size = New System.Drawing.Size(464, 16)
        Me.lblItemFeature.TabIndex = 196
        Me.lblItemFeature.Text = "Feature"
        '
        'txtItemFeature
        '
        Me.txtItemFeature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemFeature.Location = New System.Drawing.Point(328, 432)
        Me.txtItemFeature.MaxLength = 1000
        Me.txtItemFeature.Multiline = True
        Me.txtItemFeature.Name = "txtItemFeature"
        Me.txtItemFeature.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemFeature.Size = New System.Drawing.Size(464, 64)
        Me.txtItemFeature.TabIndex = 193
        Me.txtItemFeature.Text = ""
        '
        'txtItemSpecification
        '
        Me.txtItemSpecification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemSpecification.Location = New System.Drawing.Point(328, 512)
        Me.txtItemSpecification.MaxLength = 1000
        Me.txtItemSpecification.Multiline = True
        Me.txtItemSpecification.Name = "txtItemSpecification"
        Me.txtItemSpecification.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemSpecification.Size = New System.Drawing.Size(464, 104)
        Me.txtItemSpecification.TabIndex = 194
        Me.txtItemSpecification.Text = ""
        '
        'lblItemSpecification
        '
        Me.lblItemSpecification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemSpecification.Location = New System.Drawing.Point(328, 496)
        Me.lblItemSpecification.Name = "lblItemSpecification"
        Me.lblItemSpecification.Size = New System.Drawing.Size(464, 16)
        Me.lblItemSpecification.TabIndex = 195
        Me.lblItemSpecification.Text = "Specification"
        '
        'lblProductPhoto
        '
        Me.lblProductPhoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductPhoto.Location = New System.Drawing.Point(800, 416)
        Me.lblProductPhoto.Name = "lblProductPhoto"
        Me.lblProductPhoto.Size = New System.Drawing.Size(192, 16)
        Me.lblProductPhoto.TabIndex = 197
        Me.lblProductPhoto.Text = "Product Photo"
        '
        'picItemPhoto
        '
        Me.picItemPhoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picItemPhoto.BackColor = System.Drawing.SystemColors.Window
        Me.picItemPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picItemPhoto.Image = CType(resources.GetObject("picItemPhoto.Image"), System.Drawing.Image)
        Me.picItemPhoto.Location = New System.Drawing.Point(800, 432)
        Me.picItemPhoto.Name = "picItemPhoto"
        Me.picItemPhoto.Size = New System.Drawing.Size(200, 150)
        Me.picItemPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picItemPhoto.TabIndex = 198
        Me.picItemPhoto.TabStop = False
        '
        'frmProductQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 624)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblProductPhoto)
        Me.Controls.Add(Me.picItemPhoto)
        Me.Controls.Add(Me.lblItemFeature)
        Me.Controls.Add(Me.txtItemFeature)
        Me.Controls.Add(Me.txtItemSpecification)
        Me.Controls.Add(Me.lblItemSpecification)
        Me.Controls.Add(Me.txtProductNote)
        Me.Controls.Add(Me.txtSearchProductNameNo)
        Me.Controls.Add(Me.lblProductNote)
        Me.Controls.Add(Me.chkDisconProduct)
        Me.Controls.Add(Me.lblSelectProductNameNo)
        Me.Controls.Add(Me.grdProduct)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.dcbProductName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblProductName)
        Me.MinimumSize = New System.Drawing.Size(1016, 651)
        Me.Name = "frmProductQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Query"
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
