<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterialWarehouse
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

    Friend WithEvents txtWarehouseNote As System.Windows.Forms.TextBox
    Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents numMaterialBalance As RalleTro.NumberBox
    Friend WithEvents lblMaterialBalance As System.Windows.Forms.Label
    Friend WithEvents lblWarehouseNote As System.Windows.Forms.Label
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents grdWarehouse As EagleControlLibrary.WarehouseGrid
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblMaterialIn As System.Windows.Forms.Label
    Friend WithEvents numMaterialIn As RalleTro.NumberBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblMaterialOut As System.Windows.Forms.Label
    Friend WithEvents numMaterialOut As RalleTro.NumberBox
    Friend WithEvents chkLockReferenceNo As System.Windows.Forms.CheckBox
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkDisconMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblWarehouseReference As System.Windows.Forms.Label
    Friend WithEvents txtWarehouseReference As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents grdMaterial As EagleControlLibrary.MaterialGrid
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents gbxMaterial As System.Windows.Forms.GroupBox
    Friend WithEvents gbxWarehouse As System.Windows.Forms.GroupBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents btnEditMaterial As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblSearchMaterialNameNo = New System.Windows.Forms.Label
        Me.txtSearchMaterialNameNo = New System.Windows.Forms.TextBox
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.grdWarehouse = New EagleControlLibrary.WarehouseGrid
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtWarehouseNote = New System.Windows.Forms.TextBox
        Me.lblWarehouseDate = New System.Windows.Forms.Label
        Me.dteWarehouseDate = New System.Windows.Forms.DateTimePicker
        Me.txtWarehouseReference = New System.Windows.Forms.TextBox
        Me.lblWarehouseReference = New System.Windows.Forms.Label
        Me.lblMaterialIn = New System.Windows.Forms.Label
        Me.numMaterialIn = New RalleTro.NumberBox
        Me.lblMaterialBalance = New System.Windows.Forms.Label
        Me.numMaterialBalance = New RalleTro.NumberBox
        Me.lblWarehouseNote = New System.Windows.Forms.Label
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.chkDisconMaterial = New System.Windows.Forms.CheckBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblMaterialOut = New System.Windows.Forms.Label
        Me.numMaterialOut = New RalleTro.NumberBox
        Me.chkLockReferenceNo = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdMaterial = New EagleControlLibrary.MaterialGrid
        Me.gbxMaterial = New System.Windows.Forms.GroupBox
        Me.btnEditMaterial = New System.Windows.Forms.Button
        Me.gbxWarehouse = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        CType(Me.grdWarehouse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxMaterial.SuspendLayout()
        Me.gbxWarehouse.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSearchMaterialNameNo
        '
        Me.lblSearchMaterialNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchMaterialNameNo.Name = "lblSearchMaterialNameNo"
        Me.lblSearchMaterialNameNo.Size = New System.Drawing.Size(192, 16)
        Me.lblSearchMaterialNameNo.TabIndex = 76
        Me.lblSearchMaterialNameNo.Text = "Search Material"
        '
        'txtSearchMaterialNameNo
        '
        Me.txtSearchMaterialNameNo.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchMaterialNameNo.MaxLength = 100
        Me.txtSearchMaterialNameNo.Name = "txtSearchMaterialNameNo"
        Me.txtSearchMaterialNameNo.Size = New System.Drawing.Size(192, 20)
        Me.txtSearchMaterialNameNo.TabIndex = 2
        Me.txtSearchMaterialNameNo.Text = ""
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithMaterial.DisplayMember = "CategoryName"
        Me.fcbCategoryWithMaterial.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithMaterial.Mandatory = False
        Me.fcbCategoryWithMaterial.MaxDropDownItems = 20
        Me.fcbCategoryWithMaterial.MaxLength = 50
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(232, 21)
        Me.fcbCategoryWithMaterial.TabIndex = 0
        Me.fcbCategoryWithMaterial.ValueMember = "CategoryID"
        Me.fcbCategoryWithMaterial.Word = Nothing
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(232, 16)
        Me.lblCategoryName.TabIndex = 72
        Me.lblCategoryName.Text = "Category"
        '
        'grdWarehouse
        '
        Me.grdWarehouse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdWarehouse.CaptionText = "Material Warehouse"
        Me.grdWarehouse.DataMember = ""
        Me.grdWarehouse.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdWarehouse.Location = New System.Drawing.Point(8, 8)
        Me.grdWarehouse.Name = "grdWarehouse"
        Me.grdWarehouse.ReadOnly = True
        Me.grdWarehouse.ShowColumn = EagleControlLibrary.WarehouseGrid.eGridStyle.InOutRecord_Auto
        Me.grdWarehouse.Size = New System.Drawing.Size(656, 584)
        Me.grdWarehouse.SortBy = EagleControlLibrary.WarehouseGrid.eSortOrder.WarehouseID
        Me.grdWarehouse.TabIndex = 72
        Me.grdWarehouse.TabStop = False
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 224)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 7
        Me.btnCorrect.Text = "&Correct"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(920, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "E&xit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 224)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "&Delete"
        '
        'txtWarehouseNote
        '
        Me.txtWarehouseNote.Location = New System.Drawing.Point(8, 152)
        Me.txtWarehouseNote.MaxLength = 1000
        Me.txtWarehouseNote.Multiline = True
        Me.txtWarehouseNote.Name = "txtWarehouseNote"
        Me.txtWarehouseNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtWarehouseNote.Size = New System.Drawing.Size(312, 64)
        Me.txtWarehouseNote.TabIndex = 5
        Me.txtWarehouseNote.Text = ""
        '
        'lblWarehouseDate
        '
        Me.lblWarehouseDate.Location = New System.Drawing.Point(8, 16)
        Me.lblWarehouseDate.Name = "lblWarehouseDate"
        Me.lblWarehouseDate.Size = New System.Drawing.Size(96, 16)
        Me.lblWarehouseDate.TabIndex = 60
        Me.lblWarehouseDate.Text = "Warehouse Date"
        '
        'dteWarehouseDate
        '
        Me.dteWarehouseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteWarehouseDate.Location = New System.Drawing.Point(8, 32)
        Me.dteWarehouseDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteWarehouseDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteWarehouseDate.Name = "dteWarehouseDate"
        Me.dteWarehouseDate.Size = New System.Drawing.Size(96, 20)
        Me.dteWarehouseDate.TabIndex = 0
        '
        'txtWarehouseReference
        '
        Me.txtWarehouseReference.Location = New System.Drawing.Point(112, 32)
        Me.txtWarehouseReference.MaxLength = 30
        Me.txtWarehouseReference.Name = "txtWarehouseReference"
        Me.txtWarehouseReference.Size = New System.Drawing.Size(208, 20)
        Me.txtWarehouseReference.TabIndex = 1
        Me.txtWarehouseReference.Text = ""
        '
        'lblWarehouseReference
        '
        Me.lblWarehouseReference.Location = New System.Drawing.Point(112, 16)
        Me.lblWarehouseReference.Name = "lblWarehouseReference"
        Me.lblWarehouseReference.Size = New System.Drawing.Size(208, 16)
        Me.lblWarehouseReference.TabIndex = 68
        Me.lblWarehouseReference.Text = "Reference No"
        '
        'lblMaterialIn
        '
        Me.lblMaterialIn.Location = New System.Drawing.Point(8, 96)
        Me.lblMaterialIn.Name = "lblMaterialIn"
        Me.lblMaterialIn.Size = New System.Drawing.Size(152, 16)
        Me.lblMaterialIn.TabIndex = 20
        Me.lblMaterialIn.Text = "Material In"
        '
        'numMaterialIn
        '
        Me.numMaterialIn.AllowZero = True
        Me.numMaterialIn.BackColor = System.Drawing.Color.LightYellow
        Me.numMaterialIn.Digit = Nothing
        Me.numMaterialIn.Location = New System.Drawing.Point(8, 112)
        Me.numMaterialIn.Mandatory = True
        Me.numMaterialIn.MaxLength = 21
        Me.numMaterialIn.Name = "numMaterialIn"
        Me.numMaterialIn.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialIn.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialIn.Size = New System.Drawing.Size(152, 20)
        Me.numMaterialIn.TabIndex = 3
        Me.numMaterialIn.Text = "0"
        Me.numMaterialIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaterialBalance
        '
        Me.lblMaterialBalance.Location = New System.Drawing.Point(8, 56)
        Me.lblMaterialBalance.Name = "lblMaterialBalance"
        Me.lblMaterialBalance.Size = New System.Drawing.Size(152, 16)
        Me.lblMaterialBalance.TabIndex = 66
        Me.lblMaterialBalance.Text = "Stock"
        '
        'numMaterialBalance
        '
        Me.numMaterialBalance.AllowZero = True
        Me.numMaterialBalance.BackColor = System.Drawing.SystemColors.Control
        Me.numMaterialBalance.Digit = Nothing
        Me.numMaterialBalance.Location = New System.Drawing.Point(8, 72)
        Me.numMaterialBalance.Mandatory = False
        Me.numMaterialBalance.MaxLength = 21
        Me.numMaterialBalance.Name = "numMaterialBalance"
        Me.numMaterialBalance.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialBalance.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialBalance.ReadOnly = True
        Me.numMaterialBalance.Size = New System.Drawing.Size(152, 20)
        Me.numMaterialBalance.TabIndex = 12
        Me.numMaterialBalance.TabStop = False
        Me.numMaterialBalance.Text = ""
        Me.numMaterialBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWarehouseNote
        '
        Me.lblWarehouseNote.Location = New System.Drawing.Point(8, 136)
        Me.lblWarehouseNote.Name = "lblWarehouseNote"
        Me.lblWarehouseNote.Size = New System.Drawing.Size(312, 16)
        Me.lblWarehouseNote.TabIndex = 17
        Me.lblWarehouseNote.Text = "Note"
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
        Me.barInfo.Size = New System.Drawing.Size(912, 22)
        Me.barInfo.TabIndex = 4
        Me.barInfo.Text = "Info"
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlMaterialNameNo.Width = 886
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'chkDisconMaterial
        '
        Me.chkDisconMaterial.Location = New System.Drawing.Point(208, 72)
        Me.chkDisconMaterial.Name = "chkDisconMaterial"
        Me.chkDisconMaterial.Size = New System.Drawing.Size(104, 16)
        Me.chkDisconMaterial.TabIndex = 3
        Me.chkDisconMaterial.Text = "Discontinued"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 224)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        '
        'lblMaterialOut
        '
        Me.lblMaterialOut.Location = New System.Drawing.Point(168, 96)
        Me.lblMaterialOut.Name = "lblMaterialOut"
        Me.lblMaterialOut.Size = New System.Drawing.Size(152, 16)
        Me.lblMaterialOut.TabIndex = 83
        Me.lblMaterialOut.Text = "Material Out"
        '
        'numMaterialOut
        '
        Me.numMaterialOut.AllowZero = True
        Me.numMaterialOut.BackColor = System.Drawing.Color.LightYellow
        Me.numMaterialOut.Digit = Nothing
        Me.numMaterialOut.Location = New System.Drawing.Point(168, 112)
        Me.numMaterialOut.Mandatory = True
        Me.numMaterialOut.MaxLength = 21
        Me.numMaterialOut.Name = "numMaterialOut"
        Me.numMaterialOut.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numMaterialOut.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMaterialOut.Size = New System.Drawing.Size(152, 20)
        Me.numMaterialOut.TabIndex = 4
        Me.numMaterialOut.Text = "0"
        Me.numMaterialOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkLockReferenceNo
        '
        Me.chkLockReferenceNo.Location = New System.Drawing.Point(176, 72)
        Me.chkLockReferenceNo.Name = "chkLockReferenceNo"
        Me.chkLockReferenceNo.Size = New System.Drawing.Size(120, 16)
        Me.chkLockReferenceNo.TabIndex = 2
        Me.chkLockReferenceNo.TabStop = False
        Me.chkLockReferenceNo.Text = "Lock Reference No"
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
        'grdMaterial
        '
        Me.grdMaterial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMaterial.CaptionText = "Material"
        Me.grdMaterial.DataMember = ""
        Me.grdMaterial.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterial.Location = New System.Drawing.Point(8, 96)
        Me.grdMaterial.Name = "grdMaterial"
        Me.grdMaterial.ReadOnly = True
        Me.grdMaterial.ShowColumn = EagleControlLibrary.MaterialGrid.eGridStyle.NoColumn
        Me.grdMaterial.Size = New System.Drawing.Size(312, 224)
        Me.grdMaterial.SortBy = EagleControlLibrary.MaterialGrid.eSortOrder.ItemNoAsc
        Me.grdMaterial.TabIndex = 84
        Me.grdMaterial.TabStop = False
        '
        'gbxMaterial
        '
        Me.gbxMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxMaterial.Controls.Add(Me.btnEditMaterial)
        Me.gbxMaterial.Controls.Add(Me.grdMaterial)
        Me.gbxMaterial.Controls.Add(Me.lblCategoryName)
        Me.gbxMaterial.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.gbxMaterial.Controls.Add(Me.lblSearchMaterialNameNo)
        Me.gbxMaterial.Controls.Add(Me.txtSearchMaterialNameNo)
        Me.gbxMaterial.Controls.Add(Me.chkDisconMaterial)
        Me.gbxMaterial.Location = New System.Drawing.Point(672, 0)
        Me.gbxMaterial.Name = "gbxMaterial"
        Me.gbxMaterial.Size = New System.Drawing.Size(328, 328)
        Me.gbxMaterial.TabIndex = 0
        Me.gbxMaterial.TabStop = False
        Me.gbxMaterial.Text = "Material"
        '
        'btnEditMaterial
        '
        Me.btnEditMaterial.Location = New System.Drawing.Point(248, 32)
        Me.btnEditMaterial.Name = "btnEditMaterial"
        Me.btnEditMaterial.Size = New System.Drawing.Size(72, 24)
        Me.btnEditMaterial.TabIndex = 1
        Me.btnEditMaterial.TabStop = False
        Me.btnEditMaterial.Text = "Edit Mat."
        '
        'gbxWarehouse
        '
        Me.gbxWarehouse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxWarehouse.Controls.Add(Me.btnNext)
        Me.gbxWarehouse.Controls.Add(Me.btnCorrect)
        Me.gbxWarehouse.Controls.Add(Me.btnDelete)
        Me.gbxWarehouse.Controls.Add(Me.txtWarehouseNote)
        Me.gbxWarehouse.Controls.Add(Me.lblWarehouseDate)
        Me.gbxWarehouse.Controls.Add(Me.dteWarehouseDate)
        Me.gbxWarehouse.Controls.Add(Me.txtWarehouseReference)
        Me.gbxWarehouse.Controls.Add(Me.lblWarehouseReference)
        Me.gbxWarehouse.Controls.Add(Me.lblMaterialIn)
        Me.gbxWarehouse.Controls.Add(Me.numMaterialIn)
        Me.gbxWarehouse.Controls.Add(Me.lblMaterialBalance)
        Me.gbxWarehouse.Controls.Add(Me.numMaterialBalance)
        Me.gbxWarehouse.Controls.Add(Me.lblWarehouseNote)
        Me.gbxWarehouse.Controls.Add(Me.btnAdd)
        Me.gbxWarehouse.Controls.Add(Me.lblMaterialOut)
        Me.gbxWarehouse.Controls.Add(Me.numMaterialOut)
        Me.gbxWarehouse.Controls.Add(Me.chkLockReferenceNo)
        Me.gbxWarehouse.Location = New System.Drawing.Point(672, 328)
        Me.gbxWarehouse.Name = "gbxWarehouse"
        Me.gbxWarehouse.Size = New System.Drawing.Size(328, 256)
        Me.gbxWarehouse.TabIndex = 1
        Me.gbxWarehouse.TabStop = False
        Me.gbxWarehouse.Text = "Warehouse"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 224)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 84
        Me.btnNext.Text = "Nex&t"
        '
        'frmMaterialWarehouse
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxWarehouse)
        Me.Controls.Add(Me.gbxMaterial)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.grdWarehouse)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmMaterialWarehouse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Material Warehouse"
        CType(Me.grdWarehouse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMaterial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxMaterial.ResumeLayout(False)
        Me.gbxWarehouse.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
