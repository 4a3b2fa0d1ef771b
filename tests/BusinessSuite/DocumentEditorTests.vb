Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' Master Data > Document Editor, opened as its menu opens it on a fresh database of the SQL Server stand-in
''' and worked as a user works it: a name typed into the box's edit field, then a button clicked.
''' </summary>
<Collection("Business Suite forms")>
Public Class DocumentEditorTests

    <Fact>
    Public Sub Delete_OfANameTypedInFull_DeletesThatDocument()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("document")
        clsEagle.增文件(1, "Cheque A", New Byte() {}, New Byte() {}, MasterFormTests.NONE)
        clsEagle.增文件(1, "Cheque B", New Byte() {}, New Byte() {}, MasterFormTests.NONE)

        Dim frm As New frmDocument
        Dim alOpened As List(Of String) = AdministrationTests.fcnRun(Sub() MasterFormTests.fcnRun(frm, Sub()
            ' The keys go to the box's edit field (Mono's ComboBox.textbox_ctrl), not through the box's Text.
            Dim txtEdit As TextBox = CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm.fcbDocumentName), TextBox)
            frm.fcbDocumentName.Focus()
            txtEdit.Text = "Cheque B"
            frm.btnDelete.Focus()
            frm.btnDelete.PerformClick()
        End Sub), "OK")

        Assert.Equal(New String() {"Delete Document"}, alOpened.ToArray())
        Assert.Equal("Cheque A", CStr(MasterFormTests.fcnScalar("SELECT MAX(DocumentName) FROM Document")))
    End Sub

    <Fact>
    Public Sub Add_OfANewName_StoresTheImageBytesOnly()
        MasterFormTests.fcnNewDatabase("documentadd")

        Dim frm As New frmDocument
        Dim gSaved() As Byte = Nothing
        MasterFormTests.fcnRun(frm, Sub()
            Dim txtEdit As TextBox = CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm.fcbDocumentName), TextBox)
            frm.fcbReportName.SelectedValue = CShort(1)
            frm.fcbDocumentName.Focus()
            txtEdit.Text = "Cheque C"
            frm.btnAdd.Focus()
            frm.btnAdd.PerformClick()
            Dim ms As New MemoryStream
            frm.picImageFront.Image.Save(ms, frm.picImageFront.Image.RawFormat)
            gSaved = ms.ToArray()
        End Sub)

        Assert.Equal(gSaved, CType(MasterFormTests.fcnScalar("SELECT DocumentImageFront FROM Document WHERE DocumentName = 'Cheque C'"), Byte()))
    End Sub

End Class
