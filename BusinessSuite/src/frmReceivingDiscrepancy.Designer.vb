<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivingDiscrepancy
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
        Me.grdMaterialReceive = New EagleControlLibrary.MaterialReceiveGrid
        Me.grdDiscrepancy = New EagleControlLibrary.MaterialReceiveGrid
        Me.gbxDiscrepancy = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithReceive = New EagleControlLibrary.FieldComboBox
        Me.lblDiscrepancyNo = New System.Windows.Forms.Label
        Me.cboDiscrepancyNo = New System.Windows.Forms.ComboBox
        Me.lblDiscrepancyDate = New System.Windows.Forms.Label
        Me.dteDiscrepancyDate = New System.Windows.Forms.DateTimePicker
        Me.lblDiscrepancyRemark = New System.Windows.Forms.Label
        Me.txtDiscrepancyRemark = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbxDiscrepancyItem = New System.Windows.Forms.GroupBox
        Me.lblReceiveNo = New System.Windows.Forms.Label
        Me.fcbReceiveNo = New EagleControlLibrary.FieldComboBox
        Me.lblDiscrepancyQuantity = New System.Windows.Forms.Label
        Me.numDiscrepancyQuantity = New RalleTro.NumberBox
        Me.chkToDebit = New System.Windows.Forms.CheckBox
        Me.chkToReturn = New System.Windows.Forms.CheckBox
        Me.chkToReplace = New System.Windows.Forms.CheckBox
        Me.chkToDispose = New System.Windows.Forms.CheckBox
        Me.lblReceiveNote = New System.Windows.Forms.Label
        Me.txtReceiveNote = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlReceiveQuantity = New System.Windows.Forms.StatusBarPanel
        Me.pnlUnit = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxDiscrepancy.SuspendLayout()
        Me.gbxDiscrepancyItem.SuspendLayout()
        CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlReceiveQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdMaterialReceive
        '
        Me.grdMaterialReceive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        Me.grdMaterialReceive.SortBy = EagleControlLibrary.MaterialReceiveGrid.eSortOrder.ReceiveID
        Me.grdMaterialReceive.TabStop = False
        Me.grdMaterialReceive.Location = New System.Drawing.Point(0, 0)
        Me.grdMaterialReceive.Name = "grdMaterialReceive"
        Me.grdMaterialReceive.Size = New System.Drawing.Size(664, 270)
        Me.grdMaterialReceive.TabIndex = 0
        Me.grdMaterialReceive.DataMember = ""
        Me.grdMaterialReceive.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdMaterialReceive.ReadOnly = True
        Me.grdMaterialReceive.CaptionText = "Receive Item"
        '
        'grdDiscrepancy
        '
        Me.grdDiscrepancy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdDiscrepancy.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        Me.grdDiscrepancy.SortBy = EagleControlLibrary.MaterialReceiveGrid.eSortOrder.ReceiveID
        Me.grdDiscrepancy.TabStop = False
        Me.grdDiscrepancy.Location = New System.Drawing.Point(0, 272)
        Me.grdDiscrepancy.Name = "grdDiscrepancy"
        Me.grdDiscrepancy.Size = New System.Drawing.Size(664, 264)
        Me.grdDiscrepancy.TabIndex = 1
        Me.grdDiscrepancy.DataMember = ""
        Me.grdDiscrepancy.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdDiscrepancy.ReadOnly = True
        Me.grdDiscrepancy.CaptionText = "Discrepancy Item"
        '
        'gbxDiscrepancy
        '
        Me.gbxDiscrepancy.Controls.Add(Me.lblFieldName)
        Me.gbxDiscrepancy.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxDiscrepancy.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxDiscrepancy.Controls.Add(Me.fcbSupplierWithReceive)
        Me.gbxDiscrepancy.Controls.Add(Me.lblDiscrepancyNo)
        Me.gbxDiscrepancy.Controls.Add(Me.cboDiscrepancyNo)
        Me.gbxDiscrepancy.Controls.Add(Me.lblDiscrepancyDate)
        Me.gbxDiscrepancy.Controls.Add(Me.dteDiscrepancyDate)
        Me.gbxDiscrepancy.Controls.Add(Me.lblDiscrepancyRemark)
        Me.gbxDiscrepancy.Controls.Add(Me.txtDiscrepancyRemark)
        Me.gbxDiscrepancy.Controls.Add(Me.btnNext)
        Me.gbxDiscrepancy.Controls.Add(Me.btnNew)
        Me.gbxDiscrepancy.Controls.Add(Me.btnUpdate)
        Me.gbxDiscrepancy.Controls.Add(Me.btnRemove)
        Me.gbxDiscrepancy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDiscrepancy.Location = New System.Drawing.Point(672, 0)
        Me.gbxDiscrepancy.Name = "gbxDiscrepancy"
        Me.gbxDiscrepancy.Size = New System.Drawing.Size(328, 232)
        Me.gbxDiscrepancy.TabIndex = 2
        Me.gbxDiscrepancy.TabStop = False
        Me.gbxDiscrepancy.Text = "Receiving Discrepancy"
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
        'fcbSupplierWithReceive
        '
        Me.fcbSupplierWithReceive.BackColor = System.Drawing.Color.LightYellow
        Me.fcbSupplierWithReceive.MaxDropDownItems = 20
        Me.fcbSupplierWithReceive.Word = Nothing
        Me.fcbSupplierWithReceive.Location = New System.Drawing.Point(104, 42)
        Me.fcbSupplierWithReceive.Name = "fcbSupplierWithReceive"
        Me.fcbSupplierWithReceive.Size = New System.Drawing.Size(216, 21)
        Me.fcbSupplierWithReceive.TabIndex = 3
        '
        'lblDiscrepancyNo
        '
        Me.lblDiscrepancyNo.Location = New System.Drawing.Point(8, 68)
        Me.lblDiscrepancyNo.Name = "lblDiscrepancyNo"
        Me.lblDiscrepancyNo.Size = New System.Drawing.Size(96, 20)
        Me.lblDiscrepancyNo.TabIndex = 4
        Me.lblDiscrepancyNo.Text = "Discrepancy No"
        '
        'cboDiscrepancyNo
        '
        Me.cboDiscrepancyNo.BackColor = System.Drawing.Color.LightYellow
        Me.cboDiscrepancyNo.MaxDropDownItems = 20
        Me.cboDiscrepancyNo.Location = New System.Drawing.Point(104, 66)
        Me.cboDiscrepancyNo.Name = "cboDiscrepancyNo"
        Me.cboDiscrepancyNo.Size = New System.Drawing.Size(216, 21)
        Me.cboDiscrepancyNo.TabIndex = 5
        Me.cboDiscrepancyNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDiscrepancyDate
        '
        Me.lblDiscrepancyDate.Location = New System.Drawing.Point(8, 92)
        Me.lblDiscrepancyDate.Name = "lblDiscrepancyDate"
        Me.lblDiscrepancyDate.Size = New System.Drawing.Size(96, 20)
        Me.lblDiscrepancyDate.TabIndex = 6
        Me.lblDiscrepancyDate.Text = "Date"
        '
        'dteDiscrepancyDate
        '
        Me.dteDiscrepancyDate.Location = New System.Drawing.Point(104, 90)
        Me.dteDiscrepancyDate.Name = "dteDiscrepancyDate"
        Me.dteDiscrepancyDate.Size = New System.Drawing.Size(120, 20)
        Me.dteDiscrepancyDate.TabIndex = 7
        Me.dteDiscrepancyDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblDiscrepancyRemark
        '
        Me.lblDiscrepancyRemark.Location = New System.Drawing.Point(8, 116)
        Me.lblDiscrepancyRemark.Name = "lblDiscrepancyRemark"
        Me.lblDiscrepancyRemark.Size = New System.Drawing.Size(96, 20)
        Me.lblDiscrepancyRemark.TabIndex = 8
        Me.lblDiscrepancyRemark.Text = "Remark"
        '
        'txtDiscrepancyRemark
        '
        Me.txtDiscrepancyRemark.Multiline = True
        Me.txtDiscrepancyRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDiscrepancyRemark.Location = New System.Drawing.Point(104, 114)
        Me.txtDiscrepancyRemark.Name = "txtDiscrepancyRemark"
        Me.txtDiscrepancyRemark.Size = New System.Drawing.Size(216, 72)
        Me.txtDiscrepancyRemark.TabIndex = 9
        Me.txtDiscrepancyRemark.Text = ""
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
        'gbxDiscrepancyItem
        '
        Me.gbxDiscrepancyItem.Controls.Add(Me.lblReceiveNo)
        Me.gbxDiscrepancyItem.Controls.Add(Me.fcbReceiveNo)
        Me.gbxDiscrepancyItem.Controls.Add(Me.lblDiscrepancyQuantity)
        Me.gbxDiscrepancyItem.Controls.Add(Me.numDiscrepancyQuantity)
        Me.gbxDiscrepancyItem.Controls.Add(Me.chkToDebit)
        Me.gbxDiscrepancyItem.Controls.Add(Me.chkToReturn)
        Me.gbxDiscrepancyItem.Controls.Add(Me.chkToReplace)
        Me.gbxDiscrepancyItem.Controls.Add(Me.chkToDispose)
        Me.gbxDiscrepancyItem.Controls.Add(Me.lblReceiveNote)
        Me.gbxDiscrepancyItem.Controls.Add(Me.txtReceiveNote)
        Me.gbxDiscrepancyItem.Controls.Add(Me.btnAdd)
        Me.gbxDiscrepancyItem.Controls.Add(Me.btnCorrect)
        Me.gbxDiscrepancyItem.Controls.Add(Me.btnDelete)
        Me.gbxDiscrepancyItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDiscrepancyItem.Location = New System.Drawing.Point(672, 236)
        Me.gbxDiscrepancyItem.Name = "gbxDiscrepancyItem"
        Me.gbxDiscrepancyItem.Size = New System.Drawing.Size(328, 264)
        Me.gbxDiscrepancyItem.TabIndex = 3
        Me.gbxDiscrepancyItem.TabStop = False
        Me.gbxDiscrepancyItem.Text = "Discrepancy Item"
        '
        'lblReceiveNo
        '
        Me.lblReceiveNo.Location = New System.Drawing.Point(8, 20)
        Me.lblReceiveNo.Name = "lblReceiveNo"
        Me.lblReceiveNo.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveNo.TabIndex = 0
        Me.lblReceiveNo.Text = "Supplier DO No"
        '
        'fcbReceiveNo
        '
        Me.fcbReceiveNo.BackColor = System.Drawing.Color.White
        Me.fcbReceiveNo.MaxDropDownItems = 20
        Me.fcbReceiveNo.Word = Nothing
        Me.fcbReceiveNo.Location = New System.Drawing.Point(104, 18)
        Me.fcbReceiveNo.Name = "fcbReceiveNo"
        Me.fcbReceiveNo.Size = New System.Drawing.Size(216, 21)
        Me.fcbReceiveNo.TabIndex = 1
        '
        'lblDiscrepancyQuantity
        '
        Me.lblDiscrepancyQuantity.Location = New System.Drawing.Point(8, 44)
        Me.lblDiscrepancyQuantity.Name = "lblDiscrepancyQuantity"
        Me.lblDiscrepancyQuantity.Size = New System.Drawing.Size(96, 20)
        Me.lblDiscrepancyQuantity.TabIndex = 2
        Me.lblDiscrepancyQuantity.Text = "Quantity"
        '
        'numDiscrepancyQuantity
        '
        Me.numDiscrepancyQuantity.AllowZero = False
        Me.numDiscrepancyQuantity.BackColor = System.Drawing.Color.LightPink
        Me.numDiscrepancyQuantity.Digit = Nothing
        Me.numDiscrepancyQuantity.Mandatory = True
        Me.numDiscrepancyQuantity.MaxLength = 21
        Me.numDiscrepancyQuantity.Location = New System.Drawing.Point(104, 42)
        Me.numDiscrepancyQuantity.Name = "numDiscrepancyQuantity"
        Me.numDiscrepancyQuantity.Size = New System.Drawing.Size(120, 20)
        Me.numDiscrepancyQuantity.TabIndex = 3
        Me.numDiscrepancyQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numDiscrepancyQuantity.Text = "0"
        '
        'chkToDebit
        '
        Me.chkToDebit.Location = New System.Drawing.Point(8, 70)
        Me.chkToDebit.Name = "chkToDebit"
        Me.chkToDebit.Size = New System.Drawing.Size(76, 20)
        Me.chkToDebit.TabIndex = 4
        Me.chkToDebit.Text = "Debit"
        '
        'chkToReturn
        '
        Me.chkToReturn.Location = New System.Drawing.Point(88, 70)
        Me.chkToReturn.Name = "chkToReturn"
        Me.chkToReturn.Size = New System.Drawing.Size(76, 20)
        Me.chkToReturn.TabIndex = 5
        Me.chkToReturn.Text = "Return"
        '
        'chkToReplace
        '
        Me.chkToReplace.Location = New System.Drawing.Point(168, 70)
        Me.chkToReplace.Name = "chkToReplace"
        Me.chkToReplace.Size = New System.Drawing.Size(76, 20)
        Me.chkToReplace.TabIndex = 6
        Me.chkToReplace.Text = "Replace"
        '
        'chkToDispose
        '
        Me.chkToDispose.Location = New System.Drawing.Point(248, 70)
        Me.chkToDispose.Name = "chkToDispose"
        Me.chkToDispose.Size = New System.Drawing.Size(76, 20)
        Me.chkToDispose.TabIndex = 7
        Me.chkToDispose.Text = "Dispose"
        '
        'lblReceiveNote
        '
        Me.lblReceiveNote.Location = New System.Drawing.Point(8, 96)
        Me.lblReceiveNote.Name = "lblReceiveNote"
        Me.lblReceiveNote.Size = New System.Drawing.Size(96, 20)
        Me.lblReceiveNote.TabIndex = 8
        Me.lblReceiveNote.Text = "Note"
        '
        'txtReceiveNote
        '
        Me.txtReceiveNote.Multiline = True
        Me.txtReceiveNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReceiveNote.Location = New System.Drawing.Point(104, 94)
        Me.txtReceiveNote.Name = "txtReceiveNote"
        Me.txtReceiveNote.Size = New System.Drawing.Size(216, 96)
        Me.txtReceiveNote.TabIndex = 9
        Me.txtReceiveNote.Text = ""
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(88, 232)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(168, 232)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 11
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 232)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 12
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
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlReceiveQuantity, Me.pnlUnit})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1000, 22)
        Me.barInfo.Text = "Info"
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlMaterialNameNo.Width = 10
        '
        'pnlReceiveQuantity
        '
        Me.pnlReceiveQuantity.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlReceiveQuantity.Width = 10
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
        'frmReceivingDiscrepancy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdMaterialReceive)
        Me.Controls.Add(Me.grdDiscrepancy)
        Me.Controls.Add(Me.gbxDiscrepancy)
        Me.Controls.Add(Me.gbxDiscrepancyItem)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmReceivingDiscrepancy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receiving Discrepancy"
        CType(Me.grdMaterialReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlReceiveQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDiscrepancy.ResumeLayout(False)
        Me.gbxDiscrepancyItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdMaterialReceive As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents grdDiscrepancy As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents gbxDiscrepancy As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithReceive As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDiscrepancyNo As System.Windows.Forms.Label
    Friend WithEvents cboDiscrepancyNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblDiscrepancyDate As System.Windows.Forms.Label
    Friend WithEvents dteDiscrepancyDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDiscrepancyRemark As System.Windows.Forms.Label
    Friend WithEvents txtDiscrepancyRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents gbxDiscrepancyItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblReceiveNo As System.Windows.Forms.Label
    Friend WithEvents fcbReceiveNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDiscrepancyQuantity As System.Windows.Forms.Label
    Friend WithEvents numDiscrepancyQuantity As RalleTro.NumberBox
    Friend WithEvents chkToDebit As System.Windows.Forms.CheckBox
    Friend WithEvents chkToReturn As System.Windows.Forms.CheckBox
    Friend WithEvents chkToReplace As System.Windows.Forms.CheckBox
    Friend WithEvents chkToDispose As System.Windows.Forms.CheckBox
    Friend WithEvents lblReceiveNote As System.Windows.Forms.Label
    Friend WithEvents txtReceiveNote As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlReceiveQuantity As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
