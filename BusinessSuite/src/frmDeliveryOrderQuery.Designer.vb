<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeliveryOrderQuery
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

    Friend WithEvents grdDeliveryOrder As EagleControlLibrary.DeliveryOrderGrid
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithCustomer As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents fcbOrderNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithProduct As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCustomerNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbCustomerWithDelivery As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDeliveryNo As System.Windows.Forms.Label
    Friend WithEvents fcbDeliveryNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkOrderClear As System.Windows.Forms.CheckBox
    Friend WithEvents lblProductNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbProductNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDeliveryPeriod As System.Windows.Forms.Label
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents lblDeliveryDateFrom As System.Windows.Forms.Label
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDeliveryDateTill As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAllCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlCustomerNameBranch As System.Windows.Forms.StatusBarPanel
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
        Me.grdDeliveryOrder = New EagleControlLibrary.DeliveryOrderGrid
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithCustomer = New EagleControlLibrary.FieldComboBox
        Me.lblOrderNo = New System.Windows.Forms.Label
        Me.fcbOrderNo = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithProduct = New EagleControlLibrary.FieldComboBox
        Me.lblCustomerNameBranch = New System.Windows.Forms.Label
        Me.fcbCustomerWithDelivery = New EagleControlLibrary.FieldComboBox
        Me.lblDeliveryNo = New System.Windows.Forms.Label
        Me.fcbDeliveryNo = New EagleControlLibrary.FieldComboBox
        Me.chkOrderClear = New System.Windows.Forms.CheckBox
        Me.lblProductNameNo = New System.Windows.Forms.Label
        Me.fcbProductNameNo = New EagleControlLibrary.FieldComboBox
        Me.lblDeliveryPeriod = New System.Windows.Forms.Label
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.lblDeliveryDateFrom = New System.Windows.Forms.Label
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblDeliveryDateTill = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.chkAllCustomer = New System.Windows.Forms.CheckBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlCustomerNameBranch = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdDeliveryOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCustomerNameBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdDeliveryOrder
        '
        Me.grdDeliveryOrder.DataMember = ""
        Me.grdDeliveryOrder.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDeliveryOrder.ReadOnly = True
        Me.grdDeliveryOrder.TabStop = False
        Me.grdDeliveryOrder.Location = New System.Drawing.Point(8, 8)
        Me.grdDeliveryOrder.Size = New System.Drawing.Size(992, 456)
        Me.grdDeliveryOrder.Name = "grdDeliveryOrder"
        Me.grdDeliveryOrder.TabIndex = 0
        Me.grdDeliveryOrder.CaptionText = "Delivery Order"
        Me.grdDeliveryOrder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 472)
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Text = "Field"
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbFieldWithCustomer
        '
        Me.fcbFieldWithCustomer.Location = New System.Drawing.Point(8, 488)
        Me.fcbFieldWithCustomer.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithCustomer.Name = "fcbFieldWithCustomer"
        Me.fcbFieldWithCustomer.TabIndex = 1
        Me.fcbFieldWithCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithCustomer.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblOrderNo
        '
        Me.lblOrderNo.Location = New System.Drawing.Point(8, 512)
        Me.lblOrderNo.Size = New System.Drawing.Size(176, 16)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Text = "Order No"
        Me.lblOrderNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbOrderNo
        '
        Me.fcbOrderNo.Location = New System.Drawing.Point(8, 528)
        Me.fcbOrderNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbOrderNo.Name = "fcbOrderNo"
        Me.fcbOrderNo.TabIndex = 2
        Me.fcbOrderNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbOrderNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 552)
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Text = "Category"
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbCategoryWithProduct
        '
        Me.fcbCategoryWithProduct.Location = New System.Drawing.Point(8, 568)
        Me.fcbCategoryWithProduct.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithProduct.Name = "fcbCategoryWithProduct"
        Me.fcbCategoryWithProduct.TabIndex = 3
        Me.fcbCategoryWithProduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithProduct.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblCustomerNameBranch
        '
        Me.lblCustomerNameBranch.Location = New System.Drawing.Point(192, 472)
        Me.lblCustomerNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblCustomerNameBranch.Name = "lblCustomerNameBranch"
        Me.lblCustomerNameBranch.Text = "Customer"
        Me.lblCustomerNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbCustomerWithDelivery
        '
        Me.fcbCustomerWithDelivery.Location = New System.Drawing.Point(192, 488)
        Me.fcbCustomerWithDelivery.Size = New System.Drawing.Size(312, 21)
        Me.fcbCustomerWithDelivery.Name = "fcbCustomerWithDelivery"
        Me.fcbCustomerWithDelivery.TabIndex = 4
        Me.fcbCustomerWithDelivery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCustomerWithDelivery.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblDeliveryNo
        '
        Me.lblDeliveryNo.Location = New System.Drawing.Point(328, 512)
        Me.lblDeliveryNo.Size = New System.Drawing.Size(176, 16)
        Me.lblDeliveryNo.Name = "lblDeliveryNo"
        Me.lblDeliveryNo.Text = "DO No"
        Me.lblDeliveryNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbDeliveryNo
        '
        Me.fcbDeliveryNo.Location = New System.Drawing.Point(328, 528)
        Me.fcbDeliveryNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbDeliveryNo.Name = "fcbDeliveryNo"
        Me.fcbDeliveryNo.TabIndex = 5
        Me.fcbDeliveryNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbDeliveryNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'chkOrderClear
        '
        Me.chkOrderClear.Location = New System.Drawing.Point(192, 528)
        Me.chkOrderClear.Size = New System.Drawing.Size(128, 16)
        Me.chkOrderClear.Name = "chkOrderClear"
        Me.chkOrderClear.TabIndex = 6
        Me.chkOrderClear.Text = "Order Cleared"
        Me.chkOrderClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblProductNameNo
        '
        Me.lblProductNameNo.Location = New System.Drawing.Point(192, 552)
        Me.lblProductNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblProductNameNo.Name = "lblProductNameNo"
        Me.lblProductNameNo.Text = "Product"
        Me.lblProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbProductNameNo
        '
        Me.fcbProductNameNo.Location = New System.Drawing.Point(192, 568)
        Me.fcbProductNameNo.Size = New System.Drawing.Size(312, 21)
        Me.fcbProductNameNo.Name = "fcbProductNameNo"
        Me.fcbProductNameNo.TabIndex = 7
        Me.fcbProductNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbProductNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        '
        'lblDeliveryPeriod
        '
        Me.lblDeliveryPeriod.Location = New System.Drawing.Point(512, 472)
        Me.lblDeliveryPeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblDeliveryPeriod.Name = "lblDeliveryPeriod"
        Me.lblDeliveryPeriod.Text = "DO Period"
        Me.lblDeliveryPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'pcbPeriod
        '
        Me.pcbPeriod.Location = New System.Drawing.Point(512, 488)
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.TabIndex = 8
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblDeliveryDateFrom
        '
        Me.lblDeliveryDateFrom.Location = New System.Drawing.Point(512, 512)
        Me.lblDeliveryDateFrom.Size = New System.Drawing.Size(96, 16)
        Me.lblDeliveryDateFrom.Name = "lblDeliveryDateFrom"
        Me.lblDeliveryDateFrom.Text = "DO Date From"
        Me.lblDeliveryDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'dteDateFrom
        '
        Me.dteDateFrom.Location = New System.Drawing.Point(512, 528)
        Me.dteDateFrom.Size = New System.Drawing.Size(88, 20)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.TabIndex = 9
        Me.dteDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblDeliveryDateTill
        '
        Me.lblDeliveryDateTill.Location = New System.Drawing.Point(608, 512)
        Me.lblDeliveryDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblDeliveryDateTill.Name = "lblDeliveryDateTill"
        Me.lblDeliveryDateTill.Text = "DO Date Till"
        Me.lblDeliveryDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'dteDateTill
        '
        Me.dteDateTill.Location = New System.Drawing.Point(608, 528)
        Me.dteDateTill.Size = New System.Drawing.Size(88, 20)
        Me.dteDateTill.Name = "dteDateTill"
        Me.dteDateTill.TabIndex = 10
        Me.dteDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dteDateTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'chkAllCustomer
        '
        Me.chkAllCustomer.Location = New System.Drawing.Point(512, 568)
        Me.chkAllCustomer.Size = New System.Drawing.Size(144, 16)
        Me.chkAllCustomer.Name = "chkAllCustomer"
        Me.chkAllCustomer.TabIndex = 11
        Me.chkAllCustomer.Text = "All Customer"
        Me.chkAllCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(848, 568)
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.TabIndex = 12
        Me.btnReset.Text = "&Reset"
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(928, 568)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "E&xit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'barInfo
        '
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlCustomerNameBranch})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.TabIndex = 14
        '
        'pnlCustomerNameBranch
        '
        Me.pnlCustomerNameBranch.Name = "pnlCustomerNameBranch"
        Me.pnlCustomerNameBranch.Text = "Customer"
        Me.pnlCustomerNameBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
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
        'frmDeliveryOrderQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdDeliveryOrder)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.fcbFieldWithCustomer)
        Me.Controls.Add(Me.lblOrderNo)
        Me.Controls.Add(Me.fcbOrderNo)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithProduct)
        Me.Controls.Add(Me.lblCustomerNameBranch)
        Me.Controls.Add(Me.fcbCustomerWithDelivery)
        Me.Controls.Add(Me.lblDeliveryNo)
        Me.Controls.Add(Me.fcbDeliveryNo)
        Me.Controls.Add(Me.chkOrderClear)
        Me.Controls.Add(Me.lblProductNameNo)
        Me.Controls.Add(Me.fcbProductNameNo)
        Me.Controls.Add(Me.lblDeliveryPeriod)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.lblDeliveryDateFrom)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.lblDeliveryDateTill)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.chkAllCustomer)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.Name = "frmDeliveryOrderQuery"
        Me.Text = "Delivery Order Query"
        CType(Me.grdDeliveryOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCustomerNameBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
