Partial Class frmEvent
    Inherits System.Windows.Forms.Form

    '表單覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具所需的
    '物件元件
    Friend WithEvents lstEvent As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstEvent = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.prgProgress = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'lstEvent
        '
        Me.lstEvent.Location = New System.Drawing.Point(8, 8)
        Me.lstEvent.Name = "lstEvent"
        Me.lstEvent.Size = New System.Drawing.Size(456, 238)
        Me.lstEvent.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(392, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'prgProgress
        '
        Me.prgProgress.Location = New System.Drawing.Point(8, 256)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(384, 16)
        Me.prgProgress.TabIndex = 3
        '
        'frmEvent
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(472, 286)
        Me.ControlBox = False
        Me.Controls.Add(Me.prgProgress)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstEvent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmEvent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Event"
        Me.ResumeLayout(False)

    End Sub

End Class
