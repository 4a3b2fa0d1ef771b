<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommonEditor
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
    Friend WithEvents fcbComboBox As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblColumnName As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents infInUsed As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fcbComboBox = New EagleControlLibrary.FieldComboBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCorrect = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblColumnName = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.infInUsed = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'fcbComboBox
        '
        Me.fcbComboBox.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.Yes
        Me.fcbComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.fcbComboBox.ForeColor = System.Drawing.Color.Black
        Me.fcbComboBox.Location = New System.Drawing.Point(8, 24)
        Me.fcbComboBox.Mandatory = False
        Me.fcbComboBox.MaxDropDownItems = 20
        Me.fcbComboBox.MaxLength = 100
        Me.fcbComboBox.Name = "fcbComboBox"
        Me.fcbComboBox.Size = New System.Drawing.Size(312, 21)
        Me.fcbComboBox.TabIndex = 0
        Me.fcbComboBox.Word = Nothing
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(168, 88)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        '
        'btnCorrect
        '
        Me.btnCorrect.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCorrect.Location = New System.Drawing.Point(88, 88)
        Me.btnCorrect.Name = "btnCorrect"
        Me.btnCorrect.Size = New System.Drawing.Size(72, 24)
        Me.btnCorrect.TabIndex = 1
        Me.btnCorrect.Text = "&Correct"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(248, 88)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'lblColumnName
        '
        Me.lblColumnName.Location = New System.Drawing.Point(8, 8)
        Me.lblColumnName.Name = "lblColumnName"
        Me.lblColumnName.Size = New System.Drawing.Size(312, 16)
        Me.lblColumnName.TabIndex = 13
        '
        'infInUsed
        '
        Me.infInUsed.Location = New System.Drawing.Point(8, 48)
        Me.infInUsed.Name = "infInUsed"
        Me.infInUsed.Size = New System.Drawing.Size(312, 32)
        Me.infInUsed.TabIndex = 14
        '
        'frmCommonEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(328, 118)
        Me.ControlBox = False
        Me.Controls.Add(Me.infInUsed)
        Me.Controls.Add(Me.lblColumnName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCorrect)
        Me.Controls.Add(Me.fcbComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmCommonEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editor"
        Me.ResumeLayout(False)

    End Sub

End Class
