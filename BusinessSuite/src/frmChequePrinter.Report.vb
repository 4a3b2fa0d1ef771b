' Drives a cheque-printing form: it saves report-object layout edits, picks the cheque report,
' fills its fields from the form and previews it in crvReportViewer. A change of layout or side
' follows one fixed path: save through clsEagle, reload the grid, copy the current grid row into
' fields, declare the report, preview, then recompute which buttons are enabled and the main
' variables. sbrPreview builds the shared htReportObjectSetting hashtable and the amount and cross
' text. sbrLoadReport then redeclares the report, splits the amount sentence into lines and hands
' everything to the viewer. sbrShowFrontBack blanks every field whose object is not marked
' ShowObject.
Partial Public Class frmChequePrinter
    Inherits System.Windows.Forms.Form

    Private Sub btnUpdateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAll.Click
        If grdReportSetting.DataSet.HasChanges Then
            ' Only rows in the Modified state are saved here; added or deleted grid rows are not
            ' included in dsModified.
            dsModified = grdReportSetting.DataSet.GetChanges(DataRowState.Modified)
            If Not dsModified Is Nothing Then

                For Each rwMf In dsModified.Tables("dtReport_PrintSetting").Rows
                    With clsNebula
                        ' bmm selects the millimetre columns, otherwise the inch columns; either
                        ' set is passed through clsNebula.變長度為點 with its unit name before saving.
                        ' Rows whose ShowObject is DBNull are skipped and not saved.
                        If bmm Then
                            If Not IsDBNull(rwMf("ShowObject")) Then
                                clsEagle.改列印設定(rwMf("ReportObjectID"), rwMf("ReportID"), rwMf("DocumentID"), _
                                                    rwMf("ReportObject"), rwMf("ReportObjectName"), _
                                                    .變長度為點(rwMf("mmLeft"), "mm"), .變長度為點(rwMf("mmTop"), "mm"), _
                                                    .變長度為點(rwMf("mmWidth"), "mm"), .變長度為點(rwMf("mmHeight"), "mm"), _
                                                    rwMf("FontName"), rwMf("FontSize"), rwMf("FontStyleCode"), rwMf("FontColor"), _
                                                    rwMf("Alignment"), rwMf("DecimalPlace"), rwMf("ShowObject"), EagleClass.ePOP.ALL)
                            End If
                        Else
                            If Not IsDBNull(rwMf("ShowObject")) Then
                                clsEagle.改列印設定(rwMf("ReportObjectID"), rwMf("ReportID"), rwMf("DocumentID"), _
                                                    rwMf("ReportObject"), rwMf("ReportObjectName"), _
                                                    .變長度為點(rwMf("InchLeft"), "Inch"), .變長度為點(rwMf("InchTop"), "Inch"), _
                                                    .變長度為點(rwMf("InchWidth"), "Inch"), .變長度為點(rwMf("InchHeight"), "Inch"), _
                                                    rwMf("FontName"), rwMf("FontSize"), rwMf("FontStyleCode"), rwMf("FontColor"), _
                                                    rwMf("Alignment"), rwMf("DecimalPlace"), rwMf("ShowObject"), EagleClass.ePOP.ALL)
                            End If
                        End If
                    End With
                Next

                ' The grid is rebuilt from storage, so the previous RowIndex is passed with the
                ' last valid index RowCount - 1 to set the current row again, but only when some
                ' row is visible.
                batReload_grdReportSettingByReportDocument()
                With grdReportSetting
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                ' Must run before sbrDeclareReport and sbrPreview because it refreshes
                ' iReportObjectID and the other row variables from the reselected row.
                sbrToText_ReportSettingGrid()
                sbrDeclareReport()
                sbrPreview()
                ' Runs after sbrPreview, so the stored infSentence1 width replaces whatever width
                ' the preview left in iLine1Length.
                iLine1Length = clsEagle.取列印物件寬度設定(mdiBusinessSuite.ORGANIZATION_ID, iReportID, iDocumentID, "infSentence1")

                '--- 資料狀況設定：顯示/列印按鈕
                sbrDataGuard()

                '--- 主變數設定
                sbrVariable()

            End If
        End If

    End Sub
    Private Sub btnChangeSide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeSide.Click
        ' Stores the opposite of the back-page checkbox for the selected object, then repeats the
        ' same reload, reselect and preview sequence as btnUpdateAll.
        clsEagle.改列印物件面(iReportObjectID, Not chkBackPage.Checked, EagleClass.ePOP.ALL)
        batReload_grdReportSettingByReportDocument()
        With grdReportSetting
            If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
        End With
        sbrToText_ReportSettingGrid()
        sbrDeclareReport()
        sbrPreview()
        iLine1Length = clsEagle.取列印物件寬度設定(mdiBusinessSuite.ORGANIZATION_ID, iReportID, iDocumentID, "infSentence1")

        '--- 資料狀況設定：顯示/列印按鈕
        sbrDataGuard()

        '--- 主變數設定
        sbrVariable()

    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' The reset is confirmed only when the grid has rows; with an empty grid the condition
        ' below is true and defaults are written without asking.
        If grdReportSetting.RowCount > 0 Then mbrOkCancel = MsgBox(clsEagle.譯句子("Print Setting will be reset!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Set Default"))
        If mbrOkCancel = MsgBoxResult.Ok Or grdReportSetting.RowCount = 0 Then
            batSetDefault()
            ' Only the row variables and button states are refreshed here; no preview is rebuilt.
            sbrToText_ReportSettingGrid()

            '--- 資料狀況設定：顯示/列印按鈕
            sbrDataGuard()

            '--- 主變數設定
            sbrVariable()

        End If
    End Sub

    Private Sub btnEditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAccount.Click
        Dim frm As New frmBasicAccount
        With frm
            .Icon = Me.Icon
            .ShowDialog()
        End With
        ' The account list is reloaded only when the modal account form reports a change, and the
        ' account it returns becomes the selection.
        If frm.rbChanged Then
            With fcbFromAccountNo
                .LoadDataSet()
                .SelectedValue = frm.riAccountID
            End With
            sbrDataGuard() '--- 資料狀況設定：顯示/列印按鈕
            sbrVariable()
        End If
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        numChequeNo.Text = clsEagle.取下支票號碼(fcbFromAccountNo.SelectedValue)
        ' The end number is overwritten only when it already holds text, so an empty range end
        ' stays empty.
        If txtToTransactNo.Text.Trim <> "" Then txtToTransactNo.Text = numChequeNo.Text
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub sbrToText_ReportSettingGrid()
        With grdReportSetting
            .TransferToVariable()
            ' iReportObjectID drives btnChangeSide and the ChangeSide rule in sbrDataGuard; 0
            ' means no object row is selected.
            iReportObjectID = .piReportObjectID
        End With
    End Sub
    Private Sub sbrFillPayText()
        txtPay.ResetText()
        ' For the account group, the payee is the account's psRepay, or the company name when
        ' psRepay is empty. The account number is shown either as stored or through
        ' clsNebula.取淨數字, depending on chkIncludeLabel.
        If sGroup = "radAccountNameNo" Then
            With clsEagle
                .讀戶口(fcbPay.SelectedValue)
                If .psRepay = "" Then
                    txtPay.Text = fcbCompany.Text
                Else
                    txtPay.Text = .psRepay
                End If
                ' sAccountNo keeps the stored form, so the checkbox can switch the displayed form
                ' without rereading the account.
                sAccountNo = .psAccountNo
                If chkIncludeLabel.Checked Then
                    txtAccountNo.Text = sAccountNo
                Else
                    txtAccountNo.Text = clsNebula.取淨數字(sAccountNo)
                End If
                txtRemark.Text = .ptRepayNote
            End With
        Else
            If chkIndividual.Checked Then
                txtPay.Text = fcbPay.Text
            Else
                txtPay.Text = fcbCompany.Text
            End If
        End If
    End Sub
    Private Sub sbrDeclareReport()
        With crvReportViewer
            Select Case iReportID
                Case 1
                    ' The override file name is the program directory, the organization id padded
                    ' to two digits and "prCheque.rpt"; organization 7 gives "07prCheque.rpt".
                    ' Without that file the built-in prCheque report is used.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prCheque.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prCheque.rpt")
                    Else
                        rptTargetReport = New prCheque
                    End If
                    ' Report 1 takes the infSentence1 width from the stored setting, while report
                    ' 0 reads it from the report definition's own object.
                    iLine1Length = clsEagle.取列印物件寬度設定(mdiBusinessSuite.ORGANIZATION_ID, iReportID, iDocumentID, "infSentence1")
                Case 0
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prCheque.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "prCheque.rpt")
                    Else
                        rptTargetReport = New prCheque
                    End If
                    iLine1Length = rptTargetReport.ReportDefinition.ReportObjects.Item("infSentence1").Width
                ' Any other report id gets rpError, so a report object always exists after this
                ' call.
                Case Else
                    rptTargetReport = New rpError
            End Select
        End With
    End Sub
    Private Sub sbrPreview()
        ' The preview runs only for report ids 1 to 5, with a report object present and a valid
        ' amount; otherwise nothing is rebuilt.
        If iReportID >= 1 And iReportID <= 5 And Not rptTargetReport Is Nothing And numAmount.NotError Then
            Select Case tbcCheque.SelectedTab.Name
                Case Is = "tabFrontPage"
                    ' Front and back tabs clear bShowBackGround, and only the setup tab sets it;
                    ' sbrDataGuard disables printing while it is set.
                    bShowBackGround = False
                    htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                    ' Stored settings are merged unless bSetDefault is set, keyed by the last
                    ' "."-separated part of the report's ToString text. The offset boxes are
                    ' converted with sMeasurement, and the final argument selects front (False) or
                    ' back (True).
                    If Not bSetDefault Then htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), New Char() {"."c}), iDocumentID, clsNebula.變長度為點(nudLeftOffset.Value, sMeasurement), clsNebula.變長度為點(nudTopOffset.Value, sMeasurement), False)
                Case Is = "tabBackPage"
                    bShowBackGround = False
                    htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                    If Not bSetDefault Then htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), New Char() {"."c}), iDocumentID, clsNebula.變長度為點(nudLeftOffset.Value, sMeasurement), clsNebula.變長度為點(nudTopOffset.Value, sMeasurement), True)
                Case Is = "tabSetup"
                    bShowBackGround = True
                    htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                    ' Setup uses zero offsets and takes the side from chkBackPage, so objects are
                    ' placed at their stored positions.
                    If Not bSetDefault Then htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), New Char() {"."c}), iDocumentID, 0, 0, chkBackPage.Checked)
            End Select
            ' CStr of a missing hashtable key is "", so a missing entry leaves the earlier width.
            ' Otherwise the "|"-separated setting is passed with position 2 to get the width.
            If CStr(htReportObjectSetting("infSentence1")) <> "" Then iLine1Length = clsNebula.取指定資料(htReportObjectSetting("infSentence1"), 2, "|"c)
            If CStr(htReportObjectSetting("infAmount")) <> "" Then iAmountWidth = clsNebula.取指定資料(htReportObjectSetting("infAmount"), 2, "|"c)
            If chkPad.Checked Then
                If iAmountWidth > 0 Then
                    ' Stars pad the amount on the left to CInt(iAmountWidth / 101) - 2 characters,
                    ' and "**" follows. With a width of 2020 that is 18, so an 8-character amount
                    ' gets 10 stars, making 20 characters in all.
                    sAmount = Format(CDec(numAmount.Text), sCurrencyFormat).PadLeft(CInt(iAmountWidth / 101) - 2, "*"c) + "**"
                Else
                    ' Without a stored width, the fixed sStarPad prefix is used instead of padding
                    ' to a computed length.
                    sAmount = sStarPad & Format(CDec(numAmount.Text), sCurrencyFormat) + "**"
                End If
            Else
                sAmount = Format(CDec(numAmount.Text), sCurrencyFormat)
            End If
            If chkCrossOrBearer.Checked Then
                ' The crossing text is a run of X characters when checked; otherwise a single
                ' space rather than an empty string.
                sCross = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
            Else
                sCross = " "
            End If

            sbrLoadReport()
        End If
    End Sub

    Private Sub sbrLoadReport()
        With crvReportViewer

            ' Redeclaring here gives the viewer a report object chosen from the current iReportID
            ' each time the report loads.
            sbrDeclareReport()

            sSentence = clsNebula.翻金額為拉丁文(CDec(numAmount.Text), iCentDigit, iCentDecimal, "", "", sJoin, sPrefixSmallerUnit, sSuffixSmallerUnit, sEnding, "")
            ' The star-padded sentence is split for a first line of iLine1Length using the
            ' measured average character width. sbrShowFrontBack then reads the two parts from
            ' clsNebula.psFit and psExcess.
            clsNebula.字句分行(sStarPad & sSentence & sStarPad, iLine1Length, fxCalCharacterWidth(sSentence))
            .ReportObjectText = htReportObjectText
            .ReportObjectSetting = htReportObjectSetting
            Select Case tbcCheque.SelectedTab.Name
                Case Is = "tabFrontPage"
                    sbrShowFrontBack()
                    If Not rptTargetReport Is Nothing Then btnPrint.Enabled = True
                    ' Front and back previews filter on DocumentID 0. The setup tab filters on the
                    ' current document only when one is set, and otherwise keeps the previous
                    ' formula.
                    .SelectionFormula = "{Document.DocumentID} =0"
                Case Is = "tabBackPage"
                    sbrShowFrontBack()
                    If Not rptTargetReport Is Nothing Then btnPrint.Enabled = True
                    .SelectionFormula = "{Document.DocumentID} =0"
                Case Is = "tabSetup"
                    sbrShowFrontBack()
                    btnPrint.Enabled = False
                    If iDocumentID > 0 Then
                        .SelectionFormula = "{Document.DocumentID} =" & iDocumentID
                    End If
            End Select
            .ReportName = rptTargetReport
            ' Called last, after the text, settings, filter and report name have all been
            ' assigned.
            .CrystalReportSetting()
        End With
    End Sub
    Private Sub sbrShowFrontBack()
        With crvReportViewer
            '--- Front Page
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infPay", clsMDIClass.eObject.ShowObject) Then
                .Pay = sStarPad & txtPay.Text & sStarPad
            Else
                .Pay = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infIssueDate", clsMDIClass.eObject.ShowObject) Then
                .IssueDate = clsNebula.加字間空格(dteDate.Text, nudDateSpace.Value)
            Else
                .IssueDate = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infAmount", clsMDIClass.eObject.ShowObject) Then
                .Amount = sAmount
            Else
                .Amount = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infSentence1", clsMDIClass.eObject.ShowObject) Then
                .Sentence1 = clsNebula.psFit
            Else
                .Sentence1 = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infSentence2", clsMDIClass.eObject.ShowObject) Then
                .Sentence2 = clsNebula.psExcess
            Else
                .Sentence2 = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infCross", clsMDIClass.eObject.ShowObject) Then
                .Cross = sCross
            Else
                .Cross = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infAccount", clsMDIClass.eObject.ShowObject) Then
                If Trim(txtAccountNo.Text) <> "" Then
                    ' With the label option the account text is used as typed. Otherwise
                    ' clsNebula.加字間空格 inserts spacing set by nudAccountSpace, and sAccountNoLabel
                    ' is prefixed in both cases.
                    If chkIncludeLabel.Checked Then
                        .Account = sAccountNoLabel & txtAccountNo.Text
                    Else
                        .Account = sAccountNoLabel & clsNebula.加字間空格(txtAccountNo.Text, nudAccountSpace.Value)
                    End If
                Else
                    .Account = ""
                End If

            Else
                .Account = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infOrganization", clsMDIClass.eObject.ShowObject) Then
                ' An empty name or phone leaves the field blank, so a label is never printed on
                ' its own.
                If Trim(txtName.Text) <> "" Then
                    .Organization = sNameLabel & txtName.Text
                Else
                    .Organization = ""
                End If

            Else
                .Organization = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infPhone", clsMDIClass.eObject.ShowObject) Then
                If Trim(txtPhoneNo.Text) <> "" Then
                    .Phone = sPhoneNoLabel & txtPhoneNo.Text
                Else
                    .Phone = ""
                End If
            Else
                .Phone = ""
            End If
            If clsMDI.取報告物件設定內容(htReportObjectSetting, "infRemark", clsMDIClass.eObject.ShowObject) Then
                .Remark = txtRemark.Text
            Else
                .Remark = ""
            End If

        End With
    End Sub

    Private Sub sbrReadOrganizationContact()
        With clsEagle
            ' Outside the account group both contact boxes are cleared. Inside it, either the
            ' selected company or the current organization is read; each read is checked through
            ' pbDataRead before its values are used.
            If sGroup = "radAccountNameNo" Then
                If chkByOrganization.Checked Then
                    .讀公司(fcbCompany.SelectedValue)
                Else
                    .讀組織(mdiBusinessSuite.ORGANIZATION_ID)
                End If
                If .pbDataRead Then
                    txtName.Text = .psCompanyName
                    .讀通訊(.piCommunicationID)
                    If .pbDataRead Then
                        ' The handphone number is used only when the phone number is blank.
                        If Trim(.psPhoneNo) = "" Then
                            txtPhoneNo.Text = .psHandphone
                        Else
                            txtPhoneNo.Text = .psPhoneNo
                        End If
                    End If
                End If
            Else
                txtName.ResetText()
                txtPhoneNo.ResetText()
            End If
        End With
    End Sub
    Private Sub sbrList_ReportObjectSettingHashTable()
        Dim frmEvent As New frmEvent
        Dim objKey As Object

        ' Lists every key and its setting text from htReportObjectSetting in a frmEvent window,
        ' ending with an "End of list" entry.
        frmEvent.Display("Report Object Setting", "Listing...", False)
        For Each objKey In htReportObjectSetting.Keys
            frmEvent.Display(objKey & " - " & htReportObjectSetting(objKey))
        Next
        frmEvent.Display("End of list", True)
    End Sub
    Private Function fxMerge4Line(ByVal sLine1 As String, ByVal sLine2 As String, _
                                  ByVal sLine3 As String, ByVal sLine4 As String) As String
        Dim sLine(3) As String
        Dim i As Integer
        ' The result starts with a single space. Each non-blank line is trimmed and followed by a
        ' newline, and blank lines are dropped, so ("A", " ", "B ", "") gives " A" newline "B"
        ' newline.
        Dim sMerge As String = " "

        sLine(0) = sLine1
        sLine(1) = sLine2
        sLine(2) = sLine3
        sLine(3) = sLine4

        For i = 0 To UBound(sLine)
            If Trim(sLine(i)) <> "" Then sMerge = sMerge & Trim(sLine(i)) & vbNewLine
        Next
        Return sMerge
    End Function
    Private Function fxCalCharacterWidth(ByVal _Sentence As String) As Short
        If _Sentence.Trim <> "" Then
            nblMeasureCharacterWidth.Text = _Sentence.Trim
            ' The average width is the label's width times 15, divided by the trimmed length and
            ' rounded up. A 120-wide label for 10 characters gives 180, and a blank sentence falls
            ' back to 90.
            Return Math.Ceiling(nblMeasureCharacterWidth.Width * 15 / _Sentence.Trim.Length)
        Else
            Return 90
        End If
    End Function
    Private Function fxDataError() As Boolean
        ' Printing is refused when the payee or cheque number is blank, or when the amount control
        ' reports an error.
        If Trim(txtPay.Text) = "" _
        Or Trim(numChequeNo.Text) = "" _
        Or numAmount.IsError Then Return True
        Return False
    End Function
    Private Sub sbrDataGuard()
        ' Preview needs a valid amount and an account id above 0. Print also needs fxDataError to
        ' be false and must not be on the setup background.
        If numAmount.IsError _
        Or CShort(fcbFromAccountNo.SelectedValue) <= 0 Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

        If CShort(fcbFromAccountNo.SelectedValue) <= 0 _
        Or fxDataError() _
        Or bShowBackGround Then
            btnPrint.Enabled = False
        Else
            btnPrint.Enabled = True
        End If

        If iReportID >= 1 And iReportID <= 5 Then
            ' Changing side is blocked while the grid has unsaved edits or no object is selected.
            ' Update and default are allowed only for report ids 1 to 5, the range sbrPreview
            ' accepts.
            If grdReportSetting.DataSet.HasChanges _
            Or iReportObjectID = 0 Then
                btnChangeSide.Enabled = False
            Else
                btnChangeSide.Enabled = True
            End If
            btnUpdateAll.Enabled = True
            btnDefault.Enabled = True
        Else
            btnChangeSide.Enabled = False
            btnUpdateAll.Enabled = False
            btnDefault.Enabled = False
        End If

    End Sub
End Class
