Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid listing the payment modes of an organization (table Payment; organization 0
''' holds the standard ones). The Find properties take effect at the next LoadPayment.
''' </summary>
Public Class PaymentGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize
        fsFindPaymentID = " PaymentID > 0 "
        osSortPayment = " PaymentMode "
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs, so the grid's own events raised by the
    ''' rebinding can tell that a load is in progress.
    ''' </summary>
    Public Sub LoadPayment()
        _NotLoadDataSet = False
        sbrFillPaymentGrid()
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
    Private dvPayment As New DataView
    Private dsPayment As New DataSet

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

    Private sCurrencyFormat As String = "n2"

    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            ' Empty or Nothing falls back to "n2".
            If Value = "" Then
                sCurrencyFormat = "n2"
            Else
                sCurrencyFormat = Value
            End If
        End Set
    End Property

    Private sPercentFormat As String = "p0"

    Public WriteOnly Property PercentFormat() As String
        Set(ByVal Value As String)
            ' Empty or Nothing falls back to "p0".
            If Value = "" Then
                sPercentFormat = "p0"
            Else
                sPercentFormat = Value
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
    Public piPaymentID, piPaymentTerm As Short
    Public psPaymentMode, ptPaymentNote As String
    Public pmPaymentFee, pcPaymentCharge As Decimal

    Private htFindParameter As New Hashtable

    ' Show the payment modes in the grid
    Private Sub sbrFillPaymentGrid()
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
            ' fsFindPaymentID is never empty and comes first; every other term starts with AND.
            ' Terms never set are Nothing, which adds nothing.
            sSelectSQL = "SELECT " & _
                "PaymentID, PaymentMode, PaymentTerm, PaymentFee, PaymentCharge, PaymentNote " & _
                "FROM Payment WHERE " & _
                fsFindPaymentID & fsFindORGANIZATION_ID & _
                " ORDER BY " & osSortPayment

            cmd = New SqlCommand(sSelectSQL, scn)
            ' The Find values go in as parameters; each term names its own.
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            ' Fill adds to the rows already there, so the previous load's rows go first.
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsPayment.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn.
            da.Fill(dsPayment, "dtPayment")
            iRowCount = dsPayment.Tables("dtPayment").Rows.Count

            dvPayment = New DataView(dsPayment.Tables("dtPayment"))
            dvPayment.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvPayment
            sbrNoFocusWhenEmpty(Me, dvPayment)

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
            piPaymentID = CShort(Item(iRowIndex, 0))
            psPaymentMode = CStr(Item(iRowIndex, 1))
            piPaymentTerm = CShort(Item(iRowIndex, 2))
            pmPaymentFee = CDec(Item(iRowIndex, 3))
            pcPaymentCharge = CDec(Item(iRowIndex, 4))
            ptPaymentNote = CStr(Item(iRowIndex, 5))
        Else
            piPaymentID = 0
            psPaymentMode = ""
            piPaymentTerm = 0
            pmPaymentFee = 0
            pcPaymentCharge = 0
            ptPaymentNote = ""
        End If
    End Sub

#End Region    ' Subroutine

    '-----------------------------------------------------------------------------------------------------
    ' WHERE条件
    '-----------------------------------------------------------------------------------------------------
#Region "WHERE Condition"

    Private fsFindPaymentID, fsFindORGANIZATION_ID As String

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

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        PaymentMode = 0
    End Enum

    Private osSortPayment As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadPayment.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.PaymentMode
                    osSortPayment = " PaymentMode "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    Public Enum eGridStyle As Integer
        PaymentMode = 0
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

            Dim tsPayment As New DataGridTableStyle
            With tsPayment
                .MappingName = "dtPayment"
                .AlternatingBackColor = Color.WhiteSmoke
            End With

            Dim colPaymentID As New DataGridTextBoxColumn
            With colPaymentID
                .MappingName = "PaymentID" : .HeaderText = "PayID" : .Width = 0
            End With
            Dim colPaymentMode As New DataGridTextBoxColumn
            With colPaymentMode
                .MappingName = "PaymentMode" : .HeaderText = "Payment Mode" : .Width = 0
            End With
            Dim colPaymentTerm As New DataGridTextBoxColumn
            With colPaymentTerm
                .MappingName = "PaymentTerm" : .HeaderText = "Term" : .Width = 0
            End With
            Dim colPaymentFee As New DataGridTextBoxColumn
            With colPaymentFee
                .MappingName = "PaymentFee" : .HeaderText = "Fee" : .Width = 0 : .Format = sCurrencyFormat
            End With
            Dim colPaymentCharge As New DataGridTextBoxColumn
            With colPaymentCharge
                .MappingName = "PaymentCharge" : .HeaderText = "Charge" : .Width = 0 : .Format = sPercentFormat
            End With
            Dim colPaymentNote As New DataGridTextBoxColumn
            With colPaymentNote
                .MappingName = "PaymentNote" : .HeaderText = "Note" : .Width = 0
            End With

            'テーブルスタイルにカラムを追加
            With tsPayment.GridColumnStyles
                Select Case Value
                    Case eGridStyle.PaymentMode
                        colPaymentMode.Width = CInt((Width - iRowHeaderWidth - 0) * 0.3)
                        colPaymentTerm.Width = CInt((Width - iRowHeaderWidth - 0) * 0.1)
                        colPaymentFee.Width = CInt((Width - iRowHeaderWidth - 0) * 0.15)
                        colPaymentCharge.Width = CInt((Width - iRowHeaderWidth - 0) * 0.15)
                        colPaymentNote.Width = CInt((Width - iRowHeaderWidth - 0) * 0.3)
                End Select
                ' This order is the index order sbrTransferToVariable reads.
                .Add(colPaymentID)
                .Add(colPaymentMode)
                .Add(colPaymentTerm)
                .Add(colPaymentFee)
                .Add(colPaymentCharge)
                .Add(colPaymentNote)
            End With

            'テーブルスタイルをデータグリッドに追加
            TableStyles.Add(tsPayment)
        End Set
    End Property

#End Region

End Class
