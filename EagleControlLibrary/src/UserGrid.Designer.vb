Partial Class UserGrid

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'Do not modify the following code
    'You can modify it using the Component Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'UserGrid
        '
        Me.Name = "UserGrid"
        Me.Size = New System.Drawing.Size(496, 150)

    End Sub

End Class
