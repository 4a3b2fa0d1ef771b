Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the materials (bought items) of an organization with their item
''' details (view vMaterial_Item). The Find properties take effect at the next LoadMaterial; the
''' ViewBy properties filter the loaded rows at once.
''' </summary>
Public Class MaterialGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindMaterialID = " MaterialID > 0 "
        osSortMaterial = " MaterialID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadMaterial()
        _NotLoadDataSet = False
        sbrFillMaterialGrid()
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
    Private dvMaterial As New DataView
    Private dsMaterial As New DataSet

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
    ''' Filled by TransferToVariable from the current row; reset to 0, "", False or Nothing when
    ''' there is no current row or its ID is null.
    ''' </summary>
    Public piLeadTime As Short
    Public piMaterialID, piItemID As Integer
    Public psItemNameNo, psUnitSign, ptItemFeature, ptItemSpecification, ptMaterialNote As String
    Public pbIntangibleItem, pbDisconMaterial As Boolean
    Public pgItemPhoto As Byte()

    Private htFindParameter As New Hashtable

    ' Show the materials in the grid
    Private Sub sbrFillMaterialGrid()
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
            ' fsFindMaterialID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "MaterialID, ItemID, CategoryID, UnitID, LeadTime, ItemCode, ItemName, ItemNo, " & _
                "ItemNameNo, UnitSign, CategoryName, ItemFeature, ItemSpecification, MaterialNote, " & _
                "IntangibleItem, DisconMaterial, ItemPhoto " & _
                "FROM vMaterial_Item WHERE " & _
                fsFindMaterialID & fsFindORGANIZATION_ID & fsFindDisconMaterial & fsFindIntangibleItem & _
                " ORDER BY " & osSortMaterial

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsMaterial.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsMaterial, "dtMaterial_Item")
            iRowCount = dsMaterial.Tables("dtMaterial_Item").Rows.Count

            ' A new view starts with no RowFilter; the ViewBy filters apply again when one is set.
            dvMaterial = New DataView(dsMaterial.Tables("dtMaterial_Item"))
            dvMaterial.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvMaterial
            sbrNoFocusWhenEmpty(Me, dvMaterial)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvMaterial.Count AndAlso Not IsDBNull(Item(iRowIndex, 0)) Then
            piMaterialID = CInt(Item(iRowIndex, 0))
            piItemID = CInt(Item(iRowIndex, 1))
            piLeadTime = CShort(Item(iRowIndex, 4))
            psItemNameNo = CStr(Item(iRowIndex, 8))
            psUnitSign = CStr(Item(iRowIndex, 9))
            ptItemFeature = CStr(Item(iRowIndex, 11))
            ptItemSpecification = CStr(Item(iRowIndex, 12))
            ptMaterialNote = CStr(Item(iRowIndex, 13))
            pbIntangibleItem = CBool(Item(iRowIndex, 14))
            pbDisconMaterial = CBool(Item(iRowIndex, 15))
            If IsDBNull(Item(iRowIndex, 16)) Then
                pgItemPhoto = Nothing
            Else
                pgItemPhoto = CType(Item(iRowIndex, 16), Byte())
            End If
        Else
            piMaterialID = 0
            piItemID = 0
            piLeadTime = 0
            psItemNameNo = ""
            psUnitSign = ""
            ptItemFeature = ""
            ptItemSpecification = ""
            ptMaterialNote = ""
            pbIntangibleItem = False
            pbDisconMaterial = False
            pgItemPhoto = Nothing
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindMaterialID, fsFindORGANIZATION_ID, fsFindDisconMaterial, fsFindIntangibleItem As String

    ''' <summary>
    ''' None leaves a condition out. The other names are spellings the forms use for the same
    ''' three meanings.
    ''' </summary>
    Public Enum eBoolean As Integer
        None = 0
        Yes = 1
        No = 2
        NotSet_All_Both = 0
        BOTH = 0
        [True] = 1
        TrueOnly = 1
        [False] = 2
        NOT_INCLUDE_DISCON = 2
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
    Public WriteOnly Property FindByDisconMaterial() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindDisconMaterial = " AND DisconMaterial = 0 "
                Case eBoolean.Yes
                    fsFindDisconMaterial = " AND DisconMaterial = 1 "
                Case Else
                    fsFindDisconMaterial = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' None leaves the condition out; Yes keeps only intangible items, No only tangible ones.
    ''' </summary>
    Public WriteOnly Property FindByIntangibleItem() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindIntangibleItem = " AND IntangibleItem = 0 "
                Case eBoolean.Yes
                    fsFindIntangibleItem = " AND IntangibleItem = 1 "
                Case Else
                    fsFindIntangibleItem = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' RowFilter
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterCategoryID, vsFilterItemNameNo, vsFilterItemName, vsFilterDisconMaterial As String

    ''' <summary>
    ''' Filters the loaded rows at once, without going back to the server: the terms set are
    ''' joined with AND.
    ''' </summary>
    Private Sub sbrViewMaterial()
        Dim sFilter As String = ""
        For Each sTerm As String In New String() {vsFilterCategoryID, vsFilterItemNameNo, vsFilterItemName, vsFilterDisconMaterial}
            If sTerm <> "" Then
                If sFilter <> "" Then sFilter &= " AND "
                sFilter &= sTerm
            End If
        Next
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvMaterial.RowFilter = sFilter
        dvMaterial.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvMaterial
        sbrNoFocusWhenEmpty(Me, dvMaterial)
    End Sub

    Public WriteOnly Property ViewByCategoryID() As Short
        Set(ByVal Value As Short)
            ' 0 or below clears the term.
            If Value > 0 Then
                vsFilterCategoryID = "CategoryID = " & Value.ToString
            Else
                vsFilterCategoryID = ""
            End If
            sbrViewMaterial()
        End Set
    End Property

    Public WriteOnly Property ViewByItemNameNo() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Quotes are doubled so the typed text stays one literal; % matches it anywhere.
                vsFilterItemNameNo = "ItemNameNo LIKE '%" & fcnLikeText(Value) & "%'"
            Else
                vsFilterItemNameNo = ""
            End If
            sbrViewMaterial()
        End Set
    End Property

    Public WriteOnly Property ViewByItemName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' Quotes are doubled so the typed text stays one literal; % matches it anywhere.
                vsFilterItemName = "ItemName LIKE '%" & fcnLikeText(Value) & "%'"
            Else
                vsFilterItemName = ""
            End If
            sbrViewMaterial()
        End Set
    End Property

    Public WriteOnly Property ViewByDisconMaterial() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    vsFilterDisconMaterial = "DisconMaterial = False"
                Case eBoolean.Yes
                    vsFilterDisconMaterial = "DisconMaterial = True"
                Case Else
                    vsFilterDisconMaterial = ""
            End Select
            sbrViewMaterial()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        MaterialID_ASC = 0
        None = 0
        ItemNoAsc = 1
        UPC = 1
        Name = 2
    End Enum

    Private osSortMaterial As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadMaterial.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.MaterialID_ASC
                    osSortMaterial = " MaterialID "
                Case eSortOrder.ItemNoAsc
                    osSortMaterial = " ItemNo, ItemName "
                Case eSortOrder.Name
                    osSortMaterial = " ItemName, ItemNo "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Standard = 0
        OTHER_STANDARD = 0
        MaterialAvailable = 0
        ItemSupplierName_US = 0
        NoColumn = 0
        Query = 1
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

            Dim tsMaterial As New DataGridTableStyle
            With tsMaterial
                .MappingName = "dtMaterial_Item"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colMaterialID As New DataGridTextBoxColumn
            With colMaterialID
                .MappingName = "MaterialID" : .HeaderText = "MatID" : .Width = 0
            End With
            Dim colItemID As New DataGridTextBoxColumn
            With colItemID
                .MappingName = "ItemID" : .HeaderText = "ItmID" : .Width = 0
            End With
            Dim colCategoryID As New DataGridTextBoxColumn
            With colCategoryID
                .MappingName = "CategoryID" : .HeaderText = "CatID" : .Width = 0
            End With
            Dim colUnitID As New DataGridTextBoxColumn
            With colUnitID
                .MappingName = "UnitID" : .HeaderText = "UntID" : .Width = 0
            End With
            Dim colLeadTime As New DataGridTextBoxColumn
            With colLeadTime
                .MappingName = "LeadTime" : .HeaderText = "Lead Time" : .Width = 0
            End With
            Dim colItemCode As New DataGridTextBoxColumn
            With colItemCode
                .MappingName = "ItemCode" : .HeaderText = "Code" : .Width = 0
            End With
            Dim colItemName As New DataGridTextBoxColumn
            With colItemName
                .MappingName = "ItemName" : .HeaderText = "Name" : .Width = 0
            End With
            Dim colItemNo As New DataGridTextBoxColumn
            With colItemNo
                .MappingName = "ItemNo" : .HeaderText = "No" : .Width = 0
            End With
            Dim colItemNameNo As New DataGridTextBoxColumn
            With colItemNameNo
                .MappingName = "ItemNameNo" : .HeaderText = "Name / No" : .Width = 0
            End With
            Dim colUnitSign As New DataGridTextBoxColumn
            With colUnitSign
                .MappingName = "UnitSign" : .HeaderText = "Unit" : .Width = 0
            End With
            Dim colCategoryName As New DataGridTextBoxColumn
            With colCategoryName
                .MappingName = "CategoryName" : .HeaderText = "Category" : .Width = 0
            End With
            Dim colItemFeature As New DataGridTextBoxColumn
            With colItemFeature
                .MappingName = "ItemFeature" : .HeaderText = "Feature" : .Width = 0
            End With
            Dim colItemSpecification As New DataGridTextBoxColumn
            With colItemSpecification
                .MappingName = "ItemSpecification" : .HeaderText = "Specification" : .Width = 0
            End With
            Dim colMaterialNote As New DataGridTextBoxColumn
            With colMaterialNote
                .MappingName = "MaterialNote" : .HeaderText = "Note" : .Width = 0
            End With
            Dim colIntangibleItem As New DataGridBoolColumn
            With colIntangibleItem
                .MappingName = "IntangibleItem" : .HeaderText = "Intangible" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colDisconMaterial As New DataGridBoolColumn
            With colDisconMaterial
                .MappingName = "DisconMaterial" : .HeaderText = "Discon" : .Width = 0 : .Alignment = HorizontalAlignment.Center
            End With
            Dim colItemPhoto As New DataGridTextBoxColumn
            With colItemPhoto
                .MappingName = "ItemPhoto" : .HeaderText = "Photo" : .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsMaterial.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Standard
                        colItemNameNo.Width = CInt((Width - iRowHeaderWidth - 0) * 0.45)
                        colItemCode.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                        colUnitSign.Width = CInt((Width - iRowHeaderWidth - 0) * 0.1)
                        colCategoryName.Width = CInt((Width - iRowHeaderWidth - 0) * 0.25)
                    Case eGridStyle.Query
                        colDisconMaterial.Width = 40
                        colItemCode.Width = CInt((Width - iRowHeaderWidth - 40) * 0.15)
                        colItemName.Width = CInt((Width - iRowHeaderWidth - 40) * 0.3)
                        colItemNo.Width = CInt((Width - iRowHeaderWidth - 40) * 0.2)
                        colUnitSign.Width = CInt((Width - iRowHeaderWidth - 40) * 0.1)
                        colCategoryName.Width = CInt((Width - iRowHeaderWidth - 40) * 0.25)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colMaterialID)
                .Add(colItemID)
                .Add(colCategoryID)
                .Add(colUnitID)
                .Add(colLeadTime)
                .Add(colItemCode)
                .Add(colItemName)
                .Add(colItemNo)
                .Add(colItemNameNo)
                .Add(colUnitSign)
                .Add(colCategoryName)
                .Add(colItemFeature)
                .Add(colItemSpecification)
                .Add(colMaterialNote)
                .Add(colIntangibleItem)
                .Add(colDisconMaterial)
                .Add(colItemPhoto)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsMaterial)
        End Set
    End Property

#End Region

End Class
