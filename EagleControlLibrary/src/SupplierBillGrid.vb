Imports System.Data.SqlClient

''' <summary>
''' Read-only DataGrid of supplier bill lines (view vSupplierBill_MaterialReceive, one row per billed receipt line).
''' Find* and SortBy shape the query of the next LoadSupplierBill; ViewBy* narrow the rows already loaded at once.
''' </summary>
Public Class SupplierBillGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindKey = " BillID > 0 "
        osSortSupplierBill = " BillNo, BillID "
        vsFilterReceiveInstID = ""
        vsFilterPurchaseInstID = ""
        vsFilterBillInstID = ""
    End Sub

    '-----------------------------------------------------------------------------------------------------
    ' Method
    '-----------------------------------------------------------------------------------------------------
#Region "Method"

    ''' <summary>
    ''' NotLoadDataSet reads False only while the fill runs.
    ''' </summary>
    Public Sub LoadSupplierBill()
        _NotLoadDataSet = False
        sbrFillSupplierBillGrid()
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
    Private dvSupplierBill As New DataView
    Private dsSupplierBill As New DataSet
    Private sMaterialQuantityFormat As String = "n0"
    Private sCurrencyFormat As String = "n2"
    Private sDateFormat As String = ""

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
    ''' The same set every time; each load clears and refills its table dtSupplierBill_MaterialReceive.
    ''' </summary>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Return dsSupplierBill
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

    ''' <summary>
    ''' The format properties are copied into the columns when ShowColumn is set; set them first.
    ''' </summary>
    Public WriteOnly Property MaterialQuantityFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sMaterialQuantityFormat = "n0" Else sMaterialQuantityFormat = Value
        End Set
    End Property

    Public WriteOnly Property CurrencyFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sCurrencyFormat = "n2" Else sCurrencyFormat = Value
        End Set
    End Property

    Public WriteOnly Property DateFormat() As String
        Set(ByVal Value As String)
            If Value = "" Then sDateFormat = "" Else sDateFormat = Value
        End Set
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
    Public piBillID As Integer
    Public piReceiveID As Integer
    Public piReceiveInstID As Integer
    Public psBillNo As String
    Public psCompanyNameBranch As String
    Public psPurchaseNo As String
    Public psMaterialNameNo As String
    Public pcQuoteTax As Decimal
    Public pcQuoteGST As Decimal
    Public pmBillExtended As Decimal
    Public pmBillDiscountSum As Decimal
    Public ptBillNote As String

    Private htFindParameter As New Hashtable

    Private Sub sbrFillSupplierBillGrid()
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
            ' fsFindKey (BillID > 0) is never empty and comes first; every other term starts with AND.
            sSelectSQL = "SELECT * FROM vSupplierBill_MaterialReceive WHERE " & _
                fsFindKey & fsFindBillInstID & fsFindSupplierID & fsFindFieldID & fsFindORGANIZATION_ID & _
                fsFindBillPaymentDone & fsFindBill & fsFindBillDatePeriod & fsFindPaymentDatePeriod & _
                " ORDER BY " & osSortSupplierBill

            cmd = New SqlCommand(sSelectSQL, scn)
            For Each deParameter As DictionaryEntry In htFindParameter
                cmd.Parameters.AddWithValue(CStr(deParameter.Key), deParameter.Value)
            Next
            da = New SqlDataAdapter(cmd)

            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            dsSupplierBill.Clear()
            iRowCount = 0
            ' The table name must match the MappingName set in ShowColumn; forms read it by name too.
            da.Fill(dsSupplierBill, "dtSupplierBill_MaterialReceive")
            iRowCount = dsSupplierBill.Tables("dtSupplierBill_MaterialReceive").Rows.Count

            dvSupplierBill = New DataView(dsSupplierBill.Tables("dtSupplierBill_MaterialReceive"))
            dvSupplierBill.RowFilter = fcnRowFilter()
            dvSupplierBill.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvSupplierBill
            sbrNoFocusWhenEmpty(Me, dvSupplierBill)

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
        If iRowIndex >= 0 AndAlso iRowIndex < dvSupplierBill.Count Then
            Dim rv As DataRowView = dvSupplierBill(iRowIndex)
            If IsDBNull(rv("BillID")) Then piBillID = 0 Else piBillID = CInt(rv("BillID"))
            If IsDBNull(rv("ReceiveID")) Then piReceiveID = 0 Else piReceiveID = CInt(rv("ReceiveID"))
            If IsDBNull(rv("ReceiveInstID")) Then piReceiveInstID = 0 Else piReceiveInstID = CInt(rv("ReceiveInstID"))
            If IsDBNull(rv("BillNo")) Then psBillNo = "" Else psBillNo = CStr(rv("BillNo"))
            If IsDBNull(rv("CompanyNameBranch")) Then psCompanyNameBranch = "" Else psCompanyNameBranch = CStr(rv("CompanyNameBranch"))
            If IsDBNull(rv("PurchaseNo")) Then psPurchaseNo = "" Else psPurchaseNo = CStr(rv("PurchaseNo"))
            If IsDBNull(rv("MaterialNameNo")) Then psMaterialNameNo = "" Else psMaterialNameNo = CStr(rv("MaterialNameNo"))
            If IsDBNull(rv("QuoteTax")) Then pcQuoteTax = 0 Else pcQuoteTax = CDec(rv("QuoteTax"))
            If IsDBNull(rv("QuoteGST")) Then pcQuoteGST = 0 Else pcQuoteGST = CDec(rv("QuoteGST"))
            If IsDBNull(rv("BillExtended")) Then pmBillExtended = 0 Else pmBillExtended = CDec(rv("BillExtended"))
            If IsDBNull(rv("BillDiscountSum")) Then pmBillDiscountSum = 0 Else pmBillDiscountSum = CDec(rv("BillDiscountSum"))
            If IsDBNull(rv("BillNote")) Then ptBillNote = "" Else ptBillNote = CStr(rv("BillNote"))
        Else
            piBillID = 0
            piReceiveID = 0
            piReceiveInstID = 0
            psBillNo = ""
            psCompanyNameBranch = ""
            psPurchaseNo = ""
            psMaterialNameNo = ""
            pcQuoteTax = 0
            pcQuoteGST = 0
            pmBillExtended = 0
            pmBillDiscountSum = 0
            ptBillNote = ""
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
        No = 2
    End Enum

    Private fsFindKey, fsFindBillInstID, fsFindSupplierID, fsFindFieldID, fsFindORGANIZATION_ID As String
    Private fsFindBillPaymentDone, fsFindBill, fsFindBillDatePeriod, fsFindPaymentDatePeriod As String

    ''' <summary>
    ''' Integer ID terms: 0 drops the term, -2 keeps only ID 0, -3 IDs above 0, any other value (also
    ''' -1, sent when nothing is chosen) that exact ID.
    ''' </summary>
    Private Function fcnFindID(ByVal sColumn As String, ByVal iValue As Integer) As String
        htFindParameter.Remove("@" & sColumn)
        Select Case iValue
            Case 0
                Return ""
            Case -2
                Return " AND " & sColumn & " = 0 "
            Case -3
                Return " AND " & sColumn & " > 0 "
            Case Else
                htFindParameter("@" & sColumn) = iValue
                Return " AND " & sColumn & " = @" & sColumn & " "
        End Select
    End Function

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

    Public WriteOnly Property FindByBillInstID() As Integer
        Set(ByVal Value As Integer)
            fsFindBillInstID = fcnFindID("BillInstID", Value)
        End Set
    End Property

    Public WriteOnly Property FindBySupplierID() As Integer
        Set(ByVal Value As Integer)
            fsFindSupplierID = fcnFindID("SupplierID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByFieldID() As Integer
        Set(ByVal Value As Integer)
            fsFindFieldID = fcnFindID("FieldID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByORGANIZATION_ID() As Short
        Set(ByVal Value As Short)
            fsFindORGANIZATION_ID = fcnFindShortID("OrganizationID", Value)
        End Set
    End Property

    Public WriteOnly Property FindByBillPaymentDone() As eBoolean
        Set(ByVal Value As eBoolean)
            fsFindBillPaymentDone = fcnFindBoolean("BillPaymentDone", Value)
        End Set
    End Property

    Private yFromBillDate As Date = #1/1/1920#
    Private yTillBillDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (BillDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromBillDate() As Date
        Set(ByVal Value As Date)
            yFromBillDate = Value.Date
            sbrPeriodBillDate()
        End Set
    End Property

    Public WriteOnly Property FindTillBillDate() As Date
        Set(ByVal Value As Date)
            yTillBillDate = Value.Date
            sbrPeriodBillDate()
        End Set
    End Property

    Private Sub sbrPeriodBillDate()
        fsFindBillDatePeriod = " AND BillDate >= @BillDateFrom AND BillDate < @BillDateTillNext "
        htFindParameter("@BillDateFrom") = yFromBillDate
        htFindParameter("@BillDateTillNext") = yTillBillDate.AddDays(1)
    End Sub

    Private yFromPaymentDate As Date = #1/1/1920#
    Private yTillPaymentDate As Date = #12/31/2078#

    ''' <summary>
    ''' From and Till make one term (PaymentDate from the first day to the end of the last); an unset bound
    ''' stays open (1/1/1920, 12/31/2078).
    ''' </summary>
    Public WriteOnly Property FindFromPaymentDate() As Date
        Set(ByVal Value As Date)
            yFromPaymentDate = Value.Date
            sbrPeriodPaymentDate()
        End Set
    End Property

    Public WriteOnly Property FindTillPaymentDate() As Date
        Set(ByVal Value As Date)
            yTillPaymentDate = Value.Date
            sbrPeriodPaymentDate()
        End Set
    End Property

    Private Sub sbrPeriodPaymentDate()
        fsFindPaymentDatePeriod = " AND PaymentDate >= @PaymentDateFrom AND PaymentDate < @PaymentDateTillNext "
        htFindParameter("@PaymentDateFrom") = yFromPaymentDate
        htFindParameter("@PaymentDateTillNext") = yTillPaymentDate.AddDays(1)
    End Sub

    ''' <summary>
    ''' Yes keeps the bills (no DebitNo), No the discrepancy debit notes; None both.
    ''' </summary>
    Public WriteOnly Property FindByBill() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.Yes
                    fsFindBill = " AND DebitNo = '' "
                Case eBoolean.No
                    fsFindBill = " AND DebitNo <> '' "
                Case Else
                    fsFindBill = ""
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' View (RowFilter of the rows loaded)
    '-----------------------------------------------------------------------------------------------------
#Region "View"

    Private vsFilterReceiveInstID, vsFilterPurchaseInstID, vsFilterBillInstID As String

    Private Function fcnRowFilter() As String
        Return "BillID > 0" & vsFilterReceiveInstID & vsFilterPurchaseInstID & vsFilterBillInstID
    End Function

    Private Sub sbrViewSupplierBill()
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        dvSupplierBill.RowFilter = fcnRowFilter()
        dvSupplierBill.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        DataSource = dvSupplierBill
        sbrNoFocusWhenEmpty(Me, dvSupplierBill)
    End Sub

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByReceiveInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterReceiveInstID = " AND ReceiveInstID = " & Value.ToString Else vsFilterReceiveInstID = ""
            sbrViewSupplierBill()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByPurchaseInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterPurchaseInstID = " AND PurchaseInstID = " & Value.ToString Else vsFilterPurchaseInstID = ""
            sbrViewSupplierBill()
        End Set
    End Property

    ''' <summary>
    ''' 0 or less shows every row.
    ''' </summary>
    Public WriteOnly Property ViewByBillInstID() As Integer
        Set(ByVal Value As Integer)
            If Value > 0 Then vsFilterBillInstID = " AND BillInstID = " & Value.ToString Else vsFilterBillInstID = ""
            sbrViewSupplierBill()
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' ソート順
    '-----------------------------------------------------------------------------------------------------
#Region "Sort"

    Public Enum eSortOrder As Integer
        BILL_NO = 0
        ByDate = 1
    End Enum

    Private osSortSupplierBill As String
    Private _SortBy As eSortOrder

    ''' <summary>
    ''' Only changes the ORDER BY of the next LoadSupplierBill.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.BILL_NO
                    osSortSupplierBill = " BillNo, BillID "
                Case eSortOrder.ByDate
                    osSortSupplierBill = " BillDate, BillNo, BillID "
            End Select
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Grid style
    '-----------------------------------------------------------------------------------------------------
#Region "Grid Style"

    ''' <summary>
    ''' NORMAL: the lines of one bill (supplier bill editor). AllExcludeID: the bill query list.
    ''' </summary>
    Public Enum eGridStyle As Integer
        NORMAL = 0
        AllExcludeID = 1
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
            ts.MappingName = "dtSupplierBill_MaterialReceive"
            ts.AlternatingBackColor = Color.WhiteSmoke

            Dim colBillNo As DataGridTextBoxColumn = fcnColumn("BillNo", "Bill No", "")
            Dim colBillDate As DataGridTextBoxColumn = fcnColumn("BillDate", "Bill Date", sDateFormat)
            Dim colCompanyNameBranch As DataGridTextBoxColumn = fcnColumn("CompanyNameBranch", "Supplier", "")
            Dim colPurchaseNo As DataGridTextBoxColumn = fcnColumn("PurchaseNo", "PO No", "")
            Dim colReceiveNo As DataGridTextBoxColumn = fcnColumn("ReceiveNo", "DO No", "")
            Dim colMaterialNameNo As DataGridTextBoxColumn = fcnColumn("MaterialNameNo", "Material", "")
            Dim colReceiveQuantity As DataGridTextBoxColumn = fcnColumn("ReceiveQuantity", "Qty", sMaterialQuantityFormat)
            colReceiveQuantity.Alignment = HorizontalAlignment.Right
            Dim colUnitSign As DataGridTextBoxColumn = fcnColumn("UnitSign", "Unit", "")
            Dim colQuoteTax As DataGridTextBoxColumn = fcnColumn("QuoteTax", "Duty", "p0")
            colQuoteTax.Alignment = HorizontalAlignment.Right
            Dim colQuoteGST As DataGridTextBoxColumn = fcnColumn("QuoteGST", "VAT", "p0")
            colQuoteGST.Alignment = HorizontalAlignment.Right
            Dim colBillExtended As DataGridTextBoxColumn = fcnColumn("BillExtended", "Extended", sCurrencyFormat)
            colBillExtended.Alignment = HorizontalAlignment.Right
            Dim colBillDiscountSum As DataGridTextBoxColumn = fcnColumn("BillDiscountSum", "Gross", sCurrencyFormat)
            colBillDiscountSum.Alignment = HorizontalAlignment.Right
            Dim colPaymentDate As DataGridTextBoxColumn = fcnColumn("PaymentDate", "Pay Date", sDateFormat)
            Dim colBillNote As DataGridTextBoxColumn = fcnColumn("BillNote", "Note", "")
            Dim colBillPaymentDone As New DataGridBoolColumn
            colBillPaymentDone.MappingName = "BillPaymentDone" : colBillPaymentDone.HeaderText = "Paid" : colBillPaymentDone.Width = 0

            Dim iW As Integer = Width - iRowHeaderWidth
            Select Case Value
                Case eGridStyle.NORMAL
                    colPurchaseNo.Width = 70
                    colReceiveNo.Width = 70
                    colMaterialNameNo.Width = CInt((iW - 140) * 0.45)
                    colReceiveQuantity.Width = CInt((iW - 140) * 0.2)
                    colUnitSign.Width = CInt((iW - 140) * 0.1)
                    colBillExtended.Width = CInt((iW - 140) * 0.25)
                Case eGridStyle.AllExcludeID
                    colBillNo.Width = 70
                    colBillDate.Width = 70
                    colCompanyNameBranch.Width = CInt((iW - 140) * 0.3)
                    colMaterialNameNo.Width = CInt((iW - 140) * 0.3)
                    colReceiveQuantity.Width = CInt((iW - 140) * 0.15)
                    colBillDiscountSum.Width = CInt((iW - 140) * 0.25)
            End Select
            ts.GridColumnStyles.AddRange(New DataGridColumnStyle() { _
                colBillNo, colBillDate, colCompanyNameBranch, colPurchaseNo, colReceiveNo, colMaterialNameNo, _
                colReceiveQuantity, colUnitSign, colQuoteTax, colQuoteGST, colBillExtended, colBillDiscountSum, _
                colPaymentDate, colBillNote, colBillPaymentDone})
            TableStyles.Add(ts)
        End Set
    End Property

#End Region

End Class
