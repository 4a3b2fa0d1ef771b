Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing companies with their address details and the groups (bank, supplier,
''' customer, organization) they belong to (view vCompany_Communication, one row per company and
''' group link, so the SELECT is DISTINCT). The Find properties take effect at the next LoadCompany.
''' </summary>
Public Class CompanyGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindCompanyID = " CompanyID > 0 "
        osSortCompany = " CompanyName, CompanyBranch "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadCompany()
        _NotLoadDataSet = False
        sbrFillCompanyGrid()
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
    Private dvCompany As New DataView
    Private dsCompany As New DataSet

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
    Public piFieldID, piCityID, piStateID, piCountryID As Short
    Public piCompanyID, piCommunicationID As Integer
    Public psCompanyCode, psCompanyName, psCompanyBranch, psCompanyNameBranch, psRegistrationNo, ptPlace As String
    Public psPostalCode, psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite As String
    Public ptMailAddress, ptCompanyNote As String
    Public pbDisconCompany As Boolean

    Private htFindParameter As New Hashtable

    ' Show the companies in the grid
    Private Sub sbrFillCompanyGrid()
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
            ' fsFindCompanyID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT DISTINCT " & _
                "CompanyID, CommunicationID, FieldID, CityID, StateID, CountryID, CompanyCode, " & _
                "CompanyName, CompanyBranch, CompanyNameBranch, RegistrationNo, FieldName, Place, " & _
                "PostalCode, CityName, StateName, CountryName, PhoneNo, FaxNo, Email, HandPhone, " & _
                "WebSite, MailAddress, AddressFormat, CompanyNote, DisconCompany " & _
                "FROM vCompany_Communication WHERE " & _
                fsFindCompanyID & fsFindMasterORGANIZATION_ID & fsFindCompanyGroup & _
                " ORDER BY " & osSortCompany

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsCompany.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsCompany, "dtCompany_Communication")
            iRowCount = dsCompany.Tables("dtCompany_Communication").Rows.Count

            dvCompany = New DataView(dsCompany.Tables("dtCompany_Communication"))
            dvCompany.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvCompany
            sbrNoFocusWhenEmpty(Me, dvCompany)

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
            piCompanyID = CInt(Item(iRowIndex, 0))
            piCommunicationID = CInt(Item(iRowIndex, 1))
            piFieldID = CShort(Item(iRowIndex, 2))
            piCityID = CShort(Item(iRowIndex, 3))
            piStateID = CShort(Item(iRowIndex, 4))
            piCountryID = CShort(Item(iRowIndex, 5))
            psCompanyCode = CStr(Item(iRowIndex, 6))
            psCompanyName = CStr(Item(iRowIndex, 7))
            psCompanyBranch = CStr(Item(iRowIndex, 8))
            psCompanyNameBranch = CStr(Item(iRowIndex, 9))
            psRegistrationNo = CStr(Item(iRowIndex, 10))
            ptPlace = CStr(Item(iRowIndex, 12))
            psPostalCode = CStr(Item(iRowIndex, 13))
            psPhoneNo = CStr(Item(iRowIndex, 17))
            psFaxNo = CStr(Item(iRowIndex, 18))
            psEmail = CStr(Item(iRowIndex, 19))
            psHandPhone = CStr(Item(iRowIndex, 20))
            psWebSite = CStr(Item(iRowIndex, 21))
            ptMailAddress = CStr(Item(iRowIndex, 22))
            piAddressFormat = CByte(Item(iRowIndex, 23))
            ptCompanyNote = CStr(Item(iRowIndex, 24))
            pbDisconCompany = CBool(Item(iRowIndex, 25))
        Else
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
            pbDisconCompany = False
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindCompanyID, fsFindMasterORGANIZATION_ID, fsFindCompanyGroup As String

    Public Enum eCompanyGroup As Integer
        All = 0
        UnSpecified = 1
        Bank = 2
        Supplier = 3
        Customer = 4
        Organization = 5
    End Enum

    ''' <summary>
    ''' -2 drops the condition. Any other value keeps rows linked to that organization as bank,
    ''' supplier, customer or organization, plus rows linked to none of the four.
    ''' </summary>
    Public WriteOnly Property FindByMasterORGANIZATION_IDs() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case -2
                    fsFindMasterORGANIZATION_ID = ""
                    htFindParameter.Remove("@MasterORGANIZATION_ID")
                Case Else
                    fsFindMasterORGANIZATION_ID = _
                        " AND (BankOrgID = @MasterORGANIZATION_ID OR SupplierOrgID = @MasterORGANIZATION_ID OR CustomerOrgID = @MasterORGANIZATION_ID OR OrganizationID = @MasterORGANIZATION_ID" & _
                        " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND OrganizationID IS NULL)) "
                    htFindParameter("@MasterORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' All leaves the condition out; UnSpecified keeps companies in none of the four groups.
    ''' </summary>
    Public WriteOnly Property FindByCompanyGroup() As eCompanyGroup
        Set(ByVal Value As eCompanyGroup)
            Select Case Value
                Case eCompanyGroup.All
                    fsFindCompanyGroup = ""
                Case eCompanyGroup.UnSpecified
                    fsFindCompanyGroup = " AND (BankID IS NULL AND SupplierID IS NULL AND CustomerID IS NULL AND OrganizationID IS NULL) "
                Case eCompanyGroup.Bank
                    fsFindCompanyGroup = " AND BankID > 0 "
                Case eCompanyGroup.Supplier
                    fsFindCompanyGroup = " AND SupplierID > 0 "
                Case eCompanyGroup.Customer
                    fsFindCompanyGroup = " AND CustomerID > 0 "
                Case eCompanyGroup.Organization
                    fsFindCompanyGroup = " AND OrganizationID >= 0 "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        CompanyOrder = 0
    End Enum

    Private osSortCompany As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadCompany.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.CompanyOrder
                    osSortCompany = " CompanyName, CompanyBranch "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Particular = 0
        Location = 1
        Contact = 2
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

            Dim tsCompany As New DataGridTableStyle
            With tsCompany
                .MappingName = "dtCompany_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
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
            Dim colDisconCompany As New DataGridBoolColumn
            With colDisconCompany
                .MappingName = "DisconCompany" : .HeaderText = "Closed" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsCompany.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Particular
                        colCompanyName.Width = 200
                        colDisconCompany.Width = 40
                        colCompanyCode.Width = CInt((Width - iRowHeaderWidth - 240) * 0.15)
                        colCompanyBranch.Width = CInt((Width - iRowHeaderWidth - 240) * 0.25)
                        colFieldName.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colRegistrationNo.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colCompanyNote.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                    Case eGridStyle.Location
                        colCompanyName.Width = 200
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
                End Select
                ' This order is the index order sbrTransferToVariable reads.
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
                .Add(colDisconCompany)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsCompany)
        End Set
    End Property

#End Region

End Class
