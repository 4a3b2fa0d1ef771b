Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the customers of an organization with their company and address
''' details (view vCustomer_Company_Communication). The Find properties take effect at the next
''' LoadCustomer; the ViewBy properties filter the loaded rows at once.
''' </summary>
Public Class CustomerGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindCustomerID = " CustomerID > 0 "
        osSortCustomer = " CompanyName, CompanyBranch "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadCustomer()
        _NotLoadDataSet = False
        sbrFillCustomerGrid()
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
    Private dvCustomer As New DataView
    Private dsCustomer As New DataSet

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
    Public piFieldID, piCurrencyID, piPaymentID, piCityID, piStateID, piCountryID As Short
    Public piCustomerID, piCompanyID, piCommunicationID As Integer
    Public psCompanyCode, psCompanyName, psCompanyBranch, psCompanyNameBranch, psRegistrationNo, ptPlace As String
    Public psPostalCode, psPhoneNo, psFaxNo, psEmail, psHandPhone, psWebSite As String
    Public ptMailAddress, ptCompanyNote, ptCustomerNote As String
    Public pbDisconCompany, pbDisconCustomer As Boolean

    Private htFindParameter As New Hashtable

    ' Show the customers in the grid
    Private Sub sbrFillCustomerGrid()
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
            ' fsFindCustomerID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "CustomerID, CompanyID, CommunicationID, FieldID, CurrencyID, PaymentID, CityID, " & _
                "StateID, CountryID, CompanyCode, CompanyName, CompanyBranch, CompanyNameBranch, " & _
                "RegistrationNo, FieldName, CurrencyName, PaymentMode, Place, PostalCode, CityName, " & _
                "StateName, CountryName, PhoneNo, FaxNo, Email, HandPhone, WebSite, MailAddress, " & _
                "AddressFormat, CompanyNote, CustomerNote, DisconCompany, DisconCustomer " & _
                "FROM vCustomer_Company_Communication WHERE " & _
                fsFindCustomerID & fsFindORGANIZATION_ID & fsFindDisconCustomer & _
                " ORDER BY " & osSortCustomer

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsCustomer.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsCustomer, "dtCustomer_Company_Communication")
            iRowCount = dsCustomer.Tables("dtCustomer_Company_Communication").Rows.Count

            ' A new view starts with no RowFilter; the ViewBy filters apply again when one is set.
            dvCustomer = New DataView(dsCustomer.Tables("dtCustomer_Company_Communication"))
            dvCustomer.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvCustomer
            sbrNoFocusWhenEmpty(Me, dvCustomer)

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
            piCustomerID = CInt(Item(iRowIndex, 0))
            piCompanyID = CInt(Item(iRowIndex, 1))
            piCommunicationID = CInt(Item(iRowIndex, 2))
            piFieldID = CShort(Item(iRowIndex, 3))
            piCurrencyID = CShort(Item(iRowIndex, 4))
            piPaymentID = CShort(Item(iRowIndex, 5))
            piCityID = CShort(Item(iRowIndex, 6))
            piStateID = CShort(Item(iRowIndex, 7))
            piCountryID = CShort(Item(iRowIndex, 8))
            psCompanyCode = CStr(Item(iRowIndex, 9))
            psCompanyName = CStr(Item(iRowIndex, 10))
            psCompanyBranch = CStr(Item(iRowIndex, 11))
            psCompanyNameBranch = CStr(Item(iRowIndex, 12))
            psRegistrationNo = CStr(Item(iRowIndex, 13))
            ptPlace = CStr(Item(iRowIndex, 17))
            psPostalCode = CStr(Item(iRowIndex, 18))
            psPhoneNo = CStr(Item(iRowIndex, 22))
            psFaxNo = CStr(Item(iRowIndex, 23))
            psEmail = CStr(Item(iRowIndex, 24))
            psHandPhone = CStr(Item(iRowIndex, 25))
            psWebSite = CStr(Item(iRowIndex, 26))
            ptMailAddress = CStr(Item(iRowIndex, 27))
            piAddressFormat = CByte(Item(iRowIndex, 28))
            ptCompanyNote = CStr(Item(iRowIndex, 29))
            ptCustomerNote = CStr(Item(iRowIndex, 30))
            pbDisconCompany = CBool(Item(iRowIndex, 31))
            pbDisconCustomer = CBool(Item(iRowIndex, 32))
        Else
            piCustomerID = 0
            piCompanyID = 0
            piCommunicationID = 0
            piFieldID = 0
            piCurrencyID = 0
            piPaymentID = 0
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
            ptCustomerNote = ""
            pbDisconCompany = False
            pbDisconCustomer = False
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindCustomerID, fsFindORGANIZATION_ID, fsFindDisconCustomer As String

    ''' <summary>
    ''' None leaves a condition out. The other names are spellings the forms use for the same
    ''' three meanings.
    ''' </summary>
    Public Enum eBoolean As Integer
        None = 0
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
            Select Case Value
                Case -2
                    fsFindORGANIZATION_ID = ""
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case -3
                    fsFindORGANIZATION_ID = " AND OrganizationID >0 "
                    htFindParameter.Remove("@ORGANIZATION_ID")
                Case Else
                    fsFindORGANIZATION_ID = " AND OrganizationID = @ORGANIZATION_ID "
                    htFindParameter("@ORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' None (or Both) leaves the condition out; Yes keeps only discontinued rows, No only current ones.
    ''' </summary>
    Public WriteOnly Property FindByDisconCustomer() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDisconCustomer = " AND DisconCustomer = 0 "
                Case eBoolean.Yes
                    fsFindDisconCustomer = " AND DisconCustomer = 1 "
                Case Else
                    fsFindDisconCustomer = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' RowFilter
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterFieldID, vsFilterCountryID, vsFilterCompanyNameBranch As String

    ''' <summary>
    ''' Filters the loaded rows at once, without going back to the server: the terms set are
    ''' joined with AND.
    ''' </summary>
    Private Sub sbrViewCustomer()
        Dim sFilter As String = ""
        For Each sTerm As String In New String() {vsFilterFieldID, vsFilterCountryID, vsFilterCompanyNameBranch}
            If sTerm <> "" Then
                If sFilter <> "" Then sFilter &= " AND "
                sFilter &= sTerm
            End If
        Next
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvCustomer.RowFilter = sFilter
        dvCustomer.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvCustomer
        sbrNoFocusWhenEmpty(Me, dvCustomer)
    End Sub

    Public WriteOnly Property ViewByFieldID() As Short
        Set(ByVal Value As Short)
            ' 0 or below clears the term.
            If Value > 0 Then
                vsFilterFieldID = "FieldID = " & Value.ToString
            Else
                vsFilterFieldID = ""
            End If
            sbrViewCustomer()
        End Set
    End Property

    Public WriteOnly Property ViewByCountryID() As Short
        Set(ByVal Value As Short)
            ' 0 or below clears the term.
            If Value > 0 Then
                vsFilterCountryID = "CountryID = " & Value.ToString
            Else
                vsFilterCountryID = ""
            End If
            sbrViewCustomer()
        End Set
    End Property

    Public WriteOnly Property ViewByCompanyNameBranch() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Quotes are doubled so the typed text stays one literal; % matches it anywhere.
                vsFilterCompanyNameBranch = "CompanyNameBranch LIKE '%" & fcnLikeText(Value) & "%'"
            Else
                vsFilterCompanyNameBranch = ""
            End If
            sbrViewCustomer()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        Customer = 0
        asFieldName_CountryName_CompanyName = 1
    End Enum

    Private osSortCustomer As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadCustomer.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.Customer
                    osSortCustomer = " CompanyName, CompanyBranch "
                Case eSortOrder.asFieldName_CountryName_CompanyName
                    osSortCustomer = " FieldName, CountryName, CompanyName, CompanyBranch "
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

            Dim tsCustomer As New DataGridTableStyle
            With tsCustomer
                .MappingName = "dtCustomer_Company_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colCustomerID As New DataGridTextBoxColumn
            With colCustomerID
                .MappingName = "CustomerID" : .HeaderText = "CusID" : .Width = 0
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
            Dim colPaymentID As New DataGridTextBoxColumn
            With colPaymentID
                .MappingName = "PaymentID" : .HeaderText = "PayID" : .Width = 0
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
            Dim colCurrencyName As New DataGridTextBoxColumn
            With colCurrencyName
                .MappingName = "CurrencyName" : .HeaderText = "Currency" : .Width = 0
            End With
            Dim colPaymentMode As New DataGridTextBoxColumn
            With colPaymentMode
                .MappingName = "PaymentMode" : .HeaderText = "Payment" : .Width = 0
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
            Dim colCustomerNote As New DataGridTextBoxColumn
            With colCustomerNote
                .MappingName = "CustomerNote" : .HeaderText = "Customer Note" : .Width = 0
            End With
            Dim colDisconCompany As New DataGridBoolColumn
            With colDisconCompany
                .MappingName = "DisconCompany" : .HeaderText = "Closed" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconCustomer As New DataGridBoolColumn
            With colDisconCustomer
                .MappingName = "DisconCustomer" : .HeaderText = "Discon" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsCustomer.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Particular
                        colCompanyName.Width = 200
                        colDisconCustomer.Width = 40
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
                .Add(colCustomerID)
                .Add(colCompanyID)
                .Add(colCommunicationID)
                .Add(colFieldID)
                .Add(colCurrencyID)
                .Add(colPaymentID)
                .Add(colCityID)
                .Add(colStateID)
                .Add(colCountryID)
                .Add(colCompanyCode)
                .Add(colCompanyName)
                .Add(colCompanyBranch)
                .Add(colCompanyNameBranch)
                .Add(colRegistrationNo)
                .Add(colFieldName)
                .Add(colCurrencyName)
                .Add(colPaymentMode)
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
                .Add(colCustomerNote)
                .Add(colDisconCompany)
                .Add(colDisconCustomer)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsCustomer)
        End Set
    End Property

#End Region

End Class
