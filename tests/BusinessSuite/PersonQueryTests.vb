Imports Business_Suite

''' <summary>
''' Person Query lists the persons the Person Editor makes, on a fresh Eagle1 database of the
''' SQL Server stand-in.
''' </summary>
<Collection("Business Suite forms")>
Public Class PersonQueryTests

    <Fact>
    Public Sub PersonQuery_ListsThePersonsMadeInPersonEditorOnOpen_AndFindsOneByName()
        ' Starts on the database fcnNewDatabase makes for "personquery", so the grid counts below
        ' see only the two persons added here.
        MasterFormTests.fcnNewDatabase("personquery")

        ' Two persons as a user adds them, the gender left blank as the editor allows.
        Dim frm As New frmPerson
        ' fcnRun shows the form, runs the lambda against it and returns a list of strings; an
        ' empty list is the pass condition, and joining it with line feeds puts every entry into
        ' the failure message.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          For Each sName As String In New String() {"Lim Mei Ling", "Tan Ah Kow"}
                                                                              frm.txtFullName.Text = sName
                                                                              frm.txtPlace.Text = "3 Jalan Tiga"
                                                                              frm.btnAdd.PerformClick()
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))

        Dim frmQuery As New frmPersonQuery
        Dim iListed, iFound As Integer
        Dim sFound As String = ""
        alOpened = MasterFormTests.fcnRun(frmQuery, Sub()
                                                        iListed = CType(frmQuery.grdPerson.DataSource, DataView).Count
                                                        ' The grid's source is a DataView, so its Count
                                                        ' after the search text changes gives the filtered
                                                        ' rows: "Mei" matches "Lim Mei Ling" but not "Tan Ah
                                                        ' Kow", so 2 on open becomes 1.
                                                        frmQuery.txtSearchFullName.Text = "Mei"
                                                        iFound = CType(frmQuery.grdPerson.DataSource, DataView).Count
                                                        ' psFullName is read after the filter, so it names
                                                        ' the one row left.
                                                        sFound = frmQuery.grdPerson.psFullName
                                                    End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(2, iListed)
        Assert.Equal(1, iFound)
        Assert.Equal("Lim Mei Ling", sFound)
    End Sub

End Class
