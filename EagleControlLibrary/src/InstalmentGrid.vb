Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of instalments with their paying and receiving transactions (view vInstalment_Transact).
''' Find* and SortBy shape the query of the next LoadInstalment.
''' </summary>
Public Class InstalmentGrid

    ''' <summary>
    ''' The constructor seeds the two query parts every load needs: the always-true key term that
    ''' the WHERE clause opens with, and the default ORDER BY, which matches SortBy = NoSort.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " InstalmentID > 0 "
        osSortInstalment = " InstalmentID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadInstalment()
        ' sbrFillInstalmentGrid catches every exception itself, so control always reaches the
        ' reset below and the flag cannot stay False after a failed fill.
        _NotLoadDataSet = False
        sbrFillInstalmentGrid()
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

    ''' <summary>
    ''' iRowCount is set only by the fill. iRowIndex is the grid's CurrentRowIndex as last read by
    ''' TransferToVariable, so it goes stale until that is called again.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    ''' <summary>
    ''' These are read only when a load builds the connection string, so a change takes effect at
    ''' the next LoadInstalment.
    ''' </summary>
    Private _ServerName, _Database, _UserID, _Password As String
    Private _NotLoadDataSet As Boolean = True
    Private sEagleControlString As String
    ''' <summary>
    ''' A new DataView replaces this one on every load. The grid is bound to whichever instance is
    ''' current, and TransferToVariable indexes into that same instance.
    ''' </summary>
    Private dvInstalment As New DataView
    Private dsInstalment As New DataSet
    ''' <summary>
    ''' These defaults match what the format setters fall back to for an empty value. The strings go
    ''' straight into DataGridTextBoxColumn.Format.
    ''' </summary>
    Private sCurrencyFormat As String = "n2"
    Private sExchangeRateFormat As String = "n6"
    ''' <summary>
    ''' An empty string leaves the date columns at the grid's default formatting.
    ''' </summary>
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
    ''' The same set every time; each load clears and refills its table dtInstalment_Transact.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsInstalment
        End Get
    End Property

    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            ' The "(local)" default applies only when the setter runs with an empty value. A
            ' ServerName never set stays Nothing and adds nothing after "Server=" in the
            ' connection string.
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' The same rule as ServerName applies: a Database never set stays Nothing rather than
            ' "Eagle1".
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
            ' Nothing also takes the default here, since VB compares Nothing equal to "".
            If Value = "" Then sCurrencyFormat = "n2" Else sCurrencyFormat = Value
        End Set
    End Property

    Public WriteOnly Property ExchangeRateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sExchangeRateFormat = "n6" Else sExchangeRateFormat = Value
        End Set
    End Property

    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            ' Nothing is stored as an empty string, so the column Format never receives Nothing.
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
    Public piInstalmentID As Integer
    Public piFromTransactID As Integer
    Public piToTransactID As Integer
    Public piFromAccountID As Short
    Public piToAccountID As Short
    Public piFromCurrencyID As Short
    Public piToCurrencyID As Short
    Public piOrderInstID As Integer
    Public piPurchaseInstID As Integer
    Public psFromSymbol As String
    Public psToSymbol As String
    Public psFromTransactNo As String
    Public psToTransactNo As String
    ''' <summary>
    ''' The date fields fall back to Today rather than Date.MinValue, both for a null column and
    ''' when there is no current row.
    ''' </summary>
    Public pyFromTransactDate As Date
    Public pyToTransactDate As Date
    Public ptFromTransactNote As String
    Public ptToTransactNote As String
    Public pmTransactDebit As Decimal
    Public pmTransactCredit As Decimal
    Public psInvoiceNo As String
    Public psBillNo As String

    ''' <summary>
    ''' This holds the named SQL parameters of the Find terms, keyed by "@" plus the column or bound
    ''' name. An entry lives across loads until its term is dropped or changed, and every entry is
    ''' added to each load's command.
    ''' </summary>
    Private htFindParameter As New Hashtable

    Private Sub sbrFillInstalmentGrid()
        ' The connection string is rebuilt on every load from the current field values.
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

        ' Find fields never set are Nothing, and VB's & turns Nothing into "", so an unset filter
        ' adds no text. For example, with only FindByOrderInstID = 57 the query becomes "SELECT *
        ' FROM vInstalment_Transact WHERE  InstalmentID > 0  AND OrderInstID = @OrderInstID  ORDER
        ' BY  InstalmentID ".
        Try
            ' fsFindKey (InstalmentID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vInstalment_Transact WHERE " & _
                fsFindKey & fsFindPurchaseInstID & fsFindBillInstID & fsFindBuyInstID & fsFindOrderInstID & _
                fsFindInvoiceInstID & fsFindSaleInstID & fsFindTransactDatePeriod & _
                " ORDER BY " & osSortInstalment

            cmd = New SqlCommand(sSelectSQL, scn)
            ' Parameters bind by name, so the Hashtable's unordered enumeration does no harm.
            ' fcnFindID and sbrPeriodTransactDate write each placeholder and its entry together.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Fill appends to an existing table of the same name, so without Clear a second load
            ' would add its rows after the old ones.
            dsInstalment.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsInstalment, "dtInstalment_Transact")
            ' This counts every row the query returned, before the view's RowFilter. The two
            ' counts agree because the SQL already applies InstalmentID > 0.
            iRowCount = dsInstalment.Tables("dtInstalment_Transact").Rows.Count

            ' A fresh view on each load drops any sort made by clicking a header on the previous
            ' view.
            dvInstalment = New DataView(dsInstalment.Tables("dtInstalment_Transact"))
            dvInstalment.RowFilter = fcnRowFilter()
            dvInstalment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvInstalment
            sbrNoFocusWhenEmpty(Me, dvInstalment)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            ' SqlDataAdapter.Fill opens a closed connection itself and closes it again. Close here
            ' still runs when building the command or the fill throws.
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' The row is read from the bound view, so a ViewBy filter or a header sort is followed.
        iRowIndex = CurrentRowIndex
        ' CurrentRowIndex is -1 when the grid has no current row, and an index kept from before a
        ' refill can lie past the end of the view. Both cases fall to the reset branch.
        If iRowIndex >= 0 AndAlso iRowIndex < dvInstalment.Count Then
            ' The row is indexed in dvInstalment, not in the table, so row n is the nth row as
            ' displayed.
            Dim rv As DataRowView = dvInstalment(iRowIndex)
            If IsDBNull(rv("InstalmentID")) Then piInstalmentID = 0 Else piInstalmentID = CInt(rv("InstalmentID"))
            If IsDBNull(rv("FromTransactID")) Then piFromTransactID = 0 Else piFromTransactID = CInt(rv("FromTransactID"))
            If IsDBNull(rv("ToTransactID")) Then piToTransactID = 0 Else piToTransactID = CInt(rv("ToTransactID"))
            ' CShort is used for the account and currency IDs, so these columns must hold values
            ' within the Short range.
            If IsDBNull(rv("FromAccID")) Then piFromAccountID = 0 Else piFromAccountID = CShort(rv("FromAccID"))
            If IsDBNull(rv("ToAccID")) Then piToAccountID = 0 Else piToAccountID = CShort(rv("ToAccID"))
            If IsDBNull(rv("FromCurrencyID")) Then piFromCurrencyID = 0 Else piFromCurrencyID = CShort(rv("FromCurrencyID"))
            If IsDBNull(rv("ToCurrencyID")) Then piToCurrencyID = 0 Else piToCurrencyID = CShort(rv("ToCurrencyID"))
            If IsDBNull(rv("OrderInstID")) Then piOrderInstID = 0 Else piOrderInstID = CInt(rv("OrderInstID"))
            If IsDBNull(rv("PurchaseInstID")) Then piPurchaseInstID = 0 Else piPurchaseInstID = CInt(rv("PurchaseInstID"))
            If IsDBNull(rv("FromSymbol")) Then psFromSymbol = "" Else psFromSymbol = CStr(rv("FromSymbol"))
            If IsDBNull(rv("ToSymbol")) Then psToSymbol = "" Else psToSymbol = CStr(rv("ToSymbol"))
            If IsDBNull(rv("FromTransactNo")) Then psFromTransactNo = "" Else psFromTransactNo = CStr(rv("FromTransactNo"))
            If IsDBNull(rv("ToTransactNo")) Then psToTransactNo = "" Else psToTransactNo = CStr(rv("ToTransactNo"))
            If IsDBNull(rv("FromTransactDate")) Then pyFromTransactDate = Today Else pyFromTransactDate = CDate(rv("FromTransactDate"))
            If IsDBNull(rv("ToTransactDate")) Then pyToTransactDate = Today Else pyToTransactDate = CDate(rv("ToTransactDate"))
            If IsDBNull(rv("FromTransactNote")) Then ptFromTransactNote = "" Else ptFromTransactNote = CStr(rv("FromTransactNote"))
            If IsDBNull(rv("ToTransactNote")) Then ptToTransactNote = "" Else ptToTransactNote = CStr(rv("ToTransactNote"))
            If IsDBNull(rv("TransactDebit")) Then pmTransactDebit = 0 Else pmTransactDebit = CDec(rv("TransactDebit"))
            If IsDBNull(rv("TransactCredit")) Then pmTransactCredit = 0 Else pmTransactCredit = CDec(rv("TransactCredit"))
            If IsDBNull(rv("InvoiceNo")) Then psInvoiceNo = "" Else psInvoiceNo = CStr(rv("InvoiceNo"))
            If IsDBNull(rv("BillNo")) Then psBillNo = "" Else psBillNo = CStr(rv("BillNo"))
        Else
            ' The reset values match the null fallbacks above, so callers see the same defaults
            ' whether a column is null or no row is selected.
            piInstalmentID = 0
            piFromTransactID = 0
            piToTransactID = 0
            piFromAccountID = 0
            piToAccountID = 0
            piFromCurrencyID = 0
            piToCurrencyID = 0
            piOrderInstID = 0
            piPurchaseInstID = 0
            psFromSymbol = ""
            psToSymbol = ""
            psFromTransactNo = ""
            psToTransactNo = ""
            pyFromTransactDate = Today
            pyToTransactDate = Today
            ptFromTransactNote = ""
            ptToTransactNote = ""
            pmTransactDebit = 0
            pmTransactCredit = 0
            psInvoiceNo = ""
            psBillNo = ""
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    ''' <summary>
    ''' Each field holds one WHERE fragment starting with " AND ", or "" when dropped. fsFindKey
    ''' alone has no AND, so it must stay first in the query.
    ''' </summary>
    Private fsFindKey, fsFindPurchaseInstID, fsFindBillInstID, fsFindBuyInstID, fsFindOrderInstID As String
    Private fsFindInvoiceInstID, fsFindSaleInstID, fsFindTransactDatePeriod As String

    ''' <summary>
    ''' Integer ID terms: 0 drops the term, -2 keeps only ID 0, -3 IDs above 0, any other value (also
    ''' -1, sent when nothing is chosen) that exact ID.
    ''' </summary>
    Private Function fcnFindID(ByVal sColumn As String, ByVal iValue As Integer) As String
        ' The parameter is removed first so that a term switched to 0, -2 or -3 leaves no stale
        ' value for the next command. For example, FindByBillInstID = 12 stores @BillInstID = 12
        ' and returns " AND BillInstID = @BillInstID ". Setting it to -3 afterwards removes
        ' @BillInstID and returns " AND BillInstID > 0 ".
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
                ' The column name is written into the SQL text and only the value is a parameter,
                ' so sColumn must be one of the fixed names passed by the setters below.
                Return " AND " & sColumn & " = @" & sColumn & " "
        End Select
    End Function

    ''' <summary>
    ''' All six Find setters share fcnFindID and take effect only at the next LoadInstalment.
    ''' </summary>
    Public WriteOnly Property FindByPurchaseInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindPurchaseInstID = fcnFindID("PurchaseInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByBillInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindBillInstID = fcnFindID("BillInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByBuyInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindBuyInstID = fcnFindID("BuyInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByOrderInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindOrderInstID = fcnFindID("OrderInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByInvoiceInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindInvoiceInstID = fcnFindID("InvoiceInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindBySaleInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindSaleInstID = fcnFindID("SaleInstID", Value)
        End Set
    End Property

    ''' <summary>
    ''' These defaults serve whichever bound has not been set once the period term exists.
    ''' </summary>
    Private yFromTransactDate As Date = #1/1/1920#
    Private yTillTransactDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (TransactDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromTransactDate() As Date
        Set(ByVal Value As Date)
            ' .Date drops the time, so the period starts at midnight of the chosen day.
            yFromTransactDate = Value.Date
            sbrPeriodTransactDate()
        End Set
    End Property

    Public WriteOnly Property FindTillTransactDate() As Date
        Set(ByVal Value As Date)
            yTillTransactDate = Value.Date
            sbrPeriodTransactDate()
        End Set
    End Property

    Private Sub sbrPeriodTransactDate()
        ' Both bounds are rewritten whenever either setter runs, so the order in which From and
        ' Till are set does not matter. The upper bound is the exclusive day after Till, which
        ' keeps rows with a time of day: Till 3/31 gives TransactDate < 4/1 00:00, so 3/31 23:59
        ' is included. Once set, the term stays, since no setter removes it.
        fsFindTransactDatePeriod = " AND TransactDate >= @TransactDateFrom AND TransactDate < @TransactDateTillNext "
        htFindParameter("@TransactDateFrom") = yFromTransactDate
        htFindParameter("@TransactDateTillNext") = yTillTransactDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    ''' <summary>
    ''' This is the same condition as fsFindKey, so the view hides nothing the query returned.
    ''' </summary>
    Private Function fcnRowFilter() As String
        Return "InstalmentID > 0"
    End Function

    ''' <summary>
    ''' This reapplies the filter to the rows already loaded without a new query. It does not touch
    ''' dsInstalment or RowCount.
    ''' </summary>
    Private Sub sbrViewInstalment()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvInstalment.RowFilter = fcnRowFilter()
        dvInstalment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvInstalment
        sbrNoFocusWhenEmpty(Me, dvInstalment)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    ''' <summary>
    ''' Names that share a value are aliases: NoSort and DEFAULT_ are both 0, and Ascending and
    ''' LastDueDate are both 1. The getter therefore cannot tell which name was used.
    ''' </summary>
    Public Enum eSortOrder As Integer
        NoSort = 0
        DEFAULT_ = 0
        Ascending = 1
        LastDueDate = 1
    End Enum

    Private osSortInstalment As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadInstalment.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' A value other than 0 or 1 is still stored in _SortBy but leaves the previous ORDER
            ' BY in place.
            Select Case Value
                Case eSortOrder.NoSort
                    osSortInstalment = " InstalmentID "
                Case eSortOrder.Ascending
                    ' InstalmentID breaks ties, so rows with the same TransactDate keep a fixed
                    ' order.
                    osSortInstalment = " TransactDate, InstalmentID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' Payment: the paying side (From) of the instalments. Collection: the receiving side (To). RecurringInstalmentGrid: both.
    ''' </summary>
    Public Enum eGridStyle As Integer
        Payment = 0
        FULL = 0
        SMALL = 0
        Collection = 1
        InvoiceCollection = 1
        OrderCollection = 1
        RecurringInstalmentGrid = 2
    End Enum

    ''' <summary>
    ''' This width is reserved for the row header and is subtracted from the grid width before the
    ''' columns are sized.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' Every column starts hidden at width 0, and the chosen ShowColumn style gives widths only to
    ''' the columns it shows.
    ''' </summary>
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
            ' Clearing first means that setting ShowColumn again replaces the style rather than
            ' adding a second one for the same table.
            TableStyles.Clear()

            Dim ts As New DataGridTableStyle
            ' This must equal the table name the fill uses, or the DataGrid ignores this style and
            ' shows its default columns.
            ts.MappingName = "dtInstalment_Transact"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colFromTransactDate As DataGridTextBoxColumn = fcnColumn("FromTransactDate", "Date", sDateFormat)
            Dim colFromTransactNo As DataGridTextBoxColumn = fcnColumn("FromTransactNo", "Trans No", "")
            Dim colFromAccountName As DataGridTextBoxColumn = fcnColumn("FromAccountName", "From Account", "")
            Dim colFromSymbol As DataGridTextBoxColumn = fcnColumn("FromSymbol", "Sym", "")
            Dim colTransactDebit As DataGridTextBoxColumn = fcnColumn("TransactDebit", "Debit", sCurrencyFormat)
            colTransactDebit.Alignment = HorizontalAlignment.Right
            Dim colToTransactDate As DataGridTextBoxColumn = fcnColumn("ToTransactDate", "Date", sDateFormat)
            Dim colToTransactNo As DataGridTextBoxColumn = fcnColumn("ToTransactNo", "Trans No", "")
            Dim colToAccountName As DataGridTextBoxColumn = fcnColumn("ToAccountName", "To Account", "")
            Dim colToSymbol As DataGridTextBoxColumn = fcnColumn("ToSymbol", "Sym", "")
            Dim colTransactCredit As DataGridTextBoxColumn = fcnColumn("TransactCredit", "Credit", sCurrencyFormat)
            colTransactCredit.Alignment = HorizontalAlignment.Right

            ' For a grid 557 wide, iW = 500. Payment and Collection give 70 and 80 to date and
            ' number, then split the remaining 350 as 175, CInt(52.5) = 52 and CInt(122.5) = 122
            ' (CInt rounds halves to even), 499 in all. RecurringInstalmentGrid splits 430 as 129,
            ' 86, 129 and 86 after the 70-wide date column.
            Dim iW As Integer = Width - iRowHeaderWidth
            ' The aliases share values, so FULL and SMALL take the Payment branch, and
            ' InvoiceCollection and OrderCollection take the Collection branch.
            Select Case Value
                Case eGridStyle.Payment
                    colFromTransactDate.Width = 70
                    colFromTransactNo.Width = 80
                    colFromAccountName.Width = CInt((iW - 150) * 0.5)
                    colFromSymbol.Width = CInt((iW - 150) * 0.15)
                    colTransactDebit.Width = CInt((iW - 150) * 0.35)
                Case eGridStyle.Collection
                    colToTransactDate.Width = 70
                    colToTransactNo.Width = 80
                    colToAccountName.Width = CInt((iW - 150) * 0.5)
                    colToSymbol.Width = CInt((iW - 150) * 0.15)
                    colTransactCredit.Width = CInt((iW - 150) * 0.35)
                Case eGridStyle.RecurringInstalmentGrid
                    colFromTransactDate.Width = 70
                    colFromAccountName.Width = CInt((iW - 70) * 0.3)
                    colTransactDebit.Width = CInt((iW - 70) * 0.2)
                    colToAccountName.Width = CInt((iW - 70) * 0.3)
                    colTransactCredit.Width = CInt((iW - 70) * 0.2)
            End Select
            ' All ten columns are always added, so hidden ones remain in the style at width 0. The
            ' order here is the display order of the columns that are shown.
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colFromTransactDate, colFromTransactNo, colFromAccountName, colFromSymbol, colTransactDebit, colToTransactDate, _
                colToTransactNo, colToAccountName, colToSymbol, colTransactCredit})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
