<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txtUnitName As System.Windows.Forms.TextBox
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
    Friend WithEvents lblUnitName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents fcbUnitSign As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtUnitName = New System.Windows.Forms.TextBox
        Me.lblUnitSign = New System.Windows.Forms.Label
        Me.lblUnitName = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnCorrect = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.fcbUnitSign = New EagleControlLibrary.FieldComboBox
        Me.FormContextMenu = New System.Windows.Forms.ContextMenu
        Me.cmnChangeLabel = New System.Windows.Forms.MenuItem
        Me.cmnHelp = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtUnitName
        '
        Me.txtUnitName.Location = New System.Drawing.Point(88, 32)
        Me.txtUnitName.MaxLength = 50
        Me.txtUnitName.Name = "txtUnitName"
        Me.txtUnitName.Size = New System.Drawing.Size(152, 20)
        Me.txtUnitName.TabIndex = 1
        Me.txtUnitName.Text = ""
        '
        'lblUnitSign
        '
        Me.lblUnitSign.Location = New System.Drawing.Point(8, 8)
        Me.lblUnitSign.Name = "lblUnitSign"
        Me.lblUnitSign.Size = New System.Drawing.Size(80, 16)
        Me.lblUnitSign.TabIndex = 2
        Me.lblUnitSign.Text = "Unit"
        '
        'lblUnitName
        '
        Me.lblUnitName.Location = New System.Drawing.Point(8, 32)
        Me.lblUnitName.Name = "lblUnitName"
        Me.lblUnitName.Size = New System.Drawing.Size(80, 16)
        Me.lblUnitName.TabIndex = 3
        Me.lblUnitName.Text = "Unit Name"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(168, 96)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "E&xit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(168, 64)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.Location = New System.Drawing.Point(88, 64)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 3
        Me.btnCorrect.Text = "&Correct"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 64)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "&Add"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(88, 96)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(72, 24)
        Me.btnReset.TabIndex = 5
        Me.btnReset.Text = "&Reset"
        '
        'fcbUnitSign
        '
        Me.fcbUnitSign.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.ALL
        Me.fcbUnitSign.BackColor = System.Drawing.SystemColors.Window
        Me.fcbUnitSign.DisplayMember = "UnitSign"
        Me.fcbUnitSign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fcbUnitSign.Location = New System.Drawing.Point(88, 8)
        Me.fcbUnitSign.Mandatory = False
        Me.fcbUnitSign.MaxDropDownItems = 20
        Me.fcbUnitSign.MaxLength = 10
        Me.fcbUnitSign.Name = "fcbUnitSign"
        Me.fcbUnitSign.Size = New System.Drawing.Size(152, 21)
        Me.fcbUnitSign.TabIndex = 0
        Me.fcbUnitSign.ValueMember = "UnitID"
        Me.fcbUnitSign.Word = Nothing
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
        'frmUnit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(248, 126)
        Me.ContextMenu = Me.FormContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.fcbUnitSign)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.lblUnitName)
        Me.Controls.Add(Me.lblUnitSign)
        Me.Controls.Add(Me.txtUnitName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unit Editor"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
