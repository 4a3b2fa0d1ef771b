Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of customer invoices with their amount, received and balance (view
''' vCustomerInvoiceInstruction_Collection). Find* and SortBy shape the query of the next LoadInvoiceCollection.
''' </summary>
Public Class InvoiceCollectionGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " InvoiceInstID > 0 "
        osSortInvoiceCollection = " InvoiceNo, InvoiceInstID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadInvoiceCollection()
        _NotLoadDataSet = False
        sbrFillInvoiceCollectionGrid()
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
    Private dvInvoiceCollection As New DataView
    Private dsInvoiceCollection As New DataSet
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
    ''' The same set every time; each load clears and refills its table dtCustomerInvoice_Collection.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsInvoiceCollection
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
    Public piInvoiceInstID As Integer
    Public psInvoiceNo As String
    Public pmInvoiceInstAmount As Decimal
    Public pmInvoiceInstReceived As Decimal
    Public pmInvoiceInstBalance As Decimal
    Public pyCollectionDate As Date

    Private htFindParameter As New Hashtable

    Private Sub sbrFillInvoiceCollectionGrid()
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
            ' fsFindKey (InvoiceInstID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vCustomerInvoiceInstruction_Collection WHERE " & _
                fsFindKey & fsFindCustomerID & fsFindORGANIZATION_ID & fsFindCollectionDone & fsFindInvoiceDatePeriod & _
                fsFindCollectionDatePeriod & _
                " ORDER BY " & osSortInvoiceCollection

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsInvoiceCollection.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsInvoiceCollection, "dtCustomerInvoice_Collection")
            iRowCount = dsInvoiceCollection.Tables("dtCustomerInvoice_Collection").Rows.Count

            dvInvoiceCollection = New DataView(dsInvoiceCollection.Tables("dtCustomerInvoice_Collection"))
            dvInvoiceCollection.RowFilter = fcnRowFilter()
            dvInvoiceCollection.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvInvoiceCollection
            sbrNoFocusWhenEmpty(Me, dvInvoiceCollection)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvInvoiceCollection.Count Then
            Dim rv As DataRowView = dvInvoiceCollection(iRowIndex)
            If IsDBNull(rv("InvoiceInstID")) Then piInvoiceInstID = 0 Else piInvoiceInstID = CInt(rv("InvoiceInstID"))
            If IsDBNull(rv("InvoiceNo")) Then psInvoiceNo = "" Else psInvoiceNo = CStr(rv("InvoiceNo"))
            If IsDBNull(rv("InvoiceInstAmount")) Then pmInvoiceInstAmount = 0 Else pmInvoiceInstAmount = CDec(rv("InvoiceInstAmount"))
            If IsDBNull(rv("InvoiceInstReceived")) Then pmInvoiceInstReceived = 0 Else pmInvoiceInstReceived = CDec(rv("InvoiceInstReceived"))
            If IsDBNull(rv("InvoiceInstBalance")) Then pmInvoiceInstBalance = 0 Else pmInvoiceInstBalance = CDec(rv("InvoiceInstBalance"))
            If IsDBNull(rv("CollectionDate")) Then pyCollectionDate = Today Else pyCollectionDate = CDate(rv("CollectionDate"))
        Else
            piInvoiceInstID = 0
            psInvoiceNo = ""
            pmInvoiceInstAmount = 0
            pmInvoiceInstReceived = 0
            pmInvoiceInstBalance = 0
            pyCollectionDate = Today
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
        Show = 1
        No = 2
        Hide = 2
    End Enum

    Private fsFindKey, fsFindCustomerID, fsFindORGANIZATION_ID, fsFindCollectionDone, fsFindInvoiceDatePeriod As String
    Private fsFindCollectionDatePeriod As String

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

    Public WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            fsFindCustomerID = fcnFindID("CustomerID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindORGANIZATION_ID = fcnFindShortID("OrganizationID", Value)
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

    Private Function fcnRowFilter() As String
        Return "InvoiceInstID > 0"
    End Function

    Private Sub sbrViewInvoiceCollection()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvInvoiceCollection.RowFilter = fcnRowFilter()
        dvInvoiceCollection.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvInvoiceCollection
        sbrNoFocusWhenEmpty(Me, dvInvoiceCollection)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        InvoiceNo = 0
    End Enum

    Private osSortInvoiceCollection As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadInvoiceCollection.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.InvoiceNo
                    osSortInvoiceCollection = " InvoiceNo, InvoiceInstID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' LastReceived: invoice, dates, customer, amount, received and balance.
    ''' </summary>
    Public Enum eGridStyle As Integer
        LastReceived = 0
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
            ts.MappingName = "dtCustomerInvoice_Collection"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colInvoiceNo As DataGridTextBoxColumn = fcnColumn("InvoiceNo", "Invoice No", "")
            Dim colInvoiceDate As DataGridTextBoxColumn = fcnColumn("InvoiceDate", "Inv Date", sDateFormat)
            Dim colCollectionDate As DataGridTextBoxColumn = fcnColumn("CollectionDate", "Due Date", sDateFormat)
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Customer", "")
            Dim colInvoiceInstAmount As DataGridTextBoxColumn = fcnColumn("InvoiceInstAmount", "Amount", sCurrencyFormat)
            colInvoiceInstAmount.Alignment = HorizontalAlignment.Right
            Dim colInvoiceInstReceived As DataGridTextBoxColumn = fcnColumn("InvoiceInstReceived", "Received", sCurrencyFormat)
            colInvoiceInstReceived.Alignment = HorizontalAlignment.Right
            Dim colInvoiceInstBalance As DataGridTextBoxColumn = fcnColumn("InvoiceInstBalance", "Balance", sCurrencyFormat)
            colInvoiceInstBalance.Alignment = HorizontalAlignment.Right

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.LastReceived
                    colInvoiceNo.Width = 80
                    colInvoiceDate.Width = 70
                    colCollectionDate.Width = 70
                    colCompanyNameBranch.Width = CInt((iW - 220) * 0.4)
                    colInvoiceInstAmount.Width = CInt((iW - 220) * 0.2)
                    colInvoiceInstReceived.Width = CInt((iW - 220) * 0.2)
                    colInvoiceInstBalance.Width = CInt((iW - 220) * 0.2)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colInvoiceNo, colInvoiceDate, colCollectionDate, colCompanyNameBranch, colInvoiceInstAmount, colInvoiceInstReceived, _
                colInvoiceInstBalance})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
