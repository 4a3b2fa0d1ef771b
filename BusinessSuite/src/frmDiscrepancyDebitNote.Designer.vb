<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscrepancyDebitNote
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
        Me.grdSupplierBill = New EagleControlLibrary.SupplierBillGrid
        Me.gbxDebitNote = New System.Windows.Forms.GroupBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.fcbFieldWithSupplier = New EagleControlLibrary.FieldComboBox
        Me.lblSupplierNameBranch = New System.Windows.Forms.Label
        Me.fcbSupplierWithDiscrepancy = New EagleControlLibrary.FieldComboBox
        Me.lblDebitNo = New System.Windows.Forms.Label
        Me.fcbDebitNo = New EagleControlLibrary.FieldComboBox
        Me.lblBillDate = New System.Windows.Forms.Label
        Me.dteBillDate = New System.Windows.Forms.DateTimePicker
        Me.lblBillRemark = New System.Windows.Forms.Label
        Me.txtBillRemark = New System.Windows.Forms.TextBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.gbxDebitNoteItem = New System.Windows.Forms.GroupBox
        Me.lblBillNote = New System.Windows.Forms.Label
        Me.txtBillNote = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlMaterialNameNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlDebitValue = New System.Windows.Forms.StatusBarPanel
        Me.pnlBillInstAmount = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxDebitNote.SuspendLayout()
        Me.gbxDebitNoteItem.SuspendLayout()
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSupplierBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDebitValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBillInstAmount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grdDiscrepancy.CaptionText = "Discrepancy Item To Debit"
        '
        'grdSupplierBill
        '
        Me.grdSupplierBill.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdSupplierBill.ShowColumn = EagleControlLibrary.SupplierBillGrid.eGridStyle.NORMAL
        Me.grdSupplierBill.TabStop = False
        Me.grdSupplierBill.Location = New System.Drawing.Point(0, 272)
        Me.grdSupplierBill.Name = "grdSupplierBill"
        Me.grdSupplierBill.Size = New System.Drawing.Size(664, 264)
        Me.grdSupplierBill.TabIndex = 1
        Me.grdSupplierBill.DataMember = ""
        Me.grdSupplierBill.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSupplierBill.ReadOnly = True
        Me.grdSupplierBill.CaptionText = "Debit Note Item"
        '
        'gbxDebitNote
        '
        Me.gbxDebitNote.Controls.Add(Me.lblFieldName)
        Me.gbxDebitNote.Controls.Add(Me.fcbFieldWithSupplier)
        Me.gbxDebitNote.Controls.Add(Me.lblSupplierNameBranch)
        Me.gbxDebitNote.Controls.Add(Me.fcbSupplierWithDiscrepancy)
        Me.gbxDebitNote.Controls.Add(Me.lblDebitNo)
        Me.gbxDebitNote.Controls.Add(Me.fcbDebitNo)
        Me.gbxDebitNote.Controls.Add(Me.lblBillDate)
        Me.gbxDebitNote.Controls.Add(Me.dteBillDate)
        Me.gbxDebitNote.Controls.Add(Me.lblBillRemark)
        Me.gbxDebitNote.Controls.Add(Me.txtBillRemark)
        Me.gbxDebitNote.Controls.Add(Me.btnNext)
        Me.gbxDebitNote.Controls.Add(Me.btnNew)
        Me.gbxDebitNote.Controls.Add(Me.btnUpdate)
        Me.gbxDebitNote.Controls.Add(Me.btnRemove)
        Me.gbxDebitNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDebitNote.Location = New System.Drawing.Point(672, 0)
        Me.gbxDebitNote.Name = "gbxDebitNote"
        Me.gbxDebitNote.Size = New System.Drawing.Size(328, 232)
        Me.gbxDebitNote.TabIndex = 2
        Me.gbxDebitNote.TabStop = False
        Me.gbxDebitNote.Text = "Discrepancy Debit Note"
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
        'lblDebitNo
        '
        Me.lblDebitNo.Location = New System.Drawing.Point(8, 68)
        Me.lblDebitNo.Name = "lblDebitNo"
        Me.lblDebitNo.Size = New System.Drawing.Size(96, 20)
        Me.lblDebitNo.TabIndex = 4
        Me.lblDebitNo.Text = "Debit No"
        '
        'fcbDebitNo
        '
        Me.fcbDebitNo.BackColor = System.Drawing.Color.LightYellow
        Me.fcbDebitNo.MaxDropDownItems = 20
        Me.fcbDebitNo.Word = Nothing
        Me.fcbDebitNo.Location = New System.Drawing.Point(104, 66)
        Me.fcbDebitNo.Name = "fcbDebitNo"
        Me.fcbDebitNo.Size = New System.Drawing.Size(216, 21)
        Me.fcbDebitNo.TabIndex = 5
        '
        'lblBillDate
        '
        Me.lblBillDate.Location = New System.Drawing.Point(8, 92)
        Me.lblBillDate.Name = "lblBillDate"
        Me.lblBillDate.Size = New System.Drawing.Size(96, 20)
        Me.lblBillDate.TabIndex = 6
        Me.lblBillDate.Text = "Date"
        '
        'dteBillDate
        '
        Me.dteBillDate.Location = New System.Drawing.Point(104, 90)
        Me.dteBillDate.Name = "dteBillDate"
        Me.dteBillDate.Size = New System.Drawing.Size(120, 20)
        Me.dteBillDate.TabIndex = 7
        Me.dteBillDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblBillRemark
        '
        Me.lblBillRemark.Location = New System.Drawing.Point(8, 116)
        Me.lblBillRemark.Name = "lblBillRemark"
        Me.lblBillRemark.Size = New System.Drawing.Size(96, 20)
        Me.lblBillRemark.TabIndex = 8
        Me.lblBillRemark.Text = "Remark"
        '
        'txtBillRemark
        '
        Me.txtBillRemark.Multiline = True
        Me.txtBillRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBillRemark.Location = New System.Drawing.Point(104, 114)
        Me.txtBillRemark.Name = "txtBillRemark"
        Me.txtBillRemark.Size = New System.Drawing.Size(216, 72)
        Me.txtBillRemark.TabIndex = 9
        Me.txtBillRemark.Text = ""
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
        'gbxDebitNoteItem
        '
        Me.gbxDebitNoteItem.Controls.Add(Me.lblBillNote)
        Me.gbxDebitNoteItem.Controls.Add(Me.txtBillNote)
        Me.gbxDebitNoteItem.Controls.Add(Me.btnAdd)
        Me.gbxDebitNoteItem.Controls.Add(Me.btnDelete)
        Me.gbxDebitNoteItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDebitNoteItem.Location = New System.Drawing.Point(672, 236)
        Me.gbxDebitNoteItem.Name = "gbxDebitNoteItem"
        Me.gbxDebitNoteItem.Size = New System.Drawing.Size(328, 112)
        Me.gbxDebitNoteItem.TabIndex = 3
        Me.gbxDebitNoteItem.TabStop = False
        Me.gbxDebitNoteItem.Text = "Debit Note Item"
        '
        'lblBillNote
        '
        Me.lblBillNote.Location = New System.Drawing.Point(8, 20)
        Me.lblBillNote.Name = "lblBillNote"
        Me.lblBillNote.Size = New System.Drawing.Size(96, 20)
        Me.lblBillNote.TabIndex = 0
        Me.lblBillNote.Text = "Note"
        '
        'txtBillNote
        '
        Me.txtBillNote.Multiline = True
        Me.txtBillNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBillNote.Location = New System.Drawing.Point(104, 18)
        Me.txtBillNote.Name = "txtBillNote"
        Me.txtBillNote.Size = New System.Drawing.Size(216, 48)
        Me.txtBillNote.TabIndex = 1
        Me.txtBillNote.Text = ""
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(168, 76)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(248, 76)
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
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlMaterialNameNo, Me.pnlDebitValue, Me.pnlBillInstAmount})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(1000, 22)
        Me.barInfo.Text = "Info"
        '
        'pnlMaterialNameNo
        '
        Me.pnlMaterialNameNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlMaterialNameNo.Width = 10
        '
        'pnlDebitValue
        '
        Me.pnlDebitValue.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlDebitValue.Width = 10
        '
        'pnlBillInstAmount
        '
        Me.pnlBillInstAmount.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlBillInstAmount.Width = 10
        '
        'FormContextMenu
        '
        Me.FormContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnChangeLabel, Me.cmnHelp})
        Me.cmnChangeLabel.Index = 0
        Me.cmnChangeLabel.Text = "Change Label"
        Me.cmnHelp.Index = 1
        Me.cmnHelp.Text = "Help"
        '
        'frmDiscrepancyDebitNote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.grdDiscrepancy)
        Me.Controls.Add(Me.grdSupplierBill)
        Me.Controls.Add(Me.gbxDebitNote)
        Me.Controls.Add(Me.gbxDebitNoteItem)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.ContextMenu = Me.FormContextMenu
        Me.Name = "frmDiscrepancyDebitNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrepancy Debit Note"
        CType(Me.grdDiscrepancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSupplierBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMaterialNameNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDebitValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBillInstAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDebitNote.ResumeLayout(False)
        Me.gbxDebitNoteItem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdDiscrepancy As EagleControlLibrary.MaterialReceiveGrid
    Friend WithEvents grdSupplierBill As EagleControlLibrary.SupplierBillGrid
    Friend WithEvents gbxDebitNote As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplierWithDiscrepancy As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblDebitNo As System.Windows.Forms.Label
    Friend WithEvents fcbDebitNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblBillDate As System.Windows.Forms.Label
    Friend WithEvents dteBillDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBillRemark As System.Windows.Forms.Label
    Friend WithEvents txtBillRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents gbxDebitNoteItem As System.Windows.Forms.GroupBox
    Friend WithEvents lblBillNote As System.Windows.Forms.Label
    Friend WithEvents txtBillNote As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlDebitValue As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlBillInstAmount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
