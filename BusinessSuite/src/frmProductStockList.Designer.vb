Partial Class frmProductStockList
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
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents fcbProductNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTill As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents aynDisconProduct As RalleTro.AllYesNoComboBox
    Friend WithEvents lblDisconProduct As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents gbxProductInOut As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radProductStoreStock As System.Windows.Forms.RadioButton
    Friend WithEvents radStockStandardPrice As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radStockAveragePrice As System.Windows.Forms.RadioButton
    Friend WithEvents radProductInOut As System.Windows.Forms.RadioButton
    Friend WithEvents radProductStoreCustom As System.Windows.Forms.RadioButton
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.btnExit = New System.Windows.Forms.Button
        Me.gbxProductInOut = New System.Windows.Forms.GroupBox
        Me.lblTill = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblProductNameNo = New System.Windows.Forms.Label
        Me.fcbProductNameNo = New EagleControlLibrary.FieldComboBox
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.aynDisconProduct = New RalleTro.AllYesNoComboBox
        Me.lblDisconProduct = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radProductStoreCustom = New System.Windows.Forms.RadioButton
        Me.radProductInOut = New System.Windows.Forms.RadioButton
        Me.radProductStoreStock = New System.Windows.Forms.RadioButton
        Me.radStockStandardPrice = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radStockAveragePrice = New System.Windows.Forms.RadioButton
        Me.gbxProductInOut.SuspendLayout()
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
        Me.crvReportViewer.TabIndex = 5
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(112, 56)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "E&xit"
        '
        'gbxProductInOut
        '
        Me.gbxProductInOut.Controls.Add(Me.lblTill)
        Me.gbxProductInOut.Controls.Add(Me.lblFrom)
        Me.gbxProductInOut.Controls.Add(Me.dteDateTill)
        Me.gbxProductInOut.Controls.Add(Me.dteDateFrom)
        Me.gbxProductInOut.Controls.Add(Me.lblPeriod)
        Me.gbxProductInOut.Controls.Add(Me.lblProductNameNo)
        Me.gbxProductInOut.Controls.Add(Me.fcbProductNameNo)
        Me.gbxProductInOut.Controls.Add(Me.pcbPeriod)
        Me.gbxProductInOut.Location = New System.Drawing.Point(232, 0)
        Me.gbxProductInOut.Name = "gbxProductInOut"
        Me.gbxProductInOut.Size = New System.Drawing.Size(384, 104)
        Me.gbxProductInOut.TabIndex = 2
        Me.gbxProductInOut.TabStop = False
        Me.gbxProductInOut.Text = "Product In-Out"
        '
        'lblTill
        '
        Me.lblTill.Location = New System.Drawing.Point(288, 56)
        Me.lblTill.Name = "lblTill"
        Me.lblTill.Size = New System.Drawing.Size(80, 16)
        Me.lblTill.TabIndex = 99
        Me.lblTill.Text = "Till"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(192, 56)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(80, 16)
        Me.lblFrom.TabIndex = 98
        Me.lblFrom.Text = "From"
        '
        'dteDateTill
        '
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(288, 72)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 3
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(192, 72)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 2
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(8, 56)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(168, 16)
        Me.lblPeriod.TabIndex = 95
        Me.lblPeriod.Text = "Period"
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Location = New System.Drawing.Point(8, 16)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Size = New System.Drawing.Size(368, 16)
        Me.lblProductNameNo.TabIndex = 93
        Me.lblProductNameNo.Text = "Product"
        '
        'fcbProductNameNo
        '
        Me.fcbProductNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.None
        Me.fcbProductNameNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbProductNameNo.DisplayMember = "ItemNameNo"
        Me.fcbProductNameNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbProductNameNo.Location = New System.Drawing.Point(8, 32)
        Me.fcbProductNameNo.Mandatory = False
        Me.fcbProductNameNo.MaxDropDownItems = 20
        Me.fcbProductNameNo.MaxLength = 105
        Me.fcbProductNameNo.Name = "fcbProductNameNo"
        Me.fcbProductNameNo.Size = New System.Drawing.Size(368, 21)
        Me.fcbProductNameNo.TabIndex = 0
        Me.fcbProductNameNo.ValueMember = "ProductID"
        Me.fcbProductNameNo.Word = Nothing
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(8, 72)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(176, 21)
        Me.pcbPeriod.TabIndex = 1
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(624, 0)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(168, 16)
        Me.lblCategoryName.TabIndex = 100
        Me.lblCategoryName.Text = "Category"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(208, 16)
        Me.lblReportTitle.TabIndex = 99
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(216, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Product Stock List"
        '
        'txtReportNote
        '
        Me.txtReportNote.Location = New System.Drawing.Point(8, 56)
        Me.txtReportNote.MaxLength = 1000
        Me.txtReportNote.Multiline = True
        Me.txtReportNote.Name = "txtReportNote"
        Me.txtReportNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportNote.Size = New System.Drawing.Size(216, 44)
        Me.txtReportNote.TabIndex = 1
        Me.txtReportNote.Text = "Content subject to change without prior notice"
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.None
        Me.fcbCategoryWithProduct.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCategoryWithProduct.DisplayMember = "CategoryName"
        Me.fcbCategoryWithProduct.ForeColor = System.Drawing.Color.Blue
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(624, 16)
        Me.fcbCategoryWithProduct.Mandatory = False
        Me.fcbCategoryWithProduct.MaxDropDownItems = 20
        Me.fcbCategoryWithProduct.MaxLength = 50
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithProduct.TabIndex = 3
        Me.fcbCategoryWithProduct.ValueMember = "CategoryID"
        Me.fcbCategoryWithProduct.Word = Nothing
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(216, 16)
        Me.lblReportNote.TabIndex = 101
        Me.lblReportNote.Text = "Report Note"
        '
        'aynDisconProduct
        '
        Me.aynDisconProduct.AllowEdit = False
        Me.aynDisconProduct.ForeColor = System.Drawing.Color.Blue
        Me.aynDisconProduct.Location = New System.Drawing.Point(624, 56)
        Me.aynDisconProduct.Name = "aynDisconProduct"
        Me.aynDisconProduct.Size = New System.Drawing.Size(64, 21)
        Me.aynDisconProduct.TabIndex = 4
        '
        'lblDisconProduct
        '
        Me.lblDisconProduct.Location = New System.Drawing.Point(624, 40)
        Me.lblDisconProduct.Name = "lblDisconProduct"
        Me.lblDisconProduct.Size = New System.Drawing.Size(64, 16)
        Me.lblDisconProduct.TabIndex = 104
        Me.lblDisconProduct.Text = "Discon"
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
        Me.gbxList.Controls.Add(Me.radProductStoreCustom)
        Me.gbxList.Controls.Add(Me.radProductInOut)
        Me.gbxList.Controls.Add(Me.radProductStoreStock)
        Me.gbxList.Controls.Add(Me.radStockStandardPrice)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radStockAveragePrice)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(808, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(192, 104)
        Me.gbxList.TabIndex = 5
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radProductStoreCustom
        '
        Me.radProductStoreCustom.Location = New System.Drawing.Point(8, 80)
        Me.radProductStoreCustom.Name = "radProductStoreCustom"
        Me.radProductStoreCustom.Size = New System.Drawing.Size(104, 16)
        Me.radProductStoreCustom.TabIndex = 8
        Me.radProductStoreCustom.Text = "Custom"
        Me.radProductStoreCustom.Visible = False
        '
        'radProductInOut
        '
        Me.radProductInOut.Location = New System.Drawing.Point(8, 64)
        Me.radProductInOut.Name = "radProductInOut"
        Me.radProductInOut.Size = New System.Drawing.Size(104, 16)
        Me.radProductInOut.TabIndex = 3
        Me.radProductInOut.Text = "Product In-Out"
        '
        'radProductStoreStock
        '
        Me.radProductStoreStock.Location = New System.Drawing.Point(8, 48)
        Me.radProductStoreStock.Name = "radProductStoreStock"
        Me.radProductStoreStock.Size = New System.Drawing.Size(104, 16)
        Me.radProductStoreStock.TabIndex = 2
        Me.radProductStoreStock.Text = "Stock Quantity"
        '
        'radStockStandardPrice
        '
        Me.radStockStandardPrice.Location = New System.Drawing.Point(8, 32)
        Me.radStockStandardPrice.Name = "radStockStandardPrice"
        Me.radStockStandardPrice.Size = New System.Drawing.Size(104, 16)
        Me.radStockStandardPrice.TabIndex = 1
        Me.radStockStandardPrice.Text = "Standard Price"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(112, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 4
        Me.btnPreview.Text = "Pre&view"
        '
        'radStockAveragePrice
        '
        Me.radStockAveragePrice.Checked = True
        Me.radStockAveragePrice.Location = New System.Drawing.Point(8, 16)
        Me.radStockAveragePrice.Name = "radStockAveragePrice"
        Me.radStockAveragePrice.Size = New System.Drawing.Size(104, 16)
        Me.radStockAveragePrice.TabIndex = 0
        Me.radStockAveragePrice.TabStop = True
        Me.radStockAveragePrice.Text = "Average Price"
        '
        'frmProductStockList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblDisconProduct)
        Me.Controls.Add(Me.aynDisconProduct)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.gbxProductInOut)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmProductStockList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Stock List"
        Me.gbxProductInOut.ResumeLayout(False)
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
