Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the employees with their person and address details (view
''' vEmployee_Person_Communication). The Find properties take effect at the next LoadEmployee; the
''' ViewBy properties filter the loaded rows at once.
''' </summary>
Public Class EmployeeGrid

    ''' <summary>
    ''' Sets the two SQL fragments that must not be empty before any load. The WHERE clause then
    ''' always has a first term, so each Find term can start with AND. The ORDER BY also has a
    ''' column even if SortBy is never set.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindEmployeeID = " EmployeeID > 0 "
        ' This is the same text SortBy sets for eSortOrder.EmployeeID, and _SortBy already
        ' defaults to EmployeeID, so the getter and the actual ORDER BY agree from the start.
        osSortEmployee = " EmployeeID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadEmployee()
        ' Cleared before the fill so that the DataSource changes made inside it are seen by the
        ' grid's event handlers as part of a load.
        _NotLoadDataSet = False
        ' Errors inside the fill's Try are shown there and not thrown, so a failed query still
        ' reaches the next line.
        sbrFillEmployeeGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call after the selection changes. The public p* fields are only refreshed here.
    ''' </summary>
    Public Sub TransferToVariable()
        ' Copies the grid's current row into the public p* fields. Nothing else writes those
        ' fields, so they keep stale values until this is called again.
        sbrTransferToVariable()
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Get
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Get"

    ''' <summary>
    ''' iRowCount is written only by the fill. iRowIndex is written only by the transfer, so
    ''' RowIndex reports the row as of the last TransferToVariable, not the live selection.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    ''' <summary>
    ''' No initial values here. The setters replace "" with "(local)" or "Eagle1", but a setter that
    ''' is never called leaves the field Nothing, which joins into the connection string as empty
    ''' text.
    ''' </summary>
    Private _ServerName, _Database, _UserID, _Password As String
    ''' <summary>
    ''' Starts True so that code polling NotLoadDataSet before any load sees no load in progress.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    ''' <summary>
    ''' Rebuilt from the current connection fields at every fill, so changes to ServerName,
    ''' Database, UserID or Password take effect at the next LoadEmployee.
    ''' </summary>
    Private sEagleControlString As String
    ''' <summary>
    ''' Before the first load this view has no table; each fill replaces it, and sbrViewEmployee
    ''' always filters whichever view is current.
    ''' </summary>
    Private dvEmployee As New DataView
    ''' <summary>
    ''' The same DataSet is kept across loads; only its rows are cleared each time, under one fixed
    ''' table name.
    ''' </summary>
    Private dsEmployee As New DataSet

    'データベースの行数を返す
    Public ReadOnly Property RowCount() As Integer
        Get
            ' This counts the rows fetched by the last fill; ViewBy filters hide rows in the view
            ' but do not change this number.
            Return iRowCount
        End Get
    End Property

    'ユーザが選択したグリッドの行数を返す
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' -1 when the last TransferToVariable found no current row.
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
            ' The value is stored first and replaced only when empty. In Visual Basic, Nothing =
            ' "" is True, so setting Nothing also gives "(local)".
            _ServerName = Value
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            ' As with ServerName, both "" and Nothing fall back to "Eagle1".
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
            ' Read only when UserID is non-empty; with integrated security the password is
            ' ignored.
            _Password = Value
        End Set
    End Property

    'データのロード
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            ' Event handlers on the hosting form can test this to skip work while LoadEmployee
            ' rebinds the grid.
            Return _NotLoadDataSet
        End Get
    End Property

    ''' <summary>
    ''' Read only when ShowColumn builds the date columns, so DateFormat must be set before
    ''' ShowColumn. Setting it later leaves the existing column styles unchanged.
    ''' </summary>
    Private sDateFormat As String = ""

    ''' <summary>
    ''' Takes effect at the next ShowColumn set, not at the next load.
    ''' </summary>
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

#End Region ' PropertiesSet

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or Nothing when
    ''' there is no current row or its ID is null.
    ''' </summary>
    Public piAddressFormat As Byte
    ''' <summary>
    ''' Columns 3 to 7 of the current row.
    ''' </summary>
    Public piSaluteID, piGenderID, piCityID, piStateID, piCountryID As Short
    ''' <summary>
    ''' Columns 0 to 2; piEmployeeID is 0 after a transfer that found no row or found a null
    ''' EmployeeID.
    ''' </summary>
    Public piEmployeeID, piPersonID, piCommunicationID As Integer
    ''' <summary>
    ''' Columns 8 to 12, and 19 for ptPlace.
    ''' </summary>
    Public psEmployeeNo, psFullName, psGivenName, psSurname, psIdentityNo, ptPlace As String
    ''' <summary>
    ''' Column 20 for the postal code, then 24 to 28.
    ''' </summary>
    Public psPostalCode, psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite As String
    ''' <summary>
    ''' Column 29, then 31 to 34; column 30 goes to piAddressFormat.
    ''' </summary>
    Public ptMailAddress, psEmergencyContact, psContactPerson, ptEmployeeNote, ptPersonNote As String
    ''' <summary>
    ''' Columns 16 to 18. A null date gives Nothing, which for Date is January 1 of year 1; no
    ''' current row gives Today.
    ''' </summary>
    Public pyDateBirth, pyDateJoin, pyDateLeft As Date
    ''' <summary>
    ''' Columns 35 and 36.
    ''' </summary>
    Public pbDisconEmployee, pbDisconPerson As Boolean
    ''' <summary>
    ''' Columns 37 and 38, taken as raw byte arrays, or Nothing when null.
    ''' </summary>
    Public pgEmployeePhoto, pgSignature As Byte()

    ''' <summary>
    ''' Maps parameter names to values, and every entry is added to each fill command.
    ''' FindByORGANIZATION_ID removes its key whenever its term stops using the parameter, keeping
    ''' the parameters in step with the WHERE text.
    ''' </summary>
    Private htFindParameter As New Hashtable

    ' Show the employees in the grid
    Private Sub sbrFillEmployeeGrid()
        ' An empty or unset UserID uses Windows integrated security, otherwise a SQL login.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' Only the login values pass through 取連線字串值; server and database names are joined in
            ' as they are.
            sEagleControlString = "Server=" & _ServerName & _
                "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        ' Created outside the Try so that Finally can close it. Fill opens and closes a closed
        ' connection by itself, so the Close matters on the error path.
        Dim scn As New SqlConnection(sEagleControlString)
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim sSelectSQL As String

        ' The Try covers building the command, filling and rebinding; any exception there ends in
        ' a message box.
        Try
            ' fsFindEmployeeID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "EmployeeID, PersonID, CommunicationID, SaluteID, GenderID, CityID, StateID, " & _
                "CountryID, EmployeeNo, FullName, GivenName, Surname, IdentityNo, SaluteName, " & _
                "GenderName, PositionName, DateBirth, DateJoin, DateLeft, Place, PostalCode, " & _
                "CityName, StateName, CountryName, PhoneNo, FaxNo, Email, HandPhone, WebSite, " & _
                "MailAddress, AddressFormat, EmergencyContact, ContactPerson, EmployeeNote, " & _
                "PersonNote, DisconEmployee, DisconPerson, EmployeePhoto, Signature " & _
                "FROM vEmployee_Person_Communication WHERE " & _
                fsFindEmployeeID & fsFindORGANIZATION_ID & fsFindDisconEmployee & _
                " ORDER BY " & osSortEmployee

            ' The command text is fixed for this load, and the parameters below must match the @
            ' names the Find terms placed in it.
            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                ' The key is cast because a Hashtable holds Object keys; the value keeps its type,
                ' for example Short for the organization.
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            ' The adapter takes the whole command, parameters included.
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear removes rows but keeps the table and its columns, so the next fill maps into
            ' the same schema under the same name.
            dsEmployee.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsEmployee, "dtEmployee_Person_Communication")
            ' For example, 120 employees fetched gives RowCount 120 even if a ViewBy filter later
            ' shows only 3.
            iRowCount = dsEmployee.Tables("dtEmployee_Person_Communication").Rows.Count

            ' A new view starts with no RowFilter; the ViewBy filters apply again when one is set.
            dvEmployee = New DataView(dsEmployee.Tables("dtEmployee_Person_Communication"))
            dvEmployee.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            ' Rebinding to the new view makes the grid look up the table style by its MappingName
            ' again.
            DataSource = dvEmployee
            ' Called after each rebinding, here and in sbrViewEmployee, always with this grid and
            ' the view just bound.
            sbrNoFocusWhenEmpty(Me, dvEmployee)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            ' Closing an already closed SqlConnection does nothing, so this is safe to run after a
            ' successful Fill.
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row. The indexes below follow the order
        ' in which ShowColumn adds the columns, which is also the SELECT order.
        iRowIndex = CurrentRowIndex
        ' AndAlso matters here: with iRowIndex -1, evaluating Item(-1, 0) would throw. A row whose
        ' EmployeeID is null is treated the same as no row.
        If iRowIndex >= 0 AndAlso Not IsDBNull(Item(iRowIndex, 0)) Then
            ' Item reads through the grid's bound view, so the row index is a position in the
            ' filtered, sorted view, not in the table.
            piEmployeeID = CInt(Item(iRowIndex, 0))
            piPersonID = CInt(Item(iRowIndex, 1))
            piCommunicationID = CInt(Item(iRowIndex, 2))
            piSaluteID = CShort(Item(iRowIndex, 3))
            piGenderID = CShort(Item(iRowIndex, 4))
            piCityID = CShort(Item(iRowIndex, 5))
            piStateID = CShort(Item(iRowIndex, 6))
            piCountryID = CShort(Item(iRowIndex, 7))
            ' Columns 13 to 15 (salute, gender and position names) are not copied to any field.
            psEmployeeNo = CStr(Item(iRowIndex, 8))
            psFullName = CStr(Item(iRowIndex, 9))
            psGivenName = CStr(Item(iRowIndex, 10))
            psSurname = CStr(Item(iRowIndex, 11))
            psIdentityNo = CStr(Item(iRowIndex, 12))
            ' Each date is checked for null before CDate, because CDate cannot convert DBNull.
            If IsDBNull(Item(iRowIndex, 16)) Then
                pyDateBirth = Nothing
            Else
                pyDateBirth = CDate(Item(iRowIndex, 16))
            End If
            If IsDBNull(Item(iRowIndex, 17)) Then
                pyDateJoin = Nothing
            Else
                pyDateJoin = CDate(Item(iRowIndex, 17))
            End If
            If IsDBNull(Item(iRowIndex, 18)) Then
                pyDateLeft = Nothing
            Else
                pyDateLeft = CDate(Item(iRowIndex, 18))
            End If
            ' Columns 21 to 23 (city, state and country names) are skipped; only their IDs at 5 to
            ' 7 are kept.
            ptPlace = CStr(Item(iRowIndex, 19))
            psPostalCode = CStr(Item(iRowIndex, 20))
            psPhoneNo = CStr(Item(iRowIndex, 24))
            psFaxNo = CStr(Item(iRowIndex, 25))
            psEmail = CStr(Item(iRowIndex, 26))
            psHandPhone = CStr(Item(iRowIndex, 27))
            psWebSite = CStr(Item(iRowIndex, 28))
            ptMailAddress = CStr(Item(iRowIndex, 29))
            ' Column 30, AddressFormat, is narrowed to Byte.
            piAddressFormat = CByte(Item(iRowIndex, 30))
            psEmergencyContact = CStr(Item(iRowIndex, 31))
            psContactPerson = CStr(Item(iRowIndex, 32))
            ptEmployeeNote = CStr(Item(iRowIndex, 33))
            ptPersonNote = CStr(Item(iRowIndex, 34))
            ' The bound bit columns arrive as Boolean.
            pbDisconEmployee = CBool(Item(iRowIndex, 35))
            pbDisconPerson = CBool(Item(iRowIndex, 36))
            If IsDBNull(Item(iRowIndex, 37)) Then
                pgEmployeePhoto = Nothing
            Else
                ' CType only retypes the binary value as a byte array.
                pgEmployeePhoto = CType(Item(iRowIndex, 37), Byte())
            End If
            If IsDBNull(Item(iRowIndex, 38)) Then
                pgSignature = Nothing
            Else
                pgSignature = CType(Item(iRowIndex, 38), Byte())
            End If
        Else
            ' With no current row, every field is reset so callers do not see the previous
            ' employee.
            piEmployeeID = 0
            piPersonID = 0
            piCommunicationID = 0
            piSaluteID = 0
            piGenderID = 0
            piCityID = 0
            piStateID = 0
            piCountryID = 0
            psEmployeeNo = ""
            psFullName = ""
            psGivenName = ""
            psSurname = ""
            psIdentityNo = ""
            ' Here the dates become Today, whereas a null date in a real row gives Nothing; a
            ' caller cannot use the date alone to tell which case occurred.
            pyDateBirth = Today
            pyDateJoin = Today
            pyDateLeft = Today
            ptPlace = ""
            psPostalCode = ""
            psPhoneNo = ""
            psFaxNo = ""
            psEmail = ""
            psHandPhone = ""
            psWebSite = ""
            ptMailAddress = ""
            piAddressFormat = 0
            psEmergencyContact = ""
            psContactPerson = ""
            ptEmployeeNote = ""
            ptPersonNote = ""
            pbDisconEmployee = False
            pbDisconPerson = False
            ' Arrays reset to Nothing, the same as a null photo in a real row.
            pgEmployeePhoto = Nothing
            pgSignature = Nothing
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    ''' <summary>
    ''' fsFindEmployeeID is set by the constructor. The other two stay Nothing, adding no term,
    ''' until their Find property is set.
    ''' </summary>
    Private fsFindEmployeeID, fsFindORGANIZATION_ID, fsFindDisconEmployee As String

    ''' <summary>
    ''' None leaves a condition out. The other names are spellings the forms use for the same
    ''' three meanings.
    ''' </summary>
    Public Enum eBoolean As Integer
        ''' <summary>
        ''' 0 is the default of an unset eBoolean field, so "no condition" is also what an unset
        ''' value means.
        ''' </summary>
        None = 0
        ''' <summary>
        ''' Yes and True share 1, and No and False share 2, so a Select on Yes also catches True.
        ''' </summary>
        Yes = 1
        No = 2
        [True] = 1
        [False] = 2
    End Enum

    ''' <summary>
    ''' Takes effect at the next load. -2 drops the condition, -3 keeps organizations above 0, any other
    ''' value matches that organization.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Each case rewrites both the SQL term and the parameter table together.
            Select Case Value
                Case -2
                    ' An empty term drops the condition; the parameter is removed so the command
                    ' carries none for it.
                    fsFindORGANIZATION_ID = ""
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case -3
                    ' A literal term with no parameter, so any leftover value is removed as well.
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case Else
                    ' Example: setting 5 gives "OrganizationID = @ORGANIZATION_ID" with
                    ' @ORGANIZATION_ID = 5 at the next load.
                    fsFindORGANIZATION_ID = " AND OrganizationID = @ORGANIZATION_ID "
                    ' The indexer adds or replaces the value, so setting 5 and then 7 leaves one
                    ' entry holding 7.
                    htFindParameter("@ORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' None (or Both) leaves the condition out; Yes keeps only discontinued rows, No only current ones.
    ''' </summary>
    Public WriteOnly Property FindByDisconEmployee() As eBoolean
        Set(ByVal Value As eBoolean)
            ' The literal 0 and 1 are compared with the bit column, so these terms need no
            ' parameter.
            Select Case Value
                Case eBoolean.No
                    fsFindDisconEmployee = " AND DisconEmployee = 0 "
                Case eBoolean.Yes
                    fsFindDisconEmployee = " AND DisconEmployee = 1 "
                Case Else
                    ' Covers None and any integer outside 1 and 2, for example 3.
                    fsFindDisconEmployee = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' RowFilter
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    ''' <summary>
    ''' Both start as Nothing. The test below skips Nothing as well as "", because in Visual Basic
    ''' Nothing &lt;&gt; "" is False.
    ''' </summary>
    Private vsFilterCountryID, vsFilterFullName As String

    ''' <summary>
    ''' Filters the loaded rows at once, without going back to the server: the terms set are
    ''' joined with AND.
    ''' </summary>
    Private Sub sbrViewEmployee()
        ' The filter is rebuilt from scratch on every call, so clearing one ViewBy term keeps the
        ' other.
        Dim sFilter As String = ""
        ' Country comes first, then name. With country 5 alone the filter is "CountryID = 5"; with
        ' a name too, " AND " joins the LIKE term after it.
        For Each sTerm As String In New String() {vsFilterCountryID, vsFilterFullName}
            If sTerm <> "" Then
                If sFilter <> "" Then sFilter &= " AND "
                sFilter &= sTerm
            End If
        Next
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' An empty filter shows every loaded row.
        dvEmployee.RowFilter = sFilter
        ' Set again on each rebinding, along with the filter.
        dvEmployee.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvEmployee
        ' Same order as in the fill: bind, then hand the grid and view over.
        sbrNoFocusWhenEmpty(Me, dvEmployee)
    End Sub

    ''' <summary>
    ''' Each set filters the loaded rows immediately; nothing is fetched until the next
    ''' LoadEmployee.
    ''' </summary>
    Public WriteOnly Property ViewByCountryID() As Short
        Set(ByVal Value As Short)
            ' 0 or below clears the term.
            If Value > 0 Then
                ' The value is a Short, so its text is a plain number and needs no quoting in the
                ' filter.
                vsFilterCountryID = "CountryID = " & Value.ToString
            Else
                vsFilterCountryID = ""
            End If
            sbrViewEmployee()
        End Set
    End Property

    ''' <summary>
    ''' Like ViewByCountryID, each set refilters at once.
    ''' </summary>
    Public WriteOnly Property ViewByFullName() As String
        Set(ByVal Value As String)
            ' Nothing as well as "" clears the term.
            If Value <> "" Then
                ' Quotes are doubled so the typed text stays one literal; % matches it anywhere.
                vsFilterFullName = "FullName LIKE '%" & fcnLikeText(Value) & "%'"
            Else
                ' Clearing the name still refilters, so the country term alone remains.
                vsFilterFullName = ""
            End If
            sbrViewEmployee()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    ''' <summary>
    ''' Only these two orders exist; the getter returns the last value set.
    ''' </summary>
    Public Enum eSortOrder As Integer
        EmployeeID = 0
        PositionName = 1
    End Enum

    ''' <summary>
    ''' Inserted as-is after ORDER BY, so it only ever holds one of the fixed texts below.
    ''' </summary>
    Private osSortEmployee As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadEmployee.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' A value outside the two cases stores _SortBy but leaves osSortEmployee at its
            ' previous text.
            Select Case Value
                Case eSortOrder.EmployeeID
                    osSortEmployee = " EmployeeID "
                Case eSortOrder.PositionName
                    ' Employees with the same position are ordered by EmployeeNo.
                    osSortEmployee = " PositionName, EmployeeNo "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' Chooses which columns get a width in ShowColumn; all other columns stay at width 0.
    ''' </summary>
    Public Enum eGridStyle As Integer
        Particular = 0
        Location = 1
        Contact = 2
    End Enum

    ''' <summary>
    ''' Subtracted from the grid width before the shares are worked out.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Stored only for the getter; the column layout is built once, in the setter.
    ''' </summary>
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
            ' The whole table style is rebuilt on each set.
            _ShowColumn = Value
            ' remove all styles
            TableStyles.Clear()

            ' One table style per set; after Clear it is the only style for the table.
            Dim tsEmployee As New DataGridTableStyle
            With tsEmployee
                ' Must equal the table name used by Fill, or the grid would not apply this style.
                .MappingName = "dtEmployee_Person_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colEmployeeID As New DataGridTextBoxColumn
            With colEmployeeID
                ' Every column starts at width 0; the Select below gives widths only to those the
                ' chosen style shows.
                .MappingName = "EmployeeID" : .HeaderText = "EmpID" : .Width = 0
            End With
            Dim colPersonID As New DataGridTextBoxColumn
            With colPersonID
                .MappingName = "PersonID" : .HeaderText = "PerID" : .Width = 0
            End With
            Dim colCommunicationID As New DataGridTextBoxColumn
            With colCommunicationID
                .MappingName = "CommunicationID" : .HeaderText = "ComID" : .Width = 0
            End With
            Dim colSaluteID As New DataGridTextBoxColumn
            With colSaluteID
                .MappingName = "SaluteID" : .HeaderText = "SltID" : .Width = 0
            End With
            Dim colGenderID As New DataGridTextBoxColumn
            With colGenderID
                .MappingName = "GenderID" : .HeaderText = "SexID" : .Width = 0
            End With
            Dim colCityID As New DataGridTextBoxColumn
            With colCityID
                .MappingName = "CityID" : .HeaderText = "CtyID" : .Width = 0
            End With
            Dim colStateID As New DataGridTextBoxColumn
            With colStateID
                .MappingName = "StateID" : .HeaderText = "StaID" : .Width = 0
            End With
            Dim colCountryID As New DataGridTextBoxColumn
            With colCountryID
                .MappingName = "CountryID" : .HeaderText = "CouID" : .Width = 0
            End With
            Dim colEmployeeNo As New DataGridTextBoxColumn
            With colEmployeeNo
                .MappingName = "EmployeeNo" : .HeaderText = "Employee No" : .Width = 0
            End With
            Dim colFullName As New DataGridTextBoxColumn
            With colFullName
                .MappingName = "FullName" : .HeaderText = "Full Name" : .Width = 0
            End With
            Dim colGivenName As New DataGridTextBoxColumn
            With colGivenName
                .MappingName = "GivenName" : .HeaderText = "Given Name" : .Width = 0
            End With
            Dim colSurname As New DataGridTextBoxColumn
            With colSurname
                .MappingName = "Surname" : .HeaderText = "Surname" : .Width = 0
            End With
            Dim colIdentityNo As New DataGridTextBoxColumn
            With colIdentityNo
                .MappingName = "IdentityNo" : .HeaderText = "Identity No" : .Width = 0
            End With
            Dim colSaluteName As New DataGridTextBoxColumn
            With colSaluteName
                .MappingName = "SaluteName" : .HeaderText = "Title" : .Width = 0
            End With
            Dim colGenderName As New DataGridTextBoxColumn
            With colGenderName
                .MappingName = "GenderName" : .HeaderText = "Gender" : .Width = 0
            End With
            Dim colPositionName As New DataGridTextBoxColumn
            With colPositionName
                .MappingName = "PositionName" : .HeaderText = "Position" : .Width = 0
            End With
            Dim colDateBirth As New DataGridTextBoxColumn
            With colDateBirth
                ' The format is copied from sDateFormat now; later DateFormat sets do not reach
                ' this column.
                .MappingName = "DateBirth" : .HeaderText = "Birth" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colDateJoin As New DataGridTextBoxColumn
            With colDateJoin
                .MappingName = "DateJoin" : .HeaderText = "Joined" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colDateLeft As New DataGridTextBoxColumn
            With colDateLeft
                .MappingName = "DateLeft" : .HeaderText = "Left" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colPlace As New DataGridTextBoxColumn
            With colPlace
                .MappingName = "Place" : .HeaderText = "Place" : .Width = 0
            End With
            Dim colPostalCode As New DataGridTextBoxColumn
            With colPostalCode
                .MappingName = "PostalCode" : .HeaderText = "P.Code" : .Width = 0
            End With
            Dim colCityName As New DataGridTextBoxColumn
            With colCityName
                .MappingName = "CityName" : .HeaderText = "City" : .Width = 0
            End With
            Dim colStateName As New DataGridTextBoxColumn
            With colStateName
                .MappingName = "StateName" : .HeaderText = "State" : .Width = 0
            End With
            Dim colCountryName As New DataGridTextBoxColumn
            With colCountryName
                .MappingName = "CountryName" : .HeaderText = "Country" : .Width = 0
            End With
            Dim colPhoneNo As New DataGridTextBoxColumn
            With colPhoneNo
                .MappingName = "PhoneNo" : .HeaderText = "Tel No" : .Width = 0
            End With
            Dim colFaxNo As New DataGridTextBoxColumn
            With colFaxNo
                .MappingName = "FaxNo" : .HeaderText = "Fax No" : .Width = 0
            End With
            Dim colEmail As New DataGridTextBoxColumn
            With colEmail
                .MappingName = "Email" : .HeaderText = "Email" : .Width = 0
            End With
            Dim colHandPhone As New DataGridTextBoxColumn
            With colHandPhone
                .MappingName = "HandPhone" : .HeaderText = "Hand Phone" : .Width = 0
            End With
            Dim colWebSite As New DataGridTextBoxColumn
            With colWebSite
                .MappingName = "WebSite" : .HeaderText = "Web Site" : .Width = 0
            End With
            Dim colMailAddress As New DataGridTextBoxColumn
            With colMailAddress
                .MappingName = "MailAddress" : .HeaderText = "Mailing Address" : .Width = 0
            End With
            Dim colAddressFormat As New DataGridTextBoxColumn
            With colAddressFormat
                .MappingName = "AddressFormat" : .HeaderText = "Fmt" : .Width = 0
            End With
            Dim colEmergencyContact As New DataGridTextBoxColumn
            With colEmergencyContact
                .MappingName = "EmergencyContact" : .HeaderText = "Emergency Contact" : .Width = 0
            End With
            Dim colContactPerson As New DataGridTextBoxColumn
            With colContactPerson
                .MappingName = "ContactPerson" : .HeaderText = "Contact Person" : .Width = 0
            End With
            Dim colEmployeeNote As New DataGridTextBoxColumn
            With colEmployeeNote
                .MappingName = "EmployeeNote" : .HeaderText = "Note" : .Width = 0
            End With
            Dim colPersonNote As New DataGridTextBoxColumn
            With colPersonNote
                .MappingName = "PersonNote" : .HeaderText = "Person Note" : .Width = 0
            End With
            Dim colDisconEmployee As New DataGridBoolColumn
            With colDisconEmployee
                ' A bool column style for the bit column; centered in its cell.
                .MappingName = "DisconEmployee" : .HeaderText = "Left" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconPerson As New DataGridBoolColumn
            With colDisconPerson
                .MappingName = "DisconPerson" : .HeaderText = "Person Left" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colEmployeePhoto As New DataGridTextBoxColumn
            With colEmployeePhoto
                ' Binary columns are bound only so TransferToVariable can read them by index;
                ' width 0 keeps them hidden.
                .MappingName = "EmployeePhoto" : .HeaderText = "Photo" : .Width = 0
            End With
            Dim colSignature As New DataGridTextBoxColumn
            With colSignature
                .MappingName = "Signature" : .HeaderText = "Signature" : .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsEmployee.GridColumnStyles
                ' Widths use the control's Width at this moment; resizing the grid later does not
                ' recompute them.
                Select Case Value
                    Case eGridStyle.Particular
                        ' Particular: three fixed widths, 100 + 200 + 40 = 340, are taken off
                        ' along with the row header. The five shares below add up to 1.0.
                        colEmployeeNo.Width = 100
                        colFullName.Width = 200
                        colDisconEmployee.Width = 40
                        ' For a Width of 800 the base is 800 - 57 - 340 = 403. 0.2 of that is
                        ' 80.6, rounded by CInt to 81.
                        colIdentityNo.Width = CInt((Width - iRowHeaderWidth - 340) * 0.2)
                        ' For 800: 0.1 × 403 = 40.3, which becomes 40.
                        colGenderName.Width = CInt((Width - iRowHeaderWidth - 340) * 0.1)
                        ' For 800: 0.3 × 403 = 120.9, which becomes 121.
                        colPositionName.Width = CInt((Width - iRowHeaderWidth - 340) * 0.3)
                        colDateJoin.Width = CInt((Width - iRowHeaderWidth - 340) * 0.2)
                        colEmployeeNote.Width = CInt((Width - iRowHeaderWidth - 340) * 0.2)
                    Case eGridStyle.Location
                        ' Location: only FullName is fixed, so 200 is taken off. The shares 0.3,
                        ' 0.1, 0.2, 0.2 and 0.2 add up to 1.0.
                        colFullName.Width = 200
                        ' For a Width of 800 the base is 543; 0.3 × 543 = 162.9, which becomes
                        ' 163.
                        colPlace.Width = CInt((Width - iRowHeaderWidth - 200) * 0.3)
                        colPostalCode.Width = CInt((Width - iRowHeaderWidth - 200) * 0.1)
                        colCityName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colStateName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colCountryName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                    Case eGridStyle.Contact
                        ' Contact: FullName is fixed at 200 again. The shares 0.25, 0.15, 0.25,
                        ' 0.15 and 0.2 add up to 1.0.
                        colFullName.Width = 200
                        ' For a Width of 800: 0.25 × 543 = 135.75, which becomes 136; the 0.15
                        ' shares give 81.45, which becomes 81.
                        colPhoneNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colFaxNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colEmail.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colHandPhone.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colWebSite.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colEmployeeID)
                ' All columns are added in every style, visible or not, so the indexes never
                ' depend on the style chosen.
                .Add(colPersonID)
                .Add(colCommunicationID)
                .Add(colSaluteID)
                .Add(colGenderID)
                .Add(colCityID)
                .Add(colStateID)
                .Add(colCountryID)
                .Add(colEmployeeNo)
                .Add(colFullName)
                .Add(colGivenName)
                .Add(colSurname)
                .Add(colIdentityNo)
                .Add(colSaluteName)
                .Add(colGenderName)
                .Add(colPositionName)
                ' DateBirth sits at index 16, the first of the three dates read with a null check.
                .Add(colDateBirth)
                .Add(colDateJoin)
                .Add(colDateLeft)
                .Add(colPlace)
                .Add(colPostalCode)
                .Add(colCityName)
                .Add(colStateName)
                ' Place is index 19; the city, state and country names at 21 to 23 are not read by
                ' the transfer.
                .Add(colCountryName)
                .Add(colPhoneNo)
                .Add(colFaxNo)
                .Add(colEmail)
                .Add(colHandPhone)
                .Add(colWebSite)
                .Add(colMailAddress)
                .Add(colAddressFormat)
                .Add(colEmergencyContact)
                .Add(colContactPerson)
                .Add(colEmployeeNote)
                .Add(colPersonNote)
                ' The two bool columns are indexes 35 and 36.
                .Add(colDisconEmployee)
                .Add(colDisconPerson)
                .Add(colEmployeePhoto)
                ' Signature is index 38, the last one TransferToVariable reads.
                .Add(colSignature)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsEmployee)
        End Set
    End Property

#End Region

End Class
