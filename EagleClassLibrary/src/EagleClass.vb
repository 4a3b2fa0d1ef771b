Imports System.Data.SqlClient

''' <summary>
''' The program's data class: every form sets its connection (ServerName, Database, UserID, Password,
''' Translate) and calls its members, which read and write the Eagle database. The members are kept in
''' partial files by area; this file holds the connection, the state fields and the helpers they share.
''' </summary>
Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Enum
    '-----------------------------------------------------------------------------------------------------
#Region "Enum"

    ''' <summary>
    ''' How a member reports a failure: ALL and SYSTEM show a message box, NONE only keeps the message
    ''' in psMessage, BIN writes it to the log, THROW_EX throws it on to the caller.
    ''' </summary>
    Public Enum ePOP
        ALL
        NONE
        SYSTEM
        BIN
        THROW_EX
    End Enum

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' State
    '-----------------------------------------------------------------------------------------------------
#Region "State"

    Private _ServerName As String = System.Windows.Forms.SystemInformation.ComputerName & "\NEBULA2K"
    Private _Database As String = "Eagle1"
    Private _UserID As String = ""
    Private _Password As String = ""
    Private _Translate As DataSet

    ''' <summary>True when the last member that reports success did its work.</summary>
    Public pbSuccess As Boolean
    ''' <summary>The message of the last failure.</summary>
    Public psMessage As String = ""
    ''' <summary>True when the last 查… member found what it looked for.</summary>
    Public pbExist As Boolean
    ''' <summary>True when the last 讀… member found its row and filled the p* fields.</summary>
    Public pbDataRead As Boolean

    Public WriteOnly Property ServerName() As String
        Set(ByVal Value As String)
            _ServerName = Value
            If Value = "" Then _ServerName = System.Windows.Forms.SystemInformation.ComputerName & "\NEBULA2K"
        End Set
    End Property

    Public WriteOnly Property Database() As String
        Set(ByVal Value As String)
            _Database = Value
            If Value = "" Then _Database = "Eagle1"
        End Set
    End Property

    ''' <summary>Left empty, the connection uses Windows integrated security.</summary>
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

    ''' <summary>The translation rows (選翻譯) that 譯句子 looks sentences up in.</summary>
    Public Property Translate() As DataSet
        Get
            Return _Translate
        End Get
        Set(ByVal Value As DataSet)
            _Translate = Value
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Shared helpers of the partial files
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    Friend Function fcnConnectionString() As String
        If _UserID = "" Then
            Return "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            Return "Server=" & _ServerName & ";DataBase =" & _Database & ";User ID=" & 取連線字串值(_UserID) & ";Password=" & 取連線字串值(_Password) & "; "
        End If
    End Function
    Private Function 取連線字串值(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", """""") & """"
    End Function

    ''' <summary>Builds a command; aParameter holds name / value pairs ("@Name", value, ...).</summary>
    Private Function fcnCommand(ByVal cnConnection As SqlConnection, ByVal sSQL As String, ByVal aParameter() As Object) As SqlCommand
        Dim cmCommand As New SqlCommand(sSQL, cnConnection)
        For i As Integer = 0 To aParameter.Length - 2 Step 2
            If aParameter(i + 1) Is Nothing Then
                cmCommand.Parameters.AddWithValue(CStr(aParameter(i)), DBNull.Value)
            Else
                cmCommand.Parameters.AddWithValue(CStr(aParameter(i)), aParameter(i + 1))
            End If
        Next
        Return cmCommand
    End Function

    ''' <summary>Runs a statement and returns the rows it touched.</summary>
    Friend Function fcnExecute(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Integer
        Using cnConnection As New SqlConnection(fcnConnectionString())
            cnConnection.Open()
            Return fcnCommand(cnConnection, sSQL, aParameter).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs an INSERT and returns the identity it made.</summary>
    Friend Function fcnInsert(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Integer
        Using cnConnection As New SqlConnection(fcnConnectionString())
            cnConnection.Open()
            Dim oID As Object = fcnCommand(cnConnection, sSQL & "; SELECT SCOPE_IDENTITY()", aParameter).ExecuteScalar()
            If oID Is Nothing OrElse IsDBNull(oID) Then Return 0
            Return CInt(oID)
        End Using
    End Function

    ''' <summary>Returns the first column of the first row, or Nothing when there is none.</summary>
    Friend Function fcnScalar(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Object
        Using cnConnection As New SqlConnection(fcnConnectionString())
            cnConnection.Open()
            Dim oValue As Object = fcnCommand(cnConnection, sSQL, aParameter).ExecuteScalar()
            If IsDBNull(oValue) Then Return Nothing
            Return oValue
        End Using
    End Function

    ''' <summary>Fills a table with the rows of a SELECT.</summary>
    Friend Function fcnDataTable(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataTable
        Dim dtTable As New DataTable
        Using cnConnection As New SqlConnection(fcnConnectionString())
            Dim daAdapter As New SqlDataAdapter(fcnCommand(cnConnection, sSQL, aParameter))
            daAdapter.Fill(dtTable)
        End Using
        Return dtTable
    End Function

    ''' <summary>Reports a failure the way ePopMessage asks and keeps its text in psMessage.</summary>
    Friend Sub sbrPOP(ByVal ex As Exception, ByVal ePopMessage As ePOP, Optional ByVal sTitle As String = "")
        pbSuccess = False
        psMessage = ex.Message
        Select Case ePopMessage
            Case ePOP.ALL, ePOP.SYSTEM
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, sTitle)
            Case ePOP.BIN
                System.Diagnostics.Trace.WriteLine(sTitle & ": " & ex.Message)
            Case ePOP.THROW_EX
                Throw ex
        End Select
    End Sub

    ''' <summary>A value read from a row, or the default of its type where the column is NULL.</summary>
    Friend Function fcnValue(ByVal oValue As Object, ByVal oDefault As Object) As Object
        If oValue Is Nothing OrElse IsDBNull(oValue) Then Return oDefault
        Return oValue
    End Function

    ''' <summary>The first row of a SELECT, or Nothing when there is none.</summary>
    Friend Function fcnRow(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataRow
        Dim dtTable As DataTable = fcnDataTable(sSQL, aParameter)
        If dtTable.Rows.Count = 0 Then Return Nothing
        Return dtTable.Rows(0)
    End Function

    ''' <summary>True when a SELECT COUNT(*) counts more than zero.</summary>
    Friend Function fcnExists(ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Boolean
        Return CInt(fcnValue(fcnScalar(sSQL, aParameter), 0)) > 0
    End Function

    ''' <summary>A boolean test of a 查… member: sets pbExist and returns it.</summary>
    Friend Function fcnCheck(ByVal sTitle As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Boolean
        Try
            pbExist = fcnExists(sSQL, aParameter)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>Runs one statement of a member that reports through pbSuccess.</summary>
    Friend Sub sbrExecute(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object)
        pbSuccess = True
        Try
            fcnExecute(sSQL, aParameter)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, sTitle)
        End Try
    End Sub

    Friend Function fcnDecimal(ByVal oValue As Object) As Decimal
        Return CDec(fcnValue(oValue, 0D))
    End Function

    Friend Function fcnDate(ByVal oValue As Object) As Date
        Return CDate(fcnValue(oValue, Today))
    End Function

    Friend Function fcnText(ByVal oValue As Object) As String
        Return CStr(fcnValue(oValue, ""))
    End Function

#End Region

End Class
