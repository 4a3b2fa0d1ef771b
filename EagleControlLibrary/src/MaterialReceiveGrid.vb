' Loads rows from the vMaterialReceive_PurchaseOrder view into a DataSet, shows them in this grid
' through a DataView, and copies the current row into public fields. Callers set the FindBy and
' SortBy properties first, because those only store SQL text. LoadMaterialReceive then runs the
' query, and the ViewBy properties refilter the loaded rows on the client without a new query.
' ShowColumn builds the one table style: it picks the visible columns and fixes the column order.
' TransferToVariable reads cells by that same position. The format properties must be set before
' ShowColumn, because their values are copied into the column styles when it runs.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class MaterialReceiveGrid

    ''' <summary>
    ''' iRowCount is set by each fill to the number of rows the query returned, or 0 after a failed
    ''' fill, and filtering does not change it. iRowIndex holds the CurrentRowIndex that
    ''' sbrTransferToVariable last read, including a negative value when there is no current row.
    ''' </summary>
    Dim iRowCount, iRowIndex As Integer

    ''' <summary>
    ''' Each value chooses which columns ShowColumn widens and aligns. sbrTransferToVariable reads
    ''' the same cell positions whatever value is chosen, because every style adds the same columns
    ''' in the same order.
    ''' </summary>
    Enum eGridStyle
        MaterialReceive_Auto
        SupplierBill_Auto
        MaterialReceiveQuery_Auto
        ReceiveRecord_Auto
        ReceiveDiscrepancy_Auto
    End Enum

#Region "LoadMaterialReceive"

    ''' <summary>
    ''' The connection settings are read only when sbrFillMaterialReceiveGrid builds its connection
    ''' string, so changing them affects the next fill. The defaults in the setters apply only when
    ''' a setter is actually called.
    ''' </summary>
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' Stays True except while LoadMaterialReceive runs, so NotLoadDataSet reads False only during
    ''' a fill.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    ''' <summary>
    ''' These format strings are copied into column styles when ShowColumn is assigned; a format set
    ''' afterwards shows only after ShowColumn is assigned again.
    ''' </summary>
    Private sMaterialQuantityFormat As String
    Private sUnitCostFormat As String
    Private sPercentFormat As String
    Private sCurrencyFormat As String
    Private sDateFormat As String
    ''' <summary>
    ''' Treated as the space taken by the row header, and subtracted from the control width before
    ''' the remaining width is shared among the visible columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Rebuilt from the connection fields on every fill, then handed to the connection.
    ''' </summary>
    Private sEagleControlString As String

    ''' <summary>
    ''' Lowers the NotLoadDataSet flag while the fill runs, so code that reacts to the grid
    ''' rebinding can check NotLoadDataSet and tell that a load is in progress. The flag is raised
    ''' again after sbrFillMaterialReceiveGrid returns; that method catches its own query errors
    ''' inside a Try.
    ''' </summary>
    Public Sub LoadMaterialReceive()
        _NotLoadDataSet = False
        sbrFillMaterialReceiveGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Builds the connection string and the SELECT, clears the DataSet, refills it, then binds a
    ''' fresh DataView to the grid. A query failure is reported with a message box instead of being
    ''' thrown to the caller.
    ''' </summary>
    Private Sub sbrFillMaterialReceiveGrid()


        ' In Visual Basic, Nothing compares equal to "", so a UserID that was never assigned also
        ' selects Windows integrated security.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' The SQL login values are passed through 取連線字串值 before they are placed into the
            ' connection string.
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If
        ' The connection is created empty; its connection string is assigned inside the Try so
        ' that a bad string is caught there.
        Dim AWConn As SqlConnection = New SqlConnection()
        Dim AWCmd As SqlCommand = New SqlCommand()

        ' fsFindReceiveID opens the WHERE clause without AND, and every other fragment is either
        ' empty or starts with " AND ". For example, with FindBySupplierID = 5 and FindByBillDone
        ' = No, the text becomes "SELECT * FROM vMaterialReceive_PurchaseOrder WHERE  ReceiveID >
        ' 0  AND SupplierID = 5 AND BillDone = 0  ORDER BY  ReceiveID ". Fragments that were never
        ' set are Nothing and concatenate as empty text.
        Dim lscmd As String = "SELECT * FROM vMaterialReceive_PurchaseOrder WHERE " & fsFindReceiveID & fsFindReceiveInstID _
                & fsFindDiscrepancyInstID & fsFindReceiveNo & fsFindPurchaseNo & fsFindPurchaseID & fsFindFieldID & fsFindSupplierID & fsFindMaterialID _
                & fsFindPaymentID & fsFindORGANIZATION_ID & fsFindBillOrgID _
                & fsFindReceivePositive & fsFindPurchaseClear & fsFindReadyToBill & fsFindBillDone & fsFindToDebit & fsFindToReturn _
                & fsFindToReplace & fsFindToDispose & fsFindReceivePeriod & " ORDER BY " & osSortMaterialReceive

        ' The adapter's SelectCommand carries the query text and connection; the two optional
        ' parameters are attached to it below.
        Dim AWDataAdaptor As SqlDataAdapter = New SqlDataAdapter(lscmd, AWConn)
        ' A parameter is added only when its fragment holds the placeholder, so the query never
        ' has a stray parameter or a placeholder without a value. The names must match the
        ' "@ReceiveNo" and "@PurchaseNo" text written by FindByReceiveNo and FindByPurchaseNo.
        If fsFindReceiveNo <> "" Then AWDataAdaptor.SelectCommand.Parameters.AddWithValue("@ReceiveNo", _FindByReceiveNo)
        If fsFindPurchaseNo <> "" Then AWDataAdaptor.SelectCommand.Parameters.AddWithValue("@PurchaseNo", _FindByPurchaseNo)
        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        ' Clear removes the rows of every table but keeps the tables, so the Fill below reloads
        ' dtMaterialReceive_PurchaseOrder instead of adding to the old rows.
        Me.dsMaterialReceive.Clear()
        Try
            AWConn.ConnectionString = sEagleControlString
            ' Fill opens the connection itself when it is closed and closes it again afterwards.
            ' The table name here must match the MappingName that ShowColumn gives the table
            ' style, or that style does not apply.
            AWDataAdaptor.Fill(dsMaterialReceive, "dtMaterialReceive_PurchaseOrder")

            ' Counts the rows the SQL returned, before any RowFilter from the ViewBy properties.
            iRowCount = dsMaterialReceive.Tables("dtMaterialReceive_PurchaseOrder").Rows.Count
            ' Each fill creates a new view, so a RowFilter set by earlier ViewBy calls is not
            ' carried over. The stored vsFilter fragments take effect again only when a ViewBy
            ' setter runs.
            dvMaterialReceive = New DataView(dsMaterialReceive.Tables("dtMaterialReceive_PurchaseOrder"))
            dvMaterialReceive.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvMaterialReceive
            ' sbrNoFocusWhenEmpty runs only after the view is bound, the same order that
            ' sbrViewMaterialReceive uses.
            sbrNoFocusWhenEmpty(Me, dvMaterialReceive)
        Catch e As Exception
            ' When Fill fails, the DataSet has already been cleared, so iRowCount is reset to 0;
            ' DataSource is not updated.
            iRowCount = 0
            ' The error is shown and then swallowed. Callers learn of the failure only through
            ' RowCount being 0 and the grid staying unbound.
            MsgBox(e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts as an empty view with no table and is replaced on each fill. The DataSet lasts as
    ''' long as the control and is the same object that the DataSet property returns.
    ''' </summary>
    Dim dvMaterialReceive As DataView = New DataView()
    Dim dsMaterialReceive As New DataSet()
    ''' <summary>
    ''' Call this after the current row changes to refresh the public p fields and RowIndex.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

    ''' <summary>
    ''' Copies the cells of the current grid row, by column position, into the public p fields. If
    ''' there is no current row, or its first cell is DBNull, it writes a fixed set of defaults
    ''' instead.
    ''' </summary>
    Private Sub sbrTransferToVariable()

        ' Saved so that RowIndex can report the row these values came from.
        iRowIndex = Me.CurrentRowIndex
        If iRowIndex >= 0 Then

            ' A DBNull ReceiveID in column 0 is treated as "no record", and the defaults below are
            ' written instead.
            If Not IsDBNull(Me(iRowIndex, 0)) Then
                ' Only Case Else exists, so every grid style reads the same positions.
                Select Case _ShowColumn
                    Case Else
                        ' Positions follow the order of the Add calls at the end of ShowColumn: 0
                        ' ReceiveID, 1 ReceiveInstID, 2 PurchaseID, 3 PurchaseInstID, 4
                        ' DiscrepancyInstID, and so on. Inserting or reordering a column there
                        ' shifts every index here. Each cell must hold a value, because CType of
                        ' DBNull to a value type or to String throws InvalidCastException.
                        piReceiveID = CType(Me(iRowIndex, 0), Integer)
                        piReceiveInstID = CType(Me(iRowIndex, 1), Integer)
                        piPurchaseID = CType(Me(iRowIndex, 2), Integer)
                        piPurchaseInstID = CType(Me(iRowIndex, 3), Integer)
                        piDiscrepancyInstID = CType(Me(iRowIndex, 4), Integer)
                        piSupplierID = CType(Me(iRowIndex, 5), Integer)
                        piMaterialID = CType(Me(iRowIndex, 6), Integer)
                        piQuoteID = CType(Me(iRowIndex, 7), Integer)
                        ' PaymentID, OrganizationID and PaymentTerm go into Int16 fields; a stored
                        ' value outside the Int16 range raises an OverflowException here.
                        piPaymentID = CType(Me(iRowIndex, 8), Int16)
                        piEmployeeID = CType(Me(iRowIndex, 9), Integer)
                        piOrganizationID = CType(Me(iRowIndex, 10), Int16)
                        ' Column 11 is CompanyNameBranch; CurrencyID is built in ShowColumn but
                        ' never added, so it takes no position.
                        psCompanyNameBranch = CType(Me(iRowIndex, 11), String)
                        psPurchaseNo = CType(Me(iRowIndex, 12), String)
                        psReceiveNo = CType(Me(iRowIndex, 13), String)
                        ' Column 14 is ReceiveDate; its display Format does not affect the Date
                        ' value read here.
                        pyReceiveDate = CType(Me(iRowIndex, 14), Date)
                        psMaterialNameNo = CType(Me(iRowIndex, 15), String)
                        pdPurchaseQuantity = CType(Me(iRowIndex, 16), Decimal)
                        pdReceiveQuantity = CType(Me(iRowIndex, 17), Decimal)
                        pdPurchaseBalance = CType(Me(iRowIndex, 18), Decimal)
                        pcMaterialTolerance = CType(Me(iRowIndex, 19), Decimal)
                        psUnitSign = CType(Me(iRowIndex, 20), String)
                        psSymbol = CType(Me(iRowIndex, 21), String)
                        ' Positions 22 to 26 are ReceiveExtended, ReceiveDiscountSum,
                        ' PurchaseSurcharge, QuoteTax and QuoteGST, in that Add order.
                        pmReceiveExtended = CType(Me(iRowIndex, 22), Decimal)
                        pmReceiveDiscountSum = CType(Me(iRowIndex, 23), Decimal)
                        pmPurchaseSurcharge = CType(Me(iRowIndex, 24), Decimal)
                        pcQuoteTax = CType(Me(iRowIndex, 25), Decimal)
                        pcQuoteGST = CType(Me(iRowIndex, 26), Decimal)
                        ' Column 27 is ReceiveNote, which is added after QuoteGST, followed by
                        ' PaymentMode and PaymentTerm.
                        ptReceiveNote = CType(Me(iRowIndex, 27), String)
                        psPaymentMode = CType(Me(iRowIndex, 28), String)
                        piPaymentTerm = CType(Me(iRowIndex, 29), Int16)
                        ' The Boolean columns start at 30, in the Add order ShipToStock,
                        ' PurchaseClear, DiscrepancyClear, BillDone, BillAfterInstClear,
                        ' PurchaseInstClear, IntangibleItem.
                        pbShipToStock = CType(Me(iRowIndex, 30), Boolean)
                        pbPurchaseClear = CType(Me(iRowIndex, 31), Boolean)
                        pbDiscrepancyClear = CType(Me(iRowIndex, 32), Boolean)
                        pbBillDone = CType(Me(iRowIndex, 33), Boolean)
                        pbBillAfterInstClear = CType(Me(iRowIndex, 34), Boolean)
                        pbPurchaseInstClear = CType(Me(iRowIndex, 35), Boolean)
                        pbIntangibleItem = CType(Me(iRowIndex, 36), Boolean)
                        ' Positions 37 to 40 follow the Add order ToReturn, ToDispose, ToDebit,
                        ' ToReplace, which differs from the order the Boolean columns are declared
                        ' in ShowColumn.
                        pbToReturn = CType(Me(iRowIndex, 37), Boolean)
                        pbToDispose = CType(Me(iRowIndex, 38), Boolean)
                        pbToDebit = CType(Me(iRowIndex, 39), Boolean)
                        pbToReplace = CType(Me(iRowIndex, 40), Boolean)
                End Select
            Else
                ' These defaults are the same as the ones in the no-current-row branch at the end
                ' of this method; change both together.
                piReceiveID = 0
                piReceiveInstID = 0
                piPurchaseID = 0
                piPurchaseInstID = 0
                piDiscrepancyInstID = 0
                piSupplierID = 0
                piMaterialID = 0
                piQuoteID = 0
                ' The default is -1, not 0, because 0 is a real match value in FindByPaymentID and
                ' FindByORGANIZATION_ID, while -1 falls to their Case Else.
                piPaymentID = -1
                piEmployeeID = 0
                piOrganizationID = -1

                psCompanyNameBranch = ""
                psPurchaseNo = ""
                psReceiveNo = ""
                ' Today is the current local date with the time part set to midnight.
                pyReceiveDate = Today
                psMaterialNameNo = ""
                pdPurchaseQuantity = 0
                ' The receive quantity defaults to 1, not 0.
                pdReceiveQuantity = 1
                pdPurchaseBalance = 0
                pcMaterialTolerance = 0
                psUnitSign = ""
                psSymbol = ""
                pmReceiveExtended = 0
                pmReceiveDiscountSum = 0
                pmPurchaseSurcharge = 0
                pcQuoteTax = 0
                pcQuoteGST = 0
                ptReceiveNote = ""
                psPaymentMode = ""
                piPaymentTerm = 0
                pbShipToStock = False
                pbPurchaseClear = False
                pbDiscrepancyClear = False
                pbBillDone = False
                pbBillAfterInstClear = False
                pbPurchaseInstClear = False
                pbIntangibleItem = False
                pbToReturn = False
                pbToDispose = False
                pbToDebit = False
                pbToReplace = False
            End If
        Else
            ' No current row (a negative index): write the same defaults as the DBNull branch.
            piReceiveID = 0
            piReceiveInstID = 0
            piPurchaseID = 0
            piPurchaseInstID = 0
            piDiscrepancyInstID = 0
            piSupplierID = 0
            piMaterialID = 0
            piQuoteID = 0
            piPaymentID = -1
            piEmployeeID = 0
            piOrganizationID = -1


            psCompanyNameBranch = ""
            psPurchaseNo = ""
            psReceiveNo = ""
            pyReceiveDate = Today
            psMaterialNameNo = ""
            pdPurchaseQuantity = 0
            pdReceiveQuantity = 1
            pdPurchaseBalance = 0
            pcMaterialTolerance = 0
            psUnitSign = ""
            psSymbol = ""
            pmReceiveExtended = 0
            pmReceiveDiscountSum = 0
            pmPurchaseSurcharge = 0
            pcQuoteTax = 0
            pcQuoteGST = 0
            ptReceiveNote = ""
            psPaymentMode = ""
            piPaymentTerm = 0
            pbShipToStock = False
            pbPurchaseClear = False
            pbDiscrepancyClear = False
            pbBillDone = False
            pbBillAfterInstClear = False
            pbPurchaseInstClear = False
            pbIntangibleItem = False
            pbToReturn = False
            pbToDispose = False
            pbToDebit = False
            pbToReplace = False
        End If
    End Sub


    ''' <summary>
    ''' Designing stores False for No and True for any other value.
    ''' </summary>
    Public Enum eDesign
        No
        Yes
    End Enum

    ''' <summary>
    ''' Refilters the rows already loaded by assigning a RowFilter to the DataView; it does not
    ''' query the database. Each ViewBy setter runs it at once.
    ''' </summary>
    Private Sub sbrViewMaterialReceive()

        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' The ReceiveInstID fragment comes first and has no AND; the others are empty or start
        ' with " AND ". For example, ViewByReceiveInstID = 7 and ViewByMaterialID = 12 give
        ' "ReceiveInstID = 7 AND MaterialID = 12". Fragments never set are Nothing and add
        ' nothing.
        dvMaterialReceive.RowFilter = vsFilterReceiveInstID & vsFilterPurchaseInstID _
                & vsFilterCategoryID & vsFilterMaterialID & vsFilterMaterialNameNo
        dvMaterialReceive.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvMaterialReceive
        sbrNoFocusWhenEmpty(Me, dvMaterialReceive)

    End Sub

#End Region

#Region " Fill Data into DataView "

    ''' <summary>
    ''' A snapshot of the current row, written only by sbrTransferToVariable. Assigning these fields
    ''' does not write back to the grid or the DataSet.
    ''' </summary>
    Public pyReceiveDate As Date
    Public psPurchaseNo, psReceiveNo, psCompanyNameBranch, psMaterialNameNo, psUnitSign, psSymbol, psPaymentMode, ptReceiveNote As String
    Public piReceiveID, piReceiveInstID, piPurchaseID, piPurchaseInstID, piDiscrepancyInstID As Integer
    Public piSupplierID, piMaterialID, piQuoteID, piEmployeeID As Integer
    ''' <summary>
    ''' These three are Int16 to match the Int16 conversions in sbrTransferToVariable.
    ''' </summary>
    Public piOrganizationID, piPaymentID, piPaymentTerm As Int16
    Public pmReceiveExtended, pmReceiveDiscountSum, pmPurchaseSurcharge As Decimal
    Public pdPurchaseQuantity, pdReceiveQuantity, pdPurchaseBalance, pcMaterialTolerance As Decimal
    Public pcQuoteTax, pcQuoteGST As Decimal
    Public pbShipToStock, pbPurchaseClear, pbDiscrepancyClear As Boolean
    Public pbBillDone, pbBillAfterInstClear, pbPurchaseInstClear, pbIntangibleItem As Boolean
    Public pbToDebit, pbToReturn, pbToReplace, pbToDispose As Boolean

#End Region

#Region " Find by Parameters "

    ''' <summary>
    ''' fsFindReceiveID opens the WHERE clause and is never empty. Every other fragment is either ""
    ''' (no filter) or a clause that starts with " AND ".
    ''' </summary>
    Dim fsFindReceiveID, fsFindReceiveInstID, fsFindDiscrepancyInstID As String
    Dim fsFindReceiveNo, fsFindPurchaseNo, fsFindPurchaseID, fsFindFieldID, fsFindSupplierID, fsFindMaterialID, fsFindPaymentID, fsFindORGANIZATION_ID, fsFindBillOrgID As String
    ''' <summary>
    ''' The search texts kept here are sent as SQL parameters, not placed into the query text.
    ''' </summary>
    Dim _FindByReceiveNo, _FindByPurchaseNo As String

    ''' <summary>
    ''' Each Boolean fragment is "", or compares its column to 0 or 1 (or, for the receive quantity,
    ''' to 0).
    ''' </summary>
    Dim fsFindReceivePositive, fsFindPurchaseClear, fsFindReadyToBill, fsFindBillDone As String
    Dim fsFindToDebit, fsFindToReturn, fsFindToReplace, fsFindToDispose As String
    ''' <summary>
    ''' FindByReceiveDate, FindFromReceiveDate and FindTillReceiveDate all write this one fragment,
    ''' so the last of them to be set decides the date filter.
    ''' </summary>
    Dim fsFindReceivePeriod As String

    ''' <summary>
    ''' A value of Nothing here is Date.MinValue, which the date setters treat as "not set".
    ''' </summary>
    Dim _FindByReceiveDate, _FindFromReceiveDate, _FindTillReceiveDate As Date

    ''' <summary>
    ''' None is 0, the default, and selects no filter; Yes and No pick the 1 or 0 form of the
    ''' clause.
    ''' </summary>
    Public Enum eBoolean
        None
        Yes
        No
    End Enum

#End Region

#Region " View by Constraints "

    ''' <summary>
    ''' Same pattern as the Find fragments, but for DataView.RowFilter: vsFilterReceiveInstID comes
    ''' first without AND and always holds a condition.
    ''' </summary>
    Dim vsFilterReceiveInstID, vsFilterPurchaseInstID As String
    Dim vsFilterCategoryID, vsFilterMaterialID As String
    Dim vsFilterMaterialNameNo As String

#End Region

#Region " Sort By "

    ''' <summary>
    ''' The ORDER BY text; it is used only when the next fill builds its query, so the rows already
    ''' shown are not re-sorted.
    ''' </summary>
    Dim osSortMaterialReceive As String

    Enum eSortOrder
        ReceiveID
        ReceiveID_Desc
        ReceiveDate
        ReceiveDate_Desc
    End Enum

#End Region

#Region " Property Display "

    Dim GridStyle As String
    Dim csColumn As String

    ''' <summary>
    ''' _ShowColumn also selects the case in sbrTransferToVariable; _SortBy only echoes the last
    ''' SortBy assignment.
    ''' </summary>
    Private _ShowColumn As eGridStyle
    Private _SortBy As eSortOrder

#End Region

#Region "Environment Setup"

    ''' <summary>
    ''' Seeds the three fragments that have no leading AND, so the WHERE clause, the ORDER BY clause
    ''' and the RowFilter are all valid before any property is set.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        fsFindReceiveID = " ReceiveID > 0 "
        osSortMaterialReceive = " ReceiveID "
        vsFilterReceiveInstID = "ReceiveInstID >0 "
    End Sub

#End Region

#Region " Public Properties "

#Region " Set DataSet's Properties from Outside Form "

    ''' <summary>
    ''' The row count from the last fill, not the number of rows left visible by the ViewBy filters.
    ''' </summary>
    Public ReadOnly Property RowCount() As Integer
        Get
            RowCount = iRowCount
        End Get
    End Property
    ''' <summary>
    ''' The row index captured by the last TransferToVariable, not the grid's live current row.
    ''' </summary>
    Public ReadOnly Property RowIndex() As Integer
        Get
            RowIndex = iRowIndex
        End Get
    End Property
    ''' <summary>
    ''' Always returns the same DataSet instance; its table is cleared and refilled on every load,
    ''' so anyone holding it sees its contents change.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            DataSet = dsMaterialReceive
        End Get
    End Property

    ''' <summary>
    ''' An empty name becomes "(local)". Because this default is applied only in the setter, a
    ''' ServerName that is never assigned leaves the server part of the connection string empty.
    ''' </summary>
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property
    ''' <summary>
    ''' An empty name is replaced by a fixed default database name. As with ServerName, the default
    ''' applies only when the setter is called.
    ''' </summary>
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property
    ''' <summary>
    ''' A non-empty value switches the next fill from integrated security to a SQL login built from
    ''' UserID and Password.
    ''' </summary>
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value

        End Set
    End Property
    ''' <summary>
    ''' Read only when UserID is non-empty.
    ''' </summary>
    Public WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value

        End Set
    End Property

    ''' <summary>
    ''' False only while LoadMaterialReceive is filling the grid.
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
    ''' "" becomes "n0", a grouped number with no decimals; for example, 1234.6 shows as 1,235 under
    ''' a culture that uses commas for grouping.
    ''' </summary>
    Public WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sMaterialQuantityFormat = "n0" Else sMaterialQuantityFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' "" becomes "n2", which shows two decimals.
    ''' </summary>
    Public WriteOnly Property UnitCostFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sUnitCostFormat = "n2" Else sUnitCostFormat = Value
        End Set
    End Property
    Public WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            ' "" becomes "p0", which multiplies by 100 and shows no decimals; for example, 0.15
            ' shows as 15 percent, with the culture's percent sign.
            If Value = "" Then sPercentFormat = "p0" Else sPercentFormat = Value
        End Set
    End Property
    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            ' "" becomes "n2". It applies to the Extended, Gross, Fee and Surcharge columns.
            If Value = "" Then sCurrencyFormat = "n2" Else sCurrencyFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' "" stays "", so the ReceiveDate column uses the value's default text form.
    ''' </summary>
    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sDateFormat = "" Else sDateFormat = Value
        End Set
    End Property
#End Region

#Region " Show DataSet by Parameters "

    ''' <summary>
    ''' The code decides the clause: 0 keeps every ReceiveID above 0, -2 matches ReceiveID 0, -3
    ''' matches 0 and above, and any other value matches exactly, so -1 gives " ReceiveID = -1 ".
    ''' This fragment starts the WHERE clause, so every case writes a condition.
    ''' </summary>
    Public WriteOnly Property FindByReceiveID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindReceiveID = " ReceiveID > 0 "

                Case -2
                    fsFindReceiveID = " ReceiveID = 0 "

                Case -3
                    fsFindReceiveID = " ReceiveID >= 0 "

                Case Else
                    fsFindReceiveID = " ReceiveID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' The ID setters from here share one scheme: 0 removes the filter, -2 matches 0, -3 matches
    ''' any positive value, and any other value matches exactly. For example, 42 gives " AND
    ''' ReceiveInstID = 42".
    ''' </summary>
    Public WriteOnly Property FindByReceiveInstID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindReceiveInstID = ""
                Case -2
                    fsFindReceiveInstID = " AND ReceiveInstID =0 "
                Case -3
                    fsFindReceiveInstID = " AND ReceiveInstID >0 "
                Case Else
                    fsFindReceiveInstID = " AND ReceiveInstID = " & Value
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByDiscrepancyInstID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindDiscrepancyInstID = ""
                Case -2
                    fsFindDiscrepancyInstID = " AND DiscrepancyInstID =0 "
                Case -3
                    fsFindDiscrepancyInstID = " AND DiscrepancyInstID >0 "
                Case Else
                    fsFindDiscrepancyInstID = " AND DiscrepancyInstID = " & Value
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByReceiveNo() As String
        Set(ByVal Value As String)
            If Not Value = "" Then
                _FindByReceiveNo = Value
                fsFindReceiveNo = " AND ReceiveNo = @ReceiveNo"
            Else
                fsFindReceiveNo = ""
            End If
        End Set
    End Property
    Public WriteOnly Property FindByPurchaseNo() As String
        Set(ByVal Value As String)
            If Not Value = "" Then
                _FindByPurchaseNo = Value
                fsFindPurchaseNo = " AND PurchaseNo = @PurchaseNo"
            Else
                fsFindPurchaseNo = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses the same 0, -2, -3 and exact-match scheme as the other ID filters.
    ''' </summary>
    Public WriteOnly Property FindByPurchaseID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindPurchaseID = ""
                Case -2
                    fsFindPurchaseID = " AND PurchaseID =0 "
                Case -3
                    fsFindPurchaseID = " AND PurchaseID >0 "
                Case Else
                    fsFindPurchaseID = " AND PurchaseID = " & Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Uses the same 0, -2, -3 and exact-match scheme. FieldID is used only in the SQL WHERE clause
    ''' and is not a grid column.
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
    Public WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindSupplierID = ""
                Case -2
                    fsFindSupplierID = " AND SupplierID =0 "
                Case -3
                    fsFindSupplierID = " AND SupplierID >0 "
                Case Else
                    fsFindSupplierID = " AND SupplierID = " & Value
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByMaterialID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindMaterialID = ""
                Case -2
                    fsFindMaterialID = " AND MaterialID =0 "
                Case -3
                    fsFindMaterialID = " AND MaterialID >0 "
                Case Else
                    fsFindMaterialID = " AND MaterialID = " & Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The cases are checked in order, so 0 matches the first range and filters PaymentID = 0,
    ''' unlike the other ID setters, where 0 removes the filter. Here -2 removes the filter, -3
    ''' keeps positive IDs, and any other negative value matches exactly, so -1 gives " AND
    ''' PaymentID = -1".
    ''' </summary>
    Public WriteOnly Property FindByPaymentID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0 To Int32.MaxValue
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
    ''' Works like FindByPaymentID over the Int16 range: 0 to Int16.MaxValue and other negatives
    ''' match exactly, -2 removes the filter, and -3 keeps positive values.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Int16
        Set(ByVal Value As Int16)
            Select Case Value
                Case 0 To Int16.MaxValue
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
    ''' Works like FindByORGANIZATION_ID, but on BillOrgID.
    ''' </summary>
    Public WriteOnly Property FindByBillOrgID() As Int16
        Set(ByVal Value As Int16)
            Select Case Value
                Case 0 To Int16.MaxValue
                    fsFindBillOrgID = " AND BillOrgID = " & Value
                Case -2
                    fsFindBillOrgID = ""
                Case -3
                    fsFindBillOrgID = " AND BillOrgID >0 "
                Case Else
                    fsFindBillOrgID = " AND BillOrgID = " & Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' No selects zero and negative quantities, Yes selects only positive ones, and None adds no
    ''' clause.
    ''' </summary>
    Public WriteOnly Property FindByReceivePositive() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindReceivePositive = " AND ReceiveQuantity <= 0 "
                Case eBoolean.Yes
                    fsFindReceivePositive = " AND ReceiveQuantity > 0 "
                Case Else
                    fsFindReceivePositive = ""
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Compares the bit column to 0 or 1; None adds no clause.
    ''' </summary>
    Public WriteOnly Property FindByPurchaseClear() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindPurchaseClear = " AND PurchaseClear = 0 "
                Case eBoolean.Yes
                    fsFindPurchaseClear = " AND PurchaseClear = 1 "
                Case Else
                    fsFindPurchaseClear = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Yes selects rows that either do not wait for the purchase instance to clear, or whose
    ''' instance has cleared. No selects rows that are still waiting. When both flags are 0 or 1,
    ''' the two choices split the rows with no overlap.
    ''' </summary>
    Public WriteOnly Property FindByReadyToBill() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindReadyToBill = " AND (BillAfterInstClear = 1 AND PurchaseInstClear = 0) "
                Case eBoolean.Yes
                    fsFindReadyToBill = " AND ((BillAfterInstClear = 1 AND PurchaseInstClear = 1) OR (BillAfterInstClear = 0)) "
                Case Else
                    fsFindReadyToBill = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' BillDone = 0 for No and 1 for Yes; None adds no clause.
    ''' </summary>
    Public WriteOnly Property FindByBillDone() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindBillDone = " AND BillDone = 0 "
                Case eBoolean.Yes
                    fsFindBillDone = " AND BillDone = 1 "
                Case Else
                    fsFindBillDone = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The four To flags below follow the same 0, 1 or no-clause pattern.
    ''' </summary>
    Public WriteOnly Property FindByToDebit() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindToDebit = " AND ToDebit = 0 "
                Case eBoolean.Yes
                    fsFindToDebit = " AND ToDebit = 1 "
                Case Else
                    fsFindToDebit = ""
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByToReturn() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindToReturn = " AND ToReturn = 0 "
                Case eBoolean.Yes
                    fsFindToReturn = " AND ToReturn = 1 "
                Case Else
                    fsFindToReturn = ""
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByToReplace() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindToReplace = " AND ToReplace = 0 "
                Case eBoolean.Yes
                    fsFindToReplace = " AND ToReplace = 1 "
                Case Else
                    fsFindToReplace = ""
            End Select
        End Set
    End Property

    Public WriteOnly Property FindByToDispose() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindToDispose = " AND ToDispose = 0 "
                Case eBoolean.Yes
                    fsFindToDispose = " AND ToDispose = 1 "
                Case Else
                    fsFindToDispose = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Filters on a single receive date and replaces any From or Till range set earlier.
    ''' </summary>
    Public WriteOnly Property FindByReceiveDate() As Date
        Set(ByVal Value As Date)
            _FindByReceiveDate = Value
            ' Pass Nothing (Date.MinValue) to remove the date filter.
            If Not Value = Nothing Then
                ' The date is written in ISO 8601 (format "s", always invariant), which SQL Server
                ' reads the same way under any language or date setting. Setting an exact date
                ' clears both period bounds.
                fsFindReceivePeriod = " AND ReceiveDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindReceivePeriod = ""
            End If
            _FindFromReceiveDate = Nothing
            _FindTillReceiveDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Sets the start of an inclusive BETWEEN range and repairs the end when needed. If no end is
    ''' set, the end jumps to a fixed far-future bound. If the end is earlier than the new start,
    ''' the end is raised to the start, so the range becomes that single day.
    ''' </summary>
    Public WriteOnly Property FindFromReceiveDate() As Date
        Set(ByVal Value As Date)
            _FindFromReceiveDate = Value
            If Not Value = Nothing Then
                ' An end that is not set is Date.MinValue, so it is always earlier than a real
                ' start, and the inner check tells the two cases apart.
                If _FindTillReceiveDate < _FindFromReceiveDate Then
                    If _FindTillReceiveDate = Nothing Then
                        _FindTillReceiveDate = #12/31/2078#
                    Else : _FindTillReceiveDate = _FindFromReceiveDate
                    End If
                End If
                ' .Date drops the time and "s" writes the date in the sortable invariant form
                ' yyyy-MM-ddTHH:mm:ss, so both bounds are midnight of their day.
                fsFindReceivePeriod = " AND ReceiveDate BETWEEN '" & _FindFromReceiveDate.Date.ToString("s") & "' AND '" & _FindTillReceiveDate.Date.ToString("s") & "'"
            Else
                ' Clearing the start removes the date clause but keeps _FindTillReceiveDate, so
                ' the next start that is set is paired with that old end.
                fsFindReceivePeriod = ""
            End If
            _FindByReceiveDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Sets the end of the range, mirroring FindFromReceiveDate. If no start is set, the start
    ''' drops to a fixed early bound. If the start is later than the new end, the start is lowered
    ''' to the end, giving a single-day range.
    ''' </summary>
    Public WriteOnly Property FindTillReceiveDate() As Date
        Set(ByVal Value As Date)
            _FindTillReceiveDate = Value
            If Not Value = Nothing Then
                ' OrElse also covers an unset start (Date.MinValue), which would otherwise pass
                ' the range check without getting its early default.
                If _FindFromReceiveDate > _FindTillReceiveDate OrElse _FindFromReceiveDate = Nothing Then
                    If _FindFromReceiveDate = Nothing Then
                        _FindFromReceiveDate = #1/1/1920#
                    Else : _FindFromReceiveDate = _FindTillReceiveDate
                    End If
                End If
                fsFindReceivePeriod = " AND ReceiveDate BETWEEN '" & _FindFromReceiveDate.Date.ToString("s") & "' AND '" & _FindTillReceiveDate.Date.ToString("s") & "'"
            Else
                fsFindReceivePeriod = ""
            End If
            _FindByReceiveDate = Nothing
        End Set
    End Property

#End Region

#Region " Property View By Constraint "

    ''' <summary>
    ''' This fragment opens the RowFilter, so a value of 0 or less writes "ReceiveInstID &gt;0 "
    ''' instead of clearing it.
    ''' </summary>
    Public WriteOnly Property ViewByReceiveInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterReceiveInstID = "ReceiveInstID = " & Value.ToString
            Else
                vsFilterReceiveInstID = "ReceiveInstID >0 "
            End If
            ' Every ViewBy setter refilters at once, so setting several of them in a row rebinds
            ' the grid once for each.
            sbrViewMaterialReceive()
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 or less removes the clause; a positive value adds an exact match.
    ''' </summary>
    Public WriteOnly Property ViewByPurchaseInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterPurchaseInstID = " AND PurchaseInstID = " & Value.ToString
            Else
                vsFilterPurchaseInstID = ""
            End If
            sbrViewMaterialReceive()
        End Set
    End Property

    ''' <summary>
    ''' CategoryID is filtered only in the view, and only a positive value adds the clause.
    ''' </summary>
    Public WriteOnly Property ViewByCategoryID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterCategoryID = " AND CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = ""
            End If
            sbrViewMaterialReceive()
        End Set
    End Property

    ''' <summary>
    ''' A positive value filters the loaded rows on the client, unlike FindByMaterialID, which
    ''' filters in the query.
    ''' </summary>
    Public WriteOnly Property ViewByMaterialID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterMaterialID = " AND MaterialID = " & Value.ToString
            Else
                vsFilterMaterialID = ""
            End If
            sbrViewMaterialReceive()
        End Set
    End Property

    ''' <summary>
    ''' Matches the text anywhere in MaterialNameNo with LIKE '%text%'; the input is passed through
    ''' fcnLikeText before it is placed into the filter.
    ''' </summary>
    Public WriteOnly Property ViewByMaterialNameNo() As String
        Set(ByVal Value As String)
            If Not Value = "" Then
                vsFilterMaterialNameNo = " AND MaterialNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterMaterialNameNo = ""
            End If
            sbrViewMaterialReceive()
        End Set
    End Property

#End Region

#Region "Property Sort By"

    ''' <summary>
    ''' Changes only the ORDER BY used by the next LoadMaterialReceive. A value outside the enum is
    ''' still stored in _SortBy but leaves the sort text unchanged.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            SortBy = _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value

            Select Case Value

                Case eSortOrder.ReceiveID
                    osSortMaterialReceive = " ReceiveID "
                Case eSortOrder.ReceiveID_Desc
                    osSortMaterialReceive = " ReceiveID DESC "
                Case eSortOrder.ReceiveDate
                    osSortMaterialReceive = " ReceiveDate "
                Case eSortOrder.ReceiveDate_Desc
                    osSortMaterialReceive = " ReceiveDate DESC "

            End Select
        End Set
    End Property

#End Region

#Region "Data Field Visibility and Style"

    ''' <summary>
    ''' Rebuilds the grid's only table style. Every column is created with width 0, which hides it
    ''' but keeps its place, and then the chosen style widens and aligns a subset. Widths come from
    ''' the control's Width at the time of assignment; a later resize does not recompute them.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            ShowColumn = _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            ' Clearing first leaves exactly one style, so the one built here is the one the grid
            ' uses.
            Me.TableStyles.Clear()
            Dim TableStyle As New DataGridTableStyle
            With TableStyle
                ' Must equal the table name passed to Fill in sbrFillMaterialReceiveGrid, or the
                ' grid ignores this style.
                .MappingName = "dtMaterialReceive_PurchaseOrder"
                .AlternatingBackColor = Color.WhiteSmoke
                ' Only the ReceiveRecord_Auto style turns off sorting by clicking a column header.
                If _ShowColumn = eGridStyle.ReceiveRecord_Auto Then .AllowSorting = False
            End With

            ' Views Fields
            Dim bds1 As New DataGridTextBoxColumn
            ' Width 0 hides the column while keeping its position among the cells that
            ' sbrTransferToVariable reads.
            With bds1
                .MappingName = "ReceiveID"
                .HeaderText = "RecID"
                .Width = 0
            End With
            Dim bds2 As New DataGridTextBoxColumn
            With bds2
                .MappingName = "ReceiveInstID"
                .HeaderText = "RecIID"
                .Width = 0
            End With
            Dim bds3 As New DataGridTextBoxColumn
            With bds3
                .MappingName = "DiscrepancyInstID"
                .HeaderText = "DisIID"
                .Width = 0
            End With

            Dim bds4 As New DataGridTextBoxColumn
            With bds4
                .MappingName = "PurchaseID"
                .HeaderText = "PurID"
                .Width = 0
            End With
            Dim bds5 As New DataGridTextBoxColumn
            With bds5
                .MappingName = "PurchaseInstID"
                .HeaderText = "PurIID"
                .Width = 0
            End With

            Dim bds16 As New DataGridTextBoxColumn
            With bds16
                .MappingName = "SupplierID"
                .HeaderText = "SupID"
                .Width = 0
            End With

            Dim bds7 As New DataGridTextBoxColumn
            With bds7
                .MappingName = "MaterialID"
                .HeaderText = "MatID"
                .Width = 0
            End With
            Dim bds18 As New DataGridTextBoxColumn
            With bds18
                .MappingName = "CurrencyID"
                .HeaderText = "CurID"
                .Width = 0
            End With
            Dim bds9 As New DataGridTextBoxColumn
            With bds9
                .MappingName = "QuoteID"
                .HeaderText = "QuoID"
                .Width = 0
            End With

            Dim bds20 As New DataGridTextBoxColumn
            With bds20
                .MappingName = "PaymentID"
                .HeaderText = "PayID"
                .Width = 0
            End With
            Dim bds27 As New DataGridTextBoxColumn
            With bds27
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With
            Dim bds28 As New DataGridTextBoxColumn
            With bds28
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width = 0
            End With

            Dim bds13 As New DataGridTextBoxColumn
            With bds13
                .MappingName = "ReceiveNo"
                .HeaderText = "Sup DO No"
                .Width = 0
            End With
            Dim bds14 As New DataGridTextBoxColumn
            With bds14
                .MappingName = "ReceiveDate"
                .HeaderText = "Rec Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim bds15 As New DataGridTextBoxColumn
            With bds15
                .MappingName = "DiscrepancyNo"
                .HeaderText = "Discrep. No"
                .Width = 0
            End With

            Dim bds36 As New DataGridTextBoxColumn
            With bds36
                .MappingName = "ReceiveExtended"
                .HeaderText = "Extended"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim bds37 As New DataGridTextBoxColumn
            With bds37
                .MappingName = "ReceiveDiscountSum"
                .HeaderText = "Gross"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim bds45 As New DataGridTextBoxColumn
            With bds45
                .MappingName = "ReceiveQuantity"
                .HeaderText = "Rec Qty"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim bds11 As New DataGridTextBoxColumn
            With bds11
                .MappingName = "PurchaseNo"
                .HeaderText = "PO No"
                .Width = 0
            End With

            Dim bds12 As New DataGridTextBoxColumn
            With bds12
                .MappingName = "PurchaseQuantity"
                .HeaderText = "Pur Qty"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim bds17 As New DataGridTextBoxColumn
            With bds17
                .MappingName = "ClearQuantity"
                .HeaderText = "Clr Qty"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim bds40 As New DataGridTextBoxColumn
            With bds40
                .MappingName = "PurchaseBalance"
                .HeaderText = "Pur Bal"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With

            Dim bds19 As New DataGridTextBoxColumn
            With bds19
                .MappingName = "MaterialTolerance"
                .HeaderText = "Tol"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim bds4x2 As New DataGridTextBoxColumn
            With bds4x2
                .MappingName = "CompanyNameBranch"
                .HeaderText = "Company"
                .Width = 0
            End With
            Dim bds8 As New DataGridTextBoxColumn
            With bds8
                .MappingName = "MaterialNameNo"
                .HeaderText = "Material"
                .Width = 0
            End With
            Dim bds26 As New DataGridTextBoxColumn
            With bds26
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
            End With

            Dim bds46 As New DataGridTextBoxColumn
            With bds46
                .MappingName = "ReceiveNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            Dim bds27x2 As New DataGridTextBoxColumn
            With bds27x2
                .MappingName = "Symbol"
                .HeaderText = "Sym"
                .Width = 0
            End With
            Dim bds10 As New DataGridTextBoxColumn
            With bds10
                .MappingName = "PurchaseCost"
                .HeaderText = "Cost"
                .Format = sUnitCostFormat
                .Width = 0
            End With
            Dim bds21 As New DataGridTextBoxColumn
            With bds21
                .MappingName = "QuoteTax"
                .HeaderText = "Duty"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim bds20x2 As New DataGridTextBoxColumn
            With bds20x2
                .MappingName = "QuoteGST"
                .HeaderText = "VAT"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim bds39 As New DataGridTextBoxColumn
            With bds39
                .MappingName = "PurchaseCharge"
                .HeaderText = "Chrg"
                .Format = sPercentFormat
                .Width = 0
            End With

            Dim bds29 As New DataGridTextBoxColumn
            With bds29
                .MappingName = "PurchaseFee"
                .HeaderText = "Fee"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim bds38 As New DataGridTextBoxColumn
            With bds38
                .MappingName = "PurchaseDiscount"
                .HeaderText = "Discount"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim bds41 As New DataGridTextBoxColumn
            With bds41
                .MappingName = "PurchaseSurcharge"
                .HeaderText = "Surcharge"
                .Format = sCurrencyFormat
                .Width = 0
            End With

            Dim bds22 As New DataGridTextBoxColumn
            With bds22
                .MappingName = "PaymentMode"
                .HeaderText = "Payment Mode"
                .Width = 0
            End With
            Dim bds24 As New DataGridTextBoxColumn
            With bds24
                .MappingName = "PaymentTerm"
                .HeaderText = "Term"
                .Width = 0
            End With

            Dim bds1b As New DataGridBoolColumn
            With bds1b
                .MappingName = "ShipToStock"
                .HeaderText = "STS"
                .Width = 0
            End With
            Dim bds3b As New DataGridBoolColumn
            With bds3b
                .MappingName = "PurchaseClear"
                .HeaderText = "Pur Clr"
                .Width = 0
            End With
            Dim bds4b As New DataGridBoolColumn
            With bds4b
                .MappingName = "DiscrepancyClear"
                .HeaderText = "Dis Clr"
                .Width = 0
            End With
            Dim bds5b As New DataGridBoolColumn
            With bds5b
                .MappingName = "BillDone"
                .HeaderText = "Billed"
                .Width = 0
            End With
            Dim bds6b As New DataGridBoolColumn
            With bds6b
                .MappingName = "BillAfterInstClear"
                .HeaderText = "BAPOC"
                .Width = 0
            End With
            Dim bds2b As New DataGridBoolColumn
            With bds2b
                .MappingName = "PurchaseInstClear"
                .HeaderText = "PO Clr"
                .Width = 0
            End With
            Dim bds4xb As New DataGridBoolColumn
            With bds4xb
                .MappingName = "IntangibleItem"
                .HeaderText = "Intang"
                .Width = 0
            End With
            Dim bds7b As New DataGridBoolColumn
            With bds7b
                .MappingName = "ToDebit"
                .HeaderText = "Debit"
                .Width = 0
            End With
            Dim bds10b As New DataGridBoolColumn
            With bds10b
                .MappingName = "ToReturn"
                .HeaderText = "Return"
                .Width = 0
            End With
            Dim bds9b As New DataGridBoolColumn
            With bds9b
                .MappingName = "ToReplace"
                .HeaderText = "Replace"
                .Width = 0
            End With
            Dim bds8b As New DataGridBoolColumn
            With bds8b
                .MappingName = "ToDispose"
                .HeaderText = "Dispose"
                .Width = 0
            End With

            ' Each case first subtracts the row header and its fixed-width columns from the
            ' control width, then splits the rest by fractions that add up to 1.
            With TableStyle.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.MaterialReceive_Auto
                        ' Three 40-pixel check columns take 120 pixels. For example, with a Width
                        ' of 800: (800 - 57 - 120) * 0.55 = 342.65, which is stored as 343 when
                        ' the Double is converted to the Integer Width. The remaining 0.15 shares
                        ' are 93 each.
                        bds8.Width = (Width - iRowHeaderWidth - 120) * 0.55
                        With bds45
                            .Width = (Width - iRowHeaderWidth - 120) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With bds40
                            .Width = (Width - iRowHeaderWidth - 120) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        bds26.Width = (Width - iRowHeaderWidth - 120) * 0.15

                        With bds1b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With bds3b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With bds5b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                    Case eGridStyle.SupplierBill_Auto
                        ' The 80 pixels are for the Symbol and PurchaseClear columns, which are 40
                        ' wide each; the fractions 0.15, 0.45, 0.15, 0.1 and 0.15 share the rest.
                        bds13.Width = (Width - iRowHeaderWidth - 80) * 0.15
                        bds8.Width = (Width - iRowHeaderWidth - 80) * 0.45
                        With bds45
                            .Width = (Width - iRowHeaderWidth - 80) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        bds26.Width = (Width - iRowHeaderWidth - 80) * 0.1
                        With bds27x2
                            .Width = 40
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With bds37
                            .Width = (Width - iRowHeaderWidth - 80) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With bds3b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                    Case eGridStyle.MaterialReceiveQuery_Auto
                        ' The 190 pixels are the 70-pixel date column plus three 40-pixel check
                        ' columns.
                        bds11.Width = (Width - iRowHeaderWidth - 190) * 0.1
                        bds13.Width = (Width - iRowHeaderWidth - 190) * 0.125
                        bds14.Width = 70
                        With bds45
                            .Width = (Width - iRowHeaderWidth - 190) * 0.125
                            .Alignment = HorizontalAlignment.Right
                        End With
                        bds8.Width = (Width - iRowHeaderWidth - 190) * 0.425
                        With bds40
                            .Width = (Width - iRowHeaderWidth - 190) * 0.125
                            .Alignment = HorizontalAlignment.Right
                        End With
                        bds26.Width = (Width - iRowHeaderWidth - 190) * 0.1
                        With bds1b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With bds3b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With bds5b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                    Case eGridStyle.ReceiveRecord_Auto
                        ' The 150 pixels are the 70-pixel date column plus two 40-pixel check
                        ' columns.
                        bds13.Width = (Width - iRowHeaderWidth - 150) * 0.4
                        bds14.Width = 70
                        With bds45
                            .Width = (Width - iRowHeaderWidth - 150) * 0.4
                            .Alignment = HorizontalAlignment.Right
                        End With
                        bds26.Width = (Width - iRowHeaderWidth - 150) * 0.2
                        With bds1b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                        With bds5b
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                    Case eGridStyle.ReceiveDiscrepancy_Auto
                        ' No fixed-width column is shown, so nothing but the row header is
                        ' subtracted.
                        bds13.Width = (Width - iRowHeaderWidth - 0) * 0.15
                        bds8.Width = (Width - iRowHeaderWidth - 0) * 0.4
                        With bds45
                            .Width = (Width - iRowHeaderWidth - 0) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With

                        bds46.Width = (Width - iRowHeaderWidth - 0) * 0.25
                End Select
                ' The Add order below sets the cell positions that sbrTransferToVariable reads,
                ' from 0 for ReceiveID to 40 for ToReplace. Columns built above but not added here
                ' take no position.
                .Add(bds1)
                .Add(bds2)
                .Add(bds4)
                .Add(bds5)
                .Add(bds3)
                .Add(bds16)
                .Add(bds7)
                .Add(bds9)
                .Add(bds20)
                .Add(bds27)
                .Add(bds28)
                .Add(bds4x2)
                .Add(bds11)
                .Add(bds13)
                .Add(bds14)
                .Add(bds8)
                .Add(bds12)
                .Add(bds45)
                .Add(bds40)
                .Add(bds19)
                .Add(bds26)
                .Add(bds27x2)
                .Add(bds36)
                .Add(bds37)
                .Add(bds41)
                .Add(bds21)
                .Add(bds20x2)
                .Add(bds46)
                .Add(bds22)
                .Add(bds24)
                .Add(bds1b)
                .Add(bds3b)
                .Add(bds4b)
                .Add(bds5b)
                .Add(bds6b)
                .Add(bds2b)
                .Add(bds4xb)
                .Add(bds10b)
                .Add(bds8b)
                .Add(bds7b)
                .Add(bds9b)

            End With
            ' The style takes effect once it is added, as long as its MappingName matches the
            ' bound table.
            Me.TableStyles.Add(TableStyle)
        End Set
    End Property

#End Region

#End Region

End Class
