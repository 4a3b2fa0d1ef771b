' A Windows Forms data grid that reads rows of the Field table from SQL Server and copies the
' selected row into public fields. Callers set the connection properties and, if they wish,
' FindByFieldID and SortBy. Those two only store WHERE and ORDER BY fragments, which take effect
' at the next LoadField. LoadField builds the connection string, fills a table named dtField and
' binds a new view of it to the grid. ShowColumn installs a table style keyed to that same dtField
' name. TransferToVariable copies the current row into piFieldID, psFieldName, ptFieldNote and
' pgFieldIcon.
Imports System.Data.SqlClient
Public Class FieldGrid

	''' <summary>
	''' The defaults select every ID above zero in ascending ID order. This matches _SortBy's
	''' default of eSortOrder.FieldID, the enum's first member, so SortBy reads back correctly
	''' before it is ever set.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

        fsFindFieldID = " FieldID > 0 "
        osSortField = " FieldID "

    End Sub

    'Private Variable
    Private iRowCount As Integer
    Private iRowIndex As Integer
	Private _ServerName As String
	Private _Database As String
	Private _UserID As String
	Private _Password As String
    ''' <summary>
    ''' Reads False only while LoadField's fill is running and True at every other time.
    ''' </summary>
    Private _NotLoadDataSet As Boolean = True
    Private bDesign As Boolean
    Private sEagleControlString As String
    Private dvField As New DataView
    Private dsField As New DataSet
    ''' <summary>
    ''' Pixel width taken off the grid width before ShowColumn divides the rest between the visible
    ''' columns.
    ''' </summary>
    Private iRowHeaderWidth As Integer = 57

    'Data
    Public piFieldID As Short
    Public psFieldName As String
    Public ptFieldNote As String
    Public pgFieldIcon() As Byte

	'Filter
    Private fsFindFieldID As String
    Private osSortField As String
    Private _SortBy As eSortOrder
    Private GridStyle As String
    Private csColumn As String
    Private _ShowColumn As eGridStyle

    'Form Enumeration
    Public Enum eDesign
        No
        Yes
    End Enum

    Public Enum eGridStyle
        FullList_Auto
    End Enum

    Public Enum eSortOrder
        FieldID
        FieldID_DESC
        FieldName
        FieldName_DESC
    End Enum

    ''' <summary>
    ''' The flag is always restored, because sbrFillFieldGrid catches its own exceptions and returns
    ''' normally.
    ''' </summary>
    Public Sub LoadField()
        'Open Connection to Eagle, Fill Dataset, Populate Grid
        _NotLoadDataSet = False
        Call sbrFillFieldGrid()
        _NotLoadDataSet = True
    End Sub

    Public Sub TransferToVariable()
        Call sbrTransferToVariable()
    End Sub

    ReadOnly Property RowCount() As Integer
        Get
            Return Me.iRowCount
        End Get
    End Property

    ReadOnly Property RowIndex() As Integer
        Get
            Return Me.iRowIndex
        End Get
    End Property

    ReadOnly Property DataSet() As DataSet
        Get
            Return dsField
        End Get
    End Property

	''' <summary>
	''' VB compares Nothing equal to "", so a null value also falls back to "(local)".
	''' </summary>
	WriteOnly Property ServerName() As String
		Set(ByVal Value As String)
			Me._ServerName = Value
			If Value = "" Then
				Me._ServerName = "(local)"
			End If
		End Set
	End Property

	''' <summary>
	''' As with ServerName, an empty or null value falls back to "Eagle1".
	''' </summary>
	WriteOnly Property Database() As String
		Set(ByVal Value As String)
			Me._Database = Value
			If Value = "" Then
				Me._Database = "Eagle1"
			End If
		End Set
	End Property

	WriteOnly Property UserID() As String
		Set(ByVal Value As String)
			Me._UserID = Value
		End Set
	End Property

	WriteOnly Property Password() As String
		Set(ByVal Value As String)
			Me._Password = Value
		End Set
	End Property

    ReadOnly Property NotLoadDataSet() As Boolean
        Get
            Return Me._NotLoadDataSet
        End Get
    End Property

    WriteOnly Property Designing() As eDesign
        Set(ByVal Value As eDesign)
            If Value = eDesign.No Then
                bDesign = False
            Else
                bDesign = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' An empty or unset UserID selects integrated Windows security. Otherwise the user ID and
    ''' password are passed through 取連線字串值 before being placed in the string.
    ''' </summary>
    Private Sub sbrFillFieldGrid()

        Dim Dbcmd As SqlCommand
        Dim DBconnection As SqlConnection
        Dim SqlString As String
        Dim da As SqlDataAdapter

        'Connect to SQL Server --> Eagle
        If _UserID = "" Then
            'Use Windows Authentication
            sEagleControlString = "Server=" & _ServerName & ";" & _
            "DataBase =" & Me._Database & ";" & _
            "Integrated Security=SSPI; " & _
            "Trusted_Connection=yes; "
        Else
            'Use SQL Server Authentication
            sEagleControlString = "Server=" & _ServerName & "; " & _
            "DataBase =" & Me._Database & "; " & _
            "User ID=" & 取連線字串值(Me._UserID) & "; " & _
            "Password=" & 取連線字串值(Me._Password) & "; "
        End If

        Try
            DBconnection = New SqlConnection(sEagleControlString)
            Dbcmd = New SqlCommand
            SqlString = "SELECT * FROM Field WHERE " & fsFindFieldID & " ORDER BY " & osSortField

            ' Fill opens the connection itself when it is closed, so the code never calls Open.
            da = New SqlDataAdapter(SqlString, DBconnection)
            Me.DataSource = Nothing    ' unbound while refilled: Mono's DataGrid, left on the old view, stops taking moves
            ' Clearing first makes a refill replace the earlier rows instead of adding to them.
            ' Zeroing RowCount means a failed fill reports 0 rows.
            dsField.Clear()
            Me.iRowCount = 0
            da.Fill(dsField, "dtField")

            Me.iRowCount = dsField.Tables("dtField").Rows.Count

            ' A new view is made on each load and the grid is rebound to it.
            dvField = New DataView(dsField.Tables("dtField"))
            dvField.AllowNew = False    ' no new row: Mono's DataGrid cannot take the focus over an empty list that allows one
            Me.DataSource = dvField
            sbrNoFocusWhenEmpty(Me, dvField)

        Catch ex As Exception
            ' The error is shown and swallowed. If it happens after the grid was unbound, the grid
            ' stays unbound until the next successful load.
            MsgBox(ex.Message)

        Finally
            ' DBconnection is still Nothing if the SqlConnection constructor throws on a malformed
            ' string, which is why it is checked here.
            If Not DBconnection Is Nothing Then DBconnection.Close()
        End Try
    End Sub

	''' <summary>
	''' The row index refers to the grid's bound view, so it follows the view's current order. A
	''' negative index, or a NULL in column 0, clears all four public fields.
	''' </summary>
	Private Sub sbrTransferToVariable()

		Me.iRowIndex = Me.CurrentRowIndex()
		If Me.iRowIndex >= 0 Then
            If Not IsDBNull(Me.Item(Me.iRowIndex, 0)) Then
                Select Case Me._ShowColumn
                End Select

                ' Columns are read by position, so 0 to 3 must stay ID, name, note and icon. Only
                ' FieldID decides whether the row is read, NULL name, note or icon give empty values,
                ' and the ID is narrowed to Short.
                Me.piFieldID = Me.Item(iRowIndex, 0)
                Me.psFieldName = IIf(IsDBNull(Me.Item(iRowIndex, 1)), "", Me.Item(iRowIndex, 1))
                Me.ptFieldNote = IIf(IsDBNull(Me.Item(iRowIndex, 2)), "", Me.Item(iRowIndex, 2))
                Me.pgFieldIcon = IIf(IsDBNull(Me.Item(iRowIndex, 3)), Nothing, Me.Item(iRowIndex, 3))
            Else
                Me.piFieldID = 0
                Me.psFieldName = ""
                Me.ptFieldNote = ""
                Me.pgFieldIcon = Nothing
            End If
        Else
            piFieldID = 0
            psFieldName = ""
            Me.ptFieldNote = ""
            Me.pgFieldIcon = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Worked values: 0 keeps positive IDs, -2 keeps only ID 0 and -3 keeps zero and above. Any
    ''' other number is an exact match, for example 7 gives " FieldID = 7 ". This includes -1, which
    ''' gives " FieldID = -1 ".
    ''' </summary>
    WriteOnly Property FindByFieldID() As Short
        Set(ByVal Value As Short)
            Select Case Value
                Case 0
                    fsFindFieldID = " FieldID > 0 "
                Case -2
                    fsFindFieldID = " FieldID = 0 "
                Case -3
                    fsFindFieldID = " FieldID >= 0 "
                Case Else
                    fsFindFieldID = " FieldID = " & Value
            End Select
    End Set

  End Property

    ''' <summary>
    ''' The getter returns the stored enum. The setter also maps it to the ORDER BY fragment used by
    ''' the next LoadField.
    ''' </summary>
    Property SortBy() As eSortOrder
        Get
            Return Me._SortBy
        End Get
        Set(ByVal Value As eSortOrder)
            Me._SortBy = Value
            Select Case Value
                Case eSortOrder.FieldID
                    osSortField = " FieldID "
                Case eSortOrder.FieldID_DESC
                    osSortField = " FieldID DESC "
                Case eSortOrder.FieldName
                    osSortField = " FieldName "
                Case eSortOrder.FieldName_DESC
                    osSortField = " FieldName DESC "
            End Select
        End Set

  End Property

    ''' <summary>
    ''' Each set clears TableStyles and builds one style from scratch. Its MappingName must equal
    ''' the table name used in sbrFillFieldGrid, otherwise the style does not apply to the bound
    ''' view.
    ''' </summary>
    Property ShowColumn() As eGridStyle
        Get
            Return _ShowColumn
        End Get

        Set(ByVal Value As eGridStyle)
            Me._ShowColumn = Value

            With TableStyles
                .Clear()

                Dim dgTableStyle As New DataGridTableStyle()
                With dgTableStyle
                    .MappingName = "dtField"
                    .AlternatingBackColor = System.Drawing.Color.WhiteSmoke
                End With

                        ' Every column starts at width 0, which hides it. Only the style chosen
                        ' below gives widths back, so ID and icon stay hidden but remain bound.
                        Dim dgColumnSid As New DataGridTextBoxColumn
                        With dgColumnSid
                            .MappingName = "FieldID"
                            .HeaderText = "FieID"
                            .Width = 0
                        End With

                        Dim dgColumnFieldName As New DataGridTextBoxColumn
                        With dgColumnFieldName
                            .MappingName = "FieldName"
                            .HeaderText = "Field"
                            .Width = 0
                        End With

                        Dim dgColumnFieldNote As New DataGridTextBoxColumn
                        With dgColumnFieldNote
                            .MappingName = "FieldNote"
                            .HeaderText = "Note"
                            .Width = 0
                        End With

                        Dim dgColumnFieldIcon As New DataGridTextBoxColumn
                        With dgColumnFieldIcon
                            .MappingName = "FieldIcon"
                            .HeaderText = "Icon"
                            .Width = 0
                        End With

                With dgTableStyle.GridColumnStyles
                    Select Case _ShowColumn
                            Case eGridStyle.FullList_Auto
                                ' Example: with a grid 557 pixels wide, 557 - 57 = 500, so the
                                ' name gets 200 and the note 300. Width is read only when
                                ' ShowColumn is set, so a later resize does not rescale the
                                ' columns.
                                dgColumnFieldName.Width = (Me.Width - iRowHeaderWidth - 0) * 0.4
                                dgColumnFieldNote.Width = (Me.Width - iRowHeaderWidth - 0) * 0.6
                    End Select

                        ' The adding order fixes column positions 0 to 3, which
                        ' sbrTransferToVariable reads by index.
                        .Add(dgColumnSid)
                        .Add(dgColumnFieldName)
                        .Add(dgColumnFieldNote)
                        .Add(dgColumnFieldIcon)
                End With

                TableStyles.Add(dgTableStyle)
            End With

    End Set

  End Property

End Class
