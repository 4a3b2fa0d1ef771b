Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' Forms whose grids are filtered or loaded again while the user works (issue 23), driven as a user drives
''' them on a fresh Eagle1 database of the SQL Server stand-in.
''' </summary>
<Collection("Business Suite forms")>
Public Class GridReloadFormTests

    <Fact>
    Public Sub MaterialQuote_TheSearchBoxKeepsTheFocusWhileAWordIsTyped()
        sbrNewDatabaseWithBoltAndNut("quotesearch")

        Dim frm As New frmMaterialQuote
        Dim alFocused As New List(Of Boolean)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          frm.txtSearchMaterialNameNo.Focus()
                                                                          For Each sTyped As String In New String() {"B", "Bo", "Box", "Bo"}
                                                                              frm.txtSearchMaterialNameNo.Text = sTyped
                                                                              Application.DoEvents()
                                                                              alFocused.Add(frm.txtSearchMaterialNameNo.Focused)
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(New Boolean() {True, True, True, True}, alFocused.ToArray)
    End Sub

    <Fact>
    Public Sub MaterialQuery_KeysOnTheGridThatTheSearchLeftEmptyKeepTheProgramRunning()
        sbrNewDatabaseWithBoltAndNut("queryempty")

        Dim frm As New frmMaterialQuery
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' A click on a name gives the grid's cell editor the focus; then the search leaves no material.
                                                                          frm.grdMaterial.Focus()
                                                                          frm.grdMaterial.CurrentCell = New DataGridCell(1, 6)
                                                                          Application.DoEvents()
                                                                          frm.txtSearchMaterialNameNo.Text = "zzz"
                                                                          Application.DoEvents()
                                                                          fcnPressKey(frm, Keys.ControlKey)    ' the Ctrl of Ctrl+F4
                                                                          frm.grdMaterial.Focus()    ' as a click on the empty grid
                                                                          Application.DoEvents()
                                                                          fcnPressKey(frm, Keys.Tab)
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
    End Sub

    ''' <summary>A fresh database whose organization has the materials Bolt and Nut (unit pc).</summary>
    Private Shared Sub sbrNewDatabaseWithBoltAndNut(ByVal sPrefix As String)
        With MasterFormTests.fcnNewDatabase(sPrefix)
            .增單位("pc", "piece", MasterFormTests.NONE)
            For Each sName As String In New String() {"Bolt", "Nut"}
                .增項目_基本(.piUnitID, "", sName, "", False, MasterFormTests.NONE)
                .增材料(.piItemID, MasterFormTests.ORG, 0, "", False, MasterFormTests.NONE)
            Next
        End With
    End Sub

    ''' <summary>A key pressed on the control that holds the focus, handed on as Mono's message loop hands on a key.</summary>
    Private Shared Function fcnPressKey(ByVal ctlParent As Control, ByVal keyPressed As Keys) As Boolean
        For Each ctl As Control In ctlParent.Controls
            If ctl.Focused Then
                Dim msgKeyDown As Message = Message.Create(ctl.Handle, &H100, New IntPtr(keyPressed), IntPtr.Zero)
                If ctl.PreProcessControlMessage(msgKeyDown) <> PreProcessControlState.MessageProcessed Then ctl.WindowTarget.OnMessage(msgKeyDown)
                Application.DoEvents()
                Return True
            End If
            If ctl.ContainsFocus AndAlso fcnPressKey(ctl, keyPressed) Then Return True
        Next
        Return False
    End Function

End Class
