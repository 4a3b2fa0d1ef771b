' Builds and previews a person list report in one of three layouts (detail, mail label, custom),
' filtered by country and by the person's discontinued flag. The layout is chosen by radio
' buttons, and the chosen button's name is kept in sListBy. That value picks the report file and
' the selection formula in btnPreview_Click, and it is part of the key under which the report
' title and note are loaded and saved. Form_Load must set sListBy before loading saved settings,
' and it sets bNotInitialize last so that radio events raised during loading are ignored.
Imports Business_Suite.mdiBusinessSuite

Public Class frmPersonList

    'Eagle Library
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Filter fragments built by sbrGetSelectString and appended to the selection formula; an empty
    ''' string means that filter is not applied.
    ''' </summary>
    Dim fsSelectByCountryID As String
    Dim fsSelectByDisconPerson As String
    Dim sSelectionFormula As String
    Dim sListBy As String
    Dim sFontName As String
    Dim htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False until Form_Load has finished, so radListBy_CheckedChanged does nothing while the
    ''' form is still loading.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCustomReport As Boolean

    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Either loaded from an organization's .rpt file or replaced by a built-in report class in
    ''' btnPreview_Click; it is closed and disposed when the form is closed.
    ''' </summary>
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject
    Dim MDI As New mdiBusinessSuite

    Private Sub sbrVariable()
        ' The caption is only changed when the DESIGN flag is set.
        If DESIGN Then Me.Text = "Emp:" & EMPLOYEE_ID & " - " & clsEagle.取組織名稱(ORGANIZATION_ID)
    End Sub

    ''' <summary>
    ''' The custom layout option is shown only if the organization's lsPersonCustom.rpt exists, and
    ''' the mail label option is hidden when the ContactLic config value is 0; each helper object
    ''' then gets the same connection settings before it loads data.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '1. Appy for right
        If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonCustom.rpt") Then radPersonCustom.Visible = True

        '2. Appy for contact list
        If CType(CONFIG_HASHTABLE("ContactLic"), Byte) = 0 Then
            radPersonMailLabel.Visible = False
        Else
            radPersonMailLabel.Visible = True
        End If

        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            ' sFontName is used later only when a built-in report class is created in
            ' btnPreview_Click.
            sFontName = .取選擇值("txtReportFontName", ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        With fcbCountryWithPerson
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.EN_Full_Name
            .FindByDiscon = EagleControlLibrary.FieldComboBox.eBoolean.No
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.EN_Full_Name
            ' The dataset is loaded only after the connection properties above have been assigned.
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .DateFormat = CType(clsEagle.取選擇值("rfbReportDateFormat|Index", ORGANIZATION_ID), Integer)
        End With

    End Sub

    Private Sub sbrControlSetting()
        ' 1. Filling the tooltip & help text and apply the translate dataset or
        ' 2. Filling the help status 
        For Each ctlForm In Me.Controls
            ' Each top-level control is passed to sbrScanControl, which recurses into container
            ' controls.
            sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Recursion descends only into controls whose exact runtime type is in clsMDI.ContainerType,
    ''' because Array.IndexOf compares the Type objects; a subclass of a listed container type is
    ''' not scanned inside.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        ' The second level of the form control collection(Pannel & Lastpanel)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            'Scan the third level collection(Control Container)
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' sListBy is passed in, so each layout restores its own saved title and note.
    ''' </summary>
    Private Sub sbrApplyParameter()
        'Read from tasttings
        clsMDI.用表格物件最後設定值(ORGANIZATION_ID, Me, "", sListBy, PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()
        ' The keys combine the organization, form name, control name and sListBy, so the title and
        ' note are stored per layout; the whole table is then written to PARAMETER_PATH.
        With clsNebula
            'Save the parameter into setting
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(PARAMETER_HASHTABLE, clsEagle.編散列表匙(ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(PARAMETER_PATH, PARAMETER_HASHTABLE, True)
        End With
    End Sub
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '1. Apply configuration
        Call sbrApplyConfig()
        '2. Translation
        If SHOW_TOOL_TIP Then Call sbrControlSetting()
        ' Translation runs even when tooltips are turned off.
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)
        '3. Load previous setting for report title, note
        sListBy = "radPersonDetail"
        ' sListBy is set to the detail layout first, so the settings loaded here belong to that
        ' layout.
        sbrApplyParameter()
        aynDisconPerson.LoadAllYesNo()
        ' The filter strings are filled once at load; btnPreview_Click rebuilds them before each
        ' preview.
        sbrGetSelectString()
        bNotInitialize = True
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes the form's name from FORM_OPEN_ARRAYLIST as the form closes.
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        rptTargetReport.Close()
        rptTargetReport.Dispose()
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Keeps a minimum size of 1016 by 656; a smaller resize is immediately pushed back to
        ' these values.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub

    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPersonDetail.CheckedChanged, radPersonMailLabel.CheckedChanged, radPersonCustom.CheckedChanged
        If bNotInitialize Then
            ' The sender's control name becomes sListBy, so the radio button names must match the
            ' Case strings in btnPreview_Click exactly.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmLabel As New frmChangeLabel()

        With frmLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Nothing is applied when the dialog returns empty text.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        Dim lsbHelpContent As ListBox.ObjectCollection

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            lsbHelpContent = .lstStatus.Items

            .ShowDialog()
            .Dispose()
        End With


    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim hashPara As New Hashtable
        With crvReportViewer

            ' Each case first looks for an organization-specific file, e.g. ORGANIZATION_ID 7
            ' gives "07lsPersonDetail.rpt" under EAGLE_PROGRAM_DIRECTORY (an id of 123 is not
            ' padded), and otherwise falls back to the built-in report class.
            Select Case sListBy
                Case "radPersonDetail"
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonDetail.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonDetail.rpt")
                    Else
                        ' The previous document is closed and disposed before the variable is
                        ' pointed at a new built-in report instance.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsPersonDetail
                        ' Translated text, font, number decimals and per-report object settings
                        ' are built into hashPara and handed to the viewer only in this fallback
                        ' branch, not for a loaded .rpt file.
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
                        hashPara = clsMDI.換所有報告物件字型(hashPara, rptTargetReport, sFontName)
                        hashPara = clsMDI.換數目報告物件小數點(hashPara, rptTargetReport)
                        hashPara = clsEagle.維散列表_報告物件設定(hashPara, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hashPara
                    End If

                    ' The filters are rebuilt here, so the current country and Yes/No choices are
                    ' used. For example, country 5 and "Yes" give "{Person.PersonID} > 0  AND
                    ' {Communication.CountryID} =5 AND {Person.DisconPerson}=True ".
                    sbrGetSelectString()
                    sSelectionFormula = "{Person.PersonID} > 0 " & fsSelectByCountryID & fsSelectByDisconPerson

                Case "radPersonMailLabel"
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonLabel.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonLabel.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsPersonLabel
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(ORGANIZATION_ID)
                        hashPara = clsMDI.換所有報告物件字型(hashPara, rptTargetReport, sFontName)
                        hashPara = clsMDI.換數目報告物件小數點(hashPara, rptTargetReport)
                        hashPara = clsEagle.維散列表_報告物件設定(hashPara, ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hashPara
                    End If


                    sbrGetSelectString()
                    ' Mail labels also require a non-empty {Communication.Place}.
                    sSelectionFormula = "{Person.PersonID} > 0 AND {Communication.Place} <>'' " & fsSelectByCountryID & fsSelectByDisconPerson
                Case "radPersonCustom"
                    ' There is no built-in fallback for the custom layout; if the file is missing,
                    ' rptTargetReport and sSelectionFormula keep their values from the previous
                    ' preview.
                    If System.IO.File.Exists(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonCustom.rpt") Then
                        rptTargetReport.Load(EAGLE_PROGRAM_DIRECTORY & ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPersonCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Person.PersonID} > 0 " & fsSelectByCountryID & fsSelectByDisconPerson
                    End If

            End Select

            'Control the print
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            ' CrystalReportSetting is called only after all the viewer properties above have been
            ' assigned; the title and note are then saved under the current sListBy.
            .CrystalReportSetting()
            sbrSaveParameter()
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrGetSelectString()
        'Prepare to create report

        If CType(fcbCountryWithPerson.SelectedValue, Short) = 0 Then
            ' A SelectedValue of 0 is treated as no country chosen; the value is converted to
            ' Short for this test.
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithPerson.SelectedValue)
        End If

        ' The exact text "Yes" or "No" is required; any other text, including an empty one, drops
        ' the discontinued filter.
        Select Case aynDisconPerson.Text
            Case "Yes"
                fsSelectByDisconPerson = " AND {Person.DisconPerson}=True "
            Case "No"
                fsSelectByDisconPerson = " AND {Person.DisconPerson}=False "
            Case Else
                fsSelectByDisconPerson = ""
        End Select

    End Sub

End Class
