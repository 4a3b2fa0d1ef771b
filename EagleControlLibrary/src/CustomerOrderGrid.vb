''' <summary>
''' Shows customer order rows from the vCustomerOrder_Price_Store view in a data grid and copies the
''' selected row into public fields for the host form. Find and sort properties each store a SQL
''' fragment; LoadCustomerOrder joins them into one SELECT, fills a DataSet and binds a DataView to
''' the grid. ViewBy properties then narrow that loaded view in memory through its RowFilter, with
''' no new query. ShowColumn builds the grid's table style; TransferToVariable reads cells by the
''' column order that style sets, so the two must stay in step. Format properties have to be set
''' before ShowColumn, which copies them when it runs.
''' </summary>
Public Class CustomerOrderGrid

    ' CREATE ENUM
    Public Enum eDesign
        No
        Yes
    End Enum
    ''' <summary>
    ''' Three-way choice for the OrderClear and Forecast filters: None adds no clause, while Yes and
    ''' No test the bit column for 1 or 0.
    ''' </summary>
    Public Enum eBoolean
        None
        Yes
        No
    End Enum

    ''' <summary>
    ''' Column layouts that ShowColumn can build; each one sizes a different set of visible columns
    ''' and leaves the rest at width zero.
    ''' </summary>
    Public Enum eGridStyle
        CustomerOrder_Auto
        CustomerOrderQuery_Auto
        DeliveryOrder_Auto
    End Enum
    ''' <summary>
    ''' ORDER BY choices for the next load; SortBy maps each to the column list used in the query.
    ''' </summary>
    Public Enum eSortOrder
        ETA
        ETA_Desc
        OrderID
        OrderID_Desc
        ItemNameNo
        ItemNameNo_Desc
    End Enum

    ''' <summary>
    ''' Number of rows the last fill returned; it is reset to 0 before each fill, so it stays 0 when
    ''' the query fails.
    ''' </summary>
    Private iRowCount As Integer
    ''' <summary>
    ''' Row picked up by the last TransferToVariable; it is -1 when the grid had no current row.
    ''' </summary>
    Private iRowIndex As Integer

    ' PRIVATE VARIABLE

    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' False only while LoadCustomerOrder is running its fill, so code reacting to grid changes can
    ''' use NotLoadDataSet to tell a reload from a user action.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    ''' <summary>
    ''' Format strings copied into the column styles by ShowColumn; a change takes effect only when
    ''' ShowColumn is set again.
    ''' </summary>
    Private sProductQuantityFormat As String
    Private sPercentFormat As String
    Private sCurrencyFormat As String
    Private sUnitPriceFormat As String
    Private sDateFormat As String
    ''' <summary>
    ''' Connection string rebuilt on every fill from the server, database and login fields, so
    ''' changes to them apply at the next load.
    ''' </summary>
    Private sEagleControlString As String

    ''' <summary>
    ''' View over the filled table; the grid binds to it, and the ViewBy properties change its
    ''' RowFilter.
    ''' </summary>
    Private dvCustomerOrder As New DataView
    ''' <summary>
    ''' Holds the dtCustomerOrder_Price table; the same DataSet is reused across loads and handed
    ''' out through the DataSet property.
    ''' </summary>
    Private dsCustomerOrder As New DataSet
    ''' <summary>
    ''' Width kept for the grid's row header and taken off the control width before ShowColumn
    ''' shares out the proportional column widths.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57

    ''' <summary>
    ''' Fields filled from the current row by TransferToVariable, or reset to defaults when there is
    ''' no usable row.
    ''' </summary>
    Public piOrderID As Integer 'ID khóa chính
    Public piOrderInstID As Integer
    Public piCustomerID As Integer
    Public piDeliveryPerID As Integer
    Public piProductID As Integer
    Public piOfferID As Integer
    Public piPriceID As Integer
    Public piEmployeeID As Integer
    Public piShipID As Short
    Public psOrderNo As String
    Public psOfferNo As String
    Public psCompanyNameBranch As String
    Public psProductNameNo As String
    Public psUnitSign As String
    Public psSymbol As String
    Public psCurrencyName As String
    Public ptOrderNote As String
    Public psDeliveryAttention As String
    Public psDeliveryTo As String
    Public ptDeliveryAddress As String
    Public pyOrderDate, pyOrderETA, pyProductStoreDate As Date
    Public pdOrderQuantity, pmOrderPrice As Decimal
    Public pmOrderFee, pcOrderCharge As Decimal
    Public pcOfferTax, pcOfferGST As Decimal
    Public pmOrderExtended, pmOrderDiscountSum, pdClearQuantity, pdOrderBalance As Decimal
    Public pdProductBalance, pcProductTolerance, pdProductMOQ As Decimal
    Public pbOrderClear As Boolean
    Public pbIntangibleItem As Boolean

    ' FIND BY VARIABLE
    Private fsFindOrderInstID As String
    ''' <summary>
    ''' Each find fragment after OrderInstID starts with " AND", so it can be appended to the first
    ''' one; a fragment never set is Nothing and joins as an empty string.
    ''' </summary>
    Private fsFindOrderNo As String
    Private fsOrderNoValue As String
    Private fsFindFieldID As String
    Private fsFindCustomerID As String
    Private fsFindDeliveryCusID As String
    Private fsFindProductID As String
    Private fsFindORGANIZATION_ID As String
    Private fsFindProductStoreOrgID As String
    Private fsFindPaymentID As String
    Private fsFindShipID As String
    Private fsFindOrderClear As String
    Private fsFindForecast As String
    ''' <summary>
    ''' The single-date and range fields clear each other, so a later From or Till setter does not
    ''' reuse bounds left over from an earlier single-date search.
    ''' </summary>
    Private _FindByOrderDate As Date
    Private _FindFromOrderDate As Date
    Private _FindTillOrderDate As Date
    Private fsFindOrderPeriod As String
    Private _FindByETA As Date
    Private _FindFromETA As Date
    Private _FindTillETA As Date
    Private fsFindETAPeriod As String

    ' FILTER BY OR VIEW BY VARIABLE
    Private vsFilterOrderInstID As String
    ''' <summary>
    ''' In-memory RowFilter fragments; the OrderInstID one comes first and has no AND, and every
    ''' other one adds its own AND.
    ''' </summary>
    Private vsFilterCategoryID As String
    Private vsFilterProductNameNo As String
    Private vsFilterOrderNo As String
    Private vsFilterOfferInstID As String

    ' SORT & SHOW COLUMN VARIABLE
    Private osSortCustomerOrder As String
    ''' <summary>
    ''' Last value set through SortBy; it only feeds the getter, while the ORDER BY text is kept in
    ''' osSortCustomerOrder.
    ''' </summary>
    Private _SortBy As eSortOrder
    Private GridStyle As String
    Private csColumn As String
    Private _ShowColumn As eGridStyle

    ' PUBLIC CONSTRUCTOR
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Defaults keep the WHERE and ORDER BY clauses valid before any find or sort property is
        ' set: orders with OrderInstID above 0, sorted by OrderID, and a matching filter for the
        ' view.
        fsFindOrderInstID = " OrderInstID > 0 "
        osSortCustomerOrder = " OrderID "
        vsFilterOrderInstID = "OrderInstID > 0"

    End Sub

    ' PUBLIC PROCEDURE AND FUNCTION
    Public Sub LoadCustomerOrder()
        ' The flag is cleared around the fill and restored afterwards; if the fill fails, the
        ' error is shown inside the fill routine and the flag is still set back to True.
        _NotLoadDataSet = False
        Call sbrFillCustomerOrderGrid()
        _NotLoadDataSet = True
    End Sub
    Public Sub TransferToVariable()
        ' Call after the current row changes; the public order fields keep their old values until
        ' this runs.
        Call sbrTransferToVariable()
    End Sub
    ' PUBLIC PROPERTY
    Public ReadOnly Property RowCount() As Integer
        Get
            ' Rows from the query, before any ViewBy filter; the count does not change when the
            ' view is filtered.
            RowCount = iRowCount
        End Get
    End Property
    Public ReadOnly Property RowIndex() As Integer
        Get
            RowIndex = iRowIndex
        End Get
    End Property
    Public ReadOnly Property DataSet() As DataSet
        Get
            ' Returns the live DataSet, so the caller sees the rows that later loads clear and
            ' refill.
            Dataset = dsCustomerOrder
        End Get
    End Property
    ''' <summary>
    ''' An empty server name falls back to "(local)".
    ''' </summary>
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property
    ''' <summary>
    ''' An empty name falls back to a default database.
    ''' </summary>
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property
    ''' <summary>
    ''' An empty user ID makes the fill use Windows integrated security and ignore Password.
    ''' </summary>
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property
    ''' <summary>
    ''' True at all times except during the fill started by LoadCustomerOrder.
    ''' </summary>
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            NotLoadDataSet = _NotLoadDataSet
        End Get
    End Property
    Public WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' An empty value gives "n0", a number with group separators and no decimals.
    ''' </summary>
    Public WriteOnly Property ProductQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sProductQuantityFormat = "n0"
            Else
                sProductQuantityFormat = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' An empty value gives "p1", where 0.125 shows as 12.5 %.
    ''' </summary>
    Public WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sPercentFormat = "p1"
            Else
                sPercentFormat = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Empty gives "n2", two decimals with group separators; used for the fee, extended and gross
    ''' amount columns.
    ''' </summary>
    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sCurrencyFormat = "n2"
            Else
                sCurrencyFormat = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Empty gives "n2" for the Price column.
    ''' </summary>
    Public WriteOnly Property UnitPriceFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sUnitPriceFormat = "n2"
            Else
                sUnitPriceFormat = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' An empty value keeps the format empty, so the date columns show the default DateTime text.
    ''' </summary>
    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sDateFormat = ""
            Else
                sDateFormat = Value
            End If
        End Set
    End Property

    ' PRIVATE PROCEDURE AND FUNCTION
    Private Sub sbrFillCustomerOrderGrid()
        ' Builds the SELECT from the stored fragments and ORDER BY text, fills
        ' dtCustomerOrder_Price and rebinds the grid to a new DataView over it.
        Dim daCustomerOrder As SqlClient.SqlDataAdapter
        Dim cmCustomerOrder As SqlClient.SqlCommand
        Dim cnConnectionString As SqlClient.SqlConnection
        Dim sqlCustomerOrder As String
        Dim errSQL As Exception
        ' Two connection shapes: with no user ID, Windows integrated security; otherwise a SQL
        ' login whose ID and password go through 取連線字串值 first.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If
        cnConnectionString = New SqlClient.SqlConnection(sEagleControlString)
        cmCustomerOrder = New SqlClient.SqlCommand
        ' The WHERE clause relies on fsFindOrderInstID always holding a clause that does not begin
        ' with AND; every other fragment adds an AND or nothing.
        sqlCustomerOrder = "SELECT * FROM vCustomerOrder_Price_Store WHERE " & _
        fsFindOrderInstID & fsFindOrderNo & _
        fsFindFieldID & fsFindCustomerID & fsFindDeliveryCusID & fsFindProductID & _
        fsFindORGANIZATION_ID & fsFindProductStoreOrgID & fsFindPaymentID & fsFindShipID & fsFindOrderClear & fsFindForecast & _
        fsFindOrderPeriod & _
        fsFindETAPeriod & _
        " ORDER BY " & osSortCustomerOrder
        ' The adapter opens and closes the connection around Fill itself, so no explicit Open or
        ' Close is needed.
        daCustomerOrder = New SqlClient.SqlDataAdapter(sqlCustomerOrder, cnConnectionString)
        ' The @OrderNo parameter is added only when the OrderNo fragment that references it is in
        ' the SQL text.
        If fsFindOrderNo <> "" Then daCustomerOrder.SelectCommand.Parameters.AddWithValue("@OrderNo", fsOrderNoValue)
        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        ' Clear removes the old rows but keeps the table and its columns, so Fill adds the new
        ' rows into the same table.
        dsCustomerOrder.Clear()
        iRowCount = 0
        Try
            daCustomerOrder.Fill(dsCustomerOrder, "dtCustomerOrder_Price")
            ' The table name must match the MappingName set in ShowColumn, or the grid will not
            ' use the custom column layout.
            iRowCount = dsCustomerOrder.Tables("dtCustomerOrder_Price").Rows.Count
            ' A new view replaces the old one, so any earlier ViewBy RowFilter is dropped on
            ' reload even though the vsFilter fields keep their values.
            dvCustomerOrder = New DataView(dsCustomerOrder.Tables("dtCustomerOrder_Price"))
            dvCustomerOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvCustomerOrder
            sbrNoFocusWhenEmpty(Me, dvCustomerOrder)
        Catch errSQL
            ' On any failure the message is shown, the row count stays 0 and the grid stays
            ' unbound, because DataSource was cleared before the Try.
            MsgBox(errSQL.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current row into the public fields by grid column index. Indexes 0 to 37 match
    ''' the order in which ShowColumn adds column styles, so adding, removing or moving a style
    ''' shifts every later index here.
    ''' </summary>
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row, which sends control to the reset
        ' branch at the bottom.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            ' A DBNull OrderID is treated as an empty record, and the fields are reset to the same
            ' defaults as when there is no row at all.
            If Not IsDBNull(Me(iRowIndex, 0)) Then  ' Not Collection Empty Record
                ' Only a Case Else is present, so the same column mapping applies to every
                ' ShowColumn layout.
                Select Case _ShowColumn
                    Case Else
                        ' Each cell comes back as Object and is converted on assignment, so a
                        ' DBNull in any column not tested below would fail the conversion.
                        piOrderID = Me(iRowIndex, 0)
                        piOrderInstID = Me(iRowIndex, 1)
                        piCustomerID = Me(iRowIndex, 2)
                        piProductID = Me(iRowIndex, 3)
                        piOfferID = Me(iRowIndex, 4)
                        piPriceID = Me(iRowIndex, 5)
                        piEmployeeID = Me(iRowIndex, 6)
                        psCompanyNameBranch = Me(iRowIndex, 7)
                        psOrderNo = Me(iRowIndex, 8)
                        psOfferNo = Me(iRowIndex, 9)
                        pyOrderDate = Me(iRowIndex, 10)
                        psProductNameNo = Me(iRowIndex, 11)
                        pdOrderQuantity = Me(iRowIndex, 12)
                        pdOrderBalance = Me(iRowIndex, 13)
                        pdClearQuantity = Me(iRowIndex, 14)
                        ' A missing ProductStoreDate is replaced by the fixed 1/1/2000 literal.
                        If IsDBNull(Me(iRowIndex, 15)) Then
                            pyProductStoreDate = #1/1/2000#
                        Else
                            pyProductStoreDate = Me(iRowIndex, 15)
                        End If
                        ' A missing ProductBalance becomes 0 here, while the grid shows "-" for
                        ' the same null through that column's NullText.
                        If IsDBNull(Me(iRowIndex, 16)) Then
                            pdProductBalance = 0
                        Else
                            pdProductBalance = Me(iRowIndex, 16)
                        End If
                        pcProductTolerance = Me(iRowIndex, 17)
                        pdProductMOQ = Me(iRowIndex, 18)
                        psUnitSign = Me(iRowIndex, 19)
                        pyOrderETA = Me(iRowIndex, 20)
                        psSymbol = Me(iRowIndex, 21)
                        psCurrencyName = Me(iRowIndex, 22)
                        pmOrderPrice = Me(iRowIndex, 23)
                        pmOrderFee = Me(iRowIndex, 24)
                        pcOrderCharge = Me(iRowIndex, 25)
                        pcOfferTax = Me(iRowIndex, 26)
                        pcOfferGST = Me(iRowIndex, 27)
                        pmOrderExtended = Me(iRowIndex, 28)
                        pmOrderDiscountSum = Me(iRowIndex, 29)
                        ptOrderNote = Me(iRowIndex, 30)
                        piDeliveryPerID = Me(iRowIndex, 31)
                        ' ShipID is narrowed to Short to fit piShipID, so a value outside the
                        ' Short range would throw here.
                        piShipID = Me(iRowIndex, 32)
                        psDeliveryAttention = Me(iRowIndex, 33)
                        psDeliveryTo = Me(iRowIndex, 34)
                        ptDeliveryAddress = Me(iRowIndex, 35)
                        ' Column 36 is the OrderClear bool column and 37 IntangibleItem; the
                        ' Forecast bool column built in ShowColumn is never added, so it has no
                        ' index.
                        pbOrderClear = Me(iRowIndex, 36)
                        pbIntangibleItem = Me(iRowIndex, 37)
                End Select

            Else
                ' Defaults for an empty record, matching the reset used when there is no current
                ' row.
                piOrderID = 0
                piOrderInstID = 0
                piCustomerID = 0
                piProductID = 0
                piOfferID = 0
                piPriceID = 0
                piEmployeeID = 0
                psCompanyNameBranch = ""
                psOrderNo = ""
                psOfferNo = ""
                pyOrderDate = Today()
                psProductNameNo = ""
                ' Quantity defaults to 1, not 0, unlike the other numbers.
                pdOrderQuantity = 1
                pdOrderBalance = 0
                pdClearQuantity = 0
                pyProductStoreDate = Today()
                pdProductBalance = 0
                pcProductTolerance = 0
                pdProductMOQ = 0
                psUnitSign = ""
                pyOrderETA = Today()
                psSymbol = ""
                psCurrencyName = ""
                pmOrderPrice = 0
                pmOrderFee = 0
                pcOrderCharge = 0
                pcOfferTax = 0
                pcOfferGST = 0
                pmOrderExtended = 0
                pmOrderDiscountSum = 0
                ptOrderNote = ""
                piDeliveryPerID = 0
                ' ShipID -1 marks that no ship is set, whereas the other IDs use 0.
                piShipID = -1
                psDeliveryAttention = ""
                psDeliveryTo = ""
                ptDeliveryAddress = ""
                ' The 0 converts to False for the Boolean fields.
                pbOrderClear = 0
                pbIntangibleItem = 0
            End If
        Else
            ' No current row: the same defaults as the empty-record branch just above.
            piOrderID = 0
            piOrderInstID = 0
            piCustomerID = 0
            piProductID = 0
            piOfferID = 0
            piPriceID = 0
            piEmployeeID = 0
            psCompanyNameBranch = ""
            psOrderNo = ""
            psOfferNo = ""
            pyOrderDate = Today()
            psProductNameNo = ""
            pdOrderQuantity = 1
            pdOrderBalance = 0
            pdClearQuantity = 0
            pyProductStoreDate = Today()
            pdProductBalance = 0
            pcProductTolerance = 0
            pdProductMOQ = 0
            psUnitSign = ""
            pyOrderETA = Today()
            psSymbol = ""
            psCurrencyName = ""
            pmOrderPrice = 0
            pmOrderFee = 0
            pcOrderCharge = 0
            pcOfferTax = 0
            pcOfferGST = 0
            pmOrderExtended = 0
            pmOrderDiscountSum = 0
            ptOrderNote = ""
            piDeliveryPerID = 0
            piShipID = -1
            psDeliveryAttention = ""
            psDeliveryTo = ""
            ptDeliveryAddress = ""
            pbOrderClear = 0
            pbIntangibleItem = 0
        End If
    End Sub

    ' FIND BY, SORTBY AND VIEWBY PUBLIC
    Private Sub sbrViewCustomerOrder()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' The RowFilter string is built again from all five fragments, so each ViewBy setter keeps
        ' the others in effect; it filters only rows already loaded.
        dvCustomerOrder.RowFilter = vsFilterOrderInstID & vsFilterCategoryID & vsFilterProductNameNo & vsFilterOrderNo & vsFilterOfferInstID
        dvCustomerOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvCustomerOrder
        sbrNoFocusWhenEmpty(Me, dvCustomerOrder)
    End Sub
    ''' <summary>
    ''' Sets the first WHERE clause: 0 keeps rows above 0, -2 keeps only 0, -3 keeps 0 and up, and
    ''' any other value, negatives included, asks for that exact ID.
    ''' </summary>
    Public WriteOnly Property FindByOrderInstID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindOrderInstID = " OrderInstID > 0 "
                Case -2
                    fsFindOrderInstID = " OrderInstID = 0 "
                Case -3
                    fsFindOrderInstID = " OrderInstID >= 0 "
                Case Else
                    fsFindOrderInstID = " OrderInstID = " & Value
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByOrderNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then fsFindOrderNo = " AND OrderNo = @OrderNo" Else fsFindOrderNo = ""
            fsOrderNoValue = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 drops the clause, -2 asks for FieldID 0, -3 for any FieldID above 0, and other values for
    ''' that exact ID.
    ''' </summary>
    Public WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindFieldID = ""
                Case -2
                    fsFindFieldID = " AND FieldID =0 "
                Case -3
                    fsFindFieldID = " AND FieldID >0 "
                Case Else
                    fsFindFieldID = " AND FieldID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByFieldID: 0 means no filter on CustomerID.
    ''' </summary>
    Public WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindCustomerID = ""
                Case -2
                    fsFindCustomerID = " AND CustomerID =0 "
                Case -3
                    fsFindCustomerID = " AND CustomerID >0 "
                Case Else
                    fsFindCustomerID = " AND CustomerID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByFieldID, applied to DeliveryCusID.
    ''' </summary>
    Public WriteOnly Property FindByDeliveryCusID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindDeliveryCusID = ""
                Case -2
                    fsFindDeliveryCusID = " AND DeliveryCusID =0 "
                Case -3
                    fsFindDeliveryCusID = " AND DeliveryCusID >0 "
                Case Else
                    fsFindDeliveryCusID = " AND DeliveryCusID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByFieldID, applied to ProductID.
    ''' </summary>
    Public WriteOnly Property FindByProductID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductID = ""
                Case -2
                    fsFindProductID = " AND ProductID =0 "
                Case -3
                    fsFindProductID = " AND ProductID >0 "
                Case Else
                    fsFindProductID = " AND ProductID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Other codes than the ID setters above: 0 and up match that OrganizationID, so 0 is a real
    ''' value here; -2 drops the clause and -3 asks for above 0. Other negatives reach Case Else and
    ''' become an equality test.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case Is >= 0
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & Value
                Case -2
                    fsFindORGANIZATION_ID = ""
                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & Value
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByORGANIZATION_ID, but 0 and up and -3 also let through rows whose
    ''' ProductStoreOrgID is NULL, such as rows with no stock record.
    ''' </summary>
    Public WriteOnly Property FindByProductStoreOrgIDxx() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case Is >= 0
                    fsFindProductStoreOrgID = " AND (ProductStoreOrgID  =" & Value & " OR ProductStoreOrgID IS NULL) "
                Case -2
                    fsFindProductStoreOrgID = ""
                Case -3
                    fsFindProductStoreOrgID = " AND (ProductStoreOrgID  >0 OR ProductStoreOrgID IS NULL) "
                Case Else
                    fsFindProductStoreOrgID = " AND ProductStoreOrgID  = " & Value
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByORGANIZATION_ID: 0 and up is an exact PaymentID, -2 no clause, -3 above
    ''' 0.
    ''' </summary>
    Public WriteOnly Property FindByPaymentID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case Is >= 0
                    fsFindPaymentID = " AND PaymentID = " & Value
                Case -2
                    fsFindPaymentID = ""
                Case -3
                    fsFindPaymentID = " AND PaymentID >0 "
                Case Else
                    fsFindPaymentID = " AND PaymentID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same codes as FindByORGANIZATION_ID, applied to ShipID.
    ''' </summary>
    Public WriteOnly Property FindByShipID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case Is >= 0
                    fsFindShipID = " AND ShipID = " & Value
                Case -2
                    fsFindShipID = ""
                Case -3
                    fsFindShipID = " AND ShipID >0 "
                Case Else
                    fsFindShipID = " AND ShipID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' No and Yes test the OrderClear bit for 0 or 1; None, or any value outside the enum, drops
    ''' the clause.
    ''' </summary>
    Public WriteOnly Property FindByOrderClear() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindOrderClear = " AND OrderClear = 0 "
                Case eBoolean.Yes
                    fsFindOrderClear = " AND OrderClear = 1 "
                Case Else ' None
                    fsFindOrderClear = ""
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same mapping as FindByOrderClear, applied to the Forecast bit.
    ''' </summary>
    Public WriteOnly Property FindByForecast() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindForecast = " AND Forecast = 0 "
                Case eBoolean.Yes
                    fsFindForecast = " AND Forecast = 1 "
                Case Else ' None
                    fsFindForecast = ""
            End Select
        End Set
    End Property
    ''' <summary>
    ''' A single OrderDate uses the same fragment as the ranges, so it replaces any range set
    ''' before.
    ''' </summary>
    Public WriteOnly Property FindByOrderDate() As Date
        Set(ByVal Value As Date)
            _FindByOrderDate = Value
            ' Nothing for a Date is DateTime.MinValue, so setting Nothing or the minimum date
            ' removes the date clause.
            If Value <> Nothing Then
                ' The literal is ISO 8601 (format "s", always invariant), e.g. 2024-03-05T00:00:00
                ' for 5 March, which SQL Server reads alike under any date format.
                fsFindOrderPeriod = " AND OrderDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindOrderPeriod = ""
            End If
            ' The range bounds are cleared, so a later From or Till starts open-ended and does not
            ' reuse earlier bounds.
            _FindFromOrderDate = Nothing
            _FindTillOrderDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Sets the lower bound and always writes a complete BETWEEN clause, making up an upper bound
    ''' when needed.
    ''' </summary>
    Public WriteOnly Property FindFromOrderDate() As Date
        Set(ByVal Value As Date)
            _FindFromOrderDate = Value
            If Value <> Nothing Then
                ' An unset Till is the minimum date, so it is always below a set From and takes
                ' the 12/31/2078 literal; a set Till earlier than From is raised to From, giving a
                ' one-day range.
                If _FindTillOrderDate < _FindFromOrderDate Then
                    If _FindTillOrderDate = Nothing Then
                        _FindTillOrderDate = #12/31/2078#
                    Else
                        _FindTillOrderDate = _FindFromOrderDate
                    End If
                End If
                ' With From set alone the clause reads BETWEEN the From day AND
                ' 2078-12-31T00:00:00; Date drops any time of day from both bounds.
                fsFindOrderPeriod = " AND OrderDate BETWEEN '" & _FindFromOrderDate.Date.ToString("s") & "' AND '" & _FindTillOrderDate.Date.ToString("s") & "'"
            Else
                fsFindOrderPeriod = ""
            End If
            ' The single-date field is cleared; its clause was already replaced by the BETWEEN
            ' clause above.
            _FindByOrderDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Mirror of FindFromOrderDate: an unset From becomes the 1/1/1920 literal, and a From later
    ''' than the new Till is lowered to Till.
    ''' </summary>
    Public WriteOnly Property FindTillOrderDate() As Date
        Set(ByVal Value As Date)
            _FindTillOrderDate = Value
            If Value <> Nothing Then
                ' An unset From is the minimum date and so can never be later than Till; the
                ' OrElse catches that case first and gives it the fixed lower bound.
                If _FindFromOrderDate = Nothing OrElse _FindFromOrderDate > _FindTillOrderDate Then
                    If _FindFromOrderDate = Nothing Then
                        _FindFromOrderDate = #1/1/1920#
                    Else
                        _FindFromOrderDate = _FindTillOrderDate
                    End If
                End If
                ' Setting From and then Till (or Till and then From) ends with the range the
                ' caller gave, provided From is not after Till.
                fsFindOrderPeriod = " AND OrderDate BETWEEN '" & _FindFromOrderDate.Date.ToString("s") & "' AND '" & _FindTillOrderDate.Date.ToString("s") & "'"
            Else
                fsFindOrderPeriod = ""
            End If
            _FindByOrderDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Same as FindByOrderDate, applied to OrderETA.
    ''' </summary>
    Public WriteOnly Property FindByETA() As Date
        Set(ByVal Value As Date)
            _FindByETA = Value
            If Value <> Nothing Then
                fsFindETAPeriod = " AND OrderETA = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindETAPeriod = ""
            End If
            _FindFromETA = Nothing
            _FindTillETA = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Same rules as FindFromOrderDate: an unset Till becomes the 12/31/2078 literal, and an
    ''' earlier Till is raised to From.
    ''' </summary>
    Public WriteOnly Property FindFromETA() As Date
        Set(ByVal Value As Date)
            _FindFromETA = Value
            If Value <> Nothing Then
                If _FindTillETA < _FindFromETA Then
                    If _FindTillETA = Nothing Then
                        _FindTillETA = #12/31/2078#
                    Else
                        _FindTillETA = _FindFromETA
                    End If
                End If
                fsFindETAPeriod = " AND OrderETA BETWEEN '" & _FindFromETA.Date.ToString("s") & "' AND '" & _FindTillETA.Date.ToString("s") & "'"
            Else
                fsFindETAPeriod = ""
            End If
            _FindByETA = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Same rules as FindTillOrderDate: an unset From becomes the 1/1/1920 literal, and a later
    ''' From is lowered to Till.
    ''' </summary>
    Public WriteOnly Property FindTillETA() As Date
        Set(ByVal Value As Date)
            _FindTillETA = Value
            If Value <> Nothing Then
                If _FindFromETA = Nothing OrElse _FindFromETA > _FindTillETA Then
                    If _FindFromETA = Nothing Then
                        _FindFromETA = #1/1/1920#
                    Else
                        _FindFromETA = _FindTillETA
                    End If
                End If
                fsFindETAPeriod = " AND OrderETA BETWEEN '" & _FindFromETA.Date.ToString("s") & "' AND '" & _FindTillETA.Date.ToString("s") & "'"
            Else
                fsFindETAPeriod = ""
            End If
            _FindByETA = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A positive ID shows only that OrderInstID; 0 or less goes back to all rows above 0. The view
    ''' is refiltered at once.
    ''' </summary>
    Public WriteOnly Property ViewByOrderInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterOrderInstID = "OrderInstID = " & Value.ToString
            Else
                vsFilterOrderInstID = "OrderInstID >0 "
            End If
            Call sbrViewCustomerOrder()
        End Set
    End Property
    ''' <summary>
    ''' Positive values filter on CategoryID; 0 or less removes that filter. CategoryID has to be a
    ''' column of the loaded table.
    ''' </summary>
    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterCategoryID = " AND CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = ""
            End If
            Call sbrViewCustomerOrder()
        End Set
    End Property
    ''' <summary>
    ''' An empty value removes the filter; otherwise ProductNameNo must contain the text anywhere.
    ''' </summary>
    Public WriteOnly Property ViewByProductNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Single quotes are doubled, and *, % and square brackets are bracketed so they
                ' match as typed in the DataView LIKE.
                vsFilterProductNameNo = " AND ProductNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterProductNameNo = ""
            End If
            Call sbrViewCustomerOrder()
        End Set
    End Property
    ''' <summary>
    ''' Exact match on OrderNo inside the loaded view, with single quotes doubled so a value such as
    ''' O'Neil stays one string literal.
    ''' </summary>
    Public WriteOnly Property ViewByOrderNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterOrderNo = "AND OrderNo = '" & Value.ToString.Replace("'", "''") & "'"
            Else
                vsFilterOrderNo = ""
            End If
            Call sbrViewCustomerOrder()
        End Set
    End Property
    ''' <summary>
    ''' Positive IDs filter on OfferInstID; 0 or less removes that filter.
    ''' </summary>
    Public WriteOnly Property ViewByOfferInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterOfferInstID = " AND OfferInstID = " & Value.ToString
            Else
                vsFilterOfferInstID = ""
            End If
            Call sbrViewCustomerOrder()
        End Set
    End Property
    ''' <summary>
    ''' Only sets the ORDER BY text; the new order appears after the next LoadCustomerOrder.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            SortBy = _SortBy
        End Get
        Set(ByVal eValue As eSortOrder)
            _SortBy = eValue
            ' Values outside the enum match no case and leave the earlier ORDER BY text in place.
            Select Case eValue
                Case eSortOrder.ETA
                    osSortCustomerOrder = " OrderETA "
                Case eSortOrder.ETA_Desc
                    osSortCustomerOrder = " OrderETA DESC "
                Case eSortOrder.OrderID
                    osSortCustomerOrder = " OrderID "
                Case eSortOrder.OrderID_Desc
                    osSortCustomerOrder = " OrderID DESC "
                Case eSortOrder.ItemNameNo
                    osSortCustomerOrder = " ItemName, ItemNo "
                Case eSortOrder.ItemNameNo_Desc
                    osSortCustomerOrder = " ItemName DESC, ItemNo DESC "
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Builds a new table style on each set, using the control's current Width, so after a resize
    ''' or a format change this property must be set again to resize or reformat the columns.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            ShowColumn = _ShowColumn
        End Get
        Set(ByVal eValue As eGridStyle)
            _ShowColumn = eValue

            ' Old styles are removed first so the grid holds only one style for
            ' dtCustomerOrder_Price.
            Me.TableStyles.Clear()
            Dim tsCustomerOrder As New DataGridTableStyle
            With tsCustomerOrder
                ' Must match the table name given to Fill, or the grid falls back to its default
                ' columns.
                .MappingName = "dtCustomerOrder_Price"
                .AlternatingBackColor = Color.WhiteSmoke
            End With
            ' Every column starts at width 0, hidden but still in the style, so the index order
            ' TransferToVariable relies on holds in every layout.
            Dim tbstPrioritySortOrderID As New DataGridTextBoxColumn
            With tbstPrioritySortOrderID
                .MappingName = "OrderID"
                .HeaderText = "OrdID"
                .Width = 0
            End With
            Dim tbstSortCategoryID As New DataGridTextBoxColumn
            With tbstSortCategoryID
                .MappingName = "OrderInstID"
                .HeaderText = "OrdIID"
                .Width = 0
            End With
            Dim tbstSortCustomerID As New DataGridTextBoxColumn
            With tbstSortCustomerID
                .MappingName = "CustomerID"
                .HeaderText = "CusID"
                .Width = 0
            End With
            Dim tbstSortProductID As New DataGridTextBoxColumn
            With tbstSortProductID
                .MappingName = "ProductID"
                .HeaderText = "PrdID"
                .Width = 0
            End With
            Dim tbstSortOfferInstID As New DataGridTextBoxColumn
            With tbstSortOfferInstID
                .MappingName = "OfferID"
                .HeaderText = "OffID"
                .Width = 0
            End With
            Dim tbstSortPriceInstID As New DataGridTextBoxColumn
            With tbstSortPriceInstID
                .MappingName = "PriceID"
                .HeaderText = "PriID"
                .Width = 0
            End With
            Dim tbstSortEmployeeInstID As New DataGridTextBoxColumn
            With tbstSortEmployeeInstID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With
            Dim tbstSortDeliveryID As New DataGridTextBoxColumn
            With tbstSortDeliveryID
                .MappingName = "DeliveryPerID"
                .HeaderText = "DelPerID"
                .Width = 0
            End With
            Dim tbstSortOrganizationID As New DataGridTextBoxColumn
            With tbstSortOrganizationID
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width = 0
            End With
            Dim tbstSortPaymentID As New DataGridTextBoxColumn
            With tbstSortPaymentID
                .MappingName = "PaymentID"
                .HeaderText = "PayID"
                .Width = 0
            End With
            Dim tbstSortShipID As New DataGridTextBoxColumn
            With tbstSortShipID
                .MappingName = "ShipID"
                .HeaderText = "ShpID"
                .Width = 0
            End With
            Dim tbstSortOrderNo As New DataGridTextBoxColumn
            With tbstSortOrderNo
                .MappingName = "OrderNo"
                .HeaderText = "Order No"
                .Width = 0
            End With
            Dim tbstSortOfferNo As New DataGridTextBoxColumn
            With tbstSortOfferNo
                .MappingName = "OfferNo"
                .HeaderText = "Offer No"
                .Width = 0
            End With
            Dim tbstSortOrderDate As New DataGridTextBoxColumn
            With tbstSortOrderDate
                .MappingName = "OrderDate"
                .HeaderText = "Ord Date"
                ' Formats are copied from the fields now; an empty DateFormat gives the default
                ' date text.
                .Format = sDateFormat
                .Width = 0
            End With
            Dim tbstSortCompanyNameBranch As New DataGridTextBoxColumn
            With tbstSortCompanyNameBranch
                .MappingName = "CompanyNameBranch"
                .HeaderText = "Company"
                .Width = 0
            End With
            Dim tbstProductNameNo As New DataGridTextBoxColumn
            With tbstProductNameNo
                .MappingName = "ProductNameNo"
                .HeaderText = "Product"
                .Width = 0
            End With
            Dim tbstOrderQuantity As New DataGridTextBoxColumn
            With tbstOrderQuantity
                .MappingName = "OrderQuantity"
                .HeaderText = "Ord Qty"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim tbstSortUnitSign As New DataGridTextBoxColumn
            With tbstSortUnitSign
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
            End With
            Dim tbstSortSymbol As New DataGridTextBoxColumn
            With tbstSortSymbol
                .MappingName = "Symbol"
                .HeaderText = "Sym"
                .Width = 0
            End With
            Dim tbstSortCurrency As New DataGridTextBoxColumn
            With tbstSortCurrency
                .MappingName = "CurrencyName"
                .HeaderText = "Currency"
                .Width = 0
            End With
            Dim tbstOrderPrice As New DataGridTextBoxColumn
            With tbstOrderPrice
                .MappingName = "OrderPrice"
                .HeaderText = "Price"
                .Format = sUnitPriceFormat
                .Width = 0
            End With
            Dim tbstOrderFee As New DataGridTextBoxColumn
            With tbstOrderFee
                .MappingName = "OrderFee"
                .HeaderText = "Fee"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim tbstOrderCharge As New DataGridTextBoxColumn
            With tbstOrderCharge
                .MappingName = "OrderCharge"
                .HeaderText = "Chrg"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim tbstOfferTax As New DataGridTextBoxColumn
            With tbstOfferTax
                .MappingName = "OfferTax"
                .HeaderText = "Tax"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim tbstOfferGST As New DataGridTextBoxColumn
            With tbstOfferGST
                .MappingName = "OfferGST"
                .HeaderText = "GST"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim tbstOrderExtended As New DataGridTextBoxColumn
            With tbstOrderExtended
                .MappingName = "OrderExtended"
                .HeaderText = "Extended"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim tbstOrderDiscountSum As New DataGridTextBoxColumn
            With tbstOrderDiscountSum
                .MappingName = "OrderDiscountSum"
                .HeaderText = "Gross"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim tbstOrderETA As New DataGridTextBoxColumn
            With tbstOrderETA
                .MappingName = "OrderETA"
                .HeaderText = "ETA"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim tbstProductStoreDate As New DataGridTextBoxColumn
            With tbstProductStoreDate
                .MappingName = "ProductStoreDate"
                .HeaderText = "Sto Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim tbstProductMOQ As New DataGridTextBoxColumn
            With tbstProductMOQ
                .MappingName = "ProductMOQ"
                .HeaderText = "MOQ"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim tbstClearQuantity As New DataGridTextBoxColumn
            With tbstClearQuantity
                .MappingName = "ClearQuantity"
                .HeaderText = "Clr Qty"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim tbstProductBalance As New DataGridTextBoxColumn
            With tbstProductBalance
                .MappingName = "ProductBalance"
                .HeaderText = "Stock"
                .Format = sProductQuantityFormat
                .Width = 0
                ' A null stock balance, as when the view has no store row, shows as "-".
                .NullText = "-"
            End With
            Dim tbstOrderBalance As New DataGridTextBoxColumn
            With tbstOrderBalance
                .MappingName = "OrderBalance"
                .HeaderText = "Ord Bal"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim tbstProductTolerance As New DataGridTextBoxColumn
            With tbstProductTolerance
                .MappingName = "ProductTolerance"
                .HeaderText = "Tol"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim tbstDeliveryAttention As New DataGridTextBoxColumn
            With tbstDeliveryAttention
                .MappingName = "DeliveryAttention"
                .HeaderText = "Delivery Attention"
                .Width = 0
            End With
            Dim tbstDeliveryTo As New DataGridTextBoxColumn
            With tbstDeliveryTo
                .MappingName = "DeliveryTo"
                .HeaderText = "Delivery To"
                .Width = 0
            End With
            Dim tbstDeliveryAddress As New DataGridTextBoxColumn
            With tbstDeliveryAddress
                .MappingName = "DeliveryAddress"
                .HeaderText = "Delivery Address"
                .Width = 0
            End With
            Dim tbstOrderNote As New DataGridTextBoxColumn
            With tbstOrderNote
                .MappingName = "OrderNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            ' Bool columns for the flag fields; they too start hidden and are widened only by the
            ' query layout.
            Dim tbolOrderClear As New DataGridBoolColumn
            With tbolOrderClear
                .MappingName = "OrderClear"
                .HeaderText = "Ord Clr"
                .Width = 0
            End With
            Dim tbolForecast As New DataGridBoolColumn
            With tbolForecast
                .MappingName = "Forecast"
                .HeaderText = "Forecast"
                .Width = 0
            End With
            Dim tbolIntangibleItem As New DataGridBoolColumn
            With tbolIntangibleItem
                .MappingName = "IntangibleItem"
                .HeaderText = "Intang"
                .Width = 0
            End With
            ' Each layout splits the room left after the row header and its own fixed-width
            ' columns by fractions adding up to 1.0, so the visible columns fill the grid width.
            With tsCustomerOrder.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.CustomerOrder_Auto
                        ' Order layout: the fixed part is the 70-pixel ETA column. For Width 600,
                        ' (600 - 57 - 70) = 473, so Product gets 473 × 0.45 = 212.85, stored as
                        ' 213, and Quantity, Price and Extended get 473 × 0.15 each.
                        tbstProductNameNo.Width = (Width - iRowHeaderWidth - 70) * 0.45
                        With tbstOrderQuantity
                            .Width = (Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        tbstSortUnitSign.Width = (Width - iRowHeaderWidth - 70) * 0.1
                        With tbstOrderPrice
                            .Width = (Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With tbstOrderExtended
                            .Width = (Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        tbstOrderETA.Width = 70
                    ' Query layout: the fixed columns take 90 + 70 + 70 + 40 = 270 pixels; the
                    ' rest is split 0.35, 0.15, 0.15, 0.15, 0.1 and 0.1.
                    Case eGridStyle.CustomerOrderQuery_Auto
                        tbstSortOrderNo.Width = 90
                        tbstSortOrderDate.Width = 70
                        tbstProductNameNo.Width = (Width - iRowHeaderWidth - 270) * 0.35
                        With tbstOrderQuantity
                            .Width = (Width - iRowHeaderWidth - 270) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With tbstOrderBalance
                            .Width = (Width - iRowHeaderWidth - 270) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With tbstProductBalance
                            .Width = (Width - iRowHeaderWidth - 270) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        tbstSortUnitSign.Width = (Width - iRowHeaderWidth - 270) * 0.1
                        tbstOrderETA.Width = 70
                        tbstOrderNote.Width = (Width - iRowHeaderWidth - 270) * 0.1
                        With tbolOrderClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Right
                        End With
                    ' Delivery layout: the fixed Order No and ETA columns take 90 + 70 = 160
                    ' pixels; the rest is split 0.45, 0.2, 0.2 and 0.15.
                    Case eGridStyle.DeliveryOrder_Auto
                        tbstSortOrderNo.Width = 90
                        tbstOrderETA.Width = 70
                        tbstProductNameNo.Width = (Width - iRowHeaderWidth - 160) * 0.45
                        With tbstOrderBalance
                            .Width = (Width - iRowHeaderWidth - 160) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With tbstProductBalance
                            .Width = (Width - iRowHeaderWidth - 160) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        tbstSortUnitSign.Width = (Width - iRowHeaderWidth - 160) * 0.15
                End Select
                ' The order of these Add calls sets the column indexes that TransferToVariable
                ' reads, 0 for OrderID up to 37 for IntangibleItem.
                .Add(tbstPrioritySortOrderID)
                .Add(tbstSortCategoryID)
                .Add(tbstSortCustomerID)
                .Add(tbstSortProductID)
                .Add(tbstSortOfferInstID)
                .Add(tbstSortPriceInstID)
                .Add(tbstSortEmployeeInstID)
                .Add(tbstSortCompanyNameBranch)
                .Add(tbstSortOrderNo)
                .Add(tbstSortOfferNo)
                .Add(tbstSortOrderDate)
                .Add(tbstProductNameNo)
                .Add(tbstOrderQuantity)
                .Add(tbstOrderBalance)
                .Add(tbstClearQuantity)
                .Add(tbstProductStoreDate)
                .Add(tbstProductBalance)
                .Add(tbstProductTolerance)
                .Add(tbstProductMOQ)
                .Add(tbstSortUnitSign)
                .Add(tbstOrderETA)
                .Add(tbstSortSymbol)
                .Add(tbstSortCurrency)
                .Add(tbstOrderPrice)
                .Add(tbstOrderFee)
                .Add(tbstOrderCharge)
                .Add(tbstOfferTax)
                .Add(tbstOfferGST)
                .Add(tbstOrderExtended)
                .Add(tbstOrderDiscountSum)
                .Add(tbstOrderNote)
                .Add(tbstSortDeliveryID)
                .Add(tbstSortShipID)
                .Add(tbstDeliveryAttention)
                .Add(tbstDeliveryTo)
                .Add(tbstDeliveryAddress)
                .Add(tbolOrderClear)
                .Add(tbolIntangibleItem)
            End With
            ' The new style replaces the old one at once for the bound DataView, with no reload
            ' needed.
            Me.TableStyles.Add(tsCustomerOrder)
        End Set

    End Property

End Class
