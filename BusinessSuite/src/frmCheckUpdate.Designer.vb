<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblProgramVersion As System.Windows.Forms.Label
    Friend WithEvents infProgramVersion As System.Windows.Forms.Label
    Friend WithEvents infMessage As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblProgramVersion = New System.Windows.Forms.Label
        Me.infProgramVersion = New System.Windows.Forms.Label
        Me.infMessage = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblProgramVersion
        '
        Me.lblProgramVersion.Location = New System.Drawing.Point(8, 16)
        Me.lblProgramVersion.Name = "lblProgramVersion"
        Me.lblProgramVersion.Size = New System.Drawing.Size(112, 16)
        Me.lblProgramVersion.TabIndex = 1
        Me.lblProgramVersion.Text = "Program Version"
        '
        'infProgramVersion
        '
        Me.infProgramVersion.Location = New System.Drawing.Point(120, 16)
        Me.infProgramVersion.Name = "infProgramVersion"
        Me.infProgramVersion.Size = New System.Drawing.Size(200, 16)
        Me.infProgramVersion.TabIndex = 2
        '
        'infMessage
        '
        Me.infMessage.Location = New System.Drawing.Point(8, 40)
        Me.infMessage.Name = "infMessage"
        Me.infMessage.Size = New System.Drawing.Size(312, 48)
        Me.infMessage.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(248, 96)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        '
        'frmCheckUpdate
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(328, 128)
        Me.Controls.Add(Me.lblProgramVersion)
        Me.Controls.Add(Me.infProgramVersion)
        Me.Controls.Add(Me.infMessage)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Update"
        Me.ResumeLayout(False)

    End Sub
End Class
