' A form for choosing an account, a period or date range and a listing layout, then previewing a
' transaction listing in the report viewer. Form_Load copies connection details and organization
' options into the helper objects and fills the account combo and period picker. It then may
' attach tooltips, translates the controls and restores the saved title and note for the current
' layout. bNotInitialize stays False until loading ends, so the change handlers ignore the values
' being filled in. Later date, period and account edits re-run sbrDataGuard, and Preview builds
' the report and its selection formula, then saves the title and note.
Option Strict Off
Option Explicit On

Public Class frmTransactList

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


#Region "Programmer declare"

    Private clsEagle As New EagleClass                     'Use to access common object
    Private clsNebula As New NebulaClassLibrary.NebulaClass '4 Interaction with access layer (new a class from NebulaClassLibrary)
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Either empty (all accounts) or an account clause, as built by sbrGetSelectString; appended
    ''' to sSelectionFormula in btnPreview_Click together with fsSelectByPeriod.
    ''' </summary>
    Private fsSelectByAccountID As String                     'Selection testing from Select by Account
    Private fsSelectByPeriod As String                     'Selection testing from Select by Period
    Private sSelectionFormula As String                     'Selection testing from Combination of Controls
    ''' <summary>
    ''' Name of the checked layout radio button. It is the Select Case key in btnPreview_Click and
    ''' part of the parameter hashtable key, so each layout keeps its own title and note.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' False until the end of Form_Load; the date, period and layout handlers do nothing while it
    ''' is False.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Reused across previews: either loaded from an organization's .rpt file or replaced by the
    ''' report class built into the program.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Private objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Private objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Private objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject
    Private sDateFormat As String

#End Region

    Private MDI As New mdiBusinessSuite

#Region "Self define sub"

    Private Sub sbrVariable()

        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If

    End Sub

    ''' <summary>
    ''' The custom layout button only appears when the organization's own file exists. The path is
    ''' the program directory, then the organization ID padded to two digits, then the name; ID 7
    ''' gives "07lsTransactCustom.rpt".
    ''' </summary>
    Private Sub sbrApplyOption()

        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactCustom.rpt") Then
            radTransactCustom.Visible = True
        End If

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' sDateFormat and sFontName are read here, so this method must run before
            ' sbrApplyConfig and before any preview uses them.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' These assignments fire the period and date change events, but bNotInitialize is still
        ' False, so nothing reacts yet.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    Private Sub sbrApplyConfig()

        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbAccountWithTransact
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountCodeNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.AccountCodeNo
            ' Loads the account list only after the connection and organization properties above
            ' are set.
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DateFormat = clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)
        End With

    End Sub

    ''' <summary>
    ''' Starts the tooltip walk from each top-level control of the form.
    ''' </summary>
    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Sets the tooltip on this control, then recurses only into controls whose type is listed in
    ''' clsMDI.ContainerType; other types are treated as leaves.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Restores saved control values for the current organization, form and sListBy. It is called
    ''' on load and on every layout change, so switching layouts swaps in that layout's saved text.
    ''' </summary>
    Private Sub sbrApplyParameter()

        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub

    ''' <summary>
    ''' Stores the title and note under keys made from organization, form name, control name and
    ''' sListBy, then writes the whole hashtable to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()

        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With

    End Sub

#End Region

#Region "User form utilities"

    ''' <summary>
    ''' The order matters: sbrApplyOption supplies the date format used by sbrApplyConfig, and
    ''' sListBy must be set before sbrApplyParameter uses it as a key. The handlers are enabled
    ''' last, and sbrDataGuard sets the first state of Preview.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            Call sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        sListBy = "radTransactByAccount"
        Call sbrApplyParameter()
        Call sbrGetSelectString()
        bNotInitialize = True

        Call sbrDataGuard()

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Drops this form's name from the list of open forms when it closes.
        Business_Suite.mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Enforces a minimum size of 1016 by 656 by growing the form back whenever it is resized
        ' smaller.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656

    End Sub

#End Region

    Private Sub fcbBankCodeAccountNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbAccountWithTransact.SelectedIndexChanged

        If IsNumeric(fcbAccountWithTransact.SelectedValue) And fcbAccountWithTransact.NotLoadDataSet Then

            '這裏無此空白,所有交易均要查閱

        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen period's range into both pickers, which also raises their ValueChanged
    ''' events, and then re-checks whether Preview may be enabled.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged

        If bNotInitialize Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            Call sbrDataGuard()
        End If

    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. If From is set to the 10th while
    ''' Till is the 5th, Till becomes the 10th; if Till is set to the 3rd while From is the 5th,
    ''' From becomes the 3rd.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged

        If bNotInitialize Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If CType(dteDateFrom.Value, Date) > CType(dteDateTill.Value, Date) Then
                    dteDateTill.Value = dteDateFrom.Value
                End If
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If CType(dteDateFrom.Value, Date) > CType(dteDateTill.Value, Date) Then
                    dteDateFrom.Value = dteDateTill.Value
                End If
            End If
            sbrDataGuard()
        End If

    End Sub

    ''' <summary>
    ''' Runs for a button being checked and also for one being unchecked, taking sListBy from the
    ''' sender's name in both cases, and reloads the saved parameters for it.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTransactByAccount.CheckedChanged, radTransactByCompany.CheckedChanged, radTransactCustom.CheckedChanged

        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name
            Call sbrApplyParameter()
        End If

    End Sub

    ''' <summary>
    ''' The dialog's results are applied only when it returns non-empty new text; the dialog is
    ''' disposed after it closes either way.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabelForm As New frmChangeLabel()
        With frmChangeLabelForm
            .rfrmScannedForm = Me            'form type variable
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET     '控制項名稱回復原來
            End If
            .Dispose()
        End With

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        ' Fills the help dialog from the help text that clsEagle reads for this form, then shows
        ' it modally.
        Dim frmHelpForm As New frmHelp()
        With frmHelpForm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Local table that collects the object settings for a built-in report; it starts empty on
        ' every click.
        Dim htReportObjectSetting As New Hashtable

        With crvReportViewer
            ' Each case loads the organization's .rpt file if present. Otherwise it disposes the
            ' current document, switches to the built-in class and builds settings for fonts,
            ' decimals, per-organization objects and detail visibility. The per-organization
            ' settings are keyed by the last dot-separated part of the type name.
            Select Case sListBy

                Case "radTransactByAccount"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactByAccount.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactByAccount.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsTransactByAccount
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        ' The detail section is shown only when chkHideDetail is unchecked.
                        htReportObjectSetting = clsMDI.維散列表_改報告區域設定(htReportObjectSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    ' Rebuilds the filter clauses so the formula reflects the current account and
                    ' dates.
                    Call sbrGetSelectString()
                    ' Base filter keeps positive TransactIDs, non-contra rows and the current
                    ' organization. For organization 3 and account 12 it becomes
                    ' "...{Account.OrganizationID}=3 AND {Account.AccountID} =12 AND
                    ' {Transact.TransactDate} IN DATETIME ... TO DATETIME ...".
                    sSelectionFormula = "{Transact.TransactID}>0 AND {Transact.Contra} =FALSE AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByAccountID & fsSelectByPeriod

                Case "radTransactByCompany"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactByCompany.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactByCompany.rpt")
                    Else
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsTransactByCompany
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        htReportObjectSetting = clsMDI.維散列表_改報告區域設定(htReportObjectSetting, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    Call sbrGetSelectString()
                    sSelectionFormula = "{Transact.TransactID}>0 AND {Transact.Contra} =FALSE AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByAccountID & fsSelectByPeriod

                ' If the custom file is absent, rptTargetReport and sSelectionFormula keep
                ' whatever the previous preview left in them.
                Case "radTransactCustom"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsTransactCustom.rpt")
                        Call sbrGetSelectString()
                        sSelectionFormula = "{Transact.TransactID}>0 AND {Transact.Contra} =FALSE AND {Account.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByAccountID & fsSelectByPeriod
                    End If

            End Select
            ' The viewer receives the report, header text and formula first; CrystalReportSetting
            ' is called only after all of them are set.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' Period caption, e.g. "01/03/2024 ~ 31/03/2024" when the format is dd/MM/yyyy.
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
            ' Saved after each preview so the title and note come back next time for this layout.
            Call sbrSaveParameter()
        End With

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub sbrGetSelectString()

        '取fcbAccountWithTransact的SelectedIndex值
        If CShort(fcbAccountWithTransact.SelectedValue) = 0 Then
            fsSelectByAccountID = ""
        Else
            fsSelectByAccountID = " AND {Account.AccountID} =" & CStr(fcbAccountWithTransact.SelectedValue)
        End If
        ' Converts both picker dates with clsNebula into the DATETIME range literal used by the
        ' selection formula.
        fsSelectByPeriod = " AND {Transact.TransactDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

    End Sub

    ''' <summary>
    ''' Preview stays disabled while From is after Till or the selected account value is negative.
    ''' </summary>
    Private Sub sbrDataGuard()

        If CType(dteDateFrom.Value, Date) > CType(dteDateTill.Value, Date) Or CShort(fcbAccountWithTransact.SelectedValue) < 0 Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

    End Sub

End Class
