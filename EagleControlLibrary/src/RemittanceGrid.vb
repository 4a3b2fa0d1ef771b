Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of the transactions of an account with the remittances they pay (view vRemittance_Transact;
''' RemitID 0 for a transaction that is no remittance). Find* and SortBy shape the query of the next LoadRemittance.
''' </summary>
Public Class RemittanceGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " FromTransactID > 0 "
        osSortRemittance = " FromTransactID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadRemittance()
        _NotLoadDataSet = False
        sbrFillRemittanceGrid()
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
    Private dvRemittance As New DataView
    Private dsRemittance As New DataSet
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
    ''' The same set every time; each load clears and refills its table dtRemittance_Transact.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsRemittance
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
    Public piRemitID As Integer
    Public piFromTransactID As Integer
    Public piToTransactID As Integer
    Public piToAccountID As Short
    Public piToOrgID As Short
    Public piCompanyID As Integer
    Public piPersonID As Integer
    Public psFromTransactNo As String
    Public psToTransactNo As String
    Public pyFromTransactDate As Date
    Public pyToTransactDate As Date
    Public pdFromTransactDebit As Decimal
    Public pdFromTransactCredit As Decimal
    Public pdTransactCredit As Decimal
    Public psFromTransactDescription As String
    Public psToTransactDescription As String
    Public ptTransactRemitNote As String
    Public pbChequeOut As Boolean

    Private htFindParameter As New Hashtable

    Private Sub sbrFillRemittanceGrid()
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
            ' fsFindKey (FromTransactID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vRemittance_Transact WHERE " & _
                fsFindKey & fsFindFromAccID & fsFindFromORGANIZATION_ID & fsFindContra & fsFindTransactDatePeriod & _
                " ORDER BY " & osSortRemittance

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsRemittance.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsRemittance, "dtRemittance_Transact")
            iRowCount = dsRemittance.Tables("dtRemittance_Transact").Rows.Count

            dvRemittance = New DataView(dsRemittance.Tables("dtRemittance_Transact"))
            dvRemittance.RowFilter = fcnRowFilter()
            dvRemittance.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvRemittance
            sbrNoFocusWhenEmpty(Me, dvRemittance)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvRemittance.Count Then
            Dim rv As DataRowView = dvRemittance(iRowIndex)
            If IsDBNull(rv("RemitID")) Then piRemitID = 0 Else piRemitID = CInt(rv("RemitID"))
            If IsDBNull(rv("FromTransactID")) Then piFromTransactID = 0 Else piFromTransactID = CInt(rv("FromTransactID"))
            If IsDBNull(rv("ToTransactID")) Then piToTransactID = 0 Else piToTransactID = CInt(rv("ToTransactID"))
            If IsDBNull(rv("ToAccountID")) Then piToAccountID = 0 Else piToAccountID = CShort(rv("ToAccountID"))
            If IsDBNull(rv("ToOrgID")) Then piToOrgID = 0 Else piToOrgID = CShort(rv("ToOrgID"))
            If IsDBNull(rv("CompanyID")) Then piCompanyID = 0 Else piCompanyID = CInt(rv("CompanyID"))
            If IsDBNull(rv("PersonID")) Then piPersonID = 0 Else piPersonID = CInt(rv("PersonID"))
            If IsDBNull(rv("FromTransactNo")) Then psFromTransactNo = "" Else psFromTransactNo = CStr(rv("FromTransactNo"))
            If IsDBNull(rv("ToTransactNo")) Then psToTransactNo = "" Else psToTransactNo = CStr(rv("ToTransactNo"))
            If IsDBNull(rv("FromTransactDate")) Then pyFromTransactDate = Today Else pyFromTransactDate = CDate(rv("FromTransactDate"))
            If IsDBNull(rv("ToTransactDate")) Then pyToTransactDate = Today Else pyToTransactDate = CDate(rv("ToTransactDate"))
            If IsDBNull(rv("FromTransactDebit")) Then pdFromTransactDebit = 0 Else pdFromTransactDebit = CDec(rv("FromTransactDebit"))
            If IsDBNull(rv("FromTransactCredit")) Then pdFromTransactCredit = 0 Else pdFromTransactCredit = CDec(rv("FromTransactCredit"))
            If IsDBNull(rv("TransactCredit")) Then pdTransactCredit = 0 Else pdTransactCredit = CDec(rv("TransactCredit"))
            If IsDBNull(rv("FromTransactDescription")) Then psFromTransactDescription = "" Else psFromTransactDescription = CStr(rv("FromTransactDescription"))
            If IsDBNull(rv("ToTransactDescription")) Then psToTransactDescription = "" Else psToTransactDescription = CStr(rv("ToTransactDescription"))
            If IsDBNull(rv("TransactRemitNote")) Then ptTransactRemitNote = "" Else ptTransactRemitNote = CStr(rv("TransactRemitNote"))
            If IsDBNull(rv("ChequeOut")) Then pbChequeOut = False Else pbChequeOut = CBool(rv("ChequeOut"))
        Else
            piRemitID = 0
            piFromTransactID = 0
            piToTransactID = 0
            piToAccountID = 0
            piToOrgID = 0
            piCompanyID = 0
            piPersonID = 0
            psFromTransactNo = ""
            psToTransactNo = ""
            pyFromTransactDate = Today
            pyToTransactDate = Today
            pdFromTransactDebit = 0
            pdFromTransactCredit = 0
            pdTransactCredit = 0
            psFromTransactDescription = ""
            psToTransactDescription = ""
            ptTransactRemitNote = ""
            pbChequeOut = False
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
    End Enum

    Private fsFindKey, fsFindFromAccID, fsFindFromORGANIZATION_ID, fsFindContra, fsFindTransactDatePeriod As String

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

    Public WriteOnly Property FindByFromAccID() As Short
        Set(ByVal Value As Short)
            fsFindFromAccID = fcnFindShortID("FromAccID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByFromORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindFromORGANIZATION_ID = fcnFindShortID("FromOrgID", Value)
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
    ''' From and Till make one term (FromTransactDate from the first day to the end of the last); an unset bound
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
        fsFindTransactDatePeriod = " AND FromTransactDate >= @TransactDateFrom AND FromTransactDate < @TransactDateTillNext "
        htFindParameter("@TransactDateFrom") = yFromTransactDate
        htFindParameter("@TransactDateTillNext") = yTillTransactDate.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private Function fcnRowFilter() As String
        Return "FromTransactID > 0"
    End Function

    Private Sub sbrViewRemittance()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvRemittance.RowFilter = fcnRowFilter()
        dvRemittance.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvRemittance
        sbrNoFocusWhenEmpty(Me, dvRemittance)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        CreationTimeOrder = 0
        TransactDate_TransactID = 1
    End Enum

    Private osSortRemittance As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadRemittance.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.CreationTimeOrder
                    osSortRemittance = " FromTransactID "
                Case eSortOrder.TransactDate_TransactID
                    osSortRemittance = " FromTransactDate, FromTransactID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' Customize: the entries of one account (remittance editor). TransactPeriodToPeriodAccountAllInPeriodCurrency: the
    ''' transaction query list.
    ''' </summary>
    Public Enum eGridStyle As Integer
        Customize = 0
        TransactPeriodToPeriodAccountAllInPeriodCurrency = 1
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
            ts.MappingName = "dtRemittance_Transact"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colFromTransactDate As DataGridTextBoxColumn = fcnColumn("FromTransactDate", "Date", sDateFormat)
            Dim colFromTransactNo As DataGridTextBoxColumn = fcnColumn("FromTransactNo", "Trans No", "")
            Dim colFromTransactDescription As DataGridTextBoxColumn = fcnColumn("FromTransactDescription", "Description", "")
            Dim colToName As DataGridTextBoxColumn = fcnColumn("ToName", "To", "")
            Dim colFromTransactDebit As DataGridTextBoxColumn = fcnColumn("FromTransactDebit", "Debit", sCurrencyFormat)
            colFromTransactDebit.Alignment = HorizontalAlignment.Right
            Dim colFromTransactCredit As DataGridTextBoxColumn = fcnColumn("FromTransactCredit", "Credit", sCurrencyFormat)
            colFromTransactCredit.Alignment = HorizontalAlignment.Right

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.Customize
                    colFromTransactDate.Width = 70
                    colFromTransactNo.Width = 80
                    colFromTransactDescription.Width = CInt((iW - 150) * 0.4)
                    colToName.Width = CInt((iW - 150) * 0.3)
                    colFromTransactDebit.Width = CInt((iW - 150) * 0.15)
                    colFromTransactCredit.Width = CInt((iW - 150) * 0.15)
                Case eGridStyle.TransactPeriodToPeriodAccountAllInPeriodCurrency
                    colFromTransactDate.Width = 70
                    colFromTransactNo.Width = 80
                    colFromTransactDescription.Width = CInt((iW - 150) * 0.5)
                    colFromTransactDebit.Width = CInt((iW - 150) * 0.25)
                    colFromTransactCredit.Width = CInt((iW - 150) * 0.25)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colFromTransactDate, colFromTransactNo, colFromTransactDescription, colToName, colFromTransactDebit, colFromTransactCredit})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
