Partial Class frmProductPriceList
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

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbCustomerWithOffer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPriceAsAt As System.Windows.Forms.Label
    Friend WithEvents dtePriceAsAt As System.Windows.Forms.DateTimePicker
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radPriceByCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radPriceByCategory As System.Windows.Forms.RadioButton
    Friend WithEvents chkStandardPrice As System.Windows.Forms.CheckBox
    Friend WithEvents radPriceCustom As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label
        Me.fcbCustomerWithOffer = New EagleControlLibrary.FieldComboBox
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.lblPriceAsAt = New System.Windows.Forms.Label
        Me.dtePriceAsAt = New System.Windows.Forms.DateTimePicker
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radPriceCustom = New System.Windows.Forms.RadioButton
        Me.radPriceByCustomer = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radPriceByCategory = New System.Windows.Forms.RadioButton
        Me.chkStandardPrice = New System.Windows.Forms.CheckBox
        Me.gbxList.SuspendLayout()
        Me.SuspendLayout()
        '
        'crvReportViewer
        '
        Me.crvReportViewer.ActiveViewIndex = -1
        Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReportViewer.DockPadding.Top = 104
        Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.crvReportViewer.Name = "crvReportViewer"
        Me.crvReportViewer.ReportSource = Nothing
        Me.crvReportViewer.ShowCloseButton = False
        Me.crvReportViewer.ShowGotoPageButton = False
        Me.crvReportViewer.ShowGroupTreeButton = False
        Me.crvReportViewer.ShowRefreshButton = False
        Me.crvReportViewer.Size = New System.Drawing.Size(1008, 622)
        Me.crvReportViewer.TabIndex = 1
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(232, 40)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.TabIndex = 97
        Me.lblCategoryName.Text = "Category"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(232, 56)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithProduct.TabIndex = 4
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(216, 16)
        Me.lblReportTitle.TabIndex = 95
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(216, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Product Price List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.Size = New System.Drawing.Size(216, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(416, 0)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCustomerNameBranch.TabIndex = 111
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'fcbCustomerWithOffer
        '
        Me.fcbCustomerWithOffer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbCustomerWithOffer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCustomerWithOffer.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithOffer.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithOffer.Location = New System.Drawing.Point(416, 16)
        Me.fcbCustomerWithOffer.Mandatory = False
        Me.fcbCustomerWithOffer.MaxDropDownItems = 20
        Me.fcbCustomerWithOffer.MaxLength = 205
        Me.fcbCustomerWithOffer.Name = "fcbCustomerWithOffer"
        Me.fcbCustomerWithOffer.Size = New System.Drawing.Size(312, 21)
        Me.fcbCustomerWithOffer.TabIndex = 3
        Me.fcbCustomerWithOffer.ValueMember = "CustomerID"
        Me.fcbCustomerWithOffer.Word = Nothing
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbFieldWithCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.fcbFieldWithCustomer.DisplayMember = "FieldName"
        Me.fcbFieldWithCustomer.ForeColor = System.Drawing.Color.Blue
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(232, 16)
        Me.fcbFieldWithCustomer.Mandatory = False
        Me.fcbFieldWithCustomer.MaxDropDownItems = 20
        Me.fcbFieldWithCustomer.MaxLength = 50
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithCustomer.TabIndex = 2
        Me.fcbFieldWithCustomer.ValueMember = "FieldID"
        Me.fcbFieldWithCustomer.Word = Nothing
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(232, 0)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.TabIndex = 112
        Me.lblFieldName.Text = "Field"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(112, 48)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(216, 16)
        Me.lblReportNote.TabIndex = 118
        Me.lblReportNote.Text = "Report Note"
        '
        'lblPriceAsAt
        '
        Me.lblPriceAsAt.Location = New System.Drawing.Point(416, 40)
        Me.lblPriceAsAt.Name = "lblPriceAsAt"
        Me.lblPriceAsAt.Size = New System.Drawing.Size(88, 16)
        Me.lblPriceAsAt.TabIndex = 164
        Me.lblPriceAsAt.Text = "Price as at"
        '
        'dtePriceAsAt
        '
        Me.dtePriceAsAt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtePriceAsAt.Location = New System.Drawing.Point(416, 56)
        Me.dtePriceAsAt.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dtePriceAsAt.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dtePriceAsAt.Name = "dtePriceAsAt"
        Me.dtePriceAsAt.Size = New System.Drawing.Size(88, 20)
        Me.dtePriceAsAt.TabIndex = 5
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
        'gbxList
        '
        Me.gbxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxList.Controls.Add(Me.radPriceCustom)
        Me.gbxList.Controls.Add(Me.radPriceByCustomer)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radPriceByCategory)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(808, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(192, 80)
        Me.gbxList.TabIndex = 7
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radPriceCustom
        '
        Me.radPriceCustom.Location = New System.Drawing.Point(8, 48)
        Me.radPriceCustom.Name = "radPriceCustom"
        Me.radPriceCustom.Size = New System.Drawing.Size(104, 16)
        Me.radPriceCustom.TabIndex = 6
        Me.radPriceCustom.Text = "Custom"
        Me.radPriceCustom.Visible = False
        '
        'radPriceByCustomer
        '
        Me.radPriceByCustomer.Location = New System.Drawing.Point(8, 32)
        Me.radPriceByCustomer.Name = "radPriceByCustomer"
        Me.radPriceByCustomer.Size = New System.Drawing.Size(104, 16)
        Me.radPriceByCustomer.TabIndex = 1
        Me.radPriceByCustomer.Text = "By Customer"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(112, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Pre&view"
        '
        'radPriceByCategory
        '
        Me.radPriceByCategory.Checked = True
        Me.radPriceByCategory.Location = New System.Drawing.Point(8, 16)
        Me.radPriceByCategory.Name = "radPriceByCategory"
        Me.radPriceByCategory.Size = New System.Drawing.Size(104, 16)
        Me.radPriceByCategory.TabIndex = 0
        Me.radPriceByCategory.TabStop = True
        Me.radPriceByCategory.Text = "By Category"
        '
        'chkStandardPrice
        '
        Me.chkStandardPrice.Location = New System.Drawing.Point(624, 56)
        Me.chkStandardPrice.Name = "chkStandardPrice"
        Me.chkStandardPrice.Size = New System.Drawing.Size(104, 16)
        Me.chkStandardPrice.TabIndex = 6
        Me.chkStandardPrice.Text = "Standard Price"
        '
        'frmProductPriceList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.chkStandardPrice)
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblPriceAsAt)
        Me.Controls.Add(Me.dtePriceAsAt)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCustomerWithOffer)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductPriceList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Price List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
