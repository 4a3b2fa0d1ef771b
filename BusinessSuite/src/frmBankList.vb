' Lets the user pick one of up to four bank list layouts, filter by country, business field and a
' yes/no choice, and preview the result through crvReportViewer. Form_Load calls sbrApplyConfig to
' wire the shared connection settings into clsEagle, clsMDI, both combo boxes and the viewer, then
' restores saved parameters for the current list option. sListBy names the checked radio button;
' btnPreview_Click branches on it to choose the report and selection formula, then saves the title
' and note back into mdiBusinessSuite.PARAMETER_HASHTABLE. sbrGetSelectString must run before each
' formula is built, because the formula joins the three filter fields it fills.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Class frmBankList
    Inherits System.Windows.Forms.Form
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Filter fragments set by sbrGetSelectString; each is either empty or begins with " AND ", so
    ''' they can be appended to a base formula in any combination.
    ''' </summary>
    Private fsSelectByCountryID, fsSelectByFieldID, fsSelectByDisconBank As String
    ''' <summary>
    ''' sListBy holds the Name of the checked list radio button and is the key btnPreview_Click
    ''' branches on; sSelectionFormula keeps its value between previews.
    ''' </summary>
    Private sSelectionFormula, sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' bNotInitialize stays False until Form_Load finishes, which mutes radListBy_CheckedChanged
    ''' during loading.
    ''' </summary>
    Private bNotInitialize, bCustomReport As Boolean
    Private ctlForm, ctlContainer As System.Windows.Forms.Control
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Private objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Private objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Private objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

    Private MDI As New mdiBusinessSuite
#Region " 表單控制 "
    Private Sub sbrVariable()
        ' In design mode the caption shows the employee and organisation, e.g. "Emp:7 - " followed
        ' by the name that 取組織名稱 returns.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID _
                    & " - " & clsEagle.取組織名稱((mdiBusinessSuite.ORGANIZATION_ID))
        End If
    End Sub

    Private Sub sbrApplyConfig()
        '''<Sum>
        '''   利用 HashTable讀取設定
        '''</Sum>
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankCustom.rpt") Then
            radBankCustom.Visible = True
        End If

        ' A ContactLic of 0 hides the in-charge and mail-label options. CByte throws if the stored
        ' value cannot convert to 0–255.
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then
            radBankIncharge.Visible = False
            radBankMailLabel.Visible = False
        Else
            radBankIncharge.Visible = True
            radBankMailLabel.Visible = True
        End If

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' sFontName is read once here and later applied to built-in reports in
            ' btnPreview_Click.
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With fcbCountryWithBank
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterOrganizationIDs
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CountryName

            ' LoadDataSet runs only after every connection and display property is set, so the
            ' combo fills with the final settings.
            .LoadDataSet()
        End With

        With fcbFieldWithBank
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Acronym
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.MasterOrganizationIDs
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Acronym

            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The stored "rfbReportDateFormat|Index" value must convert to an integer, or CInt
            ' throws during Form_Load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub

    Private Sub sbrControlSetting()
        '''<Sum>
        '''   利用 clsEagle.譯句子
        '''   設定 HELP TIP
        '''</Sum>
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As System.Windows.Forms.Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recursion goes only into controls whose exact type appears in clsMDI.ContainerType.
            ' Array.IndexOf compares Type objects, so subclasses of a listed type are not scanned.
            If Array.IndexOf(clsMDI.ContainerType, ((ctlAllControl.GetType))) >= 0 Then
                ' The loop variable is the class field ctlContainer, which nested calls overwrite.
                ' Each For Each keeps its own enumerator, so the outer loop is unaffected.
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()
        '''<Sum>
        '''   利用HashTable 記下已放入之參數
        '''</Sum>
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub

    Private Sub sbrSaveParameter()
        '''<Sum>
        '''   將參數放入HashTable內並儲存
        '''  設定MDI的Report參數
        '''</Sum>
        With clsNebula
            ' Keys combine the organisation, form name, control name and sListBy, so each list
            ' option keeps its own title and note.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, Me.txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, Me.txtReportNote.Name, sListBy), txtReportNote.Text)
            ' The whole parameter table is written to PARAMETER_PATH on every save, not only the
            ' two entries just changed.
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configuration must come first: tooltips need clsMDI's HelpTipDataSet, and the combo
        ' boxes must be loaded before sbrGetSelectString reads their SelectedValue.
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' sListBy is set to the default option before sbrApplyParameter, which keys its lookup on
        ' it.
        sListBy = "radBankDetail"
        sbrApplyParameter()

        aynDisconBank.LoadAllYesNo()
        ' The filter fragments are computed once at load; btnPreview_Click recomputes them before
        ' every preview anyway.
        sbrGetSelectString()

        ' Set last so that CheckedChanged events raised while loading are ignored.
        bNotInitialize = True
    End Sub

#End Region
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' This enforces a minimum size of 1016 × 656; resizing to 900 wide snaps the width back to
        ' 1016 while the height is left alone.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub


#Region " 報表篩選選項 "

    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBankDetail.CheckedChanged, radBankIncharge.CheckedChanged, radBankMailLabel.CheckedChanged, radBankCustom.CheckedChanged
        If bNotInitialize Then
            ' Only the checked button's event should matter, but the unchecked one also fires;
            ' both handlers run, and the newly checked one fires last here, so its name wins.
            sListBy = CType(sender, System.Windows.Forms.RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        '''<Sum>
        '''   按右鍵選更改變數
        '''</Sum>
        Using frmChangeLabel As New frmChangeLabel()
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText ends the handler without changes; Using still disposes the dialog
            ' on Exit Sub.
            If .rsNewText = "" Then Exit Sub

            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
            ' clsEagle.Translate is set again from mdiBusinessSuite.TRANSLATE_DATASET after
            ' 翻譯影響的物件 runs.
            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With
        End Using
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        '''<Sum>
        '''   顯示幫助視窗
        '''</Sum>

        Dim frmHelp As New frmHelp()

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim lstStatus As ListBox.ObjectCollection = .lstStatus.Items

            .ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly.
            .Dispose()

        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        '''<Sum>
        '''   印出報表
        '''</Sum>

        Dim htTranslator As New Hashtable

        With crvReportViewer
            ' Each option prefers an organisation-specific .rpt file in EAGLE_PROGRAM_DIRECTORY
            ' and falls back to the built-in report class.
            Select Case sListBy
                Case "radBankDetail"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankDetail.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankDetail.rpt")
                    Else
                        ' The current document is disposed before being replaced by a new built-in
                        ' report instance.
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsBankDetail

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        ' htTranslator is threaded through three calls, each returning the updated
                        ' table. Only the built-in fallback gets these font, decimal and object
                        ' settings; a loaded .rpt file is used as designed.
                        htTranslator = clsMDI.換所有報告物件字型(htTranslator, rptTargetReport, sFontName)
                        htTranslator = clsMDI.換數目報告物件小數點(htTranslator, rptTargetReport)
                        htTranslator = clsEagle.維散列表_報告物件設定(htTranslator, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htTranslator
                    End If
                    sbrGetSelectString()
                    ' Example: organisation 3, country 5, field 0, choice "No" gives
                    ' "{Bank.BankID} > 0 AND {Bank.OrganizationID}=3 AND {Communication.CountryID}
                    ' =5 AND {Bank.DisconBank}=False ".
                    sSelectionFormula = "{Bank.BankID} > 0 AND {Bank.OrganizationID}=" + mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByCountryID + fsSelectByFieldID + fsSelectByDisconBank

                Case "radBankIncharge"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankIncharge.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankIncharge.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsBankIncharge

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htTranslator = clsMDI.換所有報告物件字型(htTranslator, rptTargetReport, sFontName)
                        htTranslator = clsMDI.換數目報告物件小數點(htTranslator, rptTargetReport)
                        htTranslator = clsEagle.維散列表_報告物件設定(htTranslator, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htTranslator
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{Bank.BankID} > 0 AND {Bank.OrganizationID}=" + mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByCountryID + fsSelectByFieldID + fsSelectByDisconBank

                Case "radBankMailLabel"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankLabel.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankLabel.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsBankLabel

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htTranslator = clsMDI.換所有報告物件字型(htTranslator, rptTargetReport, sFontName)
                        htTranslator = clsMDI.換數目報告物件小數點(htTranslator, rptTargetReport)
                        htTranslator = clsEagle.維散列表_報告物件設定(htTranslator, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString(), "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htTranslator
                    End If
                    sbrGetSelectString()
                    ' Mail labels also require a non-empty {Communication.Place}.
                    sSelectionFormula = "{Bank.BankID} > 0 AND {Communication.Place} <>'' AND {Bank.OrganizationID}=" + mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByCountryID + fsSelectByFieldID + fsSelectByDisconBank

                Case "radBankCustom"
                    ' The custom option has no built-in fallback; the report and formula are set
                    ' only when the file exists.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsBankCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Bank.BankID} > 0 AND {Bank.OrganizationID}=" + mdiBusinessSuite.ORGANIZATION_ID.ToString + fsSelectByCountryID + fsSelectByFieldID + fsSelectByDisconBank
                    End If
            End Select

            ' The viewer properties are applied after the Select, so every option shares the same
            ' company, address, title and remark handling.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula

            .CrystalReportSetting()
            ' Parameters are saved only after CrystalReportSetting returns; if it throws, the
            ' title and note are not stored.
            sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '''<Sum>
        '''   退出
        '''</Sum>

        Me.Close()
    End Sub

    Private Sub sbrGetSelectString()
        ' A SelectedValue of 0, or Nothing, which CShort also turns into 0, means no filter and
        ' leaves the fragment empty.
        If CShort(fcbCountryWithBank.SelectedValue) = 0 Then
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithBank.SelectedValue)
        End If

        If CShort(fcbFieldWithBank.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithBank.SelectedValue)
        End If

        ' Only the exact texts "Yes" and "No" add a DisconBank condition; any other text,
        ' including empty, applies no filter.
        Select Case aynDisconBank.Text
            Case "Yes"
                fsSelectByDisconBank = " AND {Bank.DisconBank}=True "
            Case "No"
                fsSelectByDisconBank = " AND {Bank.DisconBank}=False "
            Case Else
                fsSelectByDisconBank = ""
        End Select
    End Sub

#End Region

End Class
