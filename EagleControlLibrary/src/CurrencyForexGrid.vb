Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing currencies with their exchange rates (view vCurrency_Forex, one row
''' per rate). FindByRateAsAt keeps the rate in force on a day; the period properties keep the rates
''' starting in a period. All take effect at the next LoadCurrencyForex.
''' </summary>
Public Class CurrencyForexGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindRateID = " RateID > 0 "
        osSortCurrencyForex = " CurrencyName, RateWEFrom "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadCurrencyForex()
        _NotLoadDataSet = False
        sbrFillCurrencyForexGrid()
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
    ' Property Get
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Get"

    Private iRowCount, iRowIndex As Integer
    Private _ServerName, _Database, _UserID, _Password As String
    Private _NotLoadDataSet As Boolean = True
    Private sEagleControlString As String
    Private dvCurrencyForex As New DataView
    Private dsCurrencyForex As New DataSet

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

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Set
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Set"

    'サーバー名をセット
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    'ユーザー名をセット
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            ' Empty or Nothing makes the fill use Windows integrated security.
            _UserID = Value
        End Set
    End Property

    'パスワードをセット
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    'データのロード
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property

    Private sDateFormat As String = ""

    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            ' Empty shows the value's default text.
            If Value = "" Then
                sDateFormat = ""
            Else
                sDateFormat = Value
            End If
        End Set
    End Property

    Private sExchangeRateFormat As String = "n6"

    Public WriteOnly Property ExchangeRateFormat() As String
        Set(ByVal Value As String)
            ' Empty or Nothing falls back to "n6".
            If Value = "" Then
                sExchangeRateFormat = "n6"
            Else
                sExchangeRateFormat = Value
            End If
        End Set
    End Property

#End Region ' PropertiesSet

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or Nothing when
    ''' there is no current row or its ID is null.
    ''' </summary>
    Public piCurrencyID, piCountryID As Short
    Public piRateID As Integer
    Public psSymbol, psCurrencyName, psSmallerUnit As String
    Public pmExchangeRate As Decimal
    Public pyRateWEFrom As Date
    Public pbOldRate As Boolean

    Private htFindParameter As New Hashtable

    ' Show the exchange rates in the grid
    Private Sub sbrFillCurrencyForexGrid()
        ' An empty or unset UserID uses Windows integrated security, otherwise a SQL login.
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
            ' fsFindRateID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "CurrencyID, RateID, CountryID, Symbol, CurrencyName, SmallerUnit, CountryName, " & _
                "ExchangeRate, RateWEFrom, OldRate " & _
                "FROM vCurrency_Forex WHERE " & _
                fsFindRateID & fsFindCurrencyID & fsFindRateAsAt & fsFindRatePeriod & _
                " ORDER BY " & osSortCurrencyForex

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsCurrencyForex.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsCurrencyForex, "dtCurrency_Forex")
            iRowCount = dsCurrencyForex.Tables("dtCurrency_Forex").Rows.Count

            dvCurrencyForex = New DataView(dsCurrencyForex.Tables("dtCurrency_Forex"))
            dvCurrencyForex.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvCurrencyForex
            sbrNoFocusWhenEmpty(Me, dvCurrencyForex)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row. The indexes below follow the order
        ' in which ShowColumn adds the columns, which is also the SELECT order.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 AndAlso Not IsDBNull(Item(iRowIndex, 0)) Then
            piCurrencyID = CShort(Item(iRowIndex, 0))
            piRateID = CInt(Item(iRowIndex, 1))
            piCountryID = CShort(Item(iRowIndex, 2))
            psSymbol = CStr(Item(iRowIndex, 3))
            psCurrencyName = CStr(Item(iRowIndex, 4))
            psSmallerUnit = CStr(Item(iRowIndex, 5))
            pmExchangeRate = CDec(Item(iRowIndex, 7))
            If IsDBNull(Item(iRowIndex, 8)) Then
                pyRateWEFrom = Nothing
            Else
                pyRateWEFrom = CDate(Item(iRowIndex, 8))
            End If
            pbOldRate = CBool(Item(iRowIndex, 9))
        Else
            piCurrencyID = 0
            piRateID = 0
            piCountryID = 0
            psSymbol = ""
            psCurrencyName = ""
            psSmallerUnit = ""
            pmExchangeRate = 0
            pyRateWEFrom = Nothing
            pbOldRate = False
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindRateID, fsFindCurrencyID, fsFindRateAsAt, fsFindRatePeriod As String

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByCurrencyID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case 0
                    fsFindCurrencyID = " AND CurrencyID > 0 "
                    htFindParameter.Remove("@CurrencyID")
                Case -2
                    fsFindCurrencyID = " AND CurrencyID = 0 "
                    htFindParameter.Remove("@CurrencyID")
                Case -3
                    fsFindCurrencyID = " AND CurrencyID >= 0 "
                    htFindParameter.Remove("@CurrencyID")
                Case Else
                    fsFindCurrencyID = " AND CurrencyID = @CurrencyID "
                    htFindParameter("@CurrencyID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keeps, for each currency, the rate with the latest effective date on or before that day.
    ''' </summary>
    Public WriteOnly Property FindByRateAsAt() As Date
        Set(ByVal Value As Date)
            fsFindRateAsAt = " AND RateWEFrom = (SELECT MAX(f.RateWEFrom) FROM Forex f" & _
                " WHERE f.CurrencyID = vCurrency_Forex.CurrencyID AND f.RateWEFrom < @RateAsAtNext) "
            htFindParameter("@RateAsAtNext") = Value.Date.AddDays(1)
        End Set
    End Property

    Private yFromRateWEFrom As Date = #1/1/1990#
    Private yTillRateWEFrom As Date = #12/31/2078#
    Private bOrLastRate As Boolean

    ''' <summary>
    ''' The period term is built from the three properties below whenever one of them is set.
    ''' </summary>
    Public WriteOnly Property FindFromRateWEFrom() As Date
        Set(ByVal Value As Date)
            yFromRateWEFrom = Value.Date
            sbrRatePeriod()
        End Set
    End Property

    Public WriteOnly Property FindTillRateWEFrom() As Date
        Set(ByVal Value As Date)
            yTillRateWEFrom = Value.Date
            sbrRatePeriod()
        End Set
    End Property

    ''' <summary>
    ''' True also keeps the rate now in force (OldRate 0), even when it started before the period.
    ''' </summary>
    Public WriteOnly Property FindOrLastRate() As Boolean
        Set(ByVal Value As Boolean)
            bOrLastRate = Value
            sbrRatePeriod()
        End Set
    End Property

    Private Sub sbrRatePeriod()
        fsFindRatePeriod = " AND ((RateWEFrom >= @RateFrom AND RateWEFrom < @RateTillNext)"
        If bOrLastRate Then fsFindRatePeriod &= " OR OldRate = 0"
        fsFindRatePeriod &= ") "
        htFindParameter("@RateFrom") = yFromRateWEFrom
        htFindParameter("@RateTillNext") = yTillRateWEFrom.AddDays(1)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        Name = 0
        DescExchangeRateWEFrom = 1
        Currency_Library = 2
    End Enum

    Private osSortCurrencyForex As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadCurrencyForex.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.Name
                    osSortCurrencyForex = " CurrencyName, RateWEFrom "
                Case eSortOrder.DescExchangeRateWEFrom
                    osSortCurrencyForex = " CurrencyName, RateWEFrom DESC "
                Case eSortOrder.Currency_Library
                    osSortCurrencyForex = " CurrencyID, RateWEFrom "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Currency = 0
        Code_Name = 0
        DetailForexList = 1
        Name_Code = 1
    End Enum

    ''' <summary>
    ''' Subtracted from the grid width before the shares are worked out.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' Widths come from the grid's width when this is set; a column left at width 0 is hidden but
    ''' still bound, so TransferToVariable reads it.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            ' remove all styles
            TableStyles.Clear()

            Dim tsCurrencyForex As New DataGridTableStyle
            With tsCurrencyForex
                .MappingName = "dtCurrency_Forex"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colCurrencyID As New DataGridTextBoxColumn
            With colCurrencyID
                .MappingName = "CurrencyID" : .HeaderText = "CurID" : .Width = 0
            End With
            Dim colRateID As New DataGridTextBoxColumn
            With colRateID
                .MappingName = "RateID" : .HeaderText = "RatID" : .Width = 0
            End With
            Dim colCountryID As New DataGridTextBoxColumn
            With colCountryID
                .MappingName = "CountryID" : .HeaderText = "CouID" : .Width = 0
            End With
            Dim colSymbol As New DataGridTextBoxColumn
            With colSymbol
                .MappingName = "Symbol" : .HeaderText = "Symbol" : .Width = 0
            End With
            Dim colCurrencyName As New DataGridTextBoxColumn
            With colCurrencyName
                .MappingName = "CurrencyName" : .HeaderText = "Currency" : .Width = 0
            End With
            Dim colSmallerUnit As New DataGridTextBoxColumn
            With colSmallerUnit
                .MappingName = "SmallerUnit" : .HeaderText = "Smaller Unit" : .Width = 0
            End With
            Dim colCountryName As New DataGridTextBoxColumn
            With colCountryName
                .MappingName = "CountryName" : .HeaderText = "Country" : .Width = 0
            End With
            Dim colExchangeRate As New DataGridTextBoxColumn
            With colExchangeRate
                .MappingName = "ExchangeRate" : .HeaderText = "Rate" : .Width = 0 : .Format = sExchangeRateFormat
            End With
            Dim colRateWEFrom As New DataGridTextBoxColumn
            With colRateWEFrom
                .MappingName = "RateWEFrom" : .HeaderText = "Effective" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colOldRate As New DataGridBoolColumn
            With colOldRate
                .MappingName = "OldRate" : .HeaderText = "Old" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsCurrencyForex.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Currency
                        colSymbol.Width = CInt((Width - iRowHeaderWidth - 0) * 0.15)
                        colCurrencyName.Width = CInt((Width - iRowHeaderWidth - 0) * 0.35)
                        colExchangeRate.Width = CInt((Width - iRowHeaderWidth - 0) * 0.25)
                        colRateWEFrom.Width = CInt((Width - iRowHeaderWidth - 0) * 0.25)
                    Case eGridStyle.DetailForexList
                        colOldRate.Width = 40
                        colCurrencyName.Width = CInt((Width - iRowHeaderWidth - 40) * 0.35)
                        colRateWEFrom.Width = CInt((Width - iRowHeaderWidth - 40) * 0.3)
                        colExchangeRate.Width = CInt((Width - iRowHeaderWidth - 40) * 0.35)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colCurrencyID)
                .Add(colRateID)
                .Add(colCountryID)
                .Add(colSymbol)
                .Add(colCurrencyName)
                .Add(colSmallerUnit)
                .Add(colCountryName)
                .Add(colExchangeRate)
                .Add(colRateWEFrom)
                .Add(colOldRate)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsCurrencyForex)
        End Set
    End Property

#End Region

End Class
