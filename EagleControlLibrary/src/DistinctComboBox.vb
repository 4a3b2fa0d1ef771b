Imports System.Data.SqlClient

''' <summary>
''' Free-text combo box that offers the distinct texts already stored in one column (company names,
''' item numbers, transaction descriptions ...). The items are the texts themselves.
''' </summary>
Public Class DistinctComboBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Enum"

    ''' <summary>
    ''' The column whose texts are offered; the list's column has the same name.
    ''' </summary>
    Public Enum eField As Integer
        CompanyName = 0
        CompanyBranch = 1
        OrganizationName = 2
        OrganizationBranch = 3
        BankName = 4
        BankBranch = 5
        SupplierName = 6
        SupplierBranch = 7
        CustomerName = 8
        CustomerBranch = 9
        AccountName = 10
        AccountNo = 11
        ItemName = 12
        ItemNo = 13
        TransactionDescription = 14
        TransactionDescriptionID = 14
    End Enum

#End Region

#Region "Properties"

    Private _ServerName As String = "(local)"
    Private _Database As String = "Eagle1"
    Private _UserID As String
    Private _Password As String
    Private sEagleControlString As String
    Private dsDistinct As New DataSet
    Private _DisplayField As eField
    Private _AllowEdit As Boolean = True
    Private _Mandatory As Boolean
    Private bSystemChange As Boolean
    Private bResetBox As Boolean

    Private _FindORGANIZATION_ID As Short = -2
    Private _FindCategoryID As Short
    Private _FindFromDate, _FindTillDate As Date
    Private bFromDate, bTillDate As Boolean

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

    ''' <summary>
    ''' Empty means Windows integrated security.
    ''' </summary>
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

    Public WriteOnly Property DisplayField() As eField
        Set(ByVal Value As eField)
            _DisplayField = Value
        End Set
    End Property

    ''' <summary>
    ''' False: the user picks from the list and cannot type; the program may still set Text.
    ''' </summary>
    Public Property AllowEdit() As Boolean
        Get
            Return _AllowEdit
        End Get
        Set(ByVal Value As Boolean)
            _AllowEdit = Value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not _AllowEdit Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not _AllowEdit And e.KeyCode = Keys.Delete Then e.Handled = True
        MyBase.OnKeyDown(e)
    End Sub

    Public Property Mandatory() As Boolean
        Get
            Return _Mandatory
        End Get
        Set(ByVal Value As Boolean)
            _Mandatory = Value
        End Set
    End Property

    ''' <summary>
    ''' False while the box changes its own text (load, ResetBox).
    ''' </summary>
    Public ReadOnly Property NotSystemChange() As Boolean
        Get
            Return Not bSystemChange
        End Get
    End Property

    ''' <summary>
    ''' False only while ResetBox clears the box.
    ''' </summary>
    Public ReadOnly Property NotResetBox() As Boolean
        Get
            Return Not bResetBox
        End Get
    End Property

    Public ReadOnly Property IsBlank() As Boolean
        Get
            Return Trim(Text) = ""
        End Get
    End Property

    Public ReadOnly Property NotBlank() As Boolean
        Get
            Return Trim(Text) <> ""
        End Get
    End Property

#End Region

#Region "WHERE Condition"

    ''' <summary>
    ''' Texts of this organization's rows; -2 every organization.
    ''' </summary>
    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            _FindORGANIZATION_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Item names and numbers of this category; 0 or below every category.
    ''' </summary>
    Public WriteOnly Property FindByCategoryID() As Short
        Set(ByVal Value As Short)
            _FindCategoryID = Value
        End Set
    End Property

    ''' <summary>
    ''' Transactions from this day on.
    ''' </summary>
    Public WriteOnly Property FindFromDate() As Date
        Set(ByVal Value As Date)
            _FindFromDate = Value.Date
            bFromDate = True
        End Set
    End Property

    ''' <summary>
    ''' Transactions up to the end of this day.
    ''' </summary>
    Public WriteOnly Property FindTillDate() As Date
        Set(ByVal Value As Date)
            _FindTillDate = Value.Date
            bTillDate = True
        End Set
    End Property

#End Region

#Region "Method"

    ''' <summary>
    ''' Loads the distinct non-empty texts of DisplayField in order, after an empty one; the typed
    ''' text stays, and is set again only where the filling cleared it, so no item is selected.
    ''' Errors are shown, not thrown.
    ''' </summary>
    Public Sub LoadDistinctData()
        Dim sText As String = Text
        bSystemChange = True
        sbrFillDistinct()
        If Text <> sText Then Text = sText
        bSystemChange = False
    End Sub

    Public Sub ResetBox()
        bResetBox = True
        bSystemChange = True
        SelectedIndex = -1
        Text = ""
        bSystemChange = False
        bResetBox = False
    End Sub

#End Region

#Region "Subroutine"

    Private Sub sbrFillDistinct()
        Dim scn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ex As Exception
        Dim sColumn As String = [Enum].GetName(GetType(eField), _DisplayField)
        If _DisplayField = eField.TransactionDescription Then sColumn = "TransactionDescription"

        ' ログインチェック
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & _
                            ";DataBase =" & _Database & _
                            ";Integrated Security=SSPI; " & _
                            "Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; " & _
                            "DataBase =" & _Database & "; " & _
                            "User ID=" & 取連線字串值(_UserID) & "; " & _
                            "Password=" & 取連線字串值(_Password) & "; "
        End If

        scn = New SqlConnection(sEagleControlString)
        cmd = New SqlCommand
        cmd.Connection = scn

        Try
            cmd.CommandText = fcnSelect(sColumn, cmd)
            da = New SqlDataAdapter(cmd)
            dsDistinct = New DataSet
            da.Fill(dsDistinct, "dtDistinct")

            ' The texts themselves are the items (callers test Items.Contains(Text)), an empty one first.
            BeginUpdate()
            Items.Clear()
            Items.Add("")
            For Each rw As DataRow In dsDistinct.Tables("dtDistinct").Rows
                Items.Add(CStr(rw(0)))
            Next
            EndUpdate()
        Catch ex
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SELECT DISTINCT of the column, named as the field, from its table; values as parameters.
    ''' </summary>
    Private Function fcnSelect(ByVal sAs As String, ByVal cmd As SqlCommand) As String
        Dim sColumn, sFrom, sOrg As String
        Dim sWhere As String = ""

        Select Case _DisplayField
            Case eField.CompanyName, eField.CompanyBranch
                sColumn = "c." & sAs : sFrom = "Company c" : sOrg = ""
            Case eField.OrganizationName, eField.OrganizationBranch
                sColumn = "c.Company" & sAs.Substring(12) : sFrom = "Organization t INNER JOIN Company c ON c.CompanyID = t.CompanyID" : sOrg = "t.OrganizationID"
            Case eField.BankName, eField.BankBranch
                sColumn = "c.Company" & sAs.Substring(4) : sFrom = "Bank t INNER JOIN Company c ON c.CompanyID = t.CompanyID" : sOrg = "t.OrganizationID"
            Case eField.SupplierName, eField.SupplierBranch
                sColumn = "c.Company" & sAs.Substring(8) : sFrom = "Supplier t INNER JOIN Company c ON c.CompanyID = t.CompanyID" : sOrg = "t.OrganizationID"
            Case eField.CustomerName, eField.CustomerBranch
                sColumn = "c.Company" & sAs.Substring(8) : sFrom = "Customer t INNER JOIN Company c ON c.CompanyID = t.CompanyID" : sOrg = "t.OrganizationID"
            Case eField.AccountName, eField.AccountNo
                sColumn = "t." & sAs : sFrom = "Account t" : sOrg = "t.OrganizationID"
            Case eField.ItemName, eField.ItemNo
                sColumn = "t." & sAs : sFrom = "Item t" : sOrg = ""
                If _FindCategoryID > 0 Then sWhere &= " AND t.CategoryID = " & fcnP(cmd, "@CategoryID", _FindCategoryID)
            Case Else
                sColumn = "t.TransactionDescription" : sFrom = "Transact t" : sOrg = ""
                If _FindORGANIZATION_ID <> -2 Then sWhere &= " AND t.AccountID IN (SELECT AccountID FROM Account WHERE OrganizationID = " & fcnP(cmd, "@Org", _FindORGANIZATION_ID) & ")"
                If bFromDate Then sWhere &= " AND t.TransactDate >= " & fcnP(cmd, "@FromDate", _FindFromDate)
                If bTillDate Then sWhere &= " AND t.TransactDate < " & fcnP(cmd, "@TillDate", _FindTillDate.AddDays(1))
        End Select
        If sOrg <> "" And _FindORGANIZATION_ID <> -2 Then sWhere &= " AND " & sOrg & " = " & fcnP(cmd, "@Org", _FindORGANIZATION_ID)

        Return "SELECT DISTINCT " & sColumn & " AS " & sAs & " FROM " & sFrom & _
               " WHERE " & sColumn & " IS NOT NULL AND " & sColumn & " <> ''" & sWhere & " ORDER BY " & sAs
    End Function

    Private Function fcnP(ByVal cmd As SqlCommand, ByVal sName As String, ByVal oValue As Object) As String
        cmd.Parameters.AddWithValue(sName, oValue)
        Return sName
    End Function

#End Region

End Class
