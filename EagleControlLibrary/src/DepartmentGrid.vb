' Loads rows of the Department table into this grid and copies the selected row into public
' fields. Callers set the connection properties, FindByDepartmentID and SortBy, which only store
' SQL text, then call LoadDepartment. LoadDepartment composes the query, refills the shared
' DataSet and binds a fresh DataView. ShowColumn shapes the columns through a table style keyed to
' the filled table's name. TransferToVariable then reads the current row by position.
Option Explicit On 
Option Strict On

Imports System.Data.SqlClient

Public Class DepartmentGrid

    ''' <summary>
    ''' Before any setter runs, a load returns departments with a positive DepartmentID in ascending
    ''' ID order. This matches the default _SortBy of eSortOrder.DepartmentID.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindDepartmentID = " DepartmentID > 0 "
        osSortDepartment = " DepartmentID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet is False only during the fill, such as inside events raised while the grid is
    ''' rebound. sbrFillDepartmentGrid handles its own exceptions, so the flag is restored after
    ''' errors too.
    ''' </summary>
    Public Sub LoadDepartment()
        _NotLoadDataSet = False
        sbrFillDepartmentGrid()
        _NotLoadDataSet = True
    End Sub

    Public Sub TransferToVariable()
        sbrTransferToVariable()
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Property Get
    '-----------------------------------------------------------------------------------------------------
#Region "Properties Get"

    Private iRowCount As Integer
    Private iRowIndex As Integer
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' True until the first load starts.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    Private sEagleControlString As String
    Private dvDepartment As New System.Data.DataView
    ''' <summary>
    ''' This one DataSet is reused across loads and is what the DataSet property hands out.
    ''' </summary>
    Private dsDepartment As New DataSet

    'データベースの行数を返す
    ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property

    'ユーザが選択したグリッドの行数を返す
    ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property

    'データセット取得
    ReadOnly Property DataSet() As DataSet
        Get
            Return dsDepartment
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
            ' Visual Basic compares Nothing equal to "", so an unset or empty server name becomes
            ' "(local)".
            If Value = "" Then
                _ServerName = "(local)"
            End If
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' An unset or empty database name becomes "Eagle1".
            If Value = "" Then
                _Database = "Eagle1"
            End If
        End Set
    End Property

    'ユーザー名をセット
    Public WriteOnly Property UserID() As String
        Set(ByVal Value As String)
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
    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return _NotLoadDataSet
        End Get
    End Property

#End Region ' PropertiesSet 

    '-----------------------------------------------------------------------------------------------------
    ' Function Property (enum)
    '-----------------------------------------------------------------------------------------------------
#Region "Function Property"

    Public Enum eDesign As Integer
        No
        Yes
    End Enum
    ''' <summary>
    ''' bDesign becomes True for every value except eDesign.No.
    ''' </summary>
    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' TransferToVariable sets these from the grid's current row and resets them when there is
    ''' none.
    ''' </summary>
    Public piDepartmentID As Short
    Public psDepartmentName As String
    Public ptDepartmentNote As String
    Public pgDepartmentIcon As Byte()

    ' 部署グリッドに表示
    Private Sub sbrFillDepartmentGrid()
        Dim scn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim str As String
        Dim ex As Exception

        ' ログインチェック
        If _UserID = "" Then
            ' When no user name is set, the connection uses Windows authentication and the
            ' password is not used.
            sEagleControlString = "Server=" & _ServerName & _
                            ";DataBase =" & _Database & _
                            ";Integrated Security=SSPI; " & _
                            "Trusted_Connection=yes; "
        Else
            ' With a user name, SQL login is used. Both values go through 取連線字串值 before they join
            ' the string.
            sEagleControlString = "Server=" & _ServerName & "; " & _
                            "DataBase =" & _Database & "; " & _
                            "User ID=" & 取連線字串值(_UserID) & "; " & _
                            "Password=" & 取連線字串值(_Password) & "; "
        End If

        Try    ' クリティカルルーチン (例外・エラー発生の可能性がある処理)
            scn = New SqlConnection(sEagleControlString)
            cmd = New SqlCommand

            ' Default query: "SELECT * FROM Department WHERE  DepartmentID > 0  ORDER BY
            ' DepartmentID ". FindByDepartmentID = 3 with SortBy = DepartmentName gives "... WHERE
            ' DepartmentID = 3  ORDER BY  DepartmentName ".
            str = "SELECT * FROM Department" & _
                  " WHERE " & fsFindDepartmentID & _
                  " ORDER BY " & osSortDepartment

            da = New SqlDataAdapter(str, scn)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Emptying the tables first means each load shows only the rows of the current query.
            dsDepartment.Clear()
            ' Zeroed first, so RowCount reads 0 if the query throws.
            iRowCount = 0
            ' Fill opens and closes the connection on its own. "dtDepartment" must equal the table
            ' style's MappingName for the column layout to apply.
            da.Fill(dsDepartment, "dtDepartment")

            '行数を返す
            iRowCount = dsDepartment.Tables("dtDepartment").Rows.Count

            ' Each load wraps the freshly filled table in a new view.
            dvDepartment = New System.Data.DataView(dsDepartment.Tables("dtDepartment"))
            dvDepartment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvDepartment
            sbrNoFocusWhenEmpty(Me, dvDepartment)

        Catch ex    ' 例外・エラー発生時の処理
            ' The message is shown and the exception is swallowed. After a failure past the
            ' unbinding, the grid has no DataSource.
            MsgBox(ex.Message)
        Finally ' 例外・エラー発生しても発生しなくても、この個所は必ず実行される。
            ' Closes the connection whether or not the load succeeded, and skips it if it was
            ' never created.
            If Not scn Is Nothing Then scn.Close()
        End Try

    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' -1 here means no current row, which clears the fields below.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            If Not IsDBNull(Item(iRowIndex, 0)) Then
                ' Every style value reaches Case Else. Values are taken by position, so positions
                ' 0 to 3 must remain ID, name, note and icon.
                Select Case _ShowColumn
                    Case Else
                        piDepartmentID = CType(Item(iRowIndex, 0), Short)
                        psDepartmentName = CType(Item(iRowIndex, 1), String)
                        ' A null note becomes "" and a null icon becomes Nothing.
                        ptDepartmentNote = CType(IIf(IsDBNull(Item(iRowIndex, 2)), "", Item(iRowIndex, 2)), String)
                        pgDepartmentIcon = CType(IIf(IsDBNull(Item(iRowIndex, 3)), Nothing, Item(iRowIndex, 3)), Byte())
                End Select
            Else
                piDepartmentID = 0
                psDepartmentName = ""
                ptDepartmentNote = ""
                pgDepartmentIcon = Nothing
            End If
        Else
            ' Without a current row, all four fields go back to their empty values.
            piDepartmentID = 0
            psDepartmentName = ""
            ptDepartmentNote = ""
            pgDepartmentIcon = Nothing
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindDepartmentID As String

    ' DepartmentID
    WriteOnly Property FindByDepartmentID() As Short
        Set(ByVal Value As Short)
            ' 0 selects IDs above zero, -2 selects only ID 0 and -3 selects zero and above.
            ' Anything else matches exactly, for example 12 gives " DepartmentID = 12 ". It
            ' applies at the next LoadDepartment.
            Select Case Value
                Case 0
                    fsFindDepartmentID = " DepartmentID > 0 "
                Case -2
                    fsFindDepartmentID = " DepartmentID = 0 "
                Case -3
                    fsFindDepartmentID = " DepartmentID >= 0 "
                Case Else
                    fsFindDepartmentID = " DepartmentID = " & CStr(Value)
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder
        DepartmentID
        DepartmentID_DESC
        DepartmentName
        DepartmentName_DESC
    End Enum

    Private osSortDepartment As String

    ' ソート順を設定(ラジオボタン)
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get

        Set(ByVal Value As eSortOrder)
            ' No Case Else: a value outside the enum updates _SortBy while the ORDER BY text keeps
            ' its earlier value.
            _SortBy = Value
            Select Case Value
                Case eSortOrder.DepartmentID      ' DepartmentID 
                    osSortDepartment = " DepartmentID "
                Case eSortOrder.DepartmentID_DESC
                    osSortDepartment = " DepartmentID DESC "
                Case eSortOrder.DepartmentName    ' DepartmentName 
                    osSortDepartment = " DepartmentName "
                Case eSortOrder.DepartmentName_DESC
                    osSortDepartment = " DepartmentName DESC "
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Defaults to DepartmentID, in step with the constructor's sort text.
    ''' </summary>
    Private _SortBy As eSortOrder

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle
        FullList_Auto
    End Enum

    ''' <summary>
    ''' The row header space that is removed before the name and note widths are split.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
    Private GridStyle As String
    Private csColumn As String

    ' list to show in the grid
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get

        Set(ByVal Value As eGridStyle)
            Dim tsDepartment As DataGridTableStyle
            _ShowColumn = Value

            ' remove all styles
            Me.TableStyles.Clear()

            'テーブル名、列幅カラーなどを指定
            tsDepartment = New DataGridTableStyle
            ' The earlier styles are cleared, and this one binds only to the "dtDepartment" table
            ' produced by the fill.
            With tsDepartment
                .MappingName = "dtDepartment"
                .AlternatingBackColor = Color.WhiteSmoke
            End With
            Dim ctsDepartmentID As DataGridTextBoxColumn
            ctsDepartmentID = New DataGridTextBoxColumn
            With ctsDepartmentID
                .MappingName = "DepartmentID"
                .HeaderText = "DptID"
                ' Zero width hides ID and icon, but they remain columns, so their cells are still
                ' readable by position.
                .Width = 0
            End With
            Dim ctsDepartmentName As DataGridTextBoxColumn
            ctsDepartmentName = New DataGridTextBoxColumn
            With ctsDepartmentName
                .MappingName = "DepartmentName"
                .HeaderText = "Department"
                .Width = 0
            End With
            Dim ctsDepartmentNote As DataGridTextBoxColumn
            ctsDepartmentNote = New DataGridTextBoxColumn
            With ctsDepartmentNote
                .MappingName = "DepartmentNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            Dim ctsDepartmentIcon As DataGridTextBoxColumn
            ctsDepartmentIcon = New DataGridTextBoxColumn
            With ctsDepartmentIcon
                .MappingName = "DepartmentIcon"
                .HeaderText = "Icon"
                .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsDepartment.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.FullList_Auto
                        ' The widths come from the current Width only at the time this property is
                        ' set. With Width 557, 500 remains, so the name gets 200 and the note gets
                        ' 300.
                        ctsDepartmentName.Width = CType((Me.Width - iRowHeaderWidth - 0) * 0.4, Integer)
                        ctsDepartmentNote.Width = CType((Me.Width - iRowHeaderWidth - 0) * 0.6, Integer)
                End Select
                ' This order fixes the positions 0 to 3 that TransferToVariable depends on.
                .Add(ctsDepartmentID)
                .Add(ctsDepartmentName)
                .Add(ctsDepartmentNote)
                .Add(ctsDepartmentIcon)
            End With

            'テーブルスタイルをデータグリッドに追加
            Me.TableStyles.Add(tsDepartment)

        End Set
    End Property

    ''' <summary>
    ''' Holds the last style set, which TransferToVariable consults even though every value maps the
    ''' same way.
    ''' </summary>
    Private _ShowColumn As eGridStyle

#End Region

End Class
