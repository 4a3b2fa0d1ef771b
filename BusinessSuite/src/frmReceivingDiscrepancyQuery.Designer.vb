<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivingDiscrepancyQuery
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

    Friend WithEvents grdMaterialReceive As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPurchaseNo As System.Windows.Forms.Label
    Friend WithEvents fcbPurchaseNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithReceive As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReceiveNo As System.Windows.Forms.Label
    Friend WithEvents fcbReceiveNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents chkPurchaseClear As System.Windows.Forms.CheckBox
    Friend WithEvents lblMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents fcbMaterialNameNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblReceivePeriod As System.Windows.Forms.Label
    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents lblReceiveDateFrom As System.Windows.Forms.Label
    Friend WithEvents dteDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReceiveDateTill As System.Windows.Forms.Label
    Friend WithEvents dteDateTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAllSupplier As System.Windows.Forms.CheckBox
    Friend WithEvents gbxAction As System.Windows.Forms.GroupBox
    Friend WithEvents radAllAction As System.Windows.Forms.RadioButton
    Friend WithEvents radToDebit As System.Windows.Forms.RadioButton
    Friend WithEvents radToReturn As System.Windows.Forms.RadioButton
    Friend WithEvents radToReplace As System.Windows.Forms.RadioButton
    Friend WithEvents radToDispose As System.Windows.Forms.RadioButton
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlSupplierNameBranch As System.Windows.Forms.StatusBarPanel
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
        Me.grdMaterialReceive = New EagleControlLibrary.MaterialReceiveGrid
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblPurchaseNo = New System.Windows.Forms.Label
        Me.fcbPurchaseNo = New EagleControlLibrary.FieldComboBox
        Me.lblCategoryName = New System.Windows.Forms.Label
        Me.fcbCategoryWithMaterial = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithReceive = New EagleControlLibrary.FieldComboBox
        Me.lblReceiveNo = New System.Windows.Forms.Label
        Me.fcbReceiveNo = New EagleControlLibrary.FieldComboBox
        Me.chkPurchaseClear = New System.Windows.Forms.CheckBox
        Me.lblMaterialNameNo = New System.Windows.Forms.Label
        Me.fcbMaterialNameNo = New EagleControlLibrary.FieldComboBox
        Me.lblReceivePeriod = New System.Windows.Forms.Label
        Me.pcbPeriod = New RalleTro.PeriodComboBox
        Me.lblReceiveDateFrom = New System.Windows.Forms.Label
        Me.dteDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblReceiveDateTill = New System.Windows.Forms.Label
        Me.dteDateTill = New System.Windows.Forms.DateTimePicker
        Me.chkAllSupplier = New System.Windows.Forms.CheckBox
        Me.gbxAction = New System.Windows.Forms.GroupBox
        Me.radAllAction = New System.Windows.Forms.RadioButton
        Me.radToDebit = New System.Windows.Forms.RadioButton
        Me.radToReturn = New System.Windows.Forms.RadioButton
        Me.radToReplace = New System.Windows.Forms.RadioButton
        Me.radToDispose = New System.Windows.Forms.RadioButton
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlSupplierNameBranch = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdMaterialReceive
        '
        Me.grdMaterialReceive.DataMember = ""
        Me.grdMaterialReceive.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterialReceive.ReadOnly = True
        Me.grdMaterialReceive.TabStop = False
        Me.grdMaterialReceive.Location = New System.Drawing.Point(8, 8)
        Me.grdMaterialReceive.Size = New System.Drawing.Size(992, 456)
        Me.grdMaterialReceive.Name = "grdMaterialReceive"
        Me.grdMaterialReceive.TabIndex = 0
        Me.grdMaterialReceive.CaptionText = "Receiving Discrepancy"
        Me.grdMaterialReceive.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 472)
        Me.lblFieldName.Size = New System.Drawing.Size(176, 16)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Text = "Field"
        Me.lblFieldName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbFieldWithSupplier
        '
        Me.fcbFieldWithSupplier.Location = New System.Drawing.Point(8, 488)
        Me.fcbFieldWithSupplier.Size = New System.Drawing.Size(176, 21)
        Me.fcbFieldWithSupplier.Name = "fcbFieldWithSupplier"
        Me.fcbFieldWithSupplier.TabIndex = 1
        Me.fcbFieldWithSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbFieldWithSupplier.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblPurchaseNo
        '
        Me.lblPurchaseNo.Location = New System.Drawing.Point(8, 512)
        Me.lblPurchaseNo.Size = New System.Drawing.Size(176, 16)
        Me.lblPurchaseNo.Name = "lblPurchaseNo"
        Me.lblPurchaseNo.Text = "PO No"
        Me.lblPurchaseNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbPurchaseNo
        '
        Me.fcbPurchaseNo.Location = New System.Drawing.Point(8, 528)
        Me.fcbPurchaseNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbPurchaseNo.Name = "fcbPurchaseNo"
        Me.fcbPurchaseNo.TabIndex = 2
        Me.fcbPurchaseNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbPurchaseNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Location = New System.Drawing.Point(8, 552)
        Me.lblCategoryName.Size = New System.Drawing.Size(176, 16)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Text = "Category"
        Me.lblCategoryName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbCategoryWithMaterial
        '
        Me.fcbCategoryWithMaterial.Location = New System.Drawing.Point(8, 568)
        Me.fcbCategoryWithMaterial.Size = New System.Drawing.Size(176, 21)
        Me.fcbCategoryWithMaterial.Name = "fcbCategoryWithMaterial"
        Me.fcbCategoryWithMaterial.TabIndex = 3
        Me.fcbCategoryWithMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbCategoryWithMaterial.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblSupplierNameBranch
        '
        Me.lblSupplierNameBranch.Location = New System.Drawing.Point(192, 472)
        Me.lblSupplierNameBranch.Size = New System.Drawing.Size(312, 16)
        Me.lblSupplierNameBranch.Name = "lblSupplierNameBranch"
        Me.lblSupplierNameBranch.Text = "Supplier"
        Me.lblSupplierNameBranch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbSupplierWithReceive
        '
        Me.fcbSupplierWithReceive.Location = New System.Drawing.Point(192, 488)
        Me.fcbSupplierWithReceive.Size = New System.Drawing.Size(312, 21)
        Me.fcbSupplierWithReceive.Name = "fcbSupplierWithReceive"
        Me.fcbSupplierWithReceive.TabIndex = 4
        Me.fcbSupplierWithReceive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbSupplierWithReceive.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'lblReceiveNo
        '
        Me.lblReceiveNo.Location = New System.Drawing.Point(328, 512)
        Me.lblReceiveNo.Size = New System.Drawing.Size(176, 16)
        Me.lblReceiveNo.Name = "lblReceiveNo"
        Me.lblReceiveNo.Text = "Supplier DO No"
        Me.lblReceiveNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbReceiveNo
        '
        Me.fcbReceiveNo.Location = New System.Drawing.Point(328, 528)
        Me.fcbReceiveNo.Size = New System.Drawing.Size(176, 21)
        Me.fcbReceiveNo.Name = "fcbReceiveNo"
        Me.fcbReceiveNo.TabIndex = 5
        Me.fcbReceiveNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbReceiveNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        '
        'chkPurchaseClear
        '
        Me.chkPurchaseClear.Location = New System.Drawing.Point(192, 528)
        Me.chkPurchaseClear.Size = New System.Drawing.Size(128, 16)
        Me.chkPurchaseClear.Name = "chkPurchaseClear"
        Me.chkPurchaseClear.TabIndex = 6
        Me.chkPurchaseClear.Text = "Purchase Cleared"
        Me.chkPurchaseClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblMaterialNameNo
        '
        Me.lblMaterialNameNo.Location = New System.Drawing.Point(192, 552)
        Me.lblMaterialNameNo.Size = New System.Drawing.Size(312, 16)
        Me.lblMaterialNameNo.Name = "lblMaterialNameNo"
        Me.lblMaterialNameNo.Text = "Material"
        Me.lblMaterialNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'fcbMaterialNameNo
        '
        Me.fcbMaterialNameNo.Location = New System.Drawing.Point(192, 568)
        Me.fcbMaterialNameNo.Size = New System.Drawing.Size(312, 21)
        Me.fcbMaterialNameNo.Name = "fcbMaterialNameNo"
        Me.fcbMaterialNameNo.TabIndex = 7
        Me.fcbMaterialNameNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fcbMaterialNameNo.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        '
        'lblReceivePeriod
        '
        Me.lblReceivePeriod.Location = New System.Drawing.Point(512, 472)
        Me.lblReceivePeriod.Size = New System.Drawing.Size(184, 16)
        Me.lblReceivePeriod.Name = "lblReceivePeriod"
        Me.lblReceivePeriod.Text = "Supplier DO Period"
        Me.lblReceivePeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'pcbPeriod
        '
        Me.pcbPeriod.Location = New System.Drawing.Point(512, 488)
        Me.pcbPeriod.Size = New System.Drawing.Size(184, 21)
        Me.pcbPeriod.Name = "pcbPeriod"
        Me.pcbPeriod.TabIndex = 8
        Me.pcbPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblReceiveDateFrom
        '
        Me.lblReceiveDateFrom.Location = New System.Drawing.Point(512, 512)
        Me.lblReceiveDateFrom.Size = New System.Drawing.Size(96, 16)
        Me.lblReceiveDateFrom.Name = "lblReceiveDateFrom"
        Me.lblReceiveDateFrom.Text = "DO Date From"
        Me.lblReceiveDateFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        'lblReceiveDateTill
        '
        Me.lblReceiveDateTill.Location = New System.Drawing.Point(608, 512)
        Me.lblReceiveDateTill.Size = New System.Drawing.Size(88, 16)
        Me.lblReceiveDateTill.Name = "lblReceiveDateTill"
        Me.lblReceiveDateTill.Text = "DO Date Till"
        Me.lblReceiveDateTill.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        'chkAllSupplier
        '
        Me.chkAllSupplier.Location = New System.Drawing.Point(512, 568)
        Me.chkAllSupplier.Size = New System.Drawing.Size(144, 16)
        Me.chkAllSupplier.Name = "chkAllSupplier"
        Me.chkAllSupplier.TabIndex = 11
        Me.chkAllSupplier.Text = "All Supplier"
        Me.chkAllSupplier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'gbxAction
        '
        Me.gbxAction.Controls.Add(Me.radAllAction)
        Me.gbxAction.Controls.Add(Me.radToDebit)
        Me.gbxAction.Controls.Add(Me.radToReturn)
        Me.gbxAction.Controls.Add(Me.radToReplace)
        Me.gbxAction.Controls.Add(Me.radToDispose)
        Me.gbxAction.Location = New System.Drawing.Point(704, 464)
        Me.gbxAction.Size = New System.Drawing.Size(136, 128)
        Me.gbxAction.Name = "gbxAction"
        Me.gbxAction.TabIndex = 12
        Me.gbxAction.Text = "Action"
        Me.gbxAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'radAllAction
        '
        Me.radAllAction.Location = New System.Drawing.Point(8, 16)
        Me.radAllAction.Size = New System.Drawing.Size(120, 20)
        Me.radAllAction.Name = "radAllAction"
        Me.radAllAction.TabIndex = 0
        Me.radAllAction.Text = "All"
        Me.radAllAction.Checked = True
        '
        'radToDebit
        '
        Me.radToDebit.Location = New System.Drawing.Point(8, 36)
        Me.radToDebit.Size = New System.Drawing.Size(120, 20)
        Me.radToDebit.Name = "radToDebit"
        Me.radToDebit.TabIndex = 1
        Me.radToDebit.Text = "Debit Note"
        '
        'radToReturn
        '
        Me.radToReturn.Location = New System.Drawing.Point(8, 56)
        Me.radToReturn.Size = New System.Drawing.Size(120, 20)
        Me.radToReturn.Name = "radToReturn"
        Me.radToReturn.TabIndex = 2
        Me.radToReturn.Text = "Return"
        '
        'radToReplace
        '
        Me.radToReplace.Location = New System.Drawing.Point(8, 76)
        Me.radToReplace.Size = New System.Drawing.Size(120, 20)
        Me.radToReplace.Name = "radToReplace"
        Me.radToReplace.TabIndex = 3
        Me.radToReplace.Text = "Replace"
        '
        'radToDispose
        '
        Me.radToDispose.Location = New System.Drawing.Point(8, 96)
        Me.radToDispose.Size = New System.Drawing.Size(120, 20)
        Me.radToDispose.Name = "radToDispose"
        Me.radToDispose.TabIndex = 4
        Me.radToDispose.Text = "Dispose"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(848, 568)
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.TabIndex = 13
        Me.btnReset.Text = "&Reset"
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(928, 568)
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 14
        Me.btnExit.Text = "E&xit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'barInfo
        '
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlSupplierNameBranch})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Location = New System.Drawing.Point(0, 600)
        Me.barInfo.Size = New System.Drawing.Size(1008, 22)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.TabIndex = 15
        '
        'pnlSupplierNameBranch
        '
        Me.pnlSupplierNameBranch.Name = "pnlSupplierNameBranch"
        Me.pnlSupplierNameBranch.Text = "Supplier"
        Me.pnlSupplierNameBranch.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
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
        'frmReceivingDiscrepancyQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(1008, 622)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdMaterialReceive)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.fcbFieldWithSupplier)
        Me.Controls.Add(Me.lblPurchaseNo)
        Me.Controls.Add(Me.fcbPurchaseNo)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.fcbCategoryWithMaterial)
        Me.Controls.Add(Me.lblSupplierNameBranch)
        Me.Controls.Add(Me.fcbSupplierWithReceive)
        Me.Controls.Add(Me.lblReceiveNo)
        Me.Controls.Add(Me.fcbReceiveNo)
        Me.Controls.Add(Me.chkPurchaseClear)
        Me.Controls.Add(Me.lblMaterialNameNo)
        Me.Controls.Add(Me.fcbMaterialNameNo)
        Me.Controls.Add(Me.lblReceivePeriod)
        Me.Controls.Add(Me.pcbPeriod)
        Me.Controls.Add(Me.lblReceiveDateFrom)
        Me.Controls.Add(Me.dteDateFrom)
        Me.Controls.Add(Me.lblReceiveDateTill)
        Me.Controls.Add(Me.dteDateTill)
        Me.Controls.Add(Me.chkAllSupplier)
        Me.Controls.Add(Me.gbxAction)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.Name = "frmReceivingDiscrepancyQuery"
        Me.Text = "Receiving Discrepancy Query"
        CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSupplierNameBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxAction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
