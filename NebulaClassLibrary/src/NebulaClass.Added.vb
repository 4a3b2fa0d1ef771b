Imports System.IO
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' Members of NebulaClass that its callers use and the other pieces do not hold: the enums, the
''' string and path helpers, the data periods, the hash-table files, unit conversions and the
''' SQL Server checks.
''' </summary>
Partial Public Class NebulaClass

#Region "Enums"
    ''' <summary>
    ''' How a failure is reported: ALL and SYSTEM show a message box, BIN keeps quiet, NONE keeps
    ''' quiet and THROW_EX rethrows.
    ''' </summary>
    Public Enum ePOP
        ALL
        NONE
        SYSTEM
        BIN
        THROW_EX
    End Enum

    Public Enum eServerRole
        SystemAdmin
        SecurityAdmin
    End Enum

    Public Enum eDatabaseRole
        DataReader
        DenyDataReader
        DataWriter
        DenyDataWriter
        SecurityAdmin
        AccessAdmin
    End Enum

    ''' <summary>
    ''' Answer of 查遠程文件存在: Yes (same address), No (missing or moved in the same domain),
    ''' Redirect (moved to another domain) or Err.
    ''' </summary>
    Public Enum eExist
        Yes
        No
        Redirect
        Err
    End Enum
#End Region

#Region "Structures"
    Partial Public Structure struPADContent
        ''' <summary>True when the PAD file holds a BribeRex table.</summary>
        Dim By_Briberex As Boolean
    End Structure
#End Region

#Region "字串 String"
    ''' <summary>
    ''' The piece at iIndex (from 0) when sSentence is split at the delimiters; "" when there is no
    ''' such piece. "1.4.3" with index 1 and "."c gives "4".
    ''' </summary>
    Public Function 取指定資料(ByVal sSentence As String, ByVal iIndex As Integer, ByVal ParamArray cDelimiters() As Char) As String
        If sSentence Is Nothing Then Return ""
        aData = sSentence.Split(cDelimiters)
        If iIndex >= 0 And iIndex <= UBound(aData) Then
            Return aData(iIndex)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The piece after the last delimiter, or the whole sentence when it has none:
    ''' "Business_Suite.lsUserAccess" with "."c gives "lsUserAccess".
    ''' </summary>
    Public Function 取最後資料(ByVal sSentence As String, ByVal ParamArray cDelimiters() As Char) As String
        If sSentence Is Nothing Then Return ""
        Return sSentence.Substring(sSentence.LastIndexOfAny(cDelimiters) + 1)
    End Function

    ''' <summary>
    ''' Everything after the first delimiter, or "" when there is none: "www.a.com" with "."c
    ''' gives "a.com".
    ''' </summary>
    Public Function 取往後資料(ByVal sSentence As String, ByVal ParamArray cDelimiters() As Char) As String
        If sSentence Is Nothing Then Return ""
        Dim iPos As Integer = sSentence.IndexOfAny(cDelimiters)
        If iPos < 0 Then Return ""
        Return sSentence.Substring(iPos + 1)
    End Function

    ''' <summary>
    ''' Everything from character iStart (from 0) on: "frmCustomer" with 3 gives "Customer"; ""
    ''' when the sentence is shorter.
    ''' </summary>
    Public Function 取往後資料(ByVal sSentence As String, ByVal iStart As Integer) As String
        If sSentence Is Nothing OrElse sSentence.Length <= iStart Then Return ""
        Return sSentence.Substring(iStart)
    End Function

    ''' <summary>
    ''' Drops one trailing delimiter: "http://a.com/x/" with "/"c gives "http://a.com/x"; a
    ''' sentence not ending with the delimiter comes back unchanged.
    ''' </summary>
    Public Function 除最後資料(ByVal sSentence As String, ByVal cDelimiter As Char) As String
        If sSentence Is Nothing Then Return ""
        If sSentence.EndsWith(cDelimiter) Then
            Return sSentence.Substring(0, sSentence.Length - 1)
        Else
            Return sSentence
        End If
    End Function

    ''' <summary>
    ''' Cuts the sentence at the first delimiter: "a.com/x?id=1" with "?"c gives "a.com/x", or
    ''' "a.com/x?" when bKeepDelimiter is True. Without the delimiter it comes back unchanged.
    ''' </summary>
    Public Function 除往後資料(ByVal sSentence As String, ByVal cDelimiter As Char, ByVal bKeepDelimiter As Boolean) As String
        If sSentence Is Nothing Then Return ""
        Dim iPos As Integer = sSentence.IndexOf(cDelimiter)
        If iPos < 0 Then Return sSentence
        If bKeepDelimiter Then iPos += 1
        Return sSentence.Substring(0, iPos)
    End Function

    ''' <summary>
    ''' Cuts the sentence at the last delimiter: "1.2.3.4:8080" with ":"c gives "1.2.3.4", or
    ''' "1.2.3.4:" when bKeepDelimiter is True. Without the delimiter it comes back unchanged.
    ''' </summary>
    Public Function 除最後往後資料(ByVal sSentence As String, ByVal cDelimiter As Char, ByVal bKeepDelimiter As Boolean) As String
        If sSentence Is Nothing Then Return ""
        Dim iPos As Integer = sSentence.LastIndexOf(cDelimiter)
        If iPos < 0 Then Return sSentence
        If bKeepDelimiter Then iPos += 1
        Return sSentence.Substring(0, iPos)
    End Function

    ''' <summary>
    ''' True when the sentence contains any of the words, ignoring case. Nothing contains no word.
    ''' </summary>
    Public Function 查句子含字(ByVal sSentence As String, ByVal ParamArray sWords() As String) As Boolean
        If sSentence Is Nothing Or sWords Is Nothing Then Return False
        For Each sWord As String In sWords
            If sWord IsNot Nothing AndAlso sSentence.IndexOf(sWord, StringComparison.OrdinalIgnoreCase) >= 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' 查句子含字 on the sentence held by the Sentence property.
    ''' </summary>
    Public Function 查句含字(ByVal ParamArray sWords() As String) As Boolean
        Return 查句子含字(_Sentence, sWords)
    End Function

    ''' <summary>
    ''' True when the word equals one of the words, with or without regard to case.
    ''' </summary>
    Public Function 查字等於字(ByVal sWord As String, ByVal bCaseSensitive As Boolean, ByVal ParamArray sWords() As String) As Boolean
        If sWord Is Nothing Or sWords Is Nothing Then Return False
        For Each s As String In sWords
            If String.Compare(sWord, s, Not bCaseSensitive) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when the text is neither Nothing nor empty after trimming.
    ''' </summary>
    Public Function 查非無非空(ByVal sText As String) As Boolean
        Return sText IsNot Nothing AndAlso sText.Trim <> ""
    End Function

    ''' <summary>
    ''' Only the digits 0 to 9 of the text, in order: "123-456 78" gives "12345678", "n2" gives "2".
    ''' </summary>
    Public Function 取淨數字(ByVal sText As String) As String
        Dim sb As New StringBuilder
        If sText IsNot Nothing Then
            For Each c As Char In sText
                If c >= "0"c And c <= "9"c Then sb.Append(c)
            Next
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Puts iSpace spaces between the characters: "1234" with 1 gives "1 2 3 4".
    ''' </summary>
    Public Function 加字間空格(ByVal sText As String, ByVal iSpace As Integer) As String
        If sText Is Nothing OrElse sText.Length = 0 Then Return ""
        Dim sb As New StringBuilder(sText.Substring(0, 1))
        For i As Integer = 1 To sText.Length - 1
            sb.Append(" "c, Math.Max(iSpace, 0))
            sb.Append(sText.Chars(i))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Removes the symbol from a caption: "&amp;Save" with "&amp;"c gives "Save".
    ''' </summary>
    Public Function 除句間符號(ByVal sText As String, ByVal cSymbol As Char) As String
        If sText Is Nothing Then Return ""
        Return sText.Replace(cSymbol.ToString, "")
    End Function

    ''' <summary>
    ''' Drops the lower-case type code in front of a control or form name, since the type is kept
    ''' apart: "lblCustomerName" gives "CustomerName", "frmCustomer" gives "Customer". A name with
    ''' no such code (a grid column "CustomerName", an all lower-case name) comes back unchanged.
    ''' </summary>
    Public Function 除物件名重複種類碼(ByVal sName As String) As String
        If sName Is Nothing Then Return ""
        Dim i As Integer = 0
        Do While i < sName.Length AndAlso Char.IsLower(sName.Chars(i))
            i += 1
        Loop
        If i = 0 Or i = sName.Length Then Return sName
        Return sName.Substring(i)
    End Function

    ''' <summary>
    ''' The address lines in the layout of AddressFormatComboBox (0 Europe, 1 US, 2 China, 3
    ''' Japan), joined by CR LF. Parts sharing a line are joined by sComma and a space (by sComma
    ''' alone in the China and Japan layouts); empty parts and lines are left out.
    ''' </summary>
    Public Function 組地址(ByVal sPlace As String, ByVal sPostalCode As String, ByVal sCity As String, _
                         ByVal sState As String, ByVal sCountry As String, ByVal iAddressFormat As Integer, _
                         ByVal sComma As String) As String
        Dim sJoin As String = sComma & " "
        Dim aLines()() As String
        Select Case iAddressFormat
            Case 1
                aLines = New String()() {New String() {sPlace}, New String() {sCity, sState, sPostalCode}, New String() {sCountry}}
            Case 2
                sJoin = sComma
                aLines = New String()() {New String() {sCountry, sState, sCity, sPlace}, New String() {sPostalCode}}
            Case 3
                sJoin = sComma
                aLines = New String()() {New String() {sPostalCode}, New String() {sCountry, sState, sCity, sPlace}}
            Case Else
                aLines = New String()() {New String() {sPlace}, New String() {sPostalCode, sCity}, New String() {sState}, New String() {sCountry}}
        End Select

        Dim lstLines As New Collections.Generic.List(Of String)
        For Each aLine As String() In aLines
            Dim lstParts As New Collections.Generic.List(Of String)
            For Each sPart As String In aLine
                If 查非無非空(sPart) Then lstParts.Add(sPart.Trim)
            Next
            If lstParts.Count > 0 Then lstLines.Add(String.Join(If(sJoin, ""), lstParts.ToArray))
        Next
        Return String.Join(vbCrLf, lstLines.ToArray)
    End Function
#End Region

#Region "數字 Number"
    ''' <summary>
    ''' Keeps a row index within 0 and iMax: an index past the last row becomes the last row.
    ''' </summary>
    Public Function 修超出為正整數(ByVal iValue As Integer, ByVal iMax As Integer) As Integer
        If iValue > iMax Then iValue = iMax
        If iValue < 0 Then iValue = 0
        Return iValue
    End Function

    ''' <summary>
    ''' A number code from the date and the present time of day plus iSecondAdd seconds, as
    ''' yyMMddHHmmss; each further second gives the next code to try.
    ''' </summary>
    Public Function 編自動日期碼(ByVal dDate As Date, ByVal iSecondAdd As Integer) As String
        Return dDate.Date.Add(Now.TimeOfDay).AddSeconds(iSecondAdd).ToString("yyMMddHHmmss")
    End Function

    ''' <summary>
    ''' The amount in English words for cheques and vouchers:
    ''' [sBegin] sDollarPrefix words sDollarSuffix [sJoin sCentPrefix words sCentSuffix] sEnd.
    ''' iCurrencyDecimal is the currency's number of decimals and iSmallerUnitDecimal the decimals
    ''' kept in the smaller unit, so the smaller unit is 10 ^ (iCurrencyDecimal -
    ''' iSmallerUnitDecimal) parts of the currency. 1234.5 with 2, 0, "Dollars", "", "And", "Cents",
    ''' "", "Only" gives "Dollars One Thousand Two Hundred Thirty-Four And Cents Fifty Only". The
    ''' smaller-unit part is left out when it is zero.
    ''' </summary>
    Public Function 翻金額為拉丁文(ByVal dAmount As Decimal, ByVal iCurrencyDecimal As Byte, ByVal iSmallerUnitDecimal As Byte, _
                              ByVal sDollarPrefix As String, ByVal sDollarSuffix As String, ByVal sJoin As String, _
                              ByVal sCentPrefix As String, ByVal sCentSuffix As String, ByVal sEnd As String, _
                              ByVal sBegin As String) As String
        Me.sDollarPrefix = sDollarPrefix
        Me.sDollarSuffix = sDollarSuffix
        Me.sJoin = sJoin
        Me.sCentPrefix = sCentPrefix
        Me.sCentSuffix = sCentSuffix
        Me.sEnd = sEnd

        Dim lstWords As New Collections.Generic.List(Of String)
        If 查非無非空(sBegin) Then lstWords.Add(sBegin.Trim)
        If dAmount < 0 Then lstWords.Add("Minus")
        dAmount = Math.Round(Math.Abs(dAmount), iCurrencyDecimal, MidpointRounding.AwayFromZero)

        Dim dWhole As Decimal = Decimal.Truncate(dAmount)
        Dim iUnitDigits As Integer = Math.Max(CInt(iCurrencyDecimal) - CInt(iSmallerUnitDecimal), 0)
        Dim dCent As Decimal = (dAmount - dWhole) * CDec(10 ^ iUnitDigits)

        If 查非無非空(sDollarPrefix) Then lstWords.Add(sDollarPrefix.Trim)
        lstWords.Add(fcnNumberInWords(dWhole))
        If 查非無非空(sDollarSuffix) Then lstWords.Add(sDollarSuffix.Trim)
        If dCent > 0 Then
            If 查非無非空(sJoin) Then lstWords.Add(sJoin.Trim)
            If 查非無非空(sCentPrefix) Then lstWords.Add(sCentPrefix.Trim)
            Dim dCentWhole As Decimal = Decimal.Truncate(dCent)
            lstWords.Add(fcnNumberInWords(dCentWhole))
            If dCent > dCentWhole Then
                ' The decimals kept in the smaller unit are read digit by digit: 50.5 gives "Fifty
                ' Point Five".
                lstWords.Add("Point")
                For Each c As Char In (dCent - dCentWhole).ToString(Globalization.CultureInfo.InvariantCulture).Substring(2).TrimEnd("0"c)
                    lstWords.Add(fcnNumberInWords(CDec(c.ToString)))
                Next
            End If
            If 查非無非空(sCentSuffix) Then lstWords.Add(sCentSuffix.Trim)
        End If
        If 查非無非空(sEnd) Then lstWords.Add(sEnd.Trim)
        Return String.Join(" ", lstWords.ToArray)
    End Function

    Private Function fcnNumberInWords(ByVal dNumber As Decimal) As String
        Dim aOnes() As String = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", _
                                 "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Dim aTens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
        Dim aScales() As String = {"", "Thousand", "Million", "Billion", "Trillion", "Quadrillion", "Quintillion", "Sextillion", "Septillion", "Octillion"}
        If dNumber = 0 Then Return aOnes(0)

        Dim lstGroups As New Collections.Generic.List(Of String)
        Dim iScale As Integer = 0
        Do While dNumber > 0
            Dim iGroup As Integer = CInt(dNumber Mod 1000)
            dNumber = Decimal.Truncate(dNumber / 1000)
            If iGroup > 0 Then
                Dim lstGroup As New Collections.Generic.List(Of String)
                If iGroup >= 100 Then
                    lstGroup.Add(aOnes(iGroup \ 100) & " Hundred")
                    iGroup = iGroup Mod 100
                End If
                If iGroup >= 20 Then
                    lstGroup.Add(aTens(iGroup \ 10) & If(iGroup Mod 10 > 0, "-" & aOnes(iGroup Mod 10), ""))
                ElseIf iGroup > 0 Then
                    lstGroup.Add(aOnes(iGroup))
                End If
                If iScale > 0 Then lstGroup.Add(aScales(iScale))
                lstGroups.Insert(0, String.Join(" ", lstGroup.ToArray))
            End If
            iScale += 1
        Loop
        Return String.Join(" ", lstGroups.ToArray)
    End Function
#End Region

#Region "單位 Unit"
    ''' <summary>
    ''' A length in millimetres (sMeasurement "mm") or inches (any other) as report points, the
    ''' twips (1/1440 inch) in which report objects are placed: 25.4 mm or 1 inch give 1440.
    ''' </summary>
    Public Function 變長度為點(ByVal dLength As Decimal, ByVal sMeasurement As String) As Integer
        If String.Compare(sMeasurement, "mm", True) = 0 Then
            Return CInt(Math.Round(dLength / 25.4D * 1440D, MidpointRounding.AwayFromZero))
        Else
            Return CInt(Math.Round(dLength * 1440D, MidpointRounding.AwayFromZero))
        End If
    End Function

    ''' <summary>
    ''' Report points (twips) back to millimetres (sMeasurement "mm") or inches (any other).
    ''' </summary>
    Public Function 變點為長度(ByVal iPoint As Integer, ByVal sMeasurement As String) As Decimal
        If String.Compare(sMeasurement, "mm", True) = 0 Then
            Return CDec(iPoint) / 1440D * 25.4D
        Else
            Return CDec(iPoint) / 1440D
        End If
    End Function

    ''' <summary>
    ''' A length in millimetres (sMeasurement "mm") or inches (any other) as screen pixels at 96
    ''' pixels an inch.
    ''' </summary>
    Public Function 變長度為像素(ByVal dLength As Decimal, ByVal sMeasurement As String) As Decimal
        If String.Compare(sMeasurement, "mm", True) = 0 Then
            Return dLength / 25.4D * 96D
        Else
            Return dLength * 96D
        End If
    End Function
#End Region

#Region "日期 Date"
    ''' <summary>
    ''' First day of a data period named as in RalleTro's PeriodComboBox ("Today", "This Month",
    ''' ...); "&lt;All&gt;" and any other text give 1/1/1990.
    ''' </summary>
    Public Function 取時期之開始日(ByVal sPeriod As String) As Date
        Return fcnPeriod(sPeriod)(0)
    End Function

    ''' <summary>
    ''' Last day of a data period named as in RalleTro's PeriodComboBox; "&lt;All&gt;" and any
    ''' other text give 12/31/2078.
    ''' </summary>
    Public Function 取時期之結束日(ByVal sPeriod As String) As Date
        Return fcnPeriod(sPeriod)(1)
    End Function

    Private Function fcnPeriod(ByVal sPeriod As String) As Date()
        Dim dToday As Date = Today
        Dim dWeek As Date = dToday.AddDays(-CInt(dToday.DayOfWeek))
        Dim dMonth As New Date(dToday.Year, dToday.Month, 1)
        Dim dQuarter As New Date(dToday.Year, ((dToday.Month - 1) \ 3) * 3 + 1, 1)
        Dim dYear As New Date(dToday.Year, 1, 1)
        Select Case sPeriod
            Case "Today"
                Return New Date() {dToday, dToday}
            Case "Yesterday"
                Return New Date() {dToday.AddDays(-1), dToday.AddDays(-1)}
            Case "This Week"
                Return New Date() {dWeek, dWeek.AddDays(6)}
            Case "Last Week"
                Return New Date() {dWeek.AddDays(-7), dWeek.AddDays(-1)}
            Case "This Month"
                Return New Date() {dMonth, dMonth.AddMonths(1).AddDays(-1)}
            Case "Last Month"
                Return New Date() {dMonth.AddMonths(-1), dMonth.AddDays(-1)}
            Case "This Quarter"
                Return New Date() {dQuarter, dQuarter.AddMonths(3).AddDays(-1)}
            Case "Last Quarter"
                Return New Date() {dQuarter.AddMonths(-3), dQuarter.AddDays(-1)}
            Case "This Year"
                Return New Date() {dYear, dYear.AddYears(1).AddDays(-1)}
            Case "Last Year"
                Return New Date() {dYear.AddYears(-1), dYear.AddDays(-1)}
            Case Else
                Return New Date() {#1/1/1990#, #12/31/2078#}
        End Select
    End Function

    ''' <summary>
    ''' The date and time as the argument list of a report formula DateTime: 5 Jan 2024 14:30
    ''' gives "(2024, 1, 5, 14, 30, 0)", used after "DATETIME " in selection formulas.
    ''' </summary>
    Public Function 翻為報告日期(ByVal dDate As Date) As String
        Return "(" & dDate.Year & ", " & dDate.Month & ", " & dDate.Day & ", " & _
               dDate.Hour & ", " & dDate.Minute & ", " & dDate.Second & ")"
    End Function
#End Region

#Region "報告 Report"
    ''' <summary>
    ''' The kind of a report object as text, as listed by RalleTro's ReportObjectTypeComboBox:
    ''' "TextObject", "FieldObject", "BlobFieldObject" ...
    ''' </summary>
    Public Function 取報告物件種類(ByVal objReportObject As Object) As String
        Return objReportObject.Kind.ToString
    End Function
#End Region

#Region "散列表 Hash table files"
    ''' <summary>
    ''' Sets the key to the value (adding it when new) and returns the same table; a table of
    ''' Nothing is made new first.
    ''' </summary>
    Public Function 維散列表(ByVal htHashTable As Collections.Hashtable, ByVal sKey As String, ByVal oValue As Object) As Collections.Hashtable
        If htHashTable Is Nothing Then htHashTable = New Collections.Hashtable
        htHashTable(sKey) = oValue
        Return htHashTable
    End Function

    ''' <summary>
    ''' Reads a table written by 存散列表至二元檔. A file that does not exist yet gives a new empty
    ''' table; a file that cannot be read gives an empty table after the message (bPopMessage) or
    ''' throws.
    ''' </summary>
    Public Function 開二元檔至散列表(ByVal pathBinFilePath As String, ByVal bPopMessage As Boolean) As Collections.Hashtable
        Dim htResult As Collections.Hashtable
        pbSuccess = False
        If Not File.Exists(pathBinFilePath) Then Return New Collections.Hashtable
        Try
            fs = File.OpenRead(pathBinFilePath)
            Try
                htResult = CType(fmtBinary.Deserialize(fs), Collections.Hashtable)
            Finally
                fs.Close()
            End Try
            pbSuccess = True
            Return htResult
        Catch ex As Exception
            If bPopMessage Then
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Open binary file")
            Else
                Throw ex
            End If
            Return New Collections.Hashtable
        End Try
    End Function

    ''' <summary>
    ''' Reads "Key=Value" lines of a text file (as Module.ini) into a table; blank lines, lines
    ''' starting with ";" or "[" and lines without "=" are skipped. Key and value are trimmed.
    ''' </summary>
    Public Function 開文件檔至散列表(ByVal pathTextFile As String, ByVal bPopMessage As Boolean) As Collections.Hashtable
        Dim htResult As New Collections.Hashtable
        pbSuccess = False
        Try
            For Each sLine As String In File.ReadAllLines(pathTextFile)
                sLine = sLine.Trim
                If sLine <> "" And Not sLine.StartsWith(";") And Not sLine.StartsWith("[") And sLine.IndexOf("="c) > 0 Then
                    htResult(sLine.Substring(0, sLine.IndexOf("="c)).Trim) = sLine.Substring(sLine.IndexOf("="c) + 1).Trim
                End If
            Next
            pbSuccess = True
        Catch ex As Exception
            If bPopMessage Then
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Open text file")
            Else
                Throw ex
            End If
        End Try
        Return htResult
    End Function

    ''' <summary>
    ''' Reads an XML file (with or without schema) into a data set named after its root element.
    ''' </summary>
    Public Function 開XML檔至數據集(ByVal pathXMLFile As String, ByVal bPopMessage As Boolean) As DataSet
        Dim dsResult As New DataSet
        pbSuccess = False
        Try
            dsResult.ReadXml(pathXMLFile)
            pbSuccess = True
        Catch ex As Exception
            If bPopMessage Then
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Open XML file")
            Else
                Throw ex
            End If
        End Try
        Return dsResult
    End Function
#End Region

#Region "SQL Server"
    ''' <summary>
    ''' True when the SQL Server instance (e.g. "\NEBULA2K") of this computer is installed and lets
    ''' the Windows account in (integrated security), as a Windows administrator is let in.
    ''' </summary>
    Public Function 檢已安裝場合_是視窗行政官(ByVal sInstanceName As String) As Boolean
        Return fcnCanConnect("Server=" & SystemInformation.ComputerName & sInstanceName & "; DataBase = Master; integrated security=SSPI; Trusted_Connection=yes; Connect Timeout=5; ")
    End Function

    ''' <summary>
    ''' True when the database engine answers and the database opens: with Windows sign-in when no
    ''' user ID is given, else with the user ID and password.
    ''' </summary>
    Public Function 檢已安裝和啟動資料庫引擎(ByVal sServerName As String, ByVal sDatabase As String, _
                                  ByVal sUserID As String, ByVal sPassword As String) As Boolean
        If sUserID = "" Then
            Return fcnCanConnect("Server=" & sServerName & "; DataBase = " & sDatabase & "; integrated security=SSPI; Trusted_Connection=yes; Connect Timeout=5; ")
        Else
            Return fcnCanConnect("Server=" & sServerName & "; DataBase = " & sDatabase & "; User ID=" & 取連線字串值(sUserID) & "; Password=" & 取連線字串值(sPassword) & "; Connect Timeout=5; ")
        End If
    End Function

    ''' <summary>A sign-in of its own: a pooled connection, signed in before (e.g. with a password since changed), proves nothing.</summary>
    Private Function fcnCanConnect(ByVal sConnectionString As String) As Boolean
        Dim conn As New SqlConnection(sConnectionString & "Pooling=false; ")
        psMessage = ""
        Try
            conn.Open()
            Return True
        Catch ex As Exception
            psMessage = ex.Message
            Return False
        Finally
            conn.Close()
        End Try
    End Function
#End Region

End Class
