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
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("quotesearch")
        With clsEagle
            .增單位("pc", "piece", MasterFormTests.NONE)
            For Each sName As String In New String() {"Bolt", "Nut"}
                .增項目_基本(.piUnitID, "", sName, "", False, MasterFormTests.NONE)
                .增材料(.piItemID, MasterFormTests.ORG, 0, "", False, MasterFormTests.NONE)
            Next
        End With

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

End Class
