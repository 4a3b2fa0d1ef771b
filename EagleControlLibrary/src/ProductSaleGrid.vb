Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of product sale lines (view vProductSale_Product).
''' Find* and SortBy shape the query of the next LoadProductSale; ViewBy* narrow the rows already loaded at once.
''' </summary>
Public Class ProductSaleGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " SaleID > 0 "
        osSortProductSale = " SaleID DESC "
        vsFilterSaleInstID = ""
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
    Public Sub LoadProductSale()
        _NotLoadDataSet = False
        sbrFillProductSaleGrid()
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
    Private dvProductSale As New DataView
    Private dsProductSale As New DataSet
    Private sProductQuantityFormat As String = "n0"
    Private sUnitPriceFormat As String = "n2"
    Private sCurrencyFormat As String = "n2"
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
    ''' The same set every time; each load clears and refills its table dtProductSale.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsProductSale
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
    Public piSaleID As Integer
    Public piProductID As Integer
    Public psSaleNo As String
    Public psProductNameNo As String
    Public psUnitSign As String
    Public pdSaleQuantity As Decimal
    Public pmSalePrice As Decimal
    Public pmSaleFee As Decimal
    Public pcSaleCharge As Decimal
    Public pmSaleExtended As Decimal
    Public pmSaleDiscountSum As Decimal
    Public ptSaleNote As String
    Public pbShipFromStock As Boolean
    Public pbIntangibleItem As Boolean

    Private htFindParameter As New Hashtable

    Private Sub sbrFillProductSaleGrid()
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
            ' fsFindKey (SaleID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vProductSale_Product WHERE " & _
                fsFindKey & fsFindSaleInstID & fsFindCustomerID & fsFindProductID & fsFindFieldID & _
                fsFindORGANIZATION_ID & fsFindSaleCollectionDone & fsFindSaleDatePeriod & _
                " ORDER BY " & osSortProductSale

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsProductSale.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsProductSale, "dtProductSale")
            iRowCount = dsProductSale.Tables("dtProductSale").Rows.Count

            dvProductSale = New DataView(dsProductSale.Tables("dtProductSale"))
            dvProductSale.RowFilter = fcnRowFilter()
            dvProductSale.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvProductSale
            sbrNoFocusWhenEmpty(Me, dvProductSale)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvProductSale.Count Then
            Dim rv As DataRowView = dvProductSale(iRowIndex)
            If IsDBNull(rv("SaleID")) Then piSaleID = 0 Else piSaleID = CInt(rv("SaleID"))
            If IsDBNull(rv("ProductID")) Then piProductID = 0 Else piProductID = CInt(rv("ProductID"))
            If IsDBNull(rv("SaleNo")) Then psSaleNo = "" Else psSaleNo = CStr(rv("SaleNo"))
            If IsDBNull(rv("ProductNameNo")) Then psProductNameNo = "" Else psProductNameNo = CStr(rv("ProductNameNo"))
            If IsDBNull(rv("UnitSign")) Then psUnitSign = "" Else psUnitSign = CStr(rv("UnitSign"))
            If IsDBNull(rv("SaleQuantity")) Then pdSaleQuantity = 0 Else pdSaleQuantity = CDec(rv("SaleQuantity"))
            If IsDBNull(rv("SalePrice")) Then pmSalePrice = 0 Else pmSalePrice = CDec(rv("SalePrice"))
            If IsDBNull(rv("SaleFee")) Then pmSaleFee = 0 Else pmSaleFee = CDec(rv("SaleFee"))
            If IsDBNull(rv("SaleCharge")) Then pcSaleCharge = 0 Else pcSaleCharge = CDec(rv("SaleCharge"))
            If IsDBNull(rv("SaleExtended")) Then pmSaleExtended = 0 Else pmSaleExtended = CDec(rv("SaleExtended"))
            If IsDBNull(rv("SaleDiscountSum")) Then pmSaleDiscountSum = 0 Else pmSaleDiscountSum = CDec(rv("SaleDiscountSum"))
            If IsDBNull(rv("SaleNote")) Then ptSaleNote = "" Else ptSaleNote = CStr(rv("SaleNote"))
            If IsDBNull(rv("ShipFromStock")) Then pbShipFromStock = False Else pbShipFromStock = CBool(rv("ShipFromStock"))
            If IsDBNull(rv("IntangibleItem")) Then pbIntangibleItem = False Else pbIntangibleItem = CBool(rv("IntangibleItem"))
        Else
            piSaleID = 0
            piProductID = 0
            psSaleNo = ""
            psProductNameNo = ""
            psUnitSign = ""
            pdSaleQuantity = 0
            pmSalePrice = 0
            pmSaleFee = 0
            pcSaleCharge = 0
            pmSaleExtended = 0
            pmSaleDiscountSum = 0
            ptSaleNote = ""
            pbShipFromStock = False
            pbIntangibleItem = False
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Public Enum eBoolean As Integer
        None = 0
        YES_NO = 0
        Yes = 1
        No = 2
    End Enum

    Private fsFindKey, fsFindSaleInstID, fsFindCustomerID, fsFindProductID, fsFindFieldID As String
    Private fsFindORGANIZATION_ID, fsFindSaleCollectionDone, fsFindSaleDatePeriod As String

    ''' <summary>
    ''' Integer ID terms: 0 drops the term, -2 keeps only ID 0, -3 IDs above 0, any other value (also
    ''' -1, sent when nothing is chosen) that exact ID.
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
    ''' Short ID terms (organization, payment, ...): 0 and above match exactly, -2 drops the term, -3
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

    ''' <summary>
    ''' Yes and No test the column for 1 and 0; None drops the term.
    ''' </summary>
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

    Public WriteOnly Property FindBySaleInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindSaleInstID = fcnFindID("SaleInstID", Value)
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

    Public WriteOnly Property FindBySaleCollectionDone() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindSaleCollectionDone = fcnFindBoolean("SaleCollectionDone", Value)
        End Set
    End Property

    Private yFromSaleDate As Date = #1/1/1920#
    Private yTillSaleDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (SaleDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromSaleDate() As Date
        Set(ByVal Value As Date)
            yFromSaleDate = Value.Date
            sbrPeriodSaleDate()
        End Set
    End Property

    Public WriteOnly Property FindTillSaleDate() As Date
        Set(ByVal Value As Date)
            yTillSaleDate = Value.Date
            sbrPeriodSaleDate()
        End Set
    End Property

    Private Sub sbrPeriodSaleDate()
        fsFindSaleDatePeriod = " AND SaleDate >= @SaleDateFrom AND SaleDate < @SaleDateTillNext "
        htFindParameter("@SaleDateFrom") = yFromSaleDate
        htFindParameter("@SaleDateTillNext") = yTillSaleDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterSaleInstID, vsFilterCategoryID, vsFilterProductNameNo As String

    Private Function fcnRowFilter() As String
        Return "SaleID > 0" & vsFilterSaleInstID & vsFilterCategoryID & vsFilterProductNameNo
    End Function

    Private Sub sbrViewProductSale()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvProductSale.RowFilter = fcnRowFilter()
        dvProductSale.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvProductSale
        sbrNoFocusWhenEmpty(Me, dvProductSale)
    End Sub

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewBySaleInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterSaleInstID = " AND SaleInstID = " & Value.ToString Else vsFilterSaleInstID = ""
            sbrViewProductSale()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then vsFilterCategoryID = " AND CategoryID = " & Value.ToString Else vsFilterCategoryID = ""
            sbrViewProductSale()
        End Set
    End Property

    ''' <summary>
    ''' Keeps the rows whose ProductNameNo contains the text; empty shows all.
    ''' </summary>
    Public WriteOnly Property ViewByProductNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterProductNameNo = " AND ProductNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterProductNameNo = ""
            End If
            sbrViewProductSale()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        ItemDescending = 0
        SaleDate_SaleNo_PaymentDate = 1
    End Enum

    Private osSortProductSale As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadProductSale.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.ItemDescending
                    osSortProductSale = " SaleID DESC "
                Case eSortOrder.SaleDate_SaleNo_PaymentDate
                    osSortProductSale = " SaleDate, SaleNo, SaleID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' ProductSaleItem: the lines of one sale (product sale editor). Simple: the lines of one sale in the quick sale
    ''' form. FullData: the sale query list.
    ''' </summary>
    Public Enum eGridStyle As Integer
        ProductSaleItem = 0
        OfferUnitNumber = 0
        Simple = 1
        FullData = 2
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
            ts.MappingName = "dtProductSale"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colSaleNo As DataGridTextBoxColumn = fcnColumn("SaleNo", "Sale No", "")
            Dim colSaleDate As DataGridTextBoxColumn = fcnColumn("SaleDate", "Sale Date", sDateFormat)
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Customer", "")
            Dim colProductNameNo As DataGridTextBoxColumn = fcnColumn("ProductNameNo", "Product", "")
            Dim colSaleQuantity As DataGridTextBoxColumn = fcnColumn("SaleQuantity", "Qty", sProductQuantityFormat)
            colSaleQuantity.Alignment = HorizontalAlignment.Right
            Dim colUnitSign As DataGridTextBoxColumn = fcnColumn("UnitSign", "Unit", "")
            Dim colSalePrice As DataGridTextBoxColumn = fcnColumn("SalePrice", "Price", sUnitPriceFormat)
            colSalePrice.Alignment = HorizontalAlignment.Right
            Dim colSaleFee As DataGridTextBoxColumn = fcnColumn("SaleFee", "Fee", sCurrencyFormat)
            colSaleFee.Alignment = HorizontalAlignment.Right
            Dim colSaleExtended As DataGridTextBoxColumn = fcnColumn("SaleExtended", "Extended", sCurrencyFormat)
            colSaleExtended.Alignment = HorizontalAlignment.Right
            Dim colSaleDiscountSum As DataGridTextBoxColumn = fcnColumn("SaleDiscountSum", "Gross", sCurrencyFormat)
            colSaleDiscountSum.Alignment = HorizontalAlignment.Right
            Dim colSaleNote As DataGridTextBoxColumn = fcnColumn("SaleNote", "Note", "")
            Dim colShipFromStock As New DataGridBoolColumn
            colShipFromStock.MappingName = "ShipFromStock" : colShipFromStock.HeaderText = "Stock" : colShipFromStock.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.ProductSaleItem
                    colProductNameNo.Width = CInt((iW - 0) * 0.4)
                    colSaleQuantity.Width = CInt((iW - 0) * 0.15)
                    colUnitSign.Width = CInt((iW - 0) * 0.1)
                    colSalePrice.Width = CInt((iW - 0) * 0.15)
                    colSaleExtended.Width = CInt((iW - 0) * 0.2)
                Case eGridStyle.Simple
                    colProductNameNo.Width = CInt((iW - 0) * 0.5)
                    colSaleQuantity.Width = CInt((iW - 0) * 0.2)
                    colSaleExtended.Width = CInt((iW - 0) * 0.3)
                Case eGridStyle.FullData
                    colSaleNo.Width = 70
                    colSaleDate.Width = 70
                    colCompanyNameBranch.Width = CInt((iW - 140) * 0.3)
                    colProductNameNo.Width = CInt((iW - 140) * 0.3)
                    colSaleQuantity.Width = CInt((iW - 140) * 0.15)
                    colSaleDiscountSum.Width = CInt((iW - 140) * 0.25)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colSaleNo, colSaleDate, colCompanyNameBranch, colProductNameNo, colSaleQuantity, colUnitSign, _
                colSalePrice, colSaleFee, colSaleExtended, colSaleDiscountSum, colSaleNote, colShipFromStock})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
