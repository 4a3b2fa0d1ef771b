<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterial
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

    Friend WithEvents gbxMaterial As System.Windows.Forms.GroupBox
    Friend WithEvents lblCategoryWithMaterial As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents chkShowDisconMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents grdMaterial As EagleControlLibrary.MaterialGrid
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
    Friend WithEvents gbxMaterialData As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaterialLevel As System.Windows.Forms.Label
    Friend WithEvents numMaterialLevel As RalleTro.NumberBox
    Friend WithEvents lblMaterialNote As System.Windows.Forms.Label
    Friend WithEvents txtMaterialNote As System.Windows.Forms.TextBox
    Friend WithEvents chkDisconMaterial As System.Windows.Forms.CheckBox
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
        Me.gbxMaterial = New System.Windows.Forms.GroupBox
        Me.lblCategoryWithMaterial = New System.Windows.Forms.Label
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox
        Me.chkShowDisconMaterial = New System.Windows.Forms.CheckBox
        Me.grdMaterial = New EagleControlLibrary.MaterialGrid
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
        Me.gbxMaterialData = New System.Windows.Forms.GroupBox
        Me.lblMaterialLevel = New System.Windows.Forms.Label
        Me.numMaterialLevel = New RalleTro.NumberBox
        Me.lblMaterialNote = New System.Windows.Forms.Label
        Me.txtMaterialNote = New System.Windows.Forms.TextBox
        Me.chkDisconMaterial = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMaterial.SuspendLayout()
        Me.gbxItem.SuspendLayout()
        Me.gbxMaterialData.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxMaterial
        '
        Me.gbxMaterial.Controls.Add(Me.lblCategoryWithMaterial)
        Me.gbxMaterial.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.gbxMaterial.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.gbxMaterial.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.gbxMaterial.Controls.Add(Me.chkShowDisconMaterial)
        Me.gbxMaterial.Location = New System.Drawing.Point(8, 8)
        Me.gbxMaterial.Size = New System.Drawing.Size(248, 144)
        Me.gbxMaterial.Name = "gbxMaterial"
        Me.gbxMaterial.TabIndex = 0
        Me.gbxMaterial.Text = "Material"
        '
        'lblCategoryWithMaterial
        '
        Me.lblCategoryWithMaterial.Location = New System.Drawing.Point(8, 16)
        Me.lblCategoryWithMaterial.Size = New System.Drawing.Size(232, 16)
        Me.lblCategoryWithMaterial.Name = "lblCategoryWithMaterial"
        Me.lblCategoryWithMaterial.Text = "Category"
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(232, 21)
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.TabIndex = 0
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        '
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(232, 16)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(232, 20)
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.TabIndex = 1
        Me.txtSearchMaterialNameNo.MaxLength = 100
        '
        'chkShowDisconMaterial
        '
        Me.chkShowDisconMaterial.Location = New System.Drawing.Point(8, 104)
        Me.chkShowDisconMaterial.Size = New System.Drawing.Size(232, 24)
        Me.chkShowDisconMaterial.Name = "chkShowDisconMaterial"
        Me.chkShowDisconMaterial.TabIndex = 2
        Me.chkShowDisconMaterial.Text = "Show Discontinued Material"
        '
        'grdMaterial
        '
        Me.grdMaterial.DataMember = ""
        Me.grdMaterial.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterial.ReadOnly = True
        Me.grdMaterial.TabStop = False
        Me.grdMaterial.Location = New System.Drawing.Point(264, 8)
        Me.grdMaterial.Size = New System.Drawing.Size(520, 576)
        Me.grdMaterial.Name = "grdMaterial"
        Me.grdMaterial.TabIndex = 1
        Me.grdMaterial.CaptionText = "Material"
        Me.grdMaterial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.lblItemCode.Text = "Material Code"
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
        Me.lblItemName.Text = "Material Name"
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
        Me.lblItemNo.Text = "Material No"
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
        'gbxMaterialData
        '
        Me.gbxMaterialData.Controls.Add(Me.lblMaterialLevel)
        Me.gbxMaterialData.Controls.Add(Me.numMaterialLevel)
        Me.gbxMaterialData.Controls.Add(Me.lblMaterialNote)
        Me.gbxMaterialData.Controls.Add(Me.txtMaterialNote)
        Me.gbxMaterialData.Controls.Add(Me.chkDisconMaterial)
        Me.gbxMaterialData.Location = New System.Drawing.Point(8, 400)
        Me.gbxMaterialData.Size = New System.Drawing.Size(248, 152)
        Me.gbxMaterialData.Name = "gbxMaterialData"
        Me.gbxMaterialData.TabIndex = 3
        Me.gbxMaterialData.Text = "Stock"
        '
        'lblMaterialLevel
        '
        Me.lblMaterialLevel.Location = New System.Drawing.Point(8, 16)
        Me.lblMaterialLevel.Size = New System.Drawing.Size(232, 16)
        Me.lblMaterialLevel.Name = "lblMaterialLevel"
        Me.lblMaterialLevel.Text = "Re-order Level"
        '
        'numMaterialLevel
        '
        Me.numMaterialLevel.Location = New System.Drawing.Point(8, 32)
        Me.numMaterialLevel.Size = New System.Drawing.Size(112, 20)
        Me.numMaterialLevel.Name = "numMaterialLevel"
        Me.numMaterialLevel.TabIndex = 0
        Me.numMaterialLevel.Text = "0"
        Me.numMaterialLevel.AllowZero = True
        Me.numMaterialLevel.MaxLength = 21
        Me.numMaterialLevel.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialLevel.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaterialNote
        '
        Me.lblMaterialNote.Location = New System.Drawing.Point(8, 56)
        Me.lblMaterialNote.Size = New System.Drawing.Size(232, 16)
        Me.lblMaterialNote.Name = "lblMaterialNote"
        Me.lblMaterialNote.Text = "Note"
        '
        'txtMaterialNote
        '
        Me.txtMaterialNote.Location = New System.Drawing.Point(8, 72)
        Me.txtMaterialNote.Size = New System.Drawing.Size(232, 48)
        Me.txtMaterialNote.Name = "txtMaterialNote"
        Me.txtMaterialNote.TabIndex = 1
        Me.txtMaterialNote.MaxLength = 1000
        Me.txtMaterialNote.Multiline = True
        Me.txtMaterialNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'chkDisconMaterial
        '
        Me.chkDisconMaterial.Location = New System.Drawing.Point(8, 122)
        Me.chkDisconMaterial.Size = New System.Drawing.Size(232, 24)
        Me.chkDisconMaterial.Name = "chkDisconMaterial"
        Me.chkDisconMaterial.TabIndex = 2
        Me.chkDisconMaterial.Text = "Discontinued"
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
        'frmMaterial
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(792, 624)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxMaterial)
        Me.Controls.Add(Me.grdMaterial)
        Me.Controls.Add(Me.gbxItem)
        Me.Controls.Add(Me.gbxMaterialData)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmMaterial"
        Me.Text = "Material Editor"
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMaterial.ResumeLayout(False)
        Me.gbxItem.ResumeLayout(False)
        Me.gbxMaterialData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
