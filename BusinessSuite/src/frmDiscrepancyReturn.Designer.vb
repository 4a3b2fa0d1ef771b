<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscrepancyReturn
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
        Me.grdReturn = New System.Windows.Forms.DataGrid
        Me.gbxReturn = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithDiscrepancy = New EagleControlLibrary.FieldComboBox
        Me.lblReturnNo = New System.Windows.Forms.Label
        Me.cboReturnNo = New System.Windows.Forms.ComboBox
        Me.lblReturnDate = New System.Windows.Forms.Label
        Me.dteReturnDate = New System.Windows.Forms.DateTimePicker
        Me.lblReturnRemark = New System.Windows.Forms.Label
        Me.txtReturnRemark = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbxReturnItem = New System.Windows.Forms.GroupBox
        Me.lblWarehouseDate = New System.Windows.Forms.Label
        Me.dteWarehouseDate = New System.Windows.Forms.DateTimePicker
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlStock = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxReturn.SuspendLayout()
        Me.gbxReturnItem.SuspendLayout()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdReturn, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grdDiscrepancy.CaptionText = "Discrepancy Item To Return"
        '
        'grdReturn
        '
        Me.grdReturn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdReturn.TabStop = False
        Me.grdReturn.Location = New System.Drawing.Point(0, 272)
        Me.grdReturn.Name = "grdReturn"
        Me.grdReturn.Size = New System.Drawing.Size(664, 264)
        Me.grdReturn.TabIndex = 1
        Me.grdReturn.DataMember = ""
        Me.grdReturn.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdReturn.ReadOnly = True
        Me.grdReturn.CaptionText = "Return Item"
        '
        'gbxReturn
        '
        Me.gbxReturn.Controls.Add(Me.lblFieldName)
        Me.gbxReturn.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxReturn.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxReturn.Controls.Add(Me.fcbSupplierWithDiscrepancy)
        Me.gbxReturn.Controls.Add(Me.lblReturnNo)
        Me.gbxReturn.Controls.Add(Me.cboReturnNo)
        Me.gbxReturn.Controls.Add(Me.lblReturnDate)
        Me.gbxReturn.Controls.Add(Me.dteReturnDate)
        Me.gbxReturn.Controls.Add(Me.lblReturnRemark)
        Me.gbxReturn.Controls.Add(Me.txtReturnRemark)
        Me.gbxReturn.Controls.Add(Me.btnNext)
        Me.gbxReturn.Controls.Add(Me.btnNew)
        Me.gbxReturn.Controls.Add(Me.btnUpdate)
        Me.gbxReturn.Controls.Add(Me.btnRemove)
        Me.gbxReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxReturn.Location = New System.Drawing.Point(672, 0)
        Me.gbxReturn.Name = "gbxReturn"
        Me.gbxReturn.Size = New System.Drawing.Size(328, 232)
        Me.gbxReturn.TabIndex = 2
        Me.gbxReturn.TabStop = False
        Me.gbxReturn.Text = "Discrepancy Return"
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
        'lblReturnNo
        '
        Me.lblReturnNo.Location = New System.Drawing.Point(8, 68)
        Me.lblReturnNo.Name = "lblReturnNo"
        Me.lblReturnNo.Size = New System.Drawing.Size(96, 20)
        Me.lblReturnNo.TabIndex = 4
        Me.lblReturnNo.Text = "Return No"
        '
        'cboReturnNo
        '
        Me.cboReturnNo.BackColor = System.Drawing.Color.LightYellow
        Me.cboReturnNo.MaxDropDownItems = 20
        Me.cboReturnNo.Location = New System.Drawing.Point(104, 66)
        Me.cboReturnNo.Name = "cboReturnNo"
        Me.cboReturnNo.Size = New System.Drawing.Size(216, 21)
        Me.cboReturnNo.TabIndex = 5
        Me.cboReturnNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblReturnDate
        '
        Me.lblReturnDate.Location = New System.Drawing.Point(8, 92)
        Me.lblReturnDate.Name = "lblReturnDate"
        Me.lblReturnDate.Size = New System.Drawing.Size(96, 20)
        Me.lblReturnDate.TabIndex = 6
        Me.lblReturnDate.Text = "Date"
        '
        'dteReturnDate
        '
        Me.dteReturnDate.Location = New System.Drawing.Point(104, 90)
        Me.dteReturnDate.Name = "dteReturnDate"
        Me.dteReturnDate.Size = New System.Drawing.Size(120, 20)
        Me.dteReturnDate.TabIndex = 7
        Me.dteReturnDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblReturnRemark
        '
        Me.lblReturnRemark.Location = New System.Drawing.Point(8, 116)
        Me.lblReturnRemark.Name = "lblReturnRemark"
        Me.lblReturnRemark.Size = New System.Drawing.Size(96, 20)
        Me.lblReturnRemark.TabIndex = 8
        Me.lblReturnRemark.Text = "Remark"
        '
        'txtReturnRemark
        '
        Me.txtReturnRemark.Multiline = True
        Me.txtReturnRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReturnRemark.Location = New System.Drawing.Point(104, 114)
        Me.txtReturnRemark.Name = "txtReturnRemark"
        Me.txtReturnRemark.Size = New System.Drawing.Size(216, 72)
        Me.txtReturnRemark.TabIndex = 9
        Me.txtReturnRemark.Text = ""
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
        'gbxReturnItem
        '
        Me.gbxReturnItem.Controls.Add(Me.lblWarehouseDate)
        Me.gbxReturnItem.Controls.Add(Me.dteWarehouseDate)
        Me.gbxReturnItem.Controls.Add(Me.btnAdd)
        Me.gbxReturnItem.Controls.Add(Me.btnDelete)
        Me.gbxReturnItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxReturnItem.Location = New System.Drawing.Point(672, 236)
        Me.gbxReturnItem.Name = "gbxReturnItem"
        Me.gbxReturnItem.Size = New System.Drawing.Size(328, 88)
        Me.gbxReturnItem.TabIndex = 3
        Me.gbxReturnItem.TabStop = False
        Me.gbxReturnItem.Text = "Return Item"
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
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(848, 508)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "&Print"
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
        'frmDiscrepancyReturn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdDiscrepancy)
        Me.Controls.Add(Me.grdReturn)
        Me.Controls.Add(Me.gbxReturn)
        Me.Controls.Add(Me.gbxReturnItem)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmDiscrepancyReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrepancy Return"
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxReturn.ResumeLayout(False)
        Me.gbxReturnItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdDiscrepancy As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents grdReturn As System.Windows.Forms.DataGrid
    Friend WithEvents gbxReturn As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithDiscrepancy As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReturnNo As System.Windows.Forms.Label
    Friend WithEvents cboReturnNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblReturnDate As System.Windows.Forms.Label
    Friend WithEvents dteReturnDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReturnRemark As System.Windows.Forms.Label
    Friend WithEvents txtReturnRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents gbxReturnItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
    Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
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
