' Shows stock rows from the vWarehouse_Material view of a SQL Server database in a data grid and
' hands the selected row back through public fields. Callers set the connection properties, the
' FindBy... properties and SortBy, then call LoadWarehouse. Each FindBy... property stores a
' fragment of the SQL WHERE clause, and SortBy stores the ORDER BY. LoadWarehouse builds the
' query, fills one DataSet table and binds a new DataView of it to the grid. ViewBy... properties
' narrow the loaded rows in memory through the view's RowFilter without querying again. ShowColumn
' builds the column layout, and TransferToVariable depends on that column order when it copies the
' current row into the p-prefixed fields.
Option Explicit On 
Imports System.Data.SqlClient

Public Class WarehouseGrid

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindMaterialID = " MaterialID > 0 "
        osSortWarehouse = " WarehouseID "
        vsFilterCategoryID = "CategoryID >=0 "
    End Sub

#Region "Clases Variables"

#Region "Grid Size Operation"
    ''' <summary>
    ''' iRowCount is the number of rows fetched by the last load. iRowIndex is the grid row read by
    ''' the last TransferToVariable; a negative value means no row was current.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    Sub LoadWarehouse()
        ' The flag reads False only while the fill runs. sbrFillWarehouseGrid catches its own
        ' exceptions, so the flag is set back to True after a failed load too.
        _NotLoadDataSet = False
        sbrFillWarehouseGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Counts the whole fetched table, so ViewBy filters do not change it.
    ''' </summary>
    ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property

    Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

    ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property
#End Region

#Region "Obtain DataSet"
    ''' <summary>
    ''' The same DataSet instance is returned across loads, because each load clears it and refills
    ''' it rather than replacing it.
    ''' </summary>
    ReadOnly Property DataSet() As System.Data.DataSet
        Get
            Return dsWarehouse
        End Get
    End Property
#End Region

#Region "Database"
    Private _ServerName As String
    ''' <summary>
    ''' The "(local)" default is applied only when an empty string is assigned. If the property is
    ''' never set, the connection string is built from whatever the field holds.
    ''' </summary>
    WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If _ServerName = "" Then _ServerName = "(local)"
        End Set
    End Property

    Private _Database As String
    WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If _Database = "" Then _Database = "Eagle1"
        End Set
    End Property

    Private _UserID As String
    ''' <summary>
    ''' When UserID is empty or never set, the connection uses Windows integrated security and
    ''' Password is not used.
    ''' </summary>
    WriteOnly Property UserID() As String
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    Private _Password As String
    WriteOnly Property Password() As String
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Private _NotLoadDataSet As Boolean = True

'Design mode or not
    Private bDesign As Boolean
    Enum eDesign
    No
    Yes
    End Enum
    ''' <summary>
    ''' Any value other than No sets bDesign to True.
    ''' </summary>
    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property

#End Region

#Region "Item Property"
    Private sMaterialQuantityFormat As String
    ''' <summary>
    ''' The format is read only when ShowColumn is next set, so set this and DateFormat before
    ''' ShowColumn for them to take effect on the In, Out, Stock and date columns.
    ''' </summary>
    WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sMaterialQuantityFormat = "n0"  'always 0 decimal point
            Else
                sMaterialQuantityFormat = Value
            End If
        End Set
    End Property

    Private sDateFormat As String
    WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then
                sDateFormat = "" 'using Windows Control Panel setting
            Else
                sDateFormat = Value
            End If
        End Set
    End Property
#End Region

    Private sEagleControlString As String
'data view to bind data grid
    Private dvWarehouse As New System.Data.DataView
    Private dsWarehouse As New System.Data.DataSet

    ''' <summary>
    ''' This width is reserved for the grid's row header and is subtracted from the control width
    ''' before ShowColumn applies its column percentages.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57

#Region "Data"
    ''' <summary>
    ''' These fields are filled from the current grid row by TransferToVariable and keep their
    ''' values until the next call.
    ''' </summary>
    Public piWarehouseID, piMaterialID, piProductID As Integer
    Public pyWarehouseDate As Date
    Public pdMaterialIn, pdMaterialOut, pdMaterialBalance As Decimal
    Public psMaterialNameNo, psUnitSign, psWarehouseReference, ptWarehouseNote As String
    Public pbOldRecord As Boolean
#End Region

#Region "Find and Top Record"
    Private _FindOrLastRecord As Boolean = False
''' <summary>
''' property set true to get Find Record, Or get Last Record
''' </summary>
''' <remarks>
''' please set before setting the FindBy... property
''' </remarks>
    WriteOnly Property FindOrLastRecord() As Boolean
        Set(ByVal Value As Boolean)
            _FindOrLastRecord = Value
        End Set
    End Property

    Private fsFindMaterialID As String


''' <summary>
''' Find By Material ID, use fsFirstMaterialID for handle duplicate MaterialID [with option for Delisted]
''' </summary>
''' <remarks>if Value = 0 then Find all record with MaterialID, don't use the fsFirstMaterialID
''' if Value = -2 then find record with MaterialID = 0
''' if Value = -3 then find record with MaterialID >=0
''' otherwise using fsFirstMaterialID, or get Last Record for Delist Material
''' </remarks>
    WriteOnly Property FindByMaterialID() As Integer

        Set(ByVal Value As Integer)
            Select Case Value
                Case Is = 0  'find all record
                    fsFindMaterialID = " MaterialID > 0 "
                Case Is = -2 'find category 0
                    fsFindMaterialID = " MaterialID = 0 "
                Case Is = -3 'find category >=0
                    fsFindMaterialID = " MaterialID >= 0 "
                Case Else   'if value then get last Record
                    If _FindOrLastRecord Then
                        ' The organization fragment is copied here when this property is set, so
                        ' FindByORGANIZATION_ID must be set before it to count. Example with
                        ' MaterialID 5 and organization 3: (OldRecord = 0 AND MaterialID = 5 AND
                        ' OrganizationID = 3) OR MaterialID = 5.
                        fsFindMaterialID = " (OldRecord = 0 AND MaterialID = " & Value & fsFindORGANIZATION_ID & ") OR MaterialID = " & Value

                    Else
                        ' top 1 record with duplicated record
                        fsFindMaterialID = " MaterialID = " & Value
                    End If

            End Select
        End Set
    End Property
    Private fsFindWarehouseID As String
    WriteOnly Property FindByWarehouseID() As Integer
        Set(ByVal Value As Integer)
            ' 0 adds no condition, -2 keeps only WarehouseID 0 and -3 keeps positive IDs. Any
            ' other value matches that ID exactly.
            Select Case Value
                Case Is = 0  'find all record
                    fsFindWarehouseID = ""
                Case Is = -2 'find category 0
                    fsFindWarehouseID = " AND WarehouseID =0 "
                Case Is = -3 'find category >=0
                    fsFindWarehouseID = " AND WarehouseID >0 "
                Case Else
                    fsFindWarehouseID = " AND WarehouseID = " & Value
            End Select
        End Set
    End Property

    Private fsFindORGANIZATION_ID As String
    WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Every non-negative value matches that OrganizationID exactly, and so does every
            ' negative value other than -2 and -3. -2 drops the condition and -3 keeps positive
            ' IDs; for example 0 gives AND OrganizationID = 0.
            Select Case Value
                Case 0 To Short.MaxValue   'HeadOffice
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & Value
                Case -2
                    fsFindORGANIZATION_ID = ""
                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0  "
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = " & Value
            End Select

        End Set
    End Property
    Private fsFindIsProduct As String
    WriteOnly Property FindByIsProduct() As Boolean
        Set(ByVal Value As Boolean)
            ' True keeps only rows with a positive ProductID. False adds no condition, so rows
            ' with and without a product both load.
            If Value Then
                fsFindIsProduct = " AND ProductID >0 "
            Else
                fsFindIsProduct = ""
            End If
        End Set
    End Property

    Private fsFindOldRecord As String
    Enum eBoolean
        None
        Yes
        No
    End Enum
    WriteOnly Property FindByOldRecord() As eBoolean
        Set(ByVal Value As eBoolean)
            ' None, the enum's default value, adds no OldRecord condition.
            Select Case Value
                Case Is = eBoolean.No
                    fsFindOldRecord = " AND OldRecord = 0 "
                Case Is = eBoolean.Yes
                    fsFindOldRecord = " AND OldRecord = 1 "
                Case Else
                    fsFindOldRecord = ""
            End Select
        End Set
    End Property

    Private fsFindWarehousePeriod As String
    ''' <summary>
    ''' All three dates treat Nothing (Date.MinValue) as unset. The single-date setter and the range
    ''' setters clear each other's state, so only one kind of period condition is in effect at a
    ''' time.
    ''' </summary>
    Private _FindByWarehouseDate, _FindFromWarehouseDate, _FindTillWarehouseDate As Date

#Region "FindByDate"
    WriteOnly Property FindByWarehouseDate() As Date
        Set(ByVal Value As Date)
            _FindByWarehouseDate = Value
            If Value <> Nothing Then
                ' The date literal is written in ISO 8601 (format "s", always invariant), which
                ' the server reads alike under any date order.
                fsFindWarehousePeriod = " AND WarehouseDate = '" & Value.Date.ToString("s") & "'"
            Else
                fsFindWarehousePeriod = ""
            End If
            ' Both range ends are cleared so that a later From or Till setter starts a fresh range
            ' instead of pairing with an old bound.
            _FindFromWarehouseDate = Nothing
            _FindTillWarehouseDate = Nothing

        End Set
    End Property
    WriteOnly Property FindFromWarehouseDate() As Date
        Set(ByVal Value As Date)

            ' Setting From and Till in either order ends with the two given bounds. The first
            ' setter fills the missing end with a fixed date, and the second setter replaces that
            ' fixed date.
            _FindFromWarehouseDate = Value

            If Value <> Nothing Then
                ' An unset Till is Date.MinValue and so is earlier than any set From, which means
                ' this branch also covers the one-sided case. If From is set later than an
                ' existing Till, Till moves onto From, giving a one-day range.
                If _FindTillWarehouseDate < _FindFromWarehouseDate Then
                    If _FindTillWarehouseDate = Nothing Then
                        _FindTillWarehouseDate = #12/31/2078#   'if only Value then get bigger date
                    Else
                        _FindTillWarehouseDate = _FindFromWarehouseDate
                    End If

                End If
                fsFindWarehousePeriod = " AND WarehouseDate BETWEEN '" & _FindFromWarehouseDate.Date.ToString("s") & "' AND '" & _FindTillWarehouseDate.Date.ToString("s") & "'"
            Else
                fsFindWarehousePeriod = ""
            End If
            _FindByWarehouseDate = Nothing
        End Set
    End Property
    WriteOnly Property FindTillWarehouseDate() As Date
        Set(ByVal Value As Date)
            _FindTillWarehouseDate = Value
            If Value <> Nothing Then
                ' Works the same way as FindFromWarehouseDate from the other end. A missing From
                ' becomes the fixed early date, and a From later than the new Till is pulled down
                ' to it.
                If _FindFromWarehouseDate = Nothing OrElse _FindFromWarehouseDate > _FindTillWarehouseDate Then
                    If _FindFromWarehouseDate = Nothing Then
                        _FindFromWarehouseDate = #1/1/1920#   'if only Value then get smaller date
                    Else
                        _FindFromWarehouseDate = _FindTillWarehouseDate
                    End If

                End If
                fsFindWarehousePeriod = " AND WarehouseDate BETWEEN '" & _FindFromWarehouseDate.Date.ToString("s") & "' AND '" & _FindTillWarehouseDate.Date.ToString("s") & "'"
            Else
                fsFindWarehousePeriod = ""
            End If

            _FindByWarehouseDate = Nothing
        End Set
    End Property
#End Region
#End Region

#Region "filter graph"
    Private vsFilterCategoryID As String
    ''' <summary>
    ''' Category is always the first part of the RowFilter, so every other ViewBy fragment starts
    ''' with AND. Zero or a negative value shows every row with CategoryID &gt;= 0.
    ''' </summary>
    WriteOnly Property ViewByCategoryID() As Int16
        Set(ByVal Value As Int16)
            If Value > 0 Then
                vsFilterCategoryID = "CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = "CategoryID >=0 "
            End If
            ' Each ViewBy setter reapplies the whole filter at once, so setting several in a row
            ' refilters the view each time.
            sbrViewWarehouse()
        End Set
    End Property
    Private vsFilterMaterialID As String
    WriteOnly Property ViewByMaterialID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then
                vsFilterMaterialID = " AND MaterialID = " & Value.ToString
            Else
                vsFilterMaterialID = ""
            End If
            sbrViewWarehouse()
        End Set
    End Property
    Private vsFilterMaterialNameNo As String
    WriteOnly Property ViewByMaterialNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' The text goes through fcnLikeText before it is placed between % wildcards, which
                ' makes this a substring match on MaterialNameNo.
                vsFilterMaterialNameNo = " AND MaterialNameNo LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterMaterialNameNo = ""
            End If
            sbrViewWarehouse()
        End Set
    End Property

    Private vsFilterWarehouseReference As String
    WriteOnly Property ViewByWarehouseReference() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterWarehouseReference = " AND WarehouseReference LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterWarehouseReference = ""
            End If
            sbrViewWarehouse()
        End Set
    End Property
#End Region

#Region "Sort Order"
    Private osSortWarehouse As String
    Enum eSortOrder As Integer
        MaterialID
        MaterialID_Desc
        MaterialNameNo
        MaterialNameNo_Desc
        WarehouseID
        WarehouseID_Desc
        WarehouseDate
        WarehouseDate_Desc
    End Enum

    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Changes only the SQL ORDER BY used by the next LoadWarehouse; rows already shown are not
    ''' re-sorted by this setter.
    ''' </summary>
    Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case Is = eSortOrder.MaterialID
                    osSortWarehouse = " MaterialID "
                Case Is = eSortOrder.MaterialID_Desc
                    osSortWarehouse = " MaterialID DESC "
                Case Is = eSortOrder.MaterialNameNo
                    osSortWarehouse = " MaterialNameNo  "
                Case Is = eSortOrder.MaterialNameNo_Desc
                    osSortWarehouse = " MaterialNameNo DESC "
                Case Is = eSortOrder.WarehouseID
                    osSortWarehouse = " WarehouseID "
                Case Is = eSortOrder.WarehouseID_Desc
                    osSortWarehouse = " WarehouseID DESC "
                Case Is = eSortOrder.WarehouseDate
                    osSortWarehouse = " WarehouseDate "
                Case Is = eSortOrder.WarehouseDate_Desc
                    osSortWarehouse = " WarehouseDate DESC "
            End Select
        End Set
    End Property
#End Region

#Region "Set/Get Grid Style"
    Private GridStyle, csColumn As String

    Enum eGridStyle
        MaterialStock_Auto = 0
        MaterialBalance_Auto = 1
        InOutRecord_Auto = 2

    End Enum

    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' Each set rebuilds the single table style from the current control width and the formats set
    ''' so far. Resizing the control afterwards does not rescale the columns.
    ''' </summary>
    Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            Me.TableStyles.Clear()

            'DataGridTableStyle styles added

            Dim ts1 As New DataGridTableStyle
            With ts1
                ' Must equal the table name given to Fill in sbrFillWarehouseGrid; otherwise the
                ' grid does not apply this style to the bound view.
                .MappingName = "dtWarehouse_Material"
                .AlternatingBackColor = Color.WhiteSmoke

                If _ShowColumn = eGridStyle.InOutRecord_Auto Then
                    .AllowSorting = False
                End If
            End With

            'columns style
            Dim txUnitID As New DataGridTextBoxColumn
            With txUnitID
                .MappingName = "WarehouseID"
                .HeaderText = "WhsID"
                ' Every column starts at width 0, which keeps it in the style but hidden. The
                ' Select below widens only the columns that each layout shows.
                .Width() = 0
            End With

            Dim txMaterialID As New DataGridTextBoxColumn
            With txMaterialID
                .MappingName = "MaterialID"
                .HeaderText = "MatID"
                .Width() = 0
            End With

            Dim txEmployeeID As New DataGridTextBoxColumn
            With txEmployeeID
                .MappingName = "EmployeeID"
                .HeaderText = "EmpID"
                .Width() = 0
            End With

            Dim txCustomerID As New DataGridTextBoxColumn
            With txCustomerID
                .MappingName = "CategoryID"
                .HeaderText = "CatID"
                .Width() = 0
            End With

            Dim txDepartmentID As New DataGridTextBoxColumn
            With txDepartmentID
                .MappingName = "OrganizationID"
                .HeaderText = "OrgID"
                .Width() = 0
            End With

            ' This column maps ProductID, whatever its variable name says.
            Dim txOrganizationID As New DataGridTextBoxColumn
            With txOrganizationID
                .MappingName = "ProductID"
                .HeaderText = "PrdID"
                .Width() = 0
            End With


            Dim txReceiveDate As New DataGridTextBoxColumn
            With txReceiveDate
                .MappingName = "WarehouseDate"
                .HeaderText = "Whs Date"
                .Format = sDateFormat
                .Width() = 0
            End With

            Dim txCollection As New DataGridTextBoxColumn
            With txCollection
                .MappingName = "MaterialIn"
                .HeaderText = "In"
                .Format = sMaterialQuantityFormat
                .Width() = 0
            End With

            Dim txDelivery As New DataGridTextBoxColumn
            With txDelivery
                .MappingName = "MaterialOut"
                .HeaderText = "Out"
                .Format = sMaterialQuantityFormat
                .Width() = 0
            End With

            Dim txBalance As New DataGridTextBoxColumn
            With txBalance
                .MappingName = "MaterialBalance"
                .HeaderText = "Stock"
                .Format = sMaterialQuantityFormat
                .Width() = 0
            End With

            Dim txWarehouseReference As New DataGridTextBoxColumn
            With txWarehouseReference
                .MappingName = "WarehouseReference"
                .HeaderText = "Ref No"
                .Width() = 0
            End With

            Dim txRemark As New DataGridTextBoxColumn
            With txRemark
                .MappingName = "WarehouseNote"
                .HeaderText = "Note"
                .Width() = 0
            End With

            Dim txMatNameNo As New DataGridTextBoxColumn
            With txMatNameNo
                .MappingName = "MaterialNameNo"
                .HeaderText = "Material"
                .Width() = 0
            End With

            Dim txUnitSign As New DataGridTextBoxColumn
            With txUnitSign
                .MappingName = "UnitSign"
                .HeaderText = "Unit"
                .Width() = 0
            End With


            Dim txCheckBox As New DataGridBoolColumn
            With txCheckBox
                .MappingName = "OldRecord"
                .HeaderText = "Old"
                .Width() = 0
            End With


            'adding columns style to table style
            With ts1.GridColumnStyles
                Select Case _ShowColumn
                    Case Is = eGridStyle.MaterialStock_Auto
                        ' Widths are shares of the width left after the row header. Example: a
                        ' 657-pixel control leaves 600, giving Material 240, Date 60, Ref 120,
                        ' Stock 120 and Unit 60. The Double results are rounded when assigned to
                        ' the Integer width.
                        txMatNameNo.Width = (Me.Width - iRowHeaderWidth - 0) * 0.4
                        txReceiveDate.Width = (Me.Width - iRowHeaderWidth - 0) * 0.1
                        txWarehouseReference.Width = (Me.Width - iRowHeaderWidth - 0) * 0.2
                        With txBalance
                            .Width = (Me.Width - iRowHeaderWidth - 0) * 0.2
                            .Alignment = HorizontalAlignment.Right
                        End With
                        txUnitSign.Width = (Me.Width - iRowHeaderWidth - 0) * 0.1
                    ' The shares 50, 30 and 20 percent add up to the full width left after the row
                    ' header.
                    Case Is = eGridStyle.MaterialBalance_Auto
                        txMatNameNo.Width = (Me.Width - iRowHeaderWidth - 0) * 0.5
                        With txBalance
                            .Width = (Me.Width - iRowHeaderWidth - 0) * 0.3
                            .Alignment = HorizontalAlignment.Right
                        End With

                        txUnitSign.Width = (Me.Width - iRowHeaderWidth - 0) * 0.2

                    ' Sorting is off in this layout (set above). The shares 10, 15, 15, 15, 15 and
                    ' 30 percent again add up to the full remaining width.
                    Case Is = eGridStyle.InOutRecord_Auto
                        txReceiveDate.Width = (Me.Width - iRowHeaderWidth - 0) * 0.1
                        txWarehouseReference.Width = (Me.Width - iRowHeaderWidth - 0) * 0.15
                        With txCollection
                            .Width = (Me.Width - iRowHeaderWidth - 0) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With txDelivery
                            .Width = (Me.Width - iRowHeaderWidth - 0) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        With txBalance
                            .Width = (Me.Width - iRowHeaderWidth - 0) * 0.15
                            .Alignment = HorizontalAlignment.Right
                        End With
                        txRemark.Width = (Me.Width - iRowHeaderWidth - 0) * 0.3
                End Select

                'add columns to Data Table Style
                .Add(txUnitID)

                ' Together with the WarehouseID column added just above, these Add calls fix the
                ' indexes that sbrTransferToVariable reads. The order is 0 WarehouseID, 1
                ' MaterialID, 2 ProductID, 3 MaterialNameNo, 4 WarehouseDate, 5
                ' WarehouseReference, 6 In, 7 Out, 8 Balance, 9 UnitSign, 10 WarehouseNote and 11
                ' OldRecord, so reordering or inserting a column shifts those reads.
                .Add(txMaterialID)
                .Add(txOrganizationID)

                .Add(txMatNameNo)
                .Add(txReceiveDate)
                .Add(txWarehouseReference)

                .Add(txCollection)
                .Add(txDelivery)
                .Add(txBalance)
                .Add(txUnitSign)
                .Add(txRemark)


                .Add(txCheckBox)
            End With

            ' TableStyles was cleared at the top, so after this line the grid holds only this one
            ' style.
            Me.TableStyles.Add(ts1)
        End Set
    End Property
#End Region

#End Region
#Region "Procedure"

#Region "Warehouse Grid"

    ''' <summary>
    ''' Builds the connection string and query from the stored fields, then replaces the grid's
    ''' rows; it is reached through LoadWarehouse.
    ''' </summary>
    Private Sub sbrFillWarehouseGrid()
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If
        Dim CnItemGrid As New SqlConnection()
        Dim comItem As New SqlClient.SqlCommand
        Dim sSql As String
        Dim daItem As SqlDataAdapter

        ' The fragments are joined in a fixed order after the MaterialID condition, and a fragment
        ' never assigned is Nothing, which adds nothing when concatenated. Example with the
        ' defaults and FindByWarehouseID 7: WHERE MaterialID > 0 AND WarehouseID = 7 ORDER BY
        ' WarehouseID.
        sSql = "SELECT * FROM vWarehouse_Material WHERE " & fsFindMaterialID & fsFindWarehouseID & fsFindORGANIZATION_ID & fsFindIsProduct & fsFindOldRecord & fsFindWarehousePeriod & " ORDER BY " & osSortWarehouse

        daItem = New SqlDataAdapter(sSql, CnItemGrid)

        Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
        ' Fill appends rows, so the old rows are cleared first to keep them out of the new result.
        dsWarehouse.Clear()
        Try
            CnItemGrid.ConnectionString = sEagleControlString
            ' The connection is closed on entry, so the adapter opens it for the fill and closes
            ' it afterwards.
            daItem.Fill(dsWarehouse, "dtWarehouse_Material")
            iRowCount = dsWarehouse.Tables("dtWarehouse_Material").Rows.Count
            ' A new view is made on each load, so a RowFilter set earlier through ViewBy
            ' properties is not carried over. It applies again only when a ViewBy property is set.
            dvWarehouse = New DataView(dsWarehouse.Tables("dtWarehouse_Material"))
            dvWarehouse.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvWarehouse
            sbrNoFocusWhenEmpty(Me, dvWarehouse)
        Catch ex As Exception
            ' On failure the message is shown, the rows stay cleared and RowCount reads 0 to
            ' match the empty grid.
            MsgBox(ex.Message)
            iRowCount = 0

        End Try

    End Sub

    ''' <summary>
    ''' Reads the current grid row by column index in the order ShowColumn adds the columns. When no
    ''' row is current, or the first column is null, every field gets its default: zero, an empty
    ''' string, today's date or False.
    ''' </summary>
    Private Sub sbrTransferToVariable()
        iRowIndex = Me.CurrentRowIndex

        If iRowIndex >= 0 Then
            If Not IsDBNull(Me.Item(iRowIndex, 0)) Then

                Dim TestGridStyle As eGridStyle

                TestGridStyle = _ShowColumn

                piWarehouseID = CType(Me.Item(iRowIndex, 0), Integer)
                piMaterialID = CType(Me.Item(iRowIndex, 1), Integer)
                ' A null ProductID maps to 0 instead of going through the Integer cast.
                If IsDBNull(Me.Item(iRowIndex, 2)) Then
                    piProductID = 0
                Else : piProductID = CType(Me.Item(iRowIndex, 2), Integer)
                End If

                psMaterialNameNo = CType(Me.Item(iRowIndex, 3), String)

                pyWarehouseDate = CType(Me.Item(iRowIndex, 4), Date)

                psWarehouseReference = CType(Me.Item(iRowIndex, 5), String)

                pdMaterialIn = CType(Me.Item(iRowIndex, 6), Decimal)
                pdMaterialOut = CType(Me.Item(iRowIndex, 7), Decimal)
                pdMaterialBalance = CType(Me.Item(iRowIndex, 8), Decimal)

                psUnitSign = CType(Me.Item(iRowIndex, 9), String)
                ptWarehouseNote = CType(Me.Item(iRowIndex, 10), String)
                pbOldRecord = CType(Me.Item(iRowIndex, 11), Boolean)
            Else
                piWarehouseID = 0
                piMaterialID = 0
                piProductID = 0
                psMaterialNameNo = ""
                pyWarehouseDate = Today
                psWarehouseReference = ""
                pdMaterialIn = 0
                pdMaterialOut = 0
                pdMaterialBalance = 0
                psUnitSign = ""
                ptWarehouseNote = ""
                pbOldRecord = False
            End If
        Else
            piWarehouseID = 0
            piMaterialID = 0
            piProductID = 0
            psMaterialNameNo = ""
            pyWarehouseDate = Today
            psWarehouseReference = ""
            pdMaterialIn = 0
            pdMaterialOut = 0
            pdMaterialBalance = 0
            psUnitSign = ""
            ptWarehouseNote = ""
            pbOldRecord = False

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Applies the stored ViewBy fragments to the in-memory view without sending a query, so it
    ''' works only on rows from the last load.
    ''' </summary>
    Private Sub sbrViewWarehouse()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' Example: CategoryID = 4 AND MaterialID = 12 shows only material 12 within category 4.
        dvWarehouse.RowFilter = vsFilterCategoryID & vsFilterMaterialID & vsFilterMaterialNameNo & vsFilterWarehouseReference

        dvWarehouse.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvWarehouse
        sbrNoFocusWhenEmpty(Me, dvWarehouse)
    End Sub

    ''' <summary>
    ''' Reads False only while LoadWarehouse is filling, so code reached during the fill can check
    ''' it to see that a reload is in progress.
    ''' </summary>
    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get

    End Property

#End Region

End Class
