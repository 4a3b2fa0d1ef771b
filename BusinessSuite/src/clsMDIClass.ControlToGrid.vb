Partial Public Class clsMDIClass

    ''' <summary>
    ''' Leaves the control in pgrdDataGrid when it is a grid (DataGrid or one of the library's grids),
    ''' so the translation code can go on to its column headers; any other control leaves Nothing.
    ''' </summary>
    Public Sub 換控制為格表(ByVal ctlControl As Control)
        pgrdDataGrid = TryCast(ctlControl, DataGrid)
    End Sub

End Class
