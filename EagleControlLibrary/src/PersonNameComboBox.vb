Imports System.Data.SqlClient

''' <summary>
''' Attention box: offers the name of one person (FindByPersonID) and lets the user type another.
''' </summary>
Public Class PersonNameComboBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Properties"

    Private _ServerName As String = "(local)"
    Private _Database As String = "Eagle1"
    Private _UserID As String
    Private _Password As String
    Private sEagleControlString As String
    Private dsPersonName As New DataSet
    Private _AllowEdit As Boolean = True
    Private _Mandatory As Boolean
    Private _FindPersonID As Integer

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
    ''' The person whose name LoadPersonName offers; 0 offers none.
    ''' </summary>
    Public WriteOnly Property FindByPersonID() As Integer
        Set(ByVal Value As Integer)
            _FindPersonID = Value
        End Set
    End Property

#End Region

#Region "Method"

    ''' <summary>
    ''' Loads the person's name and shows it. Errors are shown, not thrown.
    ''' </summary>
    Public Sub LoadPersonName()
        Dim scn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ex As Exception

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
        cmd = New SqlCommand("SELECT PersonID, FullName FROM Person WHERE PersonID > 0 AND PersonID = @PersonID", scn)
        cmd.Parameters.AddWithValue("@PersonID", _FindPersonID)

        Try
            da = New SqlDataAdapter(cmd)
            dsPersonName = New DataSet
            da.Fill(dsPersonName, "dtPersonName")

            DataSource = Nothing
            DisplayMember = "FullName"
            ValueMember = "PersonID"
            DataSource = dsPersonName.Tables("dtPersonName")
            If Items.Count = 0 Then Text = ""
        Catch ex
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

#End Region

End Class
