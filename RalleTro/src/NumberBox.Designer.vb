Partial Class NumberBox
    Inherits System.Windows.Forms.TextBox

#Region " Component Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'NumberBox
        '
        Me.MaxLength = 21
        Me.Text = "0"
        Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right

    End Sub

#End Region

End Class
