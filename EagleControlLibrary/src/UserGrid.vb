''' <summary>
''' Data grid that lists people from the vPerson_Incharge_Employee view on SQL Server and hands the
''' selected person's fields to callers. The Find properties and SortBy only store SQL fragments,
''' and nothing is queried until LoadUser runs. LoadUser builds a connection string from ServerName,
''' Database, UserID and Password, runs one SELECT into the table dtUser and binds a fresh DataView
''' to the grid. The ViewBy properties then narrow that view in memory through RowFilter without
''' another query, and ShowColumn installs a column layout mapped to dtUser. TransferToVariable
''' copies the current row into piPersonID, psFullName, psUserName, psIdentityNo and pbOnline and
''' sets the caption.
''' </summary>
Public Class UserGrid
    Inherits System.Windows.Forms.DataGrid

    Public Enum eDesign As Integer
        No = 0
        Yes = 1
    End Enum
    ''' <summary>
    ''' iRowCount holds the number of rows fetched by the last fill, not the number left visible
    ''' after a ViewBy filter. iRowIndex holds the row last read by TransferToVariable.
    ''' </summary>
    Private iRowCount, iRowIndex As Integer
    ''' <summary>
    ''' These are read only when LoadUser builds the connection string. The ServerName and Database
    ''' defaults apply only when an empty string is assigned, not when the property is never set.
    ''' </summary>
    Private _ServerName, _Database, _UserID, _Password As String
    ''' <summary>
    ''' NotLoadDataSet reads False only while LoadUser's fill and rebinding run, and True at every
    ''' other time.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private _Designing As eDesign

    Private bDesign As Boolean
    Private sEagleControlString As String
    Public piPersonID As Integer
    Public psFullName, psUserName, psIdentityNo As String
    Public pbOnline As Boolean
    Private dvUser As New DataView
    Private dsUser As New DataSet
    Private iRowHeaderWidth As Integer = 57

#Region " My Code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Errors inside the fill are caught there and shown in a message box, so the flag is set back
    ''' to True even when the query fails.
    ''' </summary>
    Public Sub LoadUser()
        _NotLoadDataSet = False
        sbrFillUserGrid()
        _NotLoadDataSet = True
    End Sub
    ''' <summary>
    ''' Call this after the user moves to a row, because the public person fields are not updated on
    ''' their own.
    ''' </summary>
    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property
    Public ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsUser
        End Get
    End Property
    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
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
    Public ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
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

#End Region

#Region " Finding "

    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        No = 2
    End Enum
    Public Enum eCompanyGroup As Integer
        None = 0
        All = 1
        Unspecified = 2
        Bank = 3
        Supplier = 4
        Customer = 5
        Organization = 6
    End Enum

    Private Sub sbrFillUserGrid()
        Dim ocmdLookup As Data.SqlClient.SqlCommand
        Dim ocnnEagleControl As Data.SqlClient.SqlConnection
        Dim odadUser As Data.SqlClient.SqlDataAdapter, sSelectSQL As String
        Dim ex As Exception

        ' An empty UserID selects Windows integrated security. Otherwise SQL login values are
        ' written into the string after passing through 取連線字串值.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & _
                "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If

        Try
            ocnnEagleControl = New Data.SqlClient.SqlConnection(sEagleControlString)
            ocmdLookup = New Data.SqlClient.SqlCommand
            ' Each Find fragment after fsFindPersonID starts with AND, and a fragment that was
            ' never set is Nothing, which concatenates as empty text. Example: FindByPersonID = 5
            ' and FindByDepartmentID = 3, with the rest unset, gives WHERE  PersonID = 5  AND
            ' DepartmentID = 3 ORDER BY  FullName.
            sSelectSQL = "SELECT DISTINCT PersonID, FullName, UserName, IdentityNo, Online FROM vPerson_Incharge_Employee WHERE " & _
                fsFindPersonID & fsFindMasterORGANIZATION_ID & fsFindMasterCompanyID & fsFindDepartmentID & fsFindTitleID & _
                fsFindIsUser & fsFindDisconPerson & fs濾CompanyGroup & " ORDER BY " & osSortUser

            odadUser = New Data.SqlClient.SqlDataAdapter(sSelectSQL, ocnnEagleControl)
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear empties the rows but keeps the dtUser table, so Fill adds the new rows into
            ' the same table. RowCount reads 0 if the fill then fails.
            dsUser.Clear()
            iRowCount = 0
            odadUser.Fill(dsUser, "dtUser")
            iRowCount = dsUser.Tables("dtUser").Rows.Count

            ' A new view carries no RowFilter, so earlier ViewBy filters stop applying after a
            ' reload until a ViewBy property is set again.
            dvUser = New DataView(dsUser.Tables("dtUser"))
            dvUser.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvUser
            sbrNoFocusWhenEmpty(Me, dvUser)
        Catch ex
            MsgBox(ex.Message)
        Finally
            ' Fill opens and closes the connection itself when it starts closed, so this Close is
            ' the cleanup for the failure path.
            If Not ocnnEagleControl Is Nothing Then ocnnEagleControl.Close()
        End Try
    End Sub
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when there is no current row. It counts rows of the bound view, so
        ' it follows the current filter and order.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            If Not IsDBNull(Item(iRowIndex, 0)) Then
                With _ShowColumn
                    ' Column positions 0 to 4 follow the SELECT order and the ShowColumn layout:
                    ' PersonID, FullName, UserName, IdentityNo, Online. Of these, only UserName is
                    ' checked for DBNull here.
                    piPersonID = Item(iRowIndex, 0)
                    psFullName = Item(iRowIndex, 1)
                    If IsDBNull(Item(iRowIndex, 2)) Then psUserName = "" Else psUserName = Item(iRowIndex, 2)
                    psIdentityNo = Item(iRowIndex, 3)
                    pbOnline = Item(iRowIndex, 4)
                    ' Example: FullName Ann with IdentityNo A123 gives the caption Ann (A123),
                    ' while a blank IdentityNo gives just Ann.
                    If psIdentityNo.Trim = "" Then
                        CaptionText = psFullName
                    Else
                        CaptionText = psFullName & " (" & psIdentityNo & ")"
                    End If
                End With
            Else
                ' A null PersonID and a missing current row reset the fields to the same defaults,
                ' with pbOnline set to True.
                piPersonID = 0
                psFullName = ""
                psUserName = ""
                psIdentityNo = ""
                pbOnline = True
                CaptionText = ""
            End If
        Else
            piPersonID = 0
            psFullName = ""
            psUserName = ""
            psIdentityNo = ""
            pbOnline = True
            CaptionText = ""
        End If
    End Sub
    ''' <summary>
    ''' The default keeps only positive ids, and the WHERE clause relies on this fragment never
    ''' being empty.
    ''' </summary>
    Private fsFindPersonID As String = " PersonID > 0 "
    Private fsFindMasterORGANIZATION_ID, fsFindMasterCompanyID As String
    Private fsFindDepartmentID, fsFindTitleID, fsFindIsUser, fsFindDisconPerson, fs濾CompanyGroup As String
    Private osSortUser As String = " FullName "
    Public WriteOnly Property FindByPersonID() As Integer
        Set(ByVal Value As Integer)
            ' Zero means any positive id, -2 means only id 0, and -3 means 0 or above. Any other
            ' value, including -1, becomes an exact match such as PersonID = -1.
            Select Case Value
                Case 0 : fsFindPersonID = " PersonID > 0 "
                Case -2 : fsFindPersonID = " PersonID = 0 "
                Case -3 : fsFindPersonID = " PersonID >= 0 "
                Case Else
                    fsFindPersonID = " PersonID = " & CStr(Value)
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByMasterORGANIZATION_IDs() As Short
        'Output     fsFindMasterORGANIZATION_ID
        Set(ByVal Value As Short)
            ' Only -2 removes the condition. Any other value, 0 included, matches people linked to
            ' that organisation through any of the four columns, plus people with all four columns
            ' null.
            Select Case Value
                Case -2
                    fsFindMasterORGANIZATION_ID = ""
                Case Else
                    fsFindMasterORGANIZATION_ID = " AND (BankOrgID = " & CStr(Value) & _
                        " OR SupplierOrgID = " & CStr(Value) & _
                        " OR CustomerOrgID = " & CStr(Value) & _
                        " OR EmployeeOrgID = " & CStr(Value) & _
                        " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND EmployeeOrgID IS NULL)) "
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByMasterCompanyID() As Integer
        Set(ByVal Value As Integer)
            ' Zero accepts any non-negative company id, or both ids null. -2 requires a zero id
            ' and -3 requires a positive one, in either column.
            Select Case Value
                Case 0 : fsFindMasterCompanyID = " AND (InchargeComID >=0 OR OrganizationComID >=0 OR (InchargeComID IS NULL AND OrganizationComID IS NULL)) "
                Case -2 : fsFindMasterCompanyID = " AND (InchargeComID =0 OR OrganizationComID =0) "
                Case -3 : fsFindMasterCompanyID = " AND (InchargeComID >0 OR OrganizationComID >0) "
                Case Else
                    fsFindMasterCompanyID = " AND (InchargeComID = " & Value.ToString & _
                        " OR OrganizationComID = " & Value.ToString & ") "
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByDepartmentID() As Integer
        Set(ByVal Value As Integer)
            ' Zero adds no condition. -2 and -3 select zero and positive department ids, and any
            ' other value is an exact match.
            Select Case Value
                Case 0 : fsFindDepartmentID = ""
                Case -2 : fsFindDepartmentID = " AND DepartmentID =0 "
                Case -3 : fsFindDepartmentID = " AND DepartmentID >0 "
                Case Else
                    fsFindDepartmentID = " AND DepartmentID = " & CStr(Value)
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByTitleID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0 : fsFindTitleID = ""
                Case -2 : fsFindTitleID = " AND TitleID =0 "
                Case -3 : fsFindTitleID = " AND TitleID >0 "
                Case Else
                    fsFindTitleID = " AND TitleID = " & CStr(Value)
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByIsUser() As eBoolean
        Set(ByVal Value As eBoolean)
            ' UserName being empty or not serves as the test for whether a person has a login.
            ' None adds no condition.
            Select Case Value
                Case eBoolean.No
                    fsFindIsUser = " AND UserName = '' "
                Case eBoolean.Yes
                    fsFindIsUser = " AND UserName <>'' "
                Case Else
                    fsFindIsUser = ""
            End Select
        End Set
    End Property
    Public WriteOnly Property FindByDisconPerson() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDisconPerson = " AND DisconPerson = 0 "
                Case eBoolean.Yes
                    fsFindDisconPerson = " AND DisconPerson = 1 "
                Case Else
                    fsFindDisconPerson = ""
            End Select
        End Set
    End Property
    Public WriteOnly Property 濾CompanyGroup() As eCompanyGroup
        Set(ByVal Value As eCompanyGroup)
            ' There is no Case Else, so a value outside the enum leaves the previous fragment in
            ' place. Organization uses >=0, while Bank, Supplier and Customer require ids above
            ' zero.
            Select Case Value
                Case eCompanyGroup.None
                    fs濾CompanyGroup = " AND (BankID =0 AND SupplierID =0 AND CustomerID =0 AND EmployeeID =0) "
                Case eCompanyGroup.All
                    fs濾CompanyGroup = ""
                Case eCompanyGroup.Unspecified
                    fs濾CompanyGroup = " AND (BankID IS NULL AND SupplierID IS NULL AND CustomerID IS NULL AND EmployeeID IS NULL) "
                Case eCompanyGroup.Bank
                    fs濾CompanyGroup = " AND (BankID >0) "
                Case eCompanyGroup.Supplier
                    fs濾CompanyGroup = " AND (SupplierID >0) "
                Case eCompanyGroup.Customer
                    fs濾CompanyGroup = " AND (CustomerID >0) "
                Case eCompanyGroup.Organization
                    fs濾CompanyGroup = " AND (EmployeeID >=0) "
            End Select
        End Set
    End Property

#End Region


#Region " Viewing "
    ''' <summary>
    ''' This always holds a complete condition, so the full-name fragment can be appended after it
    ''' starting with AND.
    ''' </summary>
    Private vsFilterPersonID As String = "PersonID >0 "
    Private vsFilterFullName As String
    ''' <summary>
    ''' The filter runs in memory on the rows already fetched, with DataView expression syntax, and
    ''' does not query the server again. RowCount is not updated.
    ''' </summary>
    Private Sub sbrViewUser()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvUser.RowFilter = vsFilterPersonID & vsFilterFullName
        dvUser.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvUser
        sbrNoFocusWhenEmpty(Me, dvUser)
    End Sub
    Public WriteOnly Property ViewByPersonID() As Integer
        Set(ByVal Value As Integer)
            ' Zero or a negative value restores the show-everyone condition rather than filtering
            ' on that id.
            If Value > 0 Then
                vsFilterPersonID = "PersonID = " & Value.ToString
            Else
                vsFilterPersonID = "PersonID >0 "
            End If
            sbrViewUser()
        End Set
    End Property
    Public WriteOnly Property ViewByFullName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' The text is wrapped in % on both sides, so it matches anywhere in the name. An
                ' empty string removes the name filter.
                vsFilterFullName = " AND FullName LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterFullName = ""
            End If
            sbrViewUser()
        End Set
    End Property
#End Region
#Region " Sorting "
    Enum eSortOrder As Integer
        FullName
        FullName_DESC
    End Enum
    Private _SortBy As eSortOrder
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal vNewValue As eSortOrder)
            ' This only changes the ORDER BY used by the next LoadUser. The DataView gets no Sort,
            ' so the grid shows rows in the query's order.
            _SortBy = vNewValue
            Select Case _SortBy
                Case eSortOrder.FullName : osSortUser = " FullName "
                Case eSortOrder.FullName_DESC : osSortUser = " FullName DESC "
            End Select
        End Set
    End Property

#End Region
#Region " Showing "
    Private GridStyle, csColumn As String
    Enum eGridStyle As Integer
        User_Auto
    End Enum
    Private _ShowColumn As eGridStyle
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal vNewValue As eGridStyle)
            _ShowColumn = vNewValue
            ' The style is rebuilt from scratch on every set. Its MappingName must stay dtUser,
            ' the table name given to Fill, or the grid ignores it.
            TableStyles.Clear()
            Dim YourDataGridTableStyle As New DataGridTableStyle
            With YourDataGridTableStyle
                .MappingName = "dtUser"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim PersonIDColumn As New DataGridTextBoxColumn
            With PersonIDColumn
                .MappingName = "PersonID"
                .HeaderText = "PerID"
                ' Every column starts hidden at width 0 and is widened only by the chosen layout,
                ' so a column the layout skips stays invisible.
                .Width = 0
            End With
            Dim FullNameColumn As New DataGridTextBoxColumn
            With FullNameColumn
                .MappingName = "FullName"
                .HeaderText = "Full Name"
                .Width = 0
            End With
            Dim UserNameColumn As New DataGridTextBoxColumn
            With UserNameColumn
                .MappingName = "UserName"
                .HeaderText = "User Name"
                .Width = 0
            End With
            Dim IdentityNoColumn As New DataGridTextBoxColumn
            With IdentityNoColumn
                .MappingName = "IdentityNo"
                .HeaderText = "Identity No"
                .Width = 0
            End With
            Dim DisconPersonColumn As New DataGridBoolColumn
            With DisconPersonColumn
                .MappingName = "DisconPerson"
                .HeaderText = "Left"
                .Width = 0
            End With
            Dim OnlineColumn As New DataGridBoolColumn
            With OnlineColumn
                .MappingName = "Online"
                .HeaderText = "Online"
                .Width = 0
            End With

            With YourDataGridTableStyle.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.User_Auto
                        FullNameColumn.Width = 200
                        ' The fixed 240 covers FullName's 200 and Online's 40. With Width 600:
                        ' (600 - 57 - 240) * 0.5 = 151.5, which CInt rounds to 152. The widths use
                        ' the grid width at the time of setting and are not recomputed on resize.
                        UserNameColumn.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.5)
                        IdentityNoColumn.Width = CInt((Me.Width - iRowHeaderWidth - 240) * 0.5)
                        With OnlineColumn
                            .Width = 40
                            .Alignment = HorizontalAlignment.Center
                        End With
                End Select

                ' This add order sets the column positions that TransferToVariable reads by index.
                .Add(PersonIDColumn)
                .Add(FullNameColumn)
                .Add(UserNameColumn)
                .Add(IdentityNoColumn)
                .Add(OnlineColumn)
            End With
            TableStyles.Add(YourDataGridTableStyle)
        End Set
    End Property

#End Region

End Class
