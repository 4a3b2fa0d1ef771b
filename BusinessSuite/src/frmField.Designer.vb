<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmField
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents txtFieldName As System.Windows.Forms.TextBox
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtFieldNote As System.Windows.Forms.TextBox
    Friend WithEvents grdField As EagleControlLibrary.FieldGrid
    Friend WithEvents lblFieldNote As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grdField = New EagleControlLibrary.FieldGrid
        Me.btnNext = New System.Windows.Forms.Button
        Me.txtFieldNote = New System.Windows.Forms.TextBox
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.txtFieldName = New System.Windows.Forms.TextBox
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblFieldNote = New System.Windows.Forms.Label
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grdField, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdField
        '
        Me.grdField.CaptionText = "Field"
        Me.grdField.DataMember = ""
        Me.grdField.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdField.Location = New System.Drawing.Point(8, 8)
        Me.grdField.Name = "grdField"
        Me.grdField.ReadOnly = True
        Me.grdField.ShowColumn = EagleControlLibrary.FieldGrid.eGridStyle.FullList_Auto
        Me.grdField.Size = New System.Drawing.Size(512, 360)
        Me.grdField.SortBy = EagleControlLibrary.FieldGrid.eSortOrder.FieldID
        Me.grdField.TabIndex = 0
        Me.grdField.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(128, 448)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 24)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Nex&t"
        '
        'txtFieldNote
        '
        Me.txtFieldNote.Location = New System.Drawing.Point(128, 400)
        Me.txtFieldNote.MaxLength = 1000
        Me.txtFieldNote.Multiline = True
        Me.txtFieldNote.Name = "txtFieldNote"
        Me.txtFieldNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFieldNote.Size = New System.Drawing.Size(392, 40)
        Me.txtFieldNote.TabIndex = 1
        Me.txtFieldNote.Text = ""
        '
        'lblFieldName
        '
        Me.lblFieldName.Location = New System.Drawing.Point(8, 376)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(120, 16)
        Me.lblFieldName.TabIndex = 2
        Me.lblFieldName.Text = "Field"
        '
        'txtFieldName
        '
        Me.txtFieldName.BackColor = System.Drawing.Color.LightYellow
        Me.txtFieldName.Location = New System.Drawing.Point(128, 376)
        Me.txtFieldName.MaxLength = 50
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.Size = New System.Drawing.Size(392, 20)
        Me.txtFieldName.TabIndex = 0
        Me.txtFieldName.Text = ""
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(288, 448)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 3
        Me.btnCorrect.Text = "&Correct"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(368, 448)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(448, 448)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(208, 448)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        '
        'lblFieldNote
        '
        Me.lblFieldNote.Location = New System.Drawing.Point(8, 400)
        Me.lblFieldNote.Name = "lblFieldNote"
        Me.lblFieldNote.Size = New System.Drawing.Size(120, 16)
        Me.lblFieldNote.TabIndex = 13
        Me.lblFieldNote.Text = "Note"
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
        'frmField
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 478)
        Me.ContextMenu = Me.FormContextMenu
        Me.Controls.Add(Me.grdField)
        Me.Controls.Add(Me.txtFieldNote)
        Me.Controls.Add(Me.txtFieldName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblFieldNote)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmField"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Field Editor"
        CType(Me.grdField, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
