Partial Class frmDeliveryOrderList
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.crvReportViewer = New RalleTro.ReportViewer
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.lblReportTitle = New System.Windows.Forms.Label
        Me.txtReportTitle = New System.Windows.Forms.TextBox
        Me.txtReportNote = New System.Windows.Forms.TextBox
        Me.lblTill = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label
        Me.fcbCustomerWithDelivery = New EagleControlLibrary.FieldComboBox
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.aynInvoiceDone = New RalleTro.AllYesNoComboBox
        Me.lblInvoiceDone = New System.Windows.Forms.Label
        Me.fcbProductNameNo = New EagleControlLibrary.FieldComboBox
        Me.lblProductNameNo = New System.Windows.Forms.Label
        Me.lblReportNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxList = New System.Windows.Forms.GroupBox
        Me.radDeliveryCustom = New System.Windows.Forms.RadioButton
        Me.radDeliveryByProduct = New System.Windows.Forms.RadioButton
        Me.btnPreview = New System.Windows.Forms.Button
        Me.radDeliveryByCustomer = New System.Windows.Forms.RadioButton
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
        Me.crvReportViewer.TabIndex = 0
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Apply1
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
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(232, 40)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.TabIndex = 115
        Me.lblCategoryName.Text = "Category"
        '
        'lblReportTitle
        '
        Me.lblReportTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblReportTitle.Name = "lblReportTitle"
        Me.lblReportTitle.Size = New System.Drawing.Size(208, 16)
        Me.lblReportTitle.TabIndex = 114
        Me.lblReportTitle.Text = "Report Title"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(8, 16)
        Me.txtReportTitle.MaxLength = 100
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(216, 20)
        Me.txtReportTitle.TabIndex = 0
        Me.txtReportTitle.Text = "Delivery Order List"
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
        'lblTill
        '
        Me.lblTill.Location = New System.Drawing.Point(512, 80)
        Me.lblTill.Name = "lblTill"
        Me.lblTill.Size = New System.Drawing.Size(88, 16)
        Me.lblTill.TabIndex = 124
        Me.lblTill.Text = "Till"
        '
        'lblFrom
        '
        Me.lblFrom.Location = New System.Drawing.Point(416, 80)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(88, 16)
        Me.lblFrom.TabIndex = 123
        Me.lblFrom.Text = "From"
        '
        'dteDateTill
        '
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateTill.Location = New System.Drawing.Point(512, 96)
        Me.dteDateTill.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateTill.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.TabIndex = 8
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dteDateFrom.Location = New System.Drawing.Point(416, 96)
        Me.dteDateFrom.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dteDateFrom.MinDate = New Date(1920, 1, 1, 0, 0, 0, 0)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.TabIndex = 7
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(232, 80)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(176, 16)
        Me.lblPeriod.TabIndex = 120
        Me.lblPeriod.Text = "Period"
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(416, 0)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCustomerNameBranch.TabIndex = 118
        Me.lblCustomerNameBranch.Text = "Customer"
        '
        'fcbCustomerWithDelivery
        '
        Me.fcbCustomerWithDelivery.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Apply1
        Me.fcbCustomerWithDelivery.BackColor = System.Drawing.SystemColors.Window
        Me.fcbCustomerWithDelivery.DisplayMember = "CompanyNameBranch"
        Me.fcbCustomerWithDelivery.ForeColor = System.Drawing.Color.Blue
        Me.fcbCustomerWithDelivery.Location = New System.Drawing.Point(416, 16)
        Me.fcbCustomerWithDelivery.Mandatory = False
        Me.fcbCustomerWithDelivery.MaxDropDownItems = 20
        Me.fcbCustomerWithDelivery.MaxLength = 205
        Me.fcbCustomerWithDelivery.Name = "fcbCustomerWithDelivery"
        Me.fcbCustomerWithDelivery.Size = New System.Drawing.Size(312, 21)
        Me.fcbCustomerWithDelivery.TabIndex = 3
        Me.fcbCustomerWithDelivery.ValueMember = "CustomerID"
        Me.fcbCustomerWithDelivery.Word = Nothing
        '
        'pcbPeriod
        '
        Me.pcbPeriod.AllowEdit = False
        Me.pcbPeriod.ForeColor = System.Drawing.Color.Blue
        Me.pcbPeriod.Location = New System.Drawing.Point(232, 96)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.Size = New System.Drawing.Size(176, 21)
        Me.pcbPeriod.TabIndex = 6
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Apply1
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
        Me.lblFieldName.TabIndex = 125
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
        'aynInvoiceDone
        '
        Me.aynInvoiceDone.AllowEdit = False
        Me.aynInvoiceDone.ForeColor = System.Drawing.Color.Blue
        Me.aynInvoiceDone.Location = New System.Drawing.Point(608, 96)
        Me.aynInvoiceDone.Name = "aynInvoiceDone"
        Me.aynInvoiceDone.Size = New System.Drawing.Size(64, 21)
        Me.aynInvoiceDone.TabIndex = 9
        '
        'lblInvoiceDone
        '
        Me.lblInvoiceDone.Location = New System.Drawing.Point(608, 80)
        Me.lblInvoiceDone.Name = "lblInvoiceDone"
        Me.lblInvoiceDone.Size = New System.Drawing.Size(56, 16)
        Me.lblInvoiceDone.TabIndex = 131
        Me.lblInvoiceDone.Text = "Invoiced"
        '
        'fcbProductNameNo
        '
        Me.fcbProductNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Apply1
        Me.fcbProductNameNo.BackColor = System.Drawing.SystemColors.Window
        Me.fcbProductNameNo.DisplayMember = "ItemNameNo"
        Me.fcbProductNameNo.ForeColor = System.Drawing.Color.Blue
        Me.fcbProductNameNo.Location = New System.Drawing.Point(416, 56)
        Me.fcbProductNameNo.Mandatory = False
        Me.fcbProductNameNo.MaxDropDownItems = 20
        Me.fcbProductNameNo.MaxLength = 105
        Me.fcbProductNameNo.Name = "fcbProductNameNo"
        Me.fcbProductNameNo.Size = New System.Drawing.Size(312, 21)
        Me.fcbProductNameNo.TabIndex = 5
        Me.fcbProductNameNo.ValueMember = "ProductID"
        Me.fcbProductNameNo.Word = Nothing
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Location = New System.Drawing.Point(416, 40)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblProductNameNo.TabIndex = 133
        Me.lblProductNameNo.Text = "Product"
        '
        'lblReportNote
        '
        Me.lblReportNote.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNote.Name = "lblReportNote"
        Me.lblReportNote.Size = New System.Drawing.Size(208, 16)
        Me.lblReportNote.TabIndex = 134
        Me.lblReportNote.Text = "Report Note"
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
        Me.gbxList.Controls.Add(Me.radDeliveryCustom)
        Me.gbxList.Controls.Add(Me.radDeliveryByProduct)
        Me.gbxList.Controls.Add(Me.btnPreview)
        Me.gbxList.Controls.Add(Me.radDeliveryByCustomer)
        Me.gbxList.Controls.Add(Me.btnExit)
        Me.gbxList.Location = New System.Drawing.Point(808, 0)
        Me.gbxList.Name = "gbxList"
        Me.gbxList.Size = New System.Drawing.Size(192, 80)
        Me.gbxList.TabIndex = 10
        Me.gbxList.TabStop = False
        Me.gbxList.Text = "List"
        '
        'radDeliveryCustom
        '
        Me.radDeliveryCustom.Location = New System.Drawing.Point(8, 48)
        Me.radDeliveryCustom.Name = "radDeliveryCustom"
        Me.radDeliveryCustom.Size = New System.Drawing.Size(104, 16)
        Me.radDeliveryCustom.TabIndex = 8
        Me.radDeliveryCustom.Text = "Custom"
        Me.radDeliveryCustom.Visible = False
        '
        'radDeliveryByProduct
        '
        Me.radDeliveryByProduct.Location = New System.Drawing.Point(8, 32)
        Me.radDeliveryByProduct.Name = "radDeliveryByProduct"
        Me.radDeliveryByProduct.Size = New System.Drawing.Size(104, 16)
        Me.radDeliveryByProduct.TabIndex = 1
        Me.radDeliveryByProduct.Text = "By Product"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(112, 16)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 24)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Pre&view"
        '
        'radDeliveryByCustomer
        '
        Me.radDeliveryByCustomer.Checked = True
        Me.radDeliveryByCustomer.Location = New System.Drawing.Point(8, 16)
        Me.radDeliveryByCustomer.Name = "radDeliveryByCustomer"
        Me.radDeliveryByCustomer.Size = New System.Drawing.Size(104, 16)
        Me.radDeliveryByCustomer.TabIndex = 0
        Me.radDeliveryByCustomer.TabStop = True
        Me.radDeliveryByCustomer.Text = "By Customer"
        '
        'frmDeliveryOrderList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.gbxList)
        Me.Controls.Add(Me.lblReportNote)
        Me.Controls.Add(Me.lblProductNameNo)
        Me.Controls.Add(Me.fcbProductNameNo)
        Me.Controls.Add(Me.lblInvoiceDone)
        Me.Controls.Add(Me.aynInvoiceDone)
        Me.Controls.Add(Me.lblTill)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.fcbCustomerWithDelivery)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.lblReportTitle)
        Me.Controls.Add(Me.txtReportTitle)
        Me.Controls.Add(Me.txtReportNote)
        Me.Controls.Add(Me.crvReportViewer)
        Me.MinimumSize = New System.Drawing.Size(1016, 649)
        Me.Name = "frmDeliveryOrderList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery Order List"
        Me.gbxList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents lblReportTitle As System.Windows.Forms.Label
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTill As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents fcbProductNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReportNote As System.Windows.Forms.Label
    Friend WithEvents txtReportNote As System.Windows.Forms.TextBox
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents aynInvoiceDone As RalleTro.AllYesNoComboBox
    Friend WithEvents lblInvoiceDone As System.Windows.Forms.Label
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxList As System.Windows.Forms.GroupBox
    Friend WithEvents radDeliveryByProduct As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents radDeliveryByCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents radDeliveryCustom As System.Windows.Forms.RadioButton
    Friend WithEvents fcbCustomerWithDelivery As EagleControlLibrary.FieldComboBox
End Class
