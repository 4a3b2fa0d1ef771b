<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
    Friend WithEvents grdForm As System.Windows.Forms.DataGrid
    Friend WithEvents lblFormName As System.Windows.Forms.Label
    Friend WithEvents txtFormName As System.Windows.Forms.TextBox
    Friend WithEvents lblFormFile As System.Windows.Forms.Label
    Friend WithEvents txtFormFile As System.Windows.Forms.TextBox
    Friend WithEvents lblMenuText As System.Windows.Forms.Label
    Friend WithEvents txtMenuText As System.Windows.Forms.TextBox
    Friend WithEvents lblFormTypeID As System.Windows.Forms.Label
    Friend WithEvents nudFormTypeID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPurchasing As System.Windows.Forms.Label
    Friend WithEvents nudPurchasing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblInvoicing As System.Windows.Forms.Label
    Friend WithEvents nudInvoicing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWarehousing As System.Windows.Forms.Label
    Friend WithEvents nudWarehousing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblProductSale As System.Windows.Forms.Label
    Friend WithEvents nudProductSale As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFinanceTool As System.Windows.Forms.Label
    Friend WithEvents nudFinanceTool As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents nudContact As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkIsGlobal As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideMenu As System.Windows.Forms.CheckBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdForm = New System.Windows.Forms.DataGrid
        Me.lblFormName = New System.Windows.Forms.Label
        Me.txtFormName = New System.Windows.Forms.TextBox
        Me.lblFormFile = New System.Windows.Forms.Label
        Me.txtFormFile = New System.Windows.Forms.TextBox
        Me.lblMenuText = New System.Windows.Forms.Label
        Me.txtMenuText = New System.Windows.Forms.TextBox
        Me.lblFormTypeID = New System.Windows.Forms.Label
        Me.nudFormTypeID = New System.Windows.Forms.NumericUpDown
        Me.lblPurchasing = New System.Windows.Forms.Label
        Me.nudPurchasing = New System.Windows.Forms.NumericUpDown
        Me.lblInvoicing = New System.Windows.Forms.Label
        Me.nudInvoicing = New System.Windows.Forms.NumericUpDown
        Me.lblWarehousing = New System.Windows.Forms.Label
        Me.nudWarehousing = New System.Windows.Forms.NumericUpDown
        Me.lblProductSale = New System.Windows.Forms.Label
        Me.nudProductSale = New System.Windows.Forms.NumericUpDown
        Me.lblFinanceTool = New System.Windows.Forms.Label
        Me.nudFinanceTool = New System.Windows.Forms.NumericUpDown
        Me.lblContact = New System.Windows.Forms.Label
        Me.nudContact = New System.Windows.Forms.NumericUpDown
        Me.chkIsGlobal = New System.Windows.Forms.CheckBox
        Me.chkHideMenu = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        CType(Me.grdForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFormTypeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPurchasing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInvoicing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWarehousing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudProductSale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFinanceTool, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdForm
        '
        Me.grdForm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdForm.CaptionText = "Menu"
        Me.grdForm.DataMember = ""
        Me.grdForm.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdForm.Location = New System.Drawing.Point(8, 8)
        Me.grdForm.Name = "grdForm"
        Me.grdForm.ReadOnly = True
        Me.grdForm.Size = New System.Drawing.Size(664, 256)
        Me.grdForm.TabIndex = 17
        Me.grdForm.TabStop = False
        '
        'lblFormName
        '
        Me.lblFormName.Location = New System.Drawing.Point(8, 282)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(96, 16)
        Me.lblFormName.TabIndex = 40
        Me.lblFormName.Text = "Form Name"
        '
        'txtFormName
        '
        Me.txtFormName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFormName.Location = New System.Drawing.Point(112, 280)
        Me.txtFormName.MaxLength = 100
        Me.txtFormName.Name = "txtFormName"
        Me.txtFormName.Size = New System.Drawing.Size(216, 20)
        Me.txtFormName.TabIndex = 0
        Me.txtFormName.Text = ""
        '
        'lblFormFile
        '
        Me.lblFormFile.Location = New System.Drawing.Point(8, 310)
        Me.lblFormFile.Name = "lblFormFile"
        Me.lblFormFile.Size = New System.Drawing.Size(96, 16)
        Me.lblFormFile.TabIndex = 41
        Me.lblFormFile.Text = "Form File"
        '
        'txtFormFile
        '
        Me.txtFormFile.BackColor = System.Drawing.Color.LightYellow
        Me.txtFormFile.Location = New System.Drawing.Point(112, 308)
        Me.txtFormFile.MaxLength = 100
        Me.txtFormFile.Name = "txtFormFile"
        Me.txtFormFile.Size = New System.Drawing.Size(216, 20)
        Me.txtFormFile.TabIndex = 1
        Me.txtFormFile.Text = ""
        '
        'lblMenuText
        '
        Me.lblMenuText.Location = New System.Drawing.Point(8, 338)
        Me.lblMenuText.Name = "lblMenuText"
        Me.lblMenuText.Size = New System.Drawing.Size(96, 16)
        Me.lblMenuText.TabIndex = 42
        Me.lblMenuText.Text = "Menu Text"
        '
        'txtMenuText
        '
        Me.txtMenuText.BackColor = System.Drawing.Color.LightYellow
        Me.txtMenuText.Location = New System.Drawing.Point(112, 336)
        Me.txtMenuText.MaxLength = 100
        Me.txtMenuText.Name = "txtMenuText"
        Me.txtMenuText.Size = New System.Drawing.Size(216, 20)
        Me.txtMenuText.TabIndex = 2
        Me.txtMenuText.Text = ""
        '
        'lblFormTypeID
        '
        Me.lblFormTypeID.Location = New System.Drawing.Point(8, 366)
        Me.lblFormTypeID.Name = "lblFormTypeID"
        Me.lblFormTypeID.Size = New System.Drawing.Size(96, 16)
        Me.lblFormTypeID.TabIndex = 43
        Me.lblFormTypeID.Text = "Form Type"
        '
        'nudFormTypeID
        '
        Me.nudFormTypeID.Location = New System.Drawing.Point(112, 364)
        Me.nudFormTypeID.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudFormTypeID.Name = "nudFormTypeID"
        Me.nudFormTypeID.Size = New System.Drawing.Size(56, 20)
        Me.nudFormTypeID.TabIndex = 3
        '
        'lblPurchasing
        '
        Me.lblPurchasing.Location = New System.Drawing.Point(344, 282)
        Me.lblPurchasing.Name = "lblPurchasing"
        Me.lblPurchasing.Size = New System.Drawing.Size(96, 16)
        Me.lblPurchasing.TabIndex = 44
        Me.lblPurchasing.Text = "Purchasing"
        '
        'nudPurchasing
        '
        Me.nudPurchasing.Location = New System.Drawing.Point(448, 280)
        Me.nudPurchasing.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPurchasing.Name = "nudPurchasing"
        Me.nudPurchasing.Size = New System.Drawing.Size(56, 20)
        Me.nudPurchasing.TabIndex = 4
        '
        'lblInvoicing
        '
        Me.lblInvoicing.Location = New System.Drawing.Point(344, 310)
        Me.lblInvoicing.Name = "lblInvoicing"
        Me.lblInvoicing.Size = New System.Drawing.Size(96, 16)
        Me.lblInvoicing.TabIndex = 45
        Me.lblInvoicing.Text = "Invoicing"
        '
        'nudInvoicing
        '
        Me.nudInvoicing.Location = New System.Drawing.Point(448, 308)
        Me.nudInvoicing.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudInvoicing.Name = "nudInvoicing"
        Me.nudInvoicing.Size = New System.Drawing.Size(56, 20)
        Me.nudInvoicing.TabIndex = 5
        '
        'lblWarehousing
        '
        Me.lblWarehousing.Location = New System.Drawing.Point(344, 338)
        Me.lblWarehousing.Name = "lblWarehousing"
        Me.lblWarehousing.Size = New System.Drawing.Size(96, 16)
        Me.lblWarehousing.TabIndex = 46
        Me.lblWarehousing.Text = "Warehousing"
        '
        'nudWarehousing
        '
        Me.nudWarehousing.Location = New System.Drawing.Point(448, 336)
        Me.nudWarehousing.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudWarehousing.Name = "nudWarehousing"
        Me.nudWarehousing.Size = New System.Drawing.Size(56, 20)
        Me.nudWarehousing.TabIndex = 6
        '
        'lblProductSale
        '
        Me.lblProductSale.Location = New System.Drawing.Point(344, 366)
        Me.lblProductSale.Name = "lblProductSale"
        Me.lblProductSale.Size = New System.Drawing.Size(96, 16)
        Me.lblProductSale.TabIndex = 47
        Me.lblProductSale.Text = "Product Sale"
        '
        'nudProductSale
        '
        Me.nudProductSale.Location = New System.Drawing.Point(448, 364)
        Me.nudProductSale.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudProductSale.Name = "nudProductSale"
        Me.nudProductSale.Size = New System.Drawing.Size(56, 20)
        Me.nudProductSale.TabIndex = 7
        '
        'lblFinanceTool
        '
        Me.lblFinanceTool.Location = New System.Drawing.Point(344, 394)
        Me.lblFinanceTool.Name = "lblFinanceTool"
        Me.lblFinanceTool.Size = New System.Drawing.Size(96, 16)
        Me.lblFinanceTool.TabIndex = 48
        Me.lblFinanceTool.Text = "Finance Tool"
        '
        'nudFinanceTool
        '
        Me.nudFinanceTool.Location = New System.Drawing.Point(448, 392)
        Me.nudFinanceTool.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFinanceTool.Name = "nudFinanceTool"
        Me.nudFinanceTool.Size = New System.Drawing.Size(56, 20)
        Me.nudFinanceTool.TabIndex = 8
        '
        'lblContact
        '
        Me.lblContact.Location = New System.Drawing.Point(344, 422)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(96, 16)
        Me.lblContact.TabIndex = 49
        Me.lblContact.Text = "Contact"
        '
        'nudContact
        '
        Me.nudContact.Location = New System.Drawing.Point(448, 420)
        Me.nudContact.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudContact.Name = "nudContact"
        Me.nudContact.Size = New System.Drawing.Size(56, 20)
        Me.nudContact.TabIndex = 9
        '
        'chkIsGlobal
        '
        Me.chkIsGlobal.Location = New System.Drawing.Point(112, 392)
        Me.chkIsGlobal.Name = "chkIsGlobal"
        Me.chkIsGlobal.Size = New System.Drawing.Size(104, 20)
        Me.chkIsGlobal.TabIndex = 10
        Me.chkIsGlobal.Text = "Global"
        '
        'chkHideMenu
        '
        Me.chkHideMenu.Location = New System.Drawing.Point(224, 392)
        Me.chkHideMenu.Name = "chkHideMenu"
        Me.chkHideMenu.Size = New System.Drawing.Size(104, 20)
        Me.chkHideMenu.TabIndex = 11
        Me.chkHideMenu.Text = "Hide Menu"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(112, 456)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 12
        Me.btnNext.Text = "Nex&t"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(192, 456)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(272, 456)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 14
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(352, 456)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 15
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(432, 456)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 16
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
        'frmMenu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 488)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdForm)
        Me.Controls.Add(Me.lblFormName)
        Me.Controls.Add(Me.txtFormName)
        Me.Controls.Add(Me.lblFormFile)
        Me.Controls.Add(Me.txtFormFile)
        Me.Controls.Add(Me.lblMenuText)
        Me.Controls.Add(Me.txtMenuText)
        Me.Controls.Add(Me.lblFormTypeID)
        Me.Controls.Add(Me.nudFormTypeID)
        Me.Controls.Add(Me.lblPurchasing)
        Me.Controls.Add(Me.nudPurchasing)
        Me.Controls.Add(Me.lblInvoicing)
        Me.Controls.Add(Me.nudInvoicing)
        Me.Controls.Add(Me.lblWarehousing)
        Me.Controls.Add(Me.nudWarehousing)
        Me.Controls.Add(Me.lblProductSale)
        Me.Controls.Add(Me.nudProductSale)
        Me.Controls.Add(Me.lblFinanceTool)
        Me.Controls.Add(Me.nudFinanceTool)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.nudContact)
        Me.Controls.Add(Me.chkIsGlobal)
        Me.Controls.Add(Me.chkHideMenu)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "frmMenu"
        Me.Text = "Menu Editor"
        CType(Me.grdForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFormTypeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPurchasing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInvoicing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWarehousing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudProductSale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFinanceTool, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
