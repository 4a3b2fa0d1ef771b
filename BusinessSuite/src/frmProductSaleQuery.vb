' Queries product sales and lists them in a grid. The rows are filtered by a date range or period,
' a customer field, a customer, a sale number, a product category and a product. On load, options
' and connection settings are applied first, then the combo boxes and the grid are configured, and
' the grid is loaded once before bNotInitialize turns on the change handlers. Each handler
' cascades in a fixed order: dependent combo boxes first, then
' batReloadView_grdProductSaleByPeriodCustomerProductID, which reads every filter control. The
' flags bFieldSelect, bCategorySelect, bPeriodChange and bReset stop nested handlers, raised by
' those cascades, from reloading the grid again.
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Public Class frmProductSaleQuery

    Public Sub New()
        MyBase.New()

        '此行為 Windows Form Designer 所需要的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Supplies the option values, sentence translation and help text that the form reads; its
    ''' connection is set in sbrApplyOption before any of these calls.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    ''' <summary>
    ''' Supplies per-control help text, the list of container types that sbrScanControl recurses
    ''' into, and the form-wide translation.
    ''' </summary>
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Stays False until the Load handler has finished its first grid load. Handlers that check it
    ''' ignore the events raised while the controls are being set up.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True while the period handler writes both date pickers, so the date handler does not also
    ''' reload for those writes.
    ''' </summary>
    Private bPeriodChange As Boolean
    ''' <summary>
    ''' True while the field handler reloads the customer combo, so the customer handler skips the
    ''' extra grid reload that the reload raises.
    ''' </summary>
    Private bFieldSelect As Boolean
    ''' <summary>
    ''' True while the category handler resets the product combo, so the product handler does not
    ''' reload the grid a second time.
    ''' </summary>
    Private bCategorySelect As Boolean
    ''' <summary>
    ''' True for the whole of btnReset_Click, so the period, date and product key handlers ignore
    ''' the values that the reset writes.
    ''' </summary>
    Private bReset As Boolean

    ''' <summary>
    ''' Loop variables for sbrControlSetting and sbrScanControl. Iteration is driven by the For Each
    ''' enumerator, so a recursive call that overwrites ctlContainer does not change which controls
    ''' the outer loop visits.
    ''' </summary>
    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control

    ''' <summary>
    ''' Standard .NET numeric format strings built as "n" plus a decimal count. For example, an
    ''' option value of 2 gives "n2", which shows 1234.5 as 1,234.50 with the group separator of the
    ''' current culture.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sUnitPriceFormat As String
    Private sCurrencyFormat As String
    Private sDateFormat As String

    Private MDI As New mdiBusinessSuite

#Region " Common Procedure "

    ''' <summary>
    ''' Used for testing: when DESIGN is on, the title shows the selected sale, customer and product
    ''' values. Every handler calls it as its last step.
    ''' </summary>
    Private Sub sbrVariable()
        '測試用作
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "SaleInst: " & Me.fcbSaleNo.SelectedValue & _
            "  Cus: " & Me.fcbCustomerWithSale.SelectedValue & _
            "  Prd: " & Me.fcbProductNameNo.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Must run before sbrApplyConfig, because it fills the format strings that the grid receives
    ''' there.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Each format is looked up by option name for the current organization.
            sProductQuantityFormat = "n" & .取選擇值("nudProductQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sUnitPriceFormat = "n" & .取選擇值("nudUnitPriceDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        ' Writing the period text here raises no reload, because bNotInitialize is still False.
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        ' Seeds the date range from the period's start and end.
        ' batReloadView_grdProductSaleByPeriodCustomerProductID later reads these pickers as the
        ' sale-date filter.
        Me.dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Gives every combo box and the grid its connection and filters, then loads the combo boxes.
    ''' The grid itself is only loaded later, by the Load handler.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '更改日期的顯示型式
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With Me.fcbFieldWithCustomer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CollectedFieldName
            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Customer
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.CollectedFieldName
            .LoadDataSet()
        End With

        With Me.fcbCategoryWithProduct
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

        '由fcbCustomer是執行
        With Me.fcbCustomerWithSale
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = FieldComboBox.eBoolean.YES_NO
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
            .ViewOrCustomerIDZero = True
        End With
        With Me.fcbProductNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ProductNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = FieldComboBox.eField.ProductNameNo
            .LoadDataSet()
            .ViewOrProductIDZero = True
        End With

        ' Sale numbers are loaded for the current period. batReload_fcbSaleNoByDate later replaces
        ' the range with the picker dates.
        With Me.fcbSaleNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.SaleNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByDone = FieldComboBox.eBoolean.YES_NO
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.SaleNo
            .LoadDataSet()
            .ViewOrSaleInstIDZero = True
            ' The same value that batView_fcbSaleNo_ByCustomer uses when the selected customer is
            ' 0.
            .ViewByCustomerID = -2
        End With
        ' Receives the numeric and date formats and the period range here, but holds no rows until
        ' LoadProductSale runs.
        With Me.grdProductSale
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = ProductSaleGrid.eGridStyle.FullData
            .ProductQuantityFormat = Me.sProductQuantityFormat
            .UnitPriceFormat = Me.sUnitPriceFormat
            .CurrencyFormat = Me.sCurrencyFormat
            .DateFormat = Me.sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindBySaleCollectionDone = ProductSaleGrid.eBoolean.YES_NO
            .FindFromSaleDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillSaleDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Product Sale: ")
            .ShowColumn = ProductSaleGrid.eGridStyle.FullData
        End With
    End Sub
#End Region

#Region "Tool Tip Setting Procedure"
    ''' <summary>
    ''' Starts the tooltip walk from the form's top-level controls.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a translated tooltip looked up by form name and control name. It recurses only into
    ''' controls whose type appears in clsMDI.ContainerType, so children of other controls get no
    ''' tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Event Procedure "

    ''' <summary>
    ''' Order matters: options, then config, then tooltips and translation, then the first grid
    ''' load. Only after that is bNotInitialize set, so change events raised during setup do
    ''' nothing.
    ''' </summary>
    Private Sub frmCustomerOrderMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        ' Runs after the tooltips are set, so it translates the form's controls with the same
        ' translation data set.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        Me.fcbSaleNo.ViewByCustomerID = -2

        ' The first grid load, which uses the period dates and the default selection of each combo
        ' box.
        batReloadView_grdProductSaleByPeriodCustomerProductID()

        bNotInitialize = True

        sbrVariable()
    End Sub

    ''' <summary>
    ''' Takes this form's name out of the shared list of open forms when it closes.
    ''' </summary>
    Private Sub frmCustomerOrderMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Once initialized, reapplies the full column style whenever the grid is resized.
    ''' </summary>
    Private Sub grdProductSale_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdProductSale.SizeChanged
        With grdProductSale
            If bNotInitialize = True Then .ShowColumn = ProductSaleGrid.eGridStyle.FullData
        End With
    End Sub

    ''' <summary>
    ''' Acts only on a numeric selection with NotLoadDataSet True. Order: the customer combo is
    ''' refiltered by field, then the sale view is refiltered by the new customer, then the grid is
    ''' reloaded once.
    ''' </summary>
    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbFieldWithCustomer.SelectedIndexChanged
        If IsNumeric(Me.fcbFieldWithCustomer.SelectedValue) And Me.fcbFieldWithCustomer.NotLoadDataSet = True Then
            bFieldSelect = True
            batReloadView_fcbCustomerWithSaleByCollectedField()
            batView_fcbSaleNo_ByCustomer()
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Skipped while the field handler runs, because that handler reloads the grid itself.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCustomerWithSale.SelectedIndexChanged
        If IsNumeric(Me.fcbCustomerWithSale.SelectedValue) And Me.fcbCustomerWithSale.NotLoadDataSet = True And bFieldSelect = False Then
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            batView_fcbSaleNo_ByCustomer()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Only changes the grid's view by sale; the rows are not reloaded.
    ''' </summary>
    Private Sub fcbSaleNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSaleNo.SelectedIndexChanged
        If IsNumeric(Me.fcbSaleNo.SelectedValue) And Me.fcbSaleNo.NotLoadDataSet = True Then
            grdProductSale.ViewBySaleInstID = CInt(Me.fcbSaleNo.SelectedValue)
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Sets the product combo back to its first entry before filtering it by category. When the
    ''' category value is above 0, the product value is set to 0, so the grid reload that follows
    ''' covers the whole category.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(Me.fcbCategoryWithProduct.SelectedValue) And Me.fcbCategoryWithProduct.NotLoadDataSet = True Then
            bCategorySelect = True

            With Me.fcbProductNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = CShort(Me.fcbCategoryWithProduct.SelectedValue)
                If CShort(Me.fcbCategoryWithProduct.SelectedValue) > 0 Then .SelectedValue = 0
            End With

            batReloadView_grdProductSaleByPeriodCustomerProductID()

            bCategorySelect = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Skipped while the category handler is running, so a category change causes one grid reload,
    ''' not two.
    ''' </summary>
    Private Sub fcbProductNameNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbProductNameNo.SelectedIndexChanged
        If IsNumeric(Me.fcbProductNameNo.SelectedValue) And Me.fcbProductNameNo.NotLoadDataSet = True And bCategorySelect = False Then
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Filters the loaded grid by the typed product text on each key release, without querying
    ''' again.
    ''' </summary>
    Private Sub fcbProductNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbProductNameNo.KeyUp
        If bNotInitialize = True And bReset = False Then
            With grdProductSale
                .ViewByProductNameNo = (Me.fcbProductNameNo.Text)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the period's dates into the pickers under bPeriodChange, then reloads the sale
    ''' numbers for that range and the grid.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize = True And bReset = False Then
            bPeriodChange = True

            Me.dteDateFrom.Value = Me.pcbPeriod.pyDateFrom
            Me.dteDateTill.Value = Me.pcbPeriod.pyDateTill
            batReload_fcbSaleNoByDate()
            batReloadView_grdProductSaleByPeriodCustomerProductID()

            bPeriodChange = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. For example, setting From to 10
    ''' March while Till is 5 March moves Till to 10 March. Setting Till earlier than From moves
    ''' From instead.
    ''' </summary>
    Private Sub dteDateFromTill_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize = True And bPeriodChange = False And bReset = False Then
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateFrom" Then
                If Me.dteDateFrom.Value > Me.dteDateTill.Value Then
                    Me.dteDateTill.Value = Me.dteDateFrom.Value
                End If
            End If
            If CType(sender, System.Windows.Forms.DateTimePicker).Name = "dteDateTill" Then
                If Me.dteDateFrom.Value > Me.dteDateTill.Value Then
                    Me.dteDateFrom.Value = Me.dteDateTill.Value
                End If
            End If

            ' After any date change, sale numbers are reloaded for the new range, then the grid.
            batReload_fcbSaleNoByDate()
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Applies the collection-done filter to both combo boxes: the customers first, then the sale
    ''' numbers. After that it reapplies the customer view to the sale numbers and reloads the grid.
    ''' </summary>
    Private Sub chkSaleClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaleCollectionDone.CheckedChanged
        If bNotInitialize = True Then
            batReloadView_fcbCustomerWithSaleByCollectedField()
            With Me.fcbSaleNo
                If Me.chkSaleCollectionDone.Checked = True Then
                    .FindByDone = FieldComboBox.eBoolean.YES
                Else : .FindByDone = FieldComboBox.eBoolean.YES_NO
                End If
                .DisplayField = FieldComboBox.eField.SaleNo
                .LoadDataSet()
            End With
            batView_fcbSaleNo_ByCustomer()
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            sbrVariable()

        End If
    End Sub

    ''' <summary>
    ''' Switches the grid's customer filter between 0 (all) and the selected customer.
    ''' </summary>
    Private Sub chkAllCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllCustomer.CheckedChanged
        If bNotInitialize = True Then
            batReloadView_grdProductSaleByPeriodCustomerProductID()
            sbrVariable()
        End If
    End Sub

#Region " Change Label"
    ''' <summary>
    ''' Opens the label editor for this form. An empty new text changes nothing. Otherwise the
    ''' affected controls are retranslated, and on reverse the grid columns and the whole form are
    ''' translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmNewWord As New frmChangeLabel

        With frmNewWord
            .rfrmScannedForm = Me
            frmNewWord.ShowDialog()

            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse = True Then
                    grdProductSale.ShowColumn = ProductSaleGrid.eGridStyle.FullData
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
        frmNewWord.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Reads this form's help title and note through clsEagle, then shows them in a modal help
    ''' dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim fH As New frmHelp

        Dim objs As System.Windows.Forms.ListBox.ObjectCollection

        With fH
            'Step 2: 篩選資料，放到psHelpTipString及psHelpTipNote
            clsEagle.讀幫助(Me.Name, Me.Name)

            'Step 3: copy需要的資料到fH的物件內
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            objs = .lstStatus.Items

            'Step 4: 顯示整個幫助表單給使用者看
            .ShowDialog()
        End With
        fH.Dispose()
    End Sub

#End Region

#Region " Common Private Function "

    ''' <summary>
    ''' Reloads customers with the collection-done filter and sets the selection back to the first
    ''' entry. It then views by the selected field. A field value above 0 also sets the customer
    ''' value to 0.
    ''' </summary>
    Private Sub batReloadView_fcbCustomerWithSaleByCollectedField()
        With Me.fcbCustomerWithSale
            If Me.chkSaleCollectionDone.Checked = True Then
                .FindByDone = FieldComboBox.eBoolean.YES
            Else : .FindByDone = FieldComboBox.eBoolean.YES_NO
            End If
            '留意下面不可以call fcbCustomerName的fcbCustomerName_SelectedIndexChanged
            '所以，不可以用fcbCustomer.LoadDataSet
            .DisplayField = FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()

            If .SelectedIndex > 0 Then .SelectedIndex = 0
            ''''DisplayField調用的是field名，要改為fieldID
            .ViewByFieldID = CShort(Me.fcbFieldWithCustomer.SelectedValue)
            If CShort(Me.fcbFieldWithCustomer.SelectedValue) > 0 Then .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' A selected customer of 0 is mapped to -2; any other value filters sale numbers by that
    ''' customer. The sale selection is then set back to 0.
    ''' </summary>
    Private Sub batView_fcbSaleNo_ByCustomer()
        With Me.fcbSaleNo
            If CInt(Me.fcbCustomerWithSale.SelectedValue) = 0 Then
                .ViewByCustomerID = -2
            Else : .ViewByCustomerID = CInt(Me.fcbCustomerWithSale.SelectedValue)

            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Requeries sale numbers for the picker range, then reapplies the customer view, because the
    ''' reload replaces the list.
    ''' </summary>
    Private Sub batReload_fcbSaleNoByDate()
        With Me.fcbSaleNo
            .FindFromDate = Me.dteDateFrom.Value
            .FindTillDate = Me.dteDateTill.Value
            .DisplayField = FieldComboBox.eField.SaleNo
            .LoadDataSet()
        End With
        batView_fcbSaleNo_ByCustomer()
    End Sub


    ''' <summary>
    ''' Reads every filter control, queries the grid, then narrows the rows by sale, category and
    ''' product text. For example, with chkAllCustomer off and customer 0, FindByCustomerID becomes
    ''' -2; with chkAllCustomer on, it becomes 0 whatever customer is selected.
    ''' </summary>
    Private Sub batReloadView_grdProductSaleByPeriodCustomerProductID()
        With grdProductSale
            'Sale Date
            .FindFromSaleDate = Me.dteDateFrom.Value
            .FindTillSaleDate = Me.dteDateTill.Value

            '先用findby來篩選欲觀看之資料, 最大的type是用產品
            .FindByFieldID = CType(fcbFieldWithCustomer.SelectedValue, Int16)
            '只看選擇某類客戶  e.g. Importers
            If Me.chkAllCustomer.Checked = True Then
                .FindByCustomerID = 0
            Else
                If CInt(Me.fcbCustomerWithSale.SelectedValue) = 0 Then
                    .FindByCustomerID = -2
                Else : .FindByCustomerID = CInt(Me.fcbCustomerWithSale.SelectedValue)
                End If
            End If

            .FindByProductID = CInt(Me.fcbProductNameNo.SelectedValue)

            If Me.chkSaleCollectionDone.Checked = True Then
                .FindBySaleCollectionDone = ProductSaleGrid.eBoolean.YES
            Else
                .FindBySaleCollectionDone = ProductSaleGrid.eBoolean.YES_NO
            End If

            .LoadProductSale()
            ' After a load with visible rows, the current row moves to the last row.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1


            '因為不用再loadproduct_sale, 所以不用再解碼
            .ViewBySaleInstID = CInt(Me.fcbSaleNo.SelectedValue)

            .ViewByCategoryID = CType(fcbCategoryWithProduct.SelectedValue, Int16)
            .ViewByProductNameNo = Me.fcbProductNameNo.Text

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Sets every filter back to its default under bReset, so the pickers and period do not each
    ''' start a reload. Then it rebuilds the customers, the sale numbers and the grid once, in that
    ''' order.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        chkSaleCollectionDone.Checked = False
        chkAllCustomer.Checked = False

        Me.fcbFieldWithCustomer.SelectedValue = 0
        Me.fcbCustomerWithSale.SelectedValue = 0
        Me.fcbSaleNo.SelectedValue = 0

        Me.fcbCategoryWithProduct.SelectedValue = 0
        Me.fcbProductNameNo.SelectedValue = 0
        Me.fcbProductNameNo.ResetBox()

        With Me.pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD

        End With

        Me.dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        Me.dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

        batReloadView_fcbCustomerWithSaleByCollectedField()
        batReload_fcbSaleNoByDate()
        batReloadView_grdProductSaleByPeriodCustomerProductID()
        ' Cleared only after the final reload, so later user changes reach the handlers again.
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()

    End Sub
End Class
