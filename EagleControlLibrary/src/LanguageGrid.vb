' Lists rows of the Language table in this data grid and copies the selected row into public
' string fields. FindByUserChange and SortBy set the optional WHERE clause and the ORDER BY of the
' query that LoadLanguage runs into a table named dtLanguage. The ViewBy properties then narrow
' the loaded rows through the DataView's RowFilter, without a new query. ShowColumn's table style
' maps to that table name and sizes its columns from the control's width at the moment it is set.
' The order in which it adds columns is the index order that TransferToVariable reads.
Imports System.Data.SqlClient
Public Class LanguageGrid

#Region "  Enumeration  "
    Public Enum eDesign
        No
        Yes
    End Enum
    Public Enum eBoolean
        None
        Yes
        No
    End Enum
    Public Enum eSortOrder
        ControlName
        ControlName_DESC
        ControlType
        ControlType_DESC
        ClassName
        ClassName_DESC
        English
        English_DESC
    End Enum
    Public Enum eGridStyle
        FullList_Auto
    End Enum
#End Region

#Region "  Defines  "
    ''' <summary>
    ''' Rows fetched by the last load. ViewBy filters do not change it, and a failed load leaves it
    ''' at 0.
    ''' </summary>
    Private iRowCount As Integer
    Private iRowIndex As Integer
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' False only while LoadLanguage's fill runs; True before the first load and after each one.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    Private sEagleControlString As String
    ''' <summary>
    ''' Replaced on every fill. The ViewBy properties filter whichever view is current.
    ''' </summary>
    Private dvLanguage As New System.Data.DataView
    ''' <summary>
    ''' Kept for the life of the control and refilled in place, so the DataSet property returns the
    ''' same object across loads.
    ''' </summary>
    Private dsLanguage As New System.Data.DataSet
    ''' <summary>
    ''' Pixels subtracted from the control width in ShowColumn before the remainder is shared among
    ''' the columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57
#End Region

#Region "  Data  "
    Public psControlName As String
    Public psControlType As String
    Public psClassName As String
    Public psEnglish As String
    Public psSimplified As String
    Public psTraditional As String
    Public psUserLanguage As String
#End Region

#Region "  Filter & Sort Input  "
    ''' <summary>
    ''' The WHERE clause, keyword included, or empty. It is read only by the next load and starts as
    ''' Nothing, which adds no text to the query.
    ''' </summary>
    Private fsFindUserChange As String
    ''' <summary>
    ''' The class-name piece is always a full condition and the other pieces start with AND or are
    ''' empty, so RowFilter joins them in this order.
    ''' </summary>
    Private vsFilterClassName As String
    Private vsFilterControlType As String
    Private vsFilterControlName As String
    Private vsFilterEnglish As String
    Private osSortLanguage As String
#End Region

#Region "  Form Control : DataGrid  "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        osSortLanguage = " ControlName "
        ' By default the view shows only rows whose ClassName is not empty. This gives the AND
        ' pieces a base condition to follow.
        vsFilterClassName = " ClassName <> '' "
    End Sub
#End Region

#Region "Public Method"
    ''' <summary>
    ''' Set FindByUserChange, SortBy and the connection properties before calling; they are read
    ''' only here.
    ''' </summary>
    Public Sub LoadLanguage()
        _NotLoadDataSet = False
        Call sbrFillLanguageGrid()
        _NotLoadDataSet = True
    End Sub
    ''' <summary>
    ''' Nothing in this class refreshes the public fields when the current row changes, so callers
    ''' invoke this to copy the row.
    ''' </summary>
    Public Sub TransferToVariable()
        Call sbrTransferToVariable()
    End Sub
#End Region

#Region " Public Property"
    Public ReadOnly Property RowCount() As Integer
        Get
            Return iRowCount
        End Get
    End Property
    Public ReadOnly Property RowIndex() As Integer
        Get
            Return iRowIndex
        End Get
    End Property
    Public ReadOnly Property DataSet() As System.Data.DataSet
        Get
            Return dsLanguage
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
    Public WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property
#End Region

#Region " Subroutine "
    Private Sub sbrFillLanguageGrid()
        Dim vComm As SqlCommand
        Dim vConn As SqlConnection
        Dim vAdapter As SqlDataAdapter
        Dim vFill As String
        Dim vException As Exception
        ' With no user ID the connection uses Windows integrated login. Otherwise a SQL login is
        ' built, with both the user ID and the password passed through 取連線字串值 first.
        If _UserID = "" Then
            sEagleControlString = "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sEagleControlString = "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
        End If
        Try
            ' The connection is created inside the Try, so a connection string that the
            ' SqlConnection constructor rejects is reported in the message box instead of escaping
            ' the method.
            vConn = New SqlConnection(sEagleControlString)
            vComm = New SqlCommand
            ' For example, FindByUserChange Yes and SortBy English_DESC give SELECT * FROM
            ' Language  WHERE UserLanguage <>''  ORDER BY  English DESC. If FindByUserChange was
            ' never set, there is no WHERE part.
            vFill = "SELECT * FROM Language " & fsFindUserChange & " ORDER BY " & osSortLanguage
            vAdapter = New SqlDataAdapter(vFill, vConn)
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clearing keeps the dtLanguage table and its columns, so the fill reloads that table
            ' instead of adding rows to the old ones.
            dsLanguage.Clear()
            iRowCount = 0
            vAdapter.Fill(dsLanguage, "dtLanguage")
            iRowCount = dsLanguage.Tables("dtLanguage").Rows.Count
            ' A fresh view carries no RowFilter, so earlier ViewBy filters no longer apply until a
            ' ViewBy property is set again.
            dvLanguage = New System.Data.DataView(dsLanguage.Tables("dtLanguage"))
            dvLanguage.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvLanguage
            sbrNoFocusWhenEmpty(Me, dvLanguage)
        Catch vException
            ' Errors are shown to the user and not rethrown. RowCount stays 0 after a failed fill.
            MsgBox(vException.Message)
        Finally
            ' vConn is still Nothing if its constructor threw, which is why it is checked before
            ' Close.
            If Not vConn Is Nothing Then vConn.Close()
        End Try
    End Sub
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when the grid has no current row, which leads to the reset branch.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            If Not IsDBNull(Item(iRowIndex, 0)) Then
                With _ShowColumn
                    ' Index order follows ShowColumn: 0 ControlName, 1 ControlType, 2 ClassName, 3
                    ' English, 4 Simplified, 5 Traditional, 6 UserLanguage. Only column 0 is
                    ' checked for DBNull, so a DBNull in any other column makes its String cast
                    ' fail.
                    psControlName = CType(Item(iRowIndex, 0), String)
                    psControlType = CType(Item(iRowIndex, 1), String)
                    psClassName = CType(Item(iRowIndex, 2), String)
                    psEnglish = CType(Item(iRowIndex, 3), String)
                    psSimplified = CType(Item(iRowIndex, 4), String)
                    psTraditional = CType(Item(iRowIndex, 5), String)
                    psUserLanguage = CType(Item(iRowIndex, 6), String)
                End With
            Else
                ' This reset also sets the grid caption to Language:, which the loaded-row branch
                ' never changes.
                psControlName = ""
                psControlType = ""
                psClassName = ""
                psEnglish = ""
                psSimplified = ""
                psTraditional = ""
                psUserLanguage = ""
                CaptionText = "Language:"
            End If
        Else
            psControlName = ""
            psControlType = ""
            psClassName = ""
            psEnglish = ""
            psSimplified = ""
            psTraditional = ""
            psUserLanguage = ""
            CaptionText = "Language:"
        End If
    End Sub
    Private Sub sbrViewLanguage()
        ' Works only on rows already loaded; FindByUserChange and SortBy wait for the next
        ' LoadLanguage.
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' For example, setting ViewByClassName and then ViewByControlType Button gives  ClassName
        ' LIKE '<text>%'  AND ControlType = 'Button' , where <text> is what fcnLikeText returns.
        dvLanguage.RowFilter = vsFilterClassName & vsFilterControlType & vsFilterControlName & vsFilterEnglish
        dvLanguage.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvLanguage
        sbrNoFocusWhenEmpty(Me, dvLanguage)
    End Sub
#End Region

#Region " Property Filter"
    ''' <summary>
    ''' None, or any value not listed, removes the WHERE clause. In SQL a NULL UserLanguage matches
    ''' neither = '' nor &lt;&gt; '', so such rows are loaded only with None.
    ''' </summary>
    Public WriteOnly Property FindByUserChange() As eBoolean
        Set(ByVal Value As eBoolean)
            Select Case Value
                Case eBoolean.No
                    fsFindUserChange = " WHERE UserLanguage ='' "
                Case eBoolean.Yes
                    fsFindUserChange = " WHERE UserLanguage <>'' "
                Case Else
                    fsFindUserChange = ""
            End Select
        End Set
    End Property
    ''' <summary>
    ''' A starts-with match. An empty value restores the default non-empty class-name condition
    ''' instead of removing the condition, so a base clause always stays in front of the AND pieces.
    ''' </summary>
    Public WriteOnly Property ViewByClassName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterClassName = " ClassName LIKE '" & fcnLikeText(Value) & "%' "
            Else
                vsFilterClassName = " ClassName <> '' "
            End If
            Call sbrViewLanguage()
        End Set
    End Property
    Public WriteOnly Property ViewByControlType() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' An exact match. Single quotes are doubled, so a value such as a'b becomes 'a''b'
                ' inside the filter.
                vsFilterControlType = " AND ControlType = '" & Value.Replace("'", "''") & "' "
            Else
                vsFilterControlType = ""
            End If
            Call sbrViewLanguage()
        End Set
    End Property
    Public WriteOnly Property ViewByControlName() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                ' A contains match, unlike the starts-with match of ViewByClassName.
                vsFilterControlName = " AND ControlName LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterControlName = ""
            End If
            Call sbrViewLanguage()
        End Set
    End Property
    Public WriteOnly Property ViewByEnglish() As String
        Set(ByVal Value As String)
            If Value <> "" Then
                vsFilterEnglish = " AND English LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterEnglish = ""
            End If
            Call sbrViewLanguage()
        End Set
    End Property
#End Region

#Region " Property Sort"
    Private _SortBy As eSortOrder
    ''' <summary>
    ''' Stores the ORDER BY text only; the grid order changes at the next LoadLanguage.
    ''' </summary>
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.ControlName
                    osSortLanguage = " ControlName "
                Case eSortOrder.ControlName_DESC
                    osSortLanguage = " ControlName DESC "
                Case eSortOrder.ControlType
                    osSortLanguage = " ControlType "
                Case eSortOrder.ControlType_DESC
                    osSortLanguage = " ControlType DESC "
                Case eSortOrder.ClassName
                    osSortLanguage = " ClassName "
                Case eSortOrder.ClassName_DESC
                    osSortLanguage = " ClassName DESC "
                Case eSortOrder.English
                    osSortLanguage = " English "
                Case eSortOrder.English_DESC
                    osSortLanguage = " English DESC "
                ' A value outside the enumeration keeps the previous ORDER BY text.
                Case Else
            End Select
        End Set
    End Property
#End Region

#Region " Property Display "
    Private GridStyle As String
    Private csColumn As String
    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' Rebuilds the one table style on each set. The MappingName dtLanguage must equal the table
    ''' name the fill uses, or the style does not apply.
    ''' </summary>
    Public Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get
        Set(ByVal Value As eGridStyle)
            _ShowColumn = Value
            With CType(Me, DataGrid)
                .TableStyles.Clear()
                Dim tsFull As New DataGridTableStyle
                With tsFull
                    .MappingName = "dtLanguage"
                    .AlternatingBackColor = Color.WhiteSmoke
                End With

                Dim tsFullControlName As New DataGridTextBoxColumn
                With tsFullControlName
                    .MappingName = "ControlName"
                    .HeaderText = "Control Name"
                    .Width = 0
                End With
                Dim tsFullControlType As New DataGridTextBoxColumn
                With tsFullControlType
                    .MappingName = "ControlType"
                    .HeaderText = "Control Type"
                    .Width = 0
                End With
                Dim tsFullClassName As New DataGridTextBoxColumn
                With tsFullClassName
                    .MappingName = "ClassName"
                    .HeaderText = "Class Name"
                    .Width = 0
                End With

                Dim tsFullEnglish As New DataGridTextBoxColumn
                With tsFullEnglish
                    .MappingName = "English"
                    .HeaderText = "English"
                    .Width = 0
                End With
                Dim tsFullSimplified As New DataGridTextBoxColumn
                With tsFullSimplified
                    .MappingName = "Simplified"
                    .HeaderText = "Simplified"
                    .Width = 0
                End With
                Dim tsFullTraditional As New DataGridTextBoxColumn
                With tsFullTraditional
                    .MappingName = "Traditional"
                    .HeaderText = "Traditional"
                    .Width = 0
                End With
                Dim tsFullUserLanguage As New DataGridTextBoxColumn

                With tsFullUserLanguage
                    .MappingName = "UserLanguage"
                    .HeaderText = "User Language"
                    .Width = 0
                End With

                With tsFull.GridColumnStyles
                    Select Case _ShowColumn
                        Case eGridStyle.FullList_Auto
                            ' The columns share the control width minus the 57-pixel row header:
                            ' six columns at 15% and one at 10% add up to 100%. For Width 1057
                            ' that gives 150 each and 100 for Control Type; for Width 800 it gives
                            ' 743 × 0.15 = 111.45, stored as 111. The widths are fixed when
                            ' ShowColumn is set and do not follow later resizes.
                            tsFullControlName.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            tsFullControlType.Width = (Width - iRowHeaderWidth - 0) * 0.1
                            tsFullClassName.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            tsFullEnglish.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            tsFullSimplified.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            tsFullTraditional.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            tsFullUserLanguage.Width = (Width - iRowHeaderWidth - 0) * 0.15
                            ' Columns are added only for FullList_Auto, in the order
                            ' TransferToVariable reads them by index.
                            .Add(tsFullControlName)
                            .Add(tsFullControlType)
                            .Add(tsFullClassName)
                            .Add(tsFullEnglish)
                            .Add(tsFullSimplified)
                            .Add(tsFullTraditional)
                            .Add(tsFullUserLanguage)
                    End Select
                End With
                .TableStyles.Add(tsFull)
            End With
        End Set
    End Property
#End Region
End Class
