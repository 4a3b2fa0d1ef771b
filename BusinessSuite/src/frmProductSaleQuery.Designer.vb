Partial Class frmProductSaleQuery
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form Designer 的必要項目
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblSaleNo As System.Windows.Forms.Label
    Friend WithEvents lblSaleDateTill As System.Windows.Forms.Label
    Friend WithEvents lblSaleDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblSalePeriod As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbProductNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents grdProductSale As EagleControlLibrary.ProductSaleGrid
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbSaleNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCustomerWithSale As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkSaleCollectionDone As System.Windows.Forms.CheckBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents chkAllCustomer As System.Windows.Forms.CheckBox
    '注意: 以下的程序為 Windows Form Designer 所需要的
    '可以使用 Windows Form Designer 進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grdProductSale = New EagleControlLibrary.ProductSaleGrid()
        Me.fcbSaleNo = New EagleControlLibrary.FieldComboBox()
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox()
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox()
        Me.lblSaleNo = New System.Windows.Forms.Label()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.lblSaleDateTill = New System.Windows.Forms.Label()
        Me.lblSaleDateFrom = New System.Windows.Forms.Label()
        Me.lblSalePeriod = New System.Windows.Forms.Label()
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker()
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.pcbPeriod = New RalleTro.PeriodComboBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label()
        Me.lblProductNameNo = New System.Windows.Forms.Label()
        Me.fcbProductNameNo = New EagleControlLibrary.FieldComboBox()
        Me.fcbCustomerWithSale = New EagleControlLibrary.FieldComboBox()
        Me.chkSaleCollectionDone = New System.Windows.Forms.CheckBox()
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu()
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem()
        Me.cmnHelp = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAllCustomer = New System.Windows.Forms.CheckBox()
        CType(Me.grdProductSale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdProductSale
        '
        Me.grdProductSale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdProductSale.CaptionText = "Product Sale"
        Me.grdProductSale.DataMember = ""
        Me.grdProductSale.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductSale.Location = New System.Drawing.Point(8, 8)
        Me.grdProductSale.Name = "grdProductSale"
        Me.grdProductSale.ReadOnly = True
        Me.grdProductSale.ShowColumn = EagleControlLibrary.ProductSaleGrid.eGridStyle.FullData
        Me.grdProductSale.Size = New System.Drawing.Size(992, 520)
        Me.grdProductSale.SortBy = EagleControlLibrary.ProductSaleGrid.eSortOrder.SaleDate_SaleNo_PaymentDate
        Me.grdProductSale.TabIndex = 0
        Me.grdProductSale.TabStop = False
        '
        'fcbSaleNo
        '
        Me.fcbSaleNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbSaleNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbSaleNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSaleNo.DisplayMember = "SaleNo"
        Me.fcbSaleNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbSaleNo.Location = New System.Drawing.Point(512, 552)
        Me.fcbSaleNo.Mandatory = False
        Me.fcbSaleNo.MaxDropDownItems = 20
        Me.fcbSaleNo.MaxLength = 15
        Me.fcbSaleNo.Name = "fcbSaleNo"
        Me.fcbSaleNo.Size = New System.Drawing.Size(136, 21)
        Me.fcbSaleNo.TabIndex = 2
        Me.fcbSaleNo.ValueMember = "SaleInstID"
        Me.fcbSaleNo.Word = Nothing
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbFieldWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(8, 552)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithCustomer.TabIndex = 0
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbCategoryWithProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 592)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithProduct.TabIndex = 3
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblSaleNo
        '
        Me.lblSaleNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSaleNo.Location = New System.Drawing.Point(512, 536)
        Me.lblSaleNo.Name = "lblSaleNo"
        Me.lblSaleNo.Size = New System.Drawing.Size(136, 16)
        Me.lblSaleNo.TabIndex = 164
        Me.lblSaleNo.Text = "Sale No"
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(8, 536)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.TabIndex = 162
        Me.lblFieldName.Text = "Field"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 576)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.TabIndex = 161
        Me.lblCategoryName.Text = "Category"
        '
        'lblSaleDateTill
        '
        Me.lblSaleDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSaleDateTill.Location = New System.Drawing.Point(752, 576)
        Me.lblSaleDateTill.Name = "lblSaleDateTill"
        Me.lblSaleDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblSaleDateTill.TabIndex = 160
        Me.lblSaleDateTill.Text = "Sale Date Till"
        '
        'lblSaleDateFrom
        '
        Me.lblSaleDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSaleDateFrom.Location = New System.Drawing.Point(656, 576)
        Me.lblSaleDateFrom.Name = "lblSaleDateFrom"
        Me.lblSaleDateFrom.Size = New System.Drawing.Size(96, 16)
        Me.lblSaleDateFrom.TabIndex = 159
        Me.lblSaleDateFrom.Text = "Sale Date From"
        '
        'lblSalePeriod
        '
        Me.lblSalePeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSalePeriod.Location = New System.Drawing.Point(656, 536)
        Me.lblSalePeriod.Name = "lblSalePeriod"
        Me.lblSalePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblSalePeriod.TabIndex = 158
        Me.lblSalePeriod.Text = "Sale Period"
        '
        'dteDateTill
        '
        Me.dteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(752, 592)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 8
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(656, 592)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 7
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(656, 552)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 6
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 592)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 9
        Me.btnReset.Text = "&Reset"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 592)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 10
        Me.btnExit.Text = "E&xit"
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(192, 536)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCustomerNameBranch.TabIndex = 157
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProductNameNo.Location = New System.Drawing.Point(192, 576)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblProductNameNo.TabIndex = 156
        Me.lblProductNameNo.Text = "Product"
        '
        'fcbProductNameNo
        '
        Me.fcbProductNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.ForeEditableField
        Me.fcbProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbProductNameNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbProductNameNo.DisplayMember = "ItemNameNo"
        Me.fcbProductNameNo.ForeColor = System.Drawing.Color.Black
        Me.fcbProductNameNo.Location = New System.Drawing.Point(192, 592)
        Me.fcbProductNameNo.Mandatory = False
        Me.fcbProductNameNo.MaxDropDownItems = 20
        Me.fcbProductNameNo.MaxLength = 105
        Me.fcbProductNameNo.Name = "fcbProductNameNo"
        Me.fcbProductNameNo.Size = New System.Drawing.Size(312, 21)
        Me.fcbProductNameNo.TabIndex = 4
        Me.fcbProductNameNo.ValueMember = "ProductID"
        Me.fcbProductNameNo.Word = Nothing
        '
        'fcbCustomerWithSale
        '
        Me.fcbCustomerWithSale.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NO
        Me.fcbCustomerWithSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCustomerWithSale.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCustomerWithSale.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithSale.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithSale.Location = New System.Drawing.Point(192, 552)
        Me.fcbCustomerWithSale.Mandatory = False
        Me.fcbCustomerWithSale.MaxDropDownItems = 20
        Me.fcbCustomerWithSale.MaxLength = 205
        Me.fcbCustomerWithSale.Name = "fcbCustomerWithSale"
        Me.fcbCustomerWithSale.Size = New System.Drawing.Size(312, 21)
        Me.fcbCustomerWithSale.TabIndex = 1
        Me.fcbCustomerWithSale.ValueMember = "CustomerID"
        Me.fcbCustomerWithSale.Word = Nothing
        '
        'chkSaleCollectionDone
        '
        Me.chkSaleCollectionDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSaleCollectionDone.Location = New System.Drawing.Point(512, 592)
        Me.chkSaleCollectionDone.Name = "chkSaleCollectionDone"
        Me.chkSaleCollectionDone.Size = New System.Drawing.Size(80, 16)
        Me.chkSaleCollectionDone.TabIndex = 5
        Me.chkSaleCollectionDone.Text = "Fully Paid"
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
        'chkAllCustomer
        '
        Me.chkAllCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAllCustomer.Location = New System.Drawing.Point(848, 552)
        Me.chkAllCustomer.Name = "chkAllCustomer"
        Me.chkAllCustomer.Size = New System.Drawing.Size(144, 16)
        Me.chkAllCustomer.TabIndex = 187
        Me.chkAllCustomer.Text = "All Customer"
        '
        'frmProductSaleQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkAllCustomer)
        Me.Controls.Add(Me.chkSaleCollectionDone)
        Me.Controls.Add(Me.fcbSaleNo)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblSaleNo)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblSaleDateTill)
        Me.Controls.Add(Me.lblSaleDateFrom)
        Me.Controls.Add(Me.lblSalePeriod)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.lblProductNameNo)
        Me.Controls.Add(Me.fcbProductNameNo)
        Me.Controls.Add(Me.fcbCustomerWithSale)
        Me.Controls.Add(Me.grdProductSale)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductSaleQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Sale Query"
        CType(Me.grdProductSale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
