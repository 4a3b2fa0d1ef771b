''' <summary>
''' What each grid does after it binds its view, for Mono's DataGrid.
''' </summary>
Friend Module GridFocus

    ''' <summary>
    ''' An empty list takes no focus: Mono's DataGrid keeps its current cell on a row 0 that is not there
    ''' and ends the program on a key (Tab, an arrow). A grid emptied under the focus hands it on, as Mono
    ''' leaves it on the disabled grid's hidden cell editor.
    ''' Nor does a grid the user is not in take the focus: Mono's DataGrid ends each move of its current cell
    ''' (a form's CurrentRowIndex after a load, while the user types elsewhere) by focusing its cell editor,
    ''' so the cell editors wait until the form's handler has ended. And Mono raises CurrentCellChanged when
    ''' CurrentRowIndex names the row the grid is on, unless it edits that row: a load (while the grid's own
    ''' NotLoadDataSet keeps the forms' handlers quiet, not a view) leaves the grid editing the row 0 it is on.
    ''' The cell editors of columns that a form's new table style replaced (ShowColumn, as the grid is resized)
    ''' stay on Mono's DataGrid showing the cell they last edited, over the rows loaded since: they are hidden.
    ''' </summary>
    Friend Sub sbrNoFocusWhenEmpty(ByVal grd As DataGrid, ByVal dv As DataView)
        Dim lstEditor As New List(Of Control)
        For Each ts As DataGridTableStyle In grd.TableStyles
            lstEditor.AddRange(ts.GridColumnStyles.OfType(Of DataGridTextBoxColumn).Select(Function(col) CType(col.TextBox, Control)))
        Next
        For Each ctl As Control In grd.Controls
            If TypeOf ctl Is TextBox AndAlso Not lstEditor.Contains(ctl) Then ctl.Hide()
        Next
        If grd.IsHandleCreated AndAlso Not grd.ContainsFocus Then
            sbrCellEditors(grd, False)
            grd.BeginInvoke(New Action(Of DataGrid, Boolean)(AddressOf sbrCellEditors), grd, True)
        End If
        If grd.VisibleRowCount > 0 AndAlso Not CObj(grd).NotLoadDataSet Then grd.CurrentRowIndex = 0
        grd.Enabled = dv.Count > 0
        If grd.ContainsFocus AndAlso Not grd.Enabled Then grd.FindForm.SelectNextControl(grd, True, True, True, True)
    End Sub

    ''' <summary>The text boxes that edit the grid's cells able to take the focus, or not.</summary>
    Private Sub sbrCellEditors(ByVal grd As DataGrid, ByVal bEnabled As Boolean)
        For Each ctl As Control In grd.Controls
            If TypeOf ctl Is TextBox Then ctl.Enabled = bEnabled
        Next
    End Sub

End Module
