' Shows delivery order rows from the vDeliveryOrder_CustomerOrder view in a data grid and hands
' the chosen row to callers through public fields. The Find properties and SortBy each store a SQL
' fragment, and LoadDeliveryOrder joins them into one SELECT, clears and refills the shared
' DataSet, and binds a fresh DataView. The View properties instead narrow the rows already loaded
' through that view's RowFilter, with no new query. ShowColumn builds the table style whose column
' order TransferToVariable relies on when it copies cells into the p-fields. Set the connection,
' format and Find properties before loading and before ShowColumn, since each is read only at that
' moment.
Option Strict Off
Option Explicit On
''' <summary>
''' Keeps its query settings as private string fragments and its last selected row as public fields;
''' nothing reaches the database until LoadDeliveryOrder runs.
''' </summary>
Public Class DeliveryOrderGrid

    Public Sub New()
        ' The base grid is built first, then InitializeComponent runs; no query is sent here, so
        ' the grid starts empty until LoadDeliveryOrder is called.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only No turns design mode off; Designing treats Yes and any other number as on.
    ''' </summary>
    Public Enum eDesign
        No = 0
        Yes = 1
    End Enum

    ''' <summary>
    ''' Picks one of five column layouts in ShowColumn; each shows a different subset of the same
    ''' forty columns and leaves the rest at zero width.
    ''' </summary>
    Public Enum eGridStyle
        DeliveryOrder_Auto = 0
        DeliveryClearance_Auto = 1
        CustomerInvoice_Auto = 2
        DeliveryOrderQuery_Auto = 3
        DeliveryRecord_Auto = 4
    End Enum

    ''' <summary>
    ''' None leaves a flag out of the query. Yes = 1 and No = 2 are enum values only; the Find
    ''' properties turn them into the SQL bits 1 and 0.
    ''' </summary>
    Public Enum eBoolean
        None = 0
        Yes = 1
        No = 2
    End Enum

    ''' <summary>
    ''' iRowCount comes from the last successful fill (0 after a failure), not from the filtered
    ''' view; iRowIndex is the current row captured by the last TransferToVariable.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    ''' <summary>
    ''' Connection settings; the server and database setters substitute defaults only when given an
    ''' empty string.
    ''' </summary>
    Private _ServerName, _Database, _UserID, _Password As String
    ''' <summary>
    ''' True except while LoadDeliveryOrder is filling, so anything that reads NotLoadDataSet while
    ''' the grid is being rebound sees False.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    ''' <summary>
    ''' Copied into the columns by ShowColumn at the moment it is set; changing a format afterwards
    ''' does not restyle columns already built.
    ''' </summary>
    Private sProductQuantityFormat, sUnitPriceFormat, sCurrencyFormat, sPercentFormat As String
    ''' <summary>
    ''' sEagleControlString is rebuilt from the connection fields on every load.
    ''' </summary>
    Private sDateFormat, sEagleControlString As String

    ''' <summary>
    ''' Runs the query with the current Find and SortBy settings. The flag is lowered only for the
    ''' fill; sbrFillDeliveryOrderGrid catches exceptions from connecting and filling, so a failed
    ''' query still returns the flag to True.
    ''' </summary>
    Public Sub LoadDeliveryOrder()
        _NotLoadDataSet = False
        Call sbrFillDeliveryOrderGrid()
        _NotLoadDataSet = True
    End Sub


    ''' <summary>
    ''' Copies the grid's current row into the public p-fields; read those fields only after calling
    ''' it, since they hold whatever the previous call left.
    ''' </summary>
    Public Sub TransferToVariable()
        Call sbrTransferToVariable()
    End Sub
    ''' <summary>
    ''' Number of rows the last query returned, unaffected by any View filter applied afterwards.
    ''' </summary>
    ReadOnly Property RowCount() As Integer
        Get
            RowCount = iRowCount
        End Get
    End Property


    ''' <summary>
    ''' Row index captured by the last TransferToVariable; a negative value means there was no
    ''' current row then and the p-fields hold defaults.
    ''' </summary>
    ReadOnly Property RowIndex() As Integer
        Get
            RowIndex = iRowIndex
        End Get
    End Property


    ''' <summary>
    ''' Replaced by a new DataView on each successful load, so a RowFilter set through the View
    ''' properties does not carry over to the next load until a View property is set again.
    ''' </summary>
    Private dvDeliveryOrder As New DataView
    ''' <summary>
    ''' The same DataSet object lives for the whole control and is refilled in place, so a reference
    ''' obtained from the DataSet property stays current across loads.
    ''' </summary>
    Private dsDeliveryOrder As New DataSet
    ''' <summary>
    ''' Width reserved for the row header when ShowColumn shares the remaining width among the
    ''' visible columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Filled by TransferToVariable from the current row; IDs default to 0 when there is no row,
    ''' except PaymentID and OrganizationID, which default to -1.
    ''' </summary>
    Public piDeliveryID, piDeliveryInstID, piOrderID, piOrderInstID, piInvoicePerID As Integer
    Public piOfferID, piCustomerID, piProductID, piEmployeeID As Integer
    ''' <summary>
    ''' Short: a cell value outside the Short range raises an overflow when TransferToVariable
    ''' converts it.
    ''' </summary>
    Public piPaymentID As Short
    Public piOrganizationID, piPaymentTerm As Short
    Public psDeliveryNo, psOrderNo, psCompanyNameBranch, psProductNameNo As String
    Public psUnitSign, psSymbol As String
    Public psPaymentMode As String
    Public psInvoiceAttention, psInvoiceTo, ptInvoiceAddress, ptDeliveryNote As String
    ''' <summary>
    ''' Today's date when the cell is null or no row is selected.
    ''' </summary>
    Public pyDeliveryDate As Date
    ''' <summary>
    ''' With no row selected, pdDeliveryQuantity defaults to 1 while the other quantities default to
    ''' 0.
    ''' </summary>
    Public pdDeliveryQuantity, pdOrderQuantity, pdClearQuantity, pdOrderBalance As Decimal
    Public pcProductTolerance, pmDeliveryExtended, pmDeliveryDiscountSum As Decimal
    Public pcOfferTax, pcOfferGST As Decimal
    ''' <summary>
    ''' Null cells read as False.
    ''' </summary>
    Public pbShipFromStock, pbDeliveryClear, pbOrderClear, pbInvoiceDone As Boolean
    Public pbInvoiceAfterInstClear, pbOrderInstClear, pbIntangibleItem As Boolean

    ''' <summary>
    ''' Exposes the internal DataSet itself; its table dtDeliveryOrder_CustomerOrder is emptied at
    ''' the start of each load and stays empty when the query fails.
    ''' </summary>
    ReadOnly Property DataSet() As DataSet
        Get
            DataSet = dsDeliveryOrder
        End Get
    End Property

    ''' <summary>
    ''' Only an empty string maps to "(local)"; if the property is never set, the server part of the
    ''' connection string is left blank.
    ''' </summary>
    WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    ''' <summary>
    ''' Same rule as ServerName: an empty string selects a fixed default database name.
    ''' </summary>
    WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    ''' <summary>
    ''' An empty or never-set user ID makes the load use Windows integrated security instead of a
    ''' user and password.
    ''' </summary>
    WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    ''' <summary>
    ''' Used only when UserID is not empty.
    ''' </summary>
    WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' False only while LoadDeliveryOrder is inside its fill.
    ''' </summary>
    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            NotLoadDataSet = _NotLoadDataSet
        End Get
    End Property

    ''' <summary>
    ''' No gives bDesign False; every other value gives True.
    ''' </summary>
    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then bDesign = False Else bDesign = True
        End Set
    End Property

    ''' <summary>
    ''' Empty selects n0, a grouped number with no decimals, so 1234.6 shows as 1,235 under an
    ''' English culture; used by the quantity, balance and clear-quantity columns.
    ''' </summary>
    WriteOnly Property ProductQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sProductQuantityFormat = "n0" Else sProductQuantityFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty selects n2, so 12.5 shows as 12.50; applied to the OrderPrice column.
    ''' </summary>
    WriteOnly Property UnitPriceFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sUnitPriceFormat = "n2" Else sUnitPriceFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty selects n2; used for the fee, extended and discount-sum columns.
    ''' </summary>
    WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sCurrencyFormat = "n2" Else sCurrencyFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty selects p0, which multiplies by 100, so a stored 0.05 shows as 5 with a percent sign;
    ''' used for charge, tax, GST and tolerance.
    ''' </summary>
    WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sPercentFormat = "p0" Else sPercentFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other formats, an empty string stays empty, which leaves DeliveryDate in the
    ''' column's default date display.
    ''' </summary>
    WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sDateFormat = "" Else sDateFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the connection string and SELECT, rebinds the grid to a new view of the refilled
    ''' table, and reports any failure by message box rather than by throwing.
    ''' </summary>
    Private Sub sbrFillDeliveryOrderGrid()
        Dim sqlcmd As SqlClient.SqlCommand
        Dim sqlconEagleControl As SqlClient.SqlConnection
        Dim adapDeliveryOrder As SqlClient.SqlDataAdapter
        Dim sDeliveryOrderString As String


        ' Nothing compares equal to "" in VB, so an unset UserID also takes the
        ' integrated-security branch.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                    ";DataBase =" & _Database & _
                    ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' The user ID and password pass through 取連線字串值 before they are placed in the string.
            sEagleControlString = "Server=" & _ServerName & _
                    "; DataBase =" & _Database & _
                    "; User ID=" & 取連線字串值(_UserID) & _
                    "; Password=" & 取連線字串值(_Password) & "; "
        End If

        ' create connection
        sqlconEagleControl = New SqlClient.SqlConnection()

        ' create command
        sqlcmd = New SqlClient.SqlCommand

        ' create command string
        sDeliveryOrderString = "SELECT * FROM vDeliveryOrder_CustomerOrder WHERE " _
                    & fsFindDeliveryID & fsFindDeliveryInstID & fsFindOrderID _
                    & fsFindFieldID & fsFindCustomerID & fsFindProductID _
                    & fsFindPaymentID & fsFindInvoiceCusID & fsFindORGANIZATION_ID _
                    & fsFindDeliveryInstPrint & fsFindDeliveryClear & fsFindOrderClear _
                    & fsFindReadyToInvoice & fsFindInvoiceDone _
                    & fsFindDeliveryPeriod _
                    & " ORDER BY " & osSortDeliveryOrder


        ' create data adapter
        adapDeliveryOrder = New SqlClient.SqlDataAdapter(sDeliveryOrderString, sqlconEagleControl)

        ' fill the dataset
        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        ' Fill adds rows to an existing table, so the old rows are cleared first; without this
        ' each load would be added to the previous result.
        dsDeliveryOrder.Clear()
        Try
            ' Assigning the connection string inside the Try sends a malformed string to the same
            ' Catch as a failed query.
            sqlconEagleControl.ConnectionString = sEagleControlString
            ' The WHERE clause starts with fsFindDeliveryID, which always holds a condition,
            ' followed by fragments that begin with AND or are empty. Example: FindByDeliveryID 0,
            ' FindByCustomerID 12 and FindByInvoiceDone No, with nothing else set, give WHERE
            ' DeliveryID > 0 AND CustomerID = 12 AND InvoiceDone = 0 ORDER BY DeliveryID. Fill
            ' opens and closes the connection itself.
            adapDeliveryOrder.Fill(dsDeliveryOrder, "dtDeliveryOrder_CustomerOrder")
            ' Only reached when Fill succeeds; after a failure RowCount is set to 0 below.
            iRowCount = dsDeliveryOrder.Tables("dtDeliveryOrder_CustomerOrder").Rows.Count

            ' create data view
            dvDeliveryOrder = New DataView(dsDeliveryOrder.Tables("dtDeliveryOrder_CustomerOrder"))
            dvDeliveryOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            ' Binding happens only on success; after a failure DataSource stays Nothing and the
            ' grid shows no rows.
            Me.DataSource = dvDeliveryOrder
            sbrNoFocusWhenEmpty(Me, dvDeliveryOrder)

        Catch ex As Exception
            ' RowCount becomes 0 while the grid stays unbound, so the count matches the empty
            ' grid.
            iRowCount = 0
            ' The exception is shown and swallowed; callers get no error signal beyond RowCount 0
            ' and an empty DataSet table.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current grid row into the public fields, or resets them to defaults when there is
    ''' no current row or its DeliveryID cell is null.
    ''' </summary>
    Private Sub sbrTransferToVariable()
        ' Stored before any read, because foCellOrDefault reads iRowIndex instead of taking the
        ' row as an argument.
        iRowIndex = Me.CurrentRowIndex
        If iRowIndex >= 0 Then
            ' A null DeliveryID cell is treated like no
            ' selection.
            If Not IsDBNull(Me.Item(iRowIndex, 0)) Then
                With _ShowColumn
                    ' Column numbers follow the order in which ShowColumn adds column styles, 0
                    ' DeliveryID through 39 IntangibleItem; adding, removing or reordering those
                    ' Add calls shifts which value lands in each field. Columns 0 to 9 and 29 are
                    ' read without a null check, so they must hold values.
                    piDeliveryID = Item(iRowIndex, 0)
                    piDeliveryInstID = Item(iRowIndex, 1)
                    piOrderID = Item(iRowIndex, 2)
                    piOrderInstID = Item(iRowIndex, 3)
                    piCustomerID = Item(iRowIndex, 4)
                    piProductID = Item(iRowIndex, 5)
                    piOfferID = Item(iRowIndex, 6)
                    piPaymentID = Item(iRowIndex, 7)
                    piEmployeeID = Item(iRowIndex, 8)
                    piOrganizationID = Item(iRowIndex, 9)
                    psCompanyNameBranch = foCellOrDefault(10, "")
                    psOrderNo = foCellOrDefault(11, "")
                    psDeliveryNo = foCellOrDefault(12, "")
                    ' A null date becomes today's date rather than the zero date.
                    pyDeliveryDate = foCellOrDefault(13, Today)
                    psProductNameNo = foCellOrDefault(14, "")
                    ' CType turns the Integer default 0 into a Decimal zero; a non-null cell is
                    ' converted from its own type.
                    pdOrderQuantity = CType(foCellOrDefault(15, 0), Decimal)
                    pdDeliveryQuantity = CType(foCellOrDefault(16, 0), Decimal)
                    pdOrderBalance = CType(foCellOrDefault(17, 0), Decimal)
                    pdClearQuantity = CType(foCellOrDefault(18, 0), Decimal)
                    pcProductTolerance = CType(foCellOrDefault(19, 0), Decimal)
                    psUnitSign = foCellOrDefault(20, "")
                    psSymbol = foCellOrDefault(21, "")
                    pmDeliveryExtended = CType(foCellOrDefault(22, 0), Decimal)
                    pmDeliveryDiscountSum = CType(foCellOrDefault(23, 0), Decimal)
                    pcOfferTax = CType(foCellOrDefault(24, 0), Decimal)
                    pcOfferGST = CType(foCellOrDefault(25, 0), Decimal)
                    ptDeliveryNote = foCellOrDefault(26, "")
                    psPaymentMode = foCellOrDefault(27, "")
                    ' piPaymentTerm is a Short, so the cell value must fit that range.
                    piPaymentTerm = foCellOrDefault(28, 0)
                    ' Read directly, like columns 0 to 9, so a null here raises a conversion
                    ' error.
                    piInvoicePerID = Item(iRowIndex, 29)
                    psInvoiceAttention = foCellOrDefault(30, "")
                    psInvoiceTo = foCellOrDefault(31, "")
                    ptInvoiceAddress = foCellOrDefault(32, "")
                    ' The cell comes back as an Object; Option Strict Off lets VB convert it to
                    ' Boolean at run time.
                    pbShipFromStock = foCellOrDefault(33, False)
                    pbOrderClear = foCellOrDefault(34, False)
                    pbDeliveryClear = foCellOrDefault(35, False)
                    pbInvoiceDone = foCellOrDefault(36, False)
                    pbInvoiceAfterInstClear = foCellOrDefault(37, False)
                    pbOrderInstClear = foCellOrDefault(38, False)
                    pbIntangibleItem = foCellOrDefault(39, False)
                End With

            Else
                ' Same defaults as the no-row branch: PaymentID and OrganizationID -1,
                ' DeliveryQuantity 1, DeliveryDate today, and every other field zero, empty or
                ' False.
                piDeliveryID = 0
                piDeliveryInstID = 0
                piOrderID = 0
                piOrderInstID = 0
                piCustomerID = 0
                piProductID = 0
                piOfferID = 0
                piPaymentID = -1
                piEmployeeID = 0
                piOrganizationID = -1
                psCompanyNameBranch = ""
                psOrderNo = ""
                psDeliveryNo = ""
                pyDeliveryDate = Today
                psProductNameNo = ""
                pdOrderQuantity = 0
                pdDeliveryQuantity = 1
                pdOrderBalance = 0
                pdClearQuantity = 0
                pcProductTolerance = 0
                psUnitSign = ""
                psSymbol = ""
                pmDeliveryExtended = 0
                pmDeliveryDiscountSum = 0
                pcOfferTax = 0
                pcOfferGST = 0
                ptDeliveryNote = ""
                psPaymentMode = ""
                piPaymentTerm = 0
                piInvoicePerID = 0
                psInvoiceAttention = ""
                psInvoiceTo = ""
                ptInvoiceAddress = ""
                pbShipFromStock = False
                pbOrderClear = False
                pbDeliveryClear = False
                pbInvoiceDone = False
                pbInvoiceAfterInstClear = False
                pbOrderInstClear = False
                pbIntangibleItem = False
            End If
        Else
            ' No current row: the fields take the same defaults as a row with a null DeliveryID,
            ' so the fields alone do not tell the two cases apart; RowIndex does.
            piDeliveryID = 0
            piDeliveryInstID = 0
            piOrderID = 0
            piOrderInstID = 0
            piCustomerID = 0
            piProductID = 0
            piOfferID = 0
            piPaymentID = -1
            piEmployeeID = 0
            piOrganizationID = -1
            psCompanyNameBranch = ""
            psOrderNo = ""
            psDeliveryNo = ""
            pyDeliveryDate = Today
            psProductNameNo = ""
            pdOrderQuantity = 0
            pdDeliveryQuantity = 1
            pdOrderBalance = 0
            pdClearQuantity = 0
            pcProductTolerance = 0
            psUnitSign = ""
            psSymbol = ""
            pmDeliveryExtended = 0
            pmDeliveryDiscountSum = 0
            pcOfferTax = 0
            pcOfferGST = 0
            ptDeliveryNote = ""
            psPaymentMode = ""
            piPaymentTerm = 0
            piInvoicePerID = 0
            psInvoiceAttention = ""
            psInvoiceTo = ""
            ptInvoiceAddress = ""
            pbShipFromStock = False
            pbOrderClear = False
            pbDeliveryClear = False
            pbInvoiceDone = False
            pbInvoiceAfterInstClear = False
            pbOrderInstClear = False
            pbIntangibleItem = False
        End If
    End Sub
    ''' <summary>
    ''' Returns the cell of the current row, or the given default when the cell is null.
    ''' </summary>
    Private Function foCellOrDefault(ByVal iColumn As Integer, ByVal oDefault As Object) As Object
        ' Uses iRowIndex, so it gives the right cell only after sbrTransferToVariable has stored
        ' the current index. Example: a null column 13 with Today as default returns today's date.
        If IsDBNull(Item(iRowIndex, iColumn)) Then Return oDefault
        Return Item(iRowIndex, iColumn)
    End Function

    ''' <summary>
    ''' Refilters the rows already loaded; no query is sent. The filter starts with
    ''' vsFilterDeliveryInstID, which always holds a condition, and adds the other fragments, which
    ''' begin with AND or are empty.
    ''' </summary>
    Private Sub sbrViewDeliveryOrder()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' Example: ViewByOrderInstID 7 and ViewByProductID 3, with the others left at 0 or empty,
        ' give DeliveryInstID >0 AND OrderInstID = 7 AND ProductID = 3.
        dvDeliveryOrder.RowFilter = vsFilterDeliveryInstID _
            & vsFilterOrderInstID & vsFilterCategoryID _
            & vsFilterProductID & vsFilterProductNameNo
        dvDeliveryOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvDeliveryOrder
        sbrNoFocusWhenEmpty(Me, dvDeliveryOrder)
    End Sub

    ''' <summary>
    ''' Leads the WHERE clause without an AND, so each case of FindByDeliveryID must leave a
    ''' condition here; the default admits each row whose DeliveryID is 0 or more.
    ''' </summary>
    Private fsFindDeliveryID As String = " DeliveryID >= 0 "
    ''' <summary>
    ''' 0 means any positive DeliveryID, -2 only DeliveryID 0, and -3 zero or more; any other value,
    ''' other negatives included, is matched exactly, so 57 gives DeliveryID = 57.
    ''' </summary>
    WriteOnly Property FindByDeliveryID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindDeliveryID = " DeliveryID > 0 "
                Case -2  ' find no deliveryorder with deliverypid <= 0
                    fsFindDeliveryID = " DeliveryID = 0 "
                Case -3 ' show all
                    fsFindDeliveryID = " DeliveryID >= 0 "
                Case Else
                    fsFindDeliveryID = " DeliveryID = " & CStr(Value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set; VB concatenates Nothing as an empty string, so an unset Find fragment
    ''' adds no condition.
    ''' </summary>
    Private fsFindDeliveryInstID As String
    ''' <summary>
    ''' Unlike FindByDeliveryID, 0 drops the condition here and -3 requires a positive
    ''' DeliveryInstID; -2 keeps only rows with DeliveryInstID 0.
    ''' </summary>
    WriteOnly Property FindByDeliveryInstID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindDeliveryInstID = ""
                Case -2
                    fsFindDeliveryInstID = " AND DeliveryInstID = 0 "
                Case -3 ' show all
                    fsFindDeliveryInstID = " AND DeliveryInstID > 0 "
                Case Else
                    fsFindDeliveryInstID = " AND DeliveryInstID = " & CStr(Value)
            End Select
        End Set
    End Property

    Private fsFindOrderID As String
    ''' <summary>
    ''' Same mapping as FindByDeliveryInstID: 0 no condition, -2 OrderID 0, -3 any positive,
    ''' otherwise an exact match.
    ''' </summary>
    WriteOnly Property FindByOrderID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindOrderID = ""
                Case -2
                    fsFindOrderID = " AND OrderID =0 "
                Case -3 ' show all
                    fsFindOrderID = " AND OrderID >0 "
                Case Else
                    fsFindOrderID = " AND OrderID = " & CStr(Value)
            End Select
        End Set
    End Property

    Private fsFindFieldID As String
    ''' <summary>
    ''' Same mapping for FieldID, a column filtered in SQL but shown by no grid layout.
    ''' </summary>
    WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindFieldID = ""
                Case -2
                    fsFindFieldID = " AND FieldID =0 "
                Case -3 ' show all
                    fsFindFieldID = " AND FieldID >0 "
                Case Else
                    fsFindFieldID = " AND FieldID = " & CStr(Value)
            End Select
        End Set
    End Property
    Private fsFindCustomerID As String
    ''' <summary>
    ''' Same mapping for CustomerID, so 12 gives AND CustomerID = 12.
    ''' </summary>
    WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindCustomerID = ""
                Case -2
                    fsFindCustomerID = " AND CustomerID =0 "
                Case -3 ' show all
                    fsFindCustomerID = " AND CustomerID >0 "
                Case Else
                    fsFindCustomerID = " AND CustomerID = " & CStr(Value)
            End Select
        End Set
    End Property

    Private fsFindProductID As String
    ''' <summary>
    ''' Same mapping for ProductID.
    ''' </summary>
    WriteOnly Property FindByProductID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductID = ""
                Case -2
                    fsFindProductID = " AND ProductID =0 "
                Case -3 ' show all
                    fsFindProductID = " AND ProductID >0 "
                Case Else
                    fsFindProductID = " AND ProductID = " & CStr(Value)

            End Select
        End Set
    End Property

    Private fsFindPaymentID As String
    ''' <summary>
    ''' Differs from the other ID filters: -2 drops the condition, -3 requires a positive PaymentID,
    ''' and every other value, 0 included, is matched exactly, so 0 gives AND PaymentID = 0.
    ''' </summary>
    WriteOnly Property FindByPaymentID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case -2, -3
                    If Value = -2 Then
                        fsFindPaymentID = ""
                    ElseIf Value = -3 Then
                        fsFindPaymentID = " AND PaymentID >0 "
                    End If
                Case Else
                    fsFindPaymentID = " AND PaymentID = " & CStr(Value)
            End Select

        End Set
    End Property

    Private fsFindInvoiceCusID As String
    ''' <summary>
    ''' Same mapping as FindByCustomerID, applied to InvoiceCusID.
    ''' </summary>
    WriteOnly Property FindByInvoiceCusID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindInvoiceCusID = ""
                Case -2
                    fsFindInvoiceCusID = " AND InvoiceCusID =0 "
                Case -3 ' show all
                    fsFindInvoiceCusID = " AND InvoiceCusID >0 "
                Case Else
                    fsFindInvoiceCusID = " AND InvoiceCusID = " & CStr(Value)

            End Select
        End Set
    End Property

    Private fsFindORGANIZATION_ID As String
    ''' <summary>
    ''' Takes a Short and follows FindByPaymentID's rule: -2 no condition, -3 positive only,
    ''' otherwise an exact match with 0 included; the fragment names the column OrganizationID.
    ''' </summary>
    WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case -2, -3
                    If Value = -2 Then
                        fsFindORGANIZATION_ID = ""
                    ElseIf Value = -3 Then
                        fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                    End If
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & CStr(Value)
            End Select

        End Set
    End Property

    Private fsFindDeliveryInstPrint As String
    ''' <summary>
    ''' No gives DeliveryInstPrint = 0 and Yes gives 1; None or any other value leaves the flag
    ''' unfiltered.
    ''' </summary>
    WriteOnly Property FindByDeliveryInstPrint() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDeliveryInstPrint = " AND DeliveryInstPrint = 0 "
                Case eBoolean.Yes
                    fsFindDeliveryInstPrint = " AND DeliveryInstPrint = 1 "
                Case Else
                    fsFindDeliveryInstPrint = ""
            End Select
        End Set
    End Property

    Private fsFindDeliveryClear As String
    ''' <summary>
    ''' Same Yes, No and None mapping for DeliveryClear.
    ''' </summary>
    WriteOnly Property FindByDeliveryClear() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDeliveryClear = " AND DeliveryClear = 0 "
                Case eBoolean.Yes
                    fsFindDeliveryClear = " AND DeliveryClear = 1 "
                Case Else
                    fsFindDeliveryClear = ""
            End Select
        End Set
    End Property

    Private fsFindOrderClear As String
    ''' <summary>
    ''' Same mapping for OrderClear.
    ''' </summary>
    WriteOnly Property FindByOrderClear() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindOrderClear = " AND OrderClear = 0 "
                Case eBoolean.Yes
                    fsFindOrderClear = " AND OrderClear = 1 "
                Case Else
                    fsFindOrderClear = ""
            End Select
        End Set
    End Property

    Private fsFindReadyToInvoice As String
    ''' <summary>
    ''' No keeps rows waiting for instruction clearance (InvoiceAfterInstClear 1, OrderInstClear 0);
    ''' Yes keeps every other combination of the two bits, so a row with InvoiceAfterInstClear 0
    ''' qualifies whatever OrderInstClear holds.
    ''' </summary>
    WriteOnly Property FindByReadyToInvoice() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindReadyToInvoice = " AND (InvoiceAfterInstClear = 1 AND OrderInstClear = 0) "
                Case eBoolean.Yes
                    ' The outer parentheses matter: without them the OR would split the whole
                    ' WHERE clause, and rows with InvoiceAfterInstClear 0 would escape every other
                    ' Find condition.
                    fsFindReadyToInvoice = " AND ((InvoiceAfterInstClear = 1 AND OrderInstClear = 1) OR (InvoiceAfterInstClear = 0)) "
                Case Else
                    fsFindReadyToInvoice = ""
            End Select
        End Set
    End Property

    Private fsFindInvoiceDone As String
    ''' <summary>
    ''' Same mapping for InvoiceDone.
    ''' </summary>
    WriteOnly Property FindByInvoiceDone() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindInvoiceDone = " AND InvoiceDone = 0 "
                Case eBoolean.Yes
                    fsFindInvoiceDone = " AND InvoiceDone = 1 "
                Case Else
                    fsFindInvoiceDone = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Shared by the three date setters; only the one set last decides the date condition, which
    ''' ends the WHERE clause.
    ''' </summary>
    Private fsFindDeliveryPeriod As String
    ''' <summary>
    ''' The stored dates; #12:00:00 AM# equals the default Date, which these setters treat as unset.
    ''' </summary>
    Private _FindByDeliveryDate As Date
    Private _FindFromDeliveryDate As Date
    Private _FindTillDeliveryDate As Date
    ''' <summary>
    ''' Sets a single-day condition and clears the stored From and Till, so a later range setter
    ''' starts without old bounds.
    ''' </summary>
    WriteOnly Property FindByDeliveryDate() As Date
        Set(ByVal Value As Date)
            _FindByDeliveryDate = Value
            ' Passing the default Date (Nothing) removes the date condition.
            If Value <> #12:00:00 AM# Then
                ' The literal is ISO 8601 (format "s", always invariant), which the server reads
                ' the same way under any date order. Example: 3 March 2024
                ' gives '2024-03-03T00:00:00'.
                fsFindDeliveryPeriod = " AND DeliveryDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindDeliveryPeriod = ""
            End If
            _FindFromDeliveryDate = #12:00:00 AM#
            _FindTillDeliveryDate = #12:00:00 AM#
        End Set
    End Property
    ''' <summary>
    ''' Builds a BETWEEN range from the stored From and Till and clears the single-day date.
    ''' </summary>
    WriteOnly Property FindFromDeliveryDate() As Date
        Set(ByVal Value As Date)
            _FindFromDeliveryDate = Value
            ' A default Date clears the date condition, though the stored Till is kept for a later
            ' call.
            If Value <> #12:00:00 AM# Then
                ' When Till is unset it becomes 12/31/2078. Example: From 1/5/2024 with no Till
                ' gives BETWEEN '2024-01-05T00:00:00' AND '2078-12-31T00:00:00'. When Till is
                ' set but earlier than From, it is moved up to From, giving a one-day range.
                If _FindTillDeliveryDate < _FindFromDeliveryDate Then
                    ' The substituted Till is stored in the field, so a second
                    ' FindFromDeliveryDate, say 6/1/2024, still runs to 12/31/2078.
                    If _FindTillDeliveryDate = #12:00:00 AM# Then _FindTillDeliveryDate = #12/31/2078# Else _FindTillDeliveryDate = _FindFromDeliveryDate
                End If
                ' Both bounds go in as day starts from .Date, so a Till of 5/1/2024 3:00 PM
                ' becomes '2024-05-01T00:00:00'.
                fsFindDeliveryPeriod = " AND DeliveryDate BETWEEN '" _
                    & _FindFromDeliveryDate.Date.ToString("s") & "' AND '" _
                    & _FindTillDeliveryDate.Date.ToString("s") & "'"
            Else
                fsFindDeliveryPeriod = ""
            End If
            _FindByDeliveryDate = #12:00:00 AM#
        End Set
    End Property
    ''' <summary>
    ''' Mirror of FindFromDeliveryDate for the upper bound; with no From set, From becomes 1/1/1920,
    ''' so Till 6/30/2024 alone gives BETWEEN '1920-01-01T00:00:00' AND '2024-06-30T00:00:00'.
    ''' </summary>
    WriteOnly Property FindTillDeliveryDate() As Date
        Set(ByVal Value As Date)
            _FindTillDeliveryDate = Value
            ' A default Date clears the date condition; the stored From is kept for a later call.
            If Value <> #12:00:00 AM# Then
                ' When From is later than Till, From is pulled back to Till. Example: From
                ' 5/10/2024, then Till 5/1/2024 gives BETWEEN '2024-05-01T00:00:00' AND
                ' '2024-05-01T00:00:00'.
                If _FindFromDeliveryDate > _FindTillDeliveryDate OrElse _FindFromDeliveryDate = #12:00:00 AM# Then
                    ' The OrElse in the test above is needed because an unset From is year 1,
                    ' earlier than any Till, and would not pass the greater-than check on its own.
                    If _FindFromDeliveryDate = #12:00:00 AM# Then _FindFromDeliveryDate = #1/1/1920# Else _FindFromDeliveryDate = _FindTillDeliveryDate
                End If
                fsFindDeliveryPeriod = " AND DeliveryDate BETWEEN '" _
                    & _FindFromDeliveryDate.Date.ToString("s") & "' AND '" _
                    & _FindTillDeliveryDate.Date.ToString("s") & "'"
            Else
                fsFindDeliveryPeriod = ""
            End If
            _FindByDeliveryDate = #12:00:00 AM#
        End Set
    End Property

    ''' <summary>
    ''' Leads the RowFilter without an AND and is never empty; DeliveryInstID &gt;0 is both the
    ''' default and what any value of 0 or below restores.
    ''' </summary>
    Private vsFilterDeliveryInstID As String = "DeliveryInstID >0 "
    ''' <summary>
    ''' Narrows the loaded rows to one delivery instruction, so 8 gives DeliveryInstID = 8, and
    ''' reapplies all View filters at once through sbrViewDeliveryOrder.
    ''' </summary>
    WriteOnly Property ViewByDeliveryInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterDeliveryInstID = "DeliveryInstID = " & Value.ToString
            Else
                vsFilterDeliveryInstID = "DeliveryInstID >0 "
            End If

            Call sbrViewDeliveryOrder()
        End Set
    End Property

    Private vsFilterOrderInstID As String
    ''' <summary>
    ''' A positive value adds an exact OrderInstID match and 0 or below removes it; like each View
    ''' setter, it refilters at once.
    ''' </summary>
    WriteOnly Property ViewByOrderInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterOrderInstID = " AND OrderInstID = " & Value.ToString
            Else
                vsFilterOrderInstID = ""
            End If
            Call sbrViewDeliveryOrder()
        End Set
    End Property
    Private vsFilterCategoryID As String
    ''' <summary>
    ''' Same for CategoryID, a column the filter can use although no grid layout shows it.
    ''' </summary>
    WriteOnly Property ViewByCategoryID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterCategoryID = " AND CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = ""
            End If
            Call sbrViewDeliveryOrder()
        End Set
    End Property
    Private vsFilterProductID As String
    ''' <summary>
    ''' Same for ProductID.
    ''' </summary>
    WriteOnly Property ViewByProductID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterProductID = " AND ProductID = " & Value.ToString
            Else
                vsFilterProductID = ""
            End If
            Call sbrViewDeliveryOrder()
        End Set
    End Property

    Private vsFilterProductNameNo As String
    ''' <summary>
    ''' A non-empty text passes through fcnLikeText and is wrapped in % on both sides, so it matches
    ''' anywhere inside ProductNameNo; an empty string removes the condition.
    ''' </summary>
    WriteOnly Property ViewByProductNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterProductNameNo = " AND ProductNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterProductNameNo = ""
            End If
            Call sbrViewDeliveryOrder()
        End Set
    End Property

    ''' <summary>
    ''' Values for SortBy; each maps to an ORDER BY list used at the next load.
    ''' </summary>
    Public Enum eSortOrder
        DeliveryID = 0
        DeliveryID_Desc = 1
        OrderID = 2
        OrderID_Desc = 3
        ItemNameNo = 4
        ItemNameNo_Desc = 5
    End Enum

    ''' <summary>
    ''' Placed verbatim after ORDER BY; the default matches _SortBy's initial value, DeliveryID.
    ''' </summary>
    Private osSortDeliveryOrder As String = " DeliveryID "
    Private _SortBy As eSortOrder
    ''' <summary>
    ''' Setting SortBy only changes the stored ORDER BY text; the rows are reordered when
    ''' LoadDeliveryOrder runs next. A value outside eSortOrder matches no Case and leaves the
    ''' previous order text in place.
    ''' </summary>
    Property SortBy() As eSortOrder
        Get
            SortBy = _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.DeliveryID
                    osSortDeliveryOrder = " DeliveryID "
                Case eSortOrder.DeliveryID_Desc
                    osSortDeliveryOrder = " DeliveryID DESC "
                Case eSortOrder.OrderID
                    osSortDeliveryOrder = " OrderID "
                Case eSortOrder.OrderID_Desc
                    osSortDeliveryOrder = " OrderID DESC "
                ' The name sorts use the query's ItemName and ItemNo columns, not the
                ' ProductNameNo column shown in the grid.
                Case eSortOrder.ItemNameNo
                    osSortDeliveryOrder = " ItemName, ItemNo "
                Case eSortOrder.ItemNameNo_Desc
                    osSortDeliveryOrder = " ItemName DESC, ItemNo DESC "
            End Select
        End Set
    End Property

    Private GridStyle As String
    Private csColumn As String
    ''' <summary>
    ''' Layout last chosen through ShowColumn.
    ''' </summary>
    Private _ShowColumn As eGridStyle
    ''' <summary>
    ''' Replaces the grid's table styles with one style of forty columns in a fixed order; the
    ''' layout only decides which get a non-zero width. Widths use Me.Width at the moment of
    ''' setting, so set ShowColumn after the control has its size and after the format properties.
    ''' </summary>
    Property ShowColumn() As eGridStyle
        Get
            ShowColumn = _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            ' Cleared first because the grid's table styles are keyed by MappingName, and a second
            ' style with the same name could not be added.
            Me.TableStyles.Clear()

            '   declare a table style
            Dim tsItemInstruction As DataGridTableStyle = New DataGridTableStyle
            With tsItemInstruction
                ' Must equal the table name passed to Fill so the grid applies this style to the
                ' loaded rows.
                .MappingName = "dtDeliveryOrder_CustomerOrder"
                .AlternatingBackColor = Color.WhiteSmoke
                ' Only the DeliveryRecord layout turns off header-click sorting; the others keep
                ' the style's default.
                If _ShowColumn = eGridStyle.DeliveryRecord_Auto Then
                    .AllowSorting = False
                End If
            End With

            ' declare deliveryID
            Dim tcDelivery_CompanyNameBranch As New DataGridTextBoxColumn
            With tcDelivery_CompanyNameBranch
                ' Every column starts at width 0, which hides it while keeping its position for
                ' TransferToVariable; the layouts below widen only the ones they show.
                .MappingName = "DeliveryID"
                .HeaderText = "DelID"
                .Width = 0
            End With

            ' declare deliveryinstID
            Dim tcDeliveryInst_DeliveryInstID As New DataGridTextBoxColumn
            With tcDeliveryInst_DeliveryInstID
                .MappingName = "DeliveryInstID"
                .HeaderText = "DelIID"
                .Width = 0
            End With


            ' declare orderinstID
            Dim tcOrderInst_OrderInstID As New DataGridTextBoxColumn
            With tcOrderInst_OrderInstID
                .MappingName = "OrderInstID"
                .HeaderText = "OrdIID"
                .Width = 0
            End With

            ' declare orderID
            Dim tcOrder_OrderID As New DataGridTextBoxColumn
            With tcOrder_OrderID
                .MappingName = "OrderID"
                .HeaderText = "OrdID"
                .Width = 0
            End With

            ' declare customerid
            Dim tcCustomer_CustomerID As New DataGridTextBoxColumn
            With tcCustomer_CustomerID
                .MappingName = "CustomerID"
                .HeaderText = "CusID"
                .Width = 0
            End With

            ' declare productid
            Dim tcProduct_ProductID As New DataGridTextBoxColumn
            With tcProduct_ProductID
                .MappingName = "ProductID"
                .HeaderText = "PrdID"
                .Width = 0
            End With

            ' declare OfferID
            Dim tcOrder_OfferID As New DataGridTextBoxColumn
            With tcOrder_OfferID
                .MappingName = "OfferID"
                .HeaderText = "OffID"
                .Width = 0
            End With

            ' declare PaymentID
            Dim tcPayment_PaymentID As New DataGridTextBoxColumn
            With tcPayment_PaymentID
                .MappingName = "PaymentID"
                .HeaderText = "PayID"
                .Width = 0
            End With

            ' declare InvoiceCusID
            Dim tcDelivery_InvoiceCusID As New DataGridTextBoxColumn
            With tcDelivery_InvoiceCusID
                .MappingName = "InvoiceCusID"
                .HeaderText = "InvCusID"
                .Width = 0
            End With

            ' declare InvoicePerID
            Dim tcDelivery_InvoicePerID As New DataGridTextBoxColumn
            With tcDelivery_InvoicePerID
                .MappingName = "InvoicePerID"
                .HeaderText = "InvPerID"
                .Width = 0
            End With

            ' declare EmployeeID
            Dim tcEmployee_EmployeeID As New DataGridTextBoxColumn
            With tcEmployee_EmployeeID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With

            ' declare OrganizationID
            Dim tcOrganization_OrganizationID As New DataGridTextBoxColumn
            With tcOrganization_OrganizationID
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width = 0
            End With

            ' declare deliveryno
            Dim tcDelivery_DeliveryNo As New DataGridTextBoxColumn
            With tcDelivery_DeliveryNo
                .MappingName = "DeliveryNo"
                .HeaderText = "DO No"
                .Width = 0
                ' ReadOnly stops editing in this column only; columns without it stay editable
                ' unless the grid itself is read-only.
                .ReadOnly = True
            End With

            ' declare DeliveryDate
            Dim tcDelivery_DeliveryDate As New DataGridTextBoxColumn
            With tcDelivery_DeliveryDate
                .MappingName = "DeliveryDate"
                .HeaderText = "DO Date"
                ' The date format is copied now; setting DateFormat later has no effect until
                ' ShowColumn is set again.
                .Format = sDateFormat
                .Width = 0
                .ReadOnly = True
            End With

            ' declare DeliveryQuantity
            Dim tcDelivery_DeliveryQuantity As New DataGridTextBoxColumn
            With tcDelivery_DeliveryQuantity
                .MappingName = "DeliveryQuantity"
                .HeaderText = "Del Qty"
                ' The quantity columns share ProductQuantityFormat.
                .Format = sProductQuantityFormat
                .Width = 0
                .ReadOnly = True
            End With

            ' declare DeliveryNote
            Dim tcDelivery_DeliveryNote As New DataGridTextBoxColumn
            With tcDelivery_DeliveryNote
                .MappingName = "DeliveryNote"
                .HeaderText = "Note"
                .Width = 0
                .ReadOnly = True
            End With

            ' declare OrderNo
            Dim tcOrder_OrderNo As New DataGridTextBoxColumn
            With tcOrder_OrderNo
                .MappingName = "OrderNo"
                .HeaderText = "Order No"
                .Width = 0
                .ReadOnly = True
            End With

            ' declare Symbol
            Dim tcProduct_Symbol As New DataGridTextBoxColumn
            With tcProduct_Symbol
                .MappingName = "Symbol"
                .HeaderText = "Sym"
                .Width = 0
            End With

            ' declare OrderPrice
            Dim tcOffer_OrderPrice As New DataGridTextBoxColumn
            With tcOffer_OrderPrice
                .MappingName = "OrderPrice"
                .HeaderText = "Price"
                .Format = sUnitPriceFormat
                .Width = 0
            End With

            ' declare OrderFee
            Dim tcOffer_OrderFee As New DataGridTextBoxColumn
            With tcOffer_OrderFee
                .MappingName = "OrderFee"
                .HeaderText = "Fee"
                .Format = sCurrencyFormat
                .Width = 0
            End With

            ' declare OrderCharge
            Dim tcOffer_OrderCharge As New DataGridTextBoxColumn
            With tcOffer_OrderCharge
                .MappingName = "OrderCharge"
                .HeaderText = "Chrg"
                .Format = sPercentFormat
                .Width = 0
            End With

            ' declare OfferTax
            Dim tcOffer_OfferTax As New DataGridTextBoxColumn
            With tcOffer_OfferTax
                .MappingName = "OfferTax"
                .HeaderText = "Tax"
                .Format = sPercentFormat
                .Width = 0
            End With

            ' declare OfferGST
            Dim tcOffer_OfferGST As New DataGridTextBoxColumn
            With tcOffer_OfferGST
                .MappingName = "OfferGST"
                .HeaderText = "GST"
                .Format = sPercentFormat
                .Width = 0
            End With

            ' declare DeliveryExtended
            Dim tcDelivery_DeliveryExtended As New DataGridTextBoxColumn
            With tcDelivery_DeliveryExtended
                .MappingName = "DeliveryExtended"
                .HeaderText = "Extended"
                .Format = sCurrencyFormat
                .Width = 0
            End With

            ' declare DeliveryDiscountSum
            Dim tcDelivery_DeliveryDiscountSum As New DataGridTextBoxColumn
            With tcDelivery_DeliveryDiscountSum
                .MappingName = "DeliveryDiscountSum"
                .HeaderText = "Gross"
                .Format = sCurrencyFormat
                .Width = 0
            End With

            ' declare OrderQuantity
            Dim tcOrder_OrderQuantity As New DataGridTextBoxColumn
            With tcOrder_OrderQuantity
                .MappingName = "OrderQuantity"
                .HeaderText = "Ord Qty"
                .Format = sProductQuantityFormat
                .Width = 0
            End With

            ' declare ClearQuantity
            Dim tcDelivery_ClearQuantity As New DataGridTextBoxColumn
            With tcDelivery_ClearQuantity
                .MappingName = "ClearQuantity"
                .HeaderText = "Clr Qty"
                .Format = sProductQuantityFormat
                .Width = 0
            End With

            ' declare UnitSign
            Dim tcOrganization_UnitSign As New DataGridTextBoxColumn
            With tcOrganization_UnitSign
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
                .ReadOnly = True
            End With

            ' declare OrderBalance
            Dim tcDelivery_OrderBalance As New DataGridTextBoxColumn
            With tcDelivery_OrderBalance
                .MappingName = "OrderBalance"
                .HeaderText = "Ord Bal"
                .Format = sProductQuantityFormat
                .Width = 0
            End With

            ' declare ProductTolerance
            Dim tcProduct_ProductTolerance As New DataGridTextBoxColumn
            With tcProduct_ProductTolerance
                .MappingName = "ProductTolerance"
                .HeaderText = "Tol"
                .Format = sPercentFormat
                .Width = 0
            End With

            ' declare Company
            Dim tcCompany_CompanyNameBranch As New DataGridTextBoxColumn
            With tcCompany_CompanyNameBranch
                .MappingName = "CompanyNameBranch"
                .HeaderText = "Company"
                .Width = 0
            End With

            ' declare ProductNameNo
            Dim tcProduct_Product As New DataGridTextBoxColumn
            With tcProduct_Product
                .MappingName = "ProductNameNo"
                .HeaderText = "Product"
                .Width = 0
                .ReadOnly = True
            End With

            ' declare PaymentMode
            Dim tcPayment_PaymentMode As New DataGridTextBoxColumn
            With tcPayment_PaymentMode
                .MappingName = "PaymentMode"
                .HeaderText = "Payment Mode"
                .Width = 0
            End With

            ' declare PaymentTerm
            Dim tcDelivery_PaymentTerm As New DataGridTextBoxColumn
            With tcDelivery_PaymentTerm
                .MappingName = "PaymentTerm"
                .HeaderText = "Term"
                .Width = 0
            End With

            ' declare InvoiceAttention
            Dim tcDelivery_InvoiceAttention As New DataGridTextBoxColumn
            With tcDelivery_InvoiceAttention
                .MappingName = "InvoiceAttention"
                .HeaderText = "Invoice Attention"
                .Width = 0
            End With

            ' declare InvoiceTo
            Dim tcDelivery_InvoiceTo As New DataGridTextBoxColumn
            With tcDelivery_InvoiceTo
                .MappingName = "InvoiceTo"
                .HeaderText = "Invoice To"
                .Width = 0
            End With

            ' declare InvoiceAddress
            Dim tcDelivery_InvoiceAddress As New DataGridTextBoxColumn
            With tcDelivery_InvoiceAddress
                .MappingName = "InvoiceAddress"
                .HeaderText = "Invoice Address"
                .Width = 0
            End With

            ' declare ShipFromStock
            Dim tcDelivery_ShipFromStock As New DataGridBoolColumn
            With tcDelivery_ShipFromStock
                .MappingName = "ShipFromStock"
                .HeaderText = "SFS"
                .Width = 0
                .ReadOnly = True
            End With


            ' declare OrderClear
            Dim tcOrder_OrderClear As New DataGridBoolColumn
            With tcOrder_OrderClear
                .MappingName = "OrderClear"
                .HeaderText = "Ord Clr"
                .Width = 0
                .ReadOnly = True
            End With
            ' declare DeliveryClear
            Dim tcDelivery_DeliveryClear As New DataGridBoolColumn
            With tcDelivery_DeliveryClear
                .MappingName = "DeliveryClear"
                .HeaderText = "Del Clr"
                .Width = 0
                ' AllowNull False limits the check box to true and false, without the null third
                ' state; this column is not marked ReadOnly.
                .AllowNull = False
            End With

            ' declare InvoiceDone
            Dim tcDelivery_InvoiceDone As New DataGridBoolColumn
            With tcDelivery_InvoiceDone
                .MappingName = "InvoiceDone"
                .HeaderText = "Inv'd"
                .Width = 0
            End With

            ' declare InvoiceAfterInstClear
            Dim tcDelivery_InvoiceBeforeInstClear As New DataGridBoolColumn
            ' Bound to InvoiceAfterInstClear whatever the variable name says.
            With tcDelivery_InvoiceBeforeInstClear
                .MappingName = "InvoiceAfterInstClear"
                .HeaderText = "IACOC"
                .Width = 0
            End With

            ' declare OrderInstClear
            Dim tcOrderInst_OrderInstClear As New DataGridBoolColumn
            With tcOrderInst_OrderInstClear
                .MappingName = "OrderInstClear"
                .HeaderText = "CO Clr"
                .Width = 0
            End With

            ' declare IntangibleItem
            Dim tcProduct_IntangibleItem As New DataGridBoolColumn
            With tcProduct_IntangibleItem
                .MappingName = "IntangibleItem"
                .HeaderText = "Intang"
                .Width = 0
            End With

            With _ShowColumn
                ' tcs is the style's own column collection, so adding to it fills
                ' tsItemInstruction directly.
                Dim tcs As GridColumnStylesCollection = tsItemInstruction.GridColumnStyles
                ' In each layout the fixed widths add up to the subtracted constant and the
                ' percentages to 100, so the visible columns fill the width minus the row header;
                ' when Me.Width is smaller than that total, the computed widths come out negative.
                Select Case _ShowColumn
                    ' 160 is the four 40-pixel check columns; product, delivered quantity, balance
                    ' and unit share the rest at 55, 15, 15 and 15 percent. Example: Width 800
                    ' leaves 800 - 57 - 160 = 583, giving the product 583 × 0.55 = 320.65, stored
                    ' as 321, and 87 for each 15 percent column.
                    Case eGridStyle.DeliveryOrder_Auto

                        ' declare Product
                        tcProduct_Product.Width = (Me.Width - iRowHeaderWidth - 160) * 0.55
                        ' declare DeliveryQuantity
                        With tcDelivery_DeliveryQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 160) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare OrderBalance
                        With tcDelivery_OrderBalance
                            .Width = (Me.Width - iRowHeaderWidth - 160) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare UnitSign
                        tcOrganization_UnitSign.Width = (Me.Width - iRowHeaderWidth - 160) * 0.15
                        ' declare ShipFromStock
                        With tcDelivery_ShipFromStock
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare OrderClear
                        With tcOrder_OrderClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare DeliveryClear
                        With tcDelivery_DeliveryClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare InvoiceDone
                        With tcDelivery_InvoiceDone
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With

                    ' 370 is the fixed widths here, 90 + 70 + 90 for order number, date and
                    ' delivery number plus three 40-pixel check columns; the rest goes 50, 20, 10
                    ' and 20 percent to product, quantity, unit and note.
                    Case eGridStyle.DeliveryClearance_Auto

                        ' declare Product
                        tcProduct_Product.Width = (Me.Width - iRowHeaderWidth - 370) * 0.5
                        ' declare OrderNo
                        tcOrder_OrderNo.Width = 90
                        ' declare DeliveryDate
                        tcDelivery_DeliveryDate.Width = 70
                        ' declare DeliveryNo
                        tcDelivery_DeliveryNo.Width = 90
                        ' declare DeliveryQuantity
                        With tcDelivery_DeliveryQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 370) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare UnitSign
                        tcOrganization_UnitSign.Width = (Me.Width - iRowHeaderWidth - 370) * 0.1
                        ' declare ShipFromStock
                        With tcDelivery_ShipFromStock
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare OrderClear
                        With tcOrder_OrderClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare DeliveryClear
                        With tcDelivery_DeliveryClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare DeliveryNote
                        tcDelivery_DeliveryNote.Width = (Me.Width - iRowHeaderWidth - 370) * 0.2

                    ' 190 = delivery number 70 + symbol 40 + two check columns of 40. Example:
                    ' Width 700 leaves 453, so the product's 50 percent is 226.5, stored as 226 by
                    ' VB's round-half-to-even, quantity gets 91, unit 45 and discount sum 91.
                    Case eGridStyle.CustomerInvoice_Auto

                        ' declare DeliveryNo
                        tcDelivery_DeliveryNo.Width = 70
                        ' declare Product
                        tcProduct_Product.Width = (Me.Width - iRowHeaderWidth - 190) * 0.5
                        ' declare DeliveryQuantity
                        With tcDelivery_DeliveryQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 190) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare UnitSign
                        tcOrganization_UnitSign.Width = (Me.Width - iRowHeaderWidth - 190) * 0.1
                        ' declare Symbol
                        With tcProduct_Symbol
                            .Width = 40
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare DeliveryDiscountSum
                        With tcDelivery_DeliveryDiscountSum
                            .Width = (Me.Width - iRowHeaderWidth - 190) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare OrderClear
                        With tcOrder_OrderClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare DeliveryClear
                        With tcDelivery_DeliveryClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With

                    ' 390 = date 70 + delivery number 70 + order number 90 + four check columns of
                    ' 40; product 50, quantity 20, balance 20 and unit 10 percent share the rest.
                    Case eGridStyle.DeliveryOrderQuery_Auto

                        ' declare Product
                        tcProduct_Product.Width = (Me.Width - iRowHeaderWidth - 390) * 0.5
                        ' declare DeliveryDate
                        tcDelivery_DeliveryDate.Width = 70
                        ' declare DeliveryNo
                        tcDelivery_DeliveryNo.Width = 70
                        ' declare DeliveryQuantity
                        With tcDelivery_DeliveryQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 390) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare OrderNo
                        tcOrder_OrderNo.Width = 90
                        ' declare OrderBalance
                        With tcDelivery_OrderBalance
                            .Width = (Me.Width - iRowHeaderWidth - 390) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare UnitSign
                        tcOrganization_UnitSign.Width = (Me.Width - iRowHeaderWidth - 390) * 0.1
                        ' declare ShipFromStock
                        With tcDelivery_ShipFromStock
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare OrderClear
                        With tcOrder_OrderClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare DeliveryClear
                        With tcDelivery_DeliveryClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        ' declare InvoiceDone
                        With tcDelivery_InvoiceDone
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                    ' 240 = delivery number 90 + date 70 + two check columns of 40; quantity and
                    ' unit split the rest 60 to 40, and the product column stays hidden.
                    Case eGridStyle.DeliveryRecord_Auto
                        ' declare DeliveryNo
                        tcDelivery_DeliveryNo.Width = 90
                        ' declare DeliveryDate
                        tcDelivery_DeliveryDate.Width = 70
                        ' declare DeliveryQuantity
                        With tcDelivery_DeliveryQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 240) * 0.6
                            .Alignment = HorizontalAlignment.Right
                        End With
                        ' declare UnitSign
                        tcOrganization_UnitSign.Width = (Me.Width - iRowHeaderWidth - 240) * 0.4
                        ' declare ShipFromStock
                        With tcDelivery_ShipFromStock
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With

                        ' declare InvoiceDone
                        With tcDelivery_InvoiceDone
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                End Select

                With tcs
                    ' This order is the column numbering TransferToVariable reads; the first entry
                    ' maps DeliveryID whatever its variable name says.
                    .Add(tcDelivery_CompanyNameBranch)
                    .Add(tcDeliveryInst_DeliveryInstID)
                    .Add(tcOrder_OrderID)
                    .Add(tcOrderInst_OrderInstID)
                    .Add(tcCustomer_CustomerID)
                    .Add(tcProduct_ProductID)
                    .Add(tcOrder_OfferID)
                    .Add(tcPayment_PaymentID)
                    .Add(tcEmployee_EmployeeID)
                    .Add(tcOrganization_OrganizationID)
                    ' Position 10; CompanyNameBranch keeps width 0 in every layout but is still
                    ' read into psCompanyNameBranch.
                    .Add(tcCompany_CompanyNameBranch)
                    .Add(tcOrder_OrderNo)
                    .Add(tcDelivery_DeliveryNo)
                    .Add(tcDelivery_DeliveryDate)
                    .Add(tcProduct_Product)
                    .Add(tcOrder_OrderQuantity)
                    .Add(tcDelivery_DeliveryQuantity)
                    .Add(tcDelivery_OrderBalance)
                    .Add(tcDelivery_ClearQuantity)
                    .Add(tcProduct_ProductTolerance)
                    .Add(tcOrganization_UnitSign)
                    .Add(tcProduct_Symbol)
                    .Add(tcDelivery_DeliveryExtended)
                    .Add(tcDelivery_DeliveryDiscountSum)
                    .Add(tcOffer_OfferTax)
                    .Add(tcOffer_OfferGST)
                    .Add(tcDelivery_DeliveryNote)
                    .Add(tcPayment_PaymentMode)
                    .Add(tcDelivery_PaymentTerm)
                    ' InvoicePerID sits at 29, between PaymentTerm and the invoice attention,
                    ' matching the direct read in TransferToVariable.
                    .Add(tcDelivery_InvoicePerID)
                    .Add(tcDelivery_InvoiceAttention)
                    .Add(tcDelivery_InvoiceTo)
                    .Add(tcDelivery_InvoiceAddress)

                    ' The seven flag columns occupy positions 33 to 39.
                    .Add(tcDelivery_ShipFromStock)
                    .Add(tcOrder_OrderClear)
                    .Add(tcDelivery_DeliveryClear)
                    .Add(tcDelivery_InvoiceDone)
                    .Add(tcDelivery_InvoiceBeforeInstClear)
                    .Add(tcOrderInst_OrderInstClear)
                    .Add(tcProduct_IntangibleItem)

                End With
            End With

            ' The finished style is added last, with all columns in place, and takes effect
            ' whenever the table dtDeliveryOrder_CustomerOrder is bound.
            Me.TableStyles.Add(tsItemInstruction)

        End Set
    End Property


End Class
