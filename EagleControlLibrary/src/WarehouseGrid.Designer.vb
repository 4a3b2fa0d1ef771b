Partial Class WarehouseGrid
    Inherits System.Windows.Forms.DataGrid

    Private components As System.ComponentModel.IContainer

    ' WarehouseGrid overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BeginInit()
        '
        'WarehouseGrid
        '
        Me.CaptionText = "Warehouse"
        Me.ReadOnly = True
        Me.Size = New System.Drawing.Size(458, 280)
        Me.TabStop = False
        Me.EndInit()

    End Sub

End Class
