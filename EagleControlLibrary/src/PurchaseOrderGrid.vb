' Shows purchase-order rows from the vPurchaseOrder_Cost_Warehouse view in a DataGrid and copies
' the selected row into public fields. Callers first set the connection, format, Find and Sort
' properties, each of which only stores a text fragment. LoadPurchaseOrder then joins those
' fragments into one SELECT, fills the shared DataSet table dtPurchaseOrder_Cost and binds a fresh
' DataView to the grid. The ViewBy properties narrow that loaded view with a RowFilter and rebind
' at once, with no database call. ShowColumn builds the table style whose column order fixes the
' indexes TransferToVariable reads, so the two must change together.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.PaintEventArgs
Imports Microsoft.VisualBasic

Public Class PurchaseOrderGrid
    Inherits DataGrid

#Region " Declaration "

    ''' <summary>
    ''' None, the zero value, means no filter in FindByPurchaseClear and FindByPurchaseInstPrint;
    ''' Yes and No become comparisons with 1 and 0 in the SQL.
    ''' </summary>
    Public Enum eBoolean As Integer
        None
        Yes
        No
    End Enum
    ''' <summary>
    ''' Chosen through SortBy; each member maps to one ORDER BY column, and the _Desc members add
    ''' DESC.
    ''' </summary>
    Public Enum eSortOrder As Integer
        ETA
        ETA_Desc
        PurchaseID
        PurchaseID_Desc
        MaterialID
        MaterialID_Desc
        MaterialNameNo
        MaterialNameNo_Desc
    End Enum
    ''' <summary>
    ''' Chooses which columns ShowColumn widens and how the width is shared; every other column
    ''' stays at width 0.
    ''' </summary>
    Public Enum eGridStyle As Integer
        PurchaseOrder_Auto
        PurchaseOrderQuery_Auto
        MaterialReceive_Auto
    End Enum
    Public Enum eDesign As Integer
        No
        Yes
    End Enum

    ''' <summary>
    ''' iRowCount is the number of rows fetched by the last load, before any ViewBy RowFilter, so it
    ''' can exceed the rows shown; iRowIndex is set only by TransferToVariable.
    ''' </summary>
    Private iRowCount As Integer, iRowIndex As Integer

    ''' <summary>
    ''' Connection settings read on every load; an empty ServerName or Database is replaced by a
    ''' default in its setter.
    ''' </summary>
    Private _ServerName As String, _Database As String
    Private _UserID As String, _Password As String
    ''' <summary>
    ''' False only while LoadPurchaseOrder refills the grid, and read through NotLoadDataSet.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    ''' <summary>
    ''' Format strings read by ShowColumn while it builds the columns; changing them later has no
    ''' effect until ShowColumn is set again.
    ''' </summary>
    Private sMaterialQuantityFormat As String, sPercentFormat As String, sCurrencyFormat As String
    Private sUnitCostFormat As String, sDateFormat As String
    ''' <summary>
    ''' Connection string, rebuilt on every load from the four connection fields.
    ''' </summary>
    Private sEagleControlString As String
    ''' <summary>
    ''' The DataSet is reused across loads and only cleared, while each load replaces the DataView;
    ''' ViewBy filters act on whichever view is current.
    ''' </summary>
    Private dvPurchaseOrder As New DataView, dsPurchaseOrder As New DataSet

    ''' <summary>
    ''' Pixels reserved for the row header when ShowColumn shares the grid width among columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Public row fields filled only by TransferToVariable; they keep the values or defaults of its
    ''' last call until it runs again.
    ''' </summary>
    Public piPurchaseID As Integer, piPurchaseInstID As Integer, piSupplierID As Integer, piMaterialID As Integer
    Public piQuoteID As Integer, piCostID As Integer, piEmployeeID As Integer
    Public psPurchaseNo As String, psQuoteNo As String, psCompanyNameBranch As String
    Public psMaterialNameNo As String, psUnitSign As String, psSymbol As String, psCurrencyName As String
    Public ptPurchaseNote As String
    Public pyPurchaseDate As Date, pyPurchaseETA As Date, pyWarehouseDate As Date
    Public pdPurchaseQuantity As Decimal, pdClearQuantity As Decimal, pdPurchaseBalance As Decimal, pdMaterialBalance As Decimal
    Public pcMaterialTolerance As Decimal, pdMaterialMOQ As Decimal, pmPurchaseCost As Decimal
    Public pmPurchaseFee As Decimal, pmPurchaseSurcharge As Decimal, pmPurchaseExtended As Decimal, pmPurchaseDiscountSum As Decimal
    Public pcPurchaseCharge As Decimal, pcQuoteTax As Decimal, pcQuoteGST As Decimal
    Public pbPurchaseClear As Boolean, pbIntangibleItem As Boolean

    ''' <summary>
    ''' Sets the three fragments that must never be empty: the first WHERE condition, which has no
    ''' leading AND, the ORDER BY column, and the first RowFilter condition. Every other Find and
    ''' ViewBy fragment starts as Nothing, which VB joins as an empty string.
    ''' </summary>
    Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        fsFindPurchaseInstID = " PurchaseInstID > 0 "
        ' _SortBy still holds ETA, the enum's zero value, so SortBy reads ETA until it is set,
        ' while the query orders by PurchaseID.
        osSortPurchaseOrder = " PurchaseID "
        vsFilterPurchaseInstID = "PurchaseInstID > 0 "
    End Sub

#End Region

#Region " Public Interface "

    ''' <summary>
    ''' Wraps the refill so that NotLoadDataSet reads False while it runs. Find and Sort properties
    ''' set earlier take effect here. The reload replaces the view, so an earlier ViewBy filter is
    ''' applied again only when a ViewBy property is next set.
    ''' </summary>
    Public Sub LoadPurchaseOrder()
        _NotLoadDataSet = False
        sbrFillPurchaseOrderGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call this after the current row changes; it copies the row at CurrentRowIndex into the
    ''' public p fields.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

#End Region

#Region " Public Property "

    ReadOnly Property RowCount() As Integer
        Get
            RowCount = iRowCount
        End Get
    End Property

    ''' <summary>
    ''' The row read by the last TransferToVariable, which may differ from the grid's live current
    ''' row.
    ''' </summary>
    ReadOnly Property RowIndex() As Integer
        Get
            RowIndex = iRowIndex
        End Get
    End Property

    ''' <summary>
    ''' Returns the DataSet the grid itself uses, so the next load clears whatever the caller sees
    ''' in it.
    ''' </summary>
    ReadOnly Property DataSet() As DataSet
        Get
            DataSet = dsPurchaseOrder
        End Get
    End Property

    WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            ' Nothing also equals "" in VB, so an empty or Nothing value falls back to (local).
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' Same fallback rule as ServerName, giving the database Eagle1.
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' True except while LoadPurchaseOrder is running.
    ''' </summary>
    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            NotLoadDataSet = _NotLoadDataSet
        End Get
    End Property

    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            ' Any value other than eDesign.No sets the flag.
            If Value = eDesign.No Then bDesign = False Else bDesign = True
        End Set
    End Property

    WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                ' The default n0 shows whole numbers with grouping; for example, 1234.5 shows as
                ' 1,235 under an English culture.
                sMaterialQuantityFormat = "n0"
            Else
                Me.sMaterialQuantityFormat = Value
            End If
        End Set
    End Property

    WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                ' The default p0 multiplies by 100 and drops the decimals; for example, 0.15 shows
                ' as 15 percent.
                sPercentFormat = "p0"
            Else
                Me.sPercentFormat = Value
            End If
        End Set
    End Property

    WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                ' The default n2 shows two decimals with grouping; for example, 1234.5 shows as
                ' 1,234.50 under an English culture.
                sCurrencyFormat = "n2"
            Else
                Me.sCurrencyFormat = Value
            End If
        End Set
    End Property

    WriteOnly Property UnitCostFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                ' Used only by the Cost column; it has the same n2 default as CurrencyFormat but
                ' is set on its own.
                sUnitCostFormat = "n2"
            Else
                Me.sUnitCostFormat = Value
            End If
        End Set
    End Property

    WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                ' An empty format leaves the date columns to the default date text of the current
                ' culture.
                sDateFormat = ""
            Else
                Me.sDateFormat = Value
            End If
        End Set
    End Property

#End Region

#Region " PurchaseOrderGrid - Subroutine "

    ''' <summary>
    ''' Builds the connection string and the SELECT, refills dtPurchaseOrder_Cost and binds a new
    ''' DataView. Errors inside the Try are shown with MsgBox and not raised, so a failed Fill
    ''' leaves RowCount at 0, the same as an empty result.
    ''' </summary>
    Private Sub sbrFillPurchaseOrderGrid()

        '*****************************************************************************
        'SubRoutine Name            :   sbrFillPurchaseOrderGrid
        'Input Arguments            :   none
        'Returns                    :   none
        'Description                :   Load the permanent Purchase Order list views
        'Modification history       :
        '
        '   Date        Reason
        '   15/04/2005  Rewrite to update new Database
        '   30/08/2005  Include WarehouseDate
        '******************************************************************************

        If _UserID = "" Then
            ' A UserID that is empty or never set (Nothing equals "" in VB) selects integrated
            ' security, so a password given alone is ignored.
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; " & _
                        "User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If
        Dim cn As New SqlConnection(sEagleControlString)
        Dim cmPurchaseOrder As New SqlCommand
        ' Every Find fragment follows the PurchaseInstID condition, which is why only that one has
        ' no leading AND. With the defaults and FindBySupplierID = 12, the clause reads WHERE
        ' PurchaseInstID > 0 AND SupplierID = 12 ORDER BY PurchaseID.
        Dim sslPurchaseOrder As String = "SELECT * " & _
                    "FROM vPurchaseOrder_Cost_Warehouse " & _
                    "WHERE " & fsFindPurchaseInstID & fsFindORGANIZATION_ID & fsFindWarehouseOrgID & fsFindShipOrgID & _
                    fsFindBillOrgID & fsFindPurchaseNo & fsFindFieldID & fsFindSupplierID & _
                    fsFindMaterialID & fsFindPurchaseClear & fsFindPurchaseInstPrint & fsFindPurchasePeriod & _
                    fsFindETAPeriod & " ORDER BY " & osSortPurchaseOrder

        ' The adapter opens the closed connection for Fill and closes it afterwards, so no
        ' explicit Open or Close is needed.
        Dim dtaPurchaseOrder As New SqlDataAdapter(sslPurchaseOrder, cn)

        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        ' Clear empties the rows but keeps the table, so the Fill below adds rows to the same
        ' dtPurchaseOrder_Cost and does not create a second table.
        dsPurchaseOrder.Clear()
        ' Reset first so that a failed Fill reports 0 rows.
        iRowCount = 0

        Try
            ' This table name must equal the MappingName set in ShowColumn, or the grid ignores
            ' the table style and shows default columns.
            dtaPurchaseOrder.Fill(dsPurchaseOrder, "dtPurchaseOrder_Cost")
            ' Counted from the table, before any RowFilter is applied.
            iRowCount = dsPurchaseOrder.Tables("dtPurchaseOrder_Cost").Rows.Count
            ' A new view has no RowFilter, so ViewBy filters from before this load no longer
            ' apply, though their fragments stay stored.
            dvPurchaseOrder = New DataView(dsPurchaseOrder.Tables("dtPurchaseOrder_Cost"))
            dvPurchaseOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvPurchaseOrder
            sbrNoFocusWhenEmpty(Me, dvPurchaseOrder)
        Catch ex As Exception
            ' When Fill itself fails, the grid stays unbound with RowCount 0, and the error is
            ' shown rather than rethrown.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the current row by column position. The positions follow the order of the Add calls in
    ''' ShowColumn, so adding, removing or reordering columns there shifts every index here.
    ''' </summary>
    Private Sub sbrTransferToVariable()

        '*****************************************************************************
        'SubRoutine Name            :   sbrTransferToVariable
        'Input Arguments            :   none
        'Returns                    :   none
        'Description                :   Transfer data from Data Grid to variables
        'Modification history       :
        '
        '   Date        Reason
        '   08/10/2005  Add manual rows
        '******************************************************************************

        iRowIndex = CurrentRowIndex
        ' CurrentRowIndex is -1 when the grid has no current row; that case takes the defaults in
        ' the last branch.
        If iRowIndex >= 0 Then
            ' A null PurchaseID in column 0 gives the same defaults as having no row at all.
            If Not IsDBNull(Me(iRowIndex, 0)) Then
                With Me
                    ' Every style reads the same way, because each ShowColumn style adds all 34
                    ' columns in one order and only the widths differ.
                    Select Case Me._ShowColumn

                        Case Else
                            piPurchaseID = Me(iRowIndex, 0)
                            piPurchaseInstID = Me(iRowIndex, 1)
                            piSupplierID = Me(iRowIndex, 2)
                            piMaterialID = Me(iRowIndex, 3)
                            piQuoteID = Me(iRowIndex, 4)
                            piCostID = Me(iRowIndex, 5)
                            piEmployeeID = Me(iRowIndex, 6)

                            psCompanyNameBranch = Me(iRowIndex, 7)
                            psPurchaseNo = Me(iRowIndex, 8)
                            psQuoteNo = Me(iRowIndex, 9)
                            pyPurchaseDate = Me(iRowIndex, 10)
                            psMaterialNameNo = Me(iRowIndex, 11)
                            pdPurchaseQuantity = Me(iRowIndex, 12)
                            pdPurchaseBalance = Me(iRowIndex, 13)
                            pdClearQuantity = Me(iRowIndex, 14)
                            ' Only columns 15 and 16 are checked for DBNull. A null WarehouseDate
                            ' becomes 1 Jan 2000, and every other column is converted without a
                            ' check.
                            If IsDBNull(Me(iRowIndex, 15)) Then _
                                pyWarehouseDate = New Date(2000, 1, 1) Else pyWarehouseDate = Me(iRowIndex, 15)
                            ' A null stock balance, shown as a dash in the grid, is read as 0.
                            If IsDBNull(Me(iRowIndex, 16)) Then
                                pdMaterialBalance = 0
                            Else
                                pdMaterialBalance = Me(iRowIndex, 16)
                            End If
                            pcMaterialTolerance = Me(iRowIndex, 17)
                            pdMaterialMOQ = Me(iRowIndex, 18)
                            psUnitSign = Me(iRowIndex, 19)
                            pyPurchaseETA = Me(iRowIndex, 20)
                            psSymbol = Me(iRowIndex, 21)
                            psCurrencyName = Me(iRowIndex, 22)
                            pmPurchaseCost = Me(iRowIndex, 23)
                            pmPurchaseFee = Me(iRowIndex, 24)
                            pcPurchaseCharge = Me(iRowIndex, 25)
                            pcQuoteTax = Me(iRowIndex, 26)
                            pcQuoteGST = Me(iRowIndex, 27)

                            pmPurchaseExtended = Me(iRowIndex, 28)
                            pmPurchaseDiscountSum = Me(iRowIndex, 29)
                            pmPurchaseSurcharge = Me(iRowIndex, 30)
                            ptPurchaseNote = Me(iRowIndex, 31)
                            pbPurchaseClear = Me(iRowIndex, 32)
                            pbIntangibleItem = Me(iRowIndex, 33)

                    End Select
                End With
            Else
                ' Defaults for a row without a PurchaseID: zero IDs and amounts, empty text,
                ' today's date, and a purchase quantity of 1 rather than 0.
                With Me
                    piPurchaseID = 0
                    piPurchaseInstID = 0
                    piSupplierID = 0
                    piMaterialID = 0
                    piQuoteID = 0
                    piCostID = 0
                    piEmployeeID = 0

                    psCompanyNameBranch = ""
                    psPurchaseNo = ""
                    psQuoteNo = ""
                    pyPurchaseDate = Today
                    psMaterialNameNo = ""
                    pdPurchaseQuantity = 1
                    pdPurchaseBalance = 0
                    pdClearQuantity = 0
                    ' Today here, whereas a loaded row with a null WarehouseDate gets 1 Jan 2000.
                    pyWarehouseDate = Today
                    pdMaterialBalance = 0
                    pcMaterialTolerance = 0
                    pdMaterialMOQ = 0
                    psUnitSign = ""
                    pyPurchaseETA = Today
                    psSymbol = ""
                    psCurrencyName = ""

                    pmPurchaseCost = 0
                    pmPurchaseFee = 0
                    pcPurchaseCharge = 0
                    pcQuoteTax = 0
                    pcQuoteGST = 0
                    pmPurchaseExtended = 0
                    pmPurchaseDiscountSum = 0
                    pmPurchaseSurcharge = 0


                    ptPurchaseNote = ""
                    pbPurchaseClear = False
                    pbIntangibleItem = False
                End With
            End If
        Else
            ' The same defaults as the null-ID branch above; keep the two lists alike when either
            ' changes.
            piPurchaseID = 0
            piPurchaseInstID = 0
            piSupplierID = 0
            piMaterialID = 0
            piQuoteID = 0
            piCostID = 0
            piEmployeeID = 0

            psCompanyNameBranch = ""
            psPurchaseNo = ""
            psQuoteNo = ""
            pyPurchaseDate = Today
            psMaterialNameNo = ""
            pdPurchaseQuantity = 1
            pdPurchaseBalance = 0
            pdClearQuantity = 0
            pyWarehouseDate = Today
            pdMaterialBalance = 0
            pcMaterialTolerance = 0
            pdMaterialMOQ = 0
            psUnitSign = ""
            pyPurchaseETA = Today
            psSymbol = ""
            psCurrencyName = ""

            pmPurchaseCost = 0
            pmPurchaseFee = 0
            pcPurchaseCharge = 0
            pcQuoteTax = 0
            pcQuoteGST = 0
            pmPurchaseExtended = 0
            pmPurchaseDiscountSum = 0
            pmPurchaseSurcharge = 0


            ptPurchaseNote = ""
            pbPurchaseClear = False
            pbIntangibleItem = False
        End If
    End Sub

#End Region

#Region " PurchaseOrderGrid - Find "

    ''' <summary>
    ''' The first WHERE condition and the only Find fragment with no leading AND; it must never be
    ''' empty, or the WHERE clause would start with AND or be empty.
    ''' </summary>
    Private fsFindPurchaseInstID As String
    WriteOnly Property FindByPurchaseInstID() As Integer
        Set(ByVal Value As Integer)
            ' 0 selects rows with PurchaseInstID above 0, -2 only rows with 0, and -3 both. Any
            ' other value, including -1, is an exact match; for example, 57 gives PurchaseInstID =
            ' 57.
            Select Case Value
                Case 0
                    fsFindPurchaseInstID = " PurchaseInstID > 0 "

                Case -2
                    fsFindPurchaseInstID = " PurchaseInstID = 0 "

                Case -3
                    fsFindPurchaseInstID = " PurchaseInstID >= 0 "

                Case Else
                    fsFindPurchaseInstID = " PurchaseInstID = " & CStr(Value)

            End Select
        End Set
    End Property

    Private fsFindPurchaseNo As String
    WriteOnly Property FindByPurchaseNo() As String
        Set(ByVal sValue As String)
            ' An exact match with quotes doubled, so AB'12 becomes 'AB''12'; an empty value
            ' removes the condition.
            If Not sValue = "" Then
                fsFindPurchaseNo = " AND PurchaseNo = '" & Replace(sValue, "'", "''") & "'"
            Else
                fsFindPurchaseNo = ""
            End If
        End Set
    End Property

    Private fsFindFieldID As String
    WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            ' Unlike FindByPurchaseInstID, 0 here removes the condition; -2 keeps rows with 0, -3
            ' keeps rows above 0, and any other value is an exact match.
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

    Private fsFindSupplierID As String
    WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            ' Same code scheme as FindByFieldID.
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

    Private fsFindMaterialID As String
    WriteOnly Property FindByMaterialID() As Integer
        Set(ByVal Value As Integer)
            ' Same code scheme as FindByFieldID.
            Select Case Value
                Case 0
                    fsFindMaterialID = ""

                Case -2
                    fsFindMaterialID = " AND MaterialID =0 "

                Case -3
                    fsFindMaterialID = " AND MaterialID >0 "

                Case Else
                    fsFindMaterialID = " AND MaterialID = " & CStr(Value)

            End Select
        End Set
    End Property

    Private fsFindORGANIZATION_ID As String
    WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Cases are tried in order, so any value of 0 or more, including 0, is an exact match.
            ' -2 removes the condition, -3 keeps IDs above 0 and -4 keeps IDs of 0 or more. Other
            ' negatives, such as -1, become an exact match on that number.
            Select Case Value
                Case Is >= 0
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & CStr(Value)

                Case -2
                    fsFindORGANIZATION_ID = ""

                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "

                Case -4
                    fsFindORGANIZATION_ID = " AND OrganizationID >=0 "

                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & CStr(Value)

            End Select
        End Set
    End Property

    Private fsFindWarehouseOrgID As String
    WriteOnly Property FindByWarehouseOrgID() As Short
        Set(ByVal Value As Short)
            ' Values of 0 or more, and -3, also keep rows whose WarehouseOrgID is NULL; -2 removes
            ' the condition. Other negatives are an exact match and so exclude NULL rows. For
            ' example, 3 gives (WarehouseOrgID = 3 OR WarehouseOrgID IS NULL).
            Select Case Value
                Case Is >= 0
                    fsFindWarehouseOrgID = " AND (WarehouseOrgID  =" & CStr(Value) & " OR WarehouseOrgID IS NULL) "

                Case -2
                    fsFindWarehouseOrgID = ""

                Case -3
                    fsFindWarehouseOrgID = " AND (WarehouseOrgID  >0 OR WarehouseOrgID IS NULL) "

                Case Else
                    fsFindWarehouseOrgID = " AND WarehouseOrgID  = " & CStr(Value)

            End Select

        End Set
    End Property

    Private fsFindShipOrgID As String
    WriteOnly Property FindByShipOrgID() As Short
        Set(ByVal Value As Short)
            ' Same scheme as FindByORGANIZATION_ID but without the -4 case, so -4 falls to an
            ' exact match.
            Select Case Value
                Case Is >= 0
                    fsFindShipOrgID = " AND ShipOrgID = " & CStr(Value)

                Case -2
                    fsFindShipOrgID = ""

                Case -3
                    fsFindShipOrgID = " AND ShipOrgID >0 "

                Case Else
                    fsFindShipOrgID = " AND ShipOrgID = " & CStr(Value)

            End Select

        End Set
    End Property

    Private fsFindBillOrgID As String
    WriteOnly Property FindByBillOrgID() As Short
        Set(ByVal Value As Short)
            ' Same scheme as FindByShipOrgID.
            Select Case Value
                Case Is >= 0
                    fsFindBillOrgID = " AND BillOrgID = " & CStr(Value)

                Case -2
                    fsFindBillOrgID = ""

                Case -3
                    fsFindBillOrgID = " AND BillOrgID >0 "

                Case Else
                    fsFindBillOrgID = " AND BillOrgID = " & CStr(Value)

            End Select

        End Set
    End Property

    Private fsFindPurchaseClear As String
    WriteOnly Property FindByPurchaseClear() As eBoolean
        Set(ByVal Value As eBoolean)
            ' eBoolean.None, or any value other than Yes and No, removes the condition; otherwise
            ' the column is compared with 1 or 0.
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

    Private fsFindPurchaseInstPrint As String
    WriteOnly Property FindByPurchaseInstPrint() As eBoolean
        Set(ByVal Value As eBoolean)
            ' Same mapping as FindByPurchaseClear.
            Select Case Value
                Case eBoolean.No
                    fsFindPurchaseInstPrint = " AND PurchaseInstPrint = 0 "

                Case eBoolean.Yes
                    fsFindPurchaseInstPrint = " AND PurchaseInstPrint = 1 "

                Case Else
                    fsFindPurchaseInstPrint = ""

            End Select
        End Set
    End Property

    ''' <summary>
    ''' The three purchase-date properties share fsFindPurchasePeriod, so the last one set decides
    ''' the condition. A Date equal to Nothing is Date.MinValue and marks a bound as unset.
    ''' </summary>
    Private _FindByPurchaseDate, _FindFromPurchaseDate, _FindTillPurchaseDate As Date
    Private fsFindPurchasePeriod As String
    WriteOnly Property FindByPurchaseDate() As Date
        Set(ByVal Value As Date)
            _FindByPurchaseDate = Value
            If Not Value = Nothing Then
                ' The literal is ISO 8601 (format "s", always invariant), e.g. 30 Aug 2005 gives
                ' '2005-08-30T00:00:00', which the server reads alike under any date order.
                fsFindPurchasePeriod = " AND PurchaseDate = '" & Value.Date.ToString("s") & "'"
            Else : fsFindPurchasePeriod = Nothing
            End If
            ' Clearing both range bounds makes a later From or Till start a new range instead of
            ' reusing old bounds.
            _FindFromPurchaseDate = Nothing : _FindTillPurchaseDate = Nothing
        End Set
    End Property

    WriteOnly Property FindFromPurchaseDate() As Date
        Set(ByVal Value As Date)
            _FindFromPurchaseDate = Value
            ' Setting From to Nothing removes the whole date condition, though a stored Till value
            ' remains for later calls.
            If Not Value = Nothing Then
                ' A From later than the stored Till moves Till. An unset Till, which is MinValue
                ' and so always earlier, becomes 31 Dec 2078; otherwise Till becomes From, giving
                ' a one-day range. For example, From 1 Aug 2005 with no Till gives BETWEEN
                ' '2005-08-01T00:00:00' AND '2078-12-31T00:00:00'.
                If _FindTillPurchaseDate < _FindFromPurchaseDate Then
                    If _FindTillPurchaseDate = Nothing Then _FindTillPurchaseDate = #12/31/2078# _
                    Else _FindTillPurchaseDate = _FindFromPurchaseDate
                End If
                fsFindPurchasePeriod = " AND PurchaseDate BETWEEN '" & _FindFromPurchaseDate.Date.ToString("s") & "' AND '" & _FindTillPurchaseDate.Date.ToString("s") & "'"
            Else : fsFindPurchasePeriod = Nothing
            End If
            _FindByPurchaseDate = Nothing
        End Set
    End Property

    WriteOnly Property FindTillPurchaseDate() As Date
        Set(ByVal Value As Date)
            _FindTillPurchaseDate = Value
            If Not Value = Nothing Then
                ' An unset From becomes 1 Jan 1920, and a From later than the new Till is pulled
                ' back to Till. For example, Till 30 Aug 2005 with no From gives BETWEEN
                ' '1920-01-01T00:00:00' AND '2005-08-30T00:00:00'.
                If _FindFromPurchaseDate = Nothing OrElse _FindFromPurchaseDate > _FindTillPurchaseDate Then
                    If _FindFromPurchaseDate = Nothing Then _FindFromPurchaseDate = #1/1/1920# _
                    Else _FindFromPurchaseDate = _FindTillPurchaseDate
                End If
                fsFindPurchasePeriod = " AND PurchaseDate BETWEEN '" & _FindFromPurchaseDate.Date.ToString("s") & "' AND '" & _FindTillPurchaseDate.Date.ToString("s") & "'"
            Else : fsFindPurchasePeriod = Nothing
            End If
            _FindByPurchaseDate = Nothing
        End Set
    End Property

#End Region

#Region " PurchaseOrderGrid - Find ETA "

    ''' <summary>
    ''' These mirror the purchase-date properties for PurchaseETA; an unset condition becomes an
    ''' empty string here rather than Nothing, which joins the same way.
    ''' </summary>
    Dim _FindByETA, _FindFromETA, _FindTillETA As Date
    Dim fsFindETAPeriod As String
    WriteOnly Property FindByETA() As Date
        Set(ByVal Value As Date)
            _FindByETA = Value
            If Not Value = Nothing Then
                ' An ISO 8601 literal as in FindByPurchaseDate; for example, 30 Aug 2005 gives
                ' PurchaseETA = '2005-08-30T00:00:00'.
                fsFindETAPeriod = " AND PurchaseETA = '" & Value.Date.ToString("s") & "'"
            Else : fsFindETAPeriod = ""
            End If
            _FindFromETA = Nothing : _FindTillETA = Nothing
        End Set
    End Property

    WriteOnly Property FindFromETA() As Date
        Set(ByVal Value As Date)
            _FindFromETA = Value
            If Not Value = Nothing Then
                ' Same bound rules as FindFromPurchaseDate: an unset Till becomes 31 Dec 2078, and
                ' a Till earlier than From is moved up to From.
                If _FindTillETA < _FindFromETA Then
                    If _FindTillETA = Nothing Then _FindTillETA = #12/31/2078# _
                    Else _FindTillETA = _FindFromETA
                End If
                fsFindETAPeriod = " AND PurchaseETA BETWEEN '" & _FindFromETA.Date.ToString("s") & "' AND '" & _FindTillETA.Date.ToString("s") & "'"
            Else : fsFindETAPeriod = ""
            End If
            _FindByETA = Nothing
        End Set
    End Property

    WriteOnly Property FindTillETA() As Date
        Set(ByVal Value As Date)
            _FindTillETA = Value
            If Not Value = Nothing Then
                ' Same bound rules as FindTillPurchaseDate: an unset From becomes 1 Jan 1920, and
                ' a From later than Till is pulled back to Till.
                If _FindFromETA = Nothing OrElse _FindFromETA > _FindTillETA Then
                    If _FindFromETA = Nothing Then _FindFromETA = #1/1/1920# _
                    Else _FindFromETA = _FindTillETA
                End If
                fsFindETAPeriod = " AND PurchaseETA BETWEEN '" & _FindFromETA.Date.ToString("s") & "' AND '" & _FindTillETA.Date.ToString("s") & "'"
            Else : fsFindETAPeriod = ""
            End If
            _FindByETA = Nothing
        End Set
    End Property

#End Region

#Region " PurchaseOrderGrid - View "

    ''' <summary>
    ''' Filters the rows already loaded, with no database call. The PurchaseInstID fragment comes
    ''' first and has no AND, so it must never be empty. Each ViewBy setter calls this at once, so
    ''' setting several of them rebinds the grid once for each.
    ''' </summary>
    Private Sub sbrViewPurchaseOrder()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' For example, ViewByPurchaseInstID = 57 with ViewByCategoryID = 4 gives PurchaseInstID =
        ' 57 AND CategoryID = 4.
        dvPurchaseOrder.RowFilter = vsFilterPurchaseInstID & vsFilterCategoryID & vsFilterMaterialNameNo & vsFilterPurchaseNo
        dvPurchaseOrder.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvPurchaseOrder
        sbrNoFocusWhenEmpty(Me, dvPurchaseOrder)
    End Sub

    Private vsFilterPurchaseInstID As String
    WriteOnly Property ViewByPurchaseInstID() As Integer
        Set(ByVal Value As Integer)
            ' Zero or a negative value restores the all-rows condition rather than an empty
            ' string, which keeps the filter's first term.
            If Value > 0 Then
                vsFilterPurchaseInstID = "PurchaseInstID = " & Value.ToString
            Else : vsFilterPurchaseInstID = "PurchaseInstID > 0 "
            End If
            sbrViewPurchaseOrder()
        End Set
    End Property

    Private vsFilterCategoryID As String
    WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            ' Zero or a negative value removes the category condition.
            If Value > 0 Then
                vsFilterCategoryID = " AND CategoryID = " & Value.ToString
            Else : vsFilterCategoryID = ""
            End If
            sbrViewPurchaseOrder()
        End Set
    End Property

    Private vsFilterMaterialNameNo As String
    WriteOnly Property ViewByMaterialNameNo() As String
        Set(ByVal Value As String)
            If Not Value = "" Then
                ' Quotes are doubled. DataView LIKE allows wildcards only at the ends, so a '*',
                ' '%' or square bracket inside Value is bracketed to match as typed.
                vsFilterMaterialNameNo = " AND MaterialNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterMaterialNameNo = ""
            End If
            sbrViewPurchaseOrder()
        End Set
    End Property

    Private vsFilterPurchaseNo As String
    WriteOnly Property ViewByPurchaseNo() As String
        Set(ByVal Value As String)
            ' An exact match, unlike the substring match in ViewByMaterialNameNo, with quotes
            ' doubled as in FindByPurchaseNo.
            If Not Value = "" Then
                vsFilterPurchaseNo = " AND PurchaseNo = '" & Replace(Value.ToString, "'", "''") & "'"
            Else
                vsFilterPurchaseNo = ""
            End If
            sbrViewPurchaseOrder()
        End Set
    End Property

#End Region

#Region " PurchaseOrderGrid - Sort "

    ''' <summary>
    ''' ORDER BY text read by the next LoadPurchaseOrder; setting SortBy does not reorder rows
    ''' already shown.
    ''' </summary>
    Private osSortPurchaseOrder As String
    Private _SortBy As eSortOrder
    Property SortBy() As eSortOrder
        Get
            SortBy = _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' A value outside the enum leaves the previous ORDER BY in place, although _SortBy
            ' still records the new value.
            Select Case Value
                Case eSortOrder.ETA
                    osSortPurchaseOrder = " PurchaseETA "
                Case eSortOrder.ETA_Desc
                    osSortPurchaseOrder = " PurchaseETA DESC "
                Case eSortOrder.PurchaseID
                    osSortPurchaseOrder = " PurchaseID "
                Case eSortOrder.PurchaseID_Desc
                    osSortPurchaseOrder = " PurchaseID DESC "
                Case eSortOrder.MaterialID
                    osSortPurchaseOrder = " MaterialID "
                Case eSortOrder.MaterialID_Desc
                    osSortPurchaseOrder = " MaterialID DESC "
                Case eSortOrder.MaterialNameNo
                    osSortPurchaseOrder = " MaterialNameNo "
                Case eSortOrder.MaterialNameNo_Desc
                    osSortPurchaseOrder = " MaterialNameNo DESC "
            End Select
        End Set
    End Property

#End Region

#Region " PurchaseOrder Grid Style "

    Dim GridStyle As String
    Dim csColumn As String
    Private _ShowColumn As eGridStyle
    Property ShowColumn() As eGridStyle
        Get
            ShowColumn = _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            ' Rebuilds the single table style from scratch on each set. Widths come from Me.Width
            ' and the format fields at this moment, so set the formats first and set ShowColumn
            ' again after the grid is resized.
            _ShowColumn = Value
            TableStyles.Clear()
            Dim tsPurchaseOrder As New DataGridTableStyle
            With tsPurchaseOrder
                ' Must match the table name used in sbrFillPurchaseOrderGrid.
                .MappingName = "dtPurchaseOrder_Cost"
                .AlternatingBackColor = Color.WhiteSmoke
            End With
            Dim csPurchaseOrderID As New DataGridTextBoxColumn
            With csPurchaseOrderID
                .MappingName = "PurchaseID"
                .HeaderText = "PurID"
                ' Every column starts at width 0, hidden but still present, so TransferToVariable
                ' can read it by position; the chosen style below widens only its own columns.
                .Width = 0
            End With
            Dim csPurchaseInstID As New DataGridTextBoxColumn
            With csPurchaseInstID
                .MappingName = "PurchaseInstID"
                .HeaderText = "PurIID"
                .Width = 0
            End With
            Dim csSupplierID As New DataGridTextBoxColumn
            With csSupplierID
                .MappingName = "SupplierID"
                .HeaderText = "SupID"
                .Width = 0
            End With
            Dim csCategoryID As New DataGridTextBoxColumn
            With csCategoryID
                .MappingName = "CategoryID"
                .HeaderText = "CatID"
                .Width = 0
            End With
            Dim csMaterialID As New DataGridTextBoxColumn
            With csMaterialID
                .MappingName = "MaterialID"
                .HeaderText = "MatID"
                .Width = 0
            End With
            Dim csQuoteID As New DataGridTextBoxColumn
            With csQuoteID
                .MappingName = "QuoteID"
                .HeaderText = "QuoID"
                .Width = 0
            End With
            Dim csCostID As New DataGridTextBoxColumn
            With csCostID
                .MappingName = "CostID"
                .HeaderText = "CosID"
                .Width = 0
            End With
            Dim csEmployeeID As New DataGridTextBoxColumn
            With csEmployeeID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With
            Dim csPurchaseNo As New DataGridTextBoxColumn
            With csPurchaseNo
                .MappingName = "PurchaseNo"
                .HeaderText = "PO No"
                .Width = 0
            End With
            Dim csQuoteNo As New DataGridTextBoxColumn
            With csQuoteNo
                .MappingName = "QuoteNo"
                .HeaderText = "Quote No"
                .Width = 0
            End With
            Dim csPurchaseDate As New DataGridTextBoxColumn
            With csPurchaseDate
                .MappingName = "PurchaseDate"
                .HeaderText = "PO Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim csCompanyNameBranch As New DataGridTextBoxColumn
            With csCompanyNameBranch
                .MappingName = "CompanyNameBranch"
                .HeaderText = "Company"
                .Width = 0
            End With
            Dim csMaterialNameNo As New DataGridTextBoxColumn
            With csMaterialNameNo
                .MappingName = "MaterialNameNo"
                .HeaderText = "Material"
                .Width = 0
            End With
            Dim csPurchaseQuantity As New DataGridTextBoxColumn
            With csPurchaseQuantity
                .MappingName = "PurchaseQuantity"
                .HeaderText = "Pur Qty"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim csUnitSign As New DataGridTextBoxColumn
            With csUnitSign
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
            End With
            Dim csSymbol As New DataGridTextBoxColumn
            With csSymbol
                .MappingName = "Symbol"
                .HeaderText = "Sym"
                .Width = 0
            End With
            Dim csCurrencyName As New DataGridTextBoxColumn
            With csCurrencyName
                .MappingName = "CurrencyName"
                .HeaderText = "Currency"
                .Width = 0
            End With
            Dim csPurchaseCost As New DataGridTextBoxColumn
            With csPurchaseCost
                .MappingName = "PurchaseCost"
                .HeaderText = "Cost"
                .Format = sUnitCostFormat
                .Width = 0
            End With
            Dim csPurchaseFee As New DataGridTextBoxColumn
            With csPurchaseFee
                .MappingName = "PurchaseFee"
                .HeaderText = "Fee"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim csPurchaseCharge As New DataGridTextBoxColumn
            With csPurchaseCharge
                .MappingName = "PurchaseCharge"
                .HeaderText = "Chrg"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim csPurchaseDiscount As New DataGridTextBoxColumn
            With csPurchaseDiscount
                .MappingName = "PurchaseDiscount"
                .HeaderText = "Discount"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim csPurchaseSurcharge As New DataGridTextBoxColumn
            With csPurchaseSurcharge
                .MappingName = "PurchaseSurcharge"
                .HeaderText = "Surcharge"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim csQuoteTax As New DataGridTextBoxColumn
            With csQuoteTax
                .MappingName = "QuoteTax"
                .HeaderText = "Duty"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim csQuoteGST As New DataGridTextBoxColumn
            With csQuoteGST
                .MappingName = "QuoteGST"
                .HeaderText = "VAT"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim csPurchaseExtended As New DataGridTextBoxColumn
            With csPurchaseExtended
                .MappingName = "PurchaseExtended"
                .HeaderText = "Extended"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim csPurchaseDiscountSum As New DataGridTextBoxColumn
            With csPurchaseDiscountSum
                .MappingName = "PurchaseDiscountSum"
                .HeaderText = "Gross"
                .Format = sCurrencyFormat
                .Width = 0
            End With
            Dim csPurchaseETA As New DataGridTextBoxColumn
            With csPurchaseETA
                .MappingName = "PurchaseETA"
                .HeaderText = "ETA"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim csWarehouseDate As New DataGridTextBoxColumn
            With csWarehouseDate
                .MappingName = "WarehouseDate"
                .HeaderText = "Whs Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim csMaterialMOQ As New DataGridTextBoxColumn
            With csMaterialMOQ
                .MappingName = "MaterialMOQ"
                .HeaderText = "MOQ"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim csClearQuantity As New DataGridTextBoxColumn
            With csClearQuantity
                .MappingName = "ClearQuantity"
                .HeaderText = "Clr Qty"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim csPurchaseBalance As New DataGridTextBoxColumn
            With csPurchaseBalance
                .MappingName = "PurchaseBalance"
                .HeaderText = "Pur Bal"
                .Format = sMaterialQuantityFormat
                .Width = 0
            End With
            Dim csMaterialBalance As New DataGridTextBoxColumn
            With csMaterialBalance
                .MappingName = "MaterialBalance"
                .HeaderText = "Stock"
                .Format = sMaterialQuantityFormat
                .Width = 0
                ' Shows a dash where MaterialBalance is null; TransferToVariable reads such a null
                ' as 0.
                .NullText = "-"
            End With
            Dim csMaterialTolerance As New DataGridTextBoxColumn
            With csMaterialTolerance
                .MappingName = "MaterialTolerance"
                .HeaderText = "Tol"
                .Format = sPercentFormat
                .Width = 0
            End With
            Dim csPurchaseNote As New DataGridTextBoxColumn
            With csPurchaseNote
                .MappingName = "PurchaseNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            Dim bcPurchaseClear As New DataGridBoolColumn
            With bcPurchaseClear
                .MappingName = "PurchaseClear"
                .HeaderText = "Pur Clr"
                .Width = 0
            End With

            Dim bcIntangibleItem As New DataGridBoolColumn
            With bcIntangibleItem
                .MappingName = "IntangibleItem"
                .HeaderText = "Intang"
                .Width = 0
            End With

            With tsPurchaseOrder.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.PurchaseOrder_Auto
                        ' Five columns share the width left after the row header and the 70-pixel
                        ' ETA column, in fractions that sum to 1. For example, a 600-pixel grid
                        ' leaves 473: Material 213, Qty 71, Unit 47, Cost 71 and Extended 71, each
                        ' product rounded on assignment to Integer.
                        csMaterialNameNo.Width = (Me.Width - iRowHeaderWidth - 70) * 0.45
                        With csPurchaseQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        csUnitSign.Width = (Me.Width - iRowHeaderWidth - 70) * 0.1
                        With csPurchaseCost
                            .Width = (Me.Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With csPurchaseExtended
                            .Width = (Me.Width - iRowHeaderWidth - 70) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        csPurchaseETA.Width = 70

                    Case eGridStyle.PurchaseOrderQuery_Auto
                        csPurchaseNo.Width = 70
                        csPurchaseDate.Width = 70
                        ' 250 pixels are reserved for the fixed PO No, PO Date and ETA columns of
                        ' 70 each and the 40-pixel Pur Clr column. The other six columns share the
                        ' rest as 0.35, three times 0.15 and twice 0.1.
                        csMaterialNameNo.Width = (Me.Width - iRowHeaderWidth - 250) * 0.35
                        With csPurchaseQuantity
                            .Width = (Me.Width - iRowHeaderWidth - 250) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With csPurchaseBalance
                            .Width = (Me.Width - iRowHeaderWidth - 250) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With csMaterialBalance
                            .Width = (Me.Width - iRowHeaderWidth - 250) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        csUnitSign.Width = (Me.Width - iRowHeaderWidth - 250) * 0.1
                        csPurchaseETA.Width = 70
                        csPurchaseNote.Width = (Me.Width - iRowHeaderWidth - 250) * 0.1
                        With bcPurchaseClear
                            .Width = 40
                            .Alignment = HorizontalAlignment.Right
                        End With

                    Case eGridStyle.MaterialReceive_Auto
                        csPurchaseNo.Width = 70
                        csPurchaseETA.Width = 70
                        ' 140 pixels cover the two fixed 70-pixel columns, PO No and ETA. The
                        ' other four columns share the rest as 0.45, 0.2, 0.2 and 0.15.
                        csMaterialNameNo.Width = (Me.Width - iRowHeaderWidth - 140) * 0.45
                        With csPurchaseBalance
                            .Width = (Me.Width - iRowHeaderWidth - 140) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With csMaterialBalance
                            .Width = (Me.Width - iRowHeaderWidth - 140) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        csUnitSign.Width = (Me.Width - iRowHeaderWidth - 140) * 0.15
                End Select
                ' The order of these Add calls fixes the indexes read in sbrTransferToVariable,
                ' from PurchaseID at 0 to IntangibleItem at 33.
                .Add(csPurchaseOrderID)
                .Add(csPurchaseInstID)
                .Add(csSupplierID)
                .Add(csMaterialID)
                .Add(csQuoteID)
                .Add(csCostID)
                .Add(csEmployeeID)
                .Add(csCompanyNameBranch)
                .Add(csPurchaseNo)
                .Add(csQuoteNo)
                .Add(csPurchaseDate)
                .Add(csMaterialNameNo)
                .Add(csPurchaseQuantity)
                .Add(csPurchaseBalance)
                .Add(csClearQuantity)
                .Add(csWarehouseDate)
                .Add(csMaterialBalance)
                .Add(csMaterialTolerance)
                .Add(csMaterialMOQ)
                .Add(csUnitSign)
                .Add(csPurchaseETA)
                .Add(csSymbol)
                .Add(csCurrencyName)
                .Add(csPurchaseCost)
                .Add(csPurchaseFee)
                .Add(csPurchaseCharge)
                .Add(csQuoteTax)
                .Add(csQuoteGST)
                .Add(csPurchaseExtended)
                .Add(csPurchaseDiscountSum)
                .Add(csPurchaseSurcharge)
                .Add(csPurchaseNote)
                .Add(bcPurchaseClear)
                .Add(bcIntangibleItem)
            End With
            ' Replaces the styles cleared above, so only this one table style is present.
            TableStyles.Add(tsPurchaseOrder)
        End Set
    End Property

#End Region

End Class
