Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of product prices (view vProduct_Price_Store, one row per price line). Find* and
''' SortBy shape the query of the next LoadProductPrice; ViewBy* narrow the rows already loaded at once.
''' </summary>
Public Class ProductPriceGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindPriceID = " PriceID > 0 "
        osSortProductPrice = " PriceID "
        vsFilterCategoryID = ""
        vsFilterProductNameNo = ""
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadProductPrice()
        _NotLoadDataSet = False
        sbrFillProductPriceGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call after the selection changes. The public p* fields are only refreshed here.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Get / Set
    '-----------------------------------------------------------------------------------------------------
#Region "Properties"

    Private iRowCount, iRowIndex As Integer
    Private _ServerName, _Database, _UserID, _Password As String
    Private _NotLoadDataSet As Boolean = True
    Private sEagleControlString As String
    Private dvProductPrice As New DataView
    Private dsProductPrice As New DataSet
    Private sProductQuantityFormat As String = "n0"
    Private sUnitPriceFormat As String = "n2"
    Private sCurrencyFormat As String = "n2"
    Private sPercentFormat As String = "p0"
    Private sDateFormat As String = ""

    'データベースの行数を返す
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property

    'ユーザが選択したグリッドの行数を返す
    Public ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property

    ''' <summary>
    ''' The same set every time; each load clears and refills its table dtProduct_Price_Store.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsProductPrice
        End Get
    End Property

    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            ' Empty or Nothing makes the fill use Windows integrated security.
            _UserID = Value
        End Set
    End Property

    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property

    ''' <summary>
    ''' The format properties are copied into the columns when ShowColumn is set; set them first.
    ''' </summary>
    Public WriteOnly Property ProductQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sProductQuantityFormat = "n0" Else sProductQuantityFormat = Value
        End Set
    End Property

    Public WriteOnly Property UnitPriceFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sUnitPriceFormat = "n2" Else sUnitPriceFormat = Value
        End Set
    End Property

    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sCurrencyFormat = "n2" Else sCurrencyFormat = Value
        End Set
    End Property

    Public WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sPercentFormat = "p0" Else sPercentFormat = Value
        End Set
    End Property

    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sDateFormat = "" Else sDateFormat = Value
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or today when there
    ''' is no current row.
    ''' </summary>
    Public piPriceID, piOfferID, piProductID, piCustomerID As Integer
    Public piCurrencyID, piPaymentID, piShipID, piDeliveryIn As Short
    Public psOfferNo, psCompanyNameBranch, psProductNameNo, psUnitSign As String
    Public pmPrice, pmProductFee As Decimal
    Public pcProductCharge, pcProductTolerance, pcOfferTax, pcOfferGST As Decimal
    Public pdProductMOQ, pdProductBalance As Decimal
    Public pyPriceWEFrom As Date
    Public ptPriceNote As String
    Public pbOldPrice, pbDisconProduct, pbIntangibleItem As Boolean

    Private htFindParameter As New Hashtable

    Private Sub sbrFillProductPriceGrid()
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & _
                "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        Dim scn As New SqlConnection(sEagleControlString)
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim sSelectSQL As String

        Try
            ' fsFindPriceID is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vProduct_Price_Store WHERE " & _
                fsFindPriceID & fsFindOfferID & fsFindCustomerID & fsFindProductID & fsFindFieldID & _
                fsFindORGANIZATION_ID & fsFindPaymentID & fsFindShipID & fsFindOfferExpired & fsFindDisconProduct & _
                fsFindPriceAsAt & fsFindOfferPeriod & _
                " ORDER BY " & osSortProductPrice

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsProductPrice.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsProductPrice, "dtProduct_Price_Store")
            iRowCount = dsProductPrice.Tables("dtProduct_Price_Store").Rows.Count

            dvProductPrice = New DataView(dsProductPrice.Tables("dtProduct_Price_Store"))
            dvProductPrice.RowFilter = fcnRowFilter()
            dvProductPrice.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvProductPrice
            sbrNoFocusWhenEmpty(Me, dvProductPrice)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' The row is read from the bound view, so a ViewBy filter or a header sort is followed.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 AndAlso iRowIndex < dvProductPrice.Count Then
            Dim rv As DataRowView = dvProductPrice(iRowIndex)
            piPriceID = CInt(rv("PriceID"))
            piOfferID = CInt(rv("OfferID"))
            piProductID = CInt(rv("ProductID"))
            piCustomerID = CInt(rv("CustomerID"))
            piCurrencyID = CShort(rv("CurrencyID"))
            piPaymentID = CShort(rv("PaymentID"))
            piShipID = CShort(rv("ShipID"))
            piDeliveryIn = CShort(rv("DeliveryIn"))
            psOfferNo = CStr(rv("OfferNo"))
            psCompanyNameBranch = CStr(rv("CompanyNameBranch"))
            psProductNameNo = CStr(rv("ProductNameNo"))
            psUnitSign = CStr(rv("UnitSign"))
            pmPrice = CDec(rv("Price"))
            pmProductFee = CDec(rv("ProductFee"))
            pcProductCharge = CDec(rv("ProductCharge"))
            pcProductTolerance = CDec(rv("ProductTolerance"))
            pcOfferTax = CDec(rv("OfferTax"))
            pcOfferGST = CDec(rv("OfferGST"))
            pdProductMOQ = CDec(rv("ProductMOQ"))
            ' No stock row yet reads as 0.
            If IsDBNull(rv("ProductBalance")) Then pdProductBalance = 0 Else pdProductBalance = CDec(rv("ProductBalance"))
            If IsDBNull(rv("PriceWEFrom")) Then pyPriceWEFrom = Today Else pyPriceWEFrom = CDate(rv("PriceWEFrom"))
            ptPriceNote = CStr(rv("PriceNote"))
            pbOldPrice = CBool(rv("OldPrice"))
            pbDisconProduct = CBool(rv("DisconProduct"))
            pbIntangibleItem = CBool(rv("IntangibleItem"))
        Else
            piPriceID = 0 : piOfferID = 0 : piProductID = 0 : piCustomerID = 0
            piCurrencyID = 0 : piPaymentID = 0 : piShipID = 0 : piDeliveryIn = 0
            psOfferNo = "" : psCompanyNameBranch = "" : psProductNameNo = "" : psUnitSign = ""
            pmPrice = 0 : pmProductFee = 0
            pcProductCharge = 0 : pcProductTolerance = 0 : pcOfferTax = 0 : pcOfferGST = 0
            pdProductMOQ = 0 : pdProductBalance = 0
            pyPriceWEFrom = Today
            ptPriceNote = ""
            pbOldPrice = False : pbDisconProduct = False : pbIntangibleItem = False
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        eTrue = 1
        No = 2
        eFalse = 2
        F = 2
    End Enum

    Private fsFindPriceID, fsFindOfferID, fsFindCustomerID, fsFindProductID, fsFindFieldID As String
    Private fsFindORGANIZATION_ID, fsFindPaymentID, fsFindShipID As String
    Private fsFindOfferExpired, fsFindDisconProduct, fsFindPriceAsAt, fsFindOfferPeriod As String

    ''' <summary>
    ''' Integer ID terms: 0 drops the term, -2 keeps only ID 0 (the standard prices have offer 0 and
    ''' customer 0), -3 IDs above 0, any other value (also -1) that exact ID.
    ''' </summary>
    Private Function fcnFindID(ByVal sColumn As String, ByVal iValue As Integer) As String
        htFindParameter.Remove("@" & sColumn)
        Select Case iValue
            Case 0
                Return ""
            Case -2
                Return " AND " & sColumn & " = 0 "
            Case -3
                Return " AND " & sColumn & " > 0 "
            Case Else
                htFindParameter("@" & sColumn) = iValue
                Return " AND " & sColumn & " = @" & sColumn & " "
        End Select
    End Function

    ''' <summary>
    ''' Short ID terms (organization, payment, ship): 0 and above match exactly, -2 drops the term, -3
    ''' keeps values above 0, other negatives match literally.
    ''' </summary>
    Private Function fcnFindShortID(ByVal sColumn As String, ByVal iValue As Short) As String
        htFindParameter.Remove("@" & sColumn)
        Select Case iValue
            Case -2
                Return ""
            Case -3
                Return " AND " & sColumn & " > 0 "
            Case Else
                htFindParameter("@" & sColumn) = iValue
                Return " AND " & sColumn & " = @" & sColumn & " "
        End Select
    End Function

    Private Function fcnFindBoolean(ByVal sColumn As String, ByVal Value As eBoolean) As String
        Select Case Value
            Case eBoolean.Yes
                Return " AND " & sColumn & " = 1 "
            Case eBoolean.No
                Return " AND " & sColumn & " = 0 "
            Case Else
                Return ""
        End Select
    End Function

    Public WriteOnly Property FindByOfferID() As Integer
        Set(ByVal Value As Integer)
            fsFindOfferID = fcnFindID("OfferID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            fsFindCustomerID = fcnFindID("CustomerID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByProductID() As Integer
        Set(ByVal Value As Integer)
            fsFindProductID = fcnFindID("ProductID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            fsFindFieldID = fcnFindID("FieldID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindORGANIZATION_ID = fcnFindShortID("OrganizationID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByPaymentID() As Short
        Set(ByVal Value As Short)
            fsFindPaymentID = fcnFindShortID("PaymentID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByShipID() As Short
        Set(ByVal Value As Short)
            fsFindShipID = fcnFindShortID("ShipID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByOfferExpired() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindOfferExpired = fcnFindBoolean("OfferExpired", Value)
        End Set
    End Property

    Public WriteOnly Property FindByDisconProduct() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindDisconProduct = fcnFindBoolean("DisconProduct", Value)
        End Set
    End Property

    ''' <summary>
    ''' Keeps the prices in force on that day: in force from PriceWEFrom and, where a PriceWETill is
    ''' set, till that day.
    ''' </summary>
    Public WriteOnly Property FindByPriceAsAt() As Date
        Set(ByVal Value As Date)
            fsFindPriceAsAt = " AND PriceWEFrom < @PriceAsAtNext AND (PriceWETill IS NULL OR PriceWETill >= @PriceAsAt) "
            htFindParameter("@PriceAsAt") = Value.Date
            htFindParameter("@PriceAsAtNext") = Value.Date.AddDays(1)
        End Set
    End Property

    Private yFromOfferDate As Date = #1/1/1920#
    Private yTillOfferDate As Date = #12/31/2078#
    Private bOrLastPrice As Boolean

    ''' <summary>
    ''' The offer period term is built from the three properties below whenever one of them is set.
    ''' </summary>
    Public WriteOnly Property FindFromOfferDate() As Date
        Set(ByVal Value As Date)
            yFromOfferDate = Value.Date
            sbrOfferPeriod()
        End Set
    End Property

    Public WriteOnly Property FindTillOfferDate() As Date
        Set(ByVal Value As Date)
            yTillOfferDate = Value.Date
            sbrOfferPeriod()
        End Set
    End Property

    ''' <summary>
    ''' True also keeps the prices now in force (OldPrice 0), even when their offer is older.
    ''' </summary>
    Public WriteOnly Property FindOrLastPrice() As Boolean
        Set(ByVal Value As Boolean)
            bOrLastPrice = Value
            sbrOfferPeriod()
        End Set
    End Property

    Private Sub sbrOfferPeriod()
        fsFindOfferPeriod = " AND ((OfferDate >= @OfferFrom AND OfferDate < @OfferTillNext)"
        If bOrLastPrice Then fsFindOfferPeriod &= " OR OldPrice = 0"
        fsFindOfferPeriod &= ") "
        htFindParameter("@OfferFrom") = yFromOfferDate
        htFindParameter("@OfferTillNext") = yTillOfferDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterCategoryID, vsFilterProductNameNo As String

    Private Function fcnRowFilter() As String
        Return "PriceID > 0" & vsFilterCategoryID & vsFilterProductNameNo
    End Function

    Private Sub sbrViewProductPrice()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvProductPrice.RowFilter = fcnRowFilter()
        dvProductPrice.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvProductPrice
        sbrNoFocusWhenEmpty(Me, dvProductPrice)
    End Sub

    ''' <summary>
    ''' 0 or less shows every category.
    ''' </summary>
    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then vsFilterCategoryID = " AND CategoryID = " & Value.ToString Else vsFilterCategoryID = ""
            sbrViewProductPrice()
        End Set
    End Property

    ''' <summary>
    ''' Keeps the rows whose product name and number contain the text; empty shows all.
    ''' </summary>
    Public WriteOnly Property ViewByProductNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterProductNameNo = " AND ProductNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterProductNameNo = ""
            End If
            sbrViewProductPrice()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        None = 0
        ProductNo = 1
        PriceDateDescending = 2
        eSortByOfferDateProduct = 3
        eSortByOfferDateCustomer = 4
    End Enum

    Private osSortProductPrice As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadProductPrice.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.None
                    osSortProductPrice = " PriceID "
                Case eSortOrder.ProductNo
                    osSortProductPrice = " ProductNameNo, PriceWEFrom "
                Case eSortOrder.PriceDateDescending
                    osSortProductPrice = " PriceWEFrom DESC, ProductNameNo "
                Case eSortOrder.eSortByOfferDateProduct
                    osSortProductPrice = " OfferDate, ProductNameNo "
                Case eSortOrder.eSortByOfferDateCustomer
                    osSortProductPrice = " OfferDate, CompanyNameBranch, PriceWEFrom "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' Offer: the lines of one offer (product offer editor). CustomerOrder: prices to order from.
    ''' ProductPriceItem: prices to sell from. GridColumn1: the price query list. GridColumn2: the price
    ''' history of one product and customer.
    ''' </summary>
    Public Enum eGridStyle As Integer
        Offer = 0
        All = 0
        Show = 0
        CustomerOrder = 1
        DetailColumn = 1
        隱藏語言 = 1
        ProductPriceItem = 2
        Quantity_Unit_Credit_SellPriceTAX_Sur_DisPer = 2
        Full = 2
        GridColumn1 = 3
        GridColumn2 = 4
    End Enum

    Private iRowHeaderWidth As Integer = 57
    Private _ShowColumn As eGridStyle

    Private Function fcnColumn(ByVal sMappingName As String, ByVal sHeaderText As String, ByVal sFormat As String) As DataGridTextBoxColumn
        Dim col As New DataGridTextBoxColumn
        col.MappingName = sMappingName
        col.HeaderText = sHeaderText
        col.Format = sFormat
        col.Width = 0
        Return col
    End Function

    ''' <summary>
    ''' Widths come from the grid's width when this is set; a column left at width 0 is hidden.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            TableStyles.Clear()

            Dim ts As New DataGridTableStyle
            ts.MappingName = "dtProduct_Price_Store"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colCompany As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Customer", "")
            Dim colOfferNo As DataGridTextBoxColumn = fcnColumn("OfferNo", "Offer No", "")
            Dim colOfferDate As DataGridTextBoxColumn = fcnColumn("OfferDate", "Offer Date", sDateFormat)
            Dim colProduct As DataGridTextBoxColumn = fcnColumn("ProductNameNo", "Product", "")
            Dim colUnit As DataGridTextBoxColumn = fcnColumn("UnitSign", "Unit", "")
            Dim colSymbol As DataGridTextBoxColumn = fcnColumn("Symbol", "Sym", "")
            Dim colPrice As DataGridTextBoxColumn = fcnColumn("Price", "Price", sUnitPriceFormat)
            Dim colFee As DataGridTextBoxColumn = fcnColumn("ProductFee", "Fee", sCurrencyFormat)
            Dim colCharge As DataGridTextBoxColumn = fcnColumn("ProductCharge", "Chrg", sPercentFormat)
            Dim colMOQ As DataGridTextBoxColumn = fcnColumn("ProductMOQ", "MOQ", sProductQuantityFormat)
            Dim colDeliveryIn As DataGridTextBoxColumn = fcnColumn("DeliveryIn", "Days", "")
            Dim colPriceWEFrom As DataGridTextBoxColumn = fcnColumn("PriceWEFrom", "W.E.F.", sDateFormat)
            Dim colBalance As DataGridTextBoxColumn = fcnColumn("ProductBalance", "Stock", sProductQuantityFormat)
            colBalance.NullText = "-"
            Dim colOldPrice As New DataGridBoolColumn
            colOldPrice.MappingName = "OldPrice" : colOldPrice.HeaderText = "Old" : colOldPrice.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.Offer
                    colProduct.Width = CInt((iW - 70) * 0.4)
                    colPrice.Width = CInt((iW - 70) * 0.2)
                    colMOQ.Width = CInt((iW - 70) * 0.15)
                    colUnit.Width = CInt((iW - 70) * 0.1)
                    colDeliveryIn.Width = CInt((iW - 70) * 0.15)
                    colPriceWEFrom.Width = 70
                Case eGridStyle.CustomerOrder
                    colProduct.Width = CInt(iW * 0.35)
                    colOfferNo.Width = CInt(iW * 0.15)
                    colPrice.Width = CInt(iW * 0.15)
                    colMOQ.Width = CInt(iW * 0.1)
                    colUnit.Width = CInt(iW * 0.1)
                    colBalance.Width = CInt(iW * 0.15)
                Case eGridStyle.ProductPriceItem
                    colProduct.Width = CInt(iW * 0.45)
                    colPrice.Width = CInt(iW * 0.2)
                    colUnit.Width = CInt(iW * 0.15)
                    colBalance.Width = CInt(iW * 0.2)
                Case eGridStyle.GridColumn1
                    colCompany.Width = CInt((iW - 70) * 0.3)
                    colOfferNo.Width = CInt((iW - 70) * 0.15)
                    colOfferDate.Width = 70
                    colProduct.Width = CInt((iW - 70) * 0.3)
                    colPrice.Width = CInt((iW - 70) * 0.15)
                    colUnit.Width = CInt((iW - 70) * 0.1)
                Case eGridStyle.GridColumn2
                    colCompany.Width = CInt((iW - 180) * 0.4)
                    colPriceWEFrom.Width = 70
                    colOfferNo.Width = 70
                    colPrice.Width = CInt((iW - 180) * 0.25)
                    colFee.Width = CInt((iW - 180) * 0.2)
                    colCharge.Width = CInt((iW - 180) * 0.15)
                    colOldPrice.Width = 40
            End Select
            For Each col As DataGridColumnStyle In New DataGridColumnStyle() {colCompany, colOfferNo, colOfferDate, _
                    colProduct, colPrice, colFee, colCharge, colMOQ, colUnit, colSymbol, colDeliveryIn, colPriceWEFrom, _
                    colBalance, colOldPrice}
                If col IsNot colCompany AndAlso col IsNot colProduct AndAlso col IsNot colOfferNo _
                        AndAlso col IsNot colUnit AndAlso col IsNot colSymbol AndAlso col IsNot colOldPrice Then
                    col.Alignment = HorizontalAlignment.Right
                End If
                ts.GridColumnStyles.Add(col)
            Next

            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
