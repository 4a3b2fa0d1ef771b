''' <summary>
''' What each grid does after it binds its view, for Mono's DataGrid.
''' </summary>
Friend Module GridFocus

    ''' <summary>
    ''' An empty list takes no focus: Mono's DataGrid keeps its current cell on a row 0 that is not there
    ''' and ends the program on a key (Tab, an arrow). A grid emptied under the focus hands it on, as Mono
    ''' leaves it on the disabled grid's hidden cell editor.
    ''' </summary>
    Friend Sub sbrNoFocusWhenEmpty(ByVal grd As DataGrid, ByVal dv As DataView)
        grd.Enabled = dv.Count > 0
        If grd.ContainsFocus AndAlso Not grd.Enabled Then grd.FindForm.SelectNextControl(grd, True, True, True, True)
    End Sub

End Module
