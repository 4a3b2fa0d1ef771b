Partial Class MaterialCostGrid
    Inherits System.Windows.Forms.DataGrid

    'MaterialCostGrid overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    'not used in this code
    Private components As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        'NOTE: The following procedure is required by the Windows form Designer
        'It can be modified using the Windows form Designer.  
        'Do not modify it using the code editor.
        Me.BeginInit()
        Me.CaptionText = "Material Cost"
        Me.ReadOnly = True
        Me.Size = New System.Drawing.Size(368, 120)
        Me.TabStop = False

        'MaterialCostGrid
        Me.EndInit()

    End Sub

End Class
