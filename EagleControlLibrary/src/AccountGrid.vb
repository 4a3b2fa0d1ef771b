Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the accounts of an organization with the company, type and currency
''' they belong to (view vAccount_Company). The Find properties take effect at the next LoadAccount;
''' the ViewBy properties filter the loaded rows at once.
''' </summary>
Public Class AccountGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindAccountID = " AccountID > 0 "
        osSortAccount = " AccountName, AccountNo "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadAccount()
        _NotLoadDataSet = False
        sbrFillAccountGrid()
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
    Private dvAccount As New DataView
    Private dsAccount As New DataSet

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
    Public piAccountID, piAccountTypeID, piCurrencyID, piDocumentID As Short
    Public piCompanyID As Integer
    Public psAccountCode, psAccountName, psAccountNo, psGroup, psRepay, ptAccountNote As String
    Public ptRepayNote As String
    Public pbChequeBook, pbDisconAccount As Boolean

    Private htFindParameter As New Hashtable

    ' Show the accounts in the grid
    Private Sub sbrFillAccountGrid()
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
            ' fsFindAccountID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT DISTINCT " & _
                "AccountID, AccountTypeID, CompanyID, CurrencyID, DocumentID, AccountCode, " & _
                "AccountName, AccountNo, AccountGroup, Repay, AccountTypeName, CompanyNameBranch, " & _
                "CurrencyName, AccountNote, RepayNote, ChequeBook, DisconAccount " & _
                "FROM vAccount_Company WHERE " & _
                fsFindAccountID & fsFindORGANIZATION_ID & fsFindMasterORGANIZATION_ID & fsFindDisconAccount & _
                " ORDER BY " & osSortAccount

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsAccount.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsAccount, "dtAccount_Company")
            iRowCount = dsAccount.Tables("dtAccount_Company").Rows.Count

            ' A new view starts with no RowFilter; the ViewBy filters apply again when one is set.
            dvAccount = New DataView(dsAccount.Tables("dtAccount_Company"))
            dvAccount.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvAccount
            sbrNoFocusWhenEmpty(Me, dvAccount)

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
            piAccountID = CShort(Item(iRowIndex, 0))
            piAccountTypeID = CShort(Item(iRowIndex, 1))
            piCompanyID = CInt(Item(iRowIndex, 2))
            piCurrencyID = CShort(Item(iRowIndex, 3))
            piDocumentID = CShort(Item(iRowIndex, 4))
            psAccountCode = CStr(Item(iRowIndex, 5))
            psAccountName = CStr(Item(iRowIndex, 6))
            psAccountNo = CStr(Item(iRowIndex, 7))
            psGroup = CStr(Item(iRowIndex, 8))
            psRepay = CStr(Item(iRowIndex, 9))
            ptAccountNote = CStr(Item(iRowIndex, 13))
            ptRepayNote = CStr(Item(iRowIndex, 14))
            pbChequeBook = CBool(Item(iRowIndex, 15))
            pbDisconAccount = CBool(Item(iRowIndex, 16))
        Else
            piAccountID = 0
            piAccountTypeID = 0
            piCompanyID = 0
            piCurrencyID = 0
            piDocumentID = 0
            psAccountCode = ""
            psAccountName = ""
            psAccountNo = ""
            psGroup = ""
            psRepay = ""
            ptAccountNote = ""
            ptRepayNote = ""
            pbChequeBook = False
            pbDisconAccount = False
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindAccountID, fsFindORGANIZATION_ID, fsFindMasterORGANIZATION_ID, fsFindDisconAccount As String

    ''' <summary>
    ''' None leaves a condition out. The other names are spellings the forms use for the same
    ''' three meanings.
    ''' </summary>
    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        No = 2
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
                        " AND (BankOrgID = @MasterORGANIZATION_ID OR SupplierOrgID = @MasterORGANIZATION_ID OR CustomerOrgID = @MasterORGANIZATION_ID OR CompanyOrgID = @MasterORGANIZATION_ID" & _
                        " OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND CompanyOrgID IS NULL)) "
                    htFindParameter("@MasterORGANIZATION_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' None (or Both) leaves the condition out; Yes keeps only discontinued rows, No only current ones.
    ''' </summary>
    Public WriteOnly Property FindByDisconAccount() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDisconAccount = " AND DisconAccount = 0 "
                Case eBoolean.Yes
                    fsFindDisconAccount = " AND DisconAccount = 1 "
                Case Else
                    fsFindDisconAccount = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' RowFilter
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterAccountTypeID, vsFilterAccountName As String

    ''' <summary>
    ''' Filters the loaded rows at once, without going back to the server: the terms set are
    ''' joined with AND.
    ''' </summary>
    Private Sub sbrViewAccount()
        Dim sFilter As String = ""
        For Each sTerm As String In New String() {vsFilterAccountTypeID, vsFilterAccountName}
            If sTerm <> "" Then
                If sFilter <> "" Then sFilter &= " AND "
                sFilter &= sTerm
            End If
        Next
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvAccount.RowFilter = sFilter
        dvAccount.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvAccount
        sbrNoFocusWhenEmpty(Me, dvAccount)
    End Sub

    Public WriteOnly Property ViewByAccountTypeID() As Short
        Set(ByVal Value As Short)
            ' 0 or below clears the term.
            If Value > 0 Then
                vsFilterAccountTypeID = "AccountTypeID = " & Value.ToString
            Else
                vsFilterAccountTypeID = ""
            End If
            sbrViewAccount()
        End Set
    End Property

    Public WriteOnly Property ViewByAccountName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Quotes are doubled so the typed text stays one literal; % matches it anywhere.
                vsFilterAccountName = "AccountName LIKE '%" & fcnLikeText(Value) & "%'"
            Else
                vsFilterAccountName = ""
            End If
            sbrViewAccount()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        AccountName = 0
        Account = 1
    End Enum

    Private osSortAccount As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadAccount.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.AccountName
                    osSortAccount = " AccountName, AccountNo "
                Case eSortOrder.Account
                    osSortAccount = " AccountID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Colour = 0
        Search = 1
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

            Dim tsAccount As New DataGridTableStyle
            With tsAccount
                .MappingName = "dtAccount_Company"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colAccountID As New DataGridTextBoxColumn
            With colAccountID
                .MappingName = "AccountID" : .HeaderText = "AccID" : .Width = 0
            End With
            Dim colAccountTypeID As New DataGridTextBoxColumn
            With colAccountTypeID
                .MappingName = "AccountTypeID" : .HeaderText = "TypID" : .Width = 0
            End With
            Dim colCompanyID As New DataGridTextBoxColumn
            With colCompanyID
                .MappingName = "CompanyID" : .HeaderText = "CmpID" : .Width = 0
            End With
            Dim colCurrencyID As New DataGridTextBoxColumn
            With colCurrencyID
                .MappingName = "CurrencyID" : .HeaderText = "CurID" : .Width = 0
            End With
            Dim colDocumentID As New DataGridTextBoxColumn
            With colDocumentID
                .MappingName = "DocumentID" : .HeaderText = "DocID" : .Width = 0
            End With
            Dim colAccountCode As New DataGridTextBoxColumn
            With colAccountCode
                .MappingName = "AccountCode" : .HeaderText = "Code" : .Width = 0
            End With
            Dim colAccountName As New DataGridTextBoxColumn
            With colAccountName
                .MappingName = "AccountName" : .HeaderText = "Account Name" : .Width = 0
            End With
            Dim colAccountNo As New DataGridTextBoxColumn
            With colAccountNo
                .MappingName = "AccountNo" : .HeaderText = "Account No" : .Width = 0
            End With
            Dim colAccountGroup As New DataGridTextBoxColumn
            With colAccountGroup
                .MappingName = "AccountGroup" : .HeaderText = "Group" : .Width = 0
            End With
            Dim colRepay As New DataGridTextBoxColumn
            With colRepay
                .MappingName = "Repay" : .HeaderText = "Repay" : .Width = 0
            End With
            Dim colAccountTypeName As New DataGridTextBoxColumn
            With colAccountTypeName
                .MappingName = "AccountTypeName" : .HeaderText = "Type" : .Width = 0
            End With
            Dim colCompanyNameBranch As New DataGridTextBoxColumn
            With colCompanyNameBranch
                .MappingName = "CompanyNameBranch" : .HeaderText = "Company" : .Width = 0
            End With
            Dim colCurrencyName As New DataGridTextBoxColumn
            With colCurrencyName
                .MappingName = "CurrencyName" : .HeaderText = "Currency" : .Width = 0
            End With
            Dim colAccountNote As New DataGridTextBoxColumn
            With colAccountNote
                .MappingName = "AccountNote" : .HeaderText = "Note" : .Width = 0
            End With
            Dim colRepayNote As New DataGridTextBoxColumn
            With colRepayNote
                .MappingName = "RepayNote" : .HeaderText = "Repay Note" : .Width = 0
            End With
            Dim colChequeBook As New DataGridBoolColumn
            With colChequeBook
                .MappingName = "ChequeBook" : .HeaderText = "Cheque" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconAccount As New DataGridBoolColumn
            With colDisconAccount
                .MappingName = "DisconAccount" : .HeaderText = "Discon" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsAccount.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Colour
                        colAccountName.Width = 200
                        colChequeBook.Width = 40
                        colDisconAccount.Width = 40
                        colAccountNo.Width = CInt((Width - iRowHeaderWidth - 280) * 0.25)
                        colAccountTypeName.Width = CInt((Width - iRowHeaderWidth - 280) * 0.2)
                        colCompanyNameBranch.Width = CInt((Width - iRowHeaderWidth - 280) * 0.35)
                        colCurrencyName.Width = CInt((Width - iRowHeaderWidth - 280) * 0.2)
                    Case eGridStyle.Search
                        colAccountName.Width = 200
                        colAccountCode.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colAccountNo.Width = CInt((Width - iRowHeaderWidth - 200) * 0.3)
                        colAccountTypeName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.2)
                        colCurrencyName.Width = CInt((Width - iRowHeaderWidth - 200) * 0.3)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colAccountID)
                .Add(colAccountTypeID)
                .Add(colCompanyID)
                .Add(colCurrencyID)
                .Add(colDocumentID)
                .Add(colAccountCode)
                .Add(colAccountName)
                .Add(colAccountNo)
                .Add(colAccountGroup)
                .Add(colRepay)
                .Add(colAccountTypeName)
                .Add(colCompanyNameBranch)
                .Add(colCurrencyName)
                .Add(colAccountNote)
                .Add(colRepayNote)
                .Add(colChequeBook)
                .Add(colDisconAccount)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsAccount)
        End Set
    End Property

#End Region

End Class
