''' <summary>
''' Lets the user pick a field, a customer, a period or date range and a collection-done state, then
''' shows a customer invoice report built from those choices in crvReportViewer. Form_Load gives the
''' helper objects and combo boxes their connection settings, restores saved parameters for the
''' current layout and builds the filter fragments. Only then does it set bNotInitialize, so the
''' change handlers that check this flag do nothing during setup. Later control changes refresh the
''' combo filters, and sbrDataGuard enables Preview only while the from date is not after the till
''' date. btnPreview_Click picks a report document, joins the fsSelectBy fragments into a selection
''' formula, hands it to the viewer with header text, and then saves the title and note into the
''' shared parameter hashtable.
''' </summary>
Public Class frmCustomerInvoiceList

#Region " Object Dimension "
    '系統、工具
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    'SQL Condition
    Dim fsSelectByFieldID As String
    Dim fsSelectByCustomerID As String
    Dim fsSelectByPeriod As String
    Dim fsSelectByCollectionDone As String
    'Variables
    Dim sSelectionFormula As String
    ''' <summary>
    ''' Name of the radio button for the chosen report layout. It also becomes part of the parameter
    ''' keys, so the title and note are stored separately for each layout.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False until the end of Form_Load. The period, date, collection-done and radio handlers
    ''' skip their work while it is False, so default values set during load do not trigger reloads
    ''' or parameter swaps.
    ''' </summary>
    Dim bNotInitialize As Boolean   '設定是否已完成Initialize
    Dim bCustomReport As Boolean
    '幫助
    Dim ctlForm As Control
    Dim ctlContainer As Control
    'Report Object
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject
    'Date Format
    Dim sDateFormat As String
    ''' <summary>
    ''' Instance read in sbrVariable for DESIGN, EMPLOYEE_ID and ORGANIZATION_ID. The rest of the
    ''' form reads its settings through the type name mdiBusinessSuite.
    ''' </summary>
    Dim MDI As New mdiBusinessSuite
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Variable Setting "
    Private Sub sbrVariable()
        ' Runs at the end of Form_Load and after each field or customer change. In design mode it
        ' puts the employee and organization into the caption.
        If MDI.DESIGN Then
            Me.Text = "Emp:" & MDI.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(MDI.ORGANIZATION_ID)
        End If
    End Sub

    Private Sub sbrApplyOption()
        ' The custom layout button is made visible only when an organization file exists. The name
        ' is the organization ID padded to two digits plus the base name, so organization 7 gives
        ' "07lsInvoiceCustom.rpt" in EAGLE_PROGRAM_DIRECTORY.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
               mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & _
               "lsInvoiceCustom.rpt") Then
            Me.radInvoiceCustom.Visible = True
        End If
        ' clsEagle gets its connection settings before the date format and report font are read
        ' through it, and before clsMDI's decimal places are read from it below.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            Me.sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            Me.sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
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

        ' bNotInitialize is still False here, so setting the period text does not run
        ' pcbPeriod_SelectedIndexChanged. The two dates are therefore set explicitly from
        ' DATA_PERIOD afterwards.
        With Me.pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        '帶出日期
        Me.dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    Private Sub sbrApplyConfig()
        With Me
            '日期格式
            .dteDateFrom.CustomFormat = Me.sDateFormat
            .dteDateTill.CustomFormat = Me.sDateFormat
            ' All filter properties are assigned before LoadDataSet so the load uses them.
            With .fcbFieldWithCustomer
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
                .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.ALL
                .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.FIELD_NAME
                .LoadDataSet()
            End With
            '分店公司
            With .fcbCustomerWithInvoice
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FALSE
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
                .LoadDataSet()
                .ViewOrCustomerIDZero = True
            End With
            '報表單頭單尾
            With .crvReportViewer
                .ServerName = mdiBusinessSuite.SERVER_NAME
                .Database = mdiBusinessSuite.DATABASE
                .UserID = mdiBusinessSuite.USER_ID
                .Password = mdiBusinessSuite.PASSWORD
                ' The report date format setting is read as text and converted with CInt, so a
                ' non-numeric stored value would throw here.
                .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
            End With
        End With
    End Sub

    Private Sub sbrControlSetting()
        ' Only walks the form's top-level controls; sbrScanControl handles nesting.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm) '設定所有ControlProperty
        Next
    End Sub
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Every visited control gets a tooltip, containers included, looked up by form name
            ' and control name.
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            ' Recurses only when the control's exact type is in clsMDI.ContainerType. IndexOf
            ' compares Type objects, so subclasses of those types are not descended into.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls '對Form中的所有控制項
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()
        ' Restores saved control values for this organization, form and sListBy, so switching
        ' layouts brings back that layout's settings.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", Me.sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()
        With clsNebula
            '儲存參數
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, Me.txtReportTitle.Name, Me.sListBy), Me.txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, Me.txtReportNote.Name, Me.sListBy), Me.txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

#End Region

#Region " Form Setting "
#Region " Form_Load "
    ''' <summary>
    ''' The order matters. Options come before config, which uses the date format. Translation comes
    ''' before the saved values are restored. LoadAllYesNo runs before sbrGetSelectString reads
    ''' aynCollectionDone.Text. bNotInitialize is set last, and sbrDataGuard then sets Preview from
    ''' the loaded dates.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Me.sListBy = "radInvoiceByCustomer"
        sbrApplyParameter()
        Me.aynCollectionDone.LoadAllYesNo()
        sbrGetSelectString()
        Me.bNotInitialize = True
        sbrDataGuard()

        sbrVariable()
    End Sub
#End Region

#Region " Form_Closing "
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

#Region " Form Change "
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Enforces a minimum size of 1016 by 656, checking each side on its own. A width of 900
        ' snaps to 1016, while a height of 700 is left alone.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If

        If Me.Height < 656 Then
            Me.Height = 656
        End If
    End Sub
#End Region

#End Region

#Region " Control Events "
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        ' Uses NotLoadDataSet rather than bNotInitialize to ignore events. IsNumeric keeps CShort
        ' from running on a non-numeric SelectedValue.
        If IsNumeric(Me.fcbFieldWithCustomer.SelectedValue) And Me.fcbFieldWithCustomer.NotLoadDataSet = True Then
            With Me.fcbCustomerWithInvoice
                ' Narrows the customer list to the chosen field and resets the customer to 0,
                ' which sbrGetSelectString treats as no customer filter.
                .ViewByFieldID = CShort(Me.fcbFieldWithCustomer.SelectedValue)
                .SelectedValue = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithInvoice.SelectedIndexChanged
        If IsNumeric(Me.fcbCustomerWithInvoice.SelectedValue) And Me.fcbCustomerWithInvoice.NotLoadDataSet = True Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub aynOrderClear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynCollectionDone.SelectedIndexChanged
        ' Yes and No map to TRUE and FALSE. Any other text loads customers with the ALL setting.
        If Me.bNotInitialize = True Then
            With Me.fcbCustomerWithInvoice
                Select Case Me.aynCollectionDone.Text
                    Case "Yes"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.TRUE
                    Case "No"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.FALSE
                    Case Else
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.ALL
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.COMPANY_NAME_BRANCH
                .LoadDataSet()
            End With
        End If
    End Sub

    '選取時期
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If Me.bNotInitialize = True Then
            ' Both assignments run dteDate_ValueChanged, because the flag is already True, and
            ' that handler re-checks the order and calls sbrDataGuard.
            Me.dteDateFrom.Value = Me.pcbPeriod.pyDateFrom
            Me.dteDateTill.Value = Me.pcbPeriod.pyDateTill
            sbrDataGuard()
        End If
    End Sub
    '選取日期
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If Me.bNotInitialize = True Then
            ' Keeps the range ordered by moving the other end. A from date later than the till
            ' date drags the till date up to it, and a till date earlier than the from date drags
            ' the from date down. The moved picker fires this handler again, but the dates are
            ' then equal and nothing further changes.
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateTill.Value = dteDateFrom.Value
                End If
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then
                    dteDateFrom.Value = dteDateTill.Value
                End If
            End If
            sbrDataGuard()
        End If
    End Sub
    Private Sub radInvoiceByCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radInvoiceByCustomer.CheckedChanged, radInvoiceCustom.CheckedChanged
        If Me.bNotInitialize = True Then
            ' Runs for both the button being checked and the one being unchecked, taking sListBy
            ' from the sender each time, then reloads that layout's saved values.
            Me.sListBy = CType(sender, System.Windows.Forms.RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog made no change. Otherwise the affected controls
            ' are retranslated and clsEagle.Translate is reassigned from TRANSLATE_DATASET.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim Help As New frmHelp
        With Help
            ' Fills clsEagle.psHelpTipTitle and psHelpTipNote for this form, and the next lines
            ' copy them into the dialog.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim htReportObjectSetting As New Hashtable
        With crvReportViewer
            ' For the by-customer layout, an organization .rpt file takes precedence over the
            ' built-in report. Translation, font, decimal and detail-section settings are applied
            ' only on the built-in path.
            Select Case Me.sListBy
                Case "radInvoiceByCustomer"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                           mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & _
                           "lsCustomerInvoice.rpt") Then
                        Me.rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & _
                                            "lsCustomerInvoice.rpt")
                    Else
                        'Load Report Document
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsCustomerInvoice
                        'Report Object Translation
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        'Report Object Font setting
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        'Report Object Decimal Point setting
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        'Report Object other Setting
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        ' The detail section is shown when chkHideDetail is unchecked and hidden
                        ' when it is checked.
                        htReportObjectSetting = clsMDI.維散列表_改報告區域設定(htReportObjectSetting, rptTargetReport, "secDetail", Not Me.chkHideDetail.Checked)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    '設定SelectionFormula
                    sbrGetSelectString()
                    ' Built at preview time so it reflects the current controls. For example,
                    ' organization 3 with collection "Yes" and no field or customer gives the base
                    ' condition ending "=3", then the CollectionDate range, then " AND
                    ' {CustomerInvoiceInstruction.CollectionDone} = True ".
                    Me.sSelectionFormula = "{CustomerInvoiceInstruction.InvoiceInstID}>0 AND {CustomerInvoiceInstruction.OrganizationID}=" & _
                    mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                    Me.fsSelectByPeriod & _
                    Me.fsSelectByCollectionDone & _
                    Me.fsSelectByFieldID & _
                    Me.fsSelectByCustomerID
                Case "radInvoiceCustom"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                           mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & _
                           "lsInvoiceCustom.rpt") Then
                        ' The custom layout has no built-in fallback. The report and formula are
                        ' set only when its file exists.
                        Me.rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & _
                                            "lsInvoiceCustom.rpt")
                        '設定SelectionFormula
                        sbrGetSelectString()
                        Me.sSelectionFormula = "{CustomerInvoiceInstruction.InvoiceInstID}>0 AND {CustomerInvoiceInstruction.OrganizationID}=" & _
                        mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                        Me.fsSelectByPeriod & _
                        Me.fsSelectByCollectionDone & _
                        Me.fsSelectByFieldID & _
                        Me.fsSelectByCustomerID
                    End If
            End Select
            '設定CrystalReport Viewer
            .ReportName = Me.rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' Both dates are shown in the organization's date format, joined by " ~ ".
            .Period = Format(Me.dteDateFrom.Value, Me.sDateFormat) & " ~ " & Format(Me.dteDateTill.Value, Me.sDateFormat)
            .Title = Me.txtReportTitle.Text
            .Remark = Me.txtReportNote.Text
            .SelectionFormula = Me.sSelectionFormula
            ' Called after every viewer property is assigned. The title and note are saved only
            ' after this step.
            .CrystalReportSetting()
            '儲存參數
            sbrSaveParameter()
        End With
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " Subroutine "
    Private Sub sbrGetSelectString()

        '項目編號
        If CShort(Me.fcbFieldWithCustomer.SelectedValue) = 0 Then
            Me.fsSelectByFieldID = ""
        Else
            Me.fsSelectByFieldID = " AND {Company.FieldID} =" & Me.fcbFieldWithCustomer.SelectedValue
        End If
        '顧客編號
        If CInt(Me.fcbCustomerWithInvoice.SelectedValue) = 0 Then
            Me.fsSelectByCustomerID = ""
        Else
            Me.fsSelectByCustomerID = " AND {CustomerInvoiceInstruction.CustomerID} =" & Me.fcbCustomerWithInvoice.SelectedValue
        End If
        '日期
        Me.fsSelectByPeriod = " AND {CustomerInvoiceInstruction.CollectionDate} IN DATETIME " & _
                                clsNebula.翻為報告日期(Me.dteDateFrom.Value) & _
                                " TO DATETIME " & _
                                clsNebula.翻為報告日期(Me.dteDateTill.Value)
        '結清
        Select Case Me.aynCollectionDone.Text
            Case "Yes"
                Me.fsSelectByCollectionDone = " AND {CustomerInvoiceInstruction.CollectionDone} = True "
            Case "No"
                Me.fsSelectByCollectionDone = " AND {CustomerInvoiceInstruction.CollectionDone} = False "
            Case Else
                Me.fsSelectByCollectionDone = ""
        End Select

    End Sub
    Private Sub sbrDataGuard()
        ' Equal dates count as a valid range and keep Preview enabled.
        If Me.dteDateFrom.Value > Me.dteDateTill.Value Then
            Me.btnPreview.Enabled = False
        Else
            Me.btnPreview.Enabled = True
        End If
    End Sub
#End Region

End Class
