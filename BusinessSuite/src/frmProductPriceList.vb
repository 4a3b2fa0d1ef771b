' A Windows form that lets the user choose a price-list layout (by category, by customer, or a
' custom file), filter it by category, field, customer and an as-at date, and preview the result
' in a Crystal Reports viewer. Form_Load copies the shared connection and organization settings
' from mdiBusinessSuite into helper classes and combo boxes, restores the saved title and note for
' the current layout, and builds the filter fragments. btnPreview_Click picks a report file for
' the organization or a compiled report class, joins the fragments into a selection formula, hands
' everything to the viewer and saves the title and note. sListBy ties the radio choice, the saved
' parameters and the report choice together, and bNotInitialize keeps the date, radio and checkbox
' handlers inactive until Load has finished.
Imports CrystalDecisions.CrystalReports.Engine
Imports EagleControlLibrary
Imports System.ComponentModel

Public Class frmProductPriceList
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    'Nebula Class Declare
    '--------------------
    Dim clsEagle As New EagleClass
    ''' <summary>
    ''' clsNebula supplies the hashtable saving and the date text placed after DATETIME in the
    ''' selection formulas; clsMDI receives the connection and decimal settings in sbrApplyOption.
    ''' </summary>
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' sbrGetSelectString writes these filter fragments. The field and customer fragments are
    ''' either empty or start with " AND ", so they can be appended straight onto a formula. The
    ''' category fragment is never empty: category 0 gives " AND {Product.ProductID} &gt; 0 ".
    ''' </summary>
    Private fsSelectByCategoryID As String
    Private fsSelectByFieldID As String
    Private fsSelectByCustomerID As String
    ''' <summary>
    ''' btnPreview_Click builds this and passes it to the viewer. The custom branch only rebuilds it
    ''' when its report file exists.
    ''' </summary>
    Private sSelectionFormula As String

    'Variable Declare
    '----------------
    Private sListBy As String   'Radio Report List By?

    'Font Size Setting
    Private sFontName As String

    'Report Object Setting Collection
    Dim htReportObjectSetting As New Hashtable

    'Form/Flag Declare
    '-----------------
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean

    'Form Scanner
    Private ctlForm As Control
    ''' <summary>
    ''' Loop variables for the tooltip scan. ctlContainer is one field shared by every level of
    ''' sbrScanControl's recursion; each For Each reassigns it on every step, so an inner call
    ''' overwriting it does not disturb the outer loop.
    ''' </summary>
    Private ctlContainer As Control

    'Crystal Report Report ReportObject Declare
    '------------------------------------------
    Private rptTargetReport As New ReportDocument
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject

    ''' <summary>
    ''' Read from the dfbDateFormat option in sbrApplyOption and applied to the date picker in
    ''' sbrApplyConfig, so the options must be applied first.
    ''' </summary>
    Private sDateFormat As String

#Region "Set Variables"
    '-----------------------------------------------------------------------------------------------------
    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Only in design mode, the form caption is set to the employee id and the 取組織名稱 result for the
    ''' organization. Otherwise the caption is left unchanged.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Emp:" & CStr(mdiBusinessSuite.EMPLOYEE_ID) & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub

#End Region

#Region "Set Apply Option"
    '-----------------------------------------------------------------------------------------------------
    Private Sub sbrApplyOption()

        ' The custom-layout radio is revealed only when an organization-specific file exists in
        ' the program directory. The prefix is the organization id padded to two digits, so id 3
        ' looks for "03lsPriceCustom.rpt". Nothing here hides the radio again.
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPriceCustom.rpt") = True Then
            Me.radPriceCustom.Visible = True
        End If

        ' The connection settings are assigned before the 取選擇值 lookups below, which take the
        ' organization id and return per-organization option values.
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            Me.sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
            Me.sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
            ' The standard-price box is shown only when the permission value is 1 or higher.
            ' btnPreview_Click reads its Checked state whether or not it is visible.
            If .取用戶權限_產品銷售(mdiBusinessSuite.LOGIN_PERSON_ID, _
                    mdiBusinessSuite.ORGANIZATION_ID) >= 1 Then
                Me.chkStandardPrice.Visible = True
            Else
                Me.chkStandardPrice.Visible = False
            End If
        End With

        'Class Setting
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The number of decimal places for material and product quantity, unit cost, unit
            ' price, percent and currency is read for this organization and stored on clsMDI.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

    End Sub

#End Region

#Region "Set Apply Configuration"
    '-----------------------------------------------------------------------------------------------------
    Private Sub sbrApplyConfig()

        ' Relies on sDateFormat having been filled by sbrApplyOption, which Form_Load calls just
        ' before this.
        Me.dtePriceAsAt.CustomFormat = sDateFormat

        ' Each combo box receives its connection details and filter properties before LoadDataSet
        ' is called. dtePriceAsAt_ValueChanged repeats the same pattern for the customer list.
        With Me.fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.FieldNameZH_CN
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.HasCustomer
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.FieldNameZH_CN
            .LoadDataSet()
        End With

        ' The customer list is first filtered by today's date. Once Load has finished,
        ' dtePriceAsAt_ValueChanged reloads it with the picked date. ViewOrCustomerIDZero is set
        ' after each load.
        With Me.fcbCustomerWithOffer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch_ZH_CN
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDateAsAt = DateAndTime.Today
            .DisplayField = FieldComboBox.eField.CompanyNameBranch_ZH_CN
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With

        With Me.fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CategoryName_ZH_CN
            .FindByItemGroup = FieldComboBox.eItemGroup.Product
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CategoryName_ZH_CN
            .LoadDataSet()
        End With

        'Report Viewer Setting
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The report date format option is stored as text and converted with CInt. A stored
            ' value that is not numeric would throw here, during Load.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID))
        End With

    End Sub

#End Region

#Region "Scaning for ToolTip"
    '-----------------------------------------------------------------------------------------------------
    Private Sub sbrControlSetting()

        ' Only the form's direct children are visited here; sbrScanControl handles nested controls
        ' by recursion.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Gives the control a tooltip from the help text looked up by form name and control name,
    ''' passed through 譯句子. It descends into children only when the control's exact runtime type is
    ''' listed in clsMDI.ContainerType. Array.IndexOf compares Type objects by equality, so a
    ''' subclass of a listed container is not descended into.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

#End Region

#Region "Section 2: Saving / Retrieving Parameter"
    ''' <summary>
    ''' Restores the form's last-used values from PARAMETER_HASHTABLE. Passing sListBy gives each
    ''' layout its own stored set. It is called at load and again whenever a layout radio is checked
    ''' after initialization.
    ''' </summary>
    Private Sub sbrApplyParameter()
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, _
                                    Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)

    End Sub

    ''' <summary>
    ''' Stores the title and the note under keys built from the organization, form name, control
    ''' name and sListBy, then writes the whole table to PARAMETER_PATH. A title saved under one
    ''' layout is therefore restored by sbrApplyParameter when that layout is chosen again.
    ''' </summary>
    Private Sub sbrSaveParameter()
        With clsNebula
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, _
                     clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, _
                                            txtReportTitle.Name, sListBy), _
                     txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, _
                     clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, _
                                            txtReportNote.Name, sListBy), _
                     txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, _
                        mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

    ''' <summary>
    ''' The order of steps matters. Options come before configuration, because the date format and
    ''' credentials are needed. The saved category-layout parameters are restored before the filter
    ''' fragments are built from the loaded combo boxes. The flag is raised only after all of that,
    ''' so change events fired while restoring do not run their handlers.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call sbrApplyOption()       '套用選配 Apply Option
        Call sbrApplyConfig()       '套用工具設定 Apply User Favourite Config

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        '套用參數路徑數據
        sListBy = "radPriceByCategory"
        sbrApplyParameter()

        Call sbrGetSelectString()

        ' From here on, the date, radio and checkbox handlers act. The combo handlers use
        ' NotLoadDataSet as their own guard instead.
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()       '顯示主資訊列

    End Sub

    ''' <summary>
    ''' Removes the form's name from the open-form list, then closes and disposes whichever report
    ''' document is current. That may be the original one or a compiled report created in
    ''' btnPreview_Click.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps a minimum size of 1016 by 656. For example, dragging the form to 800 pixels wide snaps
    ''' it back to 1016.
    ''' </summary>
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656

    End Sub

    ''' <summary>
    ''' Acts only when the selected value is numeric and NotLoadDataSet is True, so selection
    ''' changes raised while the list is loading are ignored.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles fcbCategoryWithProduct.SelectedIndexChanged

        If IsNumeric(fcbCategoryWithProduct.SelectedValue) = True _
                And fcbCategoryWithProduct.NotLoadDataSet = True Then
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Picking a field narrows the customer list through ViewByFieldID and resets the customer to
    ''' 0, which sbrGetSelectString treats as no customer filter. This stops a customer from a
    ''' different field staying selected. CShort overflows for field ids above 32767.
    ''' </summary>
    Private Sub fcbFieldName_SelectedIndexChanged( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles fcbFieldWithCustomer.SelectedIndexChanged

        If IsNumeric(fcbFieldWithCustomer.SelectedValue) = True _
                And fcbFieldWithCustomer.NotLoadDataSet = True Then
            With Me.fcbCustomerWithOffer
                .ViewByFieldID = CShort(Me.fcbFieldWithCustomer.SelectedValue)
                .SelectedValue = 0
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same numeric and NotLoadDataSet guard as the other combo handlers.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles fcbCustomerWithOffer.SelectedIndexChanged
        If IsNumeric(fcbCustomerWithOffer.SelectedValue) = True _
                And fcbCustomerWithOffer.NotLoadDataSet = True Then
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' After initialization, reloads the customer list filtered by the newly picked date.
    ''' ViewOrCustomerIDZero is set again after the reload, as in sbrApplyConfig.
    ''' </summary>
    Private Sub dtePriceAsAt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtePriceAsAt.ValueChanged

        If Me.bNotInitialize = True Then
            With Me.fcbCustomerWithOffer
                .FindByDateAsAt = Me.dtePriceAsAt.Value
                .DisplayField = FieldComboBox.eField.CompanyNameBranch_ZH_CN
                .LoadDataSet()
                .ViewOrCustomerIDZero = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' All three radios share this handler. The sender's name becomes sListBy, which is matched
    ''' literally by the Select Case in btnPreview_Click and built into the saved parameter keys, so
    ''' renaming a radio changes both.
    ''' </summary>
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPriceByCategory.CheckedChanged, radPriceByCustomer.CheckedChanged, radPriceCustom.CheckedChanged

        If Me.bNotInitialize = True Then
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If

    End Sub

    ''' <summary>
    ''' Standard-price mode sets the field and customer to 0 and disables both boxes, so
    ''' sbrGetSelectString yields empty fragments for them. The standard-price formulas do not
    ''' append those fragments in any case.
    ''' </summary>
    Private Sub chkStandardPrice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardPrice.CheckedChanged

        If Me.bNotInitialize = True Then
            If Me.chkStandardPrice.Checked = True Then
                With Me.fcbFieldWithCustomer
                    .SelectedValue = 0
                    .Enabled = False
                End With
                With Me.fcbCustomerWithOffer
                    .SelectedValue = 0
                    .Enabled = False
                End With
            Else
                Me.fcbFieldWithCustomer.Enabled = True
                Me.fcbCustomerWithOffer.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the label-change dialog for this form. When the dialog returns non-empty text, the
    ''' affected controls are translated, and TRANSLATE_DATASET is assigned to clsEagle.Translate
    ''' again.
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

    ''' <summary>
    ''' 讀幫助 runs first because psHelpTipTitle and psHelpTipNote are read from clsEagle straight
    ''' after it. The form's own name is passed as both the form and the control key.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelpForm As New frmHelp

        With frmHelpForm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim lstboxItems As ListBox.ObjectCollection = .lstStatus.Items
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Picks the report for sListBy, builds the selection formula, fills the viewer's properties
    ''' and calls CrystalReportSetting, then saves the title and note. A value of sListBy that
    ''' matches no case leaves the current report and the previous formula in place.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Dim HashTable As New Hashtable

        With crvReportViewer

            Select Case sListBy
                Case "radPriceByCategory"
                    '按品類
                    '------
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductPriceByCategory.rpt") = True Then
                        ' An organization-specific file takes priority; organization 12 would load
                        ' "12lsProductPriceByCategory.rpt" into the existing ReportDocument
                        ' object.
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductPriceByCategory.rpt")
                    Else
                        ' Fallback to the compiled report class. The old document is closed and
                        ' disposed first. Only in this branch does the viewer receive translated
                        ' object text and a settings table built from font, decimal places and
                        ' per-report settings. Those settings are keyed by the last "."-separated
                        ' part of rptTargetReport.ToString.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductPriceByCategory
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        HashTable = clsMDI.換所有報告物件字型(HashTable, rptTargetReport, Me.sFontName)
                        HashTable = clsMDI.換數目報告物件小數點(HashTable, rptTargetReport)
                        HashTable = clsEagle.維散列表_報告物件設定(HashTable, _
                                                                mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = HashTable
                    End If

                    ' Rebuilds the fragments from the combo boxes as they stand at the click.
                    Call sbrGetSelectString()
                    ' Standard price uses OfferID 0 and only the category fragment. Special price
                    ' uses OfferID above 0 and also appends the field and customer fragments. Both
                    ' require the price window to contain the as-at date, so PriceWEFrom <= date
                    ' <= PriceWETill. For example, organization 3, category 0, field 5 and
                    ' customer 0 with special price give "{Offer.OfferID} >0 AND
                    ' {UnitPrice.PriceID}>0 AND {Product.OrganizationID} =3 AND
                    ' {Product.ProductID} > 0  AND {Company.FieldID} =5" followed by the two date
                    ' conditions.
                    If Me.chkStandardPrice.Checked = True Then
                        'Standard Price (Offer.OfferID = 0, it's price-book-price)
                        sSelectionFormula = "{Offer.OfferID} =0" & _
                                " AND {UnitPrice.PriceID}>0" & _
                                " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                                fsSelectByCategoryID & _
                                " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                                " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)
                    Else
                        'Special Price (Offer.OfferID > 0, it's offer-price)
                        sSelectionFormula = "{Offer.OfferID} >0" & _
                                " AND {UnitPrice.PriceID}>0" & _
                                " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                                fsSelectByCategoryID & _
                                fsSelectByFieldID & _
                                fsSelectByCustomerID & _
                                " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                                " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)
                    End If

                ' Same steps as the category branch, but with the by-customer file name and
                ' compiled class. The formulas are identical apart from spacing.
                Case "radPriceByCustomer"
                    '按客戶
                    '------
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductPriceByCustomer.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductPriceByCustomer.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductPriceByCustomer()
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        HashTable = clsMDI.換所有報告物件字型(HashTable, rptTargetReport, Me.sFontName)
                        HashTable = clsMDI.換數目報告物件小數點(HashTable, rptTargetReport)
                        HashTable = clsEagle.維散列表_報告物件設定(HashTable, _
                                                mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = HashTable
                    End If

                    Call sbrGetSelectString()
                    If Me.chkStandardPrice.Checked = True Then
                        'Standard Price (Offer.OfferID = 0, it's price-book-price)
                        sSelectionFormula = "{Offer.OfferID} =0" & _
                            " AND {UnitPrice.PriceID} >0" & _
                            " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                            fsSelectByCategoryID & _
                            " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                            " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)
                    Else
                        'Special Price (Offer.OfferID > 0, it's offer-price)
                        sSelectionFormula = "{Offer.OfferID} >0" & _
                            " AND {UnitPrice.PriceID} >0" & _
                            " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                            fsSelectByCategoryID & _
                            fsSelectByFieldID & _
                            fsSelectByCustomerID & _
                            " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                            " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)
                    End If

                ' The custom layout has no compiled fallback. When its file is missing, nothing is
                ' loaded and sSelectionFormula is not rebuilt, so the viewer receives the report
                ' and formula left from the previous preview.
                Case "radPriceCustom"
                    '用戶自定 Custom Default Setting
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPriceCustom.rpt") = True Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & _
                            mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsPriceCustom.rpt")

                        Call sbrGetSelectString()

                        If Me.chkStandardPrice.Checked = True Then      '標準零售
                            sSelectionFormula = "{Offer.OfferID} =0" & _
                                " AND {UnitPrice.PriceID}>0" & _
                                " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                                fsSelectByCategoryID & _
                                " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                                " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)

                        Else                                            '特別報價
                            sSelectionFormula = "{Offer.OfferID} >0" & _
                                " AND {UnitPrice.PriceID}>0" & _
                                " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString & _
                                fsSelectByCategoryID & _
                                fsSelectByFieldID & _
                                fsSelectByCustomerID & _
                                " AND {UnitPrice.PriceWEFrom} <= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value) & _
                                " AND {UnitPrice.PriceWETill} >= DATETIME " & _
                                    clsNebula.翻為報告日期(Me.dtePriceAsAt.Value)
                        End If
                    End If

            End Select

            ' The as-at date is passed as the picker's displayed text. All the viewer properties
            ' are set before CrystalReportSetting is called. The title and note are saved only
            ' after a preview.
            .IssueDate = Me.dtePriceAsAt.Text
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = Me.sSelectionFormula
            .CrystalReportSetting()
            Call sbrSaveParameter()
        End With

    End Sub

    ''' <summary>
    ''' Closing raises Form_Closing, which removes the form from the open list and releases the
    ''' report.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' A selected value of 0 in any combo box means no filter on that column, except that category
    ''' 0 gives the ProductID &gt; 0 fragment. For example, category 7 gives " AND {Item.CategoryID}
    ''' =7", and customer 42 gives " AND {Offer.CustomerID} =42". Category and field values are
    ''' converted to Short and customer values to Integer, so ids outside those ranges overflow.
    ''' </summary>
    Private Sub sbrGetSelectString()

        If CType(Me.fcbCategoryWithProduct.SelectedValue, Short) = 0 Then
            fsSelectByCategoryID = " AND {Product.ProductID} > 0 "
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(Me.fcbCategoryWithProduct.SelectedValue)
        End If

        If CType(Me.fcbFieldWithCustomer.SelectedValue, Short) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(Me.fcbFieldWithCustomer.SelectedValue)
        End If

        If CType(Me.fcbCustomerWithOffer.SelectedValue, Integer) = 0 Then
            fsSelectByCustomerID = ""
        Else
            fsSelectByCustomerID = " AND {Offer.CustomerID} =" & CStr(Me.fcbCustomerWithOffer.SelectedValue)
        End If

    End Sub

    Private Sub sbrDataGuard()

    End Sub

End Class
