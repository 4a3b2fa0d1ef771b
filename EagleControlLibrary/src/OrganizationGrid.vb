Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the organizations (0 is the head office) with their company, address,
''' letterhead images and image sizes (view vOrganization_Company_Communication). Loads every
''' organization.
''' </summary>
Public Class OrganizationGrid

    ''' <summary>
    ''' Sets the default WHERE and ORDER BY text before any load, so LoadOrganization works even if
    ''' SortBy is never assigned; with these defaults the query ends "WHERE  OrganizationID &gt;= 0
    ''' ORDER BY  CompanyCode, OrganizationID ".
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindOrganizationID = " OrganizationID >= 0 "
        ' This is the same text the SortBy setter writes for ByOrganizationCode, which is the
        ' value 0 that _SortBy already holds, so the property and the actual ORDER BY agree from
        ' the start.
        osSortOrganization = " CompanyCode, OrganizationID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadOrganization()
        ' sbrFillOrganizationGrid catches its own exceptions, so even a failed fill returns here
        ' and the next line puts the flag back to True.
        _NotLoadDataSet = False
        sbrFillOrganizationGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call after the selection changes. The public p* fields are only refreshed here.
    ''' </summary>
    Public Sub TransferToVariable()
        ' Copies the grid's current row into the p* fields. If a caller reads those fields without
        ' calling this first, it sees the values from the previous call, or their initial values
        ' if this never ran.
        sbrTransferToVariable()
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Get
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Get"

    ''' <summary>
    ''' iRowCount is written only by sbrFillOrganizationGrid. iRowIndex is written only by
    ''' sbrTransferToVariable, where it takes CurrentRowIndex, so -1 there means no current row.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    Private _ServerName, _Database, _UserID, _Password As String
    ''' <summary>
    ''' Starts True so that outside LoadOrganization the flag reads True, even before the first
    ''' load.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private sEagleControlString As String
    ''' <summary>
    ''' Replaced by a new view on every load, and that new view becomes the grid's DataSource.
    ''' </summary>
    Private dvOrganization As New DataView
    ''' <summary>
    ''' Kept for the life of the control and emptied with Clear before each Fill, so the table keeps
    ''' its columns between loads while its rows are replaced.
    ''' </summary>
    Private dsOrganization As New DataSet

    'データベースの行数を返す
    Public ReadOnly Property RowCount() As Integer
        Get
            ' Row count of the filled table as of the last load. The bound view has no RowFilter,
            ' so this equals the number of rows the grid lists.
            Return iRowCount
        End Get
    End Property

    'ユーザが選択したグリッドの行数を返す
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' Snapshot taken by the last TransferToVariable, not a live value. It does not follow
            ' later row moves until TransferToVariable runs again.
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
            ' VB's string = treats Nothing as equal to "", so assigning Nothing also gives
            ' "(local)". The value is used only when the next load builds its connection string.
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' As with ServerName, both Nothing and "" fall back to the default database name.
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
            ' Read only when UserID is not empty; with integrated security the password never
            ' reaches the connection string.
            _Password = Value
        End Set
    End Property

    'データのロード
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            ' Public read of the flag that LoadOrganization lowers during a fill; False means the
            ' grid is being rebound by a load.
            Return _NotLoadDataSet
        End Get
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
    ''' sbrTransferToVariable narrows these IDs with CShort and CInt, so a column value outside the
    ''' Short range, above 32767 for example, raises an OverflowException there.
    ''' </summary>
    Public piOrganizationID, piFieldID, piCurrencyID, piCityID, piStateID, piCountryID As Short
    Public piCompanyID, piCommunicationID, piLogoWidth, piLogoHeight, piArtisticNameWidth, piArtisticNameHeight As Integer
    Public piAccreditorWidth, piAccreditorHeight, piCertificationBodyWidth, piCertificationBodyHeight, piTradeMarkWidth, piTradeMarkHeight As Integer
    ''' <summary>
    ''' ps and pt strings are filled with CStr of the cell, and CStr of a DBNull raises
    ''' InvalidCastException, so these columns need a value whenever a row is transferred.
    ''' </summary>
    Public psCompanyCode, psCompanyName, psCompanyBranch, psRegistrationNo, ptPlace, psPostalCode As String
    Public psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite, ptMailAddress As String
    Public ptOrganizationNote, ptLocationContact As String
    ''' <summary>
    ''' Filled by CBool from the bit columns DisconCompany and DisconOrganization.
    ''' </summary>
    Public pbDisconCompany, pbDisconOrganization As Boolean
    ''' <summary>
    ''' Raw bytes of the five image columns. Each is Nothing when its column is DBNull, so a caller
    ''' must check before decoding an image from it.
    ''' </summary>
    Public pgLogo, pgArtisticName, pgAccreditor, pgCertificationBody, pgTradeMark As Byte()

    ''' <summary>
    ''' Maps parameter name to value. Every entry is added to the command on each load, and entries
    ''' stay in the table between loads because nothing here removes them.
    ''' </summary>
    Private htFindParameter As New Hashtable

    ' Show the organizations in the grid
    Private Sub sbrFillOrganizationGrid()
        ' An empty or unset UserID uses Windows integrated security, otherwise a SQL login.
        If _UserID = "" Then
            ' The connection string is rebuilt on every load, so new ServerName, Database, UserID
            ' or Password values take effect at the next LoadOrganization without any other call.
            sEagleControlString = "Server=" & _ServerName & _
                ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' Both credentials pass through 取連線字串值 before they are placed into the string.
            sEagleControlString = "Server=" & _ServerName & _
                "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection and
        ' closes it again itself, so the Close in Finally matters only on paths where Fill did not
        ' finish that cycle.
        Dim scn As New SqlConnection(sEagleControlString)
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim sSelectSQL As String

        Try
            ' fsFindOrganizationID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "OrganizationID, CompanyID, CommunicationID, FieldID, CurrencyID, CityID, StateID, " & _
                "CountryID, CompanyCode, CompanyName, CompanyBranch, RegistrationNo, FieldName, " & _
                "CurrencyName, Place, PostalCode, CityName, StateName, CountryName, PhoneNo, FaxNo, " & _
                "Email, HandPhone, WebSite, MailAddress, AddressFormat, OrganizationNote, " & _
                "LocationContact, DisconCompany, DisconOrganization, Logo, ArtisticName, Accreditor, " & _
                "CertificationBody, TradeMark, LogoWidth, LogoHeight, ArtisticNameWidth, " & _
                "ArtisticNameHeight, AccreditorWidth, AccreditorHeight, CertificationBodyWidth, " & _
                "CertificationBodyHeight, TradeMarkWidth, TradeMarkHeight " & _
                "FROM vOrganization_Company_Communication WHERE " & _
                fsFindOrganizationID & _
                " ORDER BY " & osSortOrganization

            ' The column order of this SELECT decides the DataTable's column order. ShowColumn
            ' maps columns by name, but sbrTransferToVariable reads them by index, so a new column
            ' belongs at the same position in the SELECT, in ShowColumn's Add list and in those
            ' indexes.
            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                ' AddWithValue takes the SQL type from the .NET type of each value, so the stored
                ' value's type decides how the term compares.
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            ' The command becomes the adapter's SelectCommand; both are local and built anew on
            ' each load.
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear removes the rows of every table in the set but keeps their schema, so the
            ' second and later Fill calls load into the existing columns.
            dsOrganization.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsOrganization, "dtOrganization_Company_Communication")
            ' For example, if the view returns the head office and four branches, this count is 5.
            iRowCount = dsOrganization.Tables("dtOrganization_Company_Communication").Rows.Count

            ' A new view over the refilled table replaces the previous one, so any Sort or filter
            ' set on the old view does not carry over to the next load.
            dvOrganization = New DataView(dsOrganization.Tables("dtOrganization_Company_Communication"))
            dvOrganization.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            ' A DataView reports its table's name as its list name. This is how the DataGrid picks
            ' the table style whose MappingName is "dtOrganization_Company_Communication".
            DataSource = dvOrganization
            ' Called after binding, with the grid and the new view, so it sees the row count of
            ' this load.
            sbrNoFocusWhenEmpty(Me, dvOrganization)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            ' Runs on both success and failure; closing a connection that is already closed does
            ' nothing.
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row. The indexes below follow the order
        ' in which ShowColumn adds the columns, which is also the SELECT order.
        iRowIndex = CurrentRowIndex
        ' AndAlso keeps Item from being read with -1. Item(row, column) indexes the grid's column
        ' styles, including hidden width-0 ones, so 14 is Place because FieldName and CurrencyName
        ' sit at 12 and 13 and are not copied. Only column 0 is tested for DBNull before the rest
        ' are read.
        If iRowIndex >= 0 AndAlso Not IsDBNull(Item(iRowIndex, 0)) Then
            piOrganizationID = CShort(Item(iRowIndex, 0))
            piCompanyID = CInt(Item(iRowIndex, 1))
            piCommunicationID = CInt(Item(iRowIndex, 2))
            piFieldID = CShort(Item(iRowIndex, 3))
            piCurrencyID = CShort(Item(iRowIndex, 4))
            piCityID = CShort(Item(iRowIndex, 5))
            piStateID = CShort(Item(iRowIndex, 6))
            piCountryID = CShort(Item(iRowIndex, 7))
            ' CStr of a DBNull cell raises InvalidCastException, so these text columns are
            ' expected to hold a value, possibly "", for every organization.
            psCompanyCode = CStr(Item(iRowIndex, 8))
            psCompanyName = CStr(Item(iRowIndex, 9))
            psCompanyBranch = CStr(Item(iRowIndex, 10))
            psRegistrationNo = CStr(Item(iRowIndex, 11))
            ptPlace = CStr(Item(iRowIndex, 14))
            psPostalCode = CStr(Item(iRowIndex, 15))
            ' The index jumps from 15 to 19 because CityName, StateName and CountryName at 16 to
            ' 18 are bound for display only.
            psPhoneNo = CStr(Item(iRowIndex, 19))
            psFaxNo = CStr(Item(iRowIndex, 20))
            psEmail = CStr(Item(iRowIndex, 21))
            psHandPhone = CStr(Item(iRowIndex, 22))
            psWebSite = CStr(Item(iRowIndex, 23))
            ptMailAddress = CStr(Item(iRowIndex, 24))
            ' AddressFormat becomes a Byte, so the column must hold 0 to 255 or CByte raises an
            ' OverflowException.
            piAddressFormat = CByte(Item(iRowIndex, 25))
            ptOrganizationNote = CStr(Item(iRowIndex, 26))
            ptLocationContact = CStr(Item(iRowIndex, 27))
            ' Columns 28 and 29 are the bit columns shown by the two DataGridBoolColumn styles.
            pbDisconCompany = CBool(Item(iRowIndex, 28))
            pbDisconOrganization = CBool(Item(iRowIndex, 29))
            ' Besides the ID, the five image columns 30 to 34 are the only ones checked for
            ' DBNull, and each falls back to Nothing.
            If IsDBNull(Item(iRowIndex, 30)) Then
                pgLogo = Nothing
            Else
                pgLogo = CType(Item(iRowIndex, 30), Byte())
            End If
            If IsDBNull(Item(iRowIndex, 31)) Then
                pgArtisticName = Nothing
            Else
                pgArtisticName = CType(Item(iRowIndex, 31), Byte())
            End If
            If IsDBNull(Item(iRowIndex, 32)) Then
                pgAccreditor = Nothing
            Else
                pgAccreditor = CType(Item(iRowIndex, 32), Byte())
            End If
            If IsDBNull(Item(iRowIndex, 33)) Then
                pgCertificationBody = Nothing
            Else
                pgCertificationBody = CType(Item(iRowIndex, 33), Byte())
            End If
            If IsDBNull(Item(iRowIndex, 34)) Then
                pgTradeMark = Nothing
            Else
                pgTradeMark = CType(Item(iRowIndex, 34), Byte())
            End If
            ' The sizes at 35 to 44 come as width, height pairs in the same order as the image
            ' columns 30 to 34, starting with Logo.
            piLogoWidth = CInt(Item(iRowIndex, 35))
            piLogoHeight = CInt(Item(iRowIndex, 36))
            piArtisticNameWidth = CInt(Item(iRowIndex, 37))
            piArtisticNameHeight = CInt(Item(iRowIndex, 38))
            piAccreditorWidth = CInt(Item(iRowIndex, 39))
            piAccreditorHeight = CInt(Item(iRowIndex, 40))
            piCertificationBodyWidth = CInt(Item(iRowIndex, 41))
            piCertificationBodyHeight = CInt(Item(iRowIndex, 42))
            piTradeMarkWidth = CInt(Item(iRowIndex, 43))
            piTradeMarkHeight = CInt(Item(iRowIndex, 44))
        Else
            ' With no row, or a null ID, every field is reset, so no value from an earlier
            ' selection survives into the next read.
            piOrganizationID = 0
            piCompanyID = 0
            piCommunicationID = 0
            piFieldID = 0
            piCurrencyID = 0
            piCityID = 0
            piStateID = 0
            piCountryID = 0
            psCompanyCode = ""
            psCompanyName = ""
            psCompanyBranch = ""
            psRegistrationNo = ""
            ptPlace = ""
            psPostalCode = ""
            psPhoneNo = ""
            psFaxNo = ""
            psEmail = ""
            psHandPhone = ""
            psWebSite = ""
            ptMailAddress = ""
            piAddressFormat = 0
            ptOrganizationNote = ""
            ptLocationContact = ""
            pbDisconCompany = False
            pbDisconOrganization = False
            pgLogo = Nothing
            pgArtisticName = Nothing
            pgAccreditor = Nothing
            pgCertificationBody = Nothing
            pgTradeMark = Nothing
            piLogoWidth = 0
            piLogoHeight = 0
            piArtisticNameWidth = 0
            piArtisticNameHeight = 0
            piAccreditorWidth = 0
            piAccreditorHeight = 0
            piCertificationBodyWidth = 0
            piCertificationBodyHeight = 0
            piTradeMarkWidth = 0
            piTradeMarkHeight = 0
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    ''' <summary>
    ''' Placed verbatim between WHERE and ORDER BY; its leading and trailing spaces keep it apart
    ''' from both keywords.
    ''' </summary>
    Private fsFindOrganizationID As String

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    ''' <summary>
    ''' Only one order exists, and its value 0 is also the default of _SortBy.
    ''' </summary>
    Public Enum eSortOrder As Integer
        ByOrganizationCode = 0
    End Enum

    Private osSortOrganization As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadOrganization.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            ' An enum value not listed in the Select is still stored in _SortBy, but it leaves
            ' osSortOrganization unchanged.
            _SortBy = Value
            Select Case Value
                Case eSortOrder.ByOrganizationCode
                    osSortOrganization = " CompanyCode, OrganizationID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' Each style decides which columns get a nonzero width; every style binds the same 45 columns.
    ''' </summary>
    Public Enum eGridStyle As Integer
        Particular = 0
        Location = 1
        Contact = 2
        Minimal = 3
    End Enum

    ''' <summary>
    ''' Subtracted from the grid width before the shares are worked out.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    ''' <summary>
    ''' Only assigning ShowColumn builds a table style; the default Particular has no effect until
    ''' the setter runs.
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
            ' Every assignment, even of the same value, discards the old style and rebuilds all
            ' columns from scratch.
            _ShowColumn = Value
            ' remove all styles
            TableStyles.Clear()

            ' This is a single table style, and since TableStyles was just cleared, it is the only
            ' one the grid can match.
            Dim tsOrganization As New DataGridTableStyle
            With tsOrganization
                .MappingName = "dtOrganization_Company_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            ' Every column starts at width 0; the Select Case further down widens only the ones a
            ' style shows.
            Dim colOrganizationID As New DataGridTextBoxColumn
            With colOrganizationID
                .MappingName = "OrganizationID" : .HeaderText = "OrgID" : .Width = 0
            End With
            Dim colCompanyID As New DataGridTextBoxColumn
            With colCompanyID
                .MappingName = "CompanyID" : .HeaderText = "CmpID" : .Width = 0
            End With
            Dim colCommunicationID As New DataGridTextBoxColumn
            With colCommunicationID
                .MappingName = "CommunicationID" : .HeaderText = "ComID" : .Width = 0
            End With
            Dim colFieldID As New DataGridTextBoxColumn
            With colFieldID
                .MappingName = "FieldID" : .HeaderText = "FldID" : .Width = 0
            End With
            Dim colCurrencyID As New DataGridTextBoxColumn
            With colCurrencyID
                .MappingName = "CurrencyID" : .HeaderText = "CurID" : .Width = 0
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
            Dim colCompanyCode As New DataGridTextBoxColumn
            With colCompanyCode
                .MappingName = "CompanyCode" : .HeaderText = "Code" : .Width = 0
            End With
            Dim colCompanyName As New DataGridTextBoxColumn
            With colCompanyName
                .MappingName = "CompanyName" : .HeaderText = "Name" : .Width = 0
            End With
            Dim colCompanyBranch As New DataGridTextBoxColumn
            With colCompanyBranch
                .MappingName = "CompanyBranch" : .HeaderText = "Branch" : .Width = 0
            End With
            Dim colRegistrationNo As New DataGridTextBoxColumn
            With colRegistrationNo
                .MappingName = "RegistrationNo" : .HeaderText = "Registration No" : .Width = 0
            End With
            Dim colFieldName As New DataGridTextBoxColumn
            With colFieldName
                .MappingName = "FieldName" : .HeaderText = "Field" : .Width = 0
            End With
            Dim colCurrencyName As New DataGridTextBoxColumn
            With colCurrencyName
                .MappingName = "CurrencyName" : .HeaderText = "Currency" : .Width = 0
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
            Dim colOrganizationNote As New DataGridTextBoxColumn
            With colOrganizationNote
                .MappingName = "OrganizationNote" : .HeaderText = "Note" : .Width = 0
            End With
            Dim colLocationContact As New DataGridTextBoxColumn
            With colLocationContact
                .MappingName = "LocationContact" : .HeaderText = "Location Contact" : .Width = 0
            End With
            ' The two flag columns use DataGridBoolColumn so they draw as centered check boxes
            ' when a style gives them width. Only Particular widens DisconOrganization, and no
            ' style widens DisconCompany.
            Dim colDisconCompany As New DataGridBoolColumn
            With colDisconCompany
                .MappingName = "DisconCompany" : .HeaderText = "Closed" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconOrganization As New DataGridBoolColumn
            With colDisconOrganization
                .MappingName = "DisconOrganization" : .HeaderText = "Discon" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            ' From here on, the image and image-size columns are hidden in every style because no
            ' case widens them; they are bound only so sbrTransferToVariable can read them.
            Dim colLogo As New DataGridTextBoxColumn
            With colLogo
                .MappingName = "Logo" : .HeaderText = "Logo" : .Width = 0
            End With
            Dim colArtisticName As New DataGridTextBoxColumn
            With colArtisticName
                .MappingName = "ArtisticName" : .HeaderText = "Artistic Name" : .Width = 0
            End With
            Dim colAccreditor As New DataGridTextBoxColumn
            With colAccreditor
                .MappingName = "Accreditor" : .HeaderText = "Accreditor" : .Width = 0
            End With
            Dim colCertificationBody As New DataGridTextBoxColumn
            With colCertificationBody
                .MappingName = "CertificationBody" : .HeaderText = "Certification Body" : .Width = 0
            End With
            Dim colTradeMark As New DataGridTextBoxColumn
            With colTradeMark
                .MappingName = "TradeMark" : .HeaderText = "Trade Mark" : .Width = 0
            End With
            Dim colLogoWidth As New DataGridTextBoxColumn
            With colLogoWidth
                .MappingName = "LogoWidth" : .HeaderText = "LW" : .Width = 0
            End With
            Dim colLogoHeight As New DataGridTextBoxColumn
            With colLogoHeight
                .MappingName = "LogoHeight" : .HeaderText = "LH" : .Width = 0
            End With
            Dim colArtisticNameWidth As New DataGridTextBoxColumn
            With colArtisticNameWidth
                .MappingName = "ArtisticNameWidth" : .HeaderText = "AW" : .Width = 0
            End With
            Dim colArtisticNameHeight As New DataGridTextBoxColumn
            With colArtisticNameHeight
                .MappingName = "ArtisticNameHeight" : .HeaderText = "AH" : .Width = 0
            End With
            Dim colAccreditorWidth As New DataGridTextBoxColumn
            With colAccreditorWidth
                .MappingName = "AccreditorWidth" : .HeaderText = "RW" : .Width = 0
            End With
            Dim colAccreditorHeight As New DataGridTextBoxColumn
            With colAccreditorHeight
                .MappingName = "AccreditorHeight" : .HeaderText = "RH" : .Width = 0
            End With
            Dim colCertificationBodyWidth As New DataGridTextBoxColumn
            With colCertificationBodyWidth
                .MappingName = "CertificationBodyWidth" : .HeaderText = "CW" : .Width = 0
            End With
            Dim colCertificationBodyHeight As New DataGridTextBoxColumn
            With colCertificationBodyHeight
                .MappingName = "CertificationBodyHeight" : .HeaderText = "CH" : .Width = 0
            End With
            Dim colTradeMarkWidth As New DataGridTextBoxColumn
            With colTradeMarkWidth
                .MappingName = "TradeMarkWidth" : .HeaderText = "TW" : .Width = 0
            End With
            Dim colTradeMarkHeight As New DataGridTextBoxColumn
            With colTradeMarkHeight
                .MappingName = "TradeMarkHeight" : .HeaderText = "TH" : .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsOrganization.GridColumnStyles
                ' Width is the control's width at the moment ShowColumn is set, so a later resize
                ' keeps these widths until ShowColumn is assigned again. Particular subtracts 240
                ' for the fixed Name 200 and Discon 40 columns and shares out the rest. With Width
                ' 857, 857 - 57 - 240 = 560 gives Code 84, Branch 140, and 112 each for Currency,
                ' Registration No and Note, which with the fixed 240 fill 800.
                Select Case Value
                    Case eGridStyle.Particular
                        colCompanyName.Width = 200
                        colDisconOrganization.Width = 40
                        colCompanyCode.Width = CInt((Width - iRowHeaderWidth - 240) * 0.15)
                        colCompanyBranch.Width = CInt((Width - iRowHeaderWidth - 240) * 0.25)
                        colCurrencyName.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colRegistrationNo.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colOrganizationNote.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                    Case eGridStyle.Location
                        colCompanyName.Width = 200
                        ' Location and Contact subtract only the fixed Name width of 200. With
                        ' Width 857, the 600 left gives Place 180, P.Code 60 and 120 each for
                        ' City, State and Country. In Contact the same 600 gives Tel 150, Fax 90,
                        ' Email 150, Hand Phone 90 and Web Site 120.
                        colPlace.Width = CInt((Width - iRowHeaderWidth - 200) * 0.3)
                        colPostalCode.Width = CInt((Width - iRowHeaderWidth - 200) * 0.1)
                        colCityName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colStateName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colCountryName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                    Case eGridStyle.Contact
                        colCompanyName.Width = 200
                        colPhoneNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colFaxNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colEmail.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colHandPhone.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colWebSite.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                    Case eGridStyle.Minimal
                        ' Minimal has no fixed column, so the "- 0" leaves the whole 800 of an
                        ' 857-wide grid to share: Code 240, Name 560.
                        colCompanyCode.Width = CInt((Width - iRowHeaderWidth - 0) * 0.3)
                        colCompanyName.Width = CInt((Width - iRowHeaderWidth - 0) * 0.7)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colOrganizationID)
                .Add(colCompanyID)
                .Add(colCommunicationID)
                .Add(colFieldID)
                .Add(colCurrencyID)
                .Add(colCityID)
                .Add(colStateID)
                .Add(colCountryID)
                .Add(colCompanyCode)
                .Add(colCompanyName)
                .Add(colCompanyBranch)
                .Add(colRegistrationNo)
                ' FieldName and CurrencyName take indexes 12 and 13; CurrencyName is shown by
                ' Particular, and FieldName by no style.
                .Add(colFieldName)
                .Add(colCurrencyName)
                .Add(colPlace)
                .Add(colPostalCode)
                .Add(colCityName)
                .Add(colStateName)
                .Add(colCountryName)
                .Add(colPhoneNo)
                .Add(colFaxNo)
                .Add(colEmail)
                .Add(colHandPhone)
                .Add(colWebSite)
                .Add(colMailAddress)
                .Add(colAddressFormat)
                .Add(colOrganizationNote)
                .Add(colLocationContact)
                .Add(colDisconCompany)
                .Add(colDisconOrganization)
                ' Indexes 30 to 34 are the byte-array columns that sbrTransferToVariable
                ' null-checks one by one.
                .Add(colLogo)
                .Add(colArtisticName)
                .Add(colAccreditor)
                .Add(colCertificationBody)
                .Add(colTradeMark)
                ' Indexes 35 to 44 follow as width, height pairs.
                .Add(colLogoWidth)
                .Add(colLogoHeight)
                .Add(colArtisticNameWidth)
                .Add(colArtisticNameHeight)
                .Add(colAccreditorWidth)
                .Add(colAccreditorHeight)
                .Add(colCertificationBodyWidth)
                .Add(colCertificationBodyHeight)
                .Add(colTradeMarkWidth)
                .Add(colTradeMarkHeight)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsOrganization)
        End Set
    End Property

#End Region

End Class
