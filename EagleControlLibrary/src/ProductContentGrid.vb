Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the bill of material: how much of each material one unit of a product
''' takes (view vProduct_Content_Material). The Find properties take effect at the next
''' LoadProductContent.
''' </summary>
Public Class ProductContentGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindProductContentID = " ProductContentID > 0 "
        osSortProductContent = " ProductContentID "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadProductContent()
        _NotLoadDataSet = False
        sbrFillProductContentGrid()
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
    Private dvProductContent As New DataView
    Private dsProductContent As New DataSet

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
    ''' The same set every time; each LoadProductContent clears and refills its table dtProduct_Content_Material.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsProductContent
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

    Private sMaterialQuantityFormat As String = "n0"

    Public WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            ' Empty or Nothing falls back to "n0".
            If Value = "" Then
                sMaterialQuantityFormat = "n0"
            Else
                sMaterialQuantityFormat = Value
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
    Public piProductContentID, piProductID, piMaterialID, piProductItemID, piMaterialItemID As Integer
    Public psProductNameNo, psMaterialNameNo, psMatUnitSign, psPrdUnitSign, ptProductFeature, ptProductSpecification As String
    Public ptMaterialFeature, ptMaterialSpecification As String
    Public pdMaterialVolume As Decimal

    Private htFindParameter As New Hashtable

    ' Show the product contents in the grid
    Private Sub sbrFillProductContentGrid()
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
            ' fsFindProductContentID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "ProductContentID, ProductID, MaterialID, ProductItemID, MaterialItemID, " & _
                "ProductNameNo, MaterialNameNo, MaterialVolume, MatUnitSign, PrdUnitSign, " & _
                "ProductFeature, ProductSpecification, MaterialFeature, MaterialSpecification " & _
                "FROM vProduct_Content_Material WHERE " & _
                fsFindProductContentID & fsFindProductID & fsFindMaterialID & fsFindItemOrgID & _
                " ORDER BY " & osSortProductContent

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsProductContent.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsProductContent, "dtProduct_Content_Material")
            iRowCount = dsProductContent.Tables("dtProduct_Content_Material").Rows.Count

            dvProductContent = New DataView(dsProductContent.Tables("dtProduct_Content_Material"))
            dvProductContent.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvProductContent
            sbrNoFocusWhenEmpty(Me, dvProductContent)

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
            piProductContentID = CInt(Item(iRowIndex, 0))
            piProductID = CInt(Item(iRowIndex, 1))
            piMaterialID = CInt(Item(iRowIndex, 2))
            piProductItemID = CInt(Item(iRowIndex, 3))
            piMaterialItemID = CInt(Item(iRowIndex, 4))
            psProductNameNo = CStr(Item(iRowIndex, 5))
            psMaterialNameNo = CStr(Item(iRowIndex, 6))
            pdMaterialVolume = CDec(Item(iRowIndex, 7))
            psMatUnitSign = CStr(Item(iRowIndex, 8))
            psPrdUnitSign = CStr(Item(iRowIndex, 9))
            ptProductFeature = CStr(Item(iRowIndex, 10))
            ptProductSpecification = CStr(Item(iRowIndex, 11))
            ptMaterialFeature = CStr(Item(iRowIndex, 12))
            ptMaterialSpecification = CStr(Item(iRowIndex, 13))
        Else
            piProductContentID = 0
            piProductID = 0
            piMaterialID = 0
            piProductItemID = 0
            piMaterialItemID = 0
            psProductNameNo = ""
            psMaterialNameNo = ""
            pdMaterialVolume = 0
            psMatUnitSign = ""
            psPrdUnitSign = ""
            ptProductFeature = ""
            ptProductSpecification = ""
            ptMaterialFeature = ""
            ptMaterialSpecification = ""
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindProductContentID, fsFindProductID, fsFindMaterialID, fsFindItemOrgID As String

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByProductContentID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductContentID = " ProductContentID > 0 "
                    htFindParameter.Remove("@ProductContentID")
                Case -2
                    fsFindProductContentID = " ProductContentID = 0 "
                    htFindParameter.Remove("@ProductContentID")
                Case -3
                    fsFindProductContentID = " ProductContentID >= 0 "
                    htFindParameter.Remove("@ProductContentID")
                Case Else
                    fsFindProductContentID = " ProductContentID = @ProductContentID "
                    htFindParameter("@ProductContentID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByProductID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindProductID = " AND ProductID > 0 "
                    htFindParameter.Remove("@ProductID")
                Case -2
                    fsFindProductID = " AND ProductID = 0 "
                    htFindParameter.Remove("@ProductID")
                Case -3
                    fsFindProductID = " AND ProductID >= 0 "
                    htFindParameter.Remove("@ProductID")
                Case Else
                    fsFindProductID = " AND ProductID = @ProductID "
                    htFindParameter("@ProductID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. 0 keeps IDs above 0, -2 only ID 0, -3 IDs from 0 up; any other
    ''' value matches that ID.
    ''' </summary>
    Public WriteOnly Property FindByMaterialID() As Integer
        Set(ByVal Value As Integer)
            Select Case Value
                Case 0
                    fsFindMaterialID = " AND MaterialID > 0 "
                    htFindParameter.Remove("@MaterialID")
                Case -2
                    fsFindMaterialID = " AND MaterialID = 0 "
                    htFindParameter.Remove("@MaterialID")
                Case -3
                    fsFindMaterialID = " AND MaterialID >= 0 "
                    htFindParameter.Remove("@MaterialID")
                Case Else
                    fsFindMaterialID = " AND MaterialID = @MaterialID "
                    htFindParameter("@MaterialID") = Value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Takes effect at the next load. -2 drops the condition, -3 keeps organizations above 0, any other
    ''' value matches that organization.
    ''' </summary>
    Public WriteOnly Property FindByItemOrgID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case -2
                    fsFindItemOrgID = ""
                    htFindParameter.Remove("@ItemOrgID")
                Case -3
                    fsFindItemOrgID = " AND ItemOrgID >0 "
                    htFindParameter.Remove("@ItemOrgID")
                Case Else
                    fsFindItemOrgID = " AND ItemOrgID = @ItemOrgID "
                    htFindParameter("@ItemOrgID") = Value
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        UnSort = 0
        None = 0
    End Enum

    Private osSortProductContent As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadProductContent.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.UnSort
                    osSortProductContent = " ProductContentID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        Product = 0
        Standard = 0
        Material = 1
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

            Dim tsProductContent As New DataGridTableStyle
            With tsProductContent
                .MappingName = "dtProduct_Content_Material"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colProductContentID As New DataGridTextBoxColumn
            With colProductContentID
                .MappingName = "ProductContentID" : .HeaderText = "PCID" : .Width = 0
            End With
            Dim colProductID As New DataGridTextBoxColumn
            With colProductID
                .MappingName = "ProductID" : .HeaderText = "PrdID" : .Width = 0
            End With
            Dim colMaterialID As New DataGridTextBoxColumn
            With colMaterialID
                .MappingName = "MaterialID" : .HeaderText = "MatID" : .Width = 0
            End With
            Dim colProductItemID As New DataGridTextBoxColumn
            With colProductItemID
                .MappingName = "ProductItemID" : .HeaderText = "PItmID" : .Width = 0
            End With
            Dim colMaterialItemID As New DataGridTextBoxColumn
            With colMaterialItemID
                .MappingName = "MaterialItemID" : .HeaderText = "MItmID" : .Width = 0
            End With
            Dim colProductNameNo As New DataGridTextBoxColumn
            With colProductNameNo
                .MappingName = "ProductNameNo" : .HeaderText = "Product" : .Width = 0
            End With
            Dim colMaterialNameNo As New DataGridTextBoxColumn
            With colMaterialNameNo
                .MappingName = "MaterialNameNo" : .HeaderText = "Material" : .Width = 0
            End With
            Dim colMaterialVolume As New DataGridTextBoxColumn
            With colMaterialVolume
                .MappingName = "MaterialVolume" : .HeaderText = "Quantity" : .Width = 0 : .Format = sMaterialQuantityFormat
            End With
            Dim colMatUnitSign As New DataGridTextBoxColumn
            With colMatUnitSign
                .MappingName = "MatUnitSign" : .HeaderText = "Unit" : .Width = 0
            End With
            Dim colPrdUnitSign As New DataGridTextBoxColumn
            With colPrdUnitSign
                .MappingName = "PrdUnitSign" : .HeaderText = "Product Unit" : .Width = 0
            End With
            Dim colProductFeature As New DataGridTextBoxColumn
            With colProductFeature
                .MappingName = "ProductFeature" : .HeaderText = "Product Feature" : .Width = 0
            End With
            Dim colProductSpecification As New DataGridTextBoxColumn
            With colProductSpecification
                .MappingName = "ProductSpecification" : .HeaderText = "Product Specification" : .Width = 0
            End With
            Dim colMaterialFeature As New DataGridTextBoxColumn
            With colMaterialFeature
                .MappingName = "MaterialFeature" : .HeaderText = "Material Feature" : .Width = 0
            End With
            Dim colMaterialSpecification As New DataGridTextBoxColumn
            With colMaterialSpecification
                .MappingName = "MaterialSpecification" : .HeaderText = "Material Specification" : .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsProductContent.GridColumnStyles
                Select Case Value
                    Case eGridStyle.Product
                        colMaterialNameNo.Width = CInt((Width - iRowHeaderWidth - 0) * 0.6)
                        colMaterialVolume.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                        colMatUnitSign.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                    Case eGridStyle.Material
                        colProductNameNo.Width = CInt((Width - iRowHeaderWidth - 0) * 0.6)
                        colMaterialVolume.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                        colMatUnitSign.Width = CInt((Width - iRowHeaderWidth - 0) * 0.2)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colProductContentID)
                .Add(colProductID)
                .Add(colMaterialID)
                .Add(colProductItemID)
                .Add(colMaterialItemID)
                .Add(colProductNameNo)
                .Add(colMaterialNameNo)
                .Add(colMaterialVolume)
                .Add(colMatUnitSign)
                .Add(colPrdUnitSign)
                .Add(colProductFeature)
                .Add(colProductSpecification)
                .Add(colMaterialFeature)
                .Add(colMaterialSpecification)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsProductContent)
        End Set
    End Property

#End Region

End Class
