Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the persons in charge at the companies of suppliers, customers and
''' banks (view vIncharge_Person_Communication, one row per company group link, so the SELECT is
''' DISTINCT). The Find properties take effect at the next LoadIncharge.
''' </summary>
Public Class InchargeGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindInchargeID = " InchargeID > 0 "
        osSortIncharge = " FullName "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadIncharge()
        _NotLoadDataSet = False
        sbrFillInchargeGrid()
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
    Private dvIncharge As New DataView
    Private dsIncharge As New DataSet

    'データベースの行数を返す
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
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
    ''' Filled by TransferToVariable from the current row; reset to 0 when there is no current row or
    ''' its ID is null.
    ''' </summary>
    Public piInchargeID, piPersonID As Integer

    Private htFindParameter As New Hashtable

    ' Show the persons in charge in the grid
    Private Sub sbrFillInchargeGrid()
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
            ' fsFindInchargeID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT DISTINCT " & _
                "InchargeID, PersonID, CompanyID, FullName, DepartmentName, TitleName, PhoneNo, " & _
                "HandPhone, Email, DisconPerson " & _
                "FROM vIncharge_Person_Communication WHERE " & _
                fsFindInchargeID & fsFindMasterORGANIZATION_ID & fsFindCompanyID & fsFindSupplierID & fsFindCustomerID & fsFindDisconPerson & _
                " ORDER BY " & osSortIncharge

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsIncharge.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsIncharge, "dtIncharge_Person_Communication")
            iRowCount = dsIncharge.Tables("dtIncharge_Person_Communication").Rows.Count

            dvIncharge = New DataView(dsIncharge.Tables("dtIncharge_Person_Communication"))
            dvIncharge.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvIncharge
            sbrNoFocusWhenEmpty(Me, dvIncharge)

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
            piInchargeID = CInt(Item(iRowIndex, 0))
            piPersonID = CInt(Item(iRowIndex, 1))
        Else
            piInchargeID = 0
            piPersonID = 0
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindInchargeID, fsFindMasterORGANIZATION_ID, fsFindCompanyID, fsFindSupplierID, fsFindCustomerID, fsFindDisconPerson As String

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
                        " AND (BankOrgID = @MasterORGANIZATION_ID OR SupplierOrgID = @MasterORGANIZATION_ID OR CustomerOrgID = @MasterORGANIZATION_ID" & _
                        " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL)) "
                    htFindParameter("@MasterORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID (-1, no company, matches none).
    ''' </summary>
    Public WriteOnly Property FindByCompanyID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindCompanyID = " AND CompanyID > 0 "
                    htFindParameter.Remove("@CompanyID")
                Case -2
                    fsFindCompanyID = " AND CompanyID = 0 "
                    htFindParameter.Remove("@CompanyID")
                Case -3
                    fsFindCompanyID = " AND CompanyID >= 0 "
                    htFindParameter.Remove("@CompanyID")
                Case Else
                    fsFindCompanyID = " AND CompanyID = @CompanyID "
                    htFindParameter("@CompanyID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindSupplierID = " AND SupplierID > 0 "
                    htFindParameter.Remove("@SupplierID")
                Case -2
                    fsFindSupplierID = " AND SupplierID = 0 "
                    htFindParameter.Remove("@SupplierID")
                Case -3
                    fsFindSupplierID = " AND SupplierID >= 0 "
                    htFindParameter.Remove("@SupplierID")
                Case Else
                    fsFindSupplierID = " AND SupplierID = @SupplierID "
                    htFindParameter("@SupplierID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByCustomerID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindCustomerID = " AND CustomerID > 0 "
                    htFindParameter.Remove("@CustomerID")
                Case -2
                    fsFindCustomerID = " AND CustomerID = 0 "
                    htFindParameter.Remove("@CustomerID")
                Case -3
                    fsFindCustomerID = " AND CustomerID >= 0 "
                    htFindParameter.Remove("@CustomerID")
                Case Else
                    fsFindCustomerID = " AND CustomerID = @CustomerID "
                    htFindParameter("@CustomerID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' None (or Both) leaves the condition out; Yes keeps only discontinued rows, No only current ones.
    ''' </summary>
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

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        FullName = 0
        Low2High = 0
    End Enum

    Private osSortIncharge As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadIncharge.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.FullName
                    osSortIncharge = " FullName "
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
        Left = 0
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

            Dim tsIncharge As New DataGridTableStyle
            With tsIncharge
                .MappingName = "dtIncharge_Person_Communication"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colInchargeID As New DataGridTextBoxColumn
            With colInchargeID
                .MappingName = "InchargeID" : .HeaderText = "IncID" : .Width = 0
            End With
            Dim colPersonID As New DataGridTextBoxColumn
            With colPersonID
                .MappingName = "PersonID" : .HeaderText = "PerID" : .Width = 0
            End With
            Dim colCompanyID As New DataGridTextBoxColumn
            With colCompanyID
                .MappingName = "CompanyID" : .HeaderText = "CmpID" : .Width = 0
            End With
            Dim colFullName As New DataGridTextBoxColumn
            With colFullName
                .MappingName = "FullName" : .HeaderText = "Full Name" : .Width = 0
            End With
            Dim colDepartmentName As New DataGridTextBoxColumn
            With colDepartmentName
                .MappingName = "DepartmentName" : .HeaderText = "Department" : .Width = 0
            End With
            Dim colTitleName As New DataGridTextBoxColumn
            With colTitleName
                .MappingName = "TitleName" : .HeaderText = "Title" : .Width = 0
            End With
            Dim colPhoneNo As New DataGridTextBoxColumn
            With colPhoneNo
                .MappingName = "PhoneNo" : .HeaderText = "Tel No" : .Width = 0
            End With
            Dim colHandPhone As New DataGridTextBoxColumn
            With colHandPhone
                .MappingName = "HandPhone" : .HeaderText = "Hand Phone" : .Width = 0
            End With
            Dim colEmail As New DataGridTextBoxColumn
            With colEmail
                .MappingName = "Email" : .HeaderText = "Email" : .Width = 0
            End With
            Dim colDisconPerson As New DataGridBoolColumn
            With colDisconPerson
                .MappingName = "DisconPerson" : .HeaderText = "Left" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsIncharge.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Particular
                        colFullName.Width = 200
                        colDisconPerson.Width = 40
                        colDepartmentName.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colTitleName.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colPhoneNo.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colHandPhone.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                        colEmail.Width = CInt((Width - iRowHeaderWidth - 240) * 0.2)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colInchargeID)
                .Add(colPersonID)
                .Add(colCompanyID)
                .Add(colFullName)
                .Add(colDepartmentName)
                .Add(colTitleName)
                .Add(colPhoneNo)
                .Add(colHandPhone)
                .Add(colEmail)
                .Add(colDisconPerson)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsIncharge)
        End Set
    End Property

#End Region

End Class
