<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem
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

    Friend WithEvents gbxItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents dcbItemName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblItemNo As System.Windows.Forms.Label
    Friend WithEvents dcbItemNo As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
    Friend WithEvents fcbUnitSign As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkIntangibleItem As System.Windows.Forms.CheckBox
    Friend WithEvents infExist As System.Windows.Forms.Label
    Friend WithEvents gbxGroup As System.Windows.Forms.GroupBox
    Friend WithEvents chkMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents chkProduct As System.Windows.Forms.CheckBox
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
        Me.gbxItem = New System.Windows.Forms.GroupBox
        Me.lblItemName = New System.Windows.Forms.Label
        Me.dcbItemName = New EagleControlLibrary.DistinctComboBox
        Me.lblItemNo = New System.Windows.Forms.Label
        Me.dcbItemNo = New EagleControlLibrary.DistinctComboBox
        Me.lblItemCode = New System.Windows.Forms.Label
        Me.txtItemCode = New System.Windows.Forms.TextBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryName = New EagleControlLibrary.FieldComboBox
        Me.lblUnitSign = New System.Windows.Forms.Label
        Me.fcbUnitSign = New EagleControlLibrary.FieldComboBox
        Me.chkIntangibleItem = New System.Windows.Forms.CheckBox
        Me.infExist = New System.Windows.Forms.Label
        Me.gbxGroup = New System.Windows.Forms.GroupBox
        Me.chkMaterial = New System.Windows.Forms.CheckBox
        Me.chkProduct = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxItem.SuspendLayout()
        Me.gbxGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxItem
        '
        Me.gbxItem.Controls.Add(Me.lblItemName)
        Me.gbxItem.Controls.Add(Me.dcbItemName)
        Me.gbxItem.Controls.Add(Me.lblItemNo)
        Me.gbxItem.Controls.Add(Me.dcbItemNo)
        Me.gbxItem.Controls.Add(Me.lblItemCode)
        Me.gbxItem.Controls.Add(Me.txtItemCode)
        Me.gbxItem.Controls.Add(Me.lblCategoryName)
        Me.gbxItem.Controls.Add(Me.fcbCategoryName)
        Me.gbxItem.Controls.Add(Me.lblUnitSign)
        Me.gbxItem.Controls.Add(Me.fcbUnitSign)
        Me.gbxItem.Controls.Add(Me.chkIntangibleItem)
        Me.gbxItem.Controls.Add(Me.infExist)
        Me.gbxItem.Location = New System.Drawing.Point(8, 8)
        Me.gbxItem.Size = New System.Drawing.Size(264, 248)
        Me.gbxItem.Name = "gbxItem"
        Me.gbxItem.TabIndex = 0
        Me.gbxItem.Text = "Item"
        '
        'lblItemName
        '
        Me.lblItemName.Location = New System.Drawing.Point(8, 16)
        Me.lblItemName.Size = New System.Drawing.Size(248, 16)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Text = "Item Name"
        '
        'dcbItemName
        '
        Me.dcbItemName.Location = New System.Drawing.Point(8, 32)
        Me.dcbItemName.Size = New System.Drawing.Size(248, 21)
        Me.dcbItemName.Name = "dcbItemName"
        Me.dcbItemName.TabIndex = 0
        Me.dcbItemName.AllowEdit = True
        Me.dcbItemName.Mandatory = True
        Me.dcbItemName.MaxLength = 100
        '
        'lblItemNo
        '
        Me.lblItemNo.Location = New System.Drawing.Point(8, 56)
        Me.lblItemNo.Size = New System.Drawing.Size(248, 16)
        Me.lblItemNo.Name = "lblItemNo"
        Me.lblItemNo.Text = "Item No"
        '
        'dcbItemNo
        '
        Me.dcbItemNo.Location = New System.Drawing.Point(8, 72)
        Me.dcbItemNo.Size = New System.Drawing.Size(248, 21)
        Me.dcbItemNo.Name = "dcbItemNo"
        Me.dcbItemNo.TabIndex = 1
        Me.dcbItemNo.AllowEdit = True
        Me.dcbItemNo.MaxLength = 100
        '
        'lblItemCode
        '
        Me.lblItemCode.Location = New System.Drawing.Point(8, 96)
        Me.lblItemCode.Size = New System.Drawing.Size(248, 16)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Text = "Item Code"
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(8, 112)
        Me.txtItemCode.Size = New System.Drawing.Size(120, 20)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.TabIndex = 2
        Me.txtItemCode.MaxLength = 30
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 136)
        Me.lblCategoryName.Size = New System.Drawing.Size(248, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryName
        '
        Me.fcbCategoryName.Location = New System.Drawing.Point(8, 152)
        Me.fcbCategoryName.Size = New System.Drawing.Size(248, 21)
        Me.fcbCategoryName.Name = "fcbCategoryName"
        Me.fcbCategoryName.TabIndex = 3
        Me.fcbCategoryName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 176)
        Me.lblUnitSign.Size = New System.Drawing.Size(120, 16)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Text = "Unit"
        '
        'fcbUnitSign
        '
        Me.fcbUnitSign.Location = New System.Drawing.Point(8, 192)
        Me.fcbUnitSign.Size = New System.Drawing.Size(120, 21)
        Me.fcbUnitSign.Name = "fcbUnitSign"
        Me.fcbUnitSign.TabIndex = 4
        Me.fcbUnitSign.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbUnitSign.Mandatory = True
        '
        'chkIntangibleItem
        '
        Me.chkIntangibleItem.Location = New System.Drawing.Point(136, 190)
        Me.chkIntangibleItem.Size = New System.Drawing.Size(120, 24)
        Me.chkIntangibleItem.Name = "chkIntangibleItem"
        Me.chkIntangibleItem.TabIndex = 5
        Me.chkIntangibleItem.Text = "Intangible"
        '
        'infExist
        '
        Me.infExist.Location = New System.Drawing.Point(8, 220)
        Me.infExist.Size = New System.Drawing.Size(248, 20)
        Me.infExist.Name = "infExist"
        Me.infExist.ForeColor = System.Drawing.Color.Blue
        '
        'gbxGroup
        '
        Me.gbxGroup.Controls.Add(Me.chkMaterial)
        Me.gbxGroup.Controls.Add(Me.chkProduct)
        Me.gbxGroup.Location = New System.Drawing.Point(280, 8)
        Me.gbxGroup.Size = New System.Drawing.Size(168, 88)
        Me.gbxGroup.Name = "gbxGroup"
        Me.gbxGroup.TabIndex = 1
        Me.gbxGroup.Text = "Use In This Organization"
        '
        'chkMaterial
        '
        Me.chkMaterial.Location = New System.Drawing.Point(8, 24)
        Me.chkMaterial.Size = New System.Drawing.Size(152, 24)
        Me.chkMaterial.Name = "chkMaterial"
        Me.chkMaterial.TabIndex = 0
        Me.chkMaterial.Text = "Material"
        '
        'chkProduct
        '
        Me.chkProduct.Location = New System.Drawing.Point(8, 52)
        Me.chkProduct.Size = New System.Drawing.Size(152, 24)
        Me.chkProduct.Name = "chkProduct"
        Me.chkProduct.TabIndex = 1
        Me.chkProduct.Text = "Product"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(296, 136)
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "&Next"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(376, 136)
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(296, 168)
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.TabIndex = 4
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(376, 168)
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(376, 232)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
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
        'frmItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(456, 264)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxItem)
        Me.Controls.Add(Me.gbxGroup)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmItem"
        Me.Text = "Item Editor"
        Me.gbxItem.ResumeLayout(False)
        Me.gbxGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
