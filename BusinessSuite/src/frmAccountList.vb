''' <summary>
''' Previews an account listing in a Crystal report viewer. The user filters by company and by
''' discontinued status, and picks one of three layouts with radio buttons. Form_Load passes the
''' mdiBusinessSuite connection settings to the helper objects and controls, then translates the
''' controls, restores the saved values for the default layout and builds the filter fragments. The
''' checked radio button's name, held in sListBy, keys both the saved parameters and the report
''' chosen at preview. Preview loads an organization-specific .rpt file when one exists, otherwise a
''' built-in report class, then sends the report, formula and texts to the viewer and saves the
''' title and note.
''' </summary>
Public Class frmAccountList

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Global Variable "
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Filter fragments appended to the selection formula by sbrGetSelectString; each is either
    ''' empty or begins with " AND ", so they can be concatenated in any combination.
    ''' </summary>
    Private fsSelectByCompanyID As String
    Private fsSelectByDisconAccount As String

    Private sSelectionFormula As String
    ''' <summary>
    ''' Name of the checked layout radio button; it is part of each saved-parameter key and selects
    ''' the report branch in btnPreview_Click.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String

    Private htReportObjectSetting As New Hashtable

    ''' <summary>
    ''' Set True only as the last step of Form_Load, so CheckedChanged events raised while the form
    ''' loads do not change sListBy or reapply parameters.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private bRadioBoxCheckStatus As Boolean

    Private ctlForm As Control
    Private ctlContainer As Control

    ''' <summary>
    ''' Reused across previews: either loaded from a file in place, or disposed and replaced by a
    ''' new built-in report instance.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private MDI As New mdiBusinessSuite
#End Region

#Region " Local procedure "
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub

    Private Sub sbrApplyConfig()
        ' The file name is the organization ID padded to two digits, so organization 3 looks for
        ' "03lsAccountCustom.rpt" in the program directory; the custom option is shown only when
        ' that file exists.
        If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountCustom.rpt") Then
            radAccountCustom.Visible = True
        End If
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' Font name from the organization's settings, applied later only to built-in reports.
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        With fcbCompanyWithAccount
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            ' Called after the connection and organization properties are set, so the list is
            ' filled for the current organization.
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The stored setting goes through CInt, so a non-numeric stored value throws here
            ' during load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Walks only the top-level controls; sbrScanControl recurses into nested ones.
        For Each ctlForm In Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
            ' Array.IndexOf compares Type objects, so recursion happens only when the control's
            ' exact runtime type is listed in ContainerType.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary> Apply Parameter from hashtable. </summary>
    Private Sub sbrApplyParameter()
        ' Restores saved control values for this form under the current sListBy, matching the keys
        ' that sbrSaveParameter writes.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()
        With clsNebula
            ' Each key combines organization, form name, control name and sListBy, so every layout
            ' keeps its own title and note; the whole hashtable is then written to the file at
            ' PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

#Region " FromEvent "
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        ' 翻譯所有物件
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The default layout must be set before sbrApplyParameter, which uses it in the lookup.
        sListBy = "radAccountByCompany"
        sbrApplyParameter()
        aynDisconAccount.LoadAllYesNo()

        sbrGetSelectString()

        ' From here on, radio button changes switch layouts and reload saved values.
        bNotInitialize = True
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Name)
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Enforces a minimum size of 1016 by 656 by resizing back whenever the form gets smaller.
        If Width < 1016 Then Width = 1016
        If Height < 656 Then Height = 656
    End Sub

    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAccountByCompany.CheckedChanged, radAccountByType.CheckedChanged, radAccountCustom.CheckedChanged
        If bNotInitialize Then
            ' Uses the sender's name as the new layout key, then reapplies the values saved for
            ' it.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel
        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText skips the retranslation of affected controls.
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        frmChange.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' The help title and note are loaded into clsEagle fields, then copied into the
            ' dialog.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

#End Region

#Region " MenuEvent "
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' A fresh table for each preview; each helper call below receives it and returns the
        ' updated table.
        Dim htReportObjectSetting As New Hashtable

        With crvReportViewer
            Select Case sListBy
                Case "radAccountByCompany"
                    ' A file on disk is loaded as it is; only the built-in fallback gets the
                    ' translated texts, font, decimal places and stored object settings applied.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountByCompany.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountByCompany.rpt")
                    Else
                        ' The previous report is disposed before a new built-in instance replaces
                        ' it.
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsAccountByCompany

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If

                    sbrGetSelectString()
                    ' Example: organization 2, company 15, discontinued "No" gives
                    ' "{Account.AccountID}>0 AND {Account.OrganizationID}=2 AND
                    ' {Company.CompanyID} =15 AND {Account.DisconAccount}=False ".
                    sSelectionFormula = "{Account.AccountID}>0 AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCompanyID & fsSelectByDisconAccount

                Case "radAccountByType"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountByType.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountByType.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsAccountByType

                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{Account.AccountID}>0 AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCompanyID & fsSelectByDisconAccount
                Case "radAccountCustom"
                    ' This layout has no built-in fallback; when the file is absent,
                    ' rptTargetReport and sSelectionFormula keep what the previous preview left.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsAccountCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Account.AccountID}>0 AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCompanyID & fsSelectByDisconAccount
                    End If
            End Select

            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula

            ' Runs after every viewer property is set; the title and note are then saved under the
            ' current layout.
            .CrystalReportSetting()
            sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " Function "
    Private Sub sbrGetSelectString()
        Dim sCompanyNameBranch As String

        ' CShort of a missing SelectedValue (Nothing) is 0, which, like an explicit 0, means no
        ' company filter.
        If CShort(fcbCompanyWithAccount.SelectedValue) = 0 Then
            fsSelectByCompanyID = ""
        Else
            fsSelectByCompanyID = " AND {Company.CompanyID} =" & CShort(fcbCompanyWithAccount.SelectedValue).ToString
        End If

        sCompanyNameBranch = aynDisconAccount.Text

        ' The comparison is exact, so only the texts "Yes" and "No" add a condition; any other
        ' text, including empty, leaves the discontinued filter off.
        Select Case sCompanyNameBranch
            Case "Yes"
                fsSelectByDisconAccount = " AND {Account.DisconAccount}=True "
            Case "No"
                fsSelectByDisconAccount = " AND {Account.DisconAccount}=False "
            Case Else
                fsSelectByDisconAccount = ""
        End Select
    End Sub
#End Region

End Class
