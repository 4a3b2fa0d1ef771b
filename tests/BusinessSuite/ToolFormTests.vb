Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' The tool forms (the report importer), opened as the menu opens them and driven as a user drives them on a
''' fresh Eagle1 database of the SQL Server stand-in (MasterFormTests.fcnNewDatabase / fcnRun).
''' </summary>
<Collection("Business Suite forms")>
Public Class ToolFormTests

    ''' <summary>
    ''' Shows frm and runs actUser on it as MasterFormTests.fcnRun does, but answers the windows it opens: the file
    ''' dialog fdg is given the next path of qPaths and opened (cancelled when none is left), every other window (a
    ''' message box) is answered OK; their captions and texts are returned.
    ''' </summary>
    Private Shared Function fcnRunAnswering(ByVal frm As Form, ByVal fdg As FileDialog, ByVal qPaths As Queue(Of String), ByVal actUser As Action) As List(Of String)
        ' The dialog's own form, file-name box and Open button are taken from non-public fields so
        ' the watch can recognise the dialog and fill it as a user would.
        Const NONPUBLIC As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim frmDialog As Form = CType(GetType(CommonDialog).GetField("form", NONPUBLIC).GetValue(fdg), Form)
        Dim cboFileName As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", NONPUBLIC).GetValue(fdg), ComboBox)
        Dim btnOpen As Button = CType(GetType(FileDialog).GetField("openSaveButton", NONPUBLIC).GetValue(fdg), Button)
        Dim alOpened As New List(Of String)
        ' The timer ticks on the UI thread, so it keeps firing while a modal window runs its own
        ' message loop inside actUser.
        Dim tmrWatch As New Timer With {.Interval = 100}
        AddHandler tmrWatch.Tick, Sub()
                                      For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          ' Only modal windows of this thread are answered; the
                                          ' form under test and non-modal windows are left alone.
                                          If frmOpen Is frm OrElse frmOpen.InvokeRequired OrElse Not frmOpen.Modal Then Continue For
                                          ' With no path left, the dialog is cancelled, so an
                                          ' unexpected extra request ends instead of waiting.
                                          If frmOpen Is frmDialog And qPaths.Count = 0 Then
                                              frmOpen.DialogResult = DialogResult.Cancel
                                          ElseIf frmOpen Is frmDialog Then
                                              ' Each time the dialog opens it takes the next
                                              ' queued path, so the queue order must match the
                                              ' order in which actUser opens the dialog.
                                              cboFileName.Text = qPaths.Dequeue()
                                              ' Later, so a message box the dialog opens finds this watch free to answer it.
                                              frmOpen.BeginInvoke(New Action(AddressOf btnOpen.PerformClick))
                                          Else
                                              ' A message box's text is gathered from its caption
                                              ' plus every non-public string field, since the
                                              ' message need not be in Text; the test then
                                              ' searches this joined text.
                                              Dim sText As String = frmOpen.Text
                                              For Each fi As Reflection.FieldInfo In frmOpen.GetType().GetFields(NONPUBLIC)
                                                  If fi.FieldType Is GetType(String) Then sText &= " | " & CStr(fi.GetValue(frmOpen))
                                              Next
                                              alOpened.Add(sText)
                                              ' Setting DialogResult on a modal form closes it and
                                              ' returns that result to its ShowDialog call.
                                              frmOpen.DialogResult = DialogResult.OK
                                          End If
                                      Next
                                  End Sub
        ' The form is shown before the watch starts and before actUser clicks its buttons.
        frm.Show()
        tmrWatch.Start()
        Try
            actUser()
        Finally
            ' Disposing the timer ends the watch before the form closes, so no later tick reaches
            ' its windows.
            tmrWatch.Dispose()
            frm.Close()
        End Try
        ' The list holds one entry per message box, in the order they were answered.
        Return alOpened
    End Function

    <Fact>
    Public Sub ReportImporter_ACustomReportImportedRemovedAndRestored_IsOfferedByItsList()
        ' A fresh database lets the import start from a known state.
        MasterFormTests.fcnNewDatabase("reportimport")
        Dim sSource As String = Path.Combine(Path.GetTempPath(), "bs-rpt-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sSource)
        ' A minimal report file: one detail section and nothing else.
        File.WriteAllText(Path.Combine(sSource, "lsBillCustom.rpt"), "<Report><Section Name=""secDetail"" Detail=""True"" /></Report>")
        Dim sLive As String = mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & "01lsBillCustom.rpt"
        Dim sRemoved As String = Path.Combine(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & "Removed", "01lsBillCustom.rpt")

        Dim frm As New frmReportImporter
        ' The three paths serve the three dialogs in turn: the source to import, then the imported
        ' file to remove, then the removed copy to restore.
        Dim qPaths As New Queue(Of String)({Path.Combine(sSource, "lsBillCustom.rpt"), sLive, sRemoved})
        Dim bRemoved, bRestored As Boolean
        Dim alOpened As List(Of String) = fcnRunAnswering(frm, frm.OpenFileDialog1, qPaths, Sub()
                                                                                             frm.btnImport.PerformClick()
                                                                                             frm.btnRemove.PerformClick()
                                                                                             ' Both file checks are taken between the clicks,
                                                                                             ' because restore moves the file back.
                                                                                             bRemoved = File.Exists(sRemoved) And Not File.Exists(sLive)
                                                                                             frm.btnRestore.PerformClick()
                                                                                             bRestored = File.Exists(sLive) And Not File.Exists(sRemoved)
                                                                                         End Sub)
        ' Each of import, remove and restore must report success in its message box; on failure
        ' the joined messages become the assertion text.
        Assert.True(alOpened.Count = 3 And alOpened.TrueForAll(Function(s) s.Contains("successfully")), String.Join(vbLf, alOpened))
        Assert.True(bRemoved)
        Assert.True(bRestored)

        Dim frmList As New frmSupplierBillList
        Dim bCustom As Boolean
        ' The bill list must open without any message box and show the custom-bill option.
        Assert.Empty(MasterFormTests.fcnRun(frmList, Sub() bCustom = frmList.radBillCustom.Visible))
        Assert.True(bCustom)
    End Sub

    <Fact>
    Public Sub ChangeLabel_OnAFormWithALabelMadeAtRunTime_ListsTheLabelsText()
        MasterFormTests.fcnNewDatabase("changelabel")
        ' The form is built in code, and its "Total" label has no name.
        Dim frmScanned As New Form With {.Name = "frmScanned", .Text = "Scanned"}
        frmScanned.Controls.Add(New Label With {.Text = "Total"})

        ' rfrmScannedForm is set before the form runs, so it is the form whose labels are listed.
        Dim frm As New frmChangeLabel With {.rfrmScannedForm = frmScanned}
        Dim alTexts As New List(Of String)
        ' The items are read while the form is shown.
        MasterFormTests.fcnRun(frm, Sub() alTexts.AddRange(frm.lvwTranslate.Items.Cast(Of ListViewItem).Select(Function(itm) itm.Text)))
        Assert.Contains("Total", alTexts)
    End Sub

    <Fact>
    Public Sub Translation_OfAFormWithALabelMadeAtRunTime_TranslatesItsNamedLabel()
        Dim clsEagle As EagleClass = MasterFormTests.fcnNewDatabase("translate")
        ' 維翻譯 writes a row for the organization with "Name" and "Nom"; the assertion below expects
        ' "Nom" as lblName's new text.
        clsEagle.維翻譯(MasterFormTests.ORG, "Name", "Name", "Nom", "", EagleClass.ePOP.THROW_EX)
        Dim frmScanned As New Form With {.Name = "frmScanned", .Text = "Scanned"}
        frmScanned.Controls.Add(New Label With {.Text = "Total"})
        ' lblName is named, unlike the "Total" label, so the form holds one label of each kind.
        Dim lblName As New Label With {.Name = "lblName", .Text = "Name", .Width = 200}
        frmScanned.Controls.Add(lblName)

        ' The rows from 選翻譯 for the organization are passed to 翻譯表格所有物件 along with the form; only
        ' the named label's text is checked.
        Call New clsMDIClass().翻譯表格所有物件(frmScanned, clsEagle.選翻譯(MasterFormTests.ORG))
        Assert.Equal("Nom", lblName.Text)
    End Sub

End Class
