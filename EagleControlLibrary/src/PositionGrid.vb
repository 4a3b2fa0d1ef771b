Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the positions (department and title) of employees (view
''' vJobPosition_Department_Title). The Find properties take effect at the next LoadPosition.
''' </summary>
Public Class PositionGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindPositionID = " PositionID > 0 "
        osSortPosition = " PositionID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadPosition()
        _NotLoadDataSet = False
        sbrFillPositionGrid()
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
    Private dvPosition As New DataView
    Private dsPosition As New DataSet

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

    Private sDateFormat As String = ""

    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            ' Empty shows the value's default text.
            If Value = "" Then
                sDateFormat = ""
            Else
                sDateFormat = Value
            End If
        End Set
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
    Public piPositionID As Integer
    Public ptJobDescription As String

    Private htFindParameter As New Hashtable

    ' Show the positions in the grid
    Private Sub sbrFillPositionGrid()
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
            ' fsFindPositionID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "PositionID, EmployeeID, DepartmentName, TitleName, PositionWEFrom, PositionWETill, " & _
                "PositionNote, OldPosition " & _
                "FROM vJobPosition_Department_Title WHERE " & _
                fsFindPositionID & fsFindEMPLOYEE_ID & fsFindPositionAsAt & fsFindOldPosition & _
                " ORDER BY " & osSortPosition

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsPosition.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsPosition, "dtJobPosition_Department_Title")
            iRowCount = dsPosition.Tables("dtJobPosition_Department_Title").Rows.Count

            dvPosition = New DataView(dsPosition.Tables("dtJobPosition_Department_Title"))
            dvPosition.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvPosition
            sbrNoFocusWhenEmpty(Me, dvPosition)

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
            piPositionID = CInt(Item(iRowIndex, 0))
            ptJobDescription = CStr(Item(iRowIndex, 6))
        Else
            piPositionID = 0
            ptJobDescription = ""
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindPositionID, fsFindEMPLOYEE_ID, fsFindPositionAsAt, fsFindOldPosition As String

    ''' <summary>
    ''' None leaves a condition out. The other names are spellings the forms use for the same
    ''' three meanings.
    ''' </summary>
    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        No = 2
        Both = 0
    End Enum

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByEMPLOYEE_ID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindEMPLOYEE_ID = " AND EmployeeID > 0 "
                    htFindParameter.Remove("@EMPLOYEE_ID")
                Case -2
                    fsFindEMPLOYEE_ID = " AND EmployeeID = 0 "
                    htFindParameter.Remove("@EMPLOYEE_ID")
                Case -3
                    fsFindEMPLOYEE_ID = " AND EmployeeID >= 0 "
                    htFindParameter.Remove("@EMPLOYEE_ID")
                Case Else
                    fsFindEMPLOYEE_ID = " AND EmployeeID = @EMPLOYEE_ID "
                    htFindParameter("@EMPLOYEE_ID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Keeps the positions in force on that day: started on or before it and not ended before it.
    ''' </summary>
    Public WriteOnly Property FindByPositionAsAt() As Date
        Set(ByVal Value As Date)
            fsFindPositionAsAt = " AND PositionWEFrom < @PositionAsAtNext AND (PositionWETill IS NULL OR PositionWETill >= @PositionAsAt) "
            htFindParameter("@PositionAsAt") = Value.Date
            htFindParameter("@PositionAsAtNext") = Value.Date.AddDays(1)
        End Set
    End Property

    ''' <summary>
    ''' None (or Both) leaves the condition out; Yes keeps only discontinued rows, No only current ones.
    ''' </summary>
    Public WriteOnly Property FindByOldPosition() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindOldPosition = " AND OldPosition = 0 "
                Case eBoolean.Yes
                    fsFindOldPosition = " AND OldPosition = 1 "
                Case Else
                    fsFindOldPosition = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        PositionID = 0
    End Enum

    Private osSortPosition As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadPosition.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.PositionID
                    osSortPosition = " PositionID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Position = 0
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

            Dim tsPosition As New DataGridTableStyle
            With tsPosition
                .MappingName = "dtJobPosition_Department_Title"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colPositionID As New DataGridTextBoxColumn
            With colPositionID
                .MappingName = "PositionID" : .HeaderText = "PosID" : .Width = 0
            End With
            Dim colEmployeeID As New DataGridTextBoxColumn
            With colEmployeeID
                .MappingName = "EmployeeID" : .HeaderText = "EmpID" : .Width = 0
            End With
            Dim colDepartmentName As New DataGridTextBoxColumn
            With colDepartmentName
                .MappingName = "DepartmentName" : .HeaderText = "Department" : .Width = 0
            End With
            Dim colTitleName As New DataGridTextBoxColumn
            With colTitleName
                .MappingName = "TitleName" : .HeaderText = "Title" : .Width = 0
            End With
            Dim colPositionWEFrom As New DataGridTextBoxColumn
            With colPositionWEFrom
                .MappingName = "PositionWEFrom" : .HeaderText = "From" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colPositionWETill As New DataGridTextBoxColumn
            With colPositionWETill
                .MappingName = "PositionWETill" : .HeaderText = "Till" : .Width = 0 : .Format = sDateFormat
            End With
            Dim colPositionNote As New DataGridTextBoxColumn
            With colPositionNote
                .MappingName = "PositionNote" : .HeaderText = "Job Description" : .Width = 0
            End With
            Dim colOldPosition As New DataGridBoolColumn
            With colOldPosition
                .MappingName = "OldPosition" : .HeaderText = "Old" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With

            'テーブルスタイルにカラムを追加
            With tsPosition.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Position
                        colDepartmentName.Width = CInt((Width - iRowHeaderWidth - 0) * 0.3)
                        colTitleName.Width = CInt((Width - iRowHeaderWidth - 0) * 0.3)
                        colPositionWEFrom.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                        colPositionWETill.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colPositionID)
                .Add(colEmployeeID)
                .Add(colDepartmentName)
                .Add(colTitleName)
                .Add(colPositionWEFrom)
                .Add(colPositionWETill)
                .Add(colPositionNote)
                .Add(colOldPosition)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsPosition)
        End Set
    End Property

#End Region

End Class
