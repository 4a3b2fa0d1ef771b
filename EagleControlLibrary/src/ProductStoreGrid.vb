' Loads product stock movements from SQL Server into this grid, narrows them in memory, and hands
' the selected row to callers as public fields. The Find* setters each store a WHERE fragment,
' SortBy stores an ORDER BY fragment, and LoadProductStore joins them into one query that fills
' dsProductStore and binds a fresh DataView. The ViewBy* setters then set a RowFilter on that view
' at once, without querying again. ShowColumn builds the column layout whose order fixes the
' column indexes that TransferToVariable reads. Fragments are read at the moment they are used, so
' set the Find*, SortBy and format properties before LoadProductStore or ShowColumn.
Imports System.Data.SqlClient

Public Class ProductStoreGrid

    Public Enum eDesign
        No = 0
        Yes = 1
    End Enum

    ''' <summary>
    ''' None adds no OldRecord condition in FindByOldRecord; Yes and No test OldRecord for 1 and 0.
    ''' </summary>
    Public Enum eBoolean
        None = 0
        Yes = 1
        No = 2
    End Enum

    ''' <summary>
    ''' Each member is turned into an ORDER BY clause by the SortBy setter, and the _Desc members
    ''' add DESC.
    ''' </summary>
    Public Enum eSortOrder
        ProductID = 0
        ProductID_Desc = 1
        ProductNameNo = 2
        ProductNameNo_Desc = 3
        ProductStoreID = 4
        ProductStoreID_Desc = 5
        ProductStoreDate = 6
        ProductStoreDate_Desc = 7
    End Enum

    ''' <summary>
    ''' Chooses which columns ShowColumn makes visible and what share of the grid width each one
    ''' takes.
    ''' </summary>
    Public Enum eGridStyle
        ProductStock_Auto = 0
        ProductBalance_Auto = 1
        InOutRecord_Auto = 2
    End Enum

    ''' <summary>
    ''' The defaults set below keep the first query and the first row filter valid before any
    ''' property is set: the WHERE clause starts with a condition that has no leading AND, and the
    ''' RowFilter starts with a category condition that the " AND ..." view fragments can follow.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindProductID = " ProductID > 0 "
        osSortProductStore = " ProductStoreID "
        vsFilterCategoryID = "CategoryID >=0 "

    End Sub

#Region " Properties "

    '
    'available at run-time only ------------------
    Dim iRowCount As Integer
    ''' <summary>
    ''' Updated only by sbrTransferToVariable, so it can lag behind the grid's current row until
    ''' TransferToVariable is called again.
    ''' </summary>
    Dim iRowIndex As Integer


    ''' <summary>
    ''' Counts every row the last fill returned, so ViewBy* filters do not change it. A failed fill
    ''' sets it to 0.
    ''' </summary>
    ReadOnly Property RowCount() As Integer
        Get
            RowCount = iRowCount
        End Get
    End Property

    ReadOnly Property RowIndex() As Integer
        Get
            RowIndex = iRowIndex
        End Get
    End Property

    ''' <summary>
    ''' Exposes the control's own DataSet, which is cleared and filled again on every
    ''' LoadProductStore.
    ''' </summary>
    ReadOnly Property DataSet() As DataSet
        Get
            DataSet = dsProductStore
        End Get
    End Property
    '------------------------------------------------

    Dim _ServerName As String
    Dim _Database As String
    Dim _UserID As String
    Dim _Password As String
    ''' <summary>
    ''' False only while LoadProductStore is filling and rebinding, so code that runs during that
    ''' rebinding can read NotLoadDataSet to tell that a load is under way.
    ''' </summary>
    Dim _NotLoadDataSet As Boolean = True

    ''' <summary>
    ''' Setting an empty name falls back to "(local)". A server that is never set stays Nothing and
    ''' is concatenated as empty.
    ''' </summary>
    WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    ''' <summary>
    ''' When UserID is empty the next fill uses integrated security and ignores Password. Otherwise
    ''' both values go through 取連線字串值 into the connection string.
    ''' </summary>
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

    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            NotLoadDataSet = _NotLoadDataSet
        End Get
    End Property

    Dim bDesign As Boolean
    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = 0 Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property
    '
    '-----------------------------------

    Dim sProductQuantityFormat As String
    ''' <summary>
    ''' Read only when ShowColumn builds the In, Out and Stock columns. For example, the "n0"
    ''' fallback shows 1234.56 as "1,235" under a culture that groups with commas.
    ''' </summary>
    WriteOnly Property ProductQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sProductQuantityFormat = "n0"
            Else
                sProductQuantityFormat = Value
            End If
        End Set
    End Property

    Dim sDateFormat As String
    ''' <summary>
    ''' An empty value leaves the date column's Format empty, so dates use their default text. Like
    ''' the quantity format, it takes effect only on the next ShowColumn.
    ''' </summary>
    WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sDateFormat = ""
            Else
                sDateFormat = Value
            End If
        End Set
    End Property

#End Region

    Dim sEagleControlString As String

    ''' <summary>
    ''' Replaced by a new view over the filled table on each successful fill. This first view has no
    ''' table until then.
    ''' </summary>
    Dim dvProductStore As DataView = New DataView
    Dim dsProductStore As DataSet = New DataSet
    ''' <summary>
    ''' Subtracted from Me.Width before the per-column fractions are applied in ShowColumn.
    ''' </summary>
    Dim iRowHeaderWidth As Integer = 57


    ''' <summary>
    ''' Builds the connection string and the SELECT from the stored fragments, fills the single
    ''' table "dtProductStore_Product", and binds the grid to a new view of it. Connection settings
    ''' are read on every call, so changes to them take effect on the next load.
    ''' </summary>
    Private Sub sbrFillProductStoreGrid()

        Dim connProductStore As SqlConnection
        Dim cmdProductStore As SqlCommand
        Dim adptProductStore As SqlDataAdapter
        Dim sSQL As String

        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        connProductStore = New SqlConnection()
        cmdProductStore = New SqlCommand

        ' fsFindProductID has no leading AND and the other fragments begin with " AND " or are
        ' empty. With only the defaults this gives "... WHERE  ProductID > 0  ORDER BY
        ' ProductStoreID ". A fragment that was never set is Nothing and joins as empty text.
        sSQL = "SELECT * FROM vProductStore_Product WHERE " & fsFindProductID & fsFindProductStoreID & fsFindORGANIZATION_ID & fsFindIsMaterial & fsFindOldRecord & fsFindProductStorePeriod & " ORDER BY " & osSortProductStore

        adptProductStore = New SqlDataAdapter(sSQL, connProductStore)

        ' The DataSet is cleared before the Try. If Fill fails, the old rows are gone,
        ' RowCount is set to 0, and the error is only shown in a message box, not
        ' raised to the caller.
        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        dsProductStore.Clear()
        Try
            connProductStore.ConnectionString = sEagleControlString
            adptProductStore.Fill(dsProductStore, "dtProductStore_Product")
            ' Taken from the whole table, before any RowFilter, which is why RowCount ignores view
            ' filters.
            iRowCount = dsProductStore.Tables("dtProductStore_Product").Rows.Count
            ' The new view starts with no RowFilter. The ViewBy* strings stay stored, but they are
            ' applied again only when one of those setters next runs.
            dvProductStore = New DataView(dsProductStore.Tables("dtProductStore_Product"))
            dvProductStore.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvProductStore
            sbrNoFocusWhenEmpty(Me, dvProductStore)
        Catch eProductStore As Exception
            iRowCount = 0
            MsgBox(eProductStore.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Brackets the fill so that NotLoadDataSet reads False only during it. Fill errors are caught
    ''' inside, so the flag is always set back to True.
    ''' </summary>
    Public Sub LoadProductStore()
        _NotLoadDataSet = False
        sbrFillProductStoreGrid()
        _NotLoadDataSet = True
    End Sub

    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

    ''' <summary>
    ''' Copies the current row into the public fields by column position. The positions follow the
    ''' order in which ShowColumn adds the column styles, so ShowColumn must have run and those Add
    ''' calls must not be reordered.
    ''' </summary>
    Private Sub sbrTransferToVariable()
        iRowIndex = Me.CurrentRowIndex
        If iRowIndex >= 0 Then
            ' A DBNull ProductStoreID in column 0 is treated as no record, and the fields get the
            ' same blanks as when there is no current row.
            If Not IsDBNull(Me.Item(iRowIndex, 0)) Then
                'COL 0
                piProductStoreID = Me.Item(iRowIndex, 0)
                'COL 1
                piProductID = Me.Item(iRowIndex, 1)
                'COL 2
                If IsDBNull(Me.Item(iRowIndex, 2)) Then
                    ' Only MaterialID is tested for DBNull, and a null becomes 0.
                    piMaterialID = 0
                Else
                    piMaterialID = Me.Item(iRowIndex, 2)
                End If
                'COL 3
                psProductNameNo = Me.Item(iRowIndex, 3)
                'COL 4
                pyProductStoreDate = Me.Item(iRowIndex, 4)
                'COL 5
                psProductStoreReference = Me.Item(iRowIndex, 5)
                'COL 6
                pdProductIn = Me.Item(iRowIndex, 6)
                'COL 7
                pdProductOut = Me.Item(iRowIndex, 7)
                'COL 8
                pdProductBalance = Me.Item(iRowIndex, 8)
                'COL 9
                psUnitSign = Me.Item(iRowIndex, 9)
                'COL 10
                ptProductStoreNote = Me.Item(iRowIndex, 10)
                'COL 11
                pbOldRecord = Me.Item(iRowIndex, 11)
            Else
                piProductStoreID = 0
                piProductID = 0
                piMaterialID = 0
                psProductNameNo = ""
                pyProductStoreDate = Today
                psProductStoreReference = ""
                pdProductIn = 0
                pdProductOut = 0
                pdProductBalance = 0
                psUnitSign = ""
                ptProductStoreNote = ""
                pbOldRecord = False
            End If
        Else
            ' CurrentRowIndex is negative when there is no current row, for example on an empty
            ' grid. The fields are then reset to zero, empty text, False and today's date.
            piProductStoreID = 0
            piProductID = 0
            piMaterialID = 0
            psProductNameNo = ""
            pyProductStoreDate = Today
            psProductStoreReference = ""
            pdProductIn = 0
            pdProductOut = 0
            pdProductBalance = 0
            psUnitSign = ""
            ptProductStoreNote = ""
            pbOldRecord = False
        End If
    End Sub
    'Transfer DataGrid On Current RowIndex
    '==========================================================
    Public piProductStoreID As Integer
    Public piProductID As Integer
    Public piMaterialID As Integer
    Public pyProductStoreDate As DateTime
    Public pdProductIn As Decimal
    Public pdProductOut As Decimal
    Public pdProductBalance As Decimal
    Public psProductNameNo As String
    Public psUnitSign As String
    Public psProductStoreReference As String
    Public ptProductStoreNote As String
    Public pbOldRecord As Boolean

    ''' <summary>
    ''' Filters only the rows already loaded, in memory. Changing a ViewBy* value never queries the
    ''' database again.
    ''' </summary>
    Private Sub sbrViewProductStore()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' vsFilterCategoryID always holds a condition and comes first, so the " AND " fragments
        ' join onto it. For example, category 3 with product text "bolt" gives "CategoryID = 3 AND
        ' ProductNameNo LIKE '%...%' ", where the pattern is the text as returned by fcnLikeText.
        dvProductStore.RowFilter = vsFilterCategoryID & vsFilterProductID & vsFilterProductNameNo & vsFilterProductStoreReference
        dvProductStore.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvProductStore
        sbrNoFocusWhenEmpty(Me, dvProductStore)
    End Sub

    ''' <summary>
    ''' Read only inside the FindByProductID setter, so set it before FindByProductID for it to have
    ''' any effect.
    ''' </summary>
    Dim _FindOrLastRecord As Boolean = False
    WriteOnly Property FindOrLastRecord() As Boolean
        Set(ByVal Value As Boolean)
            _FindOrLastRecord = Value
        End Set
    End Property

    Dim fsFindProductID As String
    ''' <summary>
    ''' 0 selects every ProductID above 0, -2 selects only ProductID 0, -3 selects 0 and above, and
    ''' any other value selects that exact ID.
    ''' </summary>
    WriteOnly Property FindByProductID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductID = " ProductID > 0 "
                Case -2
                    fsFindProductID = " ProductID = 0 "
                Case -3
                    fsFindProductID = " ProductID >= 0 "
                Case Else
                    If _FindOrLastRecord Then
                        ' For ID 5 with organization fragment " AND OrganizationID = 3", this
                        ' gives " (OldRecord = 0 AND ProductID = 5 AND OrganizationID = 3) OR
                        ' ProductID = 5". The organization fragment is copied as it stands now, so
                        ' set FindByORGANIZATION_ID first. SQL binds AND more tightly than OR, so
                        ' the fragments appended after this one restrict only the right-hand
                        ' ProductID term.
                        fsFindProductID = " (OldRecord = 0 AND ProductID = " & CStr(Value) & fsFindORGANIZATION_ID & ") OR ProductID = " & CStr(Value)
                    Else
                        fsFindProductID = " ProductID = " & CStr(Value)
                    End If
            End Select
        End Set
    End Property
    Dim fsFindProductStoreID As String
    ''' <summary>
    ''' 0 adds no condition, -2 selects ProductStoreID 0, -3 selects IDs above 0, and any other
    ''' value selects that exact ID.
    ''' </summary>
    WriteOnly Property FindByProductStoreID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductStoreID = ""
                Case -2
                    fsFindProductStoreID = " AND ProductStoreID =0 "
                Case -3
                    fsFindProductStoreID = " AND ProductStoreID >0 "
                Case Else
                    fsFindProductStoreID = " AND ProductStoreID = " & CStr(Value)
            End Select
        End Set
    End Property
    Dim fsFindORGANIZATION_ID As String
    ''' <summary>
    ''' Any value from 0 up to Short's maximum selects that organization, -2 drops the condition, -3
    ''' selects IDs above 0, and other negative values are compared for equality as given.
    ''' </summary>
    WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case 0 To 32767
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
    Dim fsFindIsMaterial As String
    ''' <summary>
    ''' True keeps only rows with a MaterialID above 0, and False adds no condition.
    ''' </summary>
    WriteOnly Property FindByIsMaterial() As Boolean
        Set(ByVal Value As Boolean)
            If Value = True Then
                fsFindIsMaterial = " AND MaterialID >0 "
            Else
                fsFindIsMaterial = ""
            End If
        End Set
    End Property
    Dim fsFindOldRecord As String
    ''' <summary>
    ''' Compares with the numeric values of eBoolean: 2 is No, 1 is Yes, and anything else, None
    ''' included, adds no condition.
    ''' </summary>
    WriteOnly Property FindByOldRecord() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case 2
                    fsFindOldRecord = " AND OldRecord = 0 "
                Case 1
                    fsFindOldRecord = " AND OldRecord = 1 "
                Case Else
                    fsFindOldRecord = ""
            End Select
        End Set
    End Property
    Dim fsFindProductStorePeriod As String
    Dim _FindByProductStoreDate As DateTime
    Dim _FindFromProductStoreDate As DateTime
    Dim _FindTillProductStoreDate As DateTime
    WriteOnly Property FindByProductStoreDate() As DateTime
        Set(ByVal Value As DateTime)
            _FindByProductStoreDate = Value
            ' A DateTime compared with Nothing is compared with DateTime.MinValue, so MinValue
            ' clears the date condition. Setting an exact date forgets any From/Till range. Dates
            ' are written in ISO 8601 (format "s", always invariant), read alike under any date order.
            If Not Value = Nothing Then
                fsFindProductStorePeriod = " AND ProductStoreDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindProductStorePeriod = ""
            End If
            ' Clearing both bounds means a later From or Till setter rebuilds its range as if the
            ' other bound had never been set.
            _FindFromProductStoreDate = Nothing
            _FindTillProductStoreDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Builds an inclusive BETWEEN range from this bound and the stored Till. Setting MinValue
    ''' drops the date condition but keeps the stored Till. Setting an exact date afterwards clears
    ''' both bounds.
    ''' </summary>
    WriteOnly Property FindFromProductStoreDate() As DateTime
        Set(ByVal Value As DateTime)
            _FindFromProductStoreDate = Value
            If Not Value = Nothing Then
                If _FindTillProductStoreDate < _FindFromProductStoreDate Then
                    ' An unset Till is MinValue and so always lower than a real From. It becomes
                    ' the fixed end date, so From alone means "from this day on". A real Till
                    ' before From is raised to From, giving a one-day range.
                    If _FindTillProductStoreDate = Nothing Then
                        _FindTillProductStoreDate = #12/31/2078#
                    Else
                        _FindTillProductStoreDate = _FindFromProductStoreDate
                    End If
                End If
                ' Both bounds are truncated to midnight with Date before they are written in the
                ' "s" format.
                fsFindProductStorePeriod = " AND ProductStoreDate BETWEEN '" & CDate(_FindFromProductStoreDate).Date.ToString("s") & "' AND '" & CDate(_FindTillProductStoreDate).Date.ToString("s") & "'"
            Else
                fsFindProductStorePeriod = ""
            End If
            _FindByProductStoreDate = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Mirrors FindFromProductStoreDate. The range is rebuilt from the stored From and this Till,
    ''' and any exact-date condition is forgotten.
    ''' </summary>
    WriteOnly Property FindTillProductStoreDate() As DateTime
        Set(ByVal Value As DateTime)
            _FindTillProductStoreDate = Value
            If Not Value = Nothing Then
                ' An unset From is MinValue and is replaced with the fixed start date
                ' below. A From later than Till is moved down to Till, giving a
                ' one-day range.
                If _FindFromProductStoreDate > _FindTillProductStoreDate Or _FindFromProductStoreDate = Nothing Then
                    If _FindFromProductStoreDate = Nothing Then
                        _FindFromProductStoreDate = #1/1/1920#
                    Else
                        _FindFromProductStoreDate = _FindTillProductStoreDate
                    End If
                End If
                fsFindProductStorePeriod = " AND ProductStoreDate BETWEEN '" & CDate(_FindFromProductStoreDate).Date.ToString("s") & "' AND '" & CDate(_FindTillProductStoreDate).Date.ToString("s") & "'"
            Else
                fsFindProductStorePeriod = ""
            End If
            _FindByProductStoreDate = Nothing
        End Set
    End Property

    Dim vsFilterCategoryID As String
    ''' <summary>
    ''' Zero and negative values keep the always-true category condition, so the filter string never
    ''' starts with " AND ". Each ViewBy* setter applies the whole filter at once.
    ''' </summary>
    WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterCategoryID = "CategoryID = " & Value.ToString()
            Else
                vsFilterCategoryID = "CategoryID >=0 "
            End If
            sbrViewProductStore()
        End Set
    End Property

    Dim vsFilterProductID As String
    WriteOnly Property ViewByProductID() As Integer
        Set(ByVal Value As Integer)
            ' Only positive IDs filter, and 0 or a negative value removes the product condition.
            If Value > 0 Then
                vsFilterProductID = " AND ProductID = " & Value.ToString()
            Else
                vsFilterProductID = ""
            End If
            sbrViewProductStore()
        End Set
    End Property

    Dim vsFilterProductNameNo As String
    WriteOnly Property ViewByProductNameNo() As String
        Set(ByVal Value As String)
            ' Matches the text anywhere in ProductNameNo. Empty text removes the condition.
            If Value <> "" Then
                vsFilterProductNameNo = " AND ProductNameNo LIKE '%" & fcnLikeText(CStr(Value)) & "%' "
            Else
                vsFilterProductNameNo = ""
            End If
            sbrViewProductStore()
        End Set
    End Property

    Dim vsFilterProductStoreReference As String
    WriteOnly Property ViewByProductStoreReference() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Matches the text anywhere in ProductStoreReference, with the pattern built the
                ' same way as for ProductNameNo.
                vsFilterProductStoreReference = " AND ProductStoreReference LIKE '%" & fcnLikeText(CStr(Value)) & "%' "
            Else
                vsFilterProductStoreReference = ""
            End If
            sbrViewProductStore()
        End Set
    End Property

    Dim osSortProductStore As String
    Dim _SortBy As eSortOrder
    ''' <summary>
    ''' Only stores the ORDER BY fragment, so the new order appears on the next LoadProductStore.
    ''' The view bound now is not re-sorted.
    ''' </summary>
    Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' A value outside 0 to 7 is kept in _SortBy but leaves the previous ORDER BY fragment
            ' in place.
            Select Case Value
                Case 0
                    osSortProductStore = " ProductID "
                Case 1
                    osSortProductStore = " ProductID DESC "
                Case 2
                    osSortProductStore = " ProductNameNo "
                Case 3
                    osSortProductStore = " ProductNameNo DESC "
                Case 4
                    osSortProductStore = " ProductStoreID "
                Case 5
                    osSortProductStore = " ProductStoreID DESC "
                Case 6
                    osSortProductStore = " ProductStoreDate "
                Case 7
                    osSortProductStore = " ProductStoreDate DESC "
            End Select
        End Set
    End Property

    Dim GridStyle As String
    Dim csColumn As String
    Dim _ShowColumn As eGridStyle
    ''' <summary>
    ''' Rebuilds the whole table style on every set. Widths come from Me.Width at that moment, so
    ''' after the control is resized, ShowColumn must be set again to refit the columns.
    ''' </summary>
    Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value

            Me.TableStyles.Clear()

            '-------------------------------------------
            Dim cGridStyle As New DataGridTableStyle
            With cGridStyle
                ' Must equal the table name used in the fill, or the grid will not apply this
                ' style to the bound view.
                .MappingName = "dtProductStore_Product"
                .AlternatingBackColor = Color.WhiteSmoke
                ' Header-click sorting is turned off for this layout only, so rows keep the order
                ' of the query's ORDER BY.
                If _ShowColumn = eGridStyle.InOutRecord_Auto Then .AllowSorting = False
            End With
            '
            Dim dgnProductStoreID As New DataGridTextBoxColumn()
            With dgnProductStoreID
                .MappingName = "ProductStoreID"
                .HeaderText = "StoID"
                ' Every column starts at width 0, which keeps it hidden. The Select Case below
                ' widens only the columns the chosen layout shows.
                .Width = 0
            End With
            Dim dgnProductID As New DataGridTextBoxColumn()
            With dgnProductID
                .MappingName = "ProductID"
                .HeaderText = "PrdID"
                .Width = 0
            End With
            Dim dgnEmployeeID As New DataGridTextBoxColumn()
            With dgnEmployeeID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width = 0
            End With
            Dim dgnCategoryID As New DataGridTextBoxColumn()
            With dgnCategoryID
                .MappingName = "CategoryID"
                .HeaderText = "CatID"
                .Width = 0
            End With
            Dim dgnOrganizationID As New DataGridTextBoxColumn()
            With dgnOrganizationID
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width = 0
            End With
            Dim dgnMaterialID As New DataGridTextBoxColumn()
            With dgnMaterialID
                .MappingName = "MaterialID"
                .HeaderText = "MatID"
                .Width = 0
            End With
            Dim dgnProductStoreDate As New DataGridTextBoxColumn()
            With dgnProductStoreDate
                .MappingName = "ProductStoreDate"
                .HeaderText = "Sto Date"
                .Format = sDateFormat
                .Width = 0
            End With
            Dim dgnProductIn As New DataGridTextBoxColumn()
            With dgnProductIn
                .MappingName = "ProductIn"
                .HeaderText = "In"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim dgnProductOut As New DataGridTextBoxColumn()
            With dgnProductOut
                .MappingName = "ProductOut"
                .HeaderText = "Out"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim dgnProductBalance As New DataGridTextBoxColumn()
            With dgnProductBalance
                .MappingName = "ProductBalance"
                .HeaderText = "Stock"
                .Format = sProductQuantityFormat
                .Width = 0
            End With
            Dim dgnProductStoreReference As New DataGridTextBoxColumn()
            With dgnProductStoreReference
                .MappingName = "ProductStoreReference"
                .HeaderText = "Ref No"
                .Width = 0
            End With
            Dim dgnProductStoreNote As New DataGridTextBoxColumn()
            With dgnProductStoreNote
                .MappingName = "ProductStoreNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            Dim dgnProductNameNo As New DataGridTextBoxColumn()
            With dgnProductNameNo
                .MappingName = "ProductNameNo"
                .HeaderText = "Product"
                .Width = 0
            End With
            Dim dgnUnitSign As New DataGridTextBoxColumn()
            With dgnUnitSign
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width = 0
            End With
            Dim dgnOldRecord As New DataGridBoolColumn
            With dgnOldRecord
                .MappingName = "OldRecord"
                .HeaderText = "Old"
                .Width = 0
            End With

            Dim dgcolumnsProduct As GridColumnStylesCollection = cGridStyle.GridColumnStyles

            ' The fractions in each layout add up to 1.0. For example, with Me.Width 557 there are
            ' 500 pixels to share, and ProductStock_Auto gives Product 200, date 50, reference
            ' 100, stock 100 and unit 50. Each fraction is converted to Integer as it is assigned
            ' to Width.
            Select Case _ShowColumn
                Case eGridStyle.ProductStock_Auto
                    'ProductNameNo
                    dgnProductNameNo.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.4)
                    'ProductStoreDate
                    dgnProductStoreDate.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.1)
                    'ProductStoreReference
                    dgnProductStoreReference.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.2)
                    'ProductBalance
                    dgnProductBalance.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.2)
                    dgnProductBalance.Alignment = HorizontalAlignment.Right
                    'UnitSign
                    dgnUnitSign.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.1)
                Case eGridStyle.ProductBalance_Auto
                    'Product
                    dgnProductNameNo.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.5)
                    'Stock
                    dgnProductBalance.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.3)
                    dgnProductBalance.Alignment = HorizontalAlignment.Right
                    'Unit
                    dgnUnitSign.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.2)
                Case eGridStyle.InOutRecord_Auto
                    'Sto Date
                    dgnProductStoreDate.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.1)
                    'Ref No
                    dgnProductStoreReference.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.15)
                    'In
                    dgnProductIn.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.15)
                    dgnProductIn.Alignment = HorizontalAlignment.Right
                    'Out
                    dgnProductOut.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.15)
                    dgnProductOut.Alignment = HorizontalAlignment.Right
                    'Stock
                    dgnProductBalance.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.15)
                    dgnProductBalance.Alignment = HorizontalAlignment.Right
                    'Note
                    dgnProductStoreNote.Width = ((Me.Width - iRowHeaderWidth - 0) * 0.3)
            End Select

            '-------------------------------------
            '
            dgcolumnsProduct.Add(dgnProductStoreID)
            ' With ProductStoreID added first at index 0, this order fixes the indexes that
            ' sbrTransferToVariable reads: ProductID 1, MaterialID 2, name 3, date 4, reference 5,
            ' In 6, Out 7, stock 8, unit 9, note 10 and OldRecord 11.
            dgcolumnsProduct.Add(dgnProductID)
            dgcolumnsProduct.Add(dgnMaterialID)
            dgcolumnsProduct.Add(dgnProductNameNo)
            dgcolumnsProduct.Add(dgnProductStoreDate)
            dgcolumnsProduct.Add(dgnProductStoreReference)
            dgcolumnsProduct.Add(dgnProductIn)
            dgcolumnsProduct.Add(dgnProductOut)
            dgcolumnsProduct.Add(dgnProductBalance)
            dgcolumnsProduct.Add(dgnUnitSign)
            dgcolumnsProduct.Add(dgnProductStoreNote)
            dgcolumnsProduct.Add(dgnOldRecord)

            ' The style now applies to whatever view of "dtProductStore_Product" is bound,
            ' including views created by later fills.
            Me.TableStyles.Add(cGridStyle)
            '------------------------------------------
        End Set
    End Property

End Class
