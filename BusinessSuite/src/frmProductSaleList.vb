' Lets the user pick sale filters (customer field, customer, product category, product, date
' range, full-payment status) and a report layout, then builds a Crystal Reports selection formula
' and passes a report document and header values to crvReportViewer. Form_Load configures the
' helper objects and combo boxes from mdiBusinessSuite settings and restores the saved title and
' note for the default layout. It then sets bNotInitialize, and only after that do the change
' handlers react. Filter handlers narrow dependent combo boxes and call sbrDataGuard.
' btnPreview_Click picks an organization-specific .rpt file or a built-in report class, assembles
' the formula from sbrGetSelectString's fragments, and saves title and note under the current
' layout.
Option Strict Off
Option Explicit On 

Public Class frmProductSaleList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each helper gets its connection settings in sbrApplyOption or sbrApplyConfig, and Form_Load
    ''' runs those first, before any other method here uses them.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' Each fs field holds one selection-formula fragment built by sbrGetSelectString. It is either
    ''' empty or starts with " AND ", so any subset can be appended to the base condition and the
    ''' formula stays well formed.
    ''' </summary>
    Dim fsSelectByFieldID As String
    Dim fsSelectByCustomerID As String
    Dim fsSelectByCategoryID As String
    Dim fsSelectByProductID As String
    Dim fsSelectByPeriod As String
    Dim fsSelectBySaleCollectionDone As String
    Dim sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the layout radio button last reported by CheckedChanged. It selects the
    ''' branch in btnPreview_Click and is part of the parameter key, so each layout keeps its own
    ''' saved title and note.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String
    Dim htReportObjectSetting As New Hashtable
    ''' <summary>
    ''' bNotInitialize stays False until the end of Form_Load, so the period, date, payment and
    ''' layout handlers ignore the change events raised while controls are being filled and preset.
    ''' </summary>
    Dim bNotInitialize, bCustomReport As Boolean

    ''' <summary>
    ''' Form-level loop variables for the tooltip scan. Each For Each keeps its own enumerator, so
    ''' the recursive call reassigning ctlContainer does not move the outer loop.
    ''' </summary>
    Dim ctlForm, ctlContainer As Windows.Forms.Control

    '開設定
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

    ''' <summary>
    ''' Read once from the organization options. It is used both as the pickers' CustomFormat and in
    ''' the Format call for the report's period text, so both show the same pattern.
    ''' </summary>
    Dim sDateFormat As String
    Dim MDI As New mdiBusinessSuite



    ''' <summary>
    ''' Called after load and after filter changes. It changes the title bar only when
    ''' mdiBusinessSuite.DESIGN is set.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, because sDateFormat is read here and applied to the pickers
    ''' there. sFontName is read here and used later by btnPreview_Click.
    ''' </summary>
    Private Sub sbrApplyOption()

        ' The custom layout button appears only if an organization-prefixed file exists at load.
        ' The organization ID is padded to two digits, so organization 3 looks for
        ' "03lsSaleCustom.rpt" directly after EAGLE_PROGRAM_DIRECTORY, which therefore has to end
        ' with a path separator.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsSaleCustom.rpt") Then radSaleCustom.Visible = True

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID) 'ORG YYYY/MM/DD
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

        ' These run while bNotInitialize is still False, so pcbPeriod_SelectedIndexChanged does
        ' nothing here. The two pickers are instead filled explicitly from DATA_PERIOD just below.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With

        ' dteDate_ValueChanged is also inactive at this point, so these values are not clamped
        ' against each other. sbrDataGuard at the end of Form_Load covers a start after the end.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

    End Sub

    Private Sub sbrApplyConfig()

        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Customer
            ' The customer-field list is limited to the Customer company group within the current
            ' organization.
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName

            .LoadDataSet()

        End With

        With fcbCustomerWithSale
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' Initial filter for the customer list. aynFullPayment_SelectedIndexChanged later
            ' replaces FindByDone and reloads the list from the user's payment choice.
            .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True

        End With

        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With


        With fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID


            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            ' The stored option is converted with CInt, so a non-numeric value for this option
            ' throws during load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With
    End Sub

    ''' <summary>
    ''' Sets a help tooltip on every control reachable from the form's top-level controls. It runs
    ''' only when SHOW_TOOL_TIP is on.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        Dim ctlControl As Windows.Forms.Control
        ctlControl = ctlAllControl
        ' The tooltip text is looked up by form name and control name through 載幫助, then passed
        ' through 譯句子.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))
        ' Recursion enters a control only when its exact runtime type is in clsMDI.ContainerType.
        ' Array.IndexOf compares Type objects, so a subclass of a listed container is not
        ' searched.
        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
            For Each ctlContainer In ctlControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on load and on every layout change, with sListBy as the key part, so switching layouts
    ''' swaps in that layout's stored values.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub

    ''' <summary>
    ''' Title and note are stored under keys built from organization, form name, control name and
    ''' sListBy. The whole parameter table is then written to PARAMETER_PATH. It is called only from
    ''' btnPreview_Click, so the text is kept only once a preview has been run.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)

            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub

    ''' <summary>
    ''' Order matters here. Options come before config (date format), and tooltips and translation
    ''' come after the controls exist. sListBy must be set before sbrApplyParameter builds its key.
    ''' bNotInitialize is raised only after aynFullPayment is loaded, so loading it does not reload
    ''' the customer list.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' sListBy starts as the category layout whatever radio button is checked in the designer.
        ' It changes only when a layout button raises CheckedChanged after load.
        sListBy = "radSaleByCategory"
        sbrApplyParameter()
        aynFullPayment.LoadAllYesNo()

        ' Prefills the fragments from the initial control values. btnPreview_Click calls
        ' sbrGetSelectString again before each use.
        sbrGetSelectString()
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()

    End Sub

    ''' <summary>
    ''' Removes this form's name from the open-forms list and releases the report document that is
    ''' currently held, whether it was loaded from file or built in.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()

    End Sub

    ''' <summary>
    ''' Enforces a minimum size of 1016 by 656. Setting Width or Height raises SizeChanged again,
    ''' but that second pass finds the values already at the limit.
    ''' </summary>
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656

    End Sub

    ''' <summary>
    ''' Acts only when a numeric category is selected and NotLoadDataSet is true. The product list
    ''' is then narrowed to that category, and product is reset to 0, which sbrGetSelectString
    ''' treats as no product filter.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged

        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then

            With fcbProductNameNo
                .ViewByCategoryID = fcbCategoryWithProduct.SelectedValue
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Same cascade for customers: the customer list is narrowed to the chosen field and customer
    ''' is reset to 0, meaning all customers.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged

        If IsNumeric(fcbFieldWithCustomer.SelectedValue) And fcbFieldWithCustomer.NotLoadDataSet Then

            With fcbCustomerWithSale
                .ViewByFieldID = fcbFieldWithCustomer.SelectedValue
                .SelectedValue = 0
            End With

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' A customer change does not alter other lists. It only refreshes the Preview guard and the
    ''' title bar.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithSale.SelectedIndexChanged

        If IsNumeric(fcbCustomerWithSale.SelectedValue) And fcbCustomerWithSale.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Matches the displayed text literally. "Yes" and "No" map to FindByDone Yes and No, and any
    ''' other text, including none, gives Both. sbrGetSelectString applies the same three-way match,
    ''' so the customer list and the report filter agree.
    ''' </summary>
    Private Sub aynFullPayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles aynFullPayment.SelectedIndexChanged

        If bNotInitialize Then
            With fcbCustomerWithSale
                Select Case aynFullPayment.Text
                    Case "Yes"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                    Case "No"
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.No
                    Case Else
                        .FindByDone = EagleControlLibrary.FieldComboBox.eBoolean.Both
                End Select
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
                .LoadDataSet()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Each assignment raises dteDate_ValueChanged. If the new start is after the old end, Till is
    ''' first raised to the start by that handler, then overwritten with the period end on the next
    ''' line.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        pcbPeriod.SelectedIndexChanged

        If bNotInitialize Then
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill

            sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. Setting From past Till pulls Till
    ''' up to From, and setting Till before From pulls From down to Till. Re-entering this handler
    ''' from that assignment finds the pair ordered and changes nothing.
    ''' </summary>
    Private Sub dteDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged

        If bNotInitialize Then

            If CType(sender, DateTimePicker).Name = "dteDateFrom" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateTill.Value = dteDateFrom.Value
            End If

            If CType(sender, DateTimePicker).Name = "dteDateTill" Then
                If dteDateFrom.Value > dteDateTill.Value Then dteDateFrom.Value = dteDateTill.Value
            End If

            sbrDataGuard()

        End If

    End Sub
    ''' <summary>
    ''' Takes the sender's Name as the layout and reloads that layout's saved parameters. For the
    ''' summary layout, category and product are reset to 0 and locked, because its formula has no
    ''' category or product fragment.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        radSaleByCategory.CheckedChanged, radSaleByCustomer.CheckedChanged, radSaleByEmployee.CheckedChanged, radSaleSummary.CheckedChanged, radSaleCustom.CheckedChanged

        If bNotInitialize Then
            sListBy = CType(sender, RadioButton).Name

            sbrApplyParameter()

            With fcbCategoryWithProduct
                If sListBy = "radSaleSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With

            With fcbProductNameNo
                If sListBy = "radSaleSummary" Then
                    .SelectedValue = 0
                    .Enabled = False
                Else
                    .Enabled = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty rsNewText from the dialog means nothing is changed. The dialog is disposed in both
    ''' cases.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' Help is read with the form name as both keys, and the resulting title and note are
            ' copied into the help dialog before it is shown modally.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' For each standard layout, an organization-prefixed .rpt file is loaded into the current
    ''' document as is if it exists. Otherwise the old document is closed and disposed, and the
    ''' built-in class is used with font, decimal and detail-section overrides. The viewer's
    ''' ReportObjectText and ReportObjectSetting are set only on that built-in path.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' A new table for each click, so overrides from a previous preview do not carry over. Each
        ' helper below receives it and returns the updated table, which is then passed to the next
        ' one.
        Dim Parameters As New Hashtable

        With crvReportViewer

            Select Case sListBy

                Case "radSaleByCategory"

                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByCategory.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByCategory.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductSaleByCategory
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        Parameters = clsMDI.換所有報告物件字型(Parameters, rptTargetReport, sFontName)
                        Parameters = clsMDI.換數目報告物件小數點(Parameters, rptTargetReport)
                        Parameters = clsEagle.維散列表_報告物件設定(Parameters, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        ' The detail section's visibility is the inverse of chkHideDetail, so a
                        ' ticked box passes False for "secDetail".
                        Parameters = clsMDI.維散列表_改報告區域設定(Parameters, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = Parameters
                    End If
                    sbrGetSelectString()
                    ' Example: organization 3, category 5, every other combo 0 and payment "Yes"
                    ' gives "{ProductSaleInstruction.SaleInstID}>0 AND
                    ' {ProductSaleInstruction.OrganizationID}=3 AND {Item.CategoryID} =5", then
                    ' the date-range fragment, then " AND
                    ' {ProductSaleInstruction.SaleCollectionDone} = True ".
                    sSelectionFormula = "{ProductSaleInstruction.SaleInstID}>0 " & _
                    "AND {ProductSaleInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByProductID & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod & fsSelectBySaleCollectionDone

                Case "radSaleByCustomer"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByCustomer.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByCustomer.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductSaleByCustomer
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        Parameters = clsMDI.換所有報告物件字型(Parameters, rptTargetReport, sFontName)
                        Parameters = clsMDI.換數目報告物件小數點(Parameters, rptTargetReport)
                        Parameters = clsEagle.維散列表_報告物件設定(Parameters, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        Parameters = clsMDI.維散列表_改報告區域設定(Parameters, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = Parameters
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{ProductSaleInstruction.SaleInstID}>0 " & _
                    "AND {ProductSaleInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByProductID & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod & fsSelectBySaleCollectionDone

                Case "radSaleByEmployee"
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByEmployee.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleByEmployee.rpt")

                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductSaleByEmployee
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        Parameters = clsMDI.換所有報告物件字型(Parameters, rptTargetReport, sFontName)
                        Parameters = clsMDI.換數目報告物件小數點(Parameters, rptTargetReport)
                        Parameters = clsEagle.維散列表_報告物件設定(Parameters, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        Parameters = clsMDI.維散列表_改報告區域設定(Parameters, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = Parameters
                    End If
                    sbrGetSelectString()
                    sSelectionFormula = "{ProductSaleInstruction.SaleInstID}>0 " & _
                    "AND {ProductSaleInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByProductID & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod & fsSelectBySaleCollectionDone

                Case "radSaleSummary"


                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleSummary.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductSaleSummary.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductSaleSummary
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        Parameters = clsMDI.換所有報告物件字型(Parameters, rptTargetReport, sFontName)
                        Parameters = clsMDI.換數目報告物件小數點(Parameters, rptTargetReport)
                        Parameters = clsEagle.維散列表_報告物件設定(Parameters, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        Parameters = clsMDI.維散列表_改報告區域設定(Parameters, rptTargetReport, "secDetail", Not chkHideDetail.Checked)
                        .ReportObjectSetting = Parameters

                    End If
                    sbrGetSelectString()
                    ' The category and product fragments are omitted, matching the combo boxes
                    ' that radListBy_CheckedChanged locks at 0 for this layout.
                    sSelectionFormula = "{ProductSaleInstruction.SaleInstID}>0 " & _
                    "AND {ProductSaleInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod & fsSelectBySaleCollectionDone
                Case "radSaleCustom"
                    ' There is no built-in class for the custom layout. Its radio button is shown
                    ' only when this file was present when the form loaded.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsSaleCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsSaleCustom.rpt")

                        sbrGetSelectString()
                        sSelectionFormula = "{ProductSaleInstruction.SaleInstID}>0 " & _
                        "AND {ProductSaleInstruction.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByProductID & fsSelectByFieldID & fsSelectByCustomerID & fsSelectByPeriod & fsSelectBySaleCollectionDone
                    End If
            End Select

            ' The viewer receives the document, header texts and formula. CrystalReportSetting is
            ' called only after all of them are assigned, and the title and note are saved once
            ' the report has been set up.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            ' Example: with format "yyyy/MM/dd" the period text is the two picker dates in that
            ' pattern joined by " ~ ".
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

    ''' <summary>
    ''' A SelectedValue of 0 means "all", so no fragment is added. Nothing converts to 0 as well.
    ''' Field and category go through CShort, so an ID above 32767 throws OverflowException, while
    ''' customer and product use CInt.
    ''' </summary>
    Private Sub sbrGetSelectString()

        If CShort(fcbFieldWithCustomer.SelectedValue) = 0 Then

            fsSelectByFieldID = ""

        Else

            ' Example: field 7 gives " AND {Company.FieldID} =7". The ID is written as a plain
            ' number, unquoted.
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithCustomer.SelectedValue)
        End If

        If CInt(fcbCustomerWithSale.SelectedValue) = 0 Then

            fsSelectByCustomerID = ""

        Else

            fsSelectByCustomerID = " AND {ProductSaleInstruction.CustomerID} =" & CStr(fcbCustomerWithSale.SelectedValue)
        End If

        If CShort(fcbCategoryWithProduct.SelectedValue) = 0 Then

            fsSelectByCategoryID = ""

        Else

            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)

        End If

        If CInt(fcbProductNameNo.SelectedValue) = 0 Then

            fsSelectByProductID = ""

        Else

            fsSelectByProductID = " AND {Product.ProductID} =" & CStr(fcbProductNameNo.SelectedValue)

        End If

        ' Unlike the other fragments, this one is never empty, so every formula is bounded by the
        ' two picker dates.
        fsSelectByPeriod = " AND {ProductSaleInstruction.SaleDate} IN DATETIME " _
        & clsNebula.翻為報告日期(dteDateFrom.Value) _
        & " TO DATETIME " _
        & clsNebula.翻為報告日期(dteDateTill.Value)

        ' Same literal text match as aynFullPayment_SelectedIndexChanged. Any text other than
        ' "Yes" or "No" adds no payment condition.
        Select Case aynFullPayment.Text
            Case "Yes"
                fsSelectBySaleCollectionDone = " AND {ProductSaleInstruction.SaleCollectionDone} = True "
            Case "No"
                fsSelectBySaleCollectionDone = " AND {ProductSaleInstruction.SaleCollectionDone} = False "
            Case Else
                fsSelectBySaleCollectionDone = ""
        End Select

    End Sub

    ''' <summary>
    ''' Preview is enabled only when From is not after Till; equal dates are allowed. After load,
    ''' the clamping in dteDate_ValueChanged normally keeps this true. The check mainly covers the
    ''' unclamped values set during Form_Load.
    ''' </summary>
    Private Sub sbrDataGuard()

        If dteDateFrom.Value > dteDateTill.Value Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

    End Sub
End Class
