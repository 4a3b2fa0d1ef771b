<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPosition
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

    Friend WithEvents grdPosition As EagleControlLibrary.PositionGrid
    Friend WithEvents gbxPosition As System.Windows.Forms.GroupBox
    Friend WithEvents lblDepartmentName As System.Windows.Forms.Label
    Friend WithEvents fcbDepartmentName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblTitleName As System.Windows.Forms.Label
    Friend WithEvents fcbTitleName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPositionWEFrom As System.Windows.Forms.Label
    Friend WithEvents dtePositionWEFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPositionWETill As System.Windows.Forms.Label
    Friend WithEvents txtPositionWETill As System.Windows.Forms.TextBox
    Friend WithEvents lblPositionNote As System.Windows.Forms.Label
    Friend WithEvents txtPositionNote As System.Windows.Forms.TextBox
    Friend WithEvents chkOldPosition As System.Windows.Forms.CheckBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlFullName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlEmployeeNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlIdentityNo As System.Windows.Forms.StatusBarPanel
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
        Me.grdPosition = New EagleControlLibrary.PositionGrid
        Me.gbxPosition = New System.Windows.Forms.GroupBox
        Me.lblDepartmentName = New System.Windows.Forms.Label
        Me.fcbDepartmentName = New EagleControlLibrary.FieldComboBox
        Me.lblTitleName = New System.Windows.Forms.Label
        Me.fcbTitleName = New EagleControlLibrary.FieldComboBox
        Me.lblPositionWEFrom = New System.Windows.Forms.Label
        Me.dtePositionWEFrom = New System.Windows.Forms.DateTimePicker
        Me.lblPositionWETill = New System.Windows.Forms.Label
        Me.txtPositionWETill = New System.Windows.Forms.TextBox
        Me.lblPositionNote = New System.Windows.Forms.Label
        Me.txtPositionNote = New System.Windows.Forms.TextBox
        Me.chkOldPosition = New System.Windows.Forms.CheckBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.barInfo = New System.Windows.Forms.StatusBar
        Me.pnlFullName = New System.Windows.Forms.StatusBarPanel
        Me.pnlEmployeeNo = New System.Windows.Forms.StatusBarPanel
        Me.pnlIdentityNo = New System.Windows.Forms.StatusBarPanel
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFullName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlEmployeeNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlIdentityNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPosition.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdPosition
        '
        Me.grdPosition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPosition.CaptionText = "Position"
        Me.grdPosition.DataMember = ""
        Me.grdPosition.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPosition.Location = New System.Drawing.Point(8, 8)
        Me.grdPosition.Name = "grdPosition"
        Me.grdPosition.ReadOnly = True
        Me.grdPosition.Size = New System.Drawing.Size(440, 320)
        Me.grdPosition.TabIndex = 0
        Me.grdPosition.TabStop = False
        '
        'gbxPosition
        '
        Me.gbxPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPosition.Controls.Add(Me.lblDepartmentName)
        Me.gbxPosition.Controls.Add(Me.fcbDepartmentName)
        Me.gbxPosition.Controls.Add(Me.lblTitleName)
        Me.gbxPosition.Controls.Add(Me.fcbTitleName)
        Me.gbxPosition.Controls.Add(Me.lblPositionWEFrom)
        Me.gbxPosition.Controls.Add(Me.dtePositionWEFrom)
        Me.gbxPosition.Controls.Add(Me.lblPositionWETill)
        Me.gbxPosition.Controls.Add(Me.txtPositionWETill)
        Me.gbxPosition.Controls.Add(Me.lblPositionNote)
        Me.gbxPosition.Controls.Add(Me.txtPositionNote)
        Me.gbxPosition.Controls.Add(Me.chkOldPosition)
        Me.gbxPosition.Location = New System.Drawing.Point(456, 8)
        Me.gbxPosition.Name = "gbxPosition"
        Me.gbxPosition.Size = New System.Drawing.Size(248, 288)
        Me.gbxPosition.TabIndex = 1
        Me.gbxPosition.TabStop = False
        Me.gbxPosition.Text = "Position"
        '
        'lblDepartmentName
        '
        Me.lblDepartmentName.Location = New System.Drawing.Point(8, 16)
        Me.lblDepartmentName.Name = "lblDepartmentName"
        Me.lblDepartmentName.Size = New System.Drawing.Size(232, 16)
        Me.lblDepartmentName.Text = "Department"
        '
        'fcbDepartmentName
        '
        Me.fcbDepartmentName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.NotEditable
        Me.fcbDepartmentName.Location = New System.Drawing.Point(8, 32)
        Me.fcbDepartmentName.Name = "fcbDepartmentName"
        Me.fcbDepartmentName.Size = New System.Drawing.Size(232, 21)
        Me.fcbDepartmentName.TabIndex = 0
        '
        'lblTitleName
        '
        Me.lblTitleName.Location = New System.Drawing.Point(8, 56)
        Me.lblTitleName.Name = "lblTitleName"
        Me.lblTitleName.Size = New System.Drawing.Size(232, 16)
        Me.lblTitleName.Text = "Title"
        '
        'fcbTitleName
        '
        Me.fcbTitleName.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Editable
        Me.fcbTitleName.Location = New System.Drawing.Point(8, 72)
        Me.fcbTitleName.Name = "fcbTitleName"
        Me.fcbTitleName.Size = New System.Drawing.Size(232, 21)
        Me.fcbTitleName.TabIndex = 1
        '
        'lblPositionWEFrom
        '
        Me.lblPositionWEFrom.Location = New System.Drawing.Point(8, 96)
        Me.lblPositionWEFrom.Name = "lblPositionWEFrom"
        Me.lblPositionWEFrom.Size = New System.Drawing.Size(112, 16)
        Me.lblPositionWEFrom.Text = "With Effect From"
        '
        'dtePositionWEFrom
        '
        Me.dtePositionWEFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtePositionWEFrom.Location = New System.Drawing.Point(8, 112)
        Me.dtePositionWEFrom.Name = "dtePositionWEFrom"
        Me.dtePositionWEFrom.Size = New System.Drawing.Size(112, 20)
        Me.dtePositionWEFrom.TabIndex = 2
        '
        'lblPositionWETill
        '
        Me.lblPositionWETill.Location = New System.Drawing.Point(128, 96)
        Me.lblPositionWETill.Name = "lblPositionWETill"
        Me.lblPositionWETill.Size = New System.Drawing.Size(112, 16)
        Me.lblPositionWETill.Text = "Till"
        '
        'txtPositionWETill
        '
        Me.txtPositionWETill.Location = New System.Drawing.Point(128, 112)
        Me.txtPositionWETill.Name = "txtPositionWETill"
        Me.txtPositionWETill.ReadOnly = True
        Me.txtPositionWETill.Size = New System.Drawing.Size(112, 20)
        Me.txtPositionWETill.TabIndex = 3
        Me.txtPositionWETill.TabStop = False
        '
        'lblPositionNote
        '
        Me.lblPositionNote.Location = New System.Drawing.Point(8, 136)
        Me.lblPositionNote.Name = "lblPositionNote"
        Me.lblPositionNote.Size = New System.Drawing.Size(232, 16)
        Me.lblPositionNote.Text = "Job Description"
        '
        'txtPositionNote
        '
        Me.txtPositionNote.Location = New System.Drawing.Point(8, 152)
        Me.txtPositionNote.MaxLength = 1000
        Me.txtPositionNote.Multiline = True
        Me.txtPositionNote.Name = "txtPositionNote"
        Me.txtPositionNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPositionNote.Size = New System.Drawing.Size(232, 96)
        Me.txtPositionNote.TabIndex = 4
        '
        'chkOldPosition
        '
        Me.chkOldPosition.Enabled = False
        Me.chkOldPosition.Location = New System.Drawing.Point(8, 256)
        Me.chkOldPosition.Name = "chkOldPosition"
        Me.chkOldPosition.Size = New System.Drawing.Size(232, 24)
        Me.chkOldPosition.TabIndex = 5
        Me.chkOldPosition.TabStop = False
        Me.chkOldPosition.Text = "Old Position"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(464, 304)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "&Next"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(544, 304)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "&Add"
        '
        'btnCorrect
        '
        Me.btnCorrect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCorrect.Location = New System.Drawing.Point(624, 304)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 4
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(544, 336)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(624, 336)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 368)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlFullName, Me.pnlEmployeeNo, Me.pnlIdentityNo})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(712, 22)
        Me.barInfo.TabIndex = 7
        '
        'pnlFullName
        '
        Me.pnlFullName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlFullName.Name = "pnlFullName"
        '
        'pnlEmployeeNo
        '
        Me.pnlEmployeeNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlEmployeeNo.Name = "pnlEmployeeNo"
        '
        'pnlIdentityNo
        '
        Me.pnlIdentityNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlIdentityNo.Name = "pnlIdentityNo"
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
        'frmPosition
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(712, 390)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdPosition)
        Me.Controls.Add(Me.gbxPosition)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barInfo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPosition"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Position"
        CType(Me.grdPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFullName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlEmployeeNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlIdentityNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPosition.ResumeLayout(False)
        Me.gbxPosition.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
