Partial Public Class PersonNameComboBox
    Inherits System.Windows.Forms.ComboBox

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
            If (Not components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'PersonNameComboBox
        '
        Me.MaxDropDownItems = 10
        Me.Size = New System.Drawing.Size(208, 21)

    End Sub

End Class
