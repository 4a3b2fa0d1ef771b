Partial Public Class frmProductPriceQuery

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents grdProductPrice As EagleControlLibrary.ProductPriceGrid
    Friend WithEvents grdPriceHistory As EagleControlLibrary.ProductPriceGrid
    Friend WithEvents lblOfferDateTill As System.Windows.Forms.Label
    Friend WithEvents lblOfferDateFrom As System.Windows.Forms.Label
    Friend WithEvents lblOfferPeriod As System.Windows.Forms.Label
    Friend WithEvents lblHistoryPeriod As System.Windows.Forms.Label
    Friend WithEvents dteHistoryTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteHistoryFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents pcbHistory As RalleTro.PeriodComboBox
    Friend WithEvents lblHistoryTill As System.Windows.Forms.Label
    Friend WithEvents lblHistoryFrom As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents dteOfferDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteOfferDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents fcbCustomerWithOffer As EagleControlLibrary.FieldComboBox
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents chkShowOfferExpired As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents pnlCustomerNameBranch As System.Windows.Forms.StatusBarPanel
    Friend WithEvents chkAllCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbProductNameNo As EagleControlLibrary.FieldComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblOfferDateTill = New System.Windows.Forms.Label
        Me.lblOfferDateFrom = New System.Windows.Forms.Label
        Me.lblOfferPeriod = New System.Windows.Forms.Label
        Me.dteOfferDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteOfferDateFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.fcbCustomerWithOffer = New EagleControlLibrary.FieldComboBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.chkShowOfferExpired = New System.Windows.Forms.CheckBox
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlCustomerNameBranch = New System.Windows.Forms.StatusBarPanel
        Me.grdProductPrice = New EagleControlLibrary.ProductPriceGrid
        Me.grdPriceHistory = New EagleControlLibrary.ProductPriceGrid
        Me.lblHistoryTill = New System.Windows.Forms.Label
        Me.lblHistoryFrom = New System.Windows.Forms.Label
        Me.lblHistoryPeriod = New System.Windows.Forms.Label
        Me.dteHistoryTill = New System.Windows.Forms.DateTimePicker
        Me.dteHistoryFrom = New System.Windows.Forms.DateTimePicker
        Me.pcbHistory = New RalleTro.PeriodComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.chkAllCustomer = New System.Windows.Forms.CheckBox
        Me.lblProductNameNo = New System.Windows.Forms.Label
        Me.fcbProductNameNo = New EagleControlLibrary.FieldComboBox
        CType(Me.pnlCustomerNameBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPriceHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotAllowToAddEdit
        Me.fcbFieldWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(512, 416)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(296, 21)
        Me.fcbFieldWithCustomer.TabIndex = 0
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotAllowToAddEdit
        Me.fcbCategoryWithProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(512, 496)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(296, 21)
        Me.fcbCategoryWithProduct.TabIndex = 2
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblOfferDateTill
        '
        Me.lblOfferDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOfferDateTill.Location = New System.Drawing.Point(912, 440)
        Me.lblOfferDateTill.Name = "lblOfferDateTill"
        Me.lblOfferDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblOfferDateTill.TabIndex = 147
        Me.lblOfferDateTill.Text = "Offer Date Till"
        '
        'lblOfferDateFrom
        '
        Me.lblOfferDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOfferDateFrom.Location = New System.Drawing.Point(816, 440)
        Me.lblOfferDateFrom.Name = "lblOfferDateFrom"
        Me.lblOfferDateFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblOfferDateFrom.TabIndex = 146
        Me.lblOfferDateFrom.Text = "Offer Date From"
        '
        'lblOfferPeriod
        '
        Me.lblOfferPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOfferPeriod.Location = New System.Drawing.Point(816, 400)
        Me.lblOfferPeriod.Name = "lblOfferPeriod"
        Me.lblOfferPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblOfferPeriod.TabIndex = 145
        Me.lblOfferPeriod.Text = "Offer Period"
        '
        'dteOfferDateTill
        '
        Me.dteOfferDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dteOfferDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteOfferDateTill.Location = New System.Drawing.Point(912, 456)
        Me.dteOfferDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteOfferDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteOfferDateTill.Name = "dteOfferDateTill"
        Me.dteOfferDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteOfferDateTill.TabIndex = 7
        '
        'dteOfferDateFrom
        '
        Me.dteOfferDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dteOfferDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteOfferDateFrom.Location = New System.Drawing.Point(816, 456)
        Me.dteOfferDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteOfferDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteOfferDateFrom.Name = "dteOfferDateFrom"
        Me.dteOfferDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteOfferDateFrom.TabIndex = 6
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(816, 416)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.TabIndex = 5
        '
        'fcbCustomerWithOffer
        '
        Me.fcbCustomerWithOffer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotAllowToAddEdit
        Me.fcbCustomerWithOffer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbCustomerWithOffer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCustomerWithOffer.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithOffer.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithOffer.Location = New System.Drawing.Point(512, 456)
        Me.fcbCustomerWithOffer.Mandatory = False
        Me.fcbCustomerWithOffer.MaxDropDownItems = 20
        Me.fcbCustomerWithOffer.MaxLength = 205
        Me.fcbCustomerWithOffer.Name = "fcbCustomerWithOffer"
        Me.fcbCustomerWithOffer.Size = New System.Drawing.Size(296, 21)
        Me.fcbCustomerWithOffer.TabIndex = 1
        Me.fcbCustomerWithOffer.ValueMember = "CustomerID"
        Me.fcbCustomerWithOffer.Word = Nothing
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(848, 568)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 11
        Me.btnReset.Text = "&Reset"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 568)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "E&xit"
        '
        'chkShowOfferExpired
        '
        Me.chkShowOfferExpired.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowOfferExpired.Location = New System.Drawing.Point(512, 568)
        Me.chkShowOfferExpired.Name = "chkShowOfferExpired"
        Me.chkShowOfferExpired.Size = New System.Drawing.Size(176, 16)
        Me.chkShowOfferExpired.TabIndex = 4
        Me.chkShowOfferExpired.Text = "Show Expired Offer"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlCustomerNameBranch})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.TabIndex = 155
        '
        'pnlCustomerNameBranch
        '
        Me.pnlCustomerNameBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlCustomerNameBranch.Width = 992
        '
        'grdProductPrice
        '
        Me.grdProductPrice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdProductPrice.CaptionText = "Product Price"
        Me.grdProductPrice.DataMember = ""
        Me.grdProductPrice.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdProductPrice.Location = New System.Drawing.Point(8, 8)
        Me.grdProductPrice.Name = "grdProductPrice"
        Me.grdProductPrice.ReadOnly = True
        Me.grdProductPrice.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn1
        Me.grdProductPrice.Size = New System.Drawing.Size(992, 384)
        Me.grdProductPrice.SortBy = EagleControlLibrary.ProductPriceGrid.eSortOrder.eSortByOfferDateProduct
        Me.grdProductPrice.TabIndex = 171
        Me.grdProductPrice.TabStop = False
        '
        'grdPriceHistory
        '
        Me.grdPriceHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPriceHistory.CaptionText = "Product Price"
        Me.grdPriceHistory.DataMember = ""
        Me.grdPriceHistory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPriceHistory.Location = New System.Drawing.Point(8, 392)
        Me.grdPriceHistory.Name = "grdPriceHistory"
        Me.grdPriceHistory.ReadOnly = True
        Me.grdPriceHistory.ShowColumn = EagleControlLibrary.ProductPriceGrid.eGridStyle.GridColumn2
        Me.grdPriceHistory.Size = New System.Drawing.Size(496, 208)
        Me.grdPriceHistory.SortBy = EagleControlLibrary.ProductPriceGrid.eSortOrder.eSortByOfferDateCustomer
        Me.grdPriceHistory.TabIndex = 172
        Me.grdPriceHistory.TabStop = False
        '
        'lblHistoryTill
        '
        Me.lblHistoryTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryTill.Location = New System.Drawing.Point(912, 520)
        Me.lblHistoryTill.Name = "lblHistoryTill"
        Me.lblHistoryTill.Size = New System.Drawing.Size(88, 16)
        Me.lblHistoryTill.TabIndex = 181
        Me.lblHistoryTill.Text = "History Till"
        '
        'lblHistoryFrom
        '
        Me.lblHistoryFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryFrom.Location = New System.Drawing.Point(816, 520)
        Me.lblHistoryFrom.Name = "lblHistoryFrom"
        Me.lblHistoryFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblHistoryFrom.TabIndex = 180
        Me.lblHistoryFrom.Text = "History From"
        '
        'lblHistoryPeriod
        '
        Me.lblHistoryPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHistoryPeriod.Location = New System.Drawing.Point(816, 480)
        Me.lblHistoryPeriod.Name = "lblHistoryPeriod"
        Me.lblHistoryPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblHistoryPeriod.TabIndex = 179
        Me.lblHistoryPeriod.Text = "History Period"
        '
        'dteHistoryTill
        '
        Me.dteHistoryTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dteHistoryTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteHistoryTill.Location = New System.Drawing.Point(912, 536)
        Me.dteHistoryTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteHistoryTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteHistoryTill.Name = "dteHistoryTill"
        Me.dteHistoryTill.Size = New System.Drawing.Size(88, 20)
        Me.dteHistoryTill.TabIndex = 10
        '
        'dteHistoryFrom
        '
        Me.dteHistoryFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dteHistoryFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteHistoryFrom.Location = New System.Drawing.Point(816, 536)
        Me.dteHistoryFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteHistoryFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteHistoryFrom.Name = "dteHistoryFrom"
        Me.dteHistoryFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteHistoryFrom.TabIndex = 9
        '
        'pcbHistory
        '
        Me.pcbHistory.AllowEdit = False
        Me.pcbHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbHistory.ForeColor = System.Drawing.Color.Blue
        Me.pcbHistory.Location = New System.Drawing.Point(816, 496)
        Me.pcbHistory.Name = "pcbHistory"
        Me.pcbHistory.Size = New System.Drawing.Size(184, 21)
        Me.pcbHistory.TabIndex = 8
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
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(512, 440)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(296, 16)
        Me.lblCustomerNameBranch.TabIndex = 182
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.Location = New System.Drawing.Point(512, 400)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(296, 16)
        Me.lblFieldName.TabIndex = 183
        Me.lblFieldName.Text = "Field"
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCategoryName.Location = New System.Drawing.Point(512, 480)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(296, 16)
        Me.lblCategoryName.TabIndex = 184
        Me.lblCategoryName.Text = "Category"
        '
        'chkAllCustomer
        '
        Me.chkAllCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAllCustomer.Location = New System.Drawing.Point(696, 568)
        Me.chkAllCustomer.Name = "chkAllCustomer"
        Me.chkAllCustomer.Size = New System.Drawing.Size(144, 16)
        Me.chkAllCustomer.TabIndex = 188
        Me.chkAllCustomer.Text = "All Customer"
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductNameNo.Location = New System.Drawing.Point(512, 520)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Size = New System.Drawing.Size(296, 16)
        Me.lblProductNameNo.TabIndex = 190
        Me.lblProductNameNo.Text = "Product"
        '
        'fcbProductNameNo
        '
        Me.fcbProductNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.AllowToEditOrAdd
        Me.fcbProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcbProductNameNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbProductNameNo.DisplayMember = "ItemNameNo"
        Me.fcbProductNameNo.ForeColor = System.Drawing.Color.Black
        Me.fcbProductNameNo.Location = New System.Drawing.Point(512, 536)
        Me.fcbProductNameNo.Mandatory = False
        Me.fcbProductNameNo.MaxDropDownItems = 20
        Me.fcbProductNameNo.MaxLength = 105
        Me.fcbProductNameNo.Name = "fcbProductNameNo"
        Me.fcbProductNameNo.Size = New System.Drawing.Size(296, 21)
        Me.fcbProductNameNo.TabIndex = 189
        Me.fcbProductNameNo.ValueMember = "ProductID"
        Me.fcbProductNameNo.Word = Nothing
        '
        'frmProductPriceQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.lblProductNameNo)
        Me.Controls.Add(Me.fcbProductNameNo)
        Me.Controls.Add(Me.chkAllCustomer)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.lblHistoryTill)
        Me.Controls.Add(Me.lblHistoryFrom)
        Me.Controls.Add(Me.lblHistoryPeriod)
        Me.Controls.Add(Me.dteHistoryTill)
        Me.Controls.Add(Me.dteHistoryFrom)
        Me.Controls.Add(Me.pcbHistory)
        Me.Controls.Add(Me.grdPriceHistory)
        Me.Controls.Add(Me.grdProductPrice)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.chkShowOfferExpired)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblOfferDateTill)
        Me.Controls.Add(Me.lblOfferDateFrom)
        Me.Controls.Add(Me.lblOfferPeriod)
        Me.Controls.Add(Me.dteOfferDateTill)
        Me.Controls.Add(Me.dteOfferDateFrom)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.fcbCustomerWithOffer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductPriceQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Price Query"
        CType(Me.pnlCustomerNameBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProductPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPriceHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
