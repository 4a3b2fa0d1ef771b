' Shows rows of the vHelpTip view in this data grid and copies the selected row into public
' fields. Loading happens in two stages. First, FindByFormID and SortBy build the WHERE and ORDER
' BY text of the query that LoadHelpTip runs into a DataSet table named dtHelpTip. Then the ViewBy
' properties narrow the loaded rows at once through the DataView's RowFilter, without another
' query. ShowColumn maps its table style to that same table name, and the order in which it adds
' columns is the index order that TransferToVariable reads. The server, database and login values
' are read only when a load builds its connection string, so they must be set before LoadHelpTip.
Imports System.Data.SqlClient
Public Class HelpTipGrid

#Region "  Enumeration  "
    Public Enum eDesign
        No
        Yes
    End Enum
    Public Enum eSortOrder
        FormID
        FormID_DESC
        ControlName
        ControlName_DESC
    End Enum
    Public Enum eGridStyle
        FullList_Auto
    End Enum
#End Region

#Region "  Defines  "
    Private iRowCount As Integer
    ''' <summary>
    ''' Grid row last copied by TransferToVariable. A negative value means there was no current row
    ''' and the public fields were reset.
    ''' </summary>
    Private iRowIndex As Integer
    Private _ServerName As String
    Private _Database As String
    Private _UserID As String
    Private _Password As String
    ''' <summary>
    ''' Reads False only while LoadHelpTip's fill runs. It is True before the first load and after
    ''' each one.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    Private sEagleControlString As String
    ''' <summary>
    ''' Replaced by a new view on every fill. The ViewBy properties change the filter of whichever
    ''' view is current.
    ''' </summary>
    Private dvHelpTip As New System.Data.DataView
    ''' <summary>
    ''' The same DataSet instance is kept for the life of the control and its dtHelpTip table is
    ''' refilled in place, so the DataSet property returns the same object across loads.
    ''' </summary>
    Private dsHelpTip As New System.Data.DataSet
    Private iRowHeaderWidth As Integer = 57
#End Region

#Region "  Data  "
    ''' <summary>
    ''' Filled from the current grid row by TransferToVariable. They keep their values until the
    ''' next transfer, whatever row the user moves to.
    ''' </summary>
    Public piFormID As Short
    Public psFormName As String
    Public psControlName As String
    Public psHelpTitle As String
    Public psHelpNote As String
    Public pbCommonHelp As Boolean
    Public pbHelpUsed As Boolean
#End Region

#Region "  Filter & Sort Input  "
    ''' <summary>
    ''' Server-side WHERE condition set by FindByFormID. It is read only by the next load.
    ''' </summary>
    Private fsFindFormID As String
    ''' <summary>
    ''' Client-side filter pieces. The form-ID piece is always a full condition and the other two
    ''' start with AND or are empty, so RowFilter joins them in this order.
    ''' </summary>
    Private vsFilterFormID As String
    Private vsFilterFormTypeID As String
    Private vsFilterControlName As String
    ''' <summary>
    ''' ORDER BY text set by SortBy. It is read only by the next load.
    ''' </summary>
    Private osSortHelpTip As String
#End Region

#Region "  Form Control : DataGrid  "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        fsFindFormID = " FormID >= 0 "
        ' With the find condition above, a load before any property is set returns every row with
        ' FormID 0 or more in ascending FormID order, and the view shows them all.
        osSortHelpTip = " FormID "
        vsFilterFormID = " FormID >=0 "
    End Sub
#End Region

#Region "Public Method"
    ''' <summary>
    ''' Set FindByFormID, SortBy and the connection properties before calling; they are read here
    ''' and nowhere else.
    ''' </summary>
    Public Sub LoadHelpTip()
        _NotLoadDataSet = False
        Call sbrFillHelpTipGrid()
        _NotLoadDataSet = True
    End Sub
    ''' <summary>
    ''' Nothing in this class refreshes the public fields when the current row changes, so callers
    ''' invoke this to copy the row into them.
    ''' </summary>
    Public Sub TransferToVariable()
        Call sbrTransferToVariable()
    End Sub
#End Region
#Region " Public Property "
    ''' <summary>
    ''' Counts rows fetched by the last load, not those left visible by a ViewBy filter; a failed
    ''' fill leaves it at 0.
    ''' </summary>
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
            Return dsHelpTip
        End Get
    End Property
    ''' <summary>
    ''' An empty value maps to (local). The value is used only when a load builds its connection
    ''' string.
    ''' </summary>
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
    Private Sub sbrFillHelpTipGrid()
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
        vConn = New SqlConnection(sEagleControlString)
        vComm = New SqlCommand
        Try
            ' For example, FindByFormID 5 and SortBy ControlName_DESC give SELECT * FROM vHelpTip
            ' WHERE  FormID = 5  ORDER BY  ControlName DESC. The spaces kept inside each stored
            ' piece keep the words apart.
            vFill = "SELECT * FROM vHelpTip WHERE " & fsFindFormID & " ORDER BY " & osSortHelpTip
            vAdapter = New SqlDataAdapter(vFill, vConn)
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clear keeps the dtHelpTip table and its columns but drops its rows, so the fill
            ' below reloads that table instead of adding the new rows to the old ones.
            dsHelpTip.Clear()
            ' Reset before the fill so a failure leaves RowCount at 0.
            iRowCount = 0
            vAdapter.Fill(dsHelpTip, "dtHelpTip")
            iRowCount = dsHelpTip.Tables("dtHelpTip").Rows.Count
            ' A new view carries no RowFilter, so any earlier ViewBy filter no longer applies
            ' until a ViewBy property is set again.
            dvHelpTip = New System.Data.DataView(dsHelpTip.Tables("dtHelpTip"))
            dvHelpTip.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            DataSource = dvHelpTip
            sbrNoFocusWhenEmpty(Me, dvHelpTip)
        Catch vException
            ' Errors are shown to the user and not rethrown. A failed fill leaves no rows and
            ' RowCount 0.
            MsgBox(vException.Message)
        Finally
            ' vConn is created before the Try, so it is never Nothing when it is closed here.
            vConn.Close()
        End Try
    End Sub
    Private Sub sbrTransferToVariable()
        ' CurrentRowIndex is -1 when the grid has no current row, which sends control to the reset
        ' branch at the end.
        iRowIndex = CurrentRowIndex
        If iRowIndex >= 0 Then
            ' Only the first column and the form name are checked for DBNull; common help (FormID 0)
            ' has no form, so its form name is NULL. The other casts need their columns to hold values.
            If Not IsDBNull(Item(iRowIndex, 0)) Then
                With _ShowColumn
                    ' Indexes are grid column positions in the order ShowColumn adds them: 0
                    ' FormID, 1 FormName, 2 CommonHelp, 3 ControlName, 4 HelpTitle, 5 HelpNote, 6
                    ' HelpUsed. Width-0 columns still count, so reordering those Add calls changes
                    ' which value lands in which field.
                    piFormID = CType(Item(iRowIndex, 0), Short)
                    psFormName = CType(IIf(IsDBNull(Item(iRowIndex, 1)), "", Item(iRowIndex, 1)), String)
                    pbCommonHelp = CType(Item(iRowIndex, 2), Boolean)
                    psControlName = CType(Item(iRowIndex, 3), String)
                    psHelpTitle = CType(Item(iRowIndex, 4), String)
                    psHelpNote = CType(Item(iRowIndex, 5), String)
                    pbHelpUsed = CType(Item(iRowIndex, 6), Boolean)
                End With
            Else
                ' Reset values. Nothing assigned to a Boolean gives False, while HelpUsed is set
                ' to True.
                piFormID = 0
                psFormName = ""
                pbCommonHelp = Nothing
                psControlName = ""
                psHelpTitle = ""
                psHelpNote = ""
                pbHelpUsed = True
            End If
        Else
            piFormID = 0
            psFormName = ""
            pbCommonHelp = Nothing
            psControlName = ""
            psHelpTitle = ""
            psHelpNote = ""
            pbHelpUsed = True
        End If
    End Sub
    Private Sub sbrViewHelpTip()
        ' Filters only the rows already loaded; FindByFormID and SortBy take effect only at the
        ' next LoadHelpTip.
        Me.DataSource = Nothing    ' unbound while refiltered: Mono's DataGrid, left on the view, takes the focus and may stop taking moves
        ' For example, ViewByFormID 5 then ViewByFormTypeID 2 give  FormID = 5  AND FormTypeID =2.
        ' A control-name piece that was never set adds nothing.
        dvHelpTip.RowFilter = vsFilterFormID & vsFilterFormTypeID & vsFilterControlName
        dvHelpTip.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
        Me.DataSource = dvHelpTip
        sbrNoFocusWhenEmpty(Me, dvHelpTip)
    End Sub

#End Region
#Region " Property Filter"
    ''' <summary>
    ''' Codes: 0 selects rows with FormID above 0, -2 only FormID 0, and -3 every row with FormID 0
    ''' or more. Any other value selects that exact ID, so -1 gives  FormID = -1 .
    ''' </summary>
    Public WriteOnly Property FindByFormID() As Short
        Set(ByVal Value As Short)
            Dim iValue As Short = Value
            Select Case iValue
                Case 0
                    fsFindFormID = " FormID > 0 "
                Case -2
                    fsFindFormID = " FormID = 0 "
                Case -3
                    fsFindFormID = " FormID >= 0 "
                Case Else
                    fsFindFormID = " FormID = " & iValue
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Any value of 0 or below shows every loaded row with FormID 0 or more. The filter is applied
    ''' at once through sbrViewHelpTip.
    ''' </summary>
    Public WriteOnly Property ViewByFormID() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                vsFilterFormID = " FormID = " & Value.ToString
            Else
                vsFilterFormID = " FormID >=0 "
            End If
            Call sbrViewHelpTip()
        End Set
    End Property
    ''' <summary>
    ''' 0 clears the form-type condition. Any other value, negative ones included, adds an exact
    ''' match.
    ''' </summary>
    Public WriteOnly Property ViewByFormTypeID() As Short
        Set(ByVal Value As Short)
            If Value <> 0 Then
                vsFilterFormTypeID = " AND FormTypeID =" & Value.ToString
            Else
                vsFilterFormTypeID = ""
            End If
            Call sbrViewHelpTip()
        End Set
    End Property
    Public WriteOnly Property ViewByControlName() As String
        Set(ByVal Value As String)
            ' A contains match: the text passes through fcnLikeText before it goes between the %
            ' wildcards.
            If Value <> "" Then
                vsFilterControlName = " AND ControlName LIKE '%" & fcnLikeText(Value) & "%' "
            Else
                vsFilterControlName = ""
            End If
            Call sbrViewHelpTip()
        End Set
    End Property
#End Region

#Region "  Property Sort  "
    ''' <summary>
    ''' SortBy only stores the ORDER BY text; the grid is re-sorted at the next LoadHelpTip, not
    ''' when this is set.
    ''' </summary>
    Private _SortBy As eSortOrder
    Public Property SortBy() As eSortOrder
        Get
            Return _SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            _SortBy = Value
            Select Case Value
                Case eSortOrder.FormID
                    osSortHelpTip = " FormID "
                Case eSortOrder.FormID_DESC
                    osSortHelpTip = " FormID DESC "
                Case eSortOrder.ControlName
                    osSortHelpTip = " ControlName "
                Case eSortOrder.ControlName_DESC
                    osSortHelpTip = " ControlName DESC "
                ' A value outside the enumeration keeps the previous ORDER BY text, while _SortBy
                ' still records the new value.
                Case Else

            End Select
        End Set
    End Property
#End Region

#Region " Property Dispaly "
    Private GridStyle As String
    Private csColumn As String
    Private _ShowColumn As eGridStyle

    ''' <summary>
    ''' Rebuilds the single table style each time it is set, so it can be set before or after a
    ''' load. The MappingName dtHelpTip must equal the table name the fill uses, or the style does
    ''' not apply.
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
                    .MappingName = "dtHelpTip"
                    .AlternatingBackColor = Color.WhiteSmoke
                End With
                Dim tsFullFormID As New DataGridTextBoxColumn
                With tsFullFormID
                    .MappingName = "FormID"
                    .HeaderText = "FrmID"
                    ' Every column starts hidden at width 0; the style chosen below widens the
                    ' ones to show.
                    .Width = 0
                End With
                Dim tsFullFormTypeID As New DataGridTextBoxColumn
                With tsFullFormTypeID
                    .MappingName = "FormTypeID"
                    .HeaderText = "TypID"
                    .Width = 0
                End With
                Dim tsFullFormName As New DataGridTextBoxColumn
                With tsFullFormName
                    .MappingName = "FormName"
                    .HeaderText = "Form Name"
                    .Width = 0
                End With

                Dim tsFullControlName As New DataGridTextBoxColumn
                With tsFullControlName
                    .MappingName = "ControlName"
                    .HeaderText = "Control Name"
                    .Width = 0
                End With
                Dim tsFullHelpTitle As New DataGridTextBoxColumn
                With tsFullHelpTitle
                    .MappingName = "HelpTitle"
                    .HeaderText = "Help Title"
                    .Width = 0
                End With

                Dim tsFullHelpNote As New DataGridTextBoxColumn
                With tsFullHelpNote
                    .MappingName = "HelpNote"
                    .HeaderText = "Help Note"
                    .Width = 0
                End With
                Dim tsFullCommonHelp As New DataGridBoolColumn
                With tsFullCommonHelp
                    .MappingName = "CommonHelp"
                    .HeaderText = "Common"
                    .Width = 0
                End With
                Dim tsFullHelpUsed As New DataGridBoolColumn
                With tsFullHelpUsed
                    .MappingName = "HelpUsed"
                    .HeaderText = "Used"
                    .Width = 0
                End With

                With tsFull.GridColumnStyles
                    Select Case _ShowColumn
                        ' FullList_Auto shows form name, common flag, control name, title and note
                        ' at fixed pixel widths. FormID and HelpUsed stay at width 0 but are still
                        ' added, because TransferToVariable reads them by position.
                        Case eGridStyle.FullList_Auto
                            tsFullFormName.Width = 150
                            tsFullCommonHelp.Width = 50
                            tsFullControlName.Width = 150
                            tsFullHelpTitle.Width = 300
                            tsFullHelpNote.Width = 550

                    End Select
                    .Add(tsFullFormID)
                    .Add(tsFullFormName)
                    .Add(tsFullCommonHelp)
                    .Add(tsFullControlName)
                    .Add(tsFullHelpTitle)
                    .Add(tsFullHelpNote)
                    .Add(tsFullHelpUsed)
                End With
                .TableStyles.Add(tsFull)
            End With
        End Set
    End Property
#End Region
End Class
