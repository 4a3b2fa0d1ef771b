Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of transactions with their receipts and payment vouchers (view vVoucher_Transact; VoucherID 0
''' while a transaction has no voucher yet). Find* and SortBy shape the query of the next LoadVoucher.
''' </summary>
Public Class VoucherGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " TransactID > 0 "
        osSortVoucher = " TransactDate, TransactID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadVoucher()
        _NotLoadDataSet = False
        sbrFillVoucherGrid()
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
    Private dvVoucher As New DataView
    Private dsVoucher As New DataSet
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
    ''' The same set every time; each load clears and refills its table dtVoucher_Transact.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsVoucher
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
    Public piVoucherID As Integer
    Public piTransactID As Integer
    Public piCompanyID As Integer
    Public piPersonID As Integer
    Public piVoucherPerID As Integer
    Public piCurrencyID As Short
    Public psVoucherNo As String
    Public psVoucherTo As String
    Public psVoucherAttention As String
    Public ptVoucherAddress As String
    Public ptTransactVoucherNote As String
    Public psTransactDescription As String
    Public pmTransactDebit As Decimal
    Public pmTransactCredit As Decimal
    Public pyTransactDate As Date
    Public pyVoucherDate As Date
    Public pbIsReceipt As Boolean
    Public pbVoucherPrint As Boolean
    Public pbDisconCompany As Boolean
    Public pbDisconPerson As Boolean

    Private htFindParameter As New Hashtable

    Private Sub sbrFillVoucherGrid()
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
            ' fsFindKey (TransactID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vVoucher_Transact WHERE " & _
                fsFindKey & fsFindTransactID & fsFindVoucherID & fsFindAccountOrgID & fsFindVoucherOrgID & _
                fsFindContra & fsFindTransactType & fsFindVoucherType & fsFindTransactDatePeriod & fsFindVoucherDatePeriod & _
                " ORDER BY " & osSortVoucher

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsVoucher.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsVoucher, "dtVoucher_Transact")
            iRowCount = dsVoucher.Tables("dtVoucher_Transact").Rows.Count

            dvVoucher = New DataView(dsVoucher.Tables("dtVoucher_Transact"))
            dvVoucher.RowFilter = fcnRowFilter()
            dvVoucher.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvVoucher
            sbrNoFocusWhenEmpty(Me, dvVoucher)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvVoucher.Count Then
            Dim rv As DataRowView = dvVoucher(iRowIndex)
            If IsDBNull(rv("VoucherID")) Then piVoucherID = 0 Else piVoucherID = CInt(rv("VoucherID"))
            If IsDBNull(rv("TransactID")) Then piTransactID = 0 Else piTransactID = CInt(rv("TransactID"))
            If IsDBNull(rv("CompanyID")) Then piCompanyID = 0 Else piCompanyID = CInt(rv("CompanyID"))
            If IsDBNull(rv("PersonID")) Then piPersonID = 0 Else piPersonID = CInt(rv("PersonID"))
            If IsDBNull(rv("VoucherPerID")) Then piVoucherPerID = 0 Else piVoucherPerID = CInt(rv("VoucherPerID"))
            If IsDBNull(rv("CurrencyID")) Then piCurrencyID = 0 Else piCurrencyID = CShort(rv("CurrencyID"))
            If IsDBNull(rv("VoucherNo")) Then psVoucherNo = "" Else psVoucherNo = CStr(rv("VoucherNo"))
            If IsDBNull(rv("VoucherTo")) Then psVoucherTo = "" Else psVoucherTo = CStr(rv("VoucherTo"))
            If IsDBNull(rv("VoucherAttention")) Then psVoucherAttention = "" Else psVoucherAttention = CStr(rv("VoucherAttention"))
            If IsDBNull(rv("VoucherAddress")) Then ptVoucherAddress = "" Else ptVoucherAddress = CStr(rv("VoucherAddress"))
            If IsDBNull(rv("TransactVoucherNote")) Then ptTransactVoucherNote = "" Else ptTransactVoucherNote = CStr(rv("TransactVoucherNote"))
            If IsDBNull(rv("TransactDescription")) Then psTransactDescription = "" Else psTransactDescription = CStr(rv("TransactDescription"))
            If IsDBNull(rv("TransactDebit")) Then pmTransactDebit = 0 Else pmTransactDebit = CDec(rv("TransactDebit"))
            If IsDBNull(rv("TransactCredit")) Then pmTransactCredit = 0 Else pmTransactCredit = CDec(rv("TransactCredit"))
            If IsDBNull(rv("TransactDate")) Then pyTransactDate = Today Else pyTransactDate = CDate(rv("TransactDate"))
            If IsDBNull(rv("VoucherDate")) Then pyVoucherDate = Today Else pyVoucherDate = CDate(rv("VoucherDate"))
            If IsDBNull(rv("IsReceipt")) Then pbIsReceipt = False Else pbIsReceipt = CBool(rv("IsReceipt"))
            If IsDBNull(rv("VoucherPrint")) Then pbVoucherPrint = False Else pbVoucherPrint = CBool(rv("VoucherPrint"))
            If IsDBNull(rv("DisconCompany")) Then pbDisconCompany = False Else pbDisconCompany = CBool(rv("DisconCompany"))
            If IsDBNull(rv("DisconPerson")) Then pbDisconPerson = False Else pbDisconPerson = CBool(rv("DisconPerson"))
        Else
            piVoucherID = 0
            piTransactID = 0
            piCompanyID = 0
            piPersonID = 0
            piVoucherPerID = 0
            piCurrencyID = 0
            psVoucherNo = ""
            psVoucherTo = ""
            psVoucherAttention = ""
            ptVoucherAddress = ""
            ptTransactVoucherNote = ""
            psTransactDescription = ""
            pmTransactDebit = 0
            pmTransactCredit = 0
            pyTransactDate = Today
            pyVoucherDate = Today
            pbIsReceipt = False
            pbVoucherPrint = False
            pbDisconCompany = False
            pbDisconPerson = False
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
        No = 2
        [False] = 2
    End Enum

    Private fsFindKey, fsFindTransactID, fsFindVoucherID, fsFindAccountOrgID, fsFindVoucherOrgID As String
    Private fsFindContra, fsFindTransactType, fsFindVoucherType, fsFindTransactDatePeriod, fsFindVoucherDatePeriod As String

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

    Public WriteOnly Property FindByTransactID() As Integer
        Set(ByVal Value As Integer)
            fsFindTransactID = fcnFindID("TransactID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByVoucherID() As Integer
        Set(ByVal Value As Integer)
            fsFindVoucherID = fcnFindID("VoucherID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByAccountOrgID() As Short
        Set(ByVal Value As Short)
            fsFindAccountOrgID = fcnFindShortID("AccountOrgID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByVoucherOrgID() As Short
        Set(ByVal Value As Short)
            fsFindVoucherOrgID = fcnFindShortID("VoucherOrgID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByContra() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindContra = fcnFindBoolean("Contra", Value)
        End Set
    End Property

    Private yFromTransactDate As Date = #1/1/1920#
    Private yTillTransactDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (TransactDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromTransactDate() As Date
        Set(ByVal Value As Date)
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
        fsFindTransactDatePeriod = " AND TransactDate >= @TransactDateFrom AND TransactDate < @TransactDateTillNext "
        htFindParameter("@TransactDateFrom") = yFromTransactDate
        htFindParameter("@TransactDateTillNext") = yTillTransactDate.AddDays(1)
    End Sub

    Private yFromVoucherDate As Date = #1/1/1920#
    Private yTillVoucherDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (VoucherDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromVoucherDate() As Date
        Set(ByVal Value As Date)
            yFromVoucherDate = Value.Date
            sbrPeriodVoucherDate()
        End Set
    End Property

    Public WriteOnly Property FindTillVoucherDate() As Date
        Set(ByVal Value As Date)
            yTillVoucherDate = Value.Date
            sbrPeriodVoucherDate()
        End Set
    End Property

    Private Sub sbrPeriodVoucherDate()
        fsFindVoucherDatePeriod = " AND VoucherDate >= @VoucherDateFrom AND VoucherDate < @VoucherDateTillNext "
        htFindParameter("@VoucherDateFrom") = yFromVoucherDate
        htFindParameter("@VoucherDateTillNext") = yTillVoucherDate.AddDays(1)
    End Sub

    ''' <summary>
    ''' Purchasing: the payments (debits); Invoice_Vessel: the collections (credits); Both: all.
    ''' </summary>
    Public Enum eTransactType As Integer
        Both = 0
        Purchasing = 1
        Invoice_Vessel = 2
    End Enum

    Public WriteOnly Property FindByTransactType() As eTransactType
        Set(ByVal Value As eTransactType)
            Select Case Value
                Case eTransactType.Purchasing
                    fsFindTransactType = " AND TransactDebit > 0 "
                Case eTransactType.Invoice_Vessel
                    fsFindTransactType = " AND TransactCredit > 0 "
                Case Else
                    fsFindTransactType = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The voucher type as stored: 1 receipts, 2 payment vouchers.
    ''' </summary>
    Public Enum eVoucherType As Short
        Receipt = 1
        PaymentVoucher = 2
    End Enum

    Public WriteOnly Property FindByVoucherType() As eVoucherType
        Set(ByVal Value As eVoucherType)
            fsFindVoucherType = " AND VoucherType = @VoucherType "
            htFindParameter("@VoucherType") = CShort(Value)
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private Function fcnRowFilter() As String
        Return "TransactID > 0"
    End Function

    Private Sub sbrViewVoucher()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvVoucher.RowFilter = fcnRowFilter()
        dvVoucher.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvVoucher
        sbrNoFocusWhenEmpty(Me, dvVoucher)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        TransactAt = 0
        VoucherDate = 1
        VoucherDateDesc = 2
    End Enum

    Private osSortVoucher As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadVoucher.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.TransactAt
                    osSortVoucher = " TransactDate, TransactID "
                Case eSortOrder.VoucherDate
                    osSortVoucher = " VoucherDate, VoucherNo, TransactID "
                Case eSortOrder.VoucherDateDesc
                    osSortVoucher = " VoucherDate DESC, VoucherNo DESC, TransactID DESC "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' All: date, number, payee, description and amount.
    ''' </summary>
    Public Enum eGridStyle As Integer
        All = 0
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
            ts.MappingName = "dtVoucher_Transact"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colTransactDate As DataGridTextBoxColumn = fcnColumn("TransactDate", "Date", sDateFormat)
            Dim colVoucherNo As DataGridTextBoxColumn = fcnColumn("VoucherNo", "Voucher No", "")
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Pay to / Received from", "")
            Dim colTransactDescription As DataGridTextBoxColumn = fcnColumn("TransactDescription", "Description", "")
            Dim colSymbol As DataGridTextBoxColumn = fcnColumn("Symbol", "Sym", "")
            Dim colTransactDebit As DataGridTextBoxColumn = fcnColumn("TransactDebit", "Debit", sCurrencyFormat)
            colTransactDebit.Alignment = HorizontalAlignment.Right
            Dim colTransactCredit As DataGridTextBoxColumn = fcnColumn("TransactCredit", "Credit", sCurrencyFormat)
            colTransactCredit.Alignment = HorizontalAlignment.Right
            Dim colVoucherPrint As New DataGridBoolColumn
            colVoucherPrint.MappingName = "VoucherPrint" : colVoucherPrint.HeaderText = "Printed" : colVoucherPrint.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.All
                    colTransactDate.Width = 70
                    colVoucherNo.Width = 80
                    colCompanyNameBranch.Width = CInt((iW - 150) * 0.35)
                    colTransactDescription.Width = CInt((iW - 150) * 0.35)
                    colTransactDebit.Width = CInt((iW - 150) * 0.15)
                    colTransactCredit.Width = CInt((iW - 150) * 0.15)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colTransactDate, colVoucherNo, colCompanyNameBranch, colTransactDescription, colSymbol, colTransactDebit, _
                colTransactCredit, colVoucherPrint})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
