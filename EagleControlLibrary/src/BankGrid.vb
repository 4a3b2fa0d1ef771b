Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the banks of an organization with their company and address details
''' (view vBank_Company_Communication). The Find properties take effect at the next LoadBank.
''' </summary>
Public Class BankGrid

    ''' <summary>
    ''' New sets the WHERE and ORDER BY fragments so a LoadBank with no Find or SortBy set still
    ''' builds a complete query. fsFindORGANIZATION_ID stays Nothing, which adds nothing, so every
    ''' bank is listed until FindByORGANIZATION_ID is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindBankID = " BankID > 0 "
        ' This is the same fragment SortBy writes for eSortOrder.No, and _SortBy starts at No (0),
        ' so the SortBy getter agrees with the actual order before SortBy is ever set.
        osSortBank = " BankID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadBank()
        _NotLoadDataSet = False
        ' The connection string is rebuilt from the current server, database and login fields on
        ' each call, so changes to those properties apply at the next load.
        sbrFillBankGrid()
        _NotLoadDataSet = True
    End Sub

    ''' <summary>
    ''' Call after the selection changes. The public p* fields are only refreshed here.
    ''' </summary>
    Public Sub TransferToVariable()
        ' RowIndex and the p* fields change only through this call. After LoadBank they still hold
        ' the previous row's values until this is called again.
        sbrTransferToVariable()
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Get
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Get"

    ''' <summary>
    ''' iRowCount is set by each fill. iRowIndex is set only by sbrTransferToVariable and is -1 when
    ''' the grid has no current row.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    ''' <summary>
    ''' None of these has a default. The empty-string fallbacks in ServerName and Database apply
    ''' only when their setters run, so an unset server or database stays Nothing in the connection
    ''' string.
    ''' </summary>
    Private _ServerName, _Database, _UserID, _Password As String
    Private _NotLoadDataSet As Boolean = True
    ''' <summary>
    ''' Kept as a field but rebuilt at the start of every fill.
    ''' </summary>
    Private sEagleControlString As String
    ''' <summary>
    ''' A new view replaces this one on every fill. The grid is bound to that new view rather than
    ''' to this initial empty one.
    ''' </summary>
    Private dvBank As New DataView
    ''' <summary>
    ''' The same DataSet lives for the control's lifetime. It is cleared before each fill, so its
    ''' table is reused by name across loads.
    ''' </summary>
    Private dsBank As New DataSet

    'データベースの行数を返す
    Public ReadOnly Property RowCount() As Integer
        Get
            ' This is the row count of the filled table. Because the bound view has no filter, it
            ' also equals the number of grid rows.
            Return iRowCount
        End Get
    End Property

    'ユーザが選択したグリッドの行数を返す
    Public ReadOnly Property RowIndex() As Integer
        Get
            ' This value is captured at the last TransferToVariable and can point past the end of
            ' the grid after a reload returns fewer rows.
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
            ' In VB, Nothing = "" is True, so passing Nothing also falls back to "(local)".
            If Value = "" Then _ServerName = "(local)"
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' As with ServerName, both "" and Nothing give "Eagle1".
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
            ' Used only when UserID is non-empty. Under integrated security the password never
            ' reaches the connection string.
            _Password = Value
        End Set
    End Property

    'データのロード
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            ' This is True between loads and False only inside LoadBank.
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
    ''' The IDs are narrow types. sbrTransferToVariable converts them with CShort and CInt, so a
    ''' view value above 32767 for a Short field makes that call throw.
    ''' </summary>
    Public piBankID, piFieldID, piCityID, piStateID, piCountryID As Short
    Public piCompanyID, piCommunicationID As Integer
    Public psCompanyCode, psCompanyName, psCompanyBranch, psCompanyNameBranch, psRegistrationNo, ptPlace As String
    Public psPostalCode, psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite As String
    Public ptMailAddress, ptCompanyNote, ptBankNote As String
    Public pbDisconCompany, pbDisconBank As Boolean

    ''' <summary>
    ''' Each key is a parameter name, "@" included, and each value is boxed. FindByORGANIZATION_ID
    ''' adds or removes the entry together with its SQL term, so every parameter sent is named in
    ''' the WHERE text.
    ''' </summary>
    Private htFindParameter As New Hashtable

    ' Show the banks in the grid
    Private Sub sbrFillBankGrid()
        ' An empty or unset UserID uses Windows integrated security, otherwise a SQL login.
        If _UserID = "" Then
            ' The integrated-security branch. UserID = "" is also True when UserID was never set,
            ' because it is then Nothing.
            sEagleControlString = "Server=" & _ServerName & _
                ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            ' Both login values go through 取連線字串值 before they are placed into the string.
            sEagleControlString = "Server=" & _ServerName & _
                "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again afterwards.
        Dim scn As New SqlConnection(sEagleControlString)
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim sSelectSQL As String

        ' Example: after FindByORGANIZATION_ID = 7 the tail is "WHERE  BankID > 0  AND
        ' OrganizationID = @ORGANIZATION_ID  ORDER BY  BankID ", with @ORGANIZATION_ID = 7 in
        ' htFindParameter. After -3 it ends "AND OrganizationID >0" and sends no parameter.
        Try
            ' fsFindBankID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "BankID, CompanyID, CommunicationID, FieldID, CityID, StateID, CountryID, " & _
                "CompanyCode, CompanyName, CompanyBranch, CompanyNameBranch, RegistrationNo, " & _
                "FieldName, Place, PostalCode, CityName, StateName, CountryName, PhoneNo, FaxNo, " & _
                "Email, HandPhone, WebSite, MailAddress, AddressFormat, CompanyNote, BankNote, " & _
                "DisconCompany, DisconBank " & _
                "FROM vBank_Company_Communication WHERE " & _
                fsFindBankID & fsFindORGANIZATION_ID & _
                " ORDER BY " & osSortBank

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                ' Parameters bind by name, so the Hashtable's unordered enumeration does not
                ' matter. AddWithValue takes the SQL type from the boxed value, so a Short becomes
                ' smallint.
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear empties the rows but keeps the table and its columns from the last load for
            ' Fill to reuse.
            dsBank.Clear()
            ' This is reset before Fill, so if Fill throws, RowCount reads 0 rather than the old
            ' count.
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsBank, "dtBank_Company_Communication")
            ' Read from the table, not the view. The two are equal because the view created next
            ' has no filter.
            iRowCount = dsBank.Tables("dtBank_Company_Communication").Rows.Count

            ' A fresh view over the refilled table replaces the one built by the previous load.
            dvBank = New DataView(dsBank.Tables("dtBank_Company_Communication"))
            dvBank.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvBank
            ' Called only after DataSource is set, so it receives the view that is now bound.
            sbrNoFocusWhenEmpty(Me, dvBank)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            ' This runs after both success and failure. Closing a connection that Fill already
            ' closed raises no error.
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row. The indexes below follow the order
        ' in which ShowColumn adds the columns, which is also the SELECT order.
        iRowIndex = CurrentRowIndex
        ' AndAlso keeps Item from being read with row -1. A null BankID sends the row to the reset
        ' branch instead.
        If iRowIndex >= 0 AndAlso Not IsDBNull(Item(iRowIndex, 0)) Then
            ' Only column 0 is tested for DBNull, so every other column read below must be
            ' non-null in the view. CStr, CShort, CInt, CByte and CBool throw on DBNull.
            piBankID = CShort(Item(iRowIndex, 0))
            piCompanyID = CInt(Item(iRowIndex, 1))
            piCommunicationID = CInt(Item(iRowIndex, 2))
            piFieldID = CShort(Item(iRowIndex, 3))
            piCityID = CShort(Item(iRowIndex, 4))
            piStateID = CShort(Item(iRowIndex, 5))
            piCountryID = CShort(Item(iRowIndex, 6))
            psCompanyCode = CStr(Item(iRowIndex, 7))
            psCompanyName = CStr(Item(iRowIndex, 8))
            psCompanyBranch = CStr(Item(iRowIndex, 9))
            psCompanyNameBranch = CStr(Item(iRowIndex, 10))
            psRegistrationNo = CStr(Item(iRowIndex, 11))
            ' Index 12 (FieldName) is skipped here, and 15 to 17 (the city, state and country
            ' names) are skipped below. Only their IDs at 4 to 6 are kept.
            ptPlace = CStr(Item(iRowIndex, 13))
            psPostalCode = CStr(Item(iRowIndex, 14))
            psPhoneNo = CStr(Item(iRowIndex, 18))
            psFaxNo = CStr(Item(iRowIndex, 19))
            psEmail = CStr(Item(iRowIndex, 20))
            psHandPhone = CStr(Item(iRowIndex, 21))
            psWebSite = CStr(Item(iRowIndex, 22))
            ptMailAddress = CStr(Item(iRowIndex, 23))
            ' AddressFormat must lie between 0 and 255 for CByte to succeed.
            piAddressFormat = CByte(Item(iRowIndex, 24))
            ptCompanyNote = CStr(Item(iRowIndex, 25))
            ptBankNote = CStr(Item(iRowIndex, 26))
            ' Indexes 27 and 28 are the two DataGridBoolColumn columns, and CBool reads their bit
            ' values.
            pbDisconCompany = CBool(Item(iRowIndex, 27))
            pbDisconBank = CBool(Item(iRowIndex, 28))
        Else
            ' Numbers go to 0, strings to "" and flags to False, so callers can test piBankID = 0
            ' to see that no bank is selected.
            piBankID = 0
            piCompanyID = 0
            piCommunicationID = 0
            piFieldID = 0
            piCityID = 0
            piStateID = 0
            piCountryID = 0
            psCompanyCode = ""
            psCompanyName = ""
            psCompanyBranch = ""
            psCompanyNameBranch = ""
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
            ptCompanyNote = ""
            ptBankNote = ""
            pbDisconCompany = False
            pbDisconBank = False
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    ''' <summary>
    ''' fsFindBankID is fixed by New. fsFindORGANIZATION_ID is Nothing until FindByORGANIZATION_ID
    ''' runs, and concatenating Nothing adds nothing to the SQL.
    ''' </summary>
    Private fsFindBankID, fsFindORGANIZATION_ID As String

    ''' <summary>
    ''' Takes effect at the next load. -2 drops the condition, -3 keeps organizations above 0, any other
    ''' value matches that organization.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            ' Example: 7 gives "AND OrganizationID = @ORGANIZATION_ID" and stores 7 under that
            ' key. -3 gives "AND OrganizationID >0" with no parameter, and -2 gives "".
            Select Case Value
                Case -2
                    fsFindORGANIZATION_ID = ""
                    ' Hashtable.Remove on a missing key does nothing, so -2 or -3 can be set at
                    ' any time.
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = @ORGANIZATION_ID "
                    ' The indexer adds the key or replaces its value, so setting the property
                    ' twice leaves one parameter.
                    htFindParameter("@ORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    ''' <summary>
    ''' No is the only order. Its fragment matches the one New sets.
    ''' </summary>
    Public Enum eSortOrder As Integer
        No = 0
    End Enum

    Private osSortBank As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadBank.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            ' Only No is handled. Any other integer cast to eSortOrder is stored in _SortBy but
            ' leaves osSortBank as it was.
            Select Case Value
                Case eSortOrder.No
                    osSortBank = " BankID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' The style changes only which columns get a width. All three styles bind the same 29 columns
    ''' in the same order.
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
    ''' This field holds the last value set, which is the style whose widths the columns currently
    ''' have.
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
            _ShowColumn = Value
            ' remove all styles
            TableStyles.Clear()

            ' The MappingName must equal the table name that sbrFillBankGrid passes to Fill, or
            ' the grid ignores this style.
            Dim tsBank As New DataGridTableStyle
            With tsBank
                .MappingName = "dtBank_Company_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            ' Every column starts at width 0, hidden. The Select Case below widens only the
            ' columns the chosen style shows.
            Dim colBankID As New DataGridTextBoxColumn
            With colBankID
                .MappingName = "BankID" : .HeaderText = "BnkID" : .Width = 0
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
            Dim colCompanyNameBranch As New DataGridTextBoxColumn
            With colCompanyNameBranch
                .MappingName = "CompanyNameBranch" : .HeaderText = "Name / Branch" : .Width = 0
            End With
            Dim colRegistrationNo As New DataGridTextBoxColumn
            With colRegistrationNo
                .MappingName = "RegistrationNo" : .HeaderText = "Registration No" : .Width = 0
            End With
            Dim colFieldName As New DataGridTextBoxColumn
            With colFieldName
                .MappingName = "FieldName" : .HeaderText = "Field" : .Width = 0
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
            Dim colCompanyNote As New DataGridTextBoxColumn
            With colCompanyNote
                .MappingName = "CompanyNote" : .HeaderText = "Note" : .Width = 0
            End With
            Dim colBankNote As New DataGridTextBoxColumn
            With colBankNote
                .MappingName = "BankNote" : .HeaderText = "Bank Note" : .Width = 0
            End With
            ' The two Discon columns are bit flags, so they use DataGridBoolColumn and are shown
            ' as centred check boxes.
            Dim colDisconCompany As New DataGridBoolColumn
            With colDisconCompany
                .MappingName = "DisconCompany" : .HeaderText = "Closed" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconBank As New DataGridBoolColumn
            With colDisconBank
                .MappingName = "DisconBank" : .HeaderText = "Discon" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsBank.GridColumnStyles
                ' Each style gives the name column a fixed 200 and splits what is left after
                ' iRowHeaderWidth by shares that sum to 1. CInt rounds each share to the nearest
                ' integer, so the total can differ by a pixel or so.
                Select Case Value
                    Case eGridStyle.Particular
                        colCompanyName.Width = 200
                        colDisconBank.Width = 40
                        ' Example: with Width 857, 857 - 57 - 240 = 560. That gives Code 84,
                        ' Branch 140, and Field, Registration and Note 112 each, totalling 560.
                        ' The 240 is the fixed 200 for the name plus 40 for Discon.
                        colCompanyCode.Width = CInt((Width - iRowHeaderWidth - 240) * 0.15)
                        colCompanyBranch.Width = CInt((Width - iRowHeaderWidth - 240) * 0.25)
                        colFieldName.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colRegistrationNo.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colCompanyNote.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                    Case eGridStyle.Location
                        colCompanyName.Width = 200
                        ' Example: with Width 857, 857 - 57 - 200 = 600. That gives Place 180 and
                        ' Postal Code 60, with City, State and Country at 120 each.
                        colPlace.Width = CInt((Width - iRowHeaderWidth - 200) * 0.3)
                        colPostalCode.Width = CInt((Width - iRowHeaderWidth - 200) * 0.1)
                        colCityName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colStateName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colCountryName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                    Case eGridStyle.Contact
                        colCompanyName.Width = 200
                        ' Example: with Width 857, the remainder of 600 gives Tel 150, Fax 90,
                        ' Email 150, Hand Phone 90 and Web Site 120.
                        colPhoneNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colFaxNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colEmail.Width = CInt((Width - iRowHeaderWidth - 200) * 0.25)
                        colHandPhone.Width = CInt((Width - iRowHeaderWidth - 200) * 0.15)
                        colWebSite.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colBankID)
                .Add(colCompanyID)
                .Add(colCommunicationID)
                .Add(colFieldID)
                .Add(colCityID)
                .Add(colStateID)
                .Add(colCountryID)
                .Add(colCompanyCode)
                .Add(colCompanyName)
                .Add(colCompanyBranch)
                .Add(colCompanyNameBranch)
                .Add(colRegistrationNo)
                .Add(colFieldName)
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
                .Add(colCompanyNote)
                .Add(colBankNote)
                .Add(colDisconCompany)
                ' DisconBank comes last at index 28. Inserting or moving a column anywhere above
                ' it shifts the indexes that sbrTransferToVariable reads.
                .Add(colDisconBank)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsBank)
        End Set
    End Property

#End Region

End Class
