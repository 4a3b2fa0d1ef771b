Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of the deposits paid on purchase orders, per bill of the orders (view
''' vPurchaseOrder_Instalment). Find* and SortBy shape the query of the next LoadPurchaseInstalment.
''' </summary>
Public Class PurchaseInstalmentGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " InstalmentID > 0 "
        osSortPurchaseInstalment = " TransactDate, InstalmentID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadPurchaseInstalment()
        _NotLoadDataSet = False
        sbrFillPurchaseInstalmentGrid()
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
    Private dvPurchaseInstalment As New DataView
    Private dsPurchaseInstalment As New DataSet
    Private sCurrencyFormat As String = "n2"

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
    ''' The same set every time; each load clears and refills its table dtPurchaseOrder_Instalment.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsPurchaseInstalment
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

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or today when there
    ''' is no current row.
    ''' </summary>
    Public piPurchaseInstID As Integer
    Public piAccountID As Short
    Public piCurrencyID As Short
    Public psPurchaseNo As String
    Public psBillNo As String
    Public psSymbol As String
    Public pyTransactDate As Date

    Private htFindParameter As New Hashtable

    Private Sub sbrFillPurchaseInstalmentGrid()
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
            ' fsFindKey (InstalmentID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vPurchaseOrder_Instalment WHERE " & _
                fsFindKey & fsFindBillInstID & fsFindORGANIZATION_ID & _
                " ORDER BY " & osSortPurchaseInstalment

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsPurchaseInstalment.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsPurchaseInstalment, "dtPurchaseOrder_Instalment")
            iRowCount = dsPurchaseInstalment.Tables("dtPurchaseOrder_Instalment").Rows.Count

            dvPurchaseInstalment = New DataView(dsPurchaseInstalment.Tables("dtPurchaseOrder_Instalment"))
            dvPurchaseInstalment.RowFilter = fcnRowFilter()
            dvPurchaseInstalment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvPurchaseInstalment
            sbrNoFocusWhenEmpty(Me, dvPurchaseInstalment)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvPurchaseInstalment.Count Then
            Dim rv As DataRowView = dvPurchaseInstalment(iRowIndex)
            If IsDBNull(rv("PurchaseInstID")) Then piPurchaseInstID = 0 Else piPurchaseInstID = CInt(rv("PurchaseInstID"))
            If IsDBNull(rv("AccountID")) Then piAccountID = 0 Else piAccountID = CShort(rv("AccountID"))
            If IsDBNull(rv("CurrencyID")) Then piCurrencyID = 0 Else piCurrencyID = CShort(rv("CurrencyID"))
            If IsDBNull(rv("PurchaseNo")) Then psPurchaseNo = "" Else psPurchaseNo = CStr(rv("PurchaseNo"))
            If IsDBNull(rv("BillNo")) Then psBillNo = "" Else psBillNo = CStr(rv("BillNo"))
            If IsDBNull(rv("Symbol")) Then psSymbol = "" Else psSymbol = CStr(rv("Symbol"))
            If IsDBNull(rv("TransactDate")) Then pyTransactDate = Today Else pyTransactDate = CDate(rv("TransactDate"))
        Else
            piPurchaseInstID = 0
            piAccountID = 0
            piCurrencyID = 0
            psPurchaseNo = ""
            psBillNo = ""
            psSymbol = ""
            pyTransactDate = Today
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindKey, fsFindBillInstID, fsFindORGANIZATION_ID As String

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

    Public WriteOnly Property FindByBillInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindBillInstID = fcnFindID("BillInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindORGANIZATION_ID = fcnFindShortID("OrganizationID", Value)
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private Function fcnRowFilter() As String
        Return "InstalmentID > 0"
    End Function

    Private Sub sbrViewPurchaseInstalment()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvPurchaseInstalment.RowFilter = fcnRowFilter()
        dvPurchaseInstalment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvPurchaseInstalment
        sbrNoFocusWhenEmpty(Me, dvPurchaseInstalment)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        DEFAULT_ = 0
    End Enum

    Private osSortPurchaseInstalment As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadPurchaseInstalment.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.DEFAULT_
                    osSortPurchaseInstalment = " TransactDate, InstalmentID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' SMALL: purchase order, account, currency and deposit.
    ''' </summary>
    Public Enum eGridStyle As Integer
        SMALL = 0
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
            ts.MappingName = "dtPurchaseOrder_Instalment"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colPurchaseNo As DataGridTextBoxColumn = fcnColumn("PurchaseNo", "PO No", "")
            Dim colAccountName As DataGridTextBoxColumn = fcnColumn("AccountName", "Account", "")
            Dim colSymbol As DataGridTextBoxColumn = fcnColumn("Symbol", "Sym", "")
            Dim colTransactDebit As DataGridTextBoxColumn = fcnColumn("TransactDebit", "Deposit", sCurrencyFormat)
            colTransactDebit.Alignment = HorizontalAlignment.Right

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.SMALL
                    colPurchaseNo.Width = 80
                    colAccountName.Width = CInt((iW - 80) * 0.5)
                    colSymbol.Width = CInt((iW - 80) * 0.15)
                    colTransactDebit.Width = CInt((iW - 80) * 0.35)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colPurchaseNo, colAccountName, colSymbol, colTransactDebit})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
