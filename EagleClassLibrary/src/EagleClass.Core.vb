Imports System.Data.SqlClient

''' <summary>
''' Core members: version and scripts, translation, options, help, forms and menus, users and
''' rights, automatic numbering, configuration and licence, print settings and the organization and
''' currency basics read at login and on every form.
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Enum
    '-----------------------------------------------------------------------------------------------------
#Region "Enum"

    ''' <summary>Which decimal-places option 取選擇值_小數點 reads.</summary>
    Public Enum eDecimal
        ''' <summary>
        ''' Each member here is turned into one option name by the Select Case in 取選擇值_小數點. A member
        ''' added here without a matching Case leaves the option name empty, so the lookup does not
        ''' read any of the decimal options.
        ''' </summary>
        CURRENCY
        EXCHANGE_RATE
        MATERIAL_QUANTITY
        PERCENT
        PRODUCT_QUANTITY
        UNIT_COST
        UNIT_PRICE
    End Enum

    ''' <summary>
    ''' A list a FieldComboBox shows, given as its DisplayField; the values are those of
    ''' FieldComboBox.eField (20: suppliers by name and branch).
    ''' </summary>
    Public Enum eReportField
        ''' <summary>
        ''' Callers can convert between this enum and FieldComboBox.eField by value only while both
        ''' give this member the number 20.
        ''' </summary>
        SupplierNameBranch = 20
    End Enum

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Result fields
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    ''' <summary>
    ''' Starts as "" and changes only through the write-only Version property.
    ''' </summary>
    Private _Version As String = ""
    ''' <summary>
    ''' 創散列表_結構 uses this number first. While it is still 0 because VerValue has not been set, that
    ''' method works the number out from its own sVersion argument instead.
    ''' </summary>
    Private _VerValue As Integer
    ''' <summary>
    ''' Two decimal places is the default until CurrencyDecimal is set. The properties are
    ''' write-only, so callers cannot read the value back through them.
    ''' </summary>
    Private _CurrencyDecimal As Short = 2
    ''' <summary>
    ''' Same default of 2 as the currency field, changed only through UnitCostDecimal.
    ''' </summary>
    Private _UnitCostDecimal As Short = 2
    ''' <summary>
    ''' Same default of 2, changed only through UnitPriceDecimal.
    ''' </summary>
    Private _UnitPriceDecimal As Short = 2

    '讀幫助
    Public psHelpTipTitle As String = ""
    ''' <summary>
    ''' These public result fields belong to the instance and are shared by every caller of it. Each
    ''' read method overwrites its own group, so a caller must copy the values before the next read
    ''' of the same kind.
    ''' </summary>
    Public psHelpTipNote As String = ""
    '讀翻譯
    Public psUserText As String = ""
    ''' <summary>
    ''' 讀翻譯 clears this to "" before its query, so it stays "" when the control has no translation
    ''' or the query fails.
    ''' </summary>
    Public psShortForm As String = ""
    '讀自動號碼
    Public psFirstNo As String = ""
    ''' <summary>
    ''' Together with piDigitLength this splits psFirstNo into its prefix and its running digits.
    ''' Both are 0 after a read that finds no format.
    ''' </summary>
    Public piPrefixLength As Short
    ''' <summary>
    ''' This is the count of running digits at the end of the number. fcnNextNo pads each new number
    ''' to this width.
    ''' </summary>
    Public piDigitLength As Short
    '讀用戶權限
    Public palPurchasing As Byte
    ''' <summary>
    ''' Invoicing level, read the same way as palPurchasing.
    ''' </summary>
    Public palInvoicing As Byte
    ''' <summary>
    ''' Warehousing level, 0 when the person has no access row.
    ''' </summary>
    Public palWarehousing As Byte
    ''' <summary>
    ''' ProductSale level, 0 when the person has no access row.
    ''' </summary>
    Public palProductSale As Byte
    ''' <summary>
    ''' FinanceTool level, 0 when the person has no access row.
    ''' </summary>
    Public palFinanceTool As Byte
    ''' <summary>
    ''' Contact level, 0 when the person has no access row.
    ''' </summary>
    Public palContact As Byte
    ''' <summary>
    ''' True when the person's access row marks its rights as global. It is reset to False before
    ''' each read.
    ''' </summary>
    Public pbIsGlobal As Boolean
    ''' <summary>
    ''' 讀用戶權限 sets this to -1 when there is no access row, which keeps that case apart from
    ''' organization 0. 讀組織 also writes this field, so the last of the two calls decides its value.
    ''' </summary>
    Public piOrganizationID As Short
    '翻老鷹開鎖碼
    Public pbKeyCorrect As Boolean
    ''' <summary>
    ''' Always "" after 翻老鷹開鎖碼, together with pbKeyCorrect = False.
    ''' </summary>
    Public psEagleLicense As String = ""
    '解讀最後列印設定
    Public pbPortrait As Boolean
    ''' <summary>
    ''' pbPortrait and pbLandscape are parsed separately from the stored text, so both could be True
    ''' or both False if the stored text says so.
    ''' </summary>
    Public pbLandscape As Boolean
    ''' <summary>
    ''' The offsets are added to every report object's left and top by fcnSettingRecord when callers
    ''' pass these values on.
    ''' </summary>
    Public piLeftOffset As Integer
    ''' <summary>
    ''' The top offset is parsed the same way as the left one, and is 0 without a stored setting.
    ''' </summary>
    Public piTopOffset As Integer
    ''' <summary>
    ''' May contain "|" because 解讀最後列印設定 joins back every field from the fifth one on.
    ''' </summary>
    Public psPrinterName As String = ""
    '讀組織
    Public piCompanyID As Integer
    ''' <summary>
    ''' 讀貨幣 also writes this field, so after both reads it holds the currency read last.
    ''' </summary>
    Public piCurrencyID As Short
    ''' <summary>
    ''' Taken from the company row through a LEFT JOIN, so it is 0 when the organization has no
    ''' company.
    ''' </summary>
    Public piCommunicationID As Integer
    ''' <summary>
    ''' "" when the organization has no company row.
    ''' </summary>
    Public psCompanyName As String = ""
    ''' <summary>
    ''' Plain text for letterheads, the same column that 取組織位置聯絡 reads.
    ''' </summary>
    Public ptLocationContact As String = ""
    ''' <summary>
    ''' The organization's note, "" when it is NULL.
    ''' </summary>
    Public ptOrganizationNote As String = ""
    ''' <summary>
    ''' Comes from the Communication row of the company, so it is "" when either join finds nothing.
    ''' </summary>
    Public ptMailAddress As String = ""
    '讀組織標誌
    Public pgLogo As Byte()
    ''' <summary>
    ''' 讀組織標誌 sets all five pictures to Nothing first. Each stays Nothing when its column holds no
    ''' picture.
    ''' </summary>
    Public pgArtisticName As Byte()
    ''' <summary>
    ''' Raw picture bytes as stored; nothing is decoded here.
    ''' </summary>
    Public pgAccreditor As Byte()
    ''' <summary>
    ''' Same handling as pgLogo.
    ''' </summary>
    Public pgCertificationBody As Byte()
    ''' <summary>
    ''' Same handling as pgLogo.
    ''' </summary>
    Public pgTradeMark As Byte()
    '讀組織標誌尺寸
    Public piLogoWidth As Integer
    ''' <summary>
    ''' 讀組織標誌尺寸 resets these sizes to 0 and then reads them. 維散列表_標誌報告物件設定 reads them straight after
    ''' that call.
    ''' </summary>
    Public piLogoHeight As Integer
    ''' <summary>
    ''' In 維散列表_標誌報告物件設定 a width of 0 hides the matching picture.
    ''' </summary>
    Public piArtisticNameWidth As Integer
    ''' <summary>
    ''' In that method a height of 0 also hides the picture.
    ''' </summary>
    Public piArtisticNameHeight As Integer
    ''' <summary>
    ''' Same rule as the other widths: 0 hides the picture.
    ''' </summary>
    Public piAccreditorWidth As Integer
    ''' <summary>
    ''' Same rule as the other heights: 0 hides the picture.
    ''' </summary>
    Public piAccreditorHeight As Integer
    ''' <summary>
    ''' Same rule as the other widths: 0 hides the picture.
    ''' </summary>
    Public piCertificationBodyWidth As Integer
    ''' <summary>
    ''' Same rule as the other heights: 0 hides the picture.
    ''' </summary>
    Public piCertificationBodyHeight As Integer
    ''' <summary>
    ''' Same rule as the other widths: 0 hides the picture.
    ''' </summary>
    Public piTradeMarkWidth As Integer
    ''' <summary>
    ''' Same rule as the other heights: 0 hides the picture.
    ''' </summary>
    Public piTradeMarkHeight As Integer
    '讀貨幣
    Public psCurrencyName As String = ""
    ''' <summary>
    ''' 讀貨幣 does not reset this before reading, so an unknown currency leaves the symbol of the
    ''' previous read.
    ''' </summary>
    Public psSymbol As String = ""
    ''' <summary>
    ''' Same rule as psSymbol: it is kept from the previous read when no currency row is found.
    ''' </summary>
    Public psSmallerUnit As String = ""

    ''' <summary>The program's version text, e.g. "1.4.3".</summary>
    Public WriteOnly Property Version() As String
        Set(ByVal Value As String)
            ' The value is only stored; the class keeps it in _Version.
            _Version = Value
        End Set
    End Property

    ''' <summary>The program's version as a number, e.g. 143.</summary>
    Public WriteOnly Property VerValue() As Integer
        Set(ByVal Value As Integer)
            ' 創散列表_結構 uses this value and parses its own version text only while this is 0.
            _VerValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Each of the decimal properties only overwrites its field; there is no way to read the value
    ''' back through the property.
    ''' </summary>
    Public WriteOnly Property CurrencyDecimal() As Short
        Set(ByVal Value As Short)
            ' A new value replaces the default of 2.
            _CurrencyDecimal = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only, like CurrencyDecimal.
    ''' </summary>
    Public WriteOnly Property UnitCostDecimal() As Short
        Set(ByVal Value As Short)
            ' A new value replaces the default of 2.
            _UnitCostDecimal = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only, like CurrencyDecimal.
    ''' </summary>
    Public WriteOnly Property UnitPriceDecimal() As Short
        Set(ByVal Value As Short)
            ' A new value replaces the default of 2.
            _UnitPriceDecimal = Value
        End Set
    End Property

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Database scripts and version
    '-----------------------------------------------------------------------------------------------------
#Region "Database"

    ''' <summary>
    ''' Runs a script batch by batch; a line holding only GO ends a batch. An error stops the script
    ''' and is thrown to the caller.
    ''' </summary>
    Public Sub 執行SQL碼(ByVal sScript As String)
        ' Collects the lines of the current batch. It is reused for every batch rather than
        ' created again.
        Dim sbBatch As New System.Text.StringBuilder
        ' CRLF is first turned into LF so each line splits once. The extra vbLf ensures the last
        ' line is followed by a break. For example "A" & vbCrLf & "GO" & vbCrLf & "B" gives the
        ' lines A, GO, B and one empty line.
        For Each sLine As String In (sScript & vbLf).Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            ' The line is trimmed and upper-cased, so " go " ends a batch. A line such as "GO 5"
            ' or "GO --note" is not a separator and is sent to the server as part of the batch.
            If sLine.Trim.ToUpper = "GO" Then
                ' The batch gathered so far runs before the next one starts, so later batches can
                ' use objects that earlier ones create.
                sbrExecuteBatch(sbBatch.ToString)
                ' Setting Length to 0 empties the builder for the next batch.
                sbBatch.Length = 0
            Else
                ' Lines are joined back with CRLF whatever line ends the script used.
                sbBatch.Append(sLine).Append(vbCrLf)
            End If
        Next
        ' Runs the text after the last GO, or the whole script when it has no GO. A script ending
        ' in GO leaves only the empty closing line here, and sbrExecuteBatch skips it.
        sbrExecuteBatch(sbBatch.ToString)
    End Sub

    Private Sub sbrExecuteBatch(ByVal sBatch As String)
        ' Consecutive GO lines, a GO on the first line or a closing GO produce blank batches,
        ' which are dropped here instead of being sent.
        If sBatch.Trim = "" Then Exit Sub
        ' There is no Try here or in 執行SQL碼. An error in one batch therefore stops the loop, and
        ' later batches never run.
        fcnExecute(sBatch)
    End Sub

    ''' <summary>Lets every user run the stored procedure.</summary>
    Public Sub 增大眾執行權(ByVal sProcedureName As String)
        ' Each "]" is doubled so that the whole name stays inside one bracketed identifier. A name
        ' written as schema.name therefore becomes a single identifier containing the dot, not a
        ' schema and a name.
        fcnExecute("GRANT EXECUTE ON [" & sProcedureName.Replace("]", "]]") & "] TO public")
    End Sub

    ''' <summary>The version of the database, e.g. "1.4.3"; "" when none is recorded.</summary>
    Public Function 取資料庫版本() As String
        Try
            ' Sorting the three parts in descending order puts the newest recorded version in the
            ' first row.
            Dim dtVersion As DataTable = fcnDataTable("SELECT Major, Minor, Revision FROM DBVersion ORDER BY Major DESC, Minor DESC, Revision DESC")
            ' An empty DBVersion table is the "none recorded" case.
            If dtVersion.Rows.Count = 0 Then Return ""
            With dtVersion.Rows(0)
                ' Only the first row of the sorted table is used. A NULL part makes CStr throw,
                ' and that ends in the Catch below with "".
                Return CStr(.Item("Major")) & "." & CStr(.Item("Minor")) & "." & CStr(.Item("Revision"))
            End With
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取資料庫版本")
            ' Errors come back as "", the same value as an empty table. 取資料庫版本值 therefore turns
            ' both into 0.
            Return ""
        End Try
    End Function

    ''' <summary>The version of the database as a number, "1.4.3" giving 143; 0 when none is recorded.</summary>
    Public Function 取資料庫版本值() As Integer
        ' Reads the version text once and converts it here.
        Dim sVersion As String = 取資料庫版本()
        If sVersion = "" Then Return 0
        ' The dots are removed, not weighted: "1.4.3" gives 143, but "1.10.0" gives 1100. The
        ' number matches PRODUCT_VERSION's scheme only while each part after the first is a single
        ' digit.
        Return CInt(sVersion.Replace(".", ""))
    End Function

    ''' <summary>Records the version the database has been brought to.</summary>
    Public Sub 維資料庫版本(ByVal iMajor As Short, ByVal iMinor As Short, ByVal iRevision As Short, ByVal ePopMessage As ePOP)
        ' pbSuccess is set to True at the start of every write, so a value left by an earlier call
        ' is not seen. Errors go to sbrPOP with the caller's ePopMessage.
        pbSuccess = True
        Try
            ' When the version row exists, only its UpdateDate is refreshed. When fcnExecute
            ' returns 0 for this UPDATE, the row is added below.
            If fcnExecute("UPDATE DBVersion SET UpdateDate = @UpdateDate WHERE Major = @Major AND Minor = @Minor AND Revision = @Revision", _
                          "@UpdateDate", Now, "@Major", iMajor, "@Minor", iMinor, "@Revision", iRevision) = 0 Then
                ' The values are given as name and value pairs, so their order differs from the
                ' UPDATE's without changing their meaning.
                fcnExecute("INSERT INTO DBVersion (Major, Minor, Revision, UpdateDate) VALUES (@Major, @Minor, @Revision, @UpdateDate)", _
                           "@Major", iMajor, "@Minor", iMinor, "@Revision", iRevision, "@UpdateDate", Now)
            End If
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "維資料庫版本")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Translation
    '-----------------------------------------------------------------------------------------------------
#Region "Translation"

    ''' <summary>The organization's translations as a data set with table dtTranslate.</summary>
    Public Function 選翻譯(ByVal iOrganizationID As Short) As DataSet
        ' The data set returned always holds a table named dtTranslate, even after a failed query,
        ' so callers can index it by name.
        Dim dsTranslate As New DataSet
        Try
            ' Every translation of the organization is loaded at once. Lookups later are done in
            ' memory by fcnTranslateRow.
            Dim dtTranslate As DataTable = fcnDataTable("SELECT ControlName, OriginalText, UserText, ShortForm FROM Translate WHERE OrganizationID = @OrganizationID", _
                                                        "@OrganizationID", iOrganizationID)
            ' The name must be dtTranslate, because fcnTranslateRow and callers look the table up
            ' by that name.
            dtTranslate.TableName = "dtTranslate"
            dsTranslate.Tables.Add(dtTranslate)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選翻譯")
            ' After an error the caller gets the same four string columns with no rows, so every
            ' sentence stays untranslated.
            dsTranslate.Tables.Add(fcnEmptyTranslateTable())
        End Try
        Return dsTranslate
    End Function

    Private Function fcnEmptyTranslateTable() As DataTable
        ' The table name and columns match the query in 選翻譯, so callers cannot tell the two cases
        ' apart by their shape.
        Dim dtTranslate As New DataTable("dtTranslate")
        For Each sColumn As String In New String() {"ControlName", "OriginalText", "UserText", "ShortForm"}
            dtTranslate.Columns.Add(sColumn, GetType(String))
        Next
        Return dtTranslate
    End Function

    ''' <summary>The translation row of a sentence in Translate, or Nothing.</summary>
    Private Function fcnTranslateRow(ByVal sSentence As String) As DataRow
        ' Without a loaded _Translate data set, or without its dtTranslate table, every sentence
        ' counts as untranslated.
        If _Translate Is Nothing OrElse Not _Translate.Tables.Contains("dtTranslate") Then Return Nothing
        ' This is a linear scan on each call. The first row whose OriginalText matches wins, and
        ' later duplicates are never reached.
        For Each rwTranslate As DataRow In _Translate.Tables("dtTranslate").Rows
            ' The comparison is exact: case, spaces and line breaks must all match the stored
            ' OriginalText.
            If CStr(fcnValue(rwTranslate("OriginalText"), "")) = sSentence Then Return rwTranslate
        Next
        Return Nothing
    End Function

    ''' <summary>The user's translation of a sentence, or the sentence itself when it has none.</summary>
    Public Function 譯句子(ByVal sSentence As String) As String
        Dim rwTranslate As DataRow = fcnTranslateRow(sSentence)
        ' A row whose UserText is empty counts as no translation, so the original sentence is
        ' returned.
        If rwTranslate IsNot Nothing AndAlso CStr(fcnValue(rwTranslate("UserText"), "")) <> "" Then Return CStr(rwTranslate("UserText"))
        Return sSentence
    End Function

    ''' <summary>The short form of a sentence's translation, else its translation, else the sentence.</summary>
    Public Function 譯縮寫(ByVal sSentence As String) As String
        Dim rwTranslate As DataRow = fcnTranslateRow(sSentence)
        ' A short form is used first. Without one, 譯句子 runs its own lookup of the same sentence
        ' and gives the full translation or the sentence itself.
        If rwTranslate IsNot Nothing AndAlso CStr(fcnValue(rwTranslate("ShortForm"), "")) <> "" Then Return CStr(rwTranslate("ShortForm"))
        Return 譯句子(sSentence)
    End Function

    ''' <summary>Translates a text line by line.</summary>
    Public Function 譯整段句子(ByVal sParagraph As String) As String
        ' Only CRLF separates lines here. Text that uses bare LF stays one line and is looked up
        ' as a whole.
        Dim sLines() As String = sParagraph.Split(New String() {vbNewLine}, StringSplitOptions.None)
        For i As Integer = 0 To sLines.Length - 1
            ' Each line needs its own Translate row. Empty lines and lines without a row come back
            ' unchanged.
            sLines(i) = 譯句子(sLines(i))
        Next
        ' The lines are joined with CRLF again, so the result has as many lines as the input.
        Return String.Join(vbNewLine, sLines)
    End Function

    ''' <summary>
    ''' The text for a report object name: the lower-case type prefix dropped and a space put before
    ''' each capital, "infSupplierName" giving "Supplier Name", then translated.
    ''' </summary>
    Public Function 譯名稱為文字(ByVal sObjectName As String, ByVal iReportID As Short) As String
        Dim i As Integer
        ' Skips the lower-case type prefix. For "infSupplierName" the loop stops at i = 3, the
        ' "S". A name in lower case only leaves i at its length and an empty text.
        Do While i < sObjectName.Length AndAlso Char.IsLower(sObjectName.Chars(i))
            i += 1
        Loop
        Dim sbText As New System.Text.StringBuilder
        For j As Integer = i To sObjectName.Length - 1
            ' A space goes before every capital except the first character kept. Runs of capitals
            ' are split too, so "lblVATNo" gives "V A T No". Digits and other characters are
            ' copied unchanged.
            If Char.IsUpper(sObjectName.Chars(j)) And sbText.Length > 0 Then sbText.Append(" ")
            sbText.Append(sObjectName.Chars(j))
        Next
        ' The spaced text is looked up like any sentence, so the Translate row must hold exactly
        ' this spaced form.
        Return 譯句子(sbText.ToString)
    End Function

    ''' <summary>Reads a control's translation into psUserText and psShortForm.</summary>
    Public Sub 讀翻譯(ByVal iOrganizationID As Short, ByVal sControlName As String)
        ' The flag and both texts are cleared first. A missing row or a failed query then leaves
        ' "" rather than the previous control's text.
        pbDataRead = False
        psUserText = ""
        psShortForm = ""
        Try
            ' One control's row for the organization is read straight from the database, not from
            ' the in-memory table that 譯句子 uses.
            Dim dtTranslate As DataTable = fcnDataTable("SELECT UserText, ShortForm FROM Translate WHERE OrganizationID = @OrganizationID AND ControlName = @ControlName", _
                                                        "@OrganizationID", iOrganizationID, "@ControlName", sControlName)
            ' Only the first row is read if more than one matches.
            If dtTranslate.Rows.Count > 0 Then
                psUserText = CStr(fcnValue(dtTranslate.Rows(0)("UserText"), ""))
                psShortForm = CStr(fcnValue(dtTranslate.Rows(0)("ShortForm"), ""))
                ' pbDataRead tells callers apart "no row" from "row with empty texts", since both
                ' leave the same strings.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' After an error the fields keep the "" set at the start, and pbDataRead stays False.
            sbrPOP(ex, ePOP.BIN, "讀翻譯")
        End Try
    End Sub

    ''' <summary>
    ''' Adds or replaces a control's translation for the organization. The text the control had
    ''' first (sOriginalText of the first change) is kept when the translation is changed again.
    ''' </summary>
    Public Sub 維翻譯(ByVal iOrganizationID As Short, ByVal sControlName As String, ByVal sOriginalText As String, ByVal sUserText As String, ByVal sShortForm As String, ByVal ePopMessage As ePOP)
        ' Same update-or-insert pattern as the other 維 methods, with pbSuccess set True first.
        pbSuccess = True
        Try
            ' The UPDATE leaves OriginalText out. That is why the text recorded by the first
            ' insert survives every later change.
            If fcnExecute("UPDATE Translate SET UserText = @UserText, ShortForm = @ShortForm WHERE OrganizationID = @OrganizationID AND ControlName = @ControlName", _
                          "@UserText", sUserText, "@ShortForm", sShortForm, "@OrganizationID", iOrganizationID, "@ControlName", sControlName) = 0 Then
                ' OriginalText is written only here, so the text a control had when it was first
                ' translated is the one kept.
                fcnExecute("INSERT INTO Translate (OrganizationID, ControlName, OriginalText, UserText, ShortForm) VALUES (@OrganizationID, @ControlName, @OriginalText, @UserText, @ShortForm)", _
                           "@OrganizationID", iOrganizationID, "@ControlName", sControlName, "@OriginalText", sOriginalText, "@UserText", sUserText, "@ShortForm", sShortForm)
            End If
        Catch ex As Exception
            ' Errors are reported with the message kind the caller chose.
            sbrPOP(ex, ePopMessage, "維翻譯")
        End Try
    End Sub

    ''' <summary>Removes a control's translation, so the control shows its own text again.</summary>
    Public Sub 刪翻譯(ByVal iOrganizationID As Short, ByVal sControlName As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Deleting a control that has no row is not an error; nothing changes.
            fcnExecute("DELETE FROM Translate WHERE OrganizationID = @OrganizationID AND ControlName = @ControlName", _
                       "@OrganizationID", iOrganizationID, "@ControlName", sControlName)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "刪翻譯")
        End Try
    End Sub

    ''' <summary>
    ''' The text a control had before it was translated: the original kept with its translation, else
    ''' the English text of the standard Language table, else "".
    ''' </summary>
    Public Function 取標準翻譯(ByVal iOrganizationID As Short, ByVal sControlName As String) As String
        Try
            ' The OriginalText kept with the organization's translation is tried first.
            Dim oText As Object = fcnScalar("SELECT OriginalText FROM Translate WHERE OrganizationID = @OrganizationID AND ControlName = @ControlName", _
                                            "@OrganizationID", iOrganizationID, "@ControlName", sControlName)
            ' An empty original counts the same as no row, and the English column of Language is
            ' asked instead. That lookup is by control name only, for every organization.
            If oText Is Nothing OrElse CStr(oText) = "" Then oText = fcnScalar("SELECT English FROM Language WHERE ControlName = @ControlName", "@ControlName", sControlName)
            ' A missing Language row gives "" through the fallback.
            Return CStr(fcnValue(oText, ""))
        Catch ex As Exception
            ' Errors give "", the same as no standard text.
            sbrPOP(ex, ePOP.BIN, "取標準翻譯")
            Return ""
        End Try
    End Function

    ''' <summary>The organization's translated texts by control name, for the report viewer.</summary>
    Public Function 讀至散列表_用戶翻譯(ByVal iOrganizationID As Short) As Hashtable
        Dim htText As New Hashtable
        Try
            ' All of the organization's rows are read in one query.
            For Each rwTranslate As DataRow In fcnDataTable("SELECT ControlName, UserText FROM Translate WHERE OrganizationID = @OrganizationID", "@OrganizationID", iOrganizationID).Rows
                ' Rows with empty UserText are skipped, so the viewer keeps its own text for them.
                ' The indexer replaces an earlier entry, so a repeated ControlName keeps its last
                ' row instead of throwing.
                If CStr(fcnValue(rwTranslate("UserText"), "")) <> "" Then htText(CStr(rwTranslate("ControlName"))) = CStr(rwTranslate("UserText"))
            Next
        Catch ex As Exception
            ' Entries added before an error stay in the table that is returned.
            sbrPOP(ex, ePOP.BIN, "讀至散列表_用戶翻譯")
        End Try
        ' An empty table means the organization has no non-empty translations or the read failed.
        Return htText
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Options
    '-----------------------------------------------------------------------------------------------------
#Region "Options"

    ''' <summary>
    ''' An option of the organization; where the organization has not set it, the value of
    ''' organization 0 (the standard values); "" when neither has it.
    ''' </summary>
    Public Function 取選擇值(ByVal sOptionName As String, ByVal iOrganizationID As Short) As String
        Try
            ' The organization's row and the standard row of organization 0 come back together.
            ' Sorting by OrganizationID in descending order puts the organization's own row first
            ' for any positive ID. For example, rows (5,"3") and (0,"2") give "3" for organization
            ' 5.
            Dim dtOption As DataTable = fcnDataTable("SELECT OrganizationID, OptionValue FROM OptionSetting WHERE OptionName = @OptionName AND (OrganizationID = @OrganizationID OR OrganizationID = 0) ORDER BY OrganizationID DESC", _
                                                     "@OptionName", sOptionName, "@OrganizationID", iOrganizationID)
            ' The date format's default (the culture's short date) is kept as ""; the forms set it as a
            ' date box's CustomFormat, which Mono's DateTimePicker draws as nothing, so it is given as the pattern.
            If sOptionName = "dfbDateFormat" AndAlso (dtOption.Rows.Count = 0 OrElse CStr(fcnValue(dtOption.Rows(0)("OptionValue"), "")) = "") Then Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            ' Neither the organization nor organization 0 has the option.
            If dtOption.Rows.Count = 0 Then Return ""
            ' The first row wins even when its value is empty. An organization that stored ""
            ' therefore hides the standard value of organization 0.
            Return CStr(fcnValue(dtOption.Rows(0)("OptionValue"), ""))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取選擇值")
            ' Errors look the same as an unset option.
            Return ""
        End Try
    End Function

    ''' <summary>An option stored under a key of the organization, or sDefault when it is not set.</summary>
    Public Function 取選擇值(ByVal iOrganizationID As Short, ByVal sOptionName As String, ByVal sDefault As String) As String
        Try
            ' This overload reads only the given organization's row, with no fallback to
            ' organization 0. Its arguments come in a different order from the other overload, and
            ' swapping them changes which overload is called.
            Dim oValue As Object = fcnScalar("SELECT OptionValue FROM OptionSetting WHERE OrganizationID = @OrganizationID AND OptionName = @OptionName", _
                                             "@OrganizationID", iOrganizationID, "@OptionName", sOptionName)
            ' When no row is found, sDefault is used.
            If oValue Is Nothing Then Return sDefault
            Return CStr(oValue)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取選擇值")
            ' Errors also give the caller's default.
            Return sDefault
        End Try
    End Function

    ''' <summary>The number of decimal places the organization shows for a kind of number.</summary>
    Public Function 取選擇值_小數點(ByVal iOrganizationID As Short, ByVal eDecimalOption As eDecimal) As Short
        ' Stays "" only for a member that has no Case below.
        Dim sOptionName As String = ""
        Select Case eDecimalOption
            ' The option names are the names of the controls on the options form that store them.
            Case eDecimal.CURRENCY : sOptionName = "nudCurrencyDecimal"
            Case eDecimal.EXCHANGE_RATE : sOptionName = "nudExchangeRateDecimal"
            Case eDecimal.MATERIAL_QUANTITY : sOptionName = "nudMaterialQuantityDecimal"
            Case eDecimal.PERCENT : sOptionName = "nudPercentDecimal"
            Case eDecimal.PRODUCT_QUANTITY : sOptionName = "nudProductQuantityDecimal"
            Case eDecimal.UNIT_COST : sOptionName = "nudUnitCostDecimal"
            Case eDecimal.UNIT_PRICE : sOptionName = "nudUnitPriceDecimal"
        End Select
        ' Uses the first overload, so an organization without its own value gets the value of
        ' organization 0.
        Dim sValue As String = 取選擇值(sOptionName, iOrganizationID)
        ' An unset or non-numeric value means 0 decimal places. For example "" gives 0 and "3"
        ' gives 3.
        If Not IsNumeric(sValue) Then Return 0
        ' There is no Try here. A number outside Short's range, such as "40000", throws
        ' OverflowException to the caller.
        Return CShort(sValue)
    End Function

    ''' <summary>Stores an option of the organization; the value is kept as text (True/False for check boxes).</summary>
    Public Sub 維選擇(ByVal iOrganizationID As Short, ByVal sOptionName As String, ByVal oOptionValue As Object, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The value is passed through fcnValue with "" as fallback and then CStr. A check
            ' box's True is stored as "True", which callers compare as text.
            Dim sValue As String = CStr(fcnValue(oOptionValue, ""))
            ' An existing row of the organization and option is overwritten.
            If fcnExecute("UPDATE OptionSetting SET OptionValue = @OptionValue WHERE OrganizationID = @OrganizationID AND OptionName = @OptionName", _
                          "@OptionValue", sValue, "@OrganizationID", iOrganizationID, "@OptionName", sOptionName) = 0 Then
                ' Added only when fcnExecute returns 0 for the UPDATE.
                fcnExecute("INSERT INTO OptionSetting (OrganizationID, OptionName, OptionValue) VALUES (@OrganizationID, @OptionName, @OptionValue)", _
                           "@OrganizationID", iOrganizationID, "@OptionName", sOptionName, "@OptionValue", sValue)
            End If
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "維選擇")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Help
    '-----------------------------------------------------------------------------------------------------
#Region "Help"

    ''' <summary>
    ''' Reads the help of a control of a form (a help marked common serves every form) into
    ''' psHelpTipTitle and psHelpTipNote; both are "" when there is none.
    ''' </summary>
    Public Sub 讀幫助(ByVal sFormFile As String, ByVal sControlName As String)
        ' Both texts are cleared first, so a control without help shows nothing rather than the
        ' last help read.
        pbDataRead = False
        psHelpTipTitle = ""
        psHelpTipNote = ""
        Try
            ' ORDER BY CommonHelp puts the form's own rows (0) before common ones (1). A control
            ' that has both therefore shows its form-specific help.
            Dim dtHelp As DataTable = fcnDataTable("SELECT HelpTitle, HelpNote, CommonHelp FROM vHelpTip WHERE ControlName = @ControlName AND (FormFile = @FormFile OR CommonHelp = 1) ORDER BY CommonHelp", _
                                                   "@ControlName", sControlName, "@FormFile", sFormFile)
            ' Only the first row after sorting is used.
            If dtHelp.Rows.Count > 0 Then
                psHelpTipTitle = CStr(fcnValue(dtHelp.Rows(0)("HelpTitle"), ""))
                psHelpTipNote = CStr(fcnValue(dtHelp.Rows(0)("HelpNote"), ""))
                ' pbDataRead is True only when some help was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' After an error both texts stay "".
            sbrPOP(ex, ePOP.BIN, "讀幫助")
        End Try
    End Sub

    ''' <summary>
    ''' The tool tips of the program (table dtHelpTip: FormFile, ControlName, HelpTitle, HelpNote),
    ''' read from HelpTip.xml in the program's folder; an empty data set when the file is missing.
    ''' </summary>
    Public Function 讀幫助XML() As DataSet
        ' The data set starts empty and stays that way when reading fails.
        Dim dsHelpTip As New DataSet
        Try
            ' The relative path is resolved against the process's current directory. That is the
            ' program's folder only when the program is started from there.
            dsHelpTip.ReadXml("HelpTip.xml")
        Catch ex As Exception
            ' A missing or malformed file ends here, and the empty data set is returned.
            sbrPOP(ex, ePOP.BIN, "讀幫助XML")
        End Try
        Return dsHelpTip
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Forms and menus
    '-----------------------------------------------------------------------------------------------------
#Region "Forms and menus"

    ''' <summary>The ID of a form by its file name, 0 when it is not listed.</summary>
    Public Function 取表格證(ByVal sFormFile As String) As Short
        Try
            ' An unlisted form gives the fallback 0. An ID above Short's range makes CShort throw,
            ' and the Catch returns 0 too.
            Return CShort(fcnValue(fcnScalar("SELECT FormID FROM Form WHERE FormFile = @FormFile", "@FormFile", sFormFile), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取表格證")
            Return 0
        End Try
    End Function

    ''' <summary>Adds or corrects a form's menu row (matched by its file name).</summary>
    Public Sub 維表格(ByVal iFormTypeID As Short, ByVal sFormName As String, ByVal sFormFile As String, ByVal sMenuText As String, _
                    ByVal iPurchasing As Byte, ByVal iInvoicing As Byte, ByVal iWarehousing As Byte, ByVal iProductSale As Byte, _
                    ByVal iFinanceTool As Byte, ByVal iContact As Byte, ByVal bIsGlobal As Boolean, ByVal bHideMenu As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' One array of name and value pairs serves both statements, so every name here must be
            ' spelled as in both SQL texts.
            Dim aValue() As Object = {"@FormTypeID", iFormTypeID, "@FormName", sFormName, "@FormFile", sFormFile, "@MenuText", sMenuText, _
                                      "@Purchasing", iPurchasing, "@Invoicing", iInvoicing, "@Warehousing", iWarehousing, "@ProductSale", iProductSale, _
                                      "@FinanceTool", iFinanceTool, "@Contact", iContact, "@IsGlobal", bIsGlobal, "@HideMenu", bHideMenu}
            ' The row is matched by FormFile only. Its FormID stays the same, so HelpTip rows that
            ' refer to it stay attached.
            If fcnExecute("UPDATE Form SET FormTypeID = @FormTypeID, FormName = @FormName, MenuText = @MenuText, Purchasing = @Purchasing, Invoicing = @Invoicing, " & _
                          "Warehousing = @Warehousing, ProductSale = @ProductSale, FinanceTool = @FinanceTool, Contact = @Contact, IsGlobal = @IsGlobal, HideMenu = @HideMenu " & _
                          "WHERE FormFile = @FormFile", aValue) = 0 Then
                ' Inserted only when fcnExecute returns 0 for the UPDATE, meaning the file name is
                ' new.
                fcnExecute("INSERT INTO Form (FormTypeID, FormName, FormFile, MenuText, Purchasing, Invoicing, Warehousing, ProductSale, FinanceTool, Contact, IsGlobal, HideMenu) " & _
                           "VALUES (@FormTypeID, @FormName, @FormFile, @MenuText, @Purchasing, @Invoicing, @Warehousing, @ProductSale, @FinanceTool, @Contact, @IsGlobal, @HideMenu)", aValue)
            End If
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "維表格")
        End Try
    End Sub

    ''' <summary>Removes a form's menu row and its help.</summary>
    Public Sub 刪表格(ByVal iFormID As Short, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Help rows that refer to the form are removed before the form row. If the second
            ' DELETE fails, the help is already gone.
            fcnExecute("DELETE FROM HelpTip WHERE FormID = @FormID", "@FormID", iFormID)
            ' Removes the form row itself, by its ID.
            fcnExecute("DELETE FROM Form WHERE FormID = @FormID", "@FormID", iFormID)
        Catch ex As Exception
            ' Neither DELETE is undone when the other fails.
            sbrPOP(ex, ePopMessage, "刪表格")
        End Try
    End Sub

    ''' <summary>
    ''' The menu entries the access levels open, as form file -> menu text. A form is open when, for
    ''' some module it belongs to (its level there above 0), the user's level reaches it. Forms marked
    ''' global need bIncludeGlobal; hidden menus are left out.
    ''' </summary>
    Public Function 讀至散列表_登入級別菜單(ByVal alPurchasing As Byte, ByVal alInvoicing As Byte, ByVal alWarehousing As Byte, ByVal alProductSale As Byte, _
                                         ByVal alFinanceTool As Byte, ByVal alContact As Byte, ByVal bIncludeGlobal As Boolean) As Hashtable
        Dim htMenu As New Hashtable
        Try
            ' Both arrays must keep the same order: aLevel(i) is the user's level in the module
            ' whose column is aModule(i).
            Dim aLevel() As Byte = {alPurchasing, alInvoicing, alWarehousing, alProductSale, alFinanceTool, alContact}
            Dim aModule() As String = {"Purchasing", "Invoicing", "Warehousing", "ProductSale", "FinanceTool", "Contact"}
            ' Every Form row is read on each call. No filter is applied in SQL; all filtering
            ' happens in the loop.
            For Each rwForm As DataRow In fcnDataTable("SELECT * FROM Form").Rows
                ' A hidden menu is skipped whatever the user's levels are.
                If CBool(fcnValue(rwForm("HideMenu"), False)) Then Continue For
                ' Global forms count only when the caller asks for them.
                If CBool(fcnValue(rwForm("IsGlobal"), False)) And Not bIncludeGlobal Then Continue For
                For i As Integer = 0 To aModule.Length - 1
                    ' A form's level of 0 in a module means it does not belong to that module, so
                    ' that module is ignored.
                    Dim iFormLevel As Integer = CInt(fcnValue(rwForm(aModule(i)), 0))
                    ' Example: a form with Purchasing = 2 and Invoicing = 0 opens for alPurchasing
                    ' = 3. It does not open for alPurchasing = 1 even if alInvoicing = 5. A form
                    ' with every level at 0 never appears.
                    If iFormLevel > 0 And aLevel(i) >= iFormLevel Then
                        ' Keyed by FormFile. A second row with the same file overwrites the first
                        ' one's menu text.
                        htMenu(CStr(rwForm("FormFile"))) = CStr(fcnValue(rwForm("MenuText"), ""))
                        ' One module that opens the form is enough, so the other modules are not
                        ' checked.
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ' Forms added before an error stay in the table that is returned.
            sbrPOP(ex, ePOP.BIN, "讀至散列表_登入級別菜單")
        End Try
        ' An empty table means no menu entries, for example when there is no access row.
        Return htMenu
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Users and rights
    '-----------------------------------------------------------------------------------------------------
#Region "Users and rights"

    ''' <summary>Reads a person's access levels, organization and global flag into the pal*/pb*/pi* fields.</summary>
    Public Sub 讀用戶權限(ByVal iPersonID As Integer)
        pbDataRead = False
        ' Every output is reset first, so a person without an access row ends with no rights.
        palPurchasing = 0 : palInvoicing = 0 : palWarehousing = 0
        palProductSale = 0 : palFinanceTool = 0 : palContact = 0
        pbIsGlobal = False
        ' -1 marks "no access row" and is kept apart from organization 0.
        piOrganizationID = -1
        Try
            ' SELECT * is used because all six module columns, IsGlobal and OrganizationID are
            ' read below.
            Dim dtAccess As DataTable = fcnDataTable("SELECT * FROM UserAccess WHERE PersonID = @PersonID", "@PersonID", iPersonID)
            ' Only the first row counts if a person has several.
            If dtAccess.Rows.Count > 0 Then
                With dtAccess.Rows(0)
                    palPurchasing = CByte(fcnValue(.Item("Purchasing"), 0))
                    palInvoicing = CByte(fcnValue(.Item("Invoicing"), 0))
                    palWarehousing = CByte(fcnValue(.Item("Warehousing"), 0))
                    palProductSale = CByte(fcnValue(.Item("ProductSale"), 0))
                    palFinanceTool = CByte(fcnValue(.Item("FinanceTool"), 0))
                    palContact = CByte(fcnValue(.Item("Contact"), 0))
                    pbIsGlobal = CBool(fcnValue(.Item("IsGlobal"), False))
                    ' A NULL organization becomes 0, not -1, so -1 still means only that no row
                    ' was found.
                    piOrganizationID = CShort(fcnValue(.Item("OrganizationID"), 0))
                End With
                ' True only when an access row was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' After an error the reset values from the start remain.
            sbrPOP(ex, ePOP.BIN, "讀用戶權限")
        End Try
    End Sub

    ''' <summary>A person's level in one module for an organization: their own organization or any when global.</summary>
    Private Function fcnUserLevel(ByVal sModule As String, ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        Try
            ' The column name is put into the SQL text. It comes only from the fixed names in the
            ' wrappers below. A global row qualifies for any organization; otherwise the row must
            ' belong to the organization asked for. When no row qualifies, the result is the
            ' fallback 0.
            Return CByte(fcnValue(fcnScalar("SELECT " & sModule & " FROM UserAccess WHERE PersonID = @PersonID AND (OrganizationID = @OrganizationID OR IsGlobal = 1)", _
                                            "@PersonID", iPersonID, "@OrganizationID", iOrganizationID), 0))
        Catch ex As Exception
            ' Every wrapper reports under this one name, so the message does not say which module
            ' failed.
            sbrPOP(ex, ePOP.BIN, "取用戶權限")
            ' Errors count as level 0, meaning no access.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' fcnUserLevel is Private, so its column name can only come from these fixed wrappers.
    ''' </summary>
    Public Function 取用戶權限_採購(ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        ' Reads the Purchasing column.
        Return fcnUserLevel("Purchasing", iPersonID, iOrganizationID)
    End Function

    Public Function 取用戶權限_發票(ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        ' Reads the Invoicing column.
        Return fcnUserLevel("Invoicing", iPersonID, iOrganizationID)
    End Function

    Public Function 取用戶權限_產品銷售(ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        ' Reads the ProductSale column.
        Return fcnUserLevel("ProductSale", iPersonID, iOrganizationID)
    End Function

    Public Function 取用戶權限_金融公具(ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        ' Reads the FinanceTool column.
        Return fcnUserLevel("FinanceTool", iPersonID, iOrganizationID)
    End Function

    Public Function 取用戶權限_聯絡(ByVal iPersonID As Integer, ByVal iOrganizationID As Short) As Byte
        ' Reads the Contact column.
        Return fcnUserLevel("Contact", iPersonID, iOrganizationID)
    End Function

    ''' <summary>True when the person's rights hold for every organization.</summary>
    Public Function 取用戶全球權限(ByVal iPersonID As Integer) As Boolean
        Try
            ' A person without an access row gets the fallback False.
            Return CBool(fcnValue(fcnScalar("SELECT IsGlobal FROM UserAccess WHERE PersonID = @PersonID", "@PersonID", iPersonID), False))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取用戶全球權限")
            ' Errors count as not global.
            Return False
        End Try
    End Function

    ''' <summary>Stores a person's access levels (one row per person).</summary>
    Public Sub 維用戶權限(ByVal iPersonID As Integer, ByVal iOrganizationID As Short, ByVal alPurchasing As Byte, ByVal alInvoicing As Byte, _
                      ByVal alWarehousing As Byte, ByVal alProductSale As Byte, ByVal alFinanceTool As Byte, ByVal alContact As Byte, _
                      ByVal bIsGlobal As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' One name and value array is used by both the UPDATE and the INSERT.
            Dim aValue() As Object = {"@PersonID", iPersonID, "@OrganizationID", iOrganizationID, "@Purchasing", alPurchasing, "@Invoicing", alInvoicing, _
                                      "@Warehousing", alWarehousing, "@ProductSale", alProductSale, "@FinanceTool", alFinanceTool, "@Contact", alContact, _
                                      "@IsGlobal", bIsGlobal}
            ' The row is found by PersonID alone. Saving with another organization therefore moves
            ' the person's only row to it instead of adding a second one.
            If fcnExecute("UPDATE UserAccess SET OrganizationID = @OrganizationID, Purchasing = @Purchasing, Invoicing = @Invoicing, Warehousing = @Warehousing, " & _
                          "ProductSale = @ProductSale, FinanceTool = @FinanceTool, Contact = @Contact, IsGlobal = @IsGlobal WHERE PersonID = @PersonID", aValue) = 0 Then
                ' Added only when fcnExecute returns 0 for the UPDATE, meaning the person had no
                ' row.
                fcnExecute("INSERT INTO UserAccess (PersonID, OrganizationID, Purchasing, Invoicing, Warehousing, ProductSale, FinanceTool, Contact, IsGlobal) " & _
                           "VALUES (@PersonID, @OrganizationID, @Purchasing, @Invoicing, @Warehousing, @ProductSale, @FinanceTool, @Contact, @IsGlobal)", aValue)
            End If
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "維用戶權限")
        End Try
    End Sub

    ''' <summary>Removes a person's access levels.</summary>
    Public Sub 除用戶權限(ByVal iPersonID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' After this, 讀用戶權限 finds no row, and the person gets level 0 everywhere with
            ' organization -1.
            fcnExecute("DELETE FROM UserAccess WHERE PersonID = @PersonID", "@PersonID", iPersonID)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "除用戶權限")
        End Try
    End Sub

    ''' <summary>The person who signs in with a user name, 0 when none.</summary>
    Public Function 取用戶人物證(ByVal sUserName As String) As Integer
        Try
            ' The fallback 0 marks an unknown user name. With duplicate names, fcnScalar's single
            ' value decides which person is returned.
            Return CInt(fcnValue(fcnScalar("SELECT PersonID FROM Person WHERE UserName = @UserName", "@UserName", sUserName), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取用戶人物證")
            ' Errors also give 0.
            Return 0
        End Try
    End Function

    ''' <summary>True when another person already signs in with the user name.</summary>
    Public Function 查用戶名已使用(ByVal iPersonID As Integer, ByVal sUserName As String) As Boolean
        Try
            ' PersonID <> @PersonID leaves the person out, so saving their own name again is not a
            ' conflict. A new person can pass an ID that no row has. Checking "" reports True
            ' whenever another person has no user name, because 改人物用戶名 stores "" for none.
            pbExist = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Person WHERE UserName = @UserName AND PersonID <> @PersonID", _
                                              "@UserName", sUserName, "@PersonID", iPersonID), 0)) > 0
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查用戶名已使用")
            ' Errors report the name as free.
            pbExist = False
        End Try
        ' The result is also left in pbExist for callers that read the field.
        Return pbExist
    End Function

    ''' <summary>Sets the user name a person signs in with ("" for none).</summary>
    Public Sub 改人物用戶名(ByVal iPersonID As Integer, ByVal sUserName As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Nothing checks here that the name is free; 查用戶名已使用 is the separate check.
            fcnExecute("UPDATE Person SET UserName = @UserName WHERE PersonID = @PersonID", "@UserName", sUserName, "@PersonID", iPersonID)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "改人物用戶名")
        End Try
    End Sub

    ''' <summary>Marks a person as signed in or out.</summary>
    Public Sub 標人物_在線(ByVal iPersonID As Integer, ByVal bOnline As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the flag is written. Signing in or out is recorded only when callers call this.
            fcnExecute("UPDATE Person SET Online = @Online WHERE PersonID = @PersonID", "@Online", bOnline, "@PersonID", iPersonID)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "標人物_在線")
        End Try
    End Sub

    ''' <summary>
    ''' Gives a server login a user in this database, with read, write and owner rights as asked.
    ''' </summary>
    Public Sub 增資料庫用戶_維使用權(ByVal sLoginName As String, ByVal sUserName As String, ByVal bDataReader As Boolean, ByVal bDataWriter As Boolean, ByVal bOwner As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The database user must exist before roles can be added, so this runs first. If it
            ' throws, the Catch skips every role.
            fcnExecute("EXEC sp_grantdbaccess @LoginName, @UserName", "@LoginName", sLoginName, "@UserName", sUserName)
            ' The role names are fixed text and only the user name is a parameter. The roles are
            ' added one by one, so an error keeps the roles already added.
            If bDataReader Then fcnExecute("EXEC sp_addrolemember 'db_datareader', @UserName", "@UserName", sUserName)
            ' The writer role is added only when asked.
            If bDataWriter Then fcnExecute("EXEC sp_addrolemember 'db_datawriter', @UserName", "@UserName", sUserName)
            ' db_owner is added last and only when asked.
            If bOwner Then fcnExecute("EXEC sp_addrolemember 'db_owner', @UserName", "@UserName", sUserName)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "增資料庫用戶_維使用權")
        End Try
    End Sub

    ''' <summary>Removes a user from this database.</summary>
    Public Sub 刪資料庫用戶(ByVal sUserName As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' sp_revokedbaccess removes the database user; the server login itself is not touched
            ' here.
            fcnExecute("EXEC sp_revokedbaccess @UserName", "@UserName", sUserName)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "刪資料庫用戶")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Automatic numbering
    '-----------------------------------------------------------------------------------------------------
#Region "Automatic numbering"

    ''' <summary>
    ''' Reads a numbering format (e.g. "Purchase No") of the organization: the first number, the
    ''' length of its prefix and of its running digits.
    ''' </summary>
    Public Sub 讀自動號碼(ByVal sNumberName As String, ByVal iOrganizationID As Short)
        pbDataRead = False
        ' The outputs are cleared first, so an unset format reads as an empty first number with
        ' zero lengths.
        psFirstNo = ""
        piPrefixLength = 0
        piDigitLength = 0
        Try
            ' One row per number name and organization is expected.
            Dim dtNumber As DataTable = fcnDataTable("SELECT FirstNo, PrefixLength, DigitLength FROM AutoNumber WHERE NumberName = @NumberName AND OrganizationID = @OrganizationID", _
                                                     "@NumberName", sNumberName, "@OrganizationID", iOrganizationID)
            ' Only the first row is used.
            If dtNumber.Rows.Count > 0 Then
                With dtNumber.Rows(0)
                    psFirstNo = CStr(fcnValue(.Item("FirstNo"), ""))
                    piPrefixLength = CShort(fcnValue(.Item("PrefixLength"), 0))
                    piDigitLength = CShort(fcnValue(.Item("DigitLength"), 0))
                End With
                ' A found row with an empty FirstNo still sets pbDataRead. 查自動號碼已設 therefore also
                ' checks the text.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' After an error the cleared values remain.
            sbrPOP(ex, ePOP.BIN, "讀自動號碼")
        End Try
    End Sub

    ''' <summary>Saves a numbering format of the organization: the row of the name is corrected, or added when there is none.</summary>
    Public Sub 維自動號碼(ByVal sNumberName As String, ByVal iOrganizationID As Short, ByVal sFirstNo As String, ByVal iPrefixLength As Short, _
                          ByVal iDigitLength As Short, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The format is overwritten in place when the name already has a row for the
            ' organization.
            If fcnExecute("UPDATE AutoNumber SET FirstNo = @FirstNo, PrefixLength = @PrefixLength, DigitLength = @DigitLength WHERE NumberName = @NumberName AND OrganizationID = @OrganizationID", _
                          "@FirstNo", sFirstNo, "@PrefixLength", iPrefixLength, "@DigitLength", iDigitLength, "@NumberName", sNumberName, "@OrganizationID", iOrganizationID) = 0 Then
                ' Added only when fcnExecute returns 0 for the UPDATE.
                fcnExecute("INSERT INTO AutoNumber (OrganizationID, NumberName, FirstNo, PrefixLength, DigitLength) VALUES (@OrganizationID, @NumberName, @FirstNo, @PrefixLength, @DigitLength)", _
                           "@OrganizationID", iOrganizationID, "@NumberName", sNumberName, "@FirstNo", sFirstNo, "@PrefixLength", iPrefixLength, "@DigitLength", iDigitLength)
            End If
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "維自動號碼")
        End Try
    End Sub

    ''' <summary>True when the organization has set the first number of the format.</summary>
    Public Function 查自動號碼已設(ByVal sNumberName As String, ByVal iOrganizationID As Short) As Boolean
        讀自動號碼(sNumberName, iOrganizationID)
        ' A missing row and a row with an empty first number both count as not set. As a side
        ' effect, 讀自動號碼 has overwritten psFirstNo and both lengths.
        pbExist = pbDataRead AndAlso psFirstNo <> ""
        Return pbExist
    End Function

    ''' <summary>True once any item has been entered.</summary>
    Public Function 查項目已開始() As Boolean
        Try
            ' Counts items of every organization, since Item has no organization filter here.
            pbExist = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Item"), 0)) > 0
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查項目已開始")
            ' Errors count as not started.
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>
    ''' The number after the highest one issued in sTable.sColumn that has the first number's form:
    ''' the same leading part (prefix plus iGapLength characters) and running digits of the same
    ''' length (sCondition: a further fixed condition on the rows). The first number itself while
    ''' none is issued.
    ''' </summary>
    Private Function fcnNextNo(ByVal sTable As String, ByVal sColumn As String, ByVal sOrganizationColumn As String, ByVal iOrganizationID As Short, _
                               ByVal iPrefixLength As Integer, ByVal iGapLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String, _
                               Optional ByVal sCondition As String = "") As String
        ' A first number that is Nothing, or too short to hold the prefix, gap and digits, is
        ' returned as it is without any query.
        If sFirstNo Is Nothing OrElse sFirstNo.Length < iPrefixLength + iGapLength + iDigitLength Then Return sFirstNo
        ' Example: prefix "PO" (length 2), gap "24" (iGapLength 2) and 5 digits give sFirstNo
        ' "PO2400001", so sLead is "PO24".
        Dim sLead As String = sFirstNo.Substring(0, iPrefixLength + iGapLength)
        Dim dtIssued As DataTable
        Try
            ' LIKE narrows the rows to those starting with sLead; "_" or "%" in the lead act as
            ' wildcards there, and StartsWith below checks exactly. sCondition is added as
            ' written, so it must begin with " AND".
            Dim sSQL As String = "SELECT " & sColumn & " FROM " & sTable & " WHERE " & sColumn & " LIKE @Lead" & sCondition
            If sOrganizationColumn <> "" Then
                ' The organization filter is added only when the table has an organization column.
                dtIssued = fcnDataTable(sSQL & " AND " & sOrganizationColumn & " = @OrganizationID", "@Lead", sLead & "%", "@OrganizationID", iOrganizationID)
            Else
                ' Item codes take this path, so numbers are shared by all organizations.
                dtIssued = fcnDataTable(sSQL, "@Lead", sLead & "%")
            End If
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取下號碼")
            ' After an error the first number is offered again.
            Return sFirstNo
        End Try

        ' Starts at -1 so that an issued number whose digits are all zeros still counts as issued.
        Dim lHighest As Long = -1
        For Each rwIssued As DataRow In dtIssued.Rows
            Dim sIssued As String = CStr(fcnValue(rwIssued(0), ""))
            ' Only numbers of the exact length with the exact lead count. "PO24000123", with 10
            ' characters, is ignored when the digits are 5.
            If sIssued.Length = sLead.Length + iDigitLength AndAlso sIssued.StartsWith(sLead) Then
                Dim sDigit As String = sIssued.Substring(sLead.Length)
                ' Trimming every digit leaves "" only for an all-digit tail, so "0012A" is
                ' skipped. This check is outside the Try, so more than 18 digits would overflow
                ' CLng and throw to the caller.
                If sDigit.Trim("0123456789".ToCharArray) = "" AndAlso CLng(sDigit) > lHighest Then lHighest = CLng(sDigit)
            End If
        Next
        ' The first number is used only while nothing matching is issued. Once any number is
        ' issued, the first number's own digits no longer matter: with "PO2400100" as first and
        ' "PO2400005" issued, the next is "PO2400006".
        If lHighest < 0 Then Return sFirstNo
        ' Highest 41 gives "PO24" & "00042". PadLeft never cuts, so after "PO2499999" comes
        ' "PO24100000". Its length no longer matches, and later calls skip it.
        Return sLead & (lHighest + 1).ToString.PadLeft(iDigitLength, "0"c)
    End Function

    Public Function 取下員工號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Employee numbers keep two characters between the prefix and the digits.
        Return fcnNextNo("Employee", "EmployeeNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    ''' <summary>Item codes have no gap between the prefix and the digits, and are shared by all organizations.</summary>
    Public Function 取下項目號碼(ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Gap 0 and no organization column, so the lead is only the prefix.
        Return fcnNextNo("Item", "ItemCode", "", 0, iPrefixLength, 0, iDigitLength, sFirstNo)
    End Function

    Public Function 取下出價號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Offer numbers per organization, gap 2.
        Return fcnNextNo("Offer", "OfferNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下採購號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Purchase numbers per organization, gap 2.
        Return fcnNextNo("PurchaseOrderInstruction", "PurchaseNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下交貨號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Delivery numbers per organization, gap 2.
        Return fcnNextNo("DeliveryOrderInstruction", "DeliveryNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下發票號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Invoice numbers per organization, gap 2.
        Return fcnNextNo("CustomerInvoiceInstruction", "InvoiceNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下銷售號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Sale numbers per organization, gap 2.
        Return fcnNextNo("ProductSaleInstruction", "SaleNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下收據號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Receipts and payment vouchers share the Voucher table. VoucherType 1 keeps this series
        ' apart, even when both use the same lead.
        Return fcnNextNo("Voucher", "VoucherNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo, " AND VoucherType = 1")
    End Function

    Public Function 取下付憑號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' VoucherType 2 is the other series in the same table and column.
        Return fcnNextNo("Voucher", "VoucherNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo, " AND VoucherType = 2")
    End Function

    Public Function 取下差異號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Discrepancy numbers per organization, gap 2.
        Return fcnNextNo("MaterialDiscrepancyInstruction", "DiscrepancyNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下索款號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Debit numbers per organization, gap 2.
        Return fcnNextNo("SupplierBillInstruction", "DebitNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下退還號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Return numbers per organization, gap 2.
        Return fcnNextNo("MaterialReturnInstruction", "ReturnNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    Public Function 取下破棄號碼(ByVal iOrganizationID As Short, ByVal iPrefixLength As Integer, ByVal iDigitLength As Integer, ByVal sFirstNo As String) As String
        ' Dispose numbers per organization, gap 2.
        Return fcnNextNo("MaterialDisposeInstruction", "DisposeNo", "OrganizationID", iOrganizationID, iPrefixLength, 2, iDigitLength, sFirstNo)
    End Function

    ''' <summary>The cheque number after the highest one written from the account; 1 for the first.</summary>
    Public Function 取下支票號碼(ByVal iAccountID As Short) As String
        Try
            ' Starting at 0 makes the first cheque of an account number 1.
            Dim lHighest As Long = 0
            ' Every transaction paid from the account is read, whatever its type.
            For Each rwCheque As DataRow In fcnDataTable("SELECT ChequeNo FROM Transact WHERE FromAccountID = @AccountID", "@AccountID", iAccountID).Rows
                Dim sCheque As String = CStr(fcnValue(rwCheque(0), "")).Trim
                ' Spaces are trimmed, and cheque numbers that are not all digits are ignored.
                ' Leading zeros are lost: a highest of "000123" gives "124".
                If sCheque <> "" AndAlso sCheque.Trim("0123456789".ToCharArray) = "" AndAlso CLng(sCheque) > lHighest Then lHighest = CLng(sCheque)
            Next
            Return (lHighest + 1).ToString
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取下支票號碼")
            ' Errors give "", not a number.
            Return ""
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Configuration and licence
    '-----------------------------------------------------------------------------------------------------
#Region "Configuration and licence"

    ''' <summary>
    ''' A new configuration for this computer: free version, no module licensed, not yet set up.
    ''' </summary>
    Public Function 創散列表_結構(ByVal sComputerName As String, ByVal sInstanceName As String, ByVal sDatabase As String, ByVal sVersion As String) As Hashtable
        Dim htConfig As New Hashtable
        ' A set VerValue wins. Otherwise the version text without dots is used: "1.4.3" gives 143,
        ' while "1.4.3b" is not numeric and leaves 0.
        Dim iVerValue As Integer = _VerValue
        If iVerValue = 0 AndAlso IsNumeric(sVersion.Replace(".", "")) Then iVerValue = CInt(sVersion.Replace(".", ""))
        htConfig("ComputerName") = sComputerName
        ' The server starts as this computer until the configuration is changed.
        htConfig("ServerName") = sComputerName
        htConfig("InstanceName") = sInstanceName
        htConfig("Database") = sDatabase
        htConfig("Version") = sVersion
        ' Every value in the table is text, including numbers and flags such as "True" and
        ' "False".
        htConfig("VerValue") = iVerValue.ToString
        htConfig("Name") = ""
        htConfig("Client") = "False"
        htConfig("Free Version") = "True"
        htConfig("Trial") = "False"
        htConfig("Trial Start") = ""
        htConfig("Had Tried") = "False"
        htConfig("Demo") = "False"
        htConfig("Design Mode") = "False"
        htConfig("Initial Setup") = "False"
        htConfig("Database Attached") = "False"
        htConfig("SQL Server") = "2000"
        htConfig("SingleModule") = "False"
        ' Every module licence starts at "0". 取程式產品證 counts modules by these six keys.
        For Each sModule As String In New String() {"PurchasingLic", "InvoicingLic", "WarehousingLic", "ProductSaleLic", "FinanceToolLic", "ContactLic"}
            htConfig(sModule) = "0"
        Next
        Return htConfig
    End Function

    ''' <summary>
    ''' The product number used in links to the maker's pages: 3 for the suite of several modules,
    ''' 2 for the inventory suite (all modules but purchasing), 1 for a single module.
    ''' </summary>
    Public Function 取程式產品證(ByVal htConfig As Hashtable) As Integer
        Dim iModuleCount As Integer
        For Each sModule As String In New String() {"PurchasingLic", "InvoicingLic", "WarehousingLic", "ProductSaleLic", "FinanceToolLic", "ContactLic"}
            ' A missing key gives CStr(Nothing) = "" and Val("") = 0, so it counts as unlicensed,
            ' like "0".
            If CInt(Val(CStr(htConfig(sModule)))) > 0 Then iModuleCount += 1
        Next
        ' Exactly one licensed module.
        If iModuleCount = 1 Then Return 1
        ' Five modules with purchasing unlicensed. Five with purchasing licensed, six, or none at
        ' all all fall through to 3.
        If iModuleCount = 5 AndAlso CInt(Val(CStr(htConfig("PurchasingLic")))) = 0 Then Return 2
        Return 3
    End Function

    ''' <summary>
    ''' Checks an upgrade key for this server, computer and database and gives the licence it opens.
    ''' How keys are formed is not known here, so no key is accepted: pbKeyCorrect stays False and
    ''' psEagleLicense empty.
    ''' </summary>
    Public Sub 翻老鷹開鎖碼(ByVal sServerName As String, ByVal sUserID As String, ByVal sPassword As String, ByVal sComputerName As String, ByVal sDatabase As String, ByVal sUpgradeKey As String)
        ' Both outputs are set on every call, so no earlier result remains.
        pbKeyCorrect = False
        psEagleLicense = ""
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Report and print settings
    '-----------------------------------------------------------------------------------------------------
#Region "Report and print settings"

    ''' <summary>The key of a remembered value: organization, form, control and selection joined by "|".</summary>
    Public Function 編散列表匙(ByVal iOrganizationID As Short, ByVal sFormName As String, ByVal sControlName As String, ByVal sSelection As String) As String
        ' Example: (5, "frmX", "cboY", "A") gives "5|frmX|cboY|A". Parts that contain "|" could
        ' make two different keys equal.
        Return CStr(iOrganizationID) & "|" & sFormName & "|" & sControlName & "|" & sSelection
    End Function

    ''' <summary>The last print setting as one text: left|top|portrait|landscape|printer.</summary>
    Public Function 編最後列印設定值碼(ByVal iLeftOffset As Integer, ByVal iTopOffset As Integer, ByVal bPortrait As Boolean, ByVal bLandscape As Boolean, ByVal sPrinterName As String) As String
        ' CStr(Boolean) gives "True" or "False", the exact text that 解讀最後列印設定 compares. Example:
        ' 10, -5, True, False and printer P give "10|-5|True|False|P".
        Return CStr(iLeftOffset) & "|" & CStr(iTopOffset) & "|" & CStr(bPortrait) & "|" & CStr(bLandscape) & "|" & sPrinterName
    End Function

    ''' <summary>
    ''' Reads the last print setting kept under sKey into piLeftOffset, piTopOffset, pbPortrait,
    ''' pbLandscape and psPrinterName; without one: no offset, portrait, no printer.
    ''' </summary>
    Public Sub 解讀最後列印設定(ByVal sKey As String, ByVal htParameter As Hashtable)
        ' The defaults are set before any check, so every early exit leaves no offset, portrait
        ' and no printer.
        piLeftOffset = 0
        piTopOffset = 0
        pbPortrait = True
        pbLandscape = False
        psPrinterName = ""
        pbDataRead = False
        ' A missing table or key is not an error; pbDataRead stays False.
        If htParameter Is Nothing OrElse Not htParameter.ContainsKey(sKey) Then Exit Sub
        Dim sSetting() As String = CStr(htParameter(sKey)).Split("|"c)
        ' A text with fewer than five parts is ignored and the defaults stay.
        If sSetting.Length < 5 Then Exit Sub
        ' Val reads the leading number and ignores the rest. "12.7" gives 13 after CInt, and text
        ' without a number gives 0.
        piLeftOffset = CInt(Val(sSetting(0)))
        piTopOffset = CInt(Val(sSetting(1)))
        ' Only the exact text "True" counts.
        pbPortrait = (sSetting(2) = "True")
        pbLandscape = (sSetting(3) = "True")
        ' Every part from the fifth one on is joined again, so a printer name containing "|"
        ' survives the round trip.
        psPrinterName = String.Join("|", sSetting, 4, sSetting.Length - 4)
        ' Set only after all five parts are parsed.
        pbDataRead = True
    End Sub

    ''' <summary>The ID of a report by its name (e.g. "shPurchaseOrder"), 0 when not listed.</summary>
    Public Function 取報告證(ByVal sReportName As String) As Short
        Try
            ' An unlisted name gives the fallback 0.
            Return CShort(fcnValue(fcnScalar("SELECT ReportID FROM Report WHERE ReportName = @ReportName", "@ReportName", sReportName), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取報告證")
            ' Errors also give 0.
            Return 0
        End Try
    End Function

    ''' <summary>Adds or replaces the print setting of one report object.</summary>
    Public Sub 維列印設定(ByVal iOrganizationID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal sReportObject As String, ByVal sReportObjectName As String, _
                     ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer, _
                     ByVal sFontName As String, ByVal sgFontSize As Single, ByVal iFontStyleCode As Integer, ByVal sFontColor As String, ByVal sAlignment As String, _
                     ByVal iDecimalPlace As Short, ByVal sObjectType As String, ByVal bShowObject As Boolean, ByVal bBackPage As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' One name and value array serves both statements.
            Dim aValue() As Object = {"@OrganizationID", iOrganizationID, "@ReportID", iReportID, "@DocumentID", iDocumentID, "@ReportObject", sReportObject, _
                                      "@ReportObjectName", sReportObjectName, "@ObjectLeft", iLeft, "@ObjectTop", iTop, "@ObjectWidth", iWidth, "@ObjectHeight", iHeight, _
                                      "@FontName", sFontName, "@FontSize", sgFontSize, "@FontStyleCode", iFontStyleCode, "@FontColor", sFontColor, "@Alignment", sAlignment, _
                                      "@DecimalPlace", iDecimalPlace, "@ObjectType", sObjectType, "@ShowObject", bShowObject, "@BackPage", bBackPage}
            ' A setting is found by organization, report, document and object name, and replaced
            ' in place.
            If fcnExecute("UPDATE PrintSetting SET ReportObjectName = @ReportObjectName, ObjectLeft = @ObjectLeft, ObjectTop = @ObjectTop, ObjectWidth = @ObjectWidth, " & _
                          "ObjectHeight = @ObjectHeight, FontName = @FontName, FontSize = @FontSize, FontStyleCode = @FontStyleCode, FontColor = @FontColor, " & _
                          "Alignment = @Alignment, DecimalPlace = @DecimalPlace, ObjectType = @ObjectType, ShowObject = @ShowObject, BackPage = @BackPage " & _
                          "WHERE OrganizationID = @OrganizationID AND ReportID = @ReportID AND DocumentID = @DocumentID AND ReportObject = @ReportObject", aValue) = 0 Then
                ' Added only when fcnExecute returns 0 for the UPDATE.
                fcnExecute("INSERT INTO PrintSetting (OrganizationID, ReportID, DocumentID, ReportObject, ReportObjectName, ObjectLeft, ObjectTop, ObjectWidth, ObjectHeight, " & _
                           "FontName, FontSize, FontStyleCode, FontColor, Alignment, DecimalPlace, ObjectType, ShowObject, BackPage) VALUES (@OrganizationID, @ReportID, " & _
                           "@DocumentID, @ReportObject, @ReportObjectName, @ObjectLeft, @ObjectTop, @ObjectWidth, @ObjectHeight, @FontName, @FontSize, @FontStyleCode, " & _
                           "@FontColor, @Alignment, @DecimalPlace, @ObjectType, @ShowObject, @BackPage)", aValue)
            End If
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "維列印設定")
        End Try
    End Sub

    ''' <summary>Corrects one stored print setting by its ID.</summary>
    Public Sub 改列印設定(ByVal iReportObjectID As Integer, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal sReportObject As String, ByVal sReportObjectName As String, _
                     ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer, _
                     ByVal sFontName As String, ByVal sgFontSize As Single, ByVal iFontStyleCode As Integer, ByVal sFontColor As String, ByVal sAlignment As String, _
                     ByVal iDecimalPlace As Short, ByVal bShowObject As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Matched by ReportObjectID, so this can move the setting to another report, document
            ' or object name. ObjectType and BackPage stay as they were.
            fcnExecute("UPDATE PrintSetting SET ReportID = @ReportID, DocumentID = @DocumentID, ReportObject = @ReportObject, ReportObjectName = @ReportObjectName, " & _
                       "ObjectLeft = @ObjectLeft, ObjectTop = @ObjectTop, ObjectWidth = @ObjectWidth, ObjectHeight = @ObjectHeight, FontName = @FontName, FontSize = @FontSize, " & _
                       "FontStyleCode = @FontStyleCode, FontColor = @FontColor, Alignment = @Alignment, DecimalPlace = @DecimalPlace, ShowObject = @ShowObject " & _
                       "WHERE ReportObjectID = @ReportObjectID", _
                       "@ReportID", iReportID, "@DocumentID", iDocumentID, "@ReportObject", sReportObject, "@ReportObjectName", sReportObjectName, _
                       "@ObjectLeft", iLeft, "@ObjectTop", iTop, "@ObjectWidth", iWidth, "@ObjectHeight", iHeight, "@FontName", fcnValue(sFontName, ""), _
                       "@FontSize", sgFontSize, "@FontStyleCode", iFontStyleCode, "@FontColor", fcnValue(sFontColor, ""), "@Alignment", fcnValue(sAlignment, ""), _
                       "@DecimalPlace", iDecimalPlace, "@ShowObject", bShowObject, "@ReportObjectID", iReportObjectID)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "改列印設定")
        End Try
    End Sub

    ''' <summary>Moves a stored report object to the back page (True) or the front.</summary>
    Public Sub 改列印物件面(ByVal iReportObjectID As Integer, ByVal bBackPage As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the page flag changes; 維散列表_報告物件設定 reads it to pick front or back objects.
            fcnExecute("UPDATE PrintSetting SET BackPage = @BackPage WHERE ReportObjectID = @ReportObjectID", "@BackPage", bBackPage, "@ReportObjectID", iReportObjectID)
        Catch ex As Exception
            ' Reported with the caller's message kind.
            sbrPOP(ex, ePopMessage, "改列印物件面")
        End Try
    End Sub

    Private Function fcnPrintSettingValue(ByVal sColumn As String, ByVal iOrganizationID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal sReportObject As String) As Object
        Try
            ' The column name is put into the SQL text; only the two fixed callers below supply
            ' it.
            Return fcnScalar("SELECT " & sColumn & " FROM PrintSetting WHERE OrganizationID = @OrganizationID AND ReportID = @ReportID AND DocumentID = @DocumentID AND ReportObject = @ReportObject", _
                             "@OrganizationID", iOrganizationID, "@ReportID", iReportID, "@DocumentID", iDocumentID, "@ReportObject", sReportObject)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "PrintSetting")
            ' Nothing on error lets the callers' fallbacks apply.
            Return Nothing
        End Try
    End Function

    ''' <summary>The stored width of a report object, 0 when it has no setting.</summary>
    Public Function 取列印物件寬度設定(ByVal iOrganizationID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal sReportObject As String) As Integer
        ' With no setting, or after an error, the fallback 0 is returned.
        Return CInt(fcnValue(fcnPrintSettingValue("ObjectWidth", iOrganizationID, iReportID, iDocumentID, sReportObject), 0))
    End Function

    ''' <summary>The stored font of a report object, "" when it has no setting.</summary>
    Public Function 取列印物件字型(ByVal iOrganizationID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, ByVal sReportObject As String) As String
        ' With no setting, or after an error, the fallback "" is returned.
        Return CStr(fcnValue(fcnPrintSettingValue("FontName", iOrganizationID, iReportID, iDocumentID, sReportObject), ""))
    End Function

    ''' <summary>True when the organization has print settings for the report (by name).</summary>
    Public Function 查列印設定是否已設(ByVal iOrganizationID As Short, ByVal sReportName As String) As Boolean
        ' A report found by name is checked for document 0 only. An unknown name becomes report ID
        ' 0.
        Return 查列印設定是否已設(iOrganizationID, 取報告證(sReportName), 0)
    End Function

    ''' <summary>True when the organization has print settings for the report and document.</summary>
    Public Function 查列印設定是否已設(ByVal iOrganizationID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short) As Boolean
        Try
            ' Any row of the organization, report and document counts, front or back page.
            pbExist = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM PrintSetting WHERE OrganizationID = @OrganizationID AND ReportID = @ReportID AND DocumentID = @DocumentID", _
                                              "@OrganizationID", iOrganizationID, "@ReportID", iReportID, "@DocumentID", iDocumentID), 0)) > 0
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查列印設定是否已設")
            ' Errors count as not set.
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>One report object's setting as the viewer reads it (Left|Top|Width|Height|FontName|FontSize|FontStyleCode|FontColor|Alignment|DecimalPlace|ShowObject).</summary>
    Private Function fcnSettingRecord(ByVal rwSetting As DataRow, ByVal iLeftOffset As Integer, ByVal iTopOffset As Integer) As String
        ' Only left and top are moved by the offsets. ObjectLeft 1440 with offset 100 gives
        ' "1540". The 11 fields must stay in this order, because 維散列表_標誌報告物件設定 builds the same
        ' record by hand.
        Return CStr(CInt(fcnValue(rwSetting("ObjectLeft"), 0)) + iLeftOffset) & "|" & _
               CStr(CInt(fcnValue(rwSetting("ObjectTop"), 0)) + iTopOffset) & "|" & _
               CStr(fcnValue(rwSetting("ObjectWidth"), 0)) & "|" & _
               CStr(fcnValue(rwSetting("ObjectHeight"), 0)) & "|" & _
               CStr(fcnValue(rwSetting("FontName"), "")) & "|" & _
               CStr(fcnValue(rwSetting("FontSize"), 0)) & "|" & _
               CStr(fcnValue(rwSetting("FontStyleCode"), 0)) & "|" & _
               CStr(fcnValue(rwSetting("FontColor"), "")) & "|" & _
               CStr(fcnValue(rwSetting("Alignment"), "")) & "|" & _
               CStr(fcnValue(rwSetting("DecimalPlace"), 0)) & "|" & _
               CStr(CBool(fcnValue(rwSetting("ShowObject"), False)))
    End Function

    ''' <summary>
    ''' Puts the stored settings of a report's objects (front or back page) into the table, each
    ''' moved by the offsets.
    ''' </summary>
    Public Function 維散列表_報告物件設定(ByVal htSetting As Hashtable, ByVal iOrganizationID As Short, ByVal sReportName As String, ByVal iDocumentID As Short, _
                                       ByVal iLeftOffset As Integer, ByVal iTopOffset As Integer, ByVal bBackPage As Boolean) As Hashtable
        ' A table passed in is filled in place and returned. Nothing gets a new table.
        If htSetting Is Nothing Then htSetting = New Hashtable
        Try
            ' Only front-page or only back-page objects are read, as bBackPage asks. The report is
            ' looked up by name; an unknown name gives ID 0.
            For Each rwSetting As DataRow In fcnDataTable("SELECT * FROM PrintSetting WHERE OrganizationID = @OrganizationID AND ReportID = @ReportID AND DocumentID = @DocumentID AND BackPage = @BackPage", _
                                                          "@OrganizationID", iOrganizationID, "@ReportID", 取報告證(sReportName), "@DocumentID", iDocumentID, "@BackPage", bBackPage).Rows
                ' A key already in the table, for example from an earlier call, is replaced by the
                ' stored setting.
                htSetting(CStr(rwSetting("ReportObject"))) = fcnSettingRecord(rwSetting, iLeftOffset, iTopOffset)
            Next
        Catch ex As Exception
            ' Settings added before an error stay in the table.
            sbrPOP(ex, ePOP.BIN, "維散列表_報告物件設定")
        End Try
        Return htSetting
    End Function

    ''' <summary>Puts the organization's letterhead settings (report shLetterHead) into the table, moved by the offsets.</summary>
    Public Function 維散列表_箋頭設定(ByVal htSetting As Hashtable, ByVal iOrganizationID As Short, ByVal iLeftOffset As Integer, ByVal iTopOffset As Integer) As Hashtable
        ' The letterhead uses document 0 and the front page.
        Return 維散列表_報告物件設定(htSetting, iOrganizationID, "shLetterHead", 0, iLeftOffset, iTopOffset, False)
    End Function

    ''' <summary>
    ''' Sizes the organization's logo pictures in a report: each logo object keeps its place and
    ''' takes the organization's stored size; a logo without a stored size is hidden.
    ''' </summary>
    Public Function 維散列表_標誌報告物件設定(ByVal htSetting As Hashtable, ByVal iOrganizationID As Short, ByVal rptReport As Object) As Hashtable
        ' A table passed in is filled in place and returned.
        If htSetting Is Nothing Then htSetting = New Hashtable
        Try
            讀組織標誌尺寸(iOrganizationID)
            ' Maps the five picture object names to their width and height.
            Dim htSize As New Hashtable
            htSize("imgLogo") = New Integer() {piLogoWidth, piLogoHeight}
            htSize("imgArtisticName") = New Integer() {piArtisticNameWidth, piArtisticNameHeight}
            htSize("imgAccreditor") = New Integer() {piAccreditorWidth, piAccreditorHeight}
            htSize("imgCertificationBody") = New Integer() {piCertificationBodyWidth, piCertificationBodyHeight}
            htSize("imgTradeMark") = New Integer() {piTradeMarkWidth, piTradeMarkHeight}
            ' rptReport is Object, so ReportDefinition, Name, Left and Top are bound late. A
            ' report that lacks them throws, and the Catch below keeps what was already added.
            For Each objReportObject As Object In rptReport.ReportDefinition.ReportObjects
                ' Only objects named exactly as the keys above are sized; every other object is
                ' left alone.
                Dim sName As String = CStr(objReportObject.Name)
                If htSize.ContainsKey(sName) Then
                    Dim aSize() As Integer = CType(htSize(sName), Integer())
                    ' The object keeps its own place without any offset. The font fields are empty
                    ' or 0 and the alignment is DefaultAlign. The last field is True only when
                    ' both sizes are above 0, so a width of 2880 with a height of 0 hides the
                    ' picture.
                    htSetting(sName) = CStr(objReportObject.Left) & "|" & CStr(objReportObject.Top) & "|" & CStr(aSize(0)) & "|" & CStr(aSize(1)) & _
                                       "||0|0||DefaultAlign|0|" & CStr(aSize(0) > 0 And aSize(1) > 0)
                End If
            Next
        Catch ex As Exception
            ' Entries added before an error stay in the table.
            sbrPOP(ex, ePOP.BIN, "維散列表_標誌報告物件設定")
        End Try
        Return htSetting
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Organization and currency basics
    '-----------------------------------------------------------------------------------------------------
#Region "Organization and currency"

    ''' <summary>One value of the organization with its company and communication, or Nothing.</summary>
    Private Function fcnOrganizationValue(ByVal sColumn As String, ByVal iOrganizationID As Short) As Object
        Try
            ' The aliases o, c and m are fixed, so callers pass columns such as "c.CompanyName".
            ' The LEFT JOINs still find the organization without a company or communication, and
            ' an unknown organization gives no row.
            Return fcnScalar("SELECT " & sColumn & " FROM Organization o LEFT JOIN Company c ON o.CompanyID = c.CompanyID " & _
                             "LEFT JOIN Communication m ON c.CommunicationID = m.CommunicationID WHERE o.OrganizationID = @OrganizationID", _
                             "@OrganizationID", iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "Organization")
            ' Nothing on error lets the callers' fallbacks apply.
            Return Nothing
        End Try
    End Function

    ''' <summary>The organization's company name.</summary>
    Public Function 取組織名稱(ByVal iOrganizationID As Short) As String
        ' "" when the organization or its company is not found.
        Return CStr(fcnValue(fcnOrganizationValue("c.CompanyName", iOrganizationID), ""))
    End Function

    ''' <summary>The organization's company name and, where it has one, " - " and its branch.</summary>
    Public Function 取組織名稱分行(ByVal iOrganizationID As Short) As String
        ' Two queries are made, one for the branch and one for the name.
        Dim sBranch As String = CStr(fcnValue(fcnOrganizationValue("c.CompanyBranch", iOrganizationID), ""))
        If sBranch.Trim = "" Then Return 取組織名稱(iOrganizationID)
        ' Example: company X with branch Y gives "X - Y". A branch of spaces only is treated as no
        ' branch.
        Return 取組織名稱(iOrganizationID) & " - " & sBranch
    End Function

    ''' <summary>The organization's location and contact text for letterheads.</summary>
    Public Function 取組織位置聯絡(ByVal iOrganizationID As Short) As String
        ' "" when the organization is not found.
        Return CStr(fcnValue(fcnOrganizationValue("o.LocationContact", iOrganizationID), ""))
    End Function

    ''' <summary>The organization's currency.</summary>
    Public Function 取組織貨幣證(ByVal iOrganizationID As Short) As Short
        ' 0 when the organization is not found or has no currency.
        Return CShort(fcnValue(fcnOrganizationValue("o.CurrencyID", iOrganizationID), 0))
    End Function

    ''' <summary>The organization's mail address.</summary>
    Public Function 取組織通信處(ByVal iOrganizationID As Short) As String
        ' "" when either join finds nothing.
        Return CStr(fcnValue(fcnOrganizationValue("m.MailAddress", iOrganizationID), ""))
    End Function

    ''' <summary>Reads the organization, with its company name and mail address, into the p* fields.</summary>
    Public Sub 讀組織(ByVal iOrganizationID As Short)
        ' Only the flag is reset. An unknown organization leaves every field from the previous
        ' read, so callers must check pbDataRead.
        pbDataRead = False
        Try
            ' Same joins as fcnOrganizationValue, so every field comes from one query.
            Dim dtOrganization As DataTable = fcnDataTable("SELECT o.OrganizationID, o.CompanyID, o.CurrencyID, o.OrganizationNote, o.LocationContact, c.CompanyName, " & _
                                                           "c.CommunicationID, m.MailAddress FROM Organization o LEFT JOIN Company c ON o.CompanyID = c.CompanyID " & _
                                                           "LEFT JOIN Communication m ON c.CommunicationID = m.CommunicationID WHERE o.OrganizationID = @OrganizationID", _
                                                           "@OrganizationID", iOrganizationID)
            If dtOrganization.Rows.Count > 0 Then
                With dtOrganization.Rows(0)
                    ' OrganizationID is the key that matched, so no fallback is needed. This write
                    ' replaces a value 讀用戶權限 may have left.
                    piOrganizationID = CShort(.Item("OrganizationID"))
                    piCompanyID = CInt(fcnValue(.Item("CompanyID"), 0))
                    ' Shared with 讀貨幣; the later of the two reads decides this value.
                    piCurrencyID = CShort(fcnValue(.Item("CurrencyID"), 0))
                    piCommunicationID = CInt(fcnValue(.Item("CommunicationID"), 0))
                    psCompanyName = CStr(fcnValue(.Item("CompanyName"), ""))
                    ptOrganizationNote = CStr(fcnValue(.Item("OrganizationNote"), ""))
                    ptLocationContact = CStr(fcnValue(.Item("LocationContact"), ""))
                    ptMailAddress = CStr(fcnValue(.Item("MailAddress"), ""))
                End With
                ' True only when the organization was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' Fields read before an error keep their new values.
            sbrPOP(ex, ePOP.BIN, "讀組織")
        End Try
    End Sub

    ''' <summary>Reads the organization's logo pictures into the pg* fields (Nothing where there is none).</summary>
    Public Sub 讀組織標誌(ByVal iOrganizationID As Short)
        pbDataRead = False
        ' All five pictures are cleared first, so an unknown organization leaves Nothing in each
        ' one.
        pgLogo = Nothing : pgArtisticName = Nothing : pgAccreditor = Nothing : pgCertificationBody = Nothing : pgTradeMark = Nothing
        Try
            ' Only the picture columns are read, not the other organization fields.
            Dim dtLogo As DataTable = fcnDataTable("SELECT Logo, ArtisticName, Accreditor, CertificationBody, TradeMark FROM Organization WHERE OrganizationID = @OrganizationID", _
                                                   "@OrganizationID", iOrganizationID)
            If dtLogo.Rows.Count > 0 Then
                With dtLogo.Rows(0)
                    ' A column whose value is not a byte array makes CType throw, and the Catch
                    ' keeps the pictures read so far.
                    pgLogo = CType(fcnValue(.Item("Logo"), Nothing), Byte())
                    pgArtisticName = CType(fcnValue(.Item("ArtisticName"), Nothing), Byte())
                    pgAccreditor = CType(fcnValue(.Item("Accreditor"), Nothing), Byte())
                    pgCertificationBody = CType(fcnValue(.Item("CertificationBody"), Nothing), Byte())
                    pgTradeMark = CType(fcnValue(.Item("TradeMark"), Nothing), Byte())
                End With
                ' True only when the organization was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' Pictures read before an error keep their bytes.
            sbrPOP(ex, ePOP.BIN, "讀組織標誌")
        End Try
    End Sub

    ''' <summary>Reads the sizes (in twips) the organization's logo pictures print at.</summary>
    Public Sub 讀組織標誌尺寸(ByVal iOrganizationID As Short)
        pbDataRead = False
        ' All ten sizes are reset to 0, which later hides every picture when the organization is
        ' not found.
        piLogoWidth = 0 : piLogoHeight = 0 : piArtisticNameWidth = 0 : piArtisticNameHeight = 0 : piAccreditorWidth = 0
        piAccreditorHeight = 0 : piCertificationBodyWidth = 0 : piCertificationBodyHeight = 0 : piTradeMarkWidth = 0 : piTradeMarkHeight = 0
        Try
            ' Sizes are read in one query together with the organization's own row.
            Dim dtSize As DataTable = fcnDataTable("SELECT LogoWidth, LogoHeight, ArtisticNameWidth, ArtisticNameHeight, AccreditorWidth, AccreditorHeight, " & _
                                                   "CertificationBodyWidth, CertificationBodyHeight, TradeMarkWidth, TradeMarkHeight FROM Organization WHERE OrganizationID = @OrganizationID", _
                                                   "@OrganizationID", iOrganizationID)
            If dtSize.Rows.Count > 0 Then
                With dtSize.Rows(0)
                    piLogoWidth = CInt(fcnValue(.Item("LogoWidth"), 0))
                    piLogoHeight = CInt(fcnValue(.Item("LogoHeight"), 0))
                    piArtisticNameWidth = CInt(fcnValue(.Item("ArtisticNameWidth"), 0))
                    piArtisticNameHeight = CInt(fcnValue(.Item("ArtisticNameHeight"), 0))
                    piAccreditorWidth = CInt(fcnValue(.Item("AccreditorWidth"), 0))
                    piAccreditorHeight = CInt(fcnValue(.Item("AccreditorHeight"), 0))
                    piCertificationBodyWidth = CInt(fcnValue(.Item("CertificationBodyWidth"), 0))
                    piCertificationBodyHeight = CInt(fcnValue(.Item("CertificationBodyHeight"), 0))
                    piTradeMarkWidth = CInt(fcnValue(.Item("TradeMarkWidth"), 0))
                    piTradeMarkHeight = CInt(fcnValue(.Item("TradeMarkHeight"), 0))
                End With
                ' True only when the organization was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' After an error the remaining sizes stay 0.
            sbrPOP(ex, ePOP.BIN, "讀組織標誌尺寸")
        End Try
    End Sub

    ''' <summary>The symbol of a currency (0 is the local currency).</summary>
    Public Function 取貨幣符號(ByVal iCurrencyID As Short) As String
        Try
            ' An unknown currency gives the fallback "".
            Return CStr(fcnValue(fcnScalar("SELECT Symbol FROM Currency WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID), ""))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取貨幣符號")
            ' Errors also give "".
            Return ""
        End Try
    End Function

    ''' <summary>The name of a currency (0 is the local currency).</summary>
    Public Function 取貨幣名稱(ByVal iCurrencyID As Short) As String
        Try
            ' An unknown currency gives the fallback "".
            Return CStr(fcnValue(fcnScalar("SELECT CurrencyName FROM Currency WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID), ""))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取貨幣名稱")
            ' Errors also give "".
            Return ""
        End Try
    End Function

    ''' <summary>Reads a currency into piCurrencyID, psCurrencyName, psSymbol and psSmallerUnit.</summary>
    Public Sub 讀貨幣(ByVal iCurrencyID As Short)
        ' Only the flag is reset. An unknown currency keeps the previous name, symbol and smaller
        ' unit.
        pbDataRead = False
        Try
            ' One row per currency ID is expected; only the first is used.
            Dim dtCurrency As DataTable = fcnDataTable("SELECT CurrencyID, CurrencyName, Symbol, SmallerUnit FROM Currency WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID)
            If dtCurrency.Rows.Count > 0 Then
                With dtCurrency.Rows(0)
                    ' This overwrites the piCurrencyID that 讀組織 also sets.
                    piCurrencyID = CShort(.Item("CurrencyID"))
                    psCurrencyName = CStr(fcnValue(.Item("CurrencyName"), ""))
                    psSymbol = CStr(fcnValue(.Item("Symbol"), ""))
                    psSmallerUnit = CStr(fcnValue(.Item("SmallerUnit"), ""))
                End With
                ' True only when the currency was found.
                pbDataRead = True
            End If
        Catch ex As Exception
            ' Fields read before an error keep their new values.
            sbrPOP(ex, ePOP.BIN, "讀貨幣")
        End Try
    End Sub

#End Region

End Class
