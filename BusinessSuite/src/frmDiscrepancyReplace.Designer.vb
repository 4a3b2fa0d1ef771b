<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscrepancyReplace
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
        Me.grdReplace = New System.Windows.Forms.DataGrid
        Me.gbxReplace = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithDiscrepancy = New EagleControlLibrary.FieldComboBox
        Me.lblReceiveNo = New System.Windows.Forms.Label
        Me.fcbReceiveNo = New EagleControlLibrary.FieldComboBox
        Me.lblReceiveDate = New System.Windows.Forms.Label
        Me.dteReceiveDate = New System.Windows.Forms.DateTimePicker
        Me.lblReceiveRemark = New System.Windows.Forms.Label
        Me.txtReceiveRemark = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbxReplaceItem = New System.Windows.Forms.GroupBox
        Me.lblWarehouseDate = New System.Windows.Forms.Label
        Me.dteWarehouseDate = New System.Windows.Forms.DateTimePicker
        Me.lblReceiveNote = New System.Windows.Forms.Label
        Me.txtReceiveNote = New System.Windows.Forms.TextBox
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
        Me.gbxReplace.SuspendLayout()
        Me.gbxReplaceItem.SuspendLayout()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdReplace, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grdDiscrepancy.CaptionText = "Discrepancy Item To Replace"
        '
        'grdReplace
        '
        Me.grdReplace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdReplace.TabStop = False
        Me.grdReplace.Location = New System.Drawing.Point(0, 272)
        Me.grdReplace.Name = "grdReplace"
        Me.grdReplace.Size = New System.Drawing.Size(664, 264)
        Me.grdReplace.TabIndex = 1
        Me.grdReplace.DataMember = ""
        Me.grdReplace.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdReplace.ReadOnly = True
        Me.grdReplace.CaptionText = "Replaced Item"
        '
        'gbxReplace
        '
        Me.gbxReplace.Controls.Add(Me.lblFieldName)
        Me.gbxReplace.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxReplace.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxReplace.Controls.Add(Me.fcbSupplierWithDiscrepancy)
        Me.gbxReplace.Controls.Add(Me.lblReceiveNo)
        Me.gbxReplace.Controls.Add(Me.fcbReceiveNo)
        Me.gbxReplace.Controls.Add(Me.lblReceiveDate)
        Me.gbxReplace.Controls.Add(Me.dteReceiveDate)
        Me.gbxReplace.Controls.Add(Me.lblReceiveRemark)
        Me.gbxReplace.Controls.Add(Me.txtReceiveRemark)
        Me.gbxReplace.Controls.Add(Me.btnNext)
        Me.gbxReplace.Controls.Add(Me.btnNew)
        Me.gbxReplace.Controls.Add(Me.btnUpdate)
        Me.gbxReplace.Controls.Add(Me.btnRemove)
        Me.gbxReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxReplace.Location = New System.Drawing.Point(672, 0)
        Me.gbxReplace.Name = "gbxReplace"
        Me.gbxReplace.Size = New System.Drawing.Size(328, 232)
        Me.gbxReplace.TabIndex = 2
        Me.gbxReplace.TabStop = False
        Me.gbxReplace.Text = "Replacement Delivery Order"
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
        'lblReceiveNo
        '
        Me.lblReceiveNo.Location = New System.Drawing.Point(8, 68)
        Me.lblReceiveNo.Name = "lblReceiveNo"
        Me.lblReceiveNo.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveNo.TabIndex = 4
        Me.lblReceiveNo.Text = "Supplier DO No"
        '
        'fcbReceiveNo
        '
        Me.fcbReceiveNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbReceiveNo.MaxDropDownItems = 20
        Me.fcbReceiveNo.Word = Nothing
        Me.fcbReceiveNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbReceiveNo.MaxLength = 15
        Me.fcbReceiveNo.Location = New System.Drawing.Point(104, 66)
        Me.fcbReceiveNo.Name = "fcbReceiveNo"
        Me.fcbReceiveNo.Size = New System.Drawing.Size(216, 21)
        Me.fcbReceiveNo.TabIndex = 5
        '
        'lblReceiveDate
        '
        Me.lblReceiveDate.Location = New System.Drawing.Point(8, 92)
        Me.lblReceiveDate.Name = "lblReceiveDate"
        Me.lblReceiveDate.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveDate.TabIndex = 6
        Me.lblReceiveDate.Text = "Date"
        '
        'dteReceiveDate
        '
        Me.dteReceiveDate.Location = New System.Drawing.Point(104, 90)
        Me.dteReceiveDate.Name = "dteReceiveDate"
        Me.dteReceiveDate.Size = New System.Drawing.Size(120, 20)
        Me.dteReceiveDate.TabIndex = 7
        Me.dteReceiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblReceiveRemark
        '
        Me.lblReceiveRemark.Location = New System.Drawing.Point(8, 116)
        Me.lblReceiveRemark.Name = "lblReceiveRemark"
        Me.lblReceiveRemark.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveRemark.TabIndex = 8
        Me.lblReceiveRemark.Text = "Remark"
        '
        'txtReceiveRemark
        '
        Me.txtReceiveRemark.Multiline = True
        Me.txtReceiveRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceiveRemark.Location = New System.Drawing.Point(104, 114)
        Me.txtReceiveRemark.Name = "txtReceiveRemark"
        Me.txtReceiveRemark.Size = New System.Drawing.Size(216, 72)
        Me.txtReceiveRemark.TabIndex = 9
        Me.txtReceiveRemark.Text = ""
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
        'gbxReplaceItem
        '
        Me.gbxReplaceItem.Controls.Add(Me.lblWarehouseDate)
        Me.gbxReplaceItem.Controls.Add(Me.dteWarehouseDate)
        Me.gbxReplaceItem.Controls.Add(Me.lblReceiveNote)
        Me.gbxReplaceItem.Controls.Add(Me.txtReceiveNote)
        Me.gbxReplaceItem.Controls.Add(Me.btnAdd)
        Me.gbxReplaceItem.Controls.Add(Me.btnDelete)
        Me.gbxReplaceItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxReplaceItem.Location = New System.Drawing.Point(672, 236)
        Me.gbxReplaceItem.Name = "gbxReplaceItem"
        Me.gbxReplaceItem.Size = New System.Drawing.Size(328, 136)
        Me.gbxReplaceItem.TabIndex = 3
        Me.gbxReplaceItem.TabStop = False
        Me.gbxReplaceItem.Text = "Replacement Item"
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
        'lblReceiveNote
        '
        Me.lblReceiveNote.Location = New System.Drawing.Point(8, 44)
        Me.lblReceiveNote.Name = "lblReceiveNote"
        Me.lblReceiveNote.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveNote.TabIndex = 2
        Me.lblReceiveNote.Text = "Note"
        '
        'txtReceiveNote
        '
        Me.txtReceiveNote.Multiline = True
        Me.txtReceiveNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceiveNote.Location = New System.Drawing.Point(104, 42)
        Me.txtReceiveNote.Name = "txtReceiveNote"
        Me.txtReceiveNote.Size = New System.Drawing.Size(216, 48)
        Me.txtReceiveNote.TabIndex = 3
        Me.txtReceiveNote.Text = ""
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(168, 100)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Add"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 100)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 5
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
        'frmDiscrepancyReplace
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdDiscrepancy)
        Me.Controls.Add(Me.grdReplace)
        Me.Controls.Add(Me.gbxReplace)
        Me.Controls.Add(Me.gbxReplaceItem)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmDiscrepancyReplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrepancy Replacement"
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxReplace.ResumeLayout(False)
        Me.gbxReplaceItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdDiscrepancy As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents grdReplace As System.Windows.Forms.DataGrid
    Friend WithEvents gbxReplace As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithDiscrepancy As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReceiveNo As System.Windows.Forms.Label
    Friend WithEvents fcbReceiveNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReceiveDate As System.Windows.Forms.Label
    Friend WithEvents dteReceiveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReceiveRemark As System.Windows.Forms.Label
    Friend WithEvents txtReceiveRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents gbxReplaceItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblWarehouseDate As System.Windows.Forms.Label
    Friend WithEvents dteWarehouseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReceiveNote As System.Windows.Forms.Label
    Friend WithEvents txtReceiveNote As System.Windows.Forms.TextBox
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
