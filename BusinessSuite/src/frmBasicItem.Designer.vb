<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBasicItem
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

    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dcbItemNo As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbItemName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents chkIntangibleItem As System.Windows.Forms.CheckBox
    Friend WithEvents fcbUnitSign As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnEditUnit As System.Windows.Forms.Button
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
    Friend WithEvents infNo As System.Windows.Forms.Label
    Friend WithEvents infName As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents infExist As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dcbItemNo = New EagleControlLibrary.DistinctComboBox()
        Me.dcbItemName = New EagleControlLibrary.DistinctComboBox()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.infNo = New System.Windows.Forms.Label()
        Me.infName = New System.Windows.Forms.Label()
        Me.chkIntangibleItem = New System.Windows.Forms.CheckBox()
        Me.fcbUnitSign = New EagleControlLibrary.FieldComboBox()
        Me.btnEditUnit = New System.Windows.Forms.Button()
        Me.lblUnitSign = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.infExist = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(328, 160)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "E&xit"
        '
        'dcbItemNo
        '
        Me.dcbItemNo.AllowEdit = True
        Me.dcbItemNo.BackColor = System.Drawing.Color.LightYellow
        Me.dcbItemNo.DisplayMember = "ItemNo"
        Me.dcbItemNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbItemNo.Items.AddRange(New Object() {"", "17"" 713N", "19"" 913V", "256MB PC3200", "40GB Caviar 400BB", "512MB PC3200", "52x32x52 CDRW", "52x32x52x16 Combo", "60GB Caviar 600BB", "80GB Caviar 600BB", "Athlon 64 3000+", "Athlon 64 3200+", "Athlon 64 3500+", "Celeron 2.4D", "Celeron 2000MHz", "Celeron D 2530AMHz", "D865GBF", "D865GVHZL", "D865PERL", "D915GAVL", "D915PCY", "MS-6580PE", "MS6788 i865PENEO2", "MS-6788NEO2-V", "MS7030 PLT K8N", "MS7095 P4MAM2", "MS7142V VIA K8M88", "Paper filler", "Pentium 520", "Pentium 530", "Pentium 560", "Sempron 2200+", "Sempron 32bit 2600+", "", "17"" 713N", "19"" 913V", "256MB PC3200", "40GB Caviar 400BB", "512MB PC3200", "52x32x52 CDRW", "52x32x52x16 Combo", "60GB Caviar 600BB", "80GB Caviar 600BB", "Athlon 64 3000+", "Athlon 64 3200+", "Athlon 64 3500+", "Celeron 2.4D", "Celeron 2000MHz", "Celeron D 2530AMHz", "D865GBF", "D865GVHZL", "D865PERL", "D915GAVL", "D915PCY", "MS-6580PE", "MS6788 i865PENEO2", "MS-6788NEO2-V", "MS7030 PLT K8N", "MS7095 P4MAM2", "MS7142V VIA K8M88", "Paper filler", "Pentium 520", "Pentium 530", "Pentium 560", "Sempron 2200+", "Sempron 32bit 2600+", "17"" 713N", "19"" 913V", "256MB PC3200", "40GB Caviar 400BB", "512MB PC3200", "52x32x52 CDRW", "52x32x52x16 Combo", "60GB Caviar 600BB", "80GB Caviar 600BB", "Athlon 64 3000+", "Athlon 64 3200+", "Athlon 64 3500+", "Celeron 2.4D", "Celeron 2000MHz", "Celeron D 2530AMHz", "D865GBF", "D865GVHZL", "D865PERL", "D915GAVL", "D915PCY", "MS-6580PE", "MS6788 i865PENEO2", "MS-6788NEO2-V", "MS7030 PLT K8N", "MS7095 P4MAM2", "MS7142V VIA K8M88", "Paper filler", "Pentium 520", "Pentium 530", "Pentium 560", "Sempron 2200+", "Sempron 32bit 2600+"})
        Me.dcbItemNo.Location = New System.Drawing.Point(8, 64)
        Me.dcbItemNo.Mandatory = True
        Me.dcbItemNo.MaxLength = 50
        Me.dcbItemNo.Name = "dcbItemNo"
        Me.dcbItemNo.Size = New System.Drawing.Size(392, 21)
        Me.dcbItemNo.TabIndex = 1
        Me.dcbItemNo.ValueMember = "ItemNo"
        '
        'dcbItemName
        '
        Me.dcbItemName.AllowEdit = True
        Me.dcbItemName.BackColor = System.Drawing.Color.LightYellow
        Me.dcbItemName.ContextMenu = Me.FormContextMenu
        Me.dcbItemName.DisplayMember = "ItemName"
        Me.dcbItemName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dcbItemName.Items.AddRange(New Object() {"", "AMD Processor", "Filler", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", "", "AMD Processor", "Filler", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk", "AMD Processor", "Filler", "Intel 478 Motherboard", "Intel 775 Motherboard", "Intel Processor", "Kingston DDR RAM", "MSI 478 Motherboard", "MSI 754 Motherboard", "Samsung LCD Monitor", "Sony CDROM", "Western Digital ATA133 HardDisk"})
        Me.dcbItemName.Location = New System.Drawing.Point(8, 24)
        Me.dcbItemName.Mandatory = True
        Me.dcbItemName.MaxLength = 50
        Me.dcbItemName.Name = "dcbItemName"
        Me.dcbItemName.Size = New System.Drawing.Size(392, 21)
        Me.dcbItemName.TabIndex = 0
        Me.dcbItemName.ValueMember = "ItemName"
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
        'infNo
        '
        Me.infNo.Location = New System.Drawing.Point(8, 48)
        Me.infNo.Name = "infNo"
        Me.infNo.Size = New System.Drawing.Size(392, 16)
        Me.infNo.TabIndex = 201
        Me.infNo.Text = "Item No"
        '
        'infName
        '
        Me.infName.Location = New System.Drawing.Point(8, 8)
        Me.infName.Name = "infName"
        Me.infName.Size = New System.Drawing.Size(392, 16)
        Me.infName.TabIndex = 200
        Me.infName.Text = "Item Name"
        '
        'chkIntangibleItem
        '
        Me.chkIntangibleItem.Location = New System.Drawing.Point(8, 136)
        Me.chkIntangibleItem.Name = "chkIntangibleItem"
        Me.chkIntangibleItem.Size = New System.Drawing.Size(96, 16)
        Me.chkIntangibleItem.TabIndex = 4
        Me.chkIntangibleItem.Text = "Intangible"
        '
        'fcbUnitSign
        '
        Me.fcbUnitSign.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.FALSE
        Me.fcbUnitSign.BackColor = System.Drawing.SystemColors.Window
        Me.fcbUnitSign.DisplayMember = "UnitSign"
        Me.fcbUnitSign.ForeColor = System.Drawing.Color.Blue
        Me.fcbUnitSign.Location = New System.Drawing.Point(8, 104)
        Me.fcbUnitSign.Mandatory = False
        Me.fcbUnitSign.MaxDropDownItems = 20
        Me.fcbUnitSign.MaxLength = 10
        Me.fcbUnitSign.Name = "fcbUnitSign"
        Me.fcbUnitSign.Size = New System.Drawing.Size(104, 21)
        Me.fcbUnitSign.TabIndex = 2
        Me.fcbUnitSign.ValueMember = "UnitID"
        Me.fcbUnitSign.Word = Nothing
        '
        'btnEditUnit
        '
        Me.btnEditUnit.Location = New System.Drawing.Point(112, 104)
        Me.btnEditUnit.Name = "btnEditUnit"
        Me.btnEditUnit.Size = New System.Drawing.Size(40, 23)
        Me.btnEditUnit.TabIndex = 3
        Me.btnEditUnit.TabStop = False
        Me.btnEditUnit.Text = "Edit..."
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 88)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Size = New System.Drawing.Size(104, 16)
        Me.lblUnitSign.TabIndex = 215
        Me.lblUnitSign.Text = "Unit"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 160)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        '
        'infExist
        '
        Me.infExist.Location = New System.Drawing.Point(176, 104)
        Me.infExist.Name = "infExist"
        Me.infExist.Size = New System.Drawing.Size(224, 24)
        Me.infExist.TabIndex = 217
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 160)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Nex&t"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 160)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 7
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 160)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "&Delete"
        '
        'frmBasicItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.infExist)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.chkIntangibleItem)
        Me.Controls.Add(Me.fcbUnitSign)
        Me.Controls.Add(Me.btnEditUnit)
        Me.Controls.Add(Me.lblUnitSign)
        Me.Controls.Add(Me.dcbItemNo)
        Me.Controls.Add(Me.dcbItemName)
        Me.Controls.Add(Me.infNo)
        Me.Controls.Add(Me.infName)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBasicItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Basic Item Editor"
        Me.ResumeLayout(False)

    End Sub

End Class
