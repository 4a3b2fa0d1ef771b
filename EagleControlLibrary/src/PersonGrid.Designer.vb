Partial Public Class PersonGrid
    Inherits System.Windows.Forms.DataGrid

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
        DirectCast(Me, System.ComponentModel.ISupportInitialize).BeginInit()

        Me.ReadOnly = True
        Me.Size = New System.Drawing.Size(368, 120)
        Me.TabStop = False

        DirectCast(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
