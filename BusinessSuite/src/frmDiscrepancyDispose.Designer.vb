<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscrepancyDispose
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdDiscrepancy = New EagleControlLibrary.MaterialReceiveGrid
        Me.grdDispose = New System.Windows.Forms.DataGrid
        Me.gbxDispose = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithDiscrepancy = New EagleControlLibrary.FieldComboBox
        Me.lblDisposeNo = New System.Windows.Forms.Label
        Me.cboDisposeNo = New System.Windows.Forms.ComboBox
        Me.lblDisposeDate = New System.Windows.Forms.Label
        Me.dteDisposeDate = New System.Windows.Forms.DateTimePicker
        Me.lblDisposeRemark = New System.Windows.Forms.Label
        Me.txtDisposeRemark = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbxDisposeItem = New System.Windows.Forms.GroupBox
        Me.lblWarehouseDate = New System.Windows.Forms.Label
        Me.dteWarehouseDate = New System.Windows.Forms.DateTimePicker
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlStock = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxDispose.SuspendLayout()
        Me.gbxDisposeItem.SuspendLayout()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDispose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdDiscrepancy
        '
        Me.grdDiscrepancy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        Me.grdDiscrepancy.SortBy = EagleControlLibrary.MaterialReceiveGrid.eSortOrder.ReceiveID
        Me.grdDiscrepancy.TabStop = False
        Me.grdDiscrepancy.Location = New System.Drawing.Point(0, 0)
        Me.grdDiscrepancy.Name = "grdDiscrepancy"
        Me.grdDiscrepancy.Size = New System.Drawing.Size(664, 270)
        Me.grdDiscrepancy.TabIndex = 0
        Me.grdDiscrepancy.DataMember = ""
        Me.grdDiscrepancy.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDiscrepancy.ReadOnly = True
        Me.grdDiscrepancy.CaptionText = "Discrepancy Item To Dispose"
        '
        'grdDispose
        '
        Me.grdDispose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdDispose.TabStop = False
        Me.grdDispose.Location = New System.Drawing.Point(0, 272)
        Me.grdDispose.Name = "grdDispose"
        Me.grdDispose.Size = New System.Drawing.Size(664, 264)
        Me.grdDispose.TabIndex = 1
        Me.grdDispose.DataMember = ""
        Me.grdDispose.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDispose.ReadOnly = True
        Me.grdDispose.CaptionText = "Dispose Item"
        '
        'gbxDispose
        '
        Me.gbxDispose.Controls.Add(Me.lblFieldName)
        Me.gbxDispose.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxDispose.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxDispose.Controls.Add(Me.fcbSupplierWithDiscrepancy)
        Me.gbxDispose.Controls.Add(Me.lblDisposeNo)
        Me.gbxDispose.Controls.Add(Me.cboDisposeNo)
        Me.gbxDispose.Controls.Add(Me.lblDisposeDate)
        Me.gbxDispose.Controls.Add(Me.dteDisposeDate)
        Me.gbxDispose.Controls.Add(Me.lblDisposeRemark)
        Me.gbxDispose.Controls.Add(Me.txtDisposeRemark)
        Me.gbxDispose.Controls.Add(Me.btnNext)
        Me.gbxDispose.Controls.Add(Me.btnNew)
        Me.gbxDispose.Controls.Add(Me.btnUpdate)
        Me.gbxDispose.Controls.Add(Me.btnRemove)
        Me.gbxDispose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDispose.Location = New System.Drawing.Point(672, 0)
        Me.gbxDispose.Name = "gbxDispose"
        Me.gbxDispose.Size = New System.Drawing.Size(328, 232)
        Me.gbxDispose.TabIndex = 2
        Me.gbxDispose.TabStop = False
        Me.gbxDispose.Text = "Discrepancy Dispose"
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 20)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(96, 20)
        Me.lblFieldName.TabIndex = 0
        Me.lblFieldName.Text = "Field"
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.BackColor = System.Drawing.Color.White
        Me.fcbFieldWithSupplier.MaxDropDownItems = 20
        Me.fcbFieldWithSupplier.Word = Nothing
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(104, 18)
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(216, 21)
        Me.fcbFieldWithSupplier.TabIndex = 1
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(8, 44)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(96, 20)
        Me.lblSupplierNameBranch.TabIndex = 2
        Me.lblSupplierNameBranch.Text = "Supplier"
        '
        'fcbSupplierWithDiscrepancy
        '
        Me.fcbSupplierWithDiscrepancy.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSupplierWithDiscrepancy.MaxDropDownItems = 20
        Me.fcbSupplierWithDiscrepancy.Word = Nothing
        Me.fcbSupplierWithDiscrepancy.Location = New System.Drawing.Point(104, 42)
        Me.fcbSupplierWithDiscrepancy.Name = "fcbSupplierWithDiscrepancy"
        Me.fcbSupplierWithDiscrepancy.Size = New System.Drawing.Size(216, 21)
        Me.fcbSupplierWithDiscrepancy.TabIndex = 3
        '
        'lblDisposeNo
        '
        Me.lblDisposeNo.Location = New System.Drawing.Point(8, 68)
        Me.lblDisposeNo.Name = "lblDisposeNo"
        Me.lblDisposeNo.Size = New System.Drawing.Size(96, 20)
        Me.lblDisposeNo.TabIndex = 4
        Me.lblDisposeNo.Text = "Dispose No"
        '
        'cboDisposeNo
        '
        Me.cboDisposeNo.BackColor = System.Drawing.Color.LightYellow
        Me.cboDisposeNo.MaxDropDownItems = 20
        Me.cboDisposeNo.Location = New System.Drawing.Point(104, 66)
        Me.cboDisposeNo.Name = "cboDisposeNo"
        Me.cboDisposeNo.Size = New System.Drawing.Size(216, 21)
        Me.cboDisposeNo.TabIndex = 5
        Me.cboDisposeNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDisposeDate
        '
        Me.lblDisposeDate.Location = New System.Drawing.Point(8, 92)
        Me.lblDisposeDate.Name = "lblDisposeDate"
        Me.lblDisposeDate.Size = New System.Drawing.Size(96, 20)
        Me.lblDisposeDate.TabIndex = 6
        Me.lblDisposeDate.Text = "Date"
        '
        'dteDisposeDate
        '
        Me.dteDisposeDate.Location = New System.Drawing.Point(104, 90)
        Me.dteDisposeDate.Name = "dteDisposeDate"
        Me.dteDisposeDate.Size = New System.Drawing.Size(120, 20)
        Me.dteDisposeDate.TabIndex = 7
        Me.dteDisposeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblDisposeRemark
        '
        Me.lblDisposeRemark.Location = New System.Drawing.Point(8, 116)
        Me.lblDisposeRemark.Name = "lblDisposeRemark"
        Me.lblDisposeRemark.Size = New System.Drawing.Size(96, 20)
        Me.lblDisposeRemark.TabIndex = 8
        Me.lblDisposeRemark.Text = "Remark"
        '
        'txtDisposeRemark
        '
        Me.txtDisposeRemark.Multiline = True
        Me.txtDisposeRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisposeRemark.Location = New System.Drawing.Point(104, 114)
        Me.txtDisposeRemark.Name = "txtDisposeRemark"
        Me.txtDisposeRemark.Size = New System.Drawing.Size(216, 72)
        Me.txtDisposeRemark.TabIndex = 9
        Me.txtDisposeRemark.Text = ""
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(8, 196)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = "&Next"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(88, 196)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(72, 24)
        Me.btnNew.TabIndex = 11
        Me.btnNew.Text = "Ne&w"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(168, 196)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(72, 24)
        Me.btnUpdate.TabIndex = 12
        Me.btnUpdate.Text = "&Update"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(248, 196)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 24)
        Me.btnRemove.TabIndex = 13
        Me.btnRemove.Text = "Re&move"
        '
        'gbxDisposeItem
        '
        Me.gbxDisposeItem.Controls.Add(Me.lblWarehouseDate)
        Me.gbxDisposeItem.Controls.Add(Me.dteWarehouseDate)
        Me.gbxDisposeItem.Controls.Add(Me.btnAdd)
        Me.gbxDisposeItem.Controls.Add(Me.btnDelete)
        Me.gbxDisposeItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDisposeItem.Location = New System.Drawing.Point(672, 236)
        Me.gbxDisposeItem.Name = "gbxDisposeItem"
        Me.gbxDisposeItem.Size = New System.Drawing.Size(328, 88)
        Me.gbxDisposeItem.TabIndex = 3
        Me.gbxDisposeItem.TabStop = False
        Me.gbxDisposeItem.Text = "Dispose Item"
        '
        'lblWarehouseDate
        '
        Me.lblWarehouseDate.Location = New System.Drawing.Point(8, 20)
        Me.lblWarehouseDate.Name = "lblWarehouseDate"
        Me.lblWarehouseDate.Size = New System.Drawing.Size(96, 20)
        Me.lblWarehouseDate.TabIndex = 0
        Me.lblWarehouseDate.Text = "Stock Date"
        '
        'dteWarehouseDate
        '
        Me.dteWarehouseDate.Location = New System.Drawing.Point(104, 18)
        Me.dteWarehouseDate.Name = "dteWarehouseDate"
        Me.dteWarehouseDate.Size = New System.Drawing.Size(120, 20)
        Me.dteWarehouseDate.TabIndex = 1
        Me.dteWarehouseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(168, 52)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 52)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(928, 508)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 538)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlStock, Me.pnlUnit})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1000, 22)
        Me.barInfo.Text = "Info"
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlMaterialNameNo.Width = 10
        '
        'pnlStock
        '
        Me.pnlStock.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStock.Width = 10
        '
        'pnlUnit
        '
        Me.pnlUnit.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlUnit.Width = 10
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
        Me.cmnChangeLabel.Index = 0
        Me.cmnChangeLabel.Text = "Change Label"
        Me.cmnHelp.Index = 1
        Me.cmnHelp.Text = "Help"
        '
        'frmDiscrepancyDispose
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdDiscrepancy)
        Me.Controls.Add(Me.grdDispose)
        Me.Controls.Add(Me.gbxDispose)
        Me.Controls.Add(Me.gbxDisposeItem)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmDiscrepancyDispose"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrepancy Dispose"
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDispose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDispose.ResumeLayout(False)
        Me.gbxDisposeItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdDiscrepancy As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents grdDispose As System.Windows.Forms.DataGrid
    Friend WithEvents gbxDispose As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithDiscrepancy As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDisposeNo As System.Windows.Forms.Label
    Friend WithEvents cboDisposeNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblDisposeDate As System.Windows.Forms.Label
    Friend WithEvents dteDisposeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDisposeRemark As System.Windows.Forms.Label
    Friend WithEvents txtDisposeRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents gbxDisposeItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
    Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStock As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
