Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of customer invoice lines (view vCustomerInvoice_Delivery, one row per invoiced delivery line).
''' Find* and SortBy shape the query of the next LoadCustomerInvoice; ViewBy* narrow the rows already loaded at once.
''' </summary>
Public Class CustomerInvoiceGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " InvoiceID > 0 "
        osSortCustomerInvoice = " InvoiceInstID, InvoiceID "
        vsFilterInvoiceInstID = ""
        vsFilterDeliveryInstID = ""
        vsFilterOrderInstID = ""
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadCustomerInvoice()
        _NotLoadDataSet = False
        sbrFillCustomerInvoiceGrid()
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
    Private dvCustomerInvoice As New DataView
    Private dsCustomerInvoice As New DataSet
    Private sProductQuantityFormat As String = "n0"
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
    ''' The same set every time; each load clears and refills its table dtCustomerInvoice_Delivery.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsCustomerInvoice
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
    Public piInvoiceID As Integer
    Public piDeliveryID As Integer
    Public piDeliveryInstID As Integer
    Public psOrderNo As String
    Public psCompanyNameBranch As String
    Private _psProductNameNo As String
    Public pcOfferTax As Decimal
    Public pcOfferGST As Decimal
    Public pmInvoiceExtended As Decimal
    Public pmInvoiceDiscountSum As Decimal
    Public ptInvoiceNote As String

    ''' <summary>
    ''' A property (not a field) because forms also read it with empty parentheses.
    ''' </summary>
    Public ReadOnly Property psProductNameNo() As String
        Get
            Return _psProductNameNo
        End Get
    End Property

    Private htFindParameter As New Hashtable

    Private Sub sbrFillCustomerInvoiceGrid()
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
            ' fsFindKey (InvoiceID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vCustomerInvoice_Delivery WHERE " & _
                fsFindKey & fsFindInvoiceInstID & fsFindCustomerID & fsFindFieldID & fsFindORGANIZATION_ID & _
                fsFindPaymentID & fsFindCollectionDone & fsFindInvoiceDatePeriod & fsFindCollectionDatePeriod & _
                " ORDER BY " & osSortCustomerInvoice

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsCustomerInvoice.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsCustomerInvoice, "dtCustomerInvoice_Delivery")
            iRowCount = dsCustomerInvoice.Tables("dtCustomerInvoice_Delivery").Rows.Count

            dvCustomerInvoice = New DataView(dsCustomerInvoice.Tables("dtCustomerInvoice_Delivery"))
            dvCustomerInvoice.RowFilter = fcnRowFilter()
            dvCustomerInvoice.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvCustomerInvoice
            sbrNoFocusWhenEmpty(Me, dvCustomerInvoice)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvCustomerInvoice.Count Then
            Dim rv As DataRowView = dvCustomerInvoice(iRowIndex)
            If IsDBNull(rv("InvoiceID")) Then piInvoiceID = 0 Else piInvoiceID = CInt(rv("InvoiceID"))
            If IsDBNull(rv("DeliveryID")) Then piDeliveryID = 0 Else piDeliveryID = CInt(rv("DeliveryID"))
            If IsDBNull(rv("DeliveryInstID")) Then piDeliveryInstID = 0 Else piDeliveryInstID = CInt(rv("DeliveryInstID"))
            If IsDBNull(rv("OrderNo")) Then psOrderNo = "" Else psOrderNo = CStr(rv("OrderNo"))
            If IsDBNull(rv("CompanyNameBranch")) Then psCompanyNameBranch = "" Else psCompanyNameBranch = CStr(rv("CompanyNameBranch"))
            If IsDBNull(rv("ProductNameNo")) Then _psProductNameNo = "" Else _psProductNameNo = CStr(rv("ProductNameNo"))
            If IsDBNull(rv("OfferTax")) Then pcOfferTax = 0 Else pcOfferTax = CDec(rv("OfferTax"))
            If IsDBNull(rv("OfferGST")) Then pcOfferGST = 0 Else pcOfferGST = CDec(rv("OfferGST"))
            If IsDBNull(rv("InvoiceExtended")) Then pmInvoiceExtended = 0 Else pmInvoiceExtended = CDec(rv("InvoiceExtended"))
            If IsDBNull(rv("InvoiceDiscountSum")) Then pmInvoiceDiscountSum = 0 Else pmInvoiceDiscountSum = CDec(rv("InvoiceDiscountSum"))
            If IsDBNull(rv("InvoiceNote")) Then ptInvoiceNote = "" Else ptInvoiceNote = CStr(rv("InvoiceNote"))
        Else
            piInvoiceID = 0
            piDeliveryID = 0
            piDeliveryInstID = 0
            psOrderNo = ""
            psCompanyNameBranch = ""
            _psProductNameNo = ""
            pcOfferTax = 0
            pcOfferGST = 0
            pmInvoiceExtended = 0
            pmInvoiceDiscountSum = 0
            ptInvoiceNote = ""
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
        Done = 1
        No = 2
        UnDone = 2
    End Enum

    Private fsFindKey, fsFindInvoiceInstID, fsFindCustomerID, fsFindFieldID, fsFindORGANIZATION_ID As String
    Private fsFindPaymentID, fsFindCollectionDone, fsFindInvoiceDatePeriod, fsFindCollectionDatePeriod As String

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

    Public WriteOnly Property FindByInvoiceInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindInvoiceInstID = fcnFindID("InvoiceInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            fsFindCustomerID = fcnFindID("CustomerID", Value)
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

    Public WriteOnly Property FindByCollectionDone() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindCollectionDone = fcnFindBoolean("CollectionDone", Value)
        End Set
    End Property

    Private yFromInvoiceDate As Date = #1/1/1920#
    Private yTillInvoiceDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (InvoiceDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromInvoiceDate() As Date
        Set(ByVal Value As Date)
            yFromInvoiceDate = Value.Date
            sbrPeriodInvoiceDate()
        End Set
    End Property

    Public WriteOnly Property FindTillInvoiceDate() As Date
        Set(ByVal Value As Date)
            yTillInvoiceDate = Value.Date
            sbrPeriodInvoiceDate()
        End Set
    End Property

    Private Sub sbrPeriodInvoiceDate()
        fsFindInvoiceDatePeriod = " AND InvoiceDate >= @InvoiceDateFrom AND InvoiceDate < @InvoiceDateTillNext "
        htFindParameter("@InvoiceDateFrom") = yFromInvoiceDate
        htFindParameter("@InvoiceDateTillNext") = yTillInvoiceDate.AddDays(1)
    End Sub

    Private yFromCollectionDate As Date = #1/1/1920#
    Private yTillCollectionDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (CollectionDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromCollectionDate() As Date
        Set(ByVal Value As Date)
            yFromCollectionDate = Value.Date
            sbrPeriodCollectionDate()
        End Set
    End Property

    Public WriteOnly Property FindTillCollectionDate() As Date
        Set(ByVal Value As Date)
            yTillCollectionDate = Value.Date
            sbrPeriodCollectionDate()
        End Set
    End Property

    Private Sub sbrPeriodCollectionDate()
        fsFindCollectionDatePeriod = " AND CollectionDate >= @CollectionDateFrom AND CollectionDate < @CollectionDateTillNext "
        htFindParameter("@CollectionDateFrom") = yFromCollectionDate
        htFindParameter("@CollectionDateTillNext") = yTillCollectionDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterInvoiceInstID, vsFilterDeliveryInstID, vsFilterOrderInstID As String

    Private Function fcnRowFilter() As String
        Return "InvoiceID > 0" & vsFilterInvoiceInstID & vsFilterDeliveryInstID & vsFilterOrderInstID
    End Function

    Private Sub sbrViewCustomerInvoice()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvCustomerInvoice.RowFilter = fcnRowFilter()
        dvCustomerInvoice.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvCustomerInvoice
        sbrNoFocusWhenEmpty(Me, dvCustomerInvoice)
    End Sub

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByInvoiceInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterInvoiceInstID = " AND InvoiceInstID = " & Value.ToString Else vsFilterInvoiceInstID = ""
            sbrViewCustomerInvoice()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByDeliveryInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterDeliveryInstID = " AND DeliveryInstID = " & Value.ToString Else vsFilterDeliveryInstID = ""
            sbrViewCustomerInvoice()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByOrderInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterOrderInstID = " AND OrderInstID = " & Value.ToString Else vsFilterOrderInstID = ""
            sbrViewCustomerInvoice()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        InvoiceInstID = 0
        InvoiceDate = 1
    End Enum

    Private osSortCustomerInvoice As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadCustomerInvoice.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.InvoiceInstID
                    osSortCustomerInvoice = " InvoiceInstID, InvoiceID "
                Case eSortOrder.InvoiceDate
                    osSortCustomerInvoice = " InvoiceDate, InvoiceNo, InvoiceID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' InvoiceInstruction_NORMAL: the lines of one invoice (customer invoice editor). Numeric: the invoice query list.
    ''' </summary>
    Public Enum eGridStyle As Integer
        InvoiceInstruction_NORMAL = 0
        Available_To_Collect = 0
        ALL_0_English = 0
        Numeric = 1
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
            ts.MappingName = "dtCustomerInvoice_Delivery"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colInvoiceNo As DataGridTextBoxColumn = fcnColumn("InvoiceNo", "Invoice No", "")
            Dim colInvoiceDate As DataGridTextBoxColumn = fcnColumn("InvoiceDate", "Inv Date", sDateFormat)
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Customer", "")
            Dim colOrderNo As DataGridTextBoxColumn = fcnColumn("OrderNo", "Order No", "")
            Dim colDeliveryNo As DataGridTextBoxColumn = fcnColumn("DeliveryNo", "DO No", "")
            Dim colProductNameNo As DataGridTextBoxColumn = fcnColumn("ProductNameNo", "Product", "")
            Dim colDeliveryQuantity As DataGridTextBoxColumn = fcnColumn("DeliveryQuantity", "Qty", sProductQuantityFormat)
            colDeliveryQuantity.Alignment = HorizontalAlignment.Right
            Dim colUnitSign As DataGridTextBoxColumn = fcnColumn("UnitSign", "Unit", "")
            Dim colOfferTax As DataGridTextBoxColumn = fcnColumn("OfferTax", "Tax", sPercentFormat)
            colOfferTax.Alignment = HorizontalAlignment.Right
            Dim colOfferGST As DataGridTextBoxColumn = fcnColumn("OfferGST", "VAT", sPercentFormat)
            colOfferGST.Alignment = HorizontalAlignment.Right
            Dim colInvoiceExtended As DataGridTextBoxColumn = fcnColumn("InvoiceExtended", "Extended", sCurrencyFormat)
            colInvoiceExtended.Alignment = HorizontalAlignment.Right
            Dim colInvoiceDiscountSum As DataGridTextBoxColumn = fcnColumn("InvoiceDiscountSum", "Gross", sCurrencyFormat)
            colInvoiceDiscountSum.Alignment = HorizontalAlignment.Right
            Dim colCollectionDate As DataGridTextBoxColumn = fcnColumn("CollectionDate", "Coll Date", sDateFormat)
            Dim colInvoiceNote As DataGridTextBoxColumn = fcnColumn("InvoiceNote", "Note", "")
            Dim colCollectionDone As New DataGridBoolColumn
            colCollectionDone.MappingName = "CollectionDone" : colCollectionDone.HeaderText = "Done" : colCollectionDone.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.InvoiceInstruction_NORMAL
                    colOrderNo.Width = 70
                    colDeliveryNo.Width = 70
                    colProductNameNo.Width = CInt((iW - 140) * 0.45)
                    colDeliveryQuantity.Width = CInt((iW - 140) * 0.2)
                    colUnitSign.Width = CInt((iW - 140) * 0.1)
                    colInvoiceExtended.Width = CInt((iW - 140) * 0.25)
                Case eGridStyle.Numeric
                    colInvoiceNo.Width = 70
                    colInvoiceDate.Width = 70
                    colCompanyNameBranch.Width = CInt((iW - 140) * 0.3)
                    colProductNameNo.Width = CInt((iW - 140) * 0.3)
                    colDeliveryQuantity.Width = CInt((iW - 140) * 0.15)
                    colInvoiceDiscountSum.Width = CInt((iW - 140) * 0.25)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colInvoiceNo, colInvoiceDate, colCompanyNameBranch, colOrderNo, colDeliveryNo, colProductNameNo, _
                colDeliveryQuantity, colUnitSign, colOfferTax, colOfferGST, colInvoiceExtended, colInvoiceDiscountSum, _
                colCollectionDate, colInvoiceNote, colCollectionDone})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
