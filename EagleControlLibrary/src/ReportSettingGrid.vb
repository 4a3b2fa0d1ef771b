Imports System.Data.SqlClient

''' <summary>
''' DataGrid of the print settings of report objects (view vReport_PrintSetting). Positions and sizes are edited in
''' the grid in millimetres or inches; the form saves the changed rows of DataSet. Find* and SortBy shape the query
''' of the next LoadReportSetting.
''' </summary>
Public Class ReportSettingGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " ReportObjectID > 0 "
        osSortReportSetting = " ReportObjectID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadReportSetting()
        _NotLoadDataSet = False
        sbrFillReportSettingGrid()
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
    ' Property Get / Set
    '-----------------------------------------------------------------------------------------------------
#Region "Properties"

    Private iRowCount, iRowIndex As Integer
    Private _ServerName, _Database, _UserID, _Password As String
    Private _NotLoadDataSet As Boolean = True
    Private sEagleControlString As String
    Private dvReportSetting As New DataView
    Private dsReportSetting As New DataSet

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

    ''' <summary>
    ''' The same set every time; each load clears and refills its table dtReport_PrintSetting.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsReportSetting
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
            ' Empty or Nothing makes the fill use Windows integrated security.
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

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Subroutine
    '-----------------------------------------------------------------------------------------------------
#Region "Subroutine"

    ''' <summary>
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or today when there
    ''' is no current row.
    ''' </summary>
    Public piReportObjectID As Integer

    Private htFindParameter As New Hashtable

    Private Sub sbrFillReportSettingGrid()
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
            ' fsFindKey (ReportObjectID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vReport_PrintSetting WHERE " & _
                fsFindKey & fsFindReportID & fsFindDocumentID & fsFindORGANIZATION_ID & fsFindBackPage & _
                fsFindShowReport & _
                " ORDER BY " & osSortReportSetting

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsReportSetting.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsReportSetting, "dtReport_PrintSetting")
            iRowCount = dsReportSetting.Tables("dtReport_PrintSetting").Rows.Count

            dvReportSetting = New DataView(dsReportSetting.Tables("dtReport_PrintSetting"))
            dvReportSetting.RowFilter = fcnRowFilter()
            dvReportSetting.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvReportSetting
            sbrNoFocusWhenEmpty(Me, dvReportSetting)

        Catch ex As Exception
            ' Shown, not thrown; a failed fill leaves the grid empty and RowCount 0.
            MsgBox(ex.Message)
        Finally
            scn.Close()
        End Try
    End Sub

    ' 選択された下記項目をテキストボックスに転送
    Private Sub sbrTransferToVariable()
        ' The row is read from the bound view, so a ViewBy filter or a header sort is followed.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 AndAlso iRowIndex < dvReportSetting.Count Then
            Dim rv As DataRowView = dvReportSetting(iRowIndex)
            If IsDBNull(rv("ReportObjectID")) Then piReportObjectID = 0 Else piReportObjectID = CInt(rv("ReportObjectID"))
        Else
            piReportObjectID = 0
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        TrueValue = 1
        No = 2
        FalseValue = 2
    End Enum

    Private fsFindKey, fsFindReportID, fsFindDocumentID, fsFindORGANIZATION_ID, fsFindBackPage As String
    Private fsFindShowReport As String

    ''' <summary>
    ''' Short ID terms (organization, payment, ...): 0 and above match exactly, -2 drops the term, -3
    ''' keeps values above 0, other negatives match literally.
    ''' </summary>
    Private Function fcnFindShortID(ByVal sColumn As String, ByVal iValue As Short) As String
        htFindParameter.Remove("@" & sColumn)
        Select Case iValue
            Case -2
                Return ""
            Case -3
                Return " AND " & sColumn & " > 0 "
            Case Else
                htFindParameter("@" & sColumn) = iValue
                Return " AND " & sColumn & " = @" & sColumn & " "
        End Select
    End Function

    ''' <summary>
    ''' Yes and No test the column for 1 and 0; None drops the term.
    ''' </summary>
    Private Function fcnFindBoolean(ByVal sColumn As String, ByVal Value As eBoolean) As String
        Select Case Value
            Case eBoolean.Yes
                Return " AND " & sColumn & " = 1 "
            Case eBoolean.No
                Return " AND " & sColumn & " = 0 "
            Case Else
                Return ""
        End Select
    End Function

    Public WriteOnly Property FindByReportID() As Short
        Set(ByVal Value As Short)
            fsFindReportID = fcnFindShortID("ReportID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByDocumentID() As Short
        Set(ByVal Value As Short)
            fsFindDocumentID = fcnFindShortID("DocumentID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindORGANIZATION_ID = fcnFindShortID("OrganizationID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByBackPage() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindBackPage = fcnFindBoolean("BackPage", Value)
        End Set
    End Property

    Public WriteOnly Property FindByShowReport() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindShowReport = fcnFindBoolean("ShowObject", Value)
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private Function fcnRowFilter() As String
        Return "ReportObjectID > 0"
    End Function

    Private Sub sbrViewReportSetting()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvReportSetting.RowFilter = fcnRowFilter()
        dvReportSetting.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvReportSetting
        sbrNoFocusWhenEmpty(Me, dvReportSetting)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        ReportObjectID = 0
    End Enum

    Private osSortReportSetting As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadReportSetting.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.ReportObjectID
                    osSortReportSetting = " ReportObjectID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' printmm: positions and sizes in millimetres. printinch: in inches.
    ''' </summary>
    Public Enum eGridStyle As Integer
        printmm = 0
        Setup = 0
        AbbreviationAndDescription = 0
        printinch = 1
    End Enum

    Private iRowHeaderWidth As Integer = 57
    Private _ShowColumn As eGridStyle

    Private Function fcnColumn(ByVal sMappingName As String, ByVal sHeaderText As String, ByVal sFormat As String) As DataGridTextBoxColumn
        Dim col As New DataGridTextBoxColumn
        col.MappingName = sMappingName
        col.HeaderText = sHeaderText
        col.Format = sFormat
        col.Width = 0
        Return col
    End Function

    ''' <summary>
    ''' Widths come from the grid's width when this is set; a column left at width 0 is hidden.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            TableStyles.Clear()

            Dim ts As New DataGridTableStyle
            ts.MappingName = "dtReport_PrintSetting"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colReportObjectName As DataGridTextBoxColumn = fcnColumn("ReportObjectName", "Object", "")
            Dim colmmLeft As DataGridTextBoxColumn = fcnColumn("mmLeft", "Left (mm)", "n1")
            colmmLeft.Alignment = HorizontalAlignment.Right
            Dim colmmTop As DataGridTextBoxColumn = fcnColumn("mmTop", "Top (mm)", "n1")
            colmmTop.Alignment = HorizontalAlignment.Right
            Dim colmmWidth As DataGridTextBoxColumn = fcnColumn("mmWidth", "Width (mm)", "n1")
            colmmWidth.Alignment = HorizontalAlignment.Right
            Dim colmmHeight As DataGridTextBoxColumn = fcnColumn("mmHeight", "Height (mm)", "n1")
            colmmHeight.Alignment = HorizontalAlignment.Right
            Dim colInchLeft As DataGridTextBoxColumn = fcnColumn("InchLeft", "Left (in)", "n2")
            colInchLeft.Alignment = HorizontalAlignment.Right
            Dim colInchTop As DataGridTextBoxColumn = fcnColumn("InchTop", "Top (in)", "n2")
            colInchTop.Alignment = HorizontalAlignment.Right
            Dim colInchWidth As DataGridTextBoxColumn = fcnColumn("InchWidth", "Width (in)", "n2")
            colInchWidth.Alignment = HorizontalAlignment.Right
            Dim colInchHeight As DataGridTextBoxColumn = fcnColumn("InchHeight", "Height (in)", "n2")
            colInchHeight.Alignment = HorizontalAlignment.Right
            Dim colFontName As DataGridTextBoxColumn = fcnColumn("FontName", "Font", "")
            Dim colFontSize As DataGridTextBoxColumn = fcnColumn("FontSize", "Size", "")
            Dim colShowObject As New DataGridBoolColumn
            colShowObject.MappingName = "ShowObject" : colShowObject.HeaderText = "Show" : colShowObject.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.printmm
                    colReportObjectName.Width = CInt((iW - 40) * 0.28)
                    colmmLeft.Width = CInt((iW - 40) * 0.12)
                    colmmTop.Width = CInt((iW - 40) * 0.12)
                    colmmWidth.Width = CInt((iW - 40) * 0.12)
                    colmmHeight.Width = CInt((iW - 40) * 0.12)
                    colFontName.Width = CInt((iW - 40) * 0.14)
                    colFontSize.Width = CInt((iW - 40) * 0.1)
                    colShowObject.Width = 40
                Case eGridStyle.printinch
                    colReportObjectName.Width = CInt((iW - 40) * 0.28)
                    colInchLeft.Width = CInt((iW - 40) * 0.12)
                    colInchTop.Width = CInt((iW - 40) * 0.12)
                    colInchWidth.Width = CInt((iW - 40) * 0.12)
                    colInchHeight.Width = CInt((iW - 40) * 0.12)
                    colFontName.Width = CInt((iW - 40) * 0.14)
                    colFontSize.Width = CInt((iW - 40) * 0.1)
                    colShowObject.Width = 40
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colReportObjectName, colmmLeft, colmmTop, colmmWidth, colmmHeight, colInchLeft, _
                colInchTop, colInchWidth, colInchHeight, colFontName, colFontSize, colShowObject})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
