<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProduct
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

    Friend WithEvents gbxProduct As System.Windows.Forms.GroupBox
    Friend WithEvents lblCategoryWithProduct As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents chkShowDisconProduct As System.Windows.Forms.CheckBox
    Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
    Friend WithEvents gbxItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents dcbItemName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblItemNo As System.Windows.Forms.Label
    Friend WithEvents dcbItemNo As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
    Friend WithEvents fcbUnitSign As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkIntangibleItem As System.Windows.Forms.CheckBox
    Friend WithEvents gbxProductData As System.Windows.Forms.GroupBox
    Friend WithEvents lblProductLevel As System.Windows.Forms.Label
    Friend WithEvents numProductLevel As RalleTro.NumberBox
    Friend WithEvents lblProductNote As System.Windows.Forms.Label
    Friend WithEvents txtProductNote As System.Windows.Forms.TextBox
    Friend WithEvents chkDisconProduct As System.Windows.Forms.CheckBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbxProduct = New System.Windows.Forms.GroupBox
        Me.lblCategoryWithProduct = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.chkShowDisconProduct = New System.Windows.Forms.CheckBox
        Me.grdProduct = New EagleControlLibrary.ProductGrid
        Me.gbxItem = New System.Windows.Forms.GroupBox
        Me.lblItemCode = New System.Windows.Forms.Label
        Me.txtItemCode = New System.Windows.Forms.TextBox
        Me.lblItemName = New System.Windows.Forms.Label
        Me.dcbItemName = New EagleControlLibrary.DistinctComboBox
        Me.lblItemNo = New System.Windows.Forms.Label
        Me.dcbItemNo = New EagleControlLibrary.DistinctComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryName = New EagleControlLibrary.FieldComboBox
        Me.lblUnitSign = New System.Windows.Forms.Label
        Me.fcbUnitSign = New EagleControlLibrary.FieldComboBox
        Me.chkIntangibleItem = New System.Windows.Forms.CheckBox
        Me.gbxProductData = New System.Windows.Forms.GroupBox
        Me.lblProductLevel = New System.Windows.Forms.Label
        Me.numProductLevel = New RalleTro.NumberBox
        Me.lblProductNote = New System.Windows.Forms.Label
        Me.txtProductNote = New System.Windows.Forms.TextBox
        Me.chkDisconProduct = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxProduct.SuspendLayout()
        Me.gbxItem.SuspendLayout()
        Me.gbxProductData.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxProduct
        '
        Me.gbxProduct.Controls.Add(Me.lblCategoryWithProduct)
        Me.gbxProduct.Controls.Add(Me.fcbCategoryWithProduct)
        Me.gbxProduct.Controls.Add(Me.lblSearchProductNameNo)
        Me.gbxProduct.Controls.Add(Me.txtSearchProductNameNo)
        Me.gbxProduct.Controls.Add(Me.chkShowDisconProduct)
        Me.gbxProduct.Location = New System.Drawing.Point(8, 8)
        Me.gbxProduct.Size = New System.Drawing.Size(248, 144)
        Me.gbxProduct.Name = "gbxProduct"
        Me.gbxProduct.TabIndex = 0
        Me.gbxProduct.Text = "Product"
        '
        'lblCategoryWithProduct
        '
        Me.lblCategoryWithProduct.Location = New System.Drawing.Point(8, 16)
        Me.lblCategoryWithProduct.Size = New System.Drawing.Size(232, 16)
        Me.lblCategoryWithProduct.Name = "lblCategoryWithProduct"
        Me.lblCategoryWithProduct.Text = "Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(232, 21)
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        '
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(232, 16)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(232, 20)
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.TabIndex = 1
        Me.txtSearchProductNameNo.MaxLength = 100
        '
        'chkShowDisconProduct
        '
        Me.chkShowDisconProduct.Location = New System.Drawing.Point(8, 104)
        Me.chkShowDisconProduct.Size = New System.Drawing.Size(232, 24)
        Me.chkShowDisconProduct.Name = "chkShowDisconProduct"
        Me.chkShowDisconProduct.TabIndex = 2
        Me.chkShowDisconProduct.Text = "Show Discontinued Product"
        '
        'grdProduct
        '
        Me.grdProduct.DataMember = ""
        Me.grdProduct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProduct.ReadOnly = True
        Me.grdProduct.TabStop = False
        Me.grdProduct.Location = New System.Drawing.Point(264, 8)
        Me.grdProduct.Size = New System.Drawing.Size(520, 576)
        Me.grdProduct.Name = "grdProduct"
        Me.grdProduct.TabIndex = 1
        Me.grdProduct.CaptionText = "Product"
        Me.grdProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'gbxItem
        '
        Me.gbxItem.Controls.Add(Me.lblItemCode)
        Me.gbxItem.Controls.Add(Me.txtItemCode)
        Me.gbxItem.Controls.Add(Me.lblItemName)
        Me.gbxItem.Controls.Add(Me.dcbItemName)
        Me.gbxItem.Controls.Add(Me.lblItemNo)
        Me.gbxItem.Controls.Add(Me.dcbItemNo)
        Me.gbxItem.Controls.Add(Me.lblCategoryName)
        Me.gbxItem.Controls.Add(Me.fcbCategoryName)
        Me.gbxItem.Controls.Add(Me.lblUnitSign)
        Me.gbxItem.Controls.Add(Me.fcbUnitSign)
        Me.gbxItem.Controls.Add(Me.chkIntangibleItem)
        Me.gbxItem.Location = New System.Drawing.Point(8, 160)
        Me.gbxItem.Size = New System.Drawing.Size(248, 232)
        Me.gbxItem.Name = "gbxItem"
        Me.gbxItem.TabIndex = 2
        Me.gbxItem.Text = "Item"
        '
        'lblItemCode
        '
        Me.lblItemCode.Location = New System.Drawing.Point(8, 16)
        Me.lblItemCode.Size = New System.Drawing.Size(232, 16)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Text = "Product Code"
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(8, 32)
        Me.txtItemCode.Size = New System.Drawing.Size(112, 20)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.TabIndex = 0
        Me.txtItemCode.MaxLength = 30
        '
        'lblItemName
        '
        Me.lblItemName.Location = New System.Drawing.Point(8, 56)
        Me.lblItemName.Size = New System.Drawing.Size(232, 16)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Text = "Product Name"
        '
        'dcbItemName
        '
        Me.dcbItemName.Location = New System.Drawing.Point(8, 72)
        Me.dcbItemName.Size = New System.Drawing.Size(232, 21)
        Me.dcbItemName.Name = "dcbItemName"
        Me.dcbItemName.TabIndex = 1
        Me.dcbItemName.AllowEdit = True
        Me.dcbItemName.Mandatory = True
        Me.dcbItemName.MaxLength = 100
        '
        'lblItemNo
        '
        Me.lblItemNo.Location = New System.Drawing.Point(8, 96)
        Me.lblItemNo.Size = New System.Drawing.Size(232, 16)
        Me.lblItemNo.Name = "lblItemNo"
        Me.lblItemNo.Text = "Product No"
        '
        'dcbItemNo
        '
        Me.dcbItemNo.Location = New System.Drawing.Point(8, 112)
        Me.dcbItemNo.Size = New System.Drawing.Size(232, 21)
        Me.dcbItemNo.Name = "dcbItemNo"
        Me.dcbItemNo.TabIndex = 2
        Me.dcbItemNo.AllowEdit = True
        Me.dcbItemNo.MaxLength = 100
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 136)
        Me.lblCategoryName.Size = New System.Drawing.Size(232, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryName
        '
        Me.fcbCategoryName.Location = New System.Drawing.Point(8, 152)
        Me.fcbCategoryName.Size = New System.Drawing.Size(232, 21)
        Me.fcbCategoryName.Name = "fcbCategoryName"
        Me.fcbCategoryName.TabIndex = 3
        Me.fcbCategoryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 176)
        Me.lblUnitSign.Size = New System.Drawing.Size(112, 16)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Text = "Unit"
        '
        'fcbUnitSign
        '
        Me.fcbUnitSign.Location = New System.Drawing.Point(8, 192)
        Me.fcbUnitSign.Size = New System.Drawing.Size(112, 21)
        Me.fcbUnitSign.Name = "fcbUnitSign"
        Me.fcbUnitSign.TabIndex = 4
        Me.fcbUnitSign.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbUnitSign.Mandatory = True
        '
        'chkIntangibleItem
        '
        Me.chkIntangibleItem.Location = New System.Drawing.Point(128, 190)
        Me.chkIntangibleItem.Size = New System.Drawing.Size(112, 24)
        Me.chkIntangibleItem.Name = "chkIntangibleItem"
        Me.chkIntangibleItem.TabIndex = 5
        Me.chkIntangibleItem.Text = "Intangible"
        '
        'gbxProductData
        '
        Me.gbxProductData.Controls.Add(Me.lblProductLevel)
        Me.gbxProductData.Controls.Add(Me.numProductLevel)
        Me.gbxProductData.Controls.Add(Me.lblProductNote)
        Me.gbxProductData.Controls.Add(Me.txtProductNote)
        Me.gbxProductData.Controls.Add(Me.chkDisconProduct)
        Me.gbxProductData.Location = New System.Drawing.Point(8, 400)
        Me.gbxProductData.Size = New System.Drawing.Size(248, 152)
        Me.gbxProductData.Name = "gbxProductData"
        Me.gbxProductData.TabIndex = 3
        Me.gbxProductData.Text = "Stock"
        '
        'lblProductLevel
        '
        Me.lblProductLevel.Location = New System.Drawing.Point(8, 16)
        Me.lblProductLevel.Size = New System.Drawing.Size(232, 16)
        Me.lblProductLevel.Name = "lblProductLevel"
        Me.lblProductLevel.Text = "Stock Level"
        '
        'numProductLevel
        '
        Me.numProductLevel.Location = New System.Drawing.Point(8, 32)
        Me.numProductLevel.Size = New System.Drawing.Size(112, 20)
        Me.numProductLevel.Name = "numProductLevel"
        Me.numProductLevel.TabIndex = 0
        Me.numProductLevel.Text = "0"
        Me.numProductLevel.AllowZero = True
        Me.numProductLevel.MaxLength = 21
        Me.numProductLevel.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numProductLevel.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProductNote
        '
        Me.lblProductNote.Location = New System.Drawing.Point(8, 56)
        Me.lblProductNote.Size = New System.Drawing.Size(232, 16)
        Me.lblProductNote.Name = "lblProductNote"
        Me.lblProductNote.Text = "Note"
        '
        'txtProductNote
        '
        Me.txtProductNote.Location = New System.Drawing.Point(8, 72)
        Me.txtProductNote.Size = New System.Drawing.Size(232, 48)
        Me.txtProductNote.Name = "txtProductNote"
        Me.txtProductNote.TabIndex = 1
        Me.txtProductNote.MaxLength = 1000
        Me.txtProductNote.Multiline = True
        Me.txtProductNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'chkDisconProduct
        '
        Me.chkDisconProduct.Location = New System.Drawing.Point(8, 122)
        Me.chkDisconProduct.Size = New System.Drawing.Size(232, 24)
        Me.chkDisconProduct.Name = "chkDisconProduct"
        Me.chkDisconProduct.TabIndex = 2
        Me.chkDisconProduct.Text = "Discontinued"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 560)
        Me.btnNext.Size = New System.Drawing.Size(56, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "&Next"
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(72, 560)
        Me.btnAdd.Size = New System.Drawing.Size(56, 24)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(136, 560)
        Me.btnCorrect.Size = New System.Drawing.Size(56, 24)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.TabIndex = 6
        Me.btnCorrect.Text = "&Correct"
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(200, 560)
        Me.btnDelete.Size = New System.Drawing.Size(56, 24)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 7
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(712, 592)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'frmProduct
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 624)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxProduct)
        Me.Controls.Add(Me.grdProduct)
        Me.Controls.Add(Me.gbxItem)
        Me.Controls.Add(Me.gbxProductData)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmProduct"
        Me.Text = "Product Editor"
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxProduct.ResumeLayout(False)
        Me.gbxItem.ResumeLayout(False)
        Me.gbxProductData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
