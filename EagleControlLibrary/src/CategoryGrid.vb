' Loads rows of the Category table into this grid and copies the selected row into public fields.
' Callers set the connection properties and optionally FindByCategoryID and SortBy, which store
' SQL fragments, then call LoadCategory. LoadCategory builds the SELECT from those fragments,
' fills the shared DataSet and rebinds the grid through a new DataView. ShowColumn builds the
' table style that lays out the grid. TransferToVariable then reads the current row by column
' position.
Option Explicit On 
Option Strict On

Imports System.Data.SqlClient

Public Class CategoryGrid

    ''' <summary>
    ''' Without any setter calls, the filter and sort defaults make a load return rows with a
    ''' positive CategoryID in ascending order. These defaults agree with the default value of
    ''' _SortBy, which is eSortOrder.CategoryID.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindCategoryID = " CategoryID > 0 "
        osSortCategory = " CategoryID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, for example in handlers raised by the
    ''' rebinding. sbrFillCategoryGrid catches its own exceptions, so the flag also returns to True
    ''' after a failed load.
    ''' </summary>
    Public Sub LoadCategory()
        _NotLoadDataSet = False
        sbrFillCategoryGrid()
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
    ''' Starts True so that NotLoadDataSet reports True before the first load.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    Private sEagleControlString As String
    Private dvCategory As New System.Data.DataView
    ''' <summary>
    ''' The same DataSet instance is cleared and refilled on every load, and the DataSet property
    ''' returns that instance.
    ''' </summary>
    Private dsCategory As New DataSet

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
            Return dsCategory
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
            ' In Visual Basic, a Nothing value also equals "", so both empty and unset names
            ' become "(local)".
            If Value = "" Then
                _ServerName = "(local)"
            End If
        End Set
    End Property

    'データベース名をセット
    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            ' As with ServerName, an empty or Nothing value falls back to "Eagle1".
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
    ''' Any value other than eDesign.No sets bDesign to True.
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
    ''' These fields are filled by TransferToVariable from the current grid row. They are zero,
    ''' empty or Nothing when no valid row is selected.
    ''' </summary>
    Public piCategoryID As Short
    Public psCategoryName As String
    Public ptCategoryNote As String
    Public pgCategoryIcon As Byte()

    ' カテゴリーグリッドに表示
    Private Sub sbrFillCategoryGrid()
        Dim scn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim str As String
        Dim ex As Exception

        ' ログインチェック
        If _UserID = "" Then
            ' An empty or unset UserID selects Windows authentication. Password is then ignored.
            sEagleControlString = "Server=" & _ServerName & _
                            ";DataBase =" & _Database & _
                            ";Integrated Security=SSPI; " & _
                            "Trusted_Connection=yes; "
        Else
            ' A non-empty UserID switches to SQL login, and both the user name and the password
            ' are passed through 取連線字串值 before being inserted.
            sEagleControlString = "Server=" & _ServerName & "; " & _
                            "DataBase =" & _Database & "; " & _
                            "User ID=" & 取連線字串值(_UserID) & "; " & _
                            "Password=" & 取連線字串值(_Password) & "; "
        End If

        Try    ' クリティカルルーチン (例外・エラー発生の可能性がある処理)
            scn = New SqlConnection(sEagleControlString)
            cmd = New SqlCommand

            ' With the defaults this builds "SELECT * FROM Category WHERE  CategoryID > 0  ORDER
            ' BY  CategoryID ". With FindByCategoryID = 7 and SortBy = CategoryName_DESC, it
            ' builds "... WHERE  CategoryID = 7  ORDER BY  CategoryName DESC ".
            str = "SELECT * FROM Category" & _
                  " WHERE " & fsFindCategoryID & _
                  " ORDER BY " & osSortCategory

            da = New SqlDataAdapter(str, scn)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear removes the rows of the earlier load, so Fill does not add the new rows beside
            ' them.
            dsCategory.Clear()
            ' Reset before the fill, so a failed query leaves RowCount at 0 instead of the earlier
            ' count.
            iRowCount = 0
            ' Fill opens and closes the connection itself. The table name "dtCategory" must match
            ' the MappingName set in ShowColumn, or the styled columns are not applied.
            da.Fill(dsCategory, "dtCategory")

            '行数を返す
            iRowCount = dsCategory.Tables("dtCategory").Rows.Count

            ' A new view is created on each load, so it always wraps the table that was just
            ' filled.
            dvCategory = New System.Data.DataView(dsCategory.Tables("dtCategory"))
            dvCategory.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvCategory
            sbrNoFocusWhenEmpty(Me, dvCategory)

        Catch ex    ' 例外・エラー発生時の処理
            ' Errors are shown to the user and are not rethrown. If the failure comes after the
            ' unbinding, the grid stays without a DataSource and RowCount stays 0.
            MsgBox(ex.Message)
        Finally ' 例外・エラー発生しても発生しなくても、この個所は必ず実行される。
            ' Runs on both success and failure. When the connection was never created, scn is
            ' Nothing and is skipped.
            If Not scn Is Nothing Then scn.Close()
        End Try

    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when the grid has no current row, and that case takes the reset
        ' branch below.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            If Not IsDBNull(Item(iRowIndex, 0)) Then
                ' With only Case Else, every grid style takes the same path. Cells are read by
                ' position 0 to 3, so that order must stay ID, name, note and icon.
                Select Case _ShowColumn
                    Case Else
                        piCategoryID = CType(Item(iRowIndex, 0), Short)
                        ' A database null name or note becomes "". A null icon becomes Nothing
                        ' instead of failing the cast.
                        psCategoryName = CType(IIf(IsDBNull(Item(iRowIndex, 1)), "", Item(iRowIndex, 1)), String)
                        ptCategoryNote = CType(IIf(IsDBNull(Item(iRowIndex, 2)), "", Item(iRowIndex, 2)), String)
                        pgCategoryIcon = CType(IIf(IsDBNull(Item(iRowIndex, 3)), Nothing, Item(iRowIndex, 3)), Byte())
                End Select
            Else
                piCategoryID = 0
                psCategoryName = ""
                ptCategoryNote = ""
                pgCategoryIcon = Nothing
            End If
        Else
            ' With no selected row, the fields are cleared, so earlier values do not remain.
            piCategoryID = 0
            psCategoryName = ""
            ptCategoryNote = ""
            pgCategoryIcon = Nothing
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindCategoryID As String

    ' CategoryID
    WriteOnly Property FindByCategoryID() As Short
        Set(ByVal Value As Short)
            ' 0 means every ID above zero and -2 means only ID 0. -3 means zero and above. Any
            ' other value is an exact match, so 5 gives " CategoryID = 5 " and -1 gives "
            ' CategoryID = -1 ". The new filter takes effect at the next LoadCategory.
            Select Case Value
                Case 0
                    fsFindCategoryID = " CategoryID > 0 "
                Case -2
                    fsFindCategoryID = " CategoryID = 0 "
                Case -3
                    fsFindCategoryID = " CategoryID >= 0 "
                Case Else
                    fsFindCategoryID = " CategoryID = " & CStr(Value)
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder
        CategoryID
        CategoryID_DESC
        CategoryName
        CategoryName_DESC
    End Enum

    Private osSortCategory As String

    ' ソート順を設定(ラジオボタン)
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get

        Set(ByVal Value As eSortOrder)
            ' There is no Case Else, so a number outside eSortOrder is stored in _SortBy but
            ' leaves the earlier ORDER BY text unchanged.
            _SortBy = Value
            Select Case Value
                Case eSortOrder.CategoryID      ' CategoryID 
                    osSortCategory = " CategoryID "
                Case eSortOrder.CategoryID_DESC
                    osSortCategory = " CategoryID DESC "
                Case eSortOrder.CategoryName    ' CategoryName 
                    osSortCategory = " CategoryName "
                Case eSortOrder.CategoryName_DESC
                    osSortCategory = " CategoryName DESC "
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Defaults to eSortOrder.CategoryID, which matches the sort text set in the constructor.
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
    ''' Subtracted from the grid width before the name and note columns split what is left.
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
            Dim tsCategory As DataGridTableStyle
            _ShowColumn = Value

            ' remove all styles
            Me.TableStyles.Clear()

            'テーブル名、列幅カラーなどを指定
            tsCategory = New DataGridTableStyle
            ' The style replaces every earlier style. It applies only to a table named
            ' "dtCategory", which is the name the fill gives.
            With tsCategory
                .MappingName = "dtCategory"
                .AlternatingBackColor = Color.WhiteSmoke
            End With
            Dim ctsCategoryID As DataGridTextBoxColumn
            ctsCategoryID = New DataGridTextBoxColumn
            With ctsCategoryID
                .MappingName = "CategoryID"
                .HeaderText = "CatID"
                ' Width 0 keeps the ID and icon columns hidden, yet they stay in the style, so
                ' TransferToVariable can still read them by position.
                .Width = 0
            End With
            Dim ctsCategoryName As DataGridTextBoxColumn
            ctsCategoryName = New DataGridTextBoxColumn
            With ctsCategoryName
                .MappingName = "CategoryName"
                .HeaderText = "Category"
                .Width = 0
            End With
            Dim ctsCategoryNote As DataGridTextBoxColumn
            ctsCategoryNote = New DataGridTextBoxColumn
            With ctsCategoryNote
                .MappingName = "CategoryNote"
                .HeaderText = "Note"
                .Width = 0
            End With
            Dim ctsCategoryIcon As DataGridTextBoxColumn
            ctsCategoryIcon = New DataGridTextBoxColumn
            With ctsCategoryIcon
                .MappingName = "CategoryIcon"
                .HeaderText = "Icon"
                .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsCategory.GridColumnStyles
                Select Case _ShowColumn
                    Case eGridStyle.FullList_Auto
                        ' The widths are computed once from the current Width. For Width 457, 400
                        ' remains, giving the name column 160 and the note column 240. Later
                        ' resizing does not change them.
                        ctsCategoryName.Width = CType((Me.Width - iRowHeaderWidth - 0) * 0.4, Integer)
                        ctsCategoryNote.Width = CType((Me.Width - iRowHeaderWidth - 0) * 0.6, Integer)
                End Select
                ' The add order fixes the cell positions that TransferToVariable reads. After the
                ' name column is added, its DataGridTableStyle points to tsCategory, and the
                ' selection color below is set through it.
                .Add(ctsCategoryID)
                .Add(ctsCategoryName)
                .Add(ctsCategoryNote)
                .Add(ctsCategoryIcon)
            End With

            'テーブルスタイルをデータグリッドに追加
            Me.TableStyles.Add(tsCategory)

            ' Changed Font Color
            ctsCategoryName.DataGridTableStyle.SelectionForeColor = Color.Red

        End Set
    End Property

    ''' <summary>
    ''' Read by TransferToVariable, where every value currently leads to the same column mapping.
    ''' </summary>
    Private _ShowColumn As eGridStyle

#End Region

End Class
