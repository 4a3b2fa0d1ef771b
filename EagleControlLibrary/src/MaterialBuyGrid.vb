Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of material buying lines (view vMaterialBuy_Material).
''' Find* and SortBy shape the query of the next LoadMaterialBuy; ViewBy* narrow the rows already loaded at once.
''' </summary>
Public Class MaterialBuyGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " BuyID > 0 "
        osSortMaterialBuy = " BuyID "
        vsFilterBuyInstID = ""
        vsFilterCategoryID = ""
        vsFilterMaterialNameNo = ""
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadMaterialBuy()
        _NotLoadDataSet = False
        sbrFillMaterialBuyGrid()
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
    Private dvMaterialBuy As New DataView
    Private dsMaterialBuy As New DataSet
    Private sMaterialQuantityFormat As String = "n0"
    Private sUnitCostFormat As String = "n2"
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
    ''' The same set every time; each load clears and refills its table dtMaterialBuy.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsMaterialBuy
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
    Public WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sMaterialQuantityFormat = "n0" Else sMaterialQuantityFormat = Value
        End Set
    End Property

    Public WriteOnly Property UnitCostFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sUnitCostFormat = "n2" Else sUnitCostFormat = Value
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
    Public piBuyID As Integer
    Public piMaterialID As Integer
    Public psMaterialNameNo As String
    Public psUnitSign As String
    Public pdBuyQuantity As Decimal
    Public pmBuyCost As Decimal
    Public pmBuyFee As Decimal
    Public pcBuyCharge As Decimal
    Public pmBuyExtended As Decimal
    Public pmBuyDiscountSum As Decimal
    Public ptBuyNote As String
    Public pbShipToStock As Boolean
    Public pbIntangibleItem As Boolean

    Private htFindParameter As New Hashtable

    Private Sub sbrFillMaterialBuyGrid()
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
            ' fsFindKey (BuyID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vMaterialBuy_Material WHERE " & _
                fsFindKey & fsFindBuyInstID & fsFindSupplierID & fsFindMaterialID & fsFindFieldID & _
                fsFindORGANIZATION_ID & fsFindBuyPaymentDone & fsFindBuyDatePeriod & _
                " ORDER BY " & osSortMaterialBuy

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsMaterialBuy.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsMaterialBuy, "dtMaterialBuy")
            iRowCount = dsMaterialBuy.Tables("dtMaterialBuy").Rows.Count

            dvMaterialBuy = New DataView(dsMaterialBuy.Tables("dtMaterialBuy"))
            dvMaterialBuy.RowFilter = fcnRowFilter()
            dvMaterialBuy.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvMaterialBuy
            sbrNoFocusWhenEmpty(Me, dvMaterialBuy)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvMaterialBuy.Count Then
            Dim rv As DataRowView = dvMaterialBuy(iRowIndex)
            If IsDBNull(rv("BuyID")) Then piBuyID = 0 Else piBuyID = CInt(rv("BuyID"))
            If IsDBNull(rv("MaterialID")) Then piMaterialID = 0 Else piMaterialID = CInt(rv("MaterialID"))
            If IsDBNull(rv("MaterialNameNo")) Then psMaterialNameNo = "" Else psMaterialNameNo = CStr(rv("MaterialNameNo"))
            If IsDBNull(rv("UnitSign")) Then psUnitSign = "" Else psUnitSign = CStr(rv("UnitSign"))
            If IsDBNull(rv("BuyQuantity")) Then pdBuyQuantity = 0 Else pdBuyQuantity = CDec(rv("BuyQuantity"))
            If IsDBNull(rv("BuyCost")) Then pmBuyCost = 0 Else pmBuyCost = CDec(rv("BuyCost"))
            If IsDBNull(rv("BuyFee")) Then pmBuyFee = 0 Else pmBuyFee = CDec(rv("BuyFee"))
            If IsDBNull(rv("BuyCharge")) Then pcBuyCharge = 0 Else pcBuyCharge = CDec(rv("BuyCharge"))
            If IsDBNull(rv("BuyExtended")) Then pmBuyExtended = 0 Else pmBuyExtended = CDec(rv("BuyExtended"))
            If IsDBNull(rv("BuyDiscountSum")) Then pmBuyDiscountSum = 0 Else pmBuyDiscountSum = CDec(rv("BuyDiscountSum"))
            If IsDBNull(rv("BuyNote")) Then ptBuyNote = "" Else ptBuyNote = CStr(rv("BuyNote"))
            If IsDBNull(rv("ShipToStock")) Then pbShipToStock = False Else pbShipToStock = CBool(rv("ShipToStock"))
            If IsDBNull(rv("IntangibleItem")) Then pbIntangibleItem = False Else pbIntangibleItem = CBool(rv("IntangibleItem"))
        Else
            piBuyID = 0
            piMaterialID = 0
            psMaterialNameNo = ""
            psUnitSign = ""
            pdBuyQuantity = 0
            pmBuyCost = 0
            pmBuyFee = 0
            pcBuyCharge = 0
            pmBuyExtended = 0
            pmBuyDiscountSum = 0
            ptBuyNote = ""
            pbShipToStock = False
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
        Yes = 1
        [True] = 1
        No = 2
        [False] = 2
    End Enum

    Private fsFindKey, fsFindBuyInstID, fsFindSupplierID, fsFindMaterialID, fsFindFieldID As String
    Private fsFindORGANIZATION_ID, fsFindBuyPaymentDone, fsFindBuyDatePeriod As String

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

    Public WriteOnly Property FindByBuyInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindBuyInstID = fcnFindID("BuyInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            fsFindSupplierID = fcnFindID("SupplierID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByMaterialID() As Integer
        Set(ByVal Value As Integer)
            fsFindMaterialID = fcnFindID("MaterialID", Value)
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

    Public WriteOnly Property FindByBuyPaymentDone() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindBuyPaymentDone = fcnFindBoolean("BuyPaymentDone", Value)
        End Set
    End Property

    Private yFromBuyDate As Date = #1/1/1920#
    Private yTillBuyDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (BuyDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromBuyDate() As Date
        Set(ByVal Value As Date)
            yFromBuyDate = Value.Date
            sbrPeriodBuyDate()
        End Set
    End Property

    Public WriteOnly Property FindTillBuyDate() As Date
        Set(ByVal Value As Date)
            yTillBuyDate = Value.Date
            sbrPeriodBuyDate()
        End Set
    End Property

    Private Sub sbrPeriodBuyDate()
        fsFindBuyDatePeriod = " AND BuyDate >= @BuyDateFrom AND BuyDate < @BuyDateTillNext "
        htFindParameter("@BuyDateFrom") = yFromBuyDate
        htFindParameter("@BuyDateTillNext") = yTillBuyDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterBuyInstID, vsFilterCategoryID, vsFilterMaterialNameNo As String

    Private Function fcnRowFilter() As String
        Return "BuyID > 0" & vsFilterBuyInstID & vsFilterCategoryID & vsFilterMaterialNameNo
    End Function

    Private Sub sbrViewMaterialBuy()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvMaterialBuy.RowFilter = fcnRowFilter()
        dvMaterialBuy.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvMaterialBuy
        sbrNoFocusWhenEmpty(Me, dvMaterialBuy)
    End Sub

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByBuyInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterBuyInstID = " AND BuyInstID = " & Value.ToString Else vsFilterBuyInstID = ""
            sbrViewMaterialBuy()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then vsFilterCategoryID = " AND CategoryID = " & Value.ToString Else vsFilterCategoryID = ""
            sbrViewMaterialBuy()
        End Set
    End Property

    ''' <summary>
    ''' Keeps the rows whose MaterialNameNo contains the text; empty shows all.
    ''' </summary>
    Public WriteOnly Property ViewByMaterialNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterMaterialNameNo = " AND MaterialNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterMaterialNameNo = ""
            End If
            sbrViewMaterialBuy()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        none = 0
        BuyInstID = 1
    End Enum

    Private osSortMaterialBuy As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadMaterialBuy.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.none
                    osSortMaterialBuy = " BuyID "
                Case eSortOrder.BuyInstID
                    osSortMaterialBuy = " BuyInstID, BuyID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' quantity: the lines of one buying (material buying editor). ShowNameAndNo: the buying query list.
    ''' </summary>
    Public Enum eGridStyle As Integer
        quantity = 0
        基本 = 0
        Translated = 0
        ShowNameAndNo = 1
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
            ts.MappingName = "dtMaterialBuy"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colBuyNo As DataGridTextBoxColumn = fcnColumn("BuyNo", "Buy No", "")
            Dim colBuyDate As DataGridTextBoxColumn = fcnColumn("BuyDate", "Buy Date", sDateFormat)
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Supplier", "")
            Dim colMaterialNameNo As DataGridTextBoxColumn = fcnColumn("MaterialNameNo", "Material", "")
            Dim colBuyQuantity As DataGridTextBoxColumn = fcnColumn("BuyQuantity", "Qty", sMaterialQuantityFormat)
            colBuyQuantity.Alignment = HorizontalAlignment.Right
            Dim colUnitSign As DataGridTextBoxColumn = fcnColumn("UnitSign", "Unit", "")
            Dim colBuyCost As DataGridTextBoxColumn = fcnColumn("BuyCost", "Cost", sUnitCostFormat)
            colBuyCost.Alignment = HorizontalAlignment.Right
            Dim colBuyFee As DataGridTextBoxColumn = fcnColumn("BuyFee", "Fee", sCurrencyFormat)
            colBuyFee.Alignment = HorizontalAlignment.Right
            Dim colBuyExtended As DataGridTextBoxColumn = fcnColumn("BuyExtended", "Extended", sCurrencyFormat)
            colBuyExtended.Alignment = HorizontalAlignment.Right
            Dim colBuyDiscountSum As DataGridTextBoxColumn = fcnColumn("BuyDiscountSum", "Gross", sCurrencyFormat)
            colBuyDiscountSum.Alignment = HorizontalAlignment.Right
            Dim colBuyNote As DataGridTextBoxColumn = fcnColumn("BuyNote", "Note", "")
            Dim colShipToStock As New DataGridBoolColumn
            colShipToStock.MappingName = "ShipToStock" : colShipToStock.HeaderText = "Stock" : colShipToStock.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.quantity
                    colMaterialNameNo.Width = CInt((iW - 0) * 0.4)
                    colBuyQuantity.Width = CInt((iW - 0) * 0.15)
                    colUnitSign.Width = CInt((iW - 0) * 0.1)
                    colBuyCost.Width = CInt((iW - 0) * 0.15)
                    colBuyExtended.Width = CInt((iW - 0) * 0.2)
                Case eGridStyle.ShowNameAndNo
                    colBuyNo.Width = 70
                    colBuyDate.Width = 70
                    colCompanyNameBranch.Width = CInt((iW - 140) * 0.3)
                    colMaterialNameNo.Width = CInt((iW - 140) * 0.3)
                    colBuyQuantity.Width = CInt((iW - 140) * 0.15)
                    colBuyDiscountSum.Width = CInt((iW - 140) * 0.25)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colBuyNo, colBuyDate, colCompanyNameBranch, colMaterialNameNo, colBuyQuantity, colUnitSign, _
                colBuyCost, colBuyFee, colBuyExtended, colBuyDiscountSum, colBuyNote, colShipToStock})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
