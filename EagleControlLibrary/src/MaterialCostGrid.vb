' Shows material cost rows from the vMaterial_Cost_Warehouse view in a data grid: it queries SQL
' Server, filters the rows locally and copies the current row into public fields. Callers set the
' connection properties and the Find and SortBy properties, each of which stores a SQL fragment.
' They then call LoadMaterialCost, which joins those fragments into one SELECT, refills the shared
' DataSet and binds a fresh DataView. The View properties narrow that view without a new query.
' ShowColumn builds the table style whose column order TransferToVariable relies on when it reads
' the current row into the p-prefixed fields. Format properties must be set before ShowColumn,
' because the column styles copy the format strings when they are built.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class MaterialCostGrid

    ''' <summary>
    ''' Number of rows returned by the last load. It is reset to 0 before each fill and counts the
    ''' whole table, not the rows left visible by a View filter.
    ''' </summary>
    Private iRowCount As Integer
    ''' <summary>
    ''' Row position captured by the last TransferToVariable; the check there treats a negative
    ''' value as no current row.
    ''' </summary>
    Private iRowIndex As Integer

    ''' <summary>
    ''' Connection parts read by sbrFillMaterialCostGrid at each load; an empty or unassigned
    ''' _UserID switches it to integrated security.
    ''' </summary>
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String

    ''' <summary>
    ''' Holds True except while LoadMaterialCost is filling the grid.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean

    ''' <summary>
    ''' Format strings copied into the column styles when ShowColumn is set; any that were never
    ''' assigned stay Nothing.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sUnitCostFormat As String
    Private sPercentFormat As String
    Private sCurrencyFormat As String
    Private sDateFormat As String

    Private sEagleControlString As String
    ''' <summary>
    ''' Replaced by a new view on every load, so a row filter set on an earlier view does not carry
    ''' over.
    ''' </summary>
    Private dvMaterialCost As DataView = New DataView()
    ''' <summary>
    ''' Created once and never replaced; each load clears and refills it, so the DataSet property
    ''' always hands out this same instance.
    ''' </summary>
    Private dsMaterialCost As DataSet = New DataSet()

    ''' <summary>
    ''' Subtracted from the control width in every ShowColumn layout before the remaining width is
    ''' shared out.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Values of the current row, filled by TransferToVariable from the grid columns in the order
    ''' ShowColumn adds them, or set to blank defaults when there is no usable row.
    ''' </summary>
    Public piMaterialID, piSupplierID, piCostID, piQuoteID, piEmployeeID As Integer
    Public piCategoryID, piCurrencyID, piShipIn As Short
    Public piOrganizationID, piPaymentID, piShipID As Short
    '
    Public psCompanyNameBranch, psMaterialNameNo, psQuoteNo As String
    Public psUnitSign, psSymbol As String
    Public ptQuoteRemark, ptCostNote As String
    '
    Public pyQuoteDate, pyCostWEFrom, pyCostWETill As DateTime
    Public pyWarehouseDate As DateTime
    '
    Public pdMaterialMOQ As Decimal
    Public pmCost, pmMaterialFee, pcMaterialCharge As Decimal
    Public pcMaterialTolerance As Decimal
    Public pcQuoteTax, pcQuoteGST As Decimal
    Public pdMaterialBalance As Decimal
    '
    Public pbOldCost, pbDisconMaterial, pbQuoteExpired, pbIntangibleItem As Boolean

    'Find By Criteria
    Private _FindOrLastCost As Boolean = False

    ''' <summary>
    ''' SQL fragments joined after WHERE in this field order. fsFindMaterialID opens the condition
    ''' and has no leading AND. Each other fragment starts with AND or is empty or Nothing, and
    ''' Nothing concatenates as nothing.
    ''' </summary>
    Private fsFindMaterialID As String
    Private fsFindFieldID As String
    Private fsFindSupplierID As String
    Private fsFindQuoteID As String
    Private fsFindORGANIZATION_ID As String
    Private fsFindPaymentID As String
    Private fsFindShipID As String
    Private fsFindDisconMaterial As String
    Private fsFindOldCost As String
    Private fsFindQuoteExpired As String
    Private fsFindCostAsAt As String
    Private fsFindQuotePeriod As String

    ''' <summary>
    ''' Dates behind the quote-date fragment; DateTime.MinValue, which is CDate(Nothing), marks a
    ''' date as unset.
    ''' </summary>
    Private _FindByQuoteDate As DateTime
    Private _FindFromQuoteDate As DateTime
    Private _FindTillQuoteDate As DateTime

    'Filter
    Private vsFilterCategoryID As String
    ''' <summary>
    ''' Row filter parts for the DataView. vsFilterCategoryID is never empty and starts the
    ''' expression, while this one starts with AND or is empty or Nothing, so the two can be joined
    ''' directly.
    ''' </summary>
    Private vsFilterMaterialNameNo As String

    'Sort
    Private osSortMaterialCost As String
    ''' <summary>
    ''' Last SortBy value; osSortMaterialCost holds the matching ORDER BY text used at the next
    ''' load.
    ''' </summary>
    Private _SortBy As eSortOrder

    'DisplayGrid
    Private GridStyle As String
    Private csColumn As String
    Private _ShowColumn As eGridStyle

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' These defaults keep every positive MaterialID, sort by CostID and allow every
        ' non-negative category, so the query and the row filter are valid even if no Find or View
        ' property is ever set.
        fsFindMaterialID = " MaterialID >0 "
        osSortMaterialCost = " CostID "
        vsFilterCategoryID = "CategoryID >=0 "
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' The flag reads False only while the fill runs; failures inside the fill's Try are caught
    ''' there, so they do not skip the reset.
    ''' </summary>
    Public Sub LoadMaterialCost()
        _NotLoadDataSet = False
        sbrFillMaterialCostGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the public fields, or resets them to blank defaults when
    ''' there is no usable row.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

    ''' <summary>
    ''' Row count of the last load, taken before any View filter is applied.
    ''' </summary>
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property

    Public ReadOnly Property RowIndex() As Integer
        Get
            Return Me.iRowIndex
        End Get
    End Property

    ''' <summary>
    ''' The same instance across loads, so a caller's reference sees each refill.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsMaterialCost
        End Get
    End Property

    ' Define properties for ADO.NET use
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            ' The default applies only when an empty string is assigned; a server name that is
            ' never assigned stays Nothing and leaves Server= empty in the connection string.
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
            _UserID = Value
        End Set
    End Property

    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads False only while LoadMaterialCost runs its fill, which lets callers tell whether a
    ''' load is in progress.
    ''' </summary>
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property


    Public WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            ' Any value other than eDesign.No counts as Yes.
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property

    Public WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            ' Empty falls back to the whole-number format n0; the MOQ and Stock columns use this
            ' text.
            If Value = "" Then
                sMaterialQuantityFormat = "n0"
            Else
                sMaterialQuantityFormat = Value
            End If
        End Set
    End Property

    Public WriteOnly Property UnitCostFormat() As String
        Set(ByVal Value As String)
            ' Empty falls back to n2; the Cost column uses this text.
            If Value = "" Then
                sUnitCostFormat = "n2"
            Else
                sUnitCostFormat = Value
            End If
        End Set
    End Property

    Public WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            ' Empty falls back to p0, used by the Chrg, Duty, VAT and Tol columns; p formats
            ' multiply by 100, so a stored 0.05 displays as five percent.
            If Value = "" Then
                sPercentFormat = "p0"
            Else
                sPercentFormat = Value
            End If
        End Set
    End Property

    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            ' Empty falls back to n2; the Fee column uses this text.
            If Value = "" Then
                sCurrencyFormat = "n2"
            Else
                sCurrencyFormat = Value
            End If
        End Set
    End Property


    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            ' Unlike the other format setters, an empty value stays empty, leaving the date
            ' columns with no format string.
            If Value = "" Then
                sDateFormat = ""
            Else
                sDateFormat = Value
            End If
        End Set
    End Property

    Private Sub sbrFillMaterialCostGrid()
        ' An empty or unassigned user ID selects Windows integrated security; otherwise the user
        ' ID and password pass through 取連線字串值 before they are placed in the string.
        If _UserID = "" Then
            'Use integrated security
            sEagleControlString = "Server=" & _ServerName _
                   & ";DataBase =" & _Database _
                   & ";Integrated Security=SSPI; " _
                   & "Trusted_Connection=yes; "
        Else
            'Use SQL Server authentication
            sEagleControlString = "Server=" & _ServerName _
                & "; DataBase =" & _Database _
                & "; User ID=" & 取連線字串值(_UserID) _
                & "; Password=" & 取連線字串值(_Password) _
                & "; "
        End If

        Dim objConnection As New SqlConnection(sEagleControlString)
        Dim objCmd As New SqlCommand
        Try
            Dim sEagleControlQuery As String
            Dim objDataAdapter As SqlDataAdapter

            ' With only the constructor defaults plus FindBySupplierID = 5 and FindByOldCost = No,
            ' the query reads SELECT * FROM vMaterial_Cost_Warehouse WHERE  MaterialID >0  AND
            ' SupplierID = 5  AND OldCost = 0  ORDER BY  CostID. Unset fragments add nothing. The
            ' stored fragments are read only here, so every Find and SortBy value must be set
            ' before LoadMaterialCost is called.
            sEagleControlQuery = "SELECT * FROM vMaterial_Cost_Warehouse WHERE " _
                & fsFindMaterialID _
                & fsFindFieldID _
                & fsFindSupplierID _
                & fsFindQuoteID _
                & fsFindORGANIZATION_ID _
                & fsFindPaymentID _
                & fsFindShipID _
                & fsFindDisconMaterial _
                & fsFindOldCost _
                & fsFindQuoteExpired _
                & fsFindCostAsAt _
                & fsFindQuotePeriod _
                & " ORDER BY " _
                & osSortMaterialCost

            objDataAdapter = New SqlDataAdapter(sEagleControlQuery, objConnection)

            ' Clearing removes the rows of earlier loads so that Fill does not append to them; the
            ' table keeps its schema. If Fill fails, the message is shown, the table stays
            ' cleared, and RowCount reads 0.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsMaterialCost.Clear()
            iRowCount = 0

            ' populate a DataTable from a Sql Statement
            objDataAdapter.Fill(dsMaterialCost, "dtMaterial_Cost_Warehouse")

            ' get row count
            iRowCount = dsMaterialCost.Tables("dtMaterial_Cost_Warehouse").Rows.Count()

            ' The view wraps the table named in the Fill call, and that name equals the
            ' MappingName of the style built by ShowColumn, which is how the grid picks up that
            ' style.
            dvMaterialCost = New DataView(dsMaterialCost.Tables("dtMaterial_Cost_Warehouse"))
            dvMaterialCost.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvMaterialCost
            ' Called after binding, with the same view the grid now shows; sbrViewMaterialCost
            ' ends the same way.
            sbrNoFocusWhenEmpty(Me, dvMaterialCost)

        Catch ex As Exception
            ' Besides errors in the query, this also catches a failure to open the connection,
            ' since Fill opens a closed connection itself.
            MsgBox(ex.Message)
        Finally
            objConnection.Close()
        End Try
    End Sub

    Private Sub sbrTransferToVariable()
        ' DataGrid.Item(row, column) indexes the columns of the current table style, so the
        ' numbers below follow the order of the Add calls in ShowColumn: 0 is MaterialID, 13 is
        ' MaterialNameNo and 33 is IntangibleItem. Adding, removing or reordering a column there
        ' shifts every index here.
        iRowIndex = Me.CurrentRowIndex
        ' A negative row index or a DBNull MaterialID takes the blank branch instead of reading
        ' the row.
        If iRowIndex >= 0 AndAlso Not (IsDBNull(Me.Item(iRowIndex, 0)) = True) Then
            ' Every ShowColumn layout holds the same columns in the same order, so one mapping
            ' serves all of them.
            Select Case Me._ShowColumn
                Case Else
                    ' Apart from columns 22 and 23, each cell is converted without a null check,
                    ' so these cells must hold values for the conversions to succeed.
                    piMaterialID = CInt(Me.Item(iRowIndex, 0))
                    piSupplierID = CInt(Me.Item(iRowIndex, 1))
                    piCategoryID = CShort(Me.Item(iRowIndex, 2))
                    piCurrencyID = CShort(Me.Item(iRowIndex, 3))
                    piQuoteID = CInt(Me.Item(iRowIndex, 4))
                    piCostID = CInt(Me.Item(iRowIndex, 5))
                    piPaymentID = CShort(Me.Item(iRowIndex, 6))
                    piShipID = CShort(Me.Item(iRowIndex, 7))
                    piEmployeeID = CInt(Me.Item(iRowIndex, 8))
                    piOrganizationID = CShort(Me.Item(iRowIndex, 9))

                    psCompanyNameBranch = CStr(Me.Item(iRowIndex, 10))
                    psQuoteNo = CStr(Me.Item(iRowIndex, 11))
                    pyQuoteDate = CDate(Me.Item(iRowIndex, 12))

                    psMaterialNameNo = CStr(Me.Item(iRowIndex, 13))
                    psSymbol = CStr(Me.Item(iRowIndex, 14))
                    pmCost = CDec(Me.Item(iRowIndex, 15))
                    pmMaterialFee = CDec(Me.Item(iRowIndex, 16))
                    pcMaterialCharge = CDec(Me.Item(iRowIndex, 17))
                    pcQuoteTax = CDec(Me.Item(iRowIndex, 18))
                    pcQuoteGST = CDec(Me.Item(iRowIndex, 19))
                    pdMaterialMOQ = CDec(Me.Item(iRowIndex, 20))
                    pcMaterialTolerance = CDec(Me.Item(iRowIndex, 21))
                    ' Stock may be null; its grid column shows a null as a dash, and here a null
                    ' becomes 0.
                    If IsDBNull(Me.Item(iRowIndex, 22)) Then
                        pdMaterialBalance = 0
                    Else
                        pdMaterialBalance = CDec(Me.Item(iRowIndex, 22))
                    End If
                    ' A null warehouse date becomes the fixed date written here, while the
                    ' blank-row branch uses Today.
                    If IsDBNull(Me.Item(iRowIndex, 23)) Then
                        pyWarehouseDate = #1/1/2000#
                    Else
                        pyWarehouseDate = CDate(Me.Item(iRowIndex, 23))
                    End If
                    psUnitSign = CStr(Me.Item(iRowIndex, 24))
                    piShipIn = CShort(Me.Item(iRowIndex, 25))
                    pyCostWEFrom = CDate(Me.Item(iRowIndex, 26))
                    pyCostWETill = CDate(Me.Item(iRowIndex, 27))
                    ptQuoteRemark = CStr(Me.Item(iRowIndex, 28))
                    ptCostNote = CStr(Me.Item(iRowIndex, 29))

                    ' CBool also turns a numeric 1 or 0 from the view into True or False.
                    pbOldCost = CBool(Me.Item(iRowIndex, 30))
                    pbDisconMaterial = CBool(Me.Item(iRowIndex, 31))
                    pbQuoteExpired = CBool(Me.Item(iRowIndex, 32))
                    pbIntangibleItem = CBool(Me.Item(iRowIndex, 33))
            End Select
        Else
            ' Defaults for an empty selection: currency, payment, ship and organization get -1
            ' while the other IDs get 0. MOQ is 1 rather than 0, most dates are Today, and
            ' CostWETill takes the same far end date that FindFromQuoteDate uses for an open
            ' range.
            piMaterialID = 0
            piSupplierID = 0
            piCategoryID = 0
            piCurrencyID = CShort(-1)
            piQuoteID = 0
            piCostID = 0
            piPaymentID = CShort(-1)
            piShipID = CShort(-1)
            piEmployeeID = 0
            piOrganizationID = CShort(-1)
            psCompanyNameBranch = ""
            psQuoteNo = ""
            pyQuoteDate = Today
            psMaterialNameNo = ""
            psSymbol = ""
            pmCost = 0
            pmMaterialFee = 0
            pcMaterialCharge = 0
            pcQuoteTax = 0
            pcQuoteGST = 0
            pdMaterialMOQ = 1
            pcMaterialTolerance = 0
            pdMaterialBalance = 0
            pyWarehouseDate = Today
            psUnitSign = ""
            piShipIn = 0
            pyCostWEFrom = Today
            pyCostWETill = #12/31/2078#
            ptQuoteRemark = ""
            ptCostNote = ""

            pbOldCost = False
            pbDisconMaterial = False
            pbQuoteExpired = False
            pbIntangibleItem = False
        End If


    End Sub

    Private Sub sbrViewMaterialCost()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' RowFilter is a DataView expression applied to rows already loaded, so no query runs.
        ' With category 3 and a name text it reads CategoryID = 3 AND MaterialNameNo LIKE '%...%',
        ' holding the text returned by fcnLikeText. Each load builds a new view, so the stored
        ' parts apply again only when a View property is set after LoadMaterialCost.
        dvMaterialCost.RowFilter = vsFilterCategoryID _
          + vsFilterMaterialNameNo
        dvMaterialCost.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvMaterialCost
        sbrNoFocusWhenEmpty(Me, dvMaterialCost)
    End Sub

    'Find By Criteria
    Public WriteOnly Property FindOrLastCost() As Boolean
        Set(ByVal Value As Boolean)
            ' Read only by FindByMaterialID at the moment that property is set, so it must be
            ' assigned before it to take effect.
            _FindOrLastCost = Value
        End Set
    End Property

    Public WriteOnly Property FindByMaterialID() As Integer
        Set(ByVal Value As Integer)
            ' 0 keeps every positive ID, -2 keeps only ID 0 and -3 keeps zero and up; any other
            ' value selects that one ID.
            Select Case Value
                Case 0
                    fsFindMaterialID = " MaterialID > 0 "
                Case -2
                    fsFindMaterialID = " MaterialID =0 "
                Case -3
                    fsFindMaterialID = " MaterialID >= 0 "
                Case Else
                    ' The OR form embeds whatever fsFindSupplierID holds now, so FindBySupplierID
                    ' must be set first, and later supplier changes do not reach this fragment.
                    ' With supplier 5 and material 12 it gives  (OldCost = 0 AND MaterialID = 12
                    ' AND SupplierID = 5 ) OR MaterialID = 12.
                    If _FindOrLastCost Then
                        'FindOldCostIncluded Or Unsold
                        fsFindMaterialID = " (OldCost = 0 AND MaterialID = " & CStr(Value) & fsFindSupplierID & ") OR MaterialID = " & CStr(Value)
                    Else
                        'FindLatestCostActiveSupplier/FindLastCostRemovingOldCost
                        fsFindMaterialID = " MaterialID = " & CStr(Value)
                    End If
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            ' Unlike FindByMaterialID, 0 means no filter here. -2 matches 0, -3 matches positive
            ' values, and any other value, negatives included, is an exact match. FindBySupplierID
            ' and FindByQuoteID follow the same scheme.
            Select Case Value
                Case 0
                    fsFindFieldID = ""
                Case -2
                    fsFindFieldID = " AND FieldID =0 "
                Case -3
                    fsFindFieldID = " AND FieldID >0 "
                Case Else
                    fsFindFieldID = " AND FieldID = " & CStr(Value)
            End Select
        End Set
    End Property

    Public WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            ' This fragment is also copied into the material fragment when FindOrLastCost is on
            ' and FindByMaterialID is set afterwards.
            Select Case Value
                Case 0
                    fsFindSupplierID = ""
                Case -2
                    fsFindSupplierID = " AND SupplierID =0 "
                Case -3
                    fsFindSupplierID = " AND SupplierID >0 "
                Case Else
                    fsFindSupplierID = " AND SupplierID = " & CStr(Value)
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByQuoteID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindQuoteID = ""
                Case -2
                    fsFindQuoteID = " AND QuoteID =0 "
                Case -3
                    fsFindQuoteID = " AND QuoteID >0 "
                Case Else
                    fsFindQuoteID = " AND QuoteID = " & CStr(Value)
            End Select
        End Set
    End Property


    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Here 0 and up is an exact match, so 0 filters on ID 0. -2 removes the filter, -3
            ' keeps positive IDs, and other negatives become an exact match on that negative
            ' value. FindByPaymentID and FindByShipID use the same scheme.
            Select Case Value
                Case Is >= 0
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & CStr(Value)
                Case -2
                    fsFindORGANIZATION_ID = ""
                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & CStr(Value)
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByPaymentID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case Is >= 0
                    fsFindPaymentID = " AND PaymentID = " & CStr(Value)
                Case -2
                    fsFindPaymentID = ""
                Case -3
                    fsFindPaymentID = " AND PaymentID >0 "
                Case Else
                    fsFindPaymentID = " AND PaymentID = " & CStr(Value)
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByShipID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case Is >= 0
                    fsFindShipID = " AND ShipID = " & CStr(Value)
                Case -2
                    fsFindShipID = ""
                Case -3
                    fsFindShipID = " AND ShipID >0 "
                Case Else
                    fsFindShipID = " AND ShipID = " & CStr(Value)
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByDisconMaterial() As eBoolean
        Set(ByVal Value As eBoolean)
            ' eBoolean.None, the enum's zero value, removes the filter; Yes and No compare the
            ' flag with 1 and 0.
            Select Case Value
                Case eBoolean.No
                    fsFindDisconMaterial = " AND DisconMaterial = 0 "
                Case eBoolean.Yes
                    fsFindDisconMaterial = " AND DisconMaterial = 1 "
                Case Else
                    fsFindDisconMaterial = ""
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByOldCost() As eBoolean
        Set(ByVal Value As eBoolean)
            ' None stores Nothing instead of an empty string; both add nothing when the query is
            ' joined, as also holds in FindByQuoteExpired.
            Select Case Value
                Case eBoolean.No
                    fsFindOldCost = " AND OldCost = 0 "
                Case eBoolean.Yes
                    fsFindOldCost = " AND OldCost = 1 "
                Case Else
                    fsFindOldCost = Nothing
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByQuoteExpired() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindQuoteExpired = " AND QuoteExpired = 0 "
                Case eBoolean.Yes
                    fsFindQuoteExpired = " AND QuoteExpired = 1 "
                Case Else
                    fsFindQuoteExpired = Nothing
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByCostAsAt() As Date
        Set(ByVal Value As Date)
            ' CDate(Nothing) is DateTime.MinValue, the unset marker. The sortable s format writes
            ' the date as year-month-day followed by T00:00:00, and .Date drops the time, so both
            ' bounds compare against midnight of the given day.
            If Value <> CDate(Nothing) Then
                fsFindCostAsAt = " AND (CostWEFrom <= '" _
                            & Value.Date.ToString("s") _
                            & "' AND CostWETill >= '" _
                            & Value.Date.ToString("s") _
                            & "') "
            Else
                fsFindCostAsAt = ""
            End If
        End Set
    End Property

    Public WriteOnly Property FindByQuoteDate() As Date
        Set(ByVal Value As Date)
            ' The single-date, from and till setters all write fsFindQuotePeriod, so whichever is
            ' set last decides the filter. This one clears the stored from and till dates so that
            ' a later from or till starts a fresh range.
            _FindByQuoteDate = Value

            If Value <> CDate(Nothing) Then
                fsFindQuotePeriod = " AND QuoteDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindQuotePeriod = ""
            End If

            _FindFromQuoteDate = CDate(Nothing)
            _FindTillQuoteDate = CDate(Nothing)
        End Set
    End Property

    Public WriteOnly Property FindFromQuoteDate() As Date
        Set(ByVal Value As Date)
            _FindFromQuoteDate = Value

            If Value <> CDate(Nothing) Then
                ' An unset till date is DateTime.MinValue, so it is always earlier than a real
                ' from date. It is then opened up to 12/31/2078. A till date set earlier than the
                ' from date is moved to the from date, which gives a one-day range. Example: from
                ' 3/1/2024 with no till gives " AND QuoteDate BETWEEN '2024-03-01T00:00:00' AND
                ' '2078-12-31T00:00:00'".
                If _FindTillQuoteDate < _FindFromQuoteDate Then
                    If _FindTillQuoteDate = CDate(Nothing) Then
                        _FindTillQuoteDate = #12/31/2078#
                    Else
                        _FindTillQuoteDate = _FindFromQuoteDate
                    End If
                End If
                fsFindQuotePeriod = " AND QuoteDate BETWEEN '" _
                    & _FindFromQuoteDate.Date.ToString("s") _
                    & "' AND '" _
                    & _FindTillQuoteDate.Date.ToString("s") _
                    & "'"
            Else
                fsFindQuotePeriod = ""
            End If

            ' Setting a range clears the single quote date, so the stored values agree with the
            ' range now in the fragment.
            _FindByQuoteDate = CDate(Nothing)
        End Set
    End Property

    Public WriteOnly Property FindTillQuoteDate() As Date
        Set(ByVal Value As Date)
            _FindTillQuoteDate = Value

            If Value <> CDate(Nothing) Then
                ' A missing from date opens the range back to 1/1/1920, and a from date later than
                ' the till date is moved to it, giving a one-day range. Setting till to the unset
                ' value clears the whole period filter, even when a from date is stored.
                If _FindFromQuoteDate > _FindTillQuoteDate Or _FindFromQuoteDate = CDate(Nothing) Then
                    If _FindFromQuoteDate = CDate(Nothing) Then
                        _FindFromQuoteDate = #1/1/1920#
                    Else
                        _FindFromQuoteDate = _FindTillQuoteDate
                    End If
                End If
                fsFindQuotePeriod = " AND QuoteDate BETWEEN '" _
                    & _FindFromQuoteDate.Date.ToString("s") _
                    & "' AND '" _
                    & _FindTillQuoteDate.Date.ToString("s") _
                    & "'"
            Else
                fsFindQuotePeriod = ""
            End If

            _FindByQuoteDate = CDate(Nothing)
        End Set
    End Property


    'Filter
    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            ' Zero or a negative value shows every category with a non-negative ID; either way the
            ' filter is applied at once.
            If Value > 0 Then
                vsFilterCategoryID = "CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = "CategoryID >=0 "
            End If
            sbrViewMaterialCost()
        End Set
    End Property

    Public WriteOnly Property ViewByMaterialNameNo() As String
        Set(ByVal Value As String)
            ' fcnLikeText receives the raw text before it is wrapped in % wildcards for a contains
            ' match; an empty string removes the name filter.
            If Value <> "" Then
                vsFilterMaterialNameNo = " AND MaterialNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterMaterialNameNo = ""
            End If
            sbrViewMaterialCost()
        End Set
    End Property

    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' The ORDER BY text is used at the next LoadMaterialCost, not applied to rows already
            ' shown; a value outside the listed cases keeps the previous sort text, while SortBy
            ' still returns the new value.
            Select Case Value
                Case eSortOrder.CostID
                    osSortMaterialCost = " CostID "
                Case eSortOrder.CostID_Desc
                    osSortMaterialCost = " CostID DESC "
                Case eSortOrder.MaterialID
                    osSortMaterialCost = " MaterialID "
                Case eSortOrder.MaterialID_Desc
                    osSortMaterialCost = " MaterialID DESC "
                Case eSortOrder.MaterialNameNo
                    osSortMaterialCost = " MaterialNameNo  "
                Case eSortOrder.MaterialNameNo_Desc
                    osSortMaterialCost = " MaterialNameNo DESC "
                Case eSortOrder.CostWEFrom
                    osSortMaterialCost = "  CostWEFrom "
                Case eSortOrder.CostWEFrom_DESC
                    osSortMaterialCost = "  CostWEFrom DESC "
            End Select
        End Set
    End Property

    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            ' Rebuilds the single table style from scratch each time. The current Me.Width and
            ' format strings are read now, so resizing the control or changing a format later has
            ' no effect until ShowColumn is set again.
            Dim tsMaterialCostHistory As New DataGridTableStyle
            TableStyles.Clear()
            With tsMaterialCostHistory
                ' Must equal the table name used in the Fill call, or the grid does not apply this
                ' style to the bound view.
                .MappingName = "dtMaterial_Cost_Warehouse"
                .AlternatingBackColor = Color.WhiteSmoke
                ' Header-click sorting is turned off only in the CostHistory layout.
                If _ShowColumn = eGridStyle.CostHistory_Auto Then .AllowSorting = False
            End With

            'hide columns for later use
            Dim dcCostID As New DataGridTextBoxColumn()
            ' Every column starts at width 0 and so is hidden. Each layout below widens only the
            ' columns it shows, yet all of them are added, so the positions read by
            ' TransferToVariable stay fixed.
            With dcCostID
                .MappingName = "CostID"
                .HeaderText = "CosID"
                .Width = 0
            End With
            Dim dcQuoteID As New DataGridTextBoxColumn()
            With dcQuoteID
                .MappingName = "QuoteID"
                .HeaderText = "QuoID"
                .Width = 0
            End With

            Dim dcCategoryID As New DataGridTextBoxColumn()
            With dcCategoryID
                .MappingName = "CategoryID"
                .HeaderText = "CatID"
                .Width = 0
            End With
            Dim dcMaterialID As New DataGridTextBoxColumn()
            With dcMaterialID
                .MappingName = "MaterialID"
                .HeaderText = "MatID"
                .Width = 0
            End With
            Dim dcSupplierID As New DataGridTextBoxColumn()
            With dcSupplierID
                .MappingName = "SupplierID"
                .HeaderText = "SupID"
                .Width = 0
            End With
            Dim dcCurrencyID As New DataGridTextBoxColumn()
            With dcCurrencyID
                .MappingName = "CurrencyID"
                .HeaderText = "CurID"
                .Width = 0
            End With
            Dim dcEmployeeID As New DataGridTextBoxColumn()
            With dcEmployeeID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With
            Dim dcORGANIZATION_ID As New DataGridTextBoxColumn()
            With dcORGANIZATION_ID
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width = 0
            End With
            Dim dcPaymentID As New DataGridTextBoxColumn()
            With dcPaymentID
                .MappingName = "PaymentID"
                .HeaderText = "PayID"
                .Width = 0
            End With
            Dim dcShipID As New DataGridTextBoxColumn()
            With dcShipID
                .MappingName = "ShipID"
                .HeaderText = "ShpID"
                .Width = 0
            End With

            'main column
            Dim dcUnitSign As New DataGridTextBoxColumn()
            ' This column maps the Symbol field, which TransferToVariable reads into psSymbol; the
            ' UnitSign field is mapped by dcUnitSign2.
            With dcUnitSign
                .MappingName = "Symbol"
                .HeaderText = "Sym"
                .Width = 0
            End With
            Dim dcCost As New DataGridTextBoxColumn()
            With dcCost
                .MappingName = "Cost"
                .HeaderText = "Cost"
                .Format = sUnitCostFormat
                .Width = 0
            End With
            Dim dcMaterialCharge As New DataGridTextBoxColumn()
            With dcMaterialCharge
                .MappingName = "MaterialCharge"
                .HeaderText = "Chrg"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim dcMaterialFee As New DataGridTextBoxColumn()
            With dcMaterialFee
                .MappingName = "MaterialFee"
                .HeaderText = "Fee"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim dcQuoteTax As New DataGridTextBoxColumn()
            With dcQuoteTax
                .MappingName = "QuoteTax"
                .HeaderText = "Duty"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim dcQuoteGST As New DataGridTextBoxColumn()
            With dcQuoteGST
                .MappingName = "QuoteGST"
                .HeaderText = "VAT"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim dcMaterialMOQ As New DataGridTextBoxColumn()
            With dcMaterialMOQ
                .MappingName = "MaterialMOQ"
                .HeaderText = "MOQ"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim dcMaterialTolerace As New DataGridTextBoxColumn()
            With dcMaterialTolerace
                .MappingName = "MaterialTolerance"
                .HeaderText = "Tol"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim dcCurrencyName As New DataGridTextBoxColumn()
            With dcCurrencyName
                .MappingName = "CurrencyName"
                .HeaderText = "Currency"
                .Width = 0
            End With
            Dim dcQuoteNo As New DataGridTextBoxColumn()
            With dcQuoteNo
                .MappingName = "QuoteNo"
                .HeaderText = "Quote No"
                .Width = 0
            End With
            Dim dcQuoteDate As New DataGridTextBoxColumn()
            With dcQuoteDate
                .MappingName = "QuoteDate"
                .HeaderText = "Quo Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim dcWarehouseDate As New DataGridTextBoxColumn()
            With dcWarehouseDate
                .MappingName = "WarehouseDate"
                .HeaderText = "Whs Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim dcSupplierCode As New DataGridTextBoxColumn()
            With dcSupplierCode
                .MappingName = "SupplierCode"
                .HeaderText = "Code"
                .Width = 0
            End With
            Dim dcCompanyNameBranch As New DataGridTextBoxColumn()
            With dcCompanyNameBranch
                .MappingName = "CompanyNameBranch"
                .HeaderText = "Company"
                .Width = 0
            End With
            Dim dcMaterialNameNo As New DataGridTextBoxColumn()
            With dcMaterialNameNo
                .MappingName = "MaterialNameNo"
                .HeaderText = "Material"
                .Width = 0
            End With
            Dim dcPaymentMode As New DataGridTextBoxColumn()
            With dcPaymentMode
                .MappingName = "PaymentMode"
                .HeaderText = "Payment Mode"
                .Width = 0
            End With
            Dim dcShipMethod As New DataGridTextBoxColumn()
            With dcShipMethod
                .MappingName = "ShipMethod"
                .HeaderText = "Ship Method"
                .Width = 0
            End With
            Dim dcShipIn As New DataGridTextBoxColumn()
            With dcShipIn
                .MappingName = "ShipIn"
                .HeaderText = "Ship In"
                .Width = 0
            End With
            Dim dcCostWEFrom As New DataGridTextBoxColumn()
            With dcCostWEFrom
                .MappingName = "CostWEFrom"
                .HeaderText = "Eff. From"
                .Format = sDateFormat
                .Width = 0
            End With

            Dim dcCostWETill As New DataGridTextBoxColumn()
            With dcCostWETill
                .MappingName = "CostWETill"
                .HeaderText = "Eff. Till"
                .Format = sDateFormat
                .Width = 0
            End With

            Dim dcMaterialBalance As New DataGridTextBoxColumn()
            With dcMaterialBalance
                .MappingName = "MaterialBalance"
                .HeaderText = "Stock"
                .Format = sMaterialQuantityFormat
                .Width = 0
                ' A null stock value displays as a dash.
                .NullText = "-"
            End With

            Dim dcUnitSign2 As New DataGridTextBoxColumn()
            With dcUnitSign2
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
            End With

            Dim dcQuoteRemark As New DataGridTextBoxColumn()
            With dcQuoteRemark
                .MappingName = "QuoteRemark"
                .HeaderText = "Remark"
                .Width = 0
            End With

            Dim dcCostNote As New DataGridTextBoxColumn()
            With dcCostNote
                .MappingName = "CostNote"
                .HeaderText = "Note"
                .Width = 0
            End With

            Dim dcOldCost As New DataGridBoolColumn()
            With dcOldCost
                .MappingName = "OldCost"
                .HeaderText = "Old"
                .Width = 0
            End With

            Dim dcDisconMaterial As New DataGridBoolColumn()
            With dcDisconMaterial
                .MappingName = "DisconMaterial"
                .HeaderText = "Discon"
                .Width = 0
            End With

            Dim dcQuoteExpired As New DataGridBoolColumn()
            With dcQuoteExpired
                .MappingName = "QuoteExpired"
                .HeaderText = "Expired"
                .Width = 0
            End With

            Dim dcIntangibleItem As New DataGridBoolColumn()
            With dcIntangibleItem
                .MappingName = "IntangibleItem"
                .HeaderText = "Intang"
                .Width = 0
            End With

            With tsMaterialCostHistory.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.Quotation_Auto

                        ' The 80 pixels held back pay for the two 40-pixel bool columns, and the
                        ' shares 0.55, 0.15 and three times 0.1 add to 1. At width 657 the shared
                        ' 520 gives Material 286, Cost 78, and Fee, Chrg and MOQ 52 each.
                        dcMaterialNameNo.Width = CInt((Me.Width - iRowHeaderWidth - 80) * 0.55)
                        With dcCost
                            .Width = CInt((Me.Width - iRowHeaderWidth - 80) * 0.15)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialFee
                            .Width = CInt((Me.Width - iRowHeaderWidth - 80) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialCharge
                            .Width = CInt((Me.Width - iRowHeaderWidth - 80) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialMOQ
                            .Width = CInt((Me.Width - iRowHeaderWidth - 80) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With

                        With dcOldCost
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With dcIntangibleItem
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With

                    Case eGridStyle.CostQuery_Auto
                        ' The 185 held back is Quo Date at 65 plus three 40-pixel columns; the
                        ' shares 0.125, 0.325, 0.125, five times 0.075 and 0.05 add to 1. At width
                        ' 842 the shared 600 gives Quote No 75, Material 195, Cost 75, Fee, Chrg,
                        ' MOQ, Tol and Unit 45 each, and Ship In 30.
                        dcQuoteNo.Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.125)
                        dcQuoteDate.Width = 65
                        dcMaterialNameNo.Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.325)

                        With dcUnitSign
                            .Width = 40
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcCost
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.125)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialFee
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.075)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialCharge
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.075)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialMOQ
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.075)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialTolerace
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.075)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        dcUnitSign2.Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.075)
                        With dcShipIn
                            .Width = CInt((Me.Width - iRowHeaderWidth - 185) * 0.05)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcQuoteExpired
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With dcOldCost
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With

                    Case eGridStyle.CostHistory_Auto
                        ' Nothing is held back because every shown column takes a share: 0.3,
                        ' 0.15, 0.15 and four times 0.1. At width 657 the shared 600 gives Quote
                        ' No 180, Eff. From 90, Cost 90, and the other four 60 each.
                        dcQuoteNo.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.3)
                        dcCostWEFrom.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.15)
                        With dcCost
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.15)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialFee
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialCharge
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialMOQ
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialTolerace
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.1)
                            .Alignment = HorizontalAlignment.Right
                        End With

                    Case eGridStyle.MaterialCost_Auto
                        ' Three columns split the width 0.6, 0.2 and 0.2; at width 557 that is
                        ' Material 300, Cost 100 and Stock 100.
                        dcMaterialNameNo.Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.6)
                        With dcCost
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.2)
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With dcMaterialBalance
                            .Width = CInt((Me.Width - iRowHeaderWidth - 0) * 0.2)
                            .Alignment = HorizontalAlignment.Right
                        End With

                End Select

                ' This order defines the column indexes 0 to 33 that TransferToVariable reads, so
                ' the two must be kept in step.
                .Add(dcMaterialID)
                .Add(dcSupplierID)
                .Add(dcCategoryID)

                .Add(dcCurrencyID)
                .Add(dcQuoteID)
                .Add(dcCostID)
                .Add(dcPaymentID)
                .Add(dcShipID)
                .Add(dcEmployeeID)
                .Add(dcORGANIZATION_ID)

                .Add(dcCompanyNameBranch)
                .Add(dcQuoteNo)
                .Add(dcQuoteDate)

                .Add(dcMaterialNameNo)

                .Add(dcUnitSign)
                .Add(dcCost)
                .Add(dcMaterialFee)
                .Add(dcMaterialCharge)
                .Add(dcQuoteTax)
                .Add(dcQuoteGST)
                .Add(dcMaterialMOQ)
                .Add(dcMaterialTolerace)
                .Add(dcMaterialBalance)
                .Add(dcWarehouseDate)
                .Add(dcUnitSign2)

                .Add(dcShipIn)
                .Add(dcCostWEFrom)
                .Add(dcCostWETill)
                .Add(dcQuoteRemark)
                .Add(dcCostNote)
                .Add(dcOldCost)
                .Add(dcDisconMaterial)
                .Add(dcQuoteExpired)
                .Add(dcIntangibleItem)
            End With
            ' TableStyles was cleared at the start, so the grid holds only this style.
            TableStyles.Add(tsMaterialCostHistory)

        End Set
    End Property

    ''' <summary>
    ''' None is the zero value and clears a flag filter; Yes and No become 1 and 0 in the SQL, not
    ''' their own enum values.
    ''' </summary>
    Public Enum eBoolean
        None = 0
        Yes = 1
        No = 2
    End Enum 'eBoolean

    Public Enum eDesign
        No = 0
        Yes = 1
    End Enum 'eDesign

    ''' <summary>
    ''' Chooses which columns ShowColumn widens; every layout keeps the same column set.
    ''' </summary>
    Public Enum eGridStyle
        Quotation_Auto = 0
        CostQuery_Auto = 1
        CostHistory_Auto = 2
        MaterialCost_Auto = 3
    End Enum 'eGridStyle

    ''' <summary>
    ''' Each value maps to one ORDER BY text in SortBy, and the _Desc and _DESC values sort
    ''' descending.
    ''' </summary>
    Public Enum eSortOrder
        CostID = 0
        CostID_Desc = 1
        MaterialID = 2
        MaterialID_Desc = 3
        MaterialNameNo = 4
        MaterialNameNo_Desc = 5
        CostWEFrom = 6
        CostWEFrom_DESC = 7
    End Enum
End Class
