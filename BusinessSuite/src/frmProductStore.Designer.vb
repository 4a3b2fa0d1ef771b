<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductStore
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

    Friend WithEvents txtProductStoreNote As System.Windows.Forms.TextBox
    Friend WithEvents dteProductStoreDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblProductStoreDate As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents numProductBalance As RalleTro.NumberBox
    Friend WithEvents lblProductBalance As System.Windows.Forms.Label
    Friend WithEvents lblProductStoreNote As System.Windows.Forms.Label
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents grdProductStore As EagleControlLibrary.ProductStoreGrid
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlProductNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblProductIn As System.Windows.Forms.Label
    Friend WithEvents numProductIn As RalleTro.NumberBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblProductOut As System.Windows.Forms.Label
    Friend WithEvents numProductOut As RalleTro.NumberBox
    Friend WithEvents chkLockReferenceNo As System.Windows.Forms.CheckBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkDisconProduct As System.Windows.Forms.CheckBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblProductStoreReference As System.Windows.Forms.Label
    Friend WithEvents txtProductStoreReference As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents grdProduct As EagleControlLibrary.ProductGrid
    Friend WithEvents txtSearchProductNameNo As System.Windows.Forms.TextBox
    Friend WithEvents gbxProduct As System.Windows.Forms.GroupBox
    Friend WithEvents gbxProductStore As System.Windows.Forms.GroupBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblSearchProductNameNo As System.Windows.Forms.Label
    Friend WithEvents btnEditProduct As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblSearchProductNameNo = New System.Windows.Forms.Label
        Me.txtSearchProductNameNo = New System.Windows.Forms.TextBox
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.grdProductStore = New EagleControlLibrary.ProductStoreGrid
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtProductStoreNote = New System.Windows.Forms.TextBox
        Me.lblProductStoreDate = New System.Windows.Forms.Label
        Me.dteProductStoreDate = New System.Windows.Forms.DateTimePicker
        Me.txtProductStoreReference = New System.Windows.Forms.TextBox
        Me.lblProductStoreReference = New System.Windows.Forms.Label
        Me.lblProductIn = New System.Windows.Forms.Label
        Me.numProductIn = New RalleTro.NumberBox
        Me.lblProductBalance = New System.Windows.Forms.Label
        Me.numProductBalance = New RalleTro.NumberBox
        Me.lblProductStoreNote = New System.Windows.Forms.Label
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlProductNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.chkDisconProduct = New System.Windows.Forms.CheckBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblProductOut = New System.Windows.Forms.Label
        Me.numProductOut = New RalleTro.NumberBox
        Me.chkLockReferenceNo = New System.Windows.Forms.CheckBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdProduct = New EagleControlLibrary.ProductGrid
        Me.gbxProduct = New System.Windows.Forms.GroupBox
        Me.btnEditProduct = New System.Windows.Forms.Button
        Me.gbxProductStore = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        CType(Me.grdProductStore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxProduct.SuspendLayout()
        Me.gbxProductStore.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSearchProductNameNo
        '
        Me.lblSearchProductNameNo.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchProductNameNo.Name = "lblSearchProductNameNo"
        Me.lblSearchProductNameNo.Size = New System.Drawing.Size(192, 16)
        Me.lblSearchProductNameNo.TabIndex = 76
        Me.lblSearchProductNameNo.Text = "Search Product"
        '
        'txtSearchProductNameNo
        '
        Me.txtSearchProductNameNo.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchProductNameNo.MaxLength = 100
        Me.txtSearchProductNameNo.Name = "txtSearchProductNameNo"
        Me.txtSearchProductNameNo.Size = New System.Drawing.Size(192, 20)
        Me.txtSearchProductNameNo.TabIndex = 2
        Me.txtSearchProductNameNo.Text = ""
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 32)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(232, 21)
        Me.fcbCategoryWithProduct.TabIndex = 0
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(232, 16)
        Me.lblCategoryName.TabIndex = 72
        Me.lblCategoryName.Text = "Category"
        '
        'grdProductStore
        '
        Me.grdProductStore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductStore.CaptionText = "Product Store"
        Me.grdProductStore.DataMember = ""
        Me.grdProductStore.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductStore.Location = New System.Drawing.Point(8, 8)
        Me.grdProductStore.Name = "grdProductStore"
        Me.grdProductStore.ReadOnly = True
        Me.grdProductStore.ShowColumn = EagleControlLibrary.ProductStoreGrid.eGridStyle.InOutRecord_Auto
        Me.grdProductStore.Size = New System.Drawing.Size(656, 584)
        Me.grdProductStore.SortBy = EagleControlLibrary.ProductStoreGrid.eSortOrder.ProductStoreID
        Me.grdProductStore.TabIndex = 72
        Me.grdProductStore.TabStop = False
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
        'txtProductStoreNote
        '
        Me.txtProductStoreNote.Location = New System.Drawing.Point(8, 152)
        Me.txtProductStoreNote.MaxLength = 1000
        Me.txtProductStoreNote.Multiline = True
        Me.txtProductStoreNote.Name = "txtProductStoreNote"
        Me.txtProductStoreNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProductStoreNote.Size = New System.Drawing.Size(312, 64)
        Me.txtProductStoreNote.TabIndex = 5
        Me.txtProductStoreNote.Text = ""
        '
        'lblProductStoreDate
        '
        Me.lblProductStoreDate.Location = New System.Drawing.Point(8, 16)
        Me.lblProductStoreDate.Name = "lblProductStoreDate"
        Me.lblProductStoreDate.Size = New System.Drawing.Size(96, 16)
        Me.lblProductStoreDate.TabIndex = 60
        Me.lblProductStoreDate.Text = "Store Date"
        '
        'dteProductStoreDate
        '
        Me.dteProductStoreDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteProductStoreDate.Location = New System.Drawing.Point(8, 32)
        Me.dteProductStoreDate.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteProductStoreDate.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteProductStoreDate.Name = "dteProductStoreDate"
        Me.dteProductStoreDate.Size = New System.Drawing.Size(96, 20)
        Me.dteProductStoreDate.TabIndex = 0
        '
        'txtProductStoreReference
        '
        Me.txtProductStoreReference.Location = New System.Drawing.Point(112, 32)
        Me.txtProductStoreReference.MaxLength = 30
        Me.txtProductStoreReference.Name = "txtProductStoreReference"
        Me.txtProductStoreReference.Size = New System.Drawing.Size(208, 20)
        Me.txtProductStoreReference.TabIndex = 1
        Me.txtProductStoreReference.Text = ""
        '
        'lblProductStoreReference
        '
        Me.lblProductStoreReference.Location = New System.Drawing.Point(112, 16)
        Me.lblProductStoreReference.Name = "lblProductStoreReference"
        Me.lblProductStoreReference.Size = New System.Drawing.Size(208, 16)
        Me.lblProductStoreReference.TabIndex = 68
        Me.lblProductStoreReference.Text = "Reference No"
        '
        'lblProductIn
        '
        Me.lblProductIn.Location = New System.Drawing.Point(8, 96)
        Me.lblProductIn.Name = "lblProductIn"
        Me.lblProductIn.Size = New System.Drawing.Size(152, 16)
        Me.lblProductIn.TabIndex = 20
        Me.lblProductIn.Text = "Product In"
        '
        'numProductIn
        '
        Me.numProductIn.AllowZero = True
        Me.numProductIn.BackColor = System.Drawing.Color.LightYellow
        Me.numProductIn.Digit = Nothing
        Me.numProductIn.Location = New System.Drawing.Point(8, 112)
        Me.numProductIn.Mandatory = True
        Me.numProductIn.MaxLength = 21
        Me.numProductIn.Name = "numProductIn"
        Me.numProductIn.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductIn.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numProductIn.Size = New System.Drawing.Size(152, 20)
        Me.numProductIn.TabIndex = 3
        Me.numProductIn.Text = "0"
        Me.numProductIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProductBalance
        '
        Me.lblProductBalance.Location = New System.Drawing.Point(8, 56)
        Me.lblProductBalance.Name = "lblProductBalance"
        Me.lblProductBalance.Size = New System.Drawing.Size(152, 16)
        Me.lblProductBalance.TabIndex = 66
        Me.lblProductBalance.Text = "Stock"
        '
        'numProductBalance
        '
        Me.numProductBalance.AllowZero = True
        Me.numProductBalance.BackColor = System.Drawing.SystemColors.Control
        Me.numProductBalance.Digit = Nothing
        Me.numProductBalance.Location = New System.Drawing.Point(8, 72)
        Me.numProductBalance.Mandatory = False
        Me.numProductBalance.MaxLength = 21
        Me.numProductBalance.Name = "numProductBalance"
        Me.numProductBalance.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductBalance.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numProductBalance.ReadOnly = True
        Me.numProductBalance.Size = New System.Drawing.Size(152, 20)
        Me.numProductBalance.TabIndex = 12
        Me.numProductBalance.TabStop = False
        Me.numProductBalance.Text = ""
        Me.numProductBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProductStoreNote
        '
        Me.lblProductStoreNote.Location = New System.Drawing.Point(8, 136)
        Me.lblProductStoreNote.Name = "lblProductStoreNote"
        Me.lblProductStoreNote.Size = New System.Drawing.Size(312, 16)
        Me.lblProductStoreNote.TabIndex = 17
        Me.lblProductStoreNote.Text = "Note"
        '
        'barInfo
        '
        Me.barInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.barInfo.Dock = System.Windows.Forms.DockStyle.None
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlProductNameNo, Me.pnlUnit})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(912, 22)
        Me.barInfo.TabIndex = 4
        Me.barInfo.Text = "Info"
        '
        'pnlProductNameNo
        '
        Me.pnlProductNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlProductNameNo.Width = 886
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'chkDisconProduct
        '
        Me.chkDisconProduct.Location = New System.Drawing.Point(208, 72)
        Me.chkDisconProduct.Name = "chkDisconProduct"
        Me.chkDisconProduct.Size = New System.Drawing.Size(104, 16)
        Me.chkDisconProduct.TabIndex = 3
        Me.chkDisconProduct.Text = "Discontinued"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 224)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "&Add"
        '
        'lblProductOut
        '
        Me.lblProductOut.Location = New System.Drawing.Point(168, 96)
        Me.lblProductOut.Name = "lblProductOut"
        Me.lblProductOut.Size = New System.Drawing.Size(152, 16)
        Me.lblProductOut.TabIndex = 83
        Me.lblProductOut.Text = "Product Out"
        '
        'numProductOut
        '
        Me.numProductOut.AllowZero = True
        Me.numProductOut.BackColor = System.Drawing.Color.LightYellow
        Me.numProductOut.Digit = Nothing
        Me.numProductOut.Location = New System.Drawing.Point(168, 112)
        Me.numProductOut.Mandatory = True
        Me.numProductOut.MaxLength = 21
        Me.numProductOut.Name = "numProductOut"
        Me.numProductOut.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numProductOut.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numProductOut.Size = New System.Drawing.Size(152, 20)
        Me.numProductOut.TabIndex = 4
        Me.numProductOut.Text = "0"
        Me.numProductOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'grdProduct
        '
        Me.grdProduct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProduct.CaptionText = "Product"
        Me.grdProduct.DataMember = ""
        Me.grdProduct.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProduct.Location = New System.Drawing.Point(8, 96)
        Me.grdProduct.Name = "grdProduct"
        Me.grdProduct.ReadOnly = True
        Me.grdProduct.ShowColumn = EagleControlLibrary.ProductGrid.eGridStyle.Standard
        Me.grdProduct.Size = New System.Drawing.Size(312, 224)
        Me.grdProduct.SortBy = EagleControlLibrary.ProductGrid.eSortOrder.UPC
        Me.grdProduct.TabIndex = 84
        Me.grdProduct.TabStop = False
        '
        'gbxProduct
        '
        Me.gbxProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProduct.Controls.Add(Me.btnEditProduct)
        Me.gbxProduct.Controls.Add(Me.grdProduct)
        Me.gbxProduct.Controls.Add(Me.lblCategoryName)
        Me.gbxProduct.Controls.Add(Me.fcbCategoryWithProduct)
        Me.gbxProduct.Controls.Add(Me.lblSearchProductNameNo)
        Me.gbxProduct.Controls.Add(Me.txtSearchProductNameNo)
        Me.gbxProduct.Controls.Add(Me.chkDisconProduct)
        Me.gbxProduct.Location = New System.Drawing.Point(672, 0)
        Me.gbxProduct.Name = "gbxProduct"
        Me.gbxProduct.Size = New System.Drawing.Size(328, 328)
        Me.gbxProduct.TabIndex = 0
        Me.gbxProduct.TabStop = False
        Me.gbxProduct.Text = "Product"
        '
        'btnEditProduct
        '
        Me.btnEditProduct.Location = New System.Drawing.Point(248, 32)
        Me.btnEditProduct.Name = "btnEditProduct"
        Me.btnEditProduct.Size = New System.Drawing.Size(72, 24)
        Me.btnEditProduct.TabIndex = 1
        Me.btnEditProduct.TabStop = False
        Me.btnEditProduct.Text = "Edit Prd."
        '
        'gbxProductStore
        '
        Me.gbxProductStore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxProductStore.Controls.Add(Me.btnNext)
        Me.gbxProductStore.Controls.Add(Me.btnCorrect)
        Me.gbxProductStore.Controls.Add(Me.btnDelete)
        Me.gbxProductStore.Controls.Add(Me.txtProductStoreNote)
        Me.gbxProductStore.Controls.Add(Me.lblProductStoreDate)
        Me.gbxProductStore.Controls.Add(Me.dteProductStoreDate)
        Me.gbxProductStore.Controls.Add(Me.txtProductStoreReference)
        Me.gbxProductStore.Controls.Add(Me.lblProductStoreReference)
        Me.gbxProductStore.Controls.Add(Me.lblProductIn)
        Me.gbxProductStore.Controls.Add(Me.numProductIn)
        Me.gbxProductStore.Controls.Add(Me.lblProductBalance)
        Me.gbxProductStore.Controls.Add(Me.numProductBalance)
        Me.gbxProductStore.Controls.Add(Me.lblProductStoreNote)
        Me.gbxProductStore.Controls.Add(Me.btnAdd)
        Me.gbxProductStore.Controls.Add(Me.lblProductOut)
        Me.gbxProductStore.Controls.Add(Me.numProductOut)
        Me.gbxProductStore.Controls.Add(Me.chkLockReferenceNo)
        Me.gbxProductStore.Location = New System.Drawing.Point(672, 328)
        Me.gbxProductStore.Name = "gbxProductStore"
        Me.gbxProductStore.Size = New System.Drawing.Size(328, 256)
        Me.gbxProductStore.TabIndex = 1
        Me.gbxProductStore.TabStop = False
        Me.gbxProductStore.Text = "Product Store"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 224)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 84
        Me.btnNext.Text = "Nex&t"
        '
        'frmProductStore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxProductStore)
        Me.Controls.Add(Me.gbxProduct)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.grdProductStore)
        Me.Controls.Add(Me.btnExit)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductStore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Store"
        CType(Me.grdProductStore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlProductNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxProduct.ResumeLayout(False)
        Me.gbxProductStore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
