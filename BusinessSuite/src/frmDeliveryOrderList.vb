' A Windows form that lets the user filter delivery orders by business field, customer, product
' category, product, a date range and invoice-done state, and then preview them as a Crystal
' Reports report. Form_Load gives clsEagle, clsMDI and the Eagle controls connection settings from
' mdiBusinessSuite, loads the combo boxes and restores the saved title and note for the current
' list-by mode. At the end of loading it sets bNotInitialize, and only after that do the change
' handlers react. Choosing a field narrows the customer list, and choosing a category narrows the
' product list. sbrDataGuard keeps Preview enabled only while the date range is in order. Preview
' picks an organization-prefixed .rpt file, or else a compiled report class, builds a selection
' formula from the filter fragments and hands it to the viewer. It then saves the title and note
' into the shared parameter hashtable.
Imports EagleControlLibrary
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports NebulaClassLibrary.NebulaClass

Public Class frmDeliveryOrderList
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass '***** MDI *****
    ''' <summary>
    ''' The filter fragments come from sbrGetSelectString. Each is either empty or begins with " AND
    ''' ", so any mix of them can be appended to the fixed base formula in btnPreview_Click.
    ''' </summary>
    Private fsSelectByCategoryID As String
    Private fsSelectByFieldID As String
    Private fsSelectByCustomerID As String
    Private fsSelectByProductID As String
    Private fsSelectByPeriod As String
    Private fsSelectByInvoiceDone As String
    ''' <summary>
    ''' Formula handed to the viewer. It is only reassigned in a Select branch that actually
    ''' prepares a report, so otherwise it keeps the value from the previous preview.
    ''' </summary>
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the name of the list-by radio button. It chooses the report branch in btnPreview_Click
    ''' and is part of every saved-parameter key, so each mode keeps its own title and note.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' Stays False while Form_Load sets up periods, dates and combo lists. The change handlers test
    ''' it, so the events raised by that setup do nothing. It becomes True only near the end of
    ''' loading.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Report reused across previews. It is either loaded from an external file or replaced by a
    ''' new compiled report instance.
    ''' </summary>
    Private rptTargetReport As New ReportDocument
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
    ''' <summary>
    ''' Format string read per organization in sbrApplyOption. It is used by the date pickers and by
    ''' the report period text.
    ''' </summary>
    Private sDateFormat As String
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' InitializeComponent must run before any control is touched, because the load routines below
    ''' read and configure the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region " Private Variables "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrVariable()
        '以下的變數須按個別Form設定

        '使用MDI的變數
        If mdiBusinessSuite.DESIGN Then
            ' Only in DESIGN mode, the caption shows the session employee and organization, for
            ' example "Emp:7 - " followed by the value clsEagle returns for the organization. It
            ' is rewritten after each filter change.
            Me.Text = "Emp:" & CStr(mdiBusinessSuite.EMPLOYEE_ID) & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Form Load "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrApplyOption()

        ' The Custom option appears only when the organization's own file exists. The ID is padded
        ' to two digits and appended straight to the program directory, so organization 3 looks
        ' for the directory followed by "03lsDeliveryCustom.rpt". The directory value must
        ' therefore already end with a path separator.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryCustom.rpt") = True Then _
        radDeliveryCustom.Visible = True

        '***** Eagle *****
        With clsEagle
            ' clsEagle needs its connection settings before the 取選擇值 lookups below, which read
            ' per-organization option values.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            '輸出格式設定
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        '***** MDI *****
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Decimal places for quantities, costs, prices, percents and currency come from
            ' clsEagle, which is already configured above. clsMDI uses them later when it adjusts
            ' numeric report objects.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        '***** MDI *****
        With pcbPeriod
            ' The period list is loaded and set to the session period, and the pickers are set to
            ' that period's start and end. bNotInitialize is still False here, so the resulting
            ' SelectedIndexChanged and ValueChanged events are ignored.
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD

            dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        End With
        '***** MDI *****
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrApplyConfig()
        ' The pickers show dates in the organization's format, which was read in sbrApplyOption.
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        '***** Eagle Control *****
        With fcbFieldWithCustomer
            ' Each combo gets its connection, display field and filter properties before
            ' LoadDataSet, because the filters set the rows that LoadDataSet fetches.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Business
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With fcbCustomerWithDelivery
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' The customer list starts with FindByDone set to No.
            ' aynInvoiceDone_SelectedIndexChanged later reloads it whenever the invoice-done
            ' choice changes.
            .FindByDone = FieldComboBox.eBoolean.No
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With

        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName
            .FindByItemGroup = FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With

        '***** Eagle Control *****
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format is read as a string option and converted with CInt, so a
            ' non-numeric stored value raises InvalidCastException during load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))


        End With

    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrControlSetting()
        ' Walks only the form's top-level controls. sbrScanControl descends into containers from
        ' there.
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is looked up in clsMDI by form name and control name, then passed
            ' through clsEagle.譯句子 before it is assigned.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recursion happens only when the control's exact runtime type is listed in
            ' clsMDI.ContainerType. Array.IndexOf compares Type objects by equality, so a subclass
            ' of a listed container type is not scanned.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrApplyParameter()
        ' Restores last-saved control values for this form and the current sListBy from
        ' PARAMETER_HASHTABLE. It runs at load and again on every list-by change, so the title and
        ' note switch with the mode.
        Call clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrSaveParameter()
        With clsNebula
            ' The key combines organization, form name, control name and sListBy. Saving in one
            ' list-by mode therefore does not overwrite the text kept for another mode.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)

            ' Writes the whole shared hashtable through clsNebula to PARAMETER_PATH after every
            ' preview.
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    'Form Load
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters. Options must come before config because of clsEagle's connection and
        ' sDateFormat. sListBy must be set before sbrApplyParameter. aynInvoiceDone must be loaded
        ' before sbrGetSelectString reads its Text. bNotInitialize is set only after every setup
        ' step that raises change events.
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            Call sbrControlSetting()
        End If

        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' Loading always starts in the by-customer mode. Radio CheckedChanged events raised during
        ' load are ignored because bNotInitialize is still False.
        sListBy = "radDeliveryByCustomer"
        Call sbrApplyParameter()

        Call aynInvoiceDone.LoadAllYesNo()
        Call sbrGetSelectString()

        bNotInitialize = True

        ' Sets the Preview button from the dates that were loaded.
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Form Closing "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '使用MDI的,不能刪掉
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Form Resize "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Enforces a minimum size of 1016 by 656. Reassigning Width or Height raises SizeChanged
        ' again, but the checks then pass, so it does not loop.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Control Event "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        ' Reacts only when SelectedValue is numeric and NotLoadDataSet is True. VB's And evaluates
        ' both sides.
        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet = True Then
            With fcbCustomerWithDelivery
                ' Narrows the customer list to the chosen field and resets the customer to 0,
                ' which sbrGetSelectString treats as "no customer filter". This stops a customer
                ' from another field from surviving in the formula.
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue()
                .SelectedValue = 0
            End With
            Call sbrDataGuard()

            Call sbrVariable()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDelivery.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithDelivery.SelectedValue) And fcbCustomerWithDelivery.NotLoadDataSet = True Then
            ' Re-checks the date guard and refreshes the caption. The filter fragments themselves
            ' are rebuilt only when Preview is clicked.
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet = True Then
            With fcbProductNameNo
                ' Same cascade as for fields: the product list follows the chosen category, and
                ' the product resets to 0, meaning "no product filter".
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                .SelectedValue = 0
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        If IsNumeric(fcbProductNameNo.SelectedValue) And fcbProductNameNo.NotLoadDataSet = True Then
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub aynInvoiceDone_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynInvoiceDone.SelectedIndexChanged
        ' Compares the displayed text with the literals "Yes" and "No". Any other text, including
        ' an all-states entry, maps to Default. The customer list is then reloaded so it matches
        ' the invoice-done choice.
        If bNotInitialize = True Then
            With fcbCustomerWithDelivery
                Select Case aynInvoiceDone.Text
                    Case "Yes"
                        .FindByDone = FieldComboBox.eBoolean.Yes
                    Case "No"
                        .FindByDone = FieldComboBox.eBoolean.No
                    Case Else
                        .FindByDone = FieldComboBox.eBoolean.Default
                End Select
                .DisplayField = FieldComboBox.eField.CompanyNameBranch
                .LoadDataSet()
            End With
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize Then
            ' Sets the pickers to the chosen period's bounds. Each assignment also raises
            ' dteDate_ValueChanged, which keeps From no later than Till.
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            Call sbrDataGuard()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize = True Then
            ' Keeps the range ordered by moving the other end. If From becomes the 15th while Till
            ' is the 10th, Till is set to the 15th. That raises the handler again for Till, where
            ' From is no longer later, so the change stops there.
            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If
            Call sbrDataGuard()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub radListBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDeliveryByCustomer.CheckedChanged, radDeliveryCustom.CheckedChanged, radDeliveryByProduct.CheckedChanged
        If bNotInitialize Then
            ' The handler is shared by all three buttons, and sListBy takes the sender's Name. The
            ' names must therefore match the Case labels in btnPreview_Click and the
            ' saved-parameter keys.
            sListBy = CType(sender, RadioButton).Name

            Call sbrApplyParameter()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Form Event "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------

    '更改標籤字樣
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        ' Opens the label editor on this form. The editor reports which control changed, its new
        ' text, a short form and a reverse flag.
        Dim frmChangeLabel As New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means nothing is applied. Otherwise clsMDI updates the affected
            ' controls, and clsEagle.Translate is assigned the current TRANSLATE_DATASET again.
            If .rsNewText <> "" Then
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '求助訊息
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            ' 讀幫助 must run first, because it fills psHelpTipTitle and psHelpTipNote, which are
            ' read on the next two lines. The form name is passed as both arguments.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Button Event "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' A fresh local hashtable on each click. It hides the field of the same name, so object
        ' settings do not pile up across previews.
        Dim htReportObjectSetting As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radDeliveryByCustomer"
                    ' An organization-prefixed external file, for example
                    ' "03lsDeliveryOrderByCustomer.rpt", takes priority. Without it, the current
                    ' report is closed and disposed and replaced by the compiled class. Fonts,
                    ' decimal places and per-organization object settings are then chained through
                    ' the hashtable and given to the viewer.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryOrderByCustomer.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryOrderByCustomer.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsDeliveryOrderByCustomer
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CChar(".")), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    Call sbrGetSelectString()
                    ' Example: organization 3, customer 12, the other combos at 0, and invoice
                    ' "No" give "{DeliveryOrderInstruction.DeliveryInstID}>0 AND
                    ' {DeliveryOrderInstruction.OrganizationID}=3 AND
                    ' {DeliveryOrderInstruction.CustomerID} =12", then the DeliveryDate range,
                    ' then " AND {DeliveryOrder.InvoiceDone} = False ".
                    sSelectionFormula = "{DeliveryOrderInstruction.DeliveryInstID}>0 AND {DeliveryOrderInstruction.OrganizationID}=" & CStr(mdiBusinessSuite.ORGANIZATION_ID) & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByInvoiceDone
                Case "radDeliveryByProduct"
                    ' Same steps as the by-customer branch, using the by-product file or compiled
                    ' class. Only the report differs; the selection formula is built the same way.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryOrderByProduct.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryOrderByProduct.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsDeliveryOrderByProduct
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CChar(".")), 0, 0, 0, False)
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    Call sbrGetSelectString()
                    sSelectionFormula = "{DeliveryOrderInstruction.DeliveryInstID}>0 AND {DeliveryOrderInstruction.OrganizationID}=" & CStr(mdiBusinessSuite.ORGANIZATION_ID) & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByInvoiceDone
                Case "radDeliveryCustom"
                    ' The custom mode has no compiled fallback. Without the file, neither
                    ' rptTargetReport nor sSelectionFormula is changed, so the viewer receives
                    ' what the previous preview left.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryCustom.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & CStr(mdiBusinessSuite.ORGANIZATION_ID).PadLeft(2, "0"c) & "lsDeliveryCustom.rpt")
                        Call sbrGetSelectString()
                        sSelectionFormula = "{DeliveryOrderInstruction.DeliveryInstID}>0 AND {DeliveryOrderInstruction.OrganizationID}=" & CStr(mdiBusinessSuite.ORGANIZATION_ID) & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByCategoryID & fsSelectByProductID & fsSelectByPeriod & fsSelectByInvoiceDone
                    End If
                Case Else
            End Select
            ' Every viewer property is assigned before CrystalReportSetting, which applies them.
            ' The Period text is the start and end dates, each formatted with sDateFormat and
            ' joined by " ~ ".
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Period = Format(dteDateFrom.Value, sDateFormat) & " ~ " & Format(dteDateTill.Value, sDateFormat)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            Call .CrystalReportSetting()

            ' Saving after the preview stores the title and note under the list-by mode that was
            ' just used.
            Call sbrSaveParameter()
        End With
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises Form_Closing, which removes the form from the open-form list.
        Call Me.Close()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

#Region " Function "
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrGetSelectString()
        ' A zero value means no filter. CShort(Nothing) is 0, so an empty selection also gives no
        ' filter. Field and category IDs go through CShort, so an ID above 32767 raises
        ' OverflowException. Customer and product IDs use CInt.
        If CShort(fcbFieldWithCustomer.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithCustomer.SelectedValue)
        End If

        If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
            fsSelectByCustomerID = ""
        Else
            fsSelectByCustomerID = " AND {DeliveryOrderInstruction.CustomerID} =" & CStr(fcbCustomerWithDelivery.SelectedValue)
        End If

        If CShort(fcbCategoryWithProduct.SelectedValue) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)
        End If

        If CInt(fcbProductNameNo.SelectedValue) = 0 Then
            fsSelectByProductID = ""
        Else
            fsSelectByProductID = " AND {Product.ProductID} =" & CStr(CInt(fcbProductNameNo.SelectedValue))
        End If

        ' The date range is always part of the formula, as an IN ... TO span between the two
        ' picker values converted by clsNebula.翻為報告日期. It is never empty like the other fragments.
        fsSelectByPeriod = " AND {DeliveryOrderInstruction.DeliveryDate} IN DATETIME " & clsNebula.翻為報告日期(dteDateFrom.Value) & " TO DATETIME " & clsNebula.翻為報告日期(dteDateTill.Value)

        ' Only the exact texts "Yes" and "No" add a condition. Any other text leaves invoice state
        ' unfiltered.
        Select Case aynInvoiceDone.Text
            Case "Yes"
                fsSelectByInvoiceDone = " AND {DeliveryOrder.InvoiceDone} = True "
            Case "No"
                fsSelectByInvoiceDone = " AND {DeliveryOrder.InvoiceDone} = False "
            Case Else
                fsSelectByInvoiceDone = ""
        End Select

    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub sbrDataGuard()
        ' Preview is disabled only when From is strictly later than Till, so a single-day range
        ' with equal dates is allowed.
        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
#End Region

End Class
