' Manages SQL Server logins and database users by running system stored procedures, and offers
' file helpers for web downloads, local Windows accounts, binary and text saves, folder checks,
' replacing moves and copies, file hiding and splitting a sentence at a space. The write-only
' properties feed fxGetConnectionString, which each of the newer database methods calls to open
' its own connection, while the older login methods build their own string in sConnection. Results
' come back through public fields rather than return values: pbSuccess and psMessage for most
' methods, psFit and psExcess for the sentence split, so callers read them right after each call.
' The two existence checks leave _bLookupFailed behind for the delete methods that call them
' first. Most file methods take bPopMessage, showing the error in a message box when it is True
' and rethrowing it otherwise.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System
Imports System.Collections
Imports System.IO
Imports System.Data
Imports System.Drawing
Imports System.Web
Imports System.Xml.XPath
Imports System.Windows.Forms
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net
Imports System.Management
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class NebulaClass

Private aType(), aData() As String
''' <summary>
''' sConnection is overwritten by each of the older login methods that build their own connection
''' string from their arguments.
''' </summary>
Private sConnection, sMasterString, sDatabaseName, sText As String
Private htNumber_En, htNumber_Cn, htNumber_Tw As New Collections.Hashtable
''' <summary>
''' Shared by both binary-save methods, and each call replaces it with a new stream, so those
''' methods must not run at the same time on one instance.
''' </summary>
Private fs As FileStream
''' <summary>
''' One formatter serves every serialization in the instance; the files it writes hold
''' binary-serialized objects that must be read back with a BinaryFormatter.
''' </summary>
Private fmtBinary As New BinaryFormatter
Private Delimiters() As Char = New Char() {"|"c, Nothing}
Private htBasicEncode, htBasicDecode As New Collections.Hashtable
Private rwRow As DataRow
''' <summary>
''' psFit and psExcess hold the two parts produced by 字句分行; psMessage carries the text result of the
''' login, user and account methods.
''' </summary>
Public psFit, psExcess, psMessage, sTemp As String
Public piDatabaseVersion, piMajorVersion, piMinorVersion As Short
Public piServerStatusCode As Integer
Public pyDateFrom As Date
''' <summary>
''' pbSuccess is the main result flag: most methods clear it on entry and set it only once their
''' work has finished, so read it straight after the call, before another method overwrites it.
''' </summary>
Public pbSuccess, pbExist As Boolean

#Region "Write-only Property"
Public WriteOnly Property Sentence() As String
    Set(ByVal Value As String)
        _Sentence = Value
    End Set
End Property
Public WriteOnly Property IsWinForm() As Boolean
    Set(ByVal Value As Boolean)
        _IsWinForm = Value
    End Set
End Property
''' <summary>
''' Like every property here it is write-only; the value lands in a private field that the methods
''' read.
''' </summary>
Public WriteOnly Property ServerName() As String
    Set(ByVal Value As String)
        _ServerName = Value
        ' VB treats Nothing as equal to an empty string, so both map to the local server alias
        ' "(local)".
        If Value = "" Then _ServerName = "(local)"
    End Set
End Property
Public WriteOnly Property Database() As String
    Set(ByVal Value As String)
        _Database = Value
        ' Same rule as ServerName: an empty or Nothing value falls back to a fixed default
        ' database name.
        If Value = "" Then _Database = "Eagle"
    End Set
End Property
''' <summary>
''' Leaving UserID empty switches fxGetConnectionString to Windows integrated security, and Password
''' is then ignored.
''' </summary>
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

Private _Sentence, _ServerName, _Database, _UserID, _Password As String
Private _IsWinForm As Boolean = True
''' <summary>
''' Written only by 查有場合登入 and 查有資料庫用戶 and read by the two delete methods right after their lookup
''' call; any later lookup overwrites it.
''' </summary>
Private _bLookupFailed As Boolean

''' <summary>
''' Built fresh on each call from the current property values, so changing a property takes effect
''' on the next database operation.
''' </summary>
Private Function fxGetConnectionString() As String
    If _UserID = "" Then
        Return "Server=" & _ServerName & ";DataBase =" & _Database & ";Integrated Security=SSPI; Trusted_Connection=yes; "
    Else
        ' User ID and password go through 取連線字串值 before they are placed in the string; the catalog
        ' comes from Database, so the user-level procedures act on that database.
        Return "Server=" & _ServerName & "; DataBase =" & _Database & "; User ID=" & 取連線字串值(_UserID) & "; Password=" & 取連線字串值(_Password) & "; "
    End If
End Function
#End Region

#Region "Login"
Public Sub 增場合登入_維行政權(ByVal sLoginName As String, ByVal sLoginPassword As String, _
                             ByVal sDefaultDatabase As String, ByVal bAdmin As Boolean)
    '回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
    'pbSuccess:給予執行順利與否布林值
    pbSuccess = False
    Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String = ""
    ' A failed lookup also returns False, so in that case the batch tries to create the login as
    ' well.
    If 查有場合登入(sLoginName) = False Then
        If sLoginName.IndexOf("\") >= 0 Then
            sSQL = "EXEC sp_grantlogin @LoginName" & vbCrLf
        Else
            sSQL = "EXEC sp_addlogin @LoginName, @LoginPassword" & vbCrLf
        End If
    End If
    ' Runs for new and existing logins alike, so each call resets the default database.
    sSQL &= "EXEC sp_defaultdb @LoginName, @DefaultDatabase" & vbCrLf
    ' The role is added or dropped on every call, so bAdmin False actively removes securityadmin
    ' from an existing login.
    If bAdmin Then
        sSQL &= "EXEC sp_addsrvrolemember @LoginName, 'securityadmin'"
    Else
        sSQL &= "EXEC sp_dropsrvrolemember @LoginName, 'securityadmin'"
    End If
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    ' All three parameters are bound even when the batch does not reference @LoginPassword; If(x,
    ' "") turns Nothing into an empty string.
    sqlComm.Parameters.Add("@LoginName", SqlDbType.NVarChar, 128).Value = If(sLoginName, "")
    sqlComm.Parameters.Add("@LoginPassword", SqlDbType.NVarChar, 128).Value = If(sLoginPassword, "")
    sqlComm.Parameters.Add("@DefaultDatabase", SqlDbType.NVarChar, 128).Value = If(sDefaultDatabase, "")
    Try
        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        psMessage = "'" & sLoginName & "' successfully added/granted to " & _ServerName
        pbSuccess = True
    Catch ex As Exception
        psMessage = "'" & sLoginName & "' fail to add/grant on " & _ServerName
    Finally
        sqlConn.Close()
    End Try
End Sub

''' <summary>
''' Deletes a server login only when 查有場合登入 finds it, using sp_revokelogin for backslash names and
''' sp_droplogin otherwise. Two server errors are matched by substrings of their message text and
''' still reported as success.
''' </summary>
Public Sub 刪場合登入(ByVal sLoginName As String)
'回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
'pbSuccess:給予執行順利與否布林值
    If 查有場合登入(sLoginName) Then
        pbSuccess = False
        Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
        Dim sqlComm As SqlClient.SqlCommand
        Dim sSQL As String
        If sLoginName.IndexOf("\") >= 0 Then
            sSQL = "EXEC sp_revokelogin @LoginName"
        Else
            sSQL = "EXEC sp_droplogin @LoginName"
        End If
        sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
        sqlComm.Parameters.Add("@LoginName", SqlDbType.NVarChar, 128).Value = sLoginName
        Try
            sqlConn.Open()
            sqlComm.ExecuteNonQuery()
            psMessage = "'" & sLoginName & "' successfully dropped/revoked from " & _ServerName
            pbSuccess = True
        Catch ex As Exception
            ' An error message that mentions sysjobs is treated as a completed drop.
            If ex.Message.IndexOf("sysjobs") >= 0 Then
                psMessage = "'" & sLoginName & "' successfully dropped/revoked from " & _ServerName
                pbSuccess = True
            Else
                ' This message counts as success too, but psMessage then says the login is a user
                ' in another database instead of reporting it dropped.
                If ex.Message.IndexOf("is aliased or mapped to") >= 0 Then
                    psMessage = "'" & sLoginName & "' is user in another database."
                    pbSuccess = True
                Else
                    psMessage = "'" & sLoginName & "' fail to dropped/revoked from " & _ServerName
                End If
            End If
        Finally
            sqlConn.Close()
        End Try
    Else
        ' An absent login counts as success, and psMessage keeps whatever text it held before.
        ' A lookup that failed counts as failure.
        If _bLookupFailed Then psMessage = "'" & sLoginName & "' fail to dropped/revoked from " & _ServerName
        pbSuccess = Not _bLookupFailed
    End If
End Sub

''' <summary>
''' Any error, including a failed connection, returns False and sets _bLookupFailed, so callers can
''' tell it from "login absent".
''' </summary>
Public Function 查有場合登入(ByVal sLoginName As String) As Boolean
    ' Looks the name up in the server-level sysxlogins table through the connection from
    ' fxGetConnectionString.
    Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String = "SELECT TOP 1 name FROM sysxlogins WHERE name = @LoginName"
    Dim sqlDReader As SqlClient.SqlDataReader
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    sqlComm.Parameters.Add("@LoginName", SqlDbType.NVarChar, 128).Value = If(sLoginName, "")
    ' Cleared before the attempt so that a True left by an earlier failed lookup cannot leak into
    ' this result.
    _bLookupFailed = False
    Try
        sqlConn.Open()
        sqlDReader = sqlComm.ExecuteReader
        ' Returning inside Try still runs Finally, which closes the connection.
        If sqlDReader.Read Then
            Return True
        Else
            Return False
        End If
    Catch ex As Exception
        _bLookupFailed = True
        Return False
    Finally
        sqlConn.Close()
    End Try
End Function
#End Region

#Region "User"
''' <summary>
''' Adds the login as a user of the connected database when 查有資料庫用戶 does not find sUserName, then
''' adds that user to db_owner in the same batch. Example: login "user1" not yet mapped gives
''' sp_grantdbaccess followed by sp_addrolemember; if the user exists, only the role statement runs.
''' </summary>
Public Sub 維資料庫用戶_維物主權(ByVal sLoginName As String, ByVal sUserName As String)
    '回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
    'pbSuccess:給予執行順利與否布林值
    pbSuccess = False
    Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String = ""
    ' As in the login method, a failed lookup also leads to sp_grantdbaccess being included.
    If 查有資料庫用戶(sUserName) = False Then
        sSQL = "EXEC sp_grantdbaccess @LoginName, @UserName" & vbCrLf
    End If
    sSQL &= "EXEC sp_addrolemember 'db_owner', @UserName"
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    sqlComm.Parameters.Add("@LoginName", SqlDbType.NVarChar, 128).Value = If(sLoginName, "")
    sqlComm.Parameters.Add("@UserName", SqlDbType.NVarChar, 128).Value = If(sUserName, "")
    Try
        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        psMessage = "'" & sUserName & "' successfully grant access to " & _Database
        pbSuccess = True
    Catch ex As Exception
        psMessage = "'" & sUserName & "' fail to grant access on " & _Database
    Finally
        sqlConn.Close()
    End Try
End Sub

''' <summary>
''' Revokes database access only for a user that 查有資料庫用戶 finds; the else branch turns an absent user
''' into success and a failed lookup into failure.
''' </summary>
Public Sub 刪資料庫用戶(ByVal sUserName As String)
'回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
'pbSuccess:給予執行順利與否布林值
    If 查有資料庫用戶(sUserName) Then
        pbSuccess = False
        Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
        Dim sqlComm As SqlClient.SqlCommand
        Dim sSQL As String
        sSQL = "EXEC sp_revokedbaccess @UserName"
        sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
        sqlComm.Parameters.Add("@UserName", SqlDbType.NVarChar, 128).Value = If(sUserName, "")
        Try
            sqlConn.Open()
            sqlComm.ExecuteNonQuery()
            psMessage = "'" & sUserName & "' successfully revoke access from " & _Database
            pbSuccess = True
        Catch ex As Exception
            psMessage = "'" & sUserName & "' fail to revoke access from " & _Database
        Finally
            sqlConn.Close()
        End Try
    Else
        ' An absent user counts as success, and psMessage keeps its earlier text.
        ' A lookup that failed counts as failure.
        If _bLookupFailed Then psMessage = "'" & sUserName & "' fail to revoke access from " & _Database
        pbSuccess = Not _bLookupFailed
    End If
End Sub

''' <summary>
''' Any error, including a failed connection, returns False and sets _bLookupFailed, so callers can
''' tell it from "user absent".
''' </summary>
Public Function 查有資料庫用戶(ByVal sUserName As String) As Boolean
    ' sysusers is read in the database named by the connection string, so the answer depends on
    ' the Database property.
    Dim sqlConn As New SqlClient.SqlConnection(fxGetConnectionString)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String = "SELECT TOP 1 name FROM sysusers WHERE name = @UserName"
    Dim sqlDReader As SqlClient.SqlDataReader
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    sqlComm.Parameters.Add("@UserName", SqlDbType.NVarChar, 128).Value = If(sUserName, "")
    _bLookupFailed = False
    Try
        sqlConn.Open()
        sqlDReader = sqlComm.ExecuteReader
        If sqlDReader.Read Then
            Return True
        Else
            Return False
        End If
    Catch ex As Exception
        _bLookupFailed = True
        Return False
    Finally
        sqlConn.Close()
    End Try
End Function
#End Region

#Region "Metody不好：WebReference"
''' <summary>
''' The request is idirWebFolder and the file name joined with no separator, so the folder must end
''' with a slash; the file is saved under ifileFileName, relative to the current directory when that
''' name has no folder. A call with three positional arguments ending in a Boolean binds to this
''' overload rather than the one with optional parameters.
''' </summary>
Public Sub 下載文件檔(ByVal idirWebFolder As String, ByVal ifileFileName As String, ByVal bPopMessage As Boolean)
    Dim bSuccess As Boolean = False
    pbSuccess = False
    Dim fileust As New WebClient

    Try
        fileust.DownloadFile(idirWebFolder & ifileFileName, ifileFileName)
        pbSuccess = True
    Catch ex As Exception
        ' Name-resolution and 404 failures, as found by 查句子含字 in the message, get a fixed hint,
        ' and other errors show their own text. With bPopMessage False both kinds are rethrown,
        ' and pbSuccess stays False either way.
        If 查句子含字(ex.Message, "The remote name could not be resolved", "(404) Not Found") Then
            If bPopMessage Then
                MsgBox("The website is offline now or file not found." & vbCrLf & " Please switch to spare website at User Option and try again.", vbOKOnly, "Download File")
            Else
                Throw ex
            End If
        Else
            If bPopMessage Then
                MsgBox(ex.Message, vbOKOnly, "Download File")
            Else
                Throw ex
            End If
        End If
    End Try
End Sub

''' <summary>
''' Same download with a separate target: an empty ifileToFileName reuses the source name, and
''' idirLocalFolder is prefixed as is, so it needs a trailing separator. Example: folder "D:\tmp\"
''' and file "a.txt" save to "D:\tmp\a.txt"; an empty folder saves "a.txt" in the current directory.
''' </summary>
Public Sub 下載文件檔(ByVal idirWebFolder As String, ByVal ifileFromFileName As String, _
                              Optional ByVal idirLocalFolder As String = "", _
                              Optional ByVal ifileToFileName As String = "", _
                              Optional ByVal bPopMessage As Boolean = True)
    Dim bSuccess As Boolean = False
    pbSuccess = False
    ' Trim makes a target name of only spaces fall back to the source name as well.
    If ifileToFileName.Trim = "" Then ifileToFileName = ifileFromFileName
    Dim fileust As New WebClient
    'idirLocalFolder:若欲下載本檔，設定為sTemporaryPath
    Try
        If idirLocalFolder = "" Then
            fileust.DownloadFile(idirWebFolder & ifileFromFileName, ifileToFileName)
        Else
            fileust.DownloadFile(idirWebFolder & ifileFromFileName, idirLocalFolder & ifileToFileName)
        End If
        pbSuccess = True
    Catch ex As Exception
        If 查句子含字(ex.Message, "The remote name could not be resolved", "(404) Not Found") Then
            If bPopMessage Then
                MsgBox("The website is offline now or file not found." & vbCrLf & " Please switch to spare website at User Option and try again.", vbOKOnly, "Download File")
            Else
                Throw ex
            End If
        Else
            If bPopMessage Then
                MsgBox(ex.Message, vbOKOnly, "Download File")
            Else
                Throw ex
            End If
        End If
    End Try
End Sub

''' <summary>
''' Creates a local Windows account through the WinNT directory provider: bind to the computer, add
''' a user child, set its password and description and commit it, then find the group and add the
''' user by its path. The user is committed before the group is looked up, so an error in the group
''' step leaves the account in place. Errors set psMessage and are rethrown; pbSuccess is not
''' touched.
''' </summary>
Public Sub 增視窗用戶戶口組(ByVal sComputerName As String, ByVal sGroupName As String, _
                      ByVal sUserName As String, ByVal sUserPassword As String, _
                      ByVal tDescription As String)
    Dim dirEtryComputer As DirectoryEntry = Nothing
    Dim dirEtryGroup As DirectoryEntry = Nothing
    Dim dirEtryUser As DirectoryEntry = Nothing
    Try
        dirEtryComputer = New DirectoryEntry("WinNT://" & sComputerName & ",computer")

        dirEtryUser = dirEtryComputer.Children.Add(sUserName, "user")
        With dirEtryUser
            .Invoke("SetPassword", New Object() {sUserPassword})
            .Invoke("Put", New Object() {"Description", tDescription})
            .CommitChanges()
        End With

        dirEtryGroup = dirEtryComputer.Children.Find(sGroupName, "group")
        ' The user is added only when the found group has a non-empty name.
        If dirEtryGroup.Name <> "" Then
            dirEtryGroup.Invoke("Add", New Object() {dirEtryUser.Path.ToString})
        End If

        psMessage = "'" & sUserName & "' Successfully Created as '" & sGroupName & "'"
    Catch ex As Exception
        psMessage = "'" & sUserName & "' fail to Created as '" & sGroupName & "'"
        Throw ex
    Finally
        ' Entries are disposed in reverse order of creation; each may still be Nothing if the Try
        ' stopped early.
        If dirEtryGroup IsNot Nothing Then dirEtryGroup.Dispose()
        If dirEtryUser IsNot Nothing Then dirEtryUser.Dispose()
        If dirEtryComputer IsNot Nothing Then dirEtryComputer.Dispose()
    End Try
End Sub
#End Region

''' <summary>
''' Splits text at a space so that the first part fits in floor(iMaxLength / iCharacterLength)
''' characters, putting it in psFit and the rest in psExcess. Empty text or a zero argument gives
''' two empty strings, short text gives the whole text plus a single space, and text with no space
''' is cut hard at that capacity.
''' </summary>
Public Sub 字句分行(ByVal sWholeSentence As String, ByVal iMaxLength As Short, ByVal iCharacterLength As Short)
'以英文字空隔把一整句分行，賦予psFit及psExcess
    Dim iGetPos(50), iSpacePos, iSpaceJump, iIndex As Short
    '篇幅空白容忍
    If sWholeSentence = Nothing Or iMaxLength = 0 Or iCharacterLength = 0 Then
        psFit = ""
        psExcess = ""
        Exit Sub
    End If
    Dim iSentenceLength As Integer = sWholeSentence.Length
    '句子夠短，不需分行
    If sWholeSentence.Length <= Math.Floor(iMaxLength / iCharacterLength) Then
        psFit = sWholeSentence
        psExcess = " "
        Exit Sub
    End If
    '句子太長，需分行
    If sWholeSentence.IndexOf(" "c) < 0 Then
        psFit = sWholeSentence.Substring(0, CInt(Math.Floor(iMaxLength / iCharacterLength)))
        psExcess = sWholeSentence.Substring(CInt(Math.Floor(iMaxLength / iCharacterLength)))
        Exit Sub
    End If
    ' Walks from space to space, storing each position in iGetPos from index 1, until one lies at
    ' or past the capacity, and stops at 50 stored spaces. The cut uses the space before that one.
    ' Example: "the quick brown fox" with 12 and 1 has spaces at 3, 9 and 15; the loop stops at
    ' 15, so psFit is "the quick" and psExcess "brown fox".
    Do Until iSpacePos >= Math.Floor(iMaxLength / iCharacterLength) '英文字夠容納的個數
        iSpacePos = sWholeSentence.IndexOf(" "c, iSpaceJump) '第n個空隔的位置
        iSpaceJump = iSpacePos + 1 '第n個空隔後的第一個英文字位置
        iIndex += 1 '存豎行1至50個空隔的位置
        iGetPos(iIndex) = iSpacePos
        If iIndex = 50 Then Exit Do
    Loop
    psFit = sWholeSentence.Substring(0, iGetPos(iIndex - 1))
    ' Starts one past the cut space, so psExcess begins with the next word.
    psExcess = sWholeSentence.Substring(iGetPos(iIndex - 1) + 1, sWholeSentence.Length - iGetPos(iIndex - 1) - 1)
End Sub
#Region "系統文件及檔案"
''' <summary>
''' Writes the hashtable with BinaryFormatter to a fresh file and then hides that file.
''' </summary>
Public Sub 存散列表至二元檔(ByVal pathBinFilePath As String, ByVal htHashTable As Collections.Hashtable, _
                             ByVal bPopMessage As Boolean)
    '將散列表存進二元檔
    pbSuccess = False
    Try
        ' File.OpenWrite does not truncate, so deleting first keeps bytes of a longer older file
        ' from trailing the new data.
        If File.Exists(pathBinFilePath) Then File.Delete(pathBinFilePath)
        fs = File.OpenWrite(pathBinFilePath)
        ' The file is new, so seeking to the end leaves the position at zero.
        fs.Seek(0, SeekOrigin.End)
        fmtBinary.Serialize(fs, htHashTable)
        fs.Close()
        隱藏文件(pathBinFilePath, True, bPopMessage)
        ' 隱藏文件 also writes pbSuccess; this line decides the final value once it returns without
        ' throwing.
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Save to binary file")
        Else
            Throw ex
        End If
    Finally
        ' Closes the shared stream on every path, also when Serialize throws; closing an already
        ' closed FileStream is allowed.
        If fs IsNot Nothing Then fs.Close()
    End Try
End Sub

''' <summary>
''' Same steps as 存散列表至二元檔, but serializes a single string.
''' </summary>
Public Sub 存字串至二元檔(ByVal tTextContain As String, ByVal pathBinFilePath As String, _
                             ByVal bPopMessage As Boolean)
    '將字串存進二元檔
    pbSuccess = False
    Try
        If File.Exists(pathBinFilePath) Then File.Delete(pathBinFilePath)
        fs = File.OpenWrite(pathBinFilePath)
        fs.Seek(0, SeekOrigin.End)
        fmtBinary.Serialize(fs, tTextContain)
        fs.Close()
        隱藏文件(pathBinFilePath, True, bPopMessage)
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Save to binary file")
        Else
            Throw ex
        End If
    End Try
End Sub

''' <summary>
''' Creates or overwrites the file with the whole string in UTF-8 through File.CreateText; errors
''' always appear in a message box and are never thrown.
''' </summary>
Public Sub 存字串至文件檔(ByVal tTextContain As String, ByVal pathTextFile As String)
'存字串覆寫指定檔案(檔案不存在\存在但沒有內容則透過程式寫入相同內容)
    pbSuccess = False
    Try
        Dim sr As StreamWriter = File.CreateText(pathTextFile)
        sr.Write(tTextContain)
        pbSuccess = True
        sr.Close()
    Catch ex As Exception
        MsgBox(ex.Message & vbCrLf & "Fail to save file")
    End Try
End Sub
''' <summary>
''' Same write, but with bPopMessage False the error is rethrown to the caller.
''' </summary>
Public Sub 存字串至文件檔(ByVal tTextContain As String, ByVal pathTextFile As String, _
                                    ByVal bPopMessage As Boolean)
'存字串覆寫指定檔案(檔案不存在\存在但沒有內容則透過程式寫入相同內容)
    pbSuccess = False
    Try
        Dim sr As StreamWriter = File.CreateText(pathTextFile)
        sr.Write(tTextContain)
        pbSuccess = True
        sr.Close()
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message & vbCrLf & "Fail to save file")
        Else
            Throw ex
        End If
    End Try
End Sub
''' <summary>
''' CreateDirectory builds any missing parent folders too; a folder that already exists counts as
''' success.
''' </summary>
Public Sub 檢增文件夾(ByVal dirDirectory As String, ByVal bPopMessage As Boolean)
    '檢查文件夾是否存在，不存在則增
    pbSuccess = False
    Try
        If Not Directory.Exists(dirDirectory) Then Directory.CreateDirectory(dirDirectory)
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Check / Create directory")
        Else
            Throw ex
        End If
    End Try
End Sub

Public Sub 檢移和取代文件(ByVal pathFromFilePath As String, ByVal pathToFilePath As String, _
                         ByVal bPopMessage As Boolean)
    '檢查資料夾之黃文件是否存在，是則刪掉，移入檔案
    pbSuccess = False
    Try
        ' File.Move here has no overwrite option and fails when the target exists. The source is
        ' first moved to a temporary file, and only then is an existing target deleted.
        Dim pathTempFile As String = Path.GetTempFileName()
        ' GetTempFileName creates an empty file under that name, and File.Move fails on an
        ' existing target, so the placeholder is removed first.
        File.Delete(pathTempFile)
        ' If this move fails, the target is untouched; the target folder must already exist, since
        ' nothing here creates it.
        File.Move(pathFromFilePath, pathTempFile)
        If File.Exists(pathToFilePath) Then File.Delete(pathToFilePath)
        File.Move(pathTempFile, pathToFilePath)
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Check / Move file")
        Else
            Throw ex
        End If
    End Try
End Sub

Public Sub 檢抄和取代文件(ByVal pathFromFilePath As String, ByVal pathToFilePath As String, _
                         ByVal bPopMessage As Boolean)
    '檢查資料夾之黃文件是否存在，是則刪掉，抄入檔案
    pbSuccess = False
    Try
        ' The source is first copied to a temporary file, and only then is an existing target
        ' deleted and replaced by it. The target folder is created if it is missing.
        Dim pathTempFile As String = Path.GetTempFileName()
        ' Overwrite is True because GetTempFileName has already created the empty file.
        File.Copy(pathFromFilePath, pathTempFile, True)
        If File.Exists(pathToFilePath) Then File.Delete(pathToFilePath)
        ' 取文件夾路徑 is given the target path, and its result is the folder checked and created here.
        If Not Directory.Exists(取文件夾路徑(pathToFilePath)) Then Directory.CreateDirectory(取文件夾路徑(pathToFilePath))
        File.Move(pathTempFile, pathToFilePath)
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Check / Copy file")
        Else
            Throw ex
        End If
    End Try
End Sub

''' <summary>
''' Sets the file's attributes to Hidden or to Normal; a missing file is skipped and still counts as
''' success.
''' </summary>
Public Sub 隱藏文件(ByVal pathFilePath As String, _
                   ByVal bHide As Boolean, ByVal bPopMessage As Boolean)
    '檢查資料夾之黃文件是否存在，是則隱藏，否不理會
    pbSuccess = False
    Try
        If File.Exists(pathFilePath) Then
            If bHide Then
                ' SetAttributes replaces the whole attribute set, so flags such as ReadOnly or
                ' Archive are cleared rather than Hidden being added to them.
                File.SetAttributes(pathFilePath, FileAttributes.Hidden)
            Else
                File.SetAttributes(pathFilePath, FileAttributes.Normal)
            End If
        End If
        pbSuccess = True
    Catch ex As Exception
        If bPopMessage Then
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Hide / Show file")
        Else
            Throw ex
        End If
    End Try
End Sub
#End Region

#Region "Obsoleted Sub Procedures"
''' <summary>
''' Older login creation that connects to the named instance without a catalog; it does not check
''' for an existing login or set a default database or role, and rethrows errors after setting
''' psMessage.
''' </summary>
Public Sub 增場合登入(ByVal sServerInstanceName As String, ByVal sAdminUserID As String, _
                      ByVal sAdminPassword As String, ByVal sLoginName As String, ByVal sLoginPassword As String)
    '回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
    'pbSuccess:給予執行順利與否布林值
    pbSuccess = False
    If sAdminUserID = "" Then '使用窗模式登入
        sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
    Else '使用轉換資料庫用戶ID登入
        sConnection = "Server=" & sServerInstanceName & ";  User ID=" & 取連線字串值(sAdminUserID) & _
        "; Password=" & 取連線字串值(sAdminPassword) & "; "
    End If
    Dim sqlConn As New SqlClient.SqlConnection(sConnection)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String
    If sLoginName.IndexOf("\") >= 0 Then
        sSQL = "EXEC sp_grantlogin @LoginName"
    Else
        sSQL = "EXEC sp_addlogin @LoginName, @LoginPassword"
    End If
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    sqlComm.Parameters.Add("@LoginName", SqlDbType.NVarChar, 128).Value = sLoginName
    sqlComm.Parameters.Add("@LoginPassword", SqlDbType.NVarChar, 128).Value = If(sLoginPassword, "")
    Try
        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        psMessage = "'" & sLoginName & "' successfully added/granted to " & sServerInstanceName
        pbSuccess = True
    Catch ex As Exception
        psMessage = "'" & sLoginName & "' fail to added/granted to " & sServerInstanceName
        Throw ex
    Finally
        sqlConn.Close()
    End Try
End Sub

''' <summary>
''' Runs as one batch on the named instance: BUILTIN\Administrators leaves sysadmin and joins
''' securityadmin. Errors are reported only through psMessage and pbSuccess.
''' </summary>
Public Sub 改檢默認場合系統行政官_行政權(ByVal sServerInstanceName As String, _
                             ByVal sAdminUserID As String, ByVal sAdminPassword As String)
    '回傳屬性 psMessage：備註說明錯誤原因或資料庫新產生性質，
    'pbSuccess:給予執行順利與否布林值
    pbSuccess = False
    If sAdminUserID = "" Then '使用窗模式登入
        sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
    Else '使用轉換資料庫用戶ID登入
        sConnection = "Server=" & sServerInstanceName & ";  User ID=" & 取連線字串值(sAdminUserID) & _
        "; Password=" & 取連線字串值(sAdminPassword) & "; "
    End If
    Dim sqlConn As New SqlClient.SqlConnection(sConnection)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sSQL As String
    sSQL = "EXEC sp_dropsrvrolemember 'BUILTIN\Administrators', 'sysadmin'" & vbCrLf
    sSQL &= "EXEC sp_addsrvrolemember 'BUILTIN\Administrators', 'securityadmin'"
    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    Try
        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        psMessage = "'BUILTIN\Administrators' successfully modified on " & sServerInstanceName
        pbSuccess = True
    Catch ex As Exception
        psMessage = "'BUILTIN\Administrators' fail to modified on " & sServerInstanceName
    Finally
        sqlConn.Close()
    End Try
End Sub

''' <summary>
''' Always uses SQL Server authentication with the given admin ID, even when it is empty.
''' sp_password receives old password, new password and login name in that order, and a return value
''' of 0 is taken as success.
''' </summary>
Public Sub 改場合登入密碼(ByVal sServerInstanceName As String, ByVal sAdminUserID As String, ByVal sAdminPassword As String, _
                          ByVal sLoginName As String, ByVal sOldPassword As String, ByVal sNewPassword As String)
    pbSuccess = False
    sConnection = "Server=" & sServerInstanceName & ";  User ID=" & 取連線字串值(sAdminUserID) & _
    "; Password=" & 取連線字串值(sAdminPassword) & "; "
    Dim sqlConn As New SqlClient.SqlConnection(sConnection)
    Dim sqlComm As SqlClient.SqlCommand
    Dim sqlParams As SqlClient.SqlParameterCollection
    Dim sSQL As String = "EXEC sp_password @OldPassword, @NewPassword, @LoginName"

    sqlComm = New SqlClient.SqlCommand(sSQL, sqlConn)
    Try
        sqlParams = sqlComm.Parameters
        sqlParams.Clear()
        sqlParams.Add(New SqlClient.SqlParameter("RETURN", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        sqlParams.Add("@OldPassword", SqlDbType.NVarChar, 128).Value = If(sOldPassword, "")
        sqlParams.Add("@NewPassword", SqlDbType.NVarChar, 128).Value = If(sNewPassword, "")
        sqlParams.Add("@LoginName", SqlDbType.NVarChar, 128).Value = If(sLoginName, "")
        ' Only the local reference is cleared; the command still holds the parameters.
        sqlParams = Nothing

        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        If CShort(sqlComm.Parameters("RETURN").Value) = 0 Then
            psMessage = "Password successfully changed for '" & sLoginName & "' "
            pbSuccess = True
        Else
            psMessage = "Password failed to change for '" & sLoginName & "' "
        End If
    Catch ex As Exception
        psMessage = "Error in changing password for '" & sLoginName & "' "
        Throw ex
    Finally
        sqlConn.Close()
    End Try
End Sub

''' <summary>
''' Calls the stored procedure ChangeAdminPassword with no inputs, so it must exist in the default
''' database of the login used. A return value of 0 means success, and errors are rethrown after
''' psMessage is set.
''' </summary>
Public Sub 替場合登入行政密碼(ByVal sServerInstanceName As String, _
                             ByVal sAdminUserID As String, ByVal sAdminPassword As String)
    '須系統管理員權限：須放常用預儲程序於資料庫
    pbSuccess = False
    If sAdminUserID = "" Then '使用窗模式登入
        sConnection = "Server=" & sServerInstanceName & "; integrated security=SSPI; Trusted_Connection=yes; "
    Else '使用轉換資料庫用戶ID登入
        sConnection = "Server=" & sServerInstanceName & ";  User ID=" & 取連線字串值(sAdminUserID) & _
        "; Password=" & 取連線字串值(sAdminPassword) & "; "
    End If
    Dim sqlConn As New SqlClient.SqlConnection(sConnection)
    Dim sqlComm As New SqlClient.SqlCommand
    With sqlComm
        .Connection = sqlConn
        .CommandText = "ChangeAdminPassword"
        .CommandType = CommandType.StoredProcedure
    End With
    Try
        With sqlComm.Parameters
            .Clear()
            .Add(New SqlClient.SqlParameter("RETURN", SqlDbType.Int)).Direction = ParameterDirection.ReturnValue
        End With
        sqlConn.Open()
        sqlComm.ExecuteNonQuery()
        If CShort(sqlComm.Parameters("RETURN").Value) = 0 Then
            psMessage = "Password successfully changed for Administrator"
            pbSuccess = True
        Else
            psMessage = "Password failed to change for Administrator"
        End If
    Catch ex As Exception
        psMessage = "Error in changing password for Administrator"
        Throw ex
    Finally
        sqlConn.Close()
    End Try
End Sub
#End Region

#Region "Database Collections"
    Public uPAD As New struPADContent
    '' ======================================== Sentence Change End =================================================
    
    '' ======================================== Number Converting Begin =================================================
    Private sDollarPrefix As String      '元前詞
    Private sDollarSuffix As String      '元後詞
    Private sJoin As String              '連接詞
    Private sCentPrefix As String        '分前詞
    Private sCentSuffix As String        '分後詞
    Private sEnd As String               '完結辭

    '' ======================================== Number Converting End =================================================
#End Region

End Class
