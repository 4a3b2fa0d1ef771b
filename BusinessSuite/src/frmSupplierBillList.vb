' Builds a Crystal Reports list of supplier bill instructions, filtered by supplier field,
' supplier, payment-date range, payment-done state and debit notes. Form_Load first sets up
' connections and controls and restores saved parameters. It then sets bNotInitialize so the
' filter handlers start reacting. Those handlers reload the supplier combo or keep the two dates
' in order, and sbrDataGuard enables Preview only while the start date is not after the end date.
' Preview picks a report by sListBy, joins the filter fragments built by sbrGetSelectString into
' one selection formula, hands everything to the viewer and saves the title and note.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmSupplierBillList
    ''' <summary>
    ''' clsEagle and clsMDI are given server, database and login settings in sbrApplyOption before
    ''' any lookup goes through them.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Each fragment is either empty or starts with " AND ", so they can be appended straight after
    ''' the base clause without extra separators.
    ''' </summary>
    Private fsSelectByFieldID As String
    Private fsSelectBySupplierID As String
    Private fsSelectByPeriod As String
    Private fsSelectByBillPaymentDone As String
    Private fsSelectIncludeDebit As String
    Private sSelectionFormula As String

    'Screen form....
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable

#Region "Additional Variable"
    ''' <summary>
    ''' Stays False until the end of Form_Load, so the period, date, done, debit and layout handlers
    ''' ignore events raised while the form is being filled.
    ''' </summary>
    Private bNotInitialize As Boolean  'SetTextChange模式.相容於此變數.
    Private bCustomReport As Boolean
    ''' <summary>
    ''' ctlForm and ctlContainer serve only as the loop variables of sbrControlSetting and
    ''' sbrScanControl.
    ''' </summary>
    Private ctlForm As Control             'A sub variable for Control type(if Control type is Form).
    Private ctlContainer As Control        'A sub variable for Control type(if Control type is Container).

#Region " Report Class Object Declaration "
    'Report variability.
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    'Object variability.
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
#End Region
    'Suger By system
    Private sDateFormat As String
#End Region
    Private MDI As New mdiBusinessSuite

#Region " Private Sub Method "
    ''' <summary>
    ''' Only when mdiBusinessSuite.DESIGN is set, the caption shows the employee ID and the
    ''' organization name.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub

    'Initialize program setting.
    Private Sub sbrApplyOption()
        ' The custom layout is offered only if an organization-specific file exists. For
        ' organization 3 the name is the program directory followed by "03lsBillCustom.rpt".
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsBillCustom.rpt") Then radBillCustom.Visible = True

        ' Connection properties are set first, because the option lookups below read through this
        ' same object.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Decimal places come from clsEagle's organization options, so the clsEagle block
            ' above must run first.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' The period list is loaded and set to the current data period, and the dates are taken
        ' from that period's start and end. bNotInitialize is still False here, so
        ' pcbPeriod_SelectedIndexChanged does not copy dates again.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Uses sDateFormat, so it has to run after sbrApplyOption.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        ' At first the supplier list holds only suppliers that have bills (FindByBill True) that
        ' are not done. The done and debit-note handlers change these filters and reload it.
        With fcbSupplierWithBillDebit
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FalseValue
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format option is read with the "|Index" suffix and converted to an
            ' integer for the viewer.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With
    End Sub

    'Screen form it's necessary to the functions.
    'Apply some tooltip trick. 2006.08.03
    Private Sub sbrControlSetting()
        'Scan all control which is at formsmode to apply their tooltip.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    'The scan funtion is implement with recursive method.
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is the help entry looked up by form name and control name, then
            ' passed through clsEagle.譯句子.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If System.Array.IndexOf(clsMDI.ContainerType, .GetType) > -1 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Restores the saved control values for the current sListBy, so it must run again whenever the
    ''' layout changes.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Keys are built from organization, form name, control name and sListBy, matching what
    ''' sbrApplyParameter reads back. The whole table is then written to PARAMETER_PATH.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

#Region "Screen Form related"
    ''' <summary>
    ''' The order matters. Connections and options come before configuration, translation and
    ''' parameter restore, and bNotInitialize is set only after the initial selection string is
    ''' built.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        'Apply previous parameter.
        sListBy = "radBillBySupplier"
        sbrApplyParameter()

        aynPaymentDone.LoadAllYesNo()
        sbrGetSelectString()
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Removes this form's name from the shared open-form list and releases the report document.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()
    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Keeps the form at least 1016 by 656 pixels.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If
        If Me.Height < 656 Then
            Me.Height = 656
        End If
    End Sub
#End Region

#Region "Screen Object related"
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        ' Acts only on a numeric selection once the combo reports NotLoadDataSet. The supplier
        ' combo is narrowed to the chosen field and reset to 0, which means all suppliers.
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then
            With fcbSupplierWithBillDebit
                .ViewByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithBillDebit.SelectedIndexChanged
        If IsNumeric(fcbSupplierWithBillDebit.SelectedValue) And fcbSupplierWithBillDebit.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub aynBillDone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aynPaymentDone.SelectedIndexChanged
        If bNotInitialize Then
            With fcbSupplierWithBillDebit
                ' "Yes" and "No" map to True and False, and any other text maps to Any, the same
                ' mapping that sbrGetSelectString uses for the formula.
                Select Case aynPaymentDone.Text
                    Case "Yes" : .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
                    Case "No" : .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FalseValue
                    Case Else : .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Any
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBranch
                .LoadDataSet()
            End With
        End If
    End Sub

    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize Then
            ' Setting the pickers raises their ValueChanged events too, so dteDate_ValueChanged
            ' also runs for each.
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            sbrDataGuard()
        End If
    End Sub

    Private Sub dteDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize Then
            ' Whichever picker moved wins. Setting From to 10 March while Till is 5 March moves
            ' Till to 10 March. The nested ValueChanged that follows finds the dates in order and
            ' changes nothing.
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If
            sbrDataGuard()
        End If
    End Sub

    Private Sub chkIncludeDebitNote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeDebitNote.CheckedChanged
        If bNotInitialize Then
            With fcbSupplierWithBillDebit
                ' Checked lists suppliers with bills or debit notes (Any); unchecked lists bill
                ' suppliers only. This mirrors fsSelectIncludeDebit.
                If chkIncludeDebitNote.Checked Then
                    .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.Any
                Else
                    .FindByBill = EagleControlLibrary.FieldComboBox.eBoolean.TrueValue
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierBranch
                .LoadDataSet()
            End With
        End If
    End Sub

    Private Sub radBillBySupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radBillBySupplier.CheckedChanged, radBillCustom.CheckedChanged
        If bNotInitialize Then
            ' sListBy takes the name of whichever radio button raised the event, and that layout's
            ' saved parameters are then restored.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel()
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Changes apply only when the dialog returns non-empty text. Translate is then
            ' reassigned so clsEagle uses the updated translation dataset.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp()
        With frmHelp
            ' Help is read with the form name as both keys, and the result is taken from
            ' psHelpTipTitle and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim hsMap As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radBillBySupplier"
                    ' An organization-specific file takes precedence and is loaded as is. Only the
                    ' built-in lsSupplierBill gets translated text, font, decimal and section
                    ' settings mapped here.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsSupplierBill.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsSupplierBill.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsSupplierBill()
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hsMap = clsMDI.換所有報告物件字型(hsMap, rptTargetReport, sFontName)
                        hsMap = clsMDI.換數目報告物件小數點(hsMap, rptTargetReport)
                        ' The report's settings key is the last dot-separated part of
                        ' rptTargetReport.ToString, its class name.
                        hsMap = clsEagle.維散列表_報告物件設定(hsMap, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        ' The detail section is shown unless chkHideDetail is checked.
                        hsMap = clsMDI.維散列表_改報告區域設定(hsMap, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = hsMap
                    End If

                    sbrGetSelectString()
                    ' For organization 1 with no field or supplier chosen, done "Yes" and debit
                    ' notes excluded, the formula is the base clause "=1", then the PaymentDate
                    ' range, then "BillPaymentDone = True" and then "DebitNo = ''".
                    sSelectionFormula = "{SupplierBillInstruction.BillInstID}>0 AND {SupplierBillInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByBillPaymentDone & fsSelectIncludeDebit

                Case "radBillCustom"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsBillCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, CChar("0")) & "lsBillCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{SupplierBillInstruction.BillInstID}>0 AND {SupplierBillInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByPeriod & fsSelectByFieldID & fsSelectBySupplierID & fsSelectByBillPaymentDone & fsSelectIncludeDebit
                    End If

            End Select
            ' Every viewer property is assigned before CrystalReportSetting applies them. The
            ' parameters are saved only after the report has been set up.
            .ReportName = rptTargetReport

            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' The period caption shows both dates in the organization date format, joined by " ~
            ' ".
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
            sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

    '2004.01.21 12:01 AM
    Private Sub sbrGetSelectString()
        ' A selected value of 0 means no filter, so the fragment stays empty. Any other value is
        ' compared by its number.
        If CShort(fcbFieldWithSupplier.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithSupplier.SelectedValue)
        End If
        If CInt(fcbSupplierWithBillDebit.SelectedValue) = 0 Then
            fsSelectBySupplierID = ""
        Else
            fsSelectBySupplierID = " AND {SupplierBillInstruction.SupplierID} =" & CStr(fcbSupplierWithBillDebit.SelectedValue)
        End If

        'Show all bill list by payment date.
        '2004.01.22 11:36 PM
        fsSelectByPeriod = " AND {SupplierBillInstruction.PaymentDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        Select Case aynPaymentDone.Text
            Case "Yes" : fsSelectByBillPaymentDone = " AND {SupplierBillInstruction.BillPaymentDone} = True "
            Case "No" : fsSelectByBillPaymentDone = " AND {SupplierBillInstruction.BillPaymentDone} = False "
            Case Else : fsSelectByBillPaymentDone = ""
        End Select

        ' When unchecked, only rows with an empty DebitNo pass, so debit notes are left out.
        If chkIncludeDebitNote.Checked Then
            fsSelectIncludeDebit = ""
        Else
            fsSelectIncludeDebit = " AND {SupplierBillInstruction.DebitNo} = '' "
        End If

    End Sub

    ''' <summary>
    ''' Called after every date or filter change, so Preview stays disabled while From is later than
    ''' Till.
    ''' </summary>
    Private Sub sbrDataGuard()
        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If
    End Sub

End Class
