<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockTransfer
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

    Friend WithEvents numMaterialToTransfer As RalleTro.NumberBox
    Friend WithEvents lblMaterialToTransfer As System.Windows.Forms.Label
    Friend WithEvents lblProductToTransfer As System.Windows.Forms.Label
    Friend WithEvents numProductToTransfer As RalleTro.NumberBox
    Friend WithEvents btnTransferToProduct As System.Windows.Forms.Button
    Friend WithEvents btnTransferToMaterial As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblProductCategory As System.Windows.Forms.Label
    Friend WithEvents lblMaterialCategory As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReferenceNo As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNo As System.Windows.Forms.TextBox
    Friend WithEvents gbxProductTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMaterialTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents grdWarehouse As EagleControlLibrary.WarehouseGrid
    Friend WithEvents grdProductStore As EagleControlLibrary.ProductStoreGrid
    Friend WithEvents txtMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents txtProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents infMaterialUnitSign As System.Windows.Forms.Label
    Friend WithEvents infProductUnitSign As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblTransferDate As System.Windows.Forms.Label
    Friend WithEvents dteTransferDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouseNote As System.Windows.Forms.Label
    Friend WithEvents txtWarehouseNote As System.Windows.Forms.TextBox
    Friend WithEvents lblProductStoreNote As System.Windows.Forms.Label
    Friend WithEvents txtProductStoreNote As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtMaterialNameNo = New System.Windows.Forms.TextBox
        Me.lblMaterialNameNo = New System.Windows.Forms.Label
        Me.txtProductNameNo = New System.Windows.Forms.TextBox
        Me.lblProductNameNo = New System.Windows.Forms.Label
        Me.infMaterialUnitSign = New System.Windows.Forms.Label
        Me.infProductUnitSign = New System.Windows.Forms.Label
        Me.numMaterialToTransfer = New RalleTro.NumberBox
        Me.lblMaterialToTransfer = New System.Windows.Forms.Label
        Me.lblProductToTransfer = New System.Windows.Forms.Label
        Me.numProductToTransfer = New RalleTro.NumberBox
        Me.btnTransferToProduct = New System.Windows.Forms.Button
        Me.btnTransferToMaterial = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblProductCategory = New System.Windows.Forms.Label
        Me.lblMaterialCategory = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblReferenceNo = New System.Windows.Forms.Label
        Me.txtReferenceNo = New System.Windows.Forms.TextBox
        Me.lblWarehouseNote = New System.Windows.Forms.Label
        Me.txtWarehouseNote = New System.Windows.Forms.TextBox
        Me.gbxProductTransfer = New System.Windows.Forms.GroupBox
        Me.lblProductStoreNote = New System.Windows.Forms.Label
        Me.txtProductStoreNote = New System.Windows.Forms.TextBox
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.grdProductStore = New EagleControlLibrary.ProductStoreGrid
        Me.gbxMaterialTransfer = New System.Windows.Forms.GroupBox
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox
        Me.grdWarehouse = New EagleControlLibrary.WarehouseGrid
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTransferDate = New System.Windows.Forms.Label
        Me.dteTransferDate = New System.Windows.Forms.DateTimePicker
        Me.gbxProductTransfer.SuspendLayout()
        CType(Me.grdProductStore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMaterialTransfer.SuspendLayout()
        CType(Me.grdWarehouse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMaterialNameNo
        '
        Me.txtMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaterialNameNo.Location = New System.Drawing.Point(8, 464)
        Me.txtMaterialNameNo.MaxLength = 105
        Me.txtMaterialNameNo.Name = "txtMaterialNameNo"
        Me.txtMaterialNameNo.ReadOnly = True
        Me.txtMaterialNameNo.Size = New System.Drawing.Size(312, 20)
        Me.txtMaterialNameNo.TabIndex = 16
        Me.txtMaterialNameNo.Text = ""
        '
        'lblMaterialNameNo
        '
        Me.lblMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaterialNameNo.Location = New System.Drawing.Point(8, 448)
        Me.lblMaterialNameNo.Name = "lblMaterialNameNo"
        Me.lblMaterialNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblMaterialNameNo.TabIndex = 18
        Me.lblMaterialNameNo.Text = "Material"
        '
        'txtProductNameNo
        '
        Me.txtProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductNameNo.Location = New System.Drawing.Point(8, 464)
        Me.txtProductNameNo.MaxLength = 105
        Me.txtProductNameNo.Name = "txtProductNameNo"
        Me.txtProductNameNo.ReadOnly = True
        Me.txtProductNameNo.Size = New System.Drawing.Size(312, 20)
        Me.txtProductNameNo.TabIndex = 73
        Me.txtProductNameNo.Text = ""
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductNameNo.Location = New System.Drawing.Point(8, 448)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Size = New System.Drawing.Size(304, 16)
        Me.lblProductNameNo.TabIndex = 75
        Me.lblProductNameNo.Text = "Product"
        '
        'infMaterialUnitSign
        '
        Me.infMaterialUnitSign.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.infMaterialUnitSign.Location = New System.Drawing.Point(424, 464)
        Me.infMaterialUnitSign.Name = "infMaterialUnitSign"
        Me.infMaterialUnitSign.Size = New System.Drawing.Size(64, 16)
        Me.infMaterialUnitSign.TabIndex = 84
        Me.infMaterialUnitSign.Text = "pc"
        '
        'infProductUnitSign
        '
        Me.infProductUnitSign.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.infProductUnitSign.Location = New System.Drawing.Point(424, 464)
        Me.infProductUnitSign.Name = "infProductUnitSign"
        Me.infProductUnitSign.Size = New System.Drawing.Size(64, 16)
        Me.infProductUnitSign.TabIndex = 85
        Me.infProductUnitSign.Text = "pc"
        '
        'numMaterialToTransfer
        '
        Me.numMaterialToTransfer.AllowZero = False
        Me.numMaterialToTransfer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numMaterialToTransfer.BackColor = System.Drawing.Color.LightPink
        Me.numMaterialToTransfer.Digit = Nothing
        Me.numMaterialToTransfer.Location = New System.Drawing.Point(328, 464)
        Me.numMaterialToTransfer.Mandatory = True
        Me.numMaterialToTransfer.MaxLength = 21
        Me.numMaterialToTransfer.Name = "numMaterialToTransfer"
        Me.numMaterialToTransfer.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialToTransfer.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialToTransfer.Size = New System.Drawing.Size(96, 20)
        Me.numMaterialToTransfer.TabIndex = 2
        Me.numMaterialToTransfer.Text = "0"
        Me.numMaterialToTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaterialToTransfer
        '
        Me.lblMaterialToTransfer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaterialToTransfer.Location = New System.Drawing.Point(328, 448)
        Me.lblMaterialToTransfer.Name = "lblMaterialToTransfer"
        Me.lblMaterialToTransfer.Size = New System.Drawing.Size(96, 16)
        Me.lblMaterialToTransfer.TabIndex = 87
        Me.lblMaterialToTransfer.Text = "Quantity"
        '
        'lblProductToTransfer
        '
        Me.lblProductToTransfer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductToTransfer.Location = New System.Drawing.Point(328, 448)
        Me.lblProductToTransfer.Name = "lblProductToTransfer"
        Me.lblProductToTransfer.Size = New System.Drawing.Size(96, 16)
        Me.lblProductToTransfer.TabIndex = 89
        Me.lblProductToTransfer.Text = "Quantity"
        '
        'numProductToTransfer
        '
        Me.numProductToTransfer.AllowZero = False
        Me.numProductToTransfer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numProductToTransfer.BackColor = System.Drawing.Color.LightPink
        Me.numProductToTransfer.Digit = Nothing
        Me.numProductToTransfer.Location = New System.Drawing.Point(328, 464)
        Me.numProductToTransfer.Mandatory = True
        Me.numProductToTransfer.MaxLength = 21
        Me.numProductToTransfer.Name = "numProductToTransfer"
        Me.numProductToTransfer.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductToTransfer.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numProductToTransfer.Size = New System.Drawing.Size(96, 20)
        Me.numProductToTransfer.TabIndex = 2
        Me.numProductToTransfer.Text = "0"
        Me.numProductToTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnTransferToProduct
        '
        Me.btnTransferToProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransferToProduct.Location = New System.Drawing.Point(364, 536)
        Me.btnTransferToProduct.Name = "btnTransferToProduct"
        Me.btnTransferToProduct.Size = New System.Drawing.Size(120, 24)
        Me.btnTransferToProduct.TabIndex = 3
        Me.btnTransferToProduct.Text = "Transfer To Product"
        '
        'btnTransferToMaterial
        '
        Me.btnTransferToMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTransferToMaterial.Location = New System.Drawing.Point(364, 536)
        Me.btnTransferToMaterial.Name = "btnTransferToMaterial"
        Me.btnTransferToMaterial.Size = New System.Drawing.Size(120, 24)
        Me.btnTransferToMaterial.TabIndex = 3
        Me.btnTransferToMaterial.Text = "Transfer To Material"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'lblProductCategory
        '
        Me.lblProductCategory.Location = New System.Drawing.Point(8, 16)
        Me.lblProductCategory.Name = "lblProductCategory"
        Me.lblProductCategory.Size = New System.Drawing.Size(312, 16)
        Me.lblProductCategory.TabIndex = 96
        Me.lblProductCategory.Text = "Product Category"
        '
        'lblMaterialCategory
        '
        Me.lblMaterialCategory.Location = New System.Drawing.Point(8, 16)
        Me.lblMaterialCategory.Name = "lblMaterialCategory"
        Me.lblMaterialCategory.Size = New System.Drawing.Size(312, 16)
        Me.lblMaterialCategory.TabIndex = 97
        Me.lblMaterialCategory.Text = "Material Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Readonly
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Readonly
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(312, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 0
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblReferenceNo
        '
        Me.lblReferenceNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblReferenceNo.Location = New System.Drawing.Point(112, 568)
        Me.lblReferenceNo.Name = "lblReferenceNo"
        Me.lblReferenceNo.Size = New System.Drawing.Size(152, 16)
        Me.lblReferenceNo.TabIndex = 101
        Me.lblReferenceNo.Text = "Reference No"
        '
        'txtReferenceNo
        '
        Me.txtReferenceNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtReferenceNo.Location = New System.Drawing.Point(112, 584)
        Me.txtReferenceNo.MaxLength = 30
        Me.txtReferenceNo.Name = "txtReferenceNo"
        Me.txtReferenceNo.Size = New System.Drawing.Size(152, 20)
        Me.txtReferenceNo.TabIndex = 3
        Me.txtReferenceNo.Text = ""
        '
        'lblWarehouseNote
        '
        Me.lblWarehouseNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarehouseNote.Location = New System.Drawing.Point(8, 488)
        Me.lblWarehouseNote.Name = "lblWarehouseNote"
        Me.lblWarehouseNote.Size = New System.Drawing.Size(312, 16)
        Me.lblWarehouseNote.TabIndex = 103
        Me.lblWarehouseNote.Text = "Note"
        '
        'txtWarehouseNote
        '
        Me.txtWarehouseNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWarehouseNote.Location = New System.Drawing.Point(8, 504)
        Me.txtWarehouseNote.MaxLength = 1000
        Me.txtWarehouseNote.Multiline = True
        Me.txtWarehouseNote.Name = "txtWarehouseNote"
        Me.txtWarehouseNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWarehouseNote.Size = New System.Drawing.Size(312, 56)
        Me.txtWarehouseNote.TabIndex = 4
        Me.txtWarehouseNote.Text = ""
        '
        'gbxProductTransfer
        '
        Me.gbxProductTransfer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProductTransfer.Controls.Add(Me.lblProductStoreNote)
        Me.gbxProductTransfer.Controls.Add(Me.txtProductStoreNote)
        Me.gbxProductTransfer.Controls.Add(Me.lblSearchProductNameNo)
        Me.gbxProductTransfer.Controls.Add(Me.txtSearchProductNameNo)
        Me.gbxProductTransfer.Controls.Add(Me.grdProductStore)
        Me.gbxProductTransfer.Controls.Add(Me.infProductUnitSign)
        Me.gbxProductTransfer.Controls.Add(Me.fcbCategoryWithProduct)
        Me.gbxProductTransfer.Controls.Add(Me.lblProductToTransfer)
        Me.gbxProductTransfer.Controls.Add(Me.numProductToTransfer)
        Me.gbxProductTransfer.Controls.Add(Me.txtProductNameNo)
        Me.gbxProductTransfer.Controls.Add(Me.btnTransferToMaterial)
        Me.gbxProductTransfer.Controls.Add(Me.lblProductNameNo)
        Me.gbxProductTransfer.Controls.Add(Me.lblProductCategory)
        Me.gbxProductTransfer.Location = New System.Drawing.Point(508, 0)
        Me.gbxProductTransfer.Name = "gbxProductTransfer"
        Me.gbxProductTransfer.Size = New System.Drawing.Size(492, 568)
        Me.gbxProductTransfer.TabIndex = 1
        Me.gbxProductTransfer.TabStop = False
        Me.gbxProductTransfer.Text = "Product Transfer"
        '
        'lblProductStoreNote
        '
        Me.lblProductStoreNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductStoreNote.Location = New System.Drawing.Point(8, 488)
        Me.lblProductStoreNote.Name = "lblProductStoreNote"
        Me.lblProductStoreNote.Size = New System.Drawing.Size(304, 16)
        Me.lblProductStoreNote.TabIndex = 164
        Me.lblProductStoreNote.Text = "Note"
        '
        'txtProductStoreNote
        '
        Me.txtProductStoreNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductStoreNote.Location = New System.Drawing.Point(8, 504)
        Me.txtProductStoreNote.MaxLength = 1000
        Me.txtProductStoreNote.Multiline = True
        Me.txtProductStoreNote.Name = "txtProductStoreNote"
        Me.txtProductStoreNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProductStoreNote.Size = New System.Drawing.Size(312, 56)
        Me.txtProductStoreNote.TabIndex = 163
        Me.txtProductStoreNote.Text = ""
        '
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(328, 16)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(156, 16)
        Me.lblSearchProductNameNo.TabIndex = 162
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(328, 32)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(156, 20)
        Me.txtSearchProductNameNo.TabIndex = 1
        Me.txtSearchProductNameNo.Text = ""
        '
        'grdProductStore
        '
        Me.grdProductStore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductStore.CaptionText = "Product Store"
        Me.grdProductStore.DataMember = ""
        Me.grdProductStore.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductStore.Location = New System.Drawing.Point(0, 56)
        Me.grdProductStore.Name = "grdProductStore"
        Me.grdProductStore.ReadOnly = True
        Me.grdProductStore.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.ProductBalance_Auto
        Me.grdProductStore.Size = New System.Drawing.Size(492, 384)
        Me.grdProductStore.SortBy = EagleControlLibrary.ProductStoreGrid.eSortOrder.ProductNameNo
        Me.grdProductStore.TabIndex = 100
        Me.grdProductStore.TabStop = False
        '
        'gbxMaterialTransfer
        '
        Me.gbxMaterialTransfer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxMaterialTransfer.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.gbxMaterialTransfer.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.gbxMaterialTransfer.Controls.Add(Me.infMaterialUnitSign)
        Me.gbxMaterialTransfer.Controls.Add(Me.lblMaterialNameNo)
        Me.gbxMaterialTransfer.Controls.Add(Me.numMaterialToTransfer)
        Me.gbxMaterialTransfer.Controls.Add(Me.lblMaterialToTransfer)
        Me.gbxMaterialTransfer.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.gbxMaterialTransfer.Controls.Add(Me.btnTransferToProduct)
        Me.gbxMaterialTransfer.Controls.Add(Me.txtMaterialNameNo)
        Me.gbxMaterialTransfer.Controls.Add(Me.lblMaterialCategory)
        Me.gbxMaterialTransfer.Controls.Add(Me.grdWarehouse)
        Me.gbxMaterialTransfer.Controls.Add(Me.lblWarehouseNote)
        Me.gbxMaterialTransfer.Controls.Add(Me.txtWarehouseNote)
        Me.gbxMaterialTransfer.Location = New System.Drawing.Point(8, 0)
        Me.gbxMaterialTransfer.Name = "gbxMaterialTransfer"
        Me.gbxMaterialTransfer.Size = New System.Drawing.Size(492, 568)
        Me.gbxMaterialTransfer.TabIndex = 0
        Me.gbxMaterialTransfer.TabStop = False
        Me.gbxMaterialTransfer.Text = "Material Transfer"
        '
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(328, 16)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(156, 16)
        Me.lblSearchMaterialNameNo.TabIndex = 162
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(328, 32)
        Me.txtSearchMaterialNameNo.MaxLength = 100
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(156, 20)
        Me.txtSearchMaterialNameNo.TabIndex = 1
        Me.txtSearchMaterialNameNo.Text = ""
        '
        'grdWarehouse
        '
        Me.grdWarehouse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdWarehouse.CaptionText = "Warehouse"
        Me.grdWarehouse.DataMember = ""
        Me.grdWarehouse.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdWarehouse.Location = New System.Drawing.Point(0, 56)
        Me.grdWarehouse.Name = "grdWarehouse"
        Me.grdWarehouse.ReadOnly = True
        Me.grdWarehouse.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.MaterialBalance_Auto
        Me.grdWarehouse.Size = New System.Drawing.Size(492, 384)
        Me.grdWarehouse.SortBy = EagleControlLibrary.WarehouseGrid.eSortOrder.MaterialNameNo
        Me.grdWarehouse.TabIndex = 106
        Me.grdWarehouse.TabStop = False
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
        'lblTransferDate
        '
        Me.lblTransferDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTransferDate.Location = New System.Drawing.Point(8, 568)
        Me.lblTransferDate.Name = "lblTransferDate"
        Me.lblTransferDate.Size = New System.Drawing.Size(96, 16)
        Me.lblTransferDate.TabIndex = 125
        Me.lblTransferDate.Text = "Transfer Date"
        '
        'dteTransferDate
        '
        Me.dteTransferDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteTransferDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteTransferDate.Location = New System.Drawing.Point(8, 584)
        Me.dteTransferDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteTransferDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteTransferDate.Name = "dteTransferDate"
        Me.dteTransferDate.Size = New System.Drawing.Size(96, 20)
        Me.dteTransferDate.TabIndex = 2
        '
        'frmStockTransfer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblTransferDate)
        Me.Controls.Add(Me.dteTransferDate)
        Me.Controls.Add(Me.gbxMaterialTransfer)
        Me.Controls.Add(Me.txtReferenceNo)
        Me.Controls.Add(Me.lblReferenceNo)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gbxProductTransfer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmStockTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Transfer"
        Me.gbxProductTransfer.ResumeLayout(False)
        CType(Me.grdProductStore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMaterialTransfer.ResumeLayout(False)
        CType(Me.grdWarehouse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
