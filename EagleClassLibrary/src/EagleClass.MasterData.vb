''' <summary>
''' Master data of EagleClass: companies, persons and their communication, banks, accounts,
''' suppliers, customers, employees, items with their materials, products and bill of material,
''' the lookup names, documents, payment and ship methods and exchange rates.
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Result fields
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    '讀通訊
    Public ptPlace As String = "", psPostalCode As String = ""
    ''' <summary>
    ''' 讀通訊 fills piCityID, piStateID and piCountryID. 增城市名稱, 增州名稱 and 增國家名稱 overwrite the same
    ''' fields with a looked-up or newly added ID. A caller must therefore read them right after the
    ''' call that set them, before another call replaces them.
    ''' </summary>
    Public piCityID As Short, piStateID As Short, piCountryID As Short
    ''' <summary>
    ''' Each of these strings starts as "" and is set back to "" when 讀通訊 finds no record. Callers
    ''' therefore get an empty string, not Nothing, after a failed read.
    ''' </summary>
    Public psWebSite As String = "", psPhoneNo As String = "", psHandphone As String = "", psFaxNo As String = "", psEmail As String = ""
    ''' <summary>
    ''' Kept on each address record. sbrMasPlaceLinks also copies it onto the record's country,
    ''' where 取國家之地址格式 reads it back as the format to offer the next time that country is chosen.
    ''' </summary>
    Public piAddressFormat As Byte
    '讀公司
    Public piFieldID As Short
    ''' <summary>
    ''' sbrMasReadCompany fills these strings, together with piCompanyID, piCommunicationID,
    ''' piFieldID and psCompanyName. 讀公司, 讀供應商 and 讀客戶 all call it, so a supplier or customer read
    ''' replaces whatever company was read before.
    ''' </summary>
    Public psCompanyCode As String = "", psCompanyBranch As String = "", psRegistrationNo As String = ""
    ''' <summary>
    ''' Cleared to "" with the other company fields when the company row is not found.
    ''' </summary>
    Public ptCompanyNote As String = ""
    ''' <summary>
    ''' False both for an active company and when no company was found. Use pbDataRead to tell these
    ''' two cases apart.
    ''' </summary>
    Public pbDisconCompany As Boolean
    '讀人物
    Public piPersonID As Integer, piSaluteID As Short, piGenderID As Byte
    ''' <summary>
    ''' sbrMasReadPerson fills these, and it runs both for 讀人物 and inside 讀員工. Reading an employee
    ''' therefore also replaces every person field.
    ''' </summary>
    Public psFullName As String = "", psGivenName As String = "", psSurname As String = "", psIdentityNo As String = ""
    ''' <summary>
    ''' Cleared to "" with the other person fields when the person row is not found.
    ''' </summary>
    Public ptPersonNote As String = ""
    ''' <summary>
    ''' Written back only when 改人物 is given bSetDiscon. A value read here can be left untouched by
    ''' later edits that pass bSetDiscon False.
    ''' </summary>
    Public pbDisconPerson As Boolean
    '讀員工
    Public piEmployeeID As Integer
    ''' <summary>
    ''' Only 讀員工 fills these. 改員工 never writes EmployeeNo, so the number read back is the one given
    ''' to 增員工.
    ''' </summary>
    Public psEmployeeNo As String = "", psEmergencyContact As String = "", psContactPerson As String = ""
    ''' <summary>
    ''' Both dates become Today when 讀員工 finds no employee, not a minimum date. The employee's
    ''' DateLeft is not read into any field.
    ''' </summary>
    Public pyDateBirth As Date, pyDateJoin As Date
    ''' <summary>
    ''' Nothing when the employee is missing or the column holds no image, as fcnMasImage returns
    ''' Nothing for a missing value.
    ''' </summary>
    Public pgEmployeePhoto As Byte(), pgSignature As Byte()
    '讀供應商, 讀客戶, 增銀行
    Public piSupplierID As Integer, piCustomerID As Integer, piBankID As Short
    '讀付款 (psPaymentNo and pyPaymentDate are filled by the purchasing reads)
    Public piPaymentID As Short, piPaymentTerm As Short
    ''' <summary>
    ''' Both are 0 when 讀付款 finds no payment method. A caller can use the values in a sum without
    ''' first checking pbDataRead.
    ''' </summary>
    Public pmPaymentFee As Decimal, pcPaymentCharge As Decimal
    Public psPaymentNo As String = ""
    Public pyPaymentDate As Date
    '讀戶口
    Public piAccountID As Short, piAccountTypeID As Short, piReportID As Short
    ''' <summary>
    ''' 讀戶口 clears these on a miss. piCompanyID and piCurrencyID are not part of that reset, so they
    ''' keep the values left by an earlier read.
    ''' </summary>
    Public psAccountCode As String = "", psAccountNo As String = ""
    '讀文件
    Public piDocumentID As Short
    ''' <summary>
    ''' Filled by 讀文件 through fcnMasImage. They are Nothing, not an empty array, when the document
    ''' or its image is missing.
    ''' </summary>
    Public pgDocumentImageFront As Byte(), pgDocumentImageBack As Byte()
    ''' <summary>
    ''' Written only by 改文件. 增文件 does not set the column.
    ''' </summary>
    Public pbDisconDocument As Boolean
    '讀項目, 增材料, 增產品
    Public piItemID As Integer, piUnitID As Short, piMaterialID As Integer, piProductID As Integer
    ''' <summary>
    ''' Filled only by 讀項目, and False when the item is not found.
    ''' </summary>
    Public pbIntangibleItem As Boolean
    ''' <summary>
    ''' Only 讀項目 sets this. 增項目 takes the category as a parameter and does not copy it here.
    ''' </summary>
    Public piCategoryID As Short
    ''' <summary>
    ''' Filled by 讀項目 through fcnText, and "" when the item is missing.
    ''' </summary>
    Public psItemCode As String = "", psItemName As String = "", psItemNo As String = ""
    '讀材料, 讀產品
    Public pdMaterialLevel As Decimal, pdProductLevel As Decimal
    ''' <summary>
    ''' Cleared to "" by the matching read on a miss.
    ''' </summary>
    Public ptMaterialNote As String = "", ptProductNote As String = ""
    ''' <summary>
    ''' False on a miss as well as for an active material or product. Check pbDataRead to tell the
    ''' cases apart.
    ''' </summary>
    Public pbDisconMaterial As Boolean, pbDisconProduct As Boolean
    '讀負責人, 增負責人
    Public piInchargeID As Integer, piDepartmentID As Short, piTitleID As Short
    ''' <summary>
    ''' Filled by 讀負責人, and "" when the person-in-charge row is missing.
    ''' </summary>
    Public ptInchargeNote As String = ""
    ''' <summary>
    ''' Filled by 讀負責人, and False when the row is missing.
    ''' </summary>
    Public pbDisconIncharge As Boolean
    '讀職位
    Public pyPositionWEFrom As Date, pyPositionWETill As Date
    ''' <summary>
    ''' Filled by 讀職位, and "" when the position is missing.
    ''' </summary>
    Public ptPositionNote As String = ""
    ''' <summary>
    ''' False marks the employee's current position. 增職位 and 改變員工職位_失效日 set the earlier current rows
    ''' to True, and 刪職位 can set the latest remaining row back to False.
    ''' </summary>
    Public pbOldPosition As Boolean

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Private helpers of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    ''' <summary>Runs an INSERT and returns the new ID (0 on failure, reported per ePopMessage).</summary>
    Private Function fcnMasInsert(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Integer
        ' pbSuccess is set True before the insert runs. A caller checking it afterwards does not
        ' see a value left over from an earlier call, and the catch path hands any error to sbrPOP
        ' with the caller's own ePopMessage.
        pbSuccess = True
        Try
            ' fcnInsert returns the new row's ID as an Integer. Callers whose ID column is a Short
            ' narrow it with CShort, so those IDs must stay within the Short range.
            Return fcnInsert(sSQL, aParameter)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, sTitle)
            ' 0 stands for "no record" throughout this class. A failed insert therefore leaves the
            ' caller's ID field at 0 rather than at the ID from an earlier call.
            Return 0
        End Try
    End Function

    ''' <summary>A deletion that is refused, as the database's references would refuse it, while the record is used.</summary>
    Private Sub sbrMasDelete(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal bUsed As Boolean, ByVal sSQL As String, ByVal ParamArray aParameter() As Object)
        ' bUsed is a by-value Boolean, so the caller's usage check has already run before this sub
        ' starts. The check and the DELETE are two separate trips to the database.
        If bUsed Then
            ' The refusal goes through sbrPOP just as a database error would. The caller's
            ' ePopMessage therefore decides whether the user sees it, the same way as for a failed
            ' DELETE.
            sbrPOP(New InvalidOperationException(sTitle & ": the record is in use and cannot be deleted."), ePopMessage, sTitle)
        Else
            ' The SQL may hold several statements separated by semicolons, as 刪公司 and 刪員工 pass.
            ' They go through sbrExecute as one command with the same parameters.
            sbrExecute(ePopMessage, sTitle, sSQL, aParameter)
        End If
    End Sub

    ''' <summary>True when any of the tables holds a row whose sColumn is the value.</summary>
    Private Function fcnMasUsed(ByVal sTitle As String, ByVal sColumn As String, ByVal oValue As Object, ByVal ParamArray aTable() As String) As Boolean
        ' The query is built as one sum of per-table counts, so a single scalar tells whether any
        ' table refers to the value.
        Dim sSQL As String = ""
        For Each sTable As String In aTable
            If sSQL <> "" Then sSQL &= " + "
            ' Example: for column CountryID with tables State and City, the text becomes "(SELECT
            ' COUNT(*) FROM [State] WHERE [CountryID] = @ID) + (SELECT COUNT(*) FROM [City] WHERE
            ' [CountryID] = @ID)". Every table is matched on the same column name.
            sSQL &= "(SELECT COUNT(*) FROM [" & sTable & "] WHERE [" & sColumn & "] = @ID)"
        Next
        ' At least one table must be passed, or the statement would be only "SELECT ". fcnCheck
        ' evaluates the summed count with @ID bound to oValue.
        Return fcnCheck(sTitle, "SELECT " & sSQL, "@ID", oValue)
    End Function

    ''' <summary>A 取… value: the first column of the first row, or the default (also on failure).</summary>
    Private Function fcnMasGet(ByVal sTitle As String, ByVal oDefault As Object, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Object
        Try
            ' fcnScalar yields Nothing when no row comes back, and MIN or MAX give NULL when
            ' nothing matches. fcnValue turns both into oDefault, so "not found" and "query
            ' failed" return the same default to the 取 callers.
            Return fcnValue(fcnScalar(sSQL, aParameter), oDefault)
        Catch ex As Exception
            ' Errors here are always reported with ePOP.BIN, not a caller's choice. None of the 取
            ' functions take an ePopMessage.
            sbrPOP(ex, ePOP.BIN, sTitle)
            Return oDefault
        End Try
    End Function

    ''' <summary>The first row of a SELECT, or Nothing (also on failure).</summary>
    Private Function fcnMasRow(ByVal sTitle As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataRow
        Try
            ' The whole SELECT result is loaded, but only its first row is used. Callers select by
            ' a key, so at most one row normally comes back.
            Dim dtRow As DataTable = fcnDataTable(sSQL, aParameter)
            ' An empty result falls through to the final Return Nothing, the same as an error
            ' does.
            If dtRow.Rows.Count > 0 Then Return dtRow.Rows(0)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
        End Try
        ' Reached both for an empty result and after an exception. Every 讀 sub treats Nothing as
        ' "not found" and clears its fields.
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts a DataRow cell to a Byte array. Passing Nothing as fcnValue's default makes a
    ''' missing value come back as Nothing, not an empty array. Photos, signatures and document
    ''' images all use it.
    ''' </summary>
    Private Function fcnMasImage(ByVal oValue As Object) As Byte()
        Return CType(fcnValue(oValue, Nothing), Byte())
    End Function

    ''' <summary>
    ''' The ID of a lookup name, added when it is new. A blank name is ID 0 (none) and adds
    ''' nothing; pbSuccess is True only when a row was added, so callers reload their lists then.
    ''' </summary>
    Private Function fcnMasAddName(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal sTable As String, ByVal sIDColumn As String, _
                                   ByVal sNameColumn As String, ByVal sName As String) As Integer
        ' pbSuccess starts False and turns True only on the insert branch. A found name and a
        ' blank name both leave it False, even though the call worked.
        pbSuccess = False
        ' Nothing, "" and all-space names return 0 before any query runs, so a blank field on a
        ' form never adds a lookup row.
        If sName Is Nothing OrElse sName.Trim = "" Then Return 0
        Try
            ' The name is trimmed before both the lookup and the insert. " Foo " and "Foo"
            ' therefore resolve to the same row. The table and column names come from this class's
            ' own callers.
            Dim oID As Object = fcnScalar("SELECT " & sIDColumn & " FROM [" & sTable & "] WHERE " & sNameColumn & " = @Name", "@Name", sName.Trim)
            ' An existing name returns its ID at once and adds nothing. If several rows share the
            ' name, fcnScalar decides which one is returned.
            If oID IsNot Nothing Then Return CInt(oID)
            ' Set before the insert. 增領域名稱 and the lists that reload read True as "a new row was
            ' just added".
            pbSuccess = True
            ' fcnInsert returns the new row's ID. Only the name column is written, so the table's
            ' other columns take whatever the database gives an omitted column.
            Return fcnInsert("INSERT INTO [" & sTable & "] (" & sNameColumn & ") VALUES (@Name)", "@Name", sName.Trim)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, sTitle)
            ' 0 on failure matches the blank-name result, so callers store "none" in their ID
            ' field.
            Return 0
        End Try
    End Function

    ''' <summary>Builds a DataSet holding one table of the SELECT's rows.</summary>
    Private Function fcnMasDataSet(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal sTableName As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataSet
        ' The DataSet is created before the Try, so one is returned whether or not the query
        ' succeeds.
        Dim dsResult As New DataSet
        ' pbSuccess is set True first, so a caller does not see a value left from an earlier call.
        pbSuccess = True
        Try
            Dim dtResult As DataTable = fcnDataTable(sSQL, aParameter)
            ' The table is renamed so callers can bind to it by a fixed name such as dtBankEmail,
            ' whatever fcnDataTable called it.
            dtResult.TableName = sTableName
            dsResult.Tables.Add(dtResult)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, sTitle)
            ' On failure an empty table with the same name is added. Code that looks the table up
            ' by name still finds it, with zero rows.
            dsResult.Tables.Add(New DataTable(sTableName))
        End Try
        Return dsResult
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Lookup names: country, state, city, salute, gender, title, account type, report type
    '-----------------------------------------------------------------------------------------------------
#Region "Lookup names"

    ''' <summary>The country's ID in piCountryID, the country added when its name is new.</summary>
    Public Sub 增國家名稱(ByVal sCountryName As String, ByVal ePopMessage As ePOP)
        piCountryID = CShort(fcnMasAddName(ePopMessage, "增國家名稱", "Country", "CountryID", "CountryName", sCountryName))
    End Sub

    Public Sub 增州名稱(ByVal sStateName As String, ByVal ePopMessage As ePOP)
        ' Same pattern as 增國家名稱 on the State table. The existing or new ID goes to piStateID, and
        ' 0 when the name is blank or the call fails.
        piStateID = CShort(fcnMasAddName(ePopMessage, "增州名稱", "State", "StateID", "StateName", sStateName))
    End Sub

    Public Sub 增城市名稱(ByVal sCityName As String, ByVal ePopMessage As ePOP)
        ' Leaves the city's ID in piCityID. A city added here has no state or country until
        ' sbrMasPlaceLinks sets them when an address using it is saved.
        piCityID = CShort(fcnMasAddName(ePopMessage, "增城市名稱", "City", "CityID", "CityName", sCityName))
    End Sub

    Public Sub 增尊稱(ByVal sSaluteName As String, ByVal ePopMessage As ePOP)
        ' Leaves the salute's ID in piSaluteID, and 0 for a blank name.
        piSaluteID = CShort(fcnMasAddName(ePopMessage, "增尊稱", "Salute", "SaluteID", "SaluteName", sSaluteName))
    End Sub

    Public Sub 增頭銜名稱(ByVal sTitleName As String, ByVal ePopMessage As ePOP)
        ' Leaves the title's ID in piTitleID, which 讀負責人 and 讀職位 also write.
        piTitleID = CShort(fcnMasAddName(ePopMessage, "增頭銜名稱", "Title", "TitleID", "TitleName", sTitleName))
    End Sub

    Public Sub 增戶口類別名稱(ByVal sAccountTypeName As String, ByVal ePopMessage As ePOP)
        ' Leaves the account type's ID in piAccountTypeID. The name is trimmed, and an existing
        ' name is reused rather than added again.
        piAccountTypeID = CShort(fcnMasAddName(ePopMessage, "增戶口類別名稱", "AccountType", "AccountTypeID", "AccountTypeName", sAccountTypeName))
    End Sub

    Public Sub 改國家名稱(ByVal iCountryID As Short, ByVal sCountryName As String, ByVal ePopMessage As ePOP)
        ' The new name is written as given. Unlike fcnMasAddName, it is not trimmed and not
        ' checked against other rows, so two countries can end up with the same name, and a later
        ' lookup by that name returns only one of them.
        sbrExecute(ePopMessage, "改國家名稱", "UPDATE Country SET CountryName = @Name WHERE CountryID = @ID", "@Name", sCountryName, "@ID", iCountryID)
    End Sub

    Public Sub 改州名稱(ByVal iStateID As Short, ByVal sStateName As String, ByVal ePopMessage As ePOP)
        ' Renames in place. Cities, addresses and other rows keep the same StateID and so show the
        ' new name.
        sbrExecute(ePopMessage, "改州名稱", "UPDATE State SET StateName = @Name WHERE StateID = @ID", "@Name", sStateName, "@ID", iStateID)
    End Sub

    Public Sub 改城市名稱(ByVal iCityID As Short, ByVal sCityName As String, ByVal ePopMessage As ePOP)
        ' Renames by ID. No check is made against other city names.
        sbrExecute(ePopMessage, "改城市名稱", "UPDATE City SET CityName = @Name WHERE CityID = @ID", "@Name", sCityName, "@ID", iCityID)
    End Sub

    Public Sub 改尊稱(ByVal iSaluteID As Short, ByVal sSaluteName As String, ByVal ePopMessage As ePOP)
        ' Renames by ID, with the same rules as the other lookup renames.
        sbrExecute(ePopMessage, "改尊稱", "UPDATE Salute SET SaluteName = @Name WHERE SaluteID = @ID", "@Name", sSaluteName, "@ID", iSaluteID)
    End Sub

    Public Sub 改姓別(ByVal iGenderID As Byte, ByVal sGenderName As String, ByVal ePopMessage As ePOP)
        ' Gender can only be renamed here. No add or delete exists for it, so the set of gender
        ' IDs is fixed.
        sbrExecute(ePopMessage, "改姓別", "UPDATE Gender SET GenderName = @Name WHERE GenderID = @ID", "@Name", sGenderName, "@ID", iGenderID)
    End Sub

    Public Sub 改頭銜名稱(ByVal iTitleID As Short, ByVal sTitleName As String, ByVal ePopMessage As ePOP)
        ' Renames by ID. Persons in charge and job positions refer to the title by ID, so they
        ' show the new name.
        sbrExecute(ePopMessage, "改頭銜名稱", "UPDATE Title SET TitleName = @Name WHERE TitleID = @ID", "@Name", sTitleName, "@ID", iTitleID)
    End Sub

    Public Sub 改戶口類別名稱(ByVal iAccountTypeID As Short, ByVal sAccountTypeName As String, ByVal ePopMessage As ePOP)
        ' Renames by ID. Accounts keep their AccountTypeID.
        sbrExecute(ePopMessage, "改戶口類別名稱", "UPDATE AccountType SET AccountTypeName = @Name WHERE AccountTypeID = @ID", "@Name", sAccountTypeName, "@ID", iAccountTypeID)
    End Sub

    Public Sub 改報告類別名稱(ByVal iReportTypeID As Short, ByVal sReportTypeName As String, ByVal ePopMessage As ePOP)
        ' Report types can be renamed and deleted here, but no add exists for them in this class.
        sbrExecute(ePopMessage, "改報告類別名稱", "UPDATE ReportType SET ReportTypeName = @Name WHERE ReportTypeID = @ID", "@Name", sReportTypeName, "@ID", iReportTypeID)
    End Sub

    Public Sub 刪國家名稱(ByVal iCountryID As Short, ByVal ePopMessage As ePOP)
        ' 查國家已使用 runs first. Its result decides whether the DELETE runs at all or the refusal is
        ' reported.
        sbrMasDelete(ePopMessage, "刪國家名稱", 查國家已使用(iCountryID), "DELETE FROM Country WHERE CountryID = @ID", "@ID", iCountryID)
    End Sub

    Public Sub 刪州名稱(ByVal iStateID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any city or address names the state.
        sbrMasDelete(ePopMessage, "刪州名稱", 查州已使用(iStateID), "DELETE FROM State WHERE StateID = @ID", "@ID", iStateID)
    End Sub

    Public Sub 刪城市名稱(ByVal iCityID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any address record names the city.
        sbrMasDelete(ePopMessage, "刪城市名稱", 查城市已使用(iCityID), "DELETE FROM City WHERE CityID = @ID", "@ID", iCityID)
    End Sub

    Public Sub 刪尊稱(ByVal iSaluteID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any person has this salute.
        sbrMasDelete(ePopMessage, "刪尊稱", 查尊稱已使用(iSaluteID), "DELETE FROM Salute WHERE SaluteID = @ID", "@ID", iSaluteID)
    End Sub

    Public Sub 刪頭銜(ByVal iTitleID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any person in charge or job position carries this title.
        sbrMasDelete(ePopMessage, "刪頭銜", 查頭銜已使用(iTitleID), "DELETE FROM Title WHERE TitleID = @ID", "@ID", iTitleID)
    End Sub

    Public Sub 刪戶口類別(ByVal iAccountTypeID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any account is of this type.
        sbrMasDelete(ePopMessage, "刪戶口類別", 查戶口類別已使用(iAccountTypeID), "DELETE FROM AccountType WHERE AccountTypeID = @ID", "@ID", iAccountTypeID)
    End Sub

    Public Sub 刪報告類別(ByVal iReportTypeID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any report is of this type.
        sbrMasDelete(ePopMessage, "刪報告類別", 查報告類別已使用(iReportTypeID), "DELETE FROM ReportType WHERE ReportTypeID = @ID", "@ID", iReportTypeID)
    End Sub

    ''' <summary>True when a state, city, address or currency names the country.</summary>
    Public Function 查國家已使用(ByVal iCountryID As Short) As Boolean
        ' One COUNT per table, summed into a single query. A country named only by its own rows in
        ' other tables, such as Organization, does not count here.
        Return fcnMasUsed("查國家已使用", "CountryID", iCountryID, "State", "City", "Communication", "Currency")
    End Function

    Public Function 查州已使用(ByVal iStateID As Short) As Boolean
        ' A state is counted only through City and Communication. Currency rows refer to a
        ' country, not a state.
        Return fcnMasUsed("查州已使用", "StateID", iStateID, "City", "Communication")
    End Function

    Public Function 查城市已使用(ByVal iCityID As Short) As Boolean
        ' Only address records are checked.
        Return fcnMasUsed("查城市已使用", "CityID", iCityID, "Communication")
    End Function

    Public Function 查尊稱已使用(ByVal iSaluteID As Short) As Boolean
        ' Only Person is checked. No other table's SaluteID is counted.
        Return fcnMasUsed("查尊稱已使用", "SaluteID", iSaluteID, "Person")
    End Function

    Public Function 查頭銜已使用(ByVal iTitleID As Short) As Boolean
        ' Both persons-in-charge and job positions hold a TitleID, so either one blocks the
        ' delete.
        Return fcnMasUsed("查頭銜已使用", "TitleID", iTitleID, "Incharge", "JobPosition")
    End Function

    Public Function 查戶口類別已使用(ByVal iAccountTypeID As Short) As Boolean
        ' Only Account holds AccountTypeID.
        Return fcnMasUsed("查戶口類別已使用", "AccountTypeID", iAccountTypeID, "Account")
    End Function

    ''' <summary>True when reports are of the type.</summary>
    Public Function 查報告類別已使用(ByVal iReportTypeID As Short) As Boolean
        ' Only the Report table is checked.
        Return fcnMasUsed("查報告類別已使用", "ReportTypeID", iReportTypeID, "Report")
    End Function

    ''' <summary>The state the city was last given with (0 when none).</summary>
    Public Function 取城市之州證(ByVal iCityID As Short) As Short
        ' Reads back the StateID that sbrMasPlaceLinks last wrote on the city. Returns 0 when the
        ' city is missing or has never been saved with a state.
        Return CShort(fcnMasGet("取城市之州證", 0, "SELECT StateID FROM City WHERE CityID = @ID", "@ID", iCityID))
    End Function

    Public Function 取城市之國家證(ByVal iCityID As Short) As Short
        ' The country that sbrMasPlaceLinks last wrote on the city, or 0 when the city is missing.
        Return CShort(fcnMasGet("取城市之國家證", 0, "SELECT CountryID FROM City WHERE CityID = @ID", "@ID", iCityID))
    End Function

    Public Function 取州之國家證(ByVal iStateID As Short) As Short
        ' The country that sbrMasPlaceLinks last wrote on the state, or 0.
        Return CShort(fcnMasGet("取州之國家證", 0, "SELECT CountryID FROM State WHERE StateID = @ID", "@ID", iStateID))
    End Function

    ''' <summary>The address format last used with the country.</summary>
    Public Function 取國家之地址格式(ByVal iCountryID As Short) As Byte
        ' Narrowed with CByte, so an AddressFormat value outside 0 to 255 cannot be returned. A
        ' missing country gives 0.
        Return CByte(fcnMasGet("取國家之地址格式", 0, "SELECT AddressFormat FROM Country WHERE CountryID = @ID", "@ID", iCountryID))
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Field, category, department, unit
    '-----------------------------------------------------------------------------------------------------
#Region "Field, category, department, unit"

    Public Sub 增領域(ByVal sFieldName As String, ByVal tFieldNote As String, ByVal ePopMessage As ePOP)
        ' FieldIcon is given an empty byte array, not NULL. This add makes no check for an
        ' existing name, unlike 增領域名稱. The new ID goes to piFieldID.
        piFieldID = CShort(fcnMasInsert(ePopMessage, "增領域", "INSERT INTO Field (FieldName, FieldNote, FieldIcon) VALUES (@Name, @Note, @Icon)", _
                                        "@Name", sFieldName, "@Note", tFieldNote, "@Icon", New Byte() {}))
    End Sub

    ''' <summary>The field's ID in piFieldID, the field added when its name is new.</summary>
    Public Sub 增領域名稱(ByVal sFieldName As String, ByVal ePopMessage As ePOP)
        ' Reuses or adds the field by its trimmed name and leaves the ID in piFieldID.
        piFieldID = CShort(fcnMasAddName(ePopMessage, "增領域名稱", "Field", "FieldID", "FieldName", sFieldName))
        ' pbSuccess is True here only when fcnMasAddName inserted a row. Only a brand-new field,
        ' which was written with its name alone, gets the empty icon, and existing fields keep
        ' theirs.
        If pbSuccess Then sbrExecute(ePopMessage, "增領域名稱", "UPDATE Field SET FieldIcon = @Icon WHERE FieldID = @ID", "@Icon", New Byte() {}, "@ID", piFieldID)
    End Sub

    Public Sub 改領域(ByVal iFieldID As Short, ByVal sFieldName As String, ByVal tFieldNote As String, ByVal ePopMessage As ePOP)
        ' Changes name and note together. The icon is not touched.
        sbrExecute(ePopMessage, "改領域", "UPDATE Field SET FieldName = @Name, FieldNote = @Note WHERE FieldID = @ID", _
                      "@Name", sFieldName, "@Note", tFieldNote, "@ID", iFieldID)
    End Sub

    Public Sub 改領域名稱(ByVal iFieldID As Short, ByVal sFieldName As String, ByVal ePopMessage As ePOP)
        ' Changes the name only, leaving note and icon as they are.
        sbrExecute(ePopMessage, "改領域名稱", "UPDATE Field SET FieldName = @Name WHERE FieldID = @ID", "@Name", sFieldName, "@ID", iFieldID)
    End Sub

    Public Sub 刪領域(ByVal iFieldID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any company belongs to the field.
        sbrMasDelete(ePopMessage, "刪領域", 查領域已使用(iFieldID), "DELETE FROM Field WHERE FieldID = @ID", "@ID", iFieldID)
    End Sub

    Public Function 查領域已使用(ByVal iFieldID As Short) As Boolean
        ' Only Company holds a FieldID.
        Return fcnMasUsed("查領域已使用", "FieldID", iFieldID, "Company")
    End Function

    Public Sub 增種類(ByVal sCategoryName As String, ByVal tCategoryNote As String, ByVal ePopMessage As ePOP)
        ' The returned ID is dropped, so callers must reload their category list to find the new
        ' row. Like the field, the icon starts as an empty byte array.
        fcnMasInsert(ePopMessage, "增種類", "INSERT INTO Category (CategoryName, CategoryNote, CategoryIcon) VALUES (@Name, @Note, @Icon)", _
                     "@Name", sCategoryName, "@Note", tCategoryNote, "@Icon", New Byte() {})
    End Sub

    Public Sub 改種類(ByVal iCategoryID As Short, ByVal sCategoryName As String, ByVal tCategoryNote As String, ByVal ePopMessage As ePOP)
        ' Changes name and note together, keyed by CategoryID.
        sbrExecute(ePopMessage, "改種類", "UPDATE Category SET CategoryName = @Name, CategoryNote = @Note WHERE CategoryID = @ID", _
                      "@Name", sCategoryName, "@Note", tCategoryNote, "@ID", iCategoryID)
    End Sub

    Public Sub 改種類名稱(ByVal iCategoryID As Short, ByVal sCategoryName As String, ByVal ePopMessage As ePOP)
        ' Changes only the name.
        sbrExecute(ePopMessage, "改種類名稱", "UPDATE Category SET CategoryName = @Name WHERE CategoryID = @ID", "@Name", sCategoryName, "@ID", iCategoryID)
    End Sub

    Public Sub 刪種類(ByVal iCategoryID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any item is in the category.
        sbrMasDelete(ePopMessage, "刪種類", 查種類已使用(iCategoryID), "DELETE FROM Category WHERE CategoryID = @ID", "@ID", iCategoryID)
    End Sub

    Public Function 查種類已使用(ByVal iCategoryID As Short) As Boolean
        ' Only Item holds a CategoryID.
        Return fcnMasUsed("查種類已使用", "CategoryID", iCategoryID, "Item")
    End Function

    Public Sub 增部門(ByVal sDepartmentName As String, ByVal tDepartmentNote As String, ByVal ePopMessage As ePOP)
        ' As with categories, the new ID is not kept, and the icon starts as an empty byte array.
        fcnMasInsert(ePopMessage, "增部門", "INSERT INTO Department (DepartmentName, DepartmentNote, DepartmentIcon) VALUES (@Name, @Note, @Icon)", _
                     "@Name", sDepartmentName, "@Note", tDepartmentNote, "@Icon", New Byte() {})
    End Sub

    Public Sub 改部門(ByVal iDepartmentID As Short, ByVal sDepartmentName As String, ByVal tDepartmentNote As String, ByVal ePopMessage As ePOP)
        ' Changes name and note together.
        sbrExecute(ePopMessage, "改部門", "UPDATE Department SET DepartmentName = @Name, DepartmentNote = @Note WHERE DepartmentID = @ID", _
                      "@Name", sDepartmentName, "@Note", tDepartmentNote, "@ID", iDepartmentID)
    End Sub

    Public Sub 改部門名稱(ByVal iDepartmentID As Short, ByVal sDepartmentName As String, ByVal ePopMessage As ePOP)
        ' Changes only the name.
        sbrExecute(ePopMessage, "改部門名稱", "UPDATE Department SET DepartmentName = @Name WHERE DepartmentID = @ID", "@Name", sDepartmentName, "@ID", iDepartmentID)
    End Sub

    Public Sub 刪部門(ByVal iDepartmentID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any person in charge or job position is in the department.
        sbrMasDelete(ePopMessage, "刪部門", 查部門已使用(iDepartmentID), "DELETE FROM Department WHERE DepartmentID = @ID", "@ID", iDepartmentID)
    End Sub

    Public Function 查部門已使用(ByVal iDepartmentID As Short) As Boolean
        ' Both Incharge and JobPosition hold a DepartmentID, so either one blocks the delete.
        Return fcnMasUsed("查部門已使用", "DepartmentID", iDepartmentID, "Incharge", "JobPosition")
    End Function

    ''' <summary>Adds a unit of measure; its ID is left in piUnitID.</summary>
    Public Sub 增單位(ByVal sUnitSign As String, ByVal sUnitName As String, ByVal ePopMessage As ePOP)
        ' Sign and name are stored as given, without fcnText. No duplicate check is made.
        piUnitID = CShort(fcnMasInsert(ePopMessage, "增單位", "INSERT INTO Unit (UnitSign, UnitName) VALUES (@Sign, @Name)", "@Sign", sUnitSign, "@Name", sUnitName))
    End Sub

    Public Sub 改單位(ByVal iUnitID As Short, ByVal sUnitSign As String, ByVal sUnitName As String, ByVal ePopMessage As ePOP)
        ' Changes both the sign and the name of the unit.
        sbrExecute(ePopMessage, "改單位", "UPDATE Unit SET UnitSign = @Sign, UnitName = @Name WHERE UnitID = @ID", "@Sign", sUnitSign, "@Name", sUnitName, "@ID", iUnitID)
    End Sub

    Public Sub 刪單位(ByVal iUnitID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any item is measured in this unit.
        sbrMasDelete(ePopMessage, "刪單位", 查單位已使用(iUnitID), "DELETE FROM Unit WHERE UnitID = @ID", "@ID", iUnitID)
    End Sub

    Public Function 查單位已使用(ByVal iUnitID As Short) As Boolean
        ' Only Item holds a UnitID.
        Return fcnMasUsed("查單位已使用", "UnitID", iUnitID, "Item")
    End Function

    Public Function 取單位名稱(ByVal iUnitID As Short) As String
        ' Returns "" when the unit is missing or the query fails.
        Return CStr(fcnMasGet("取單位名稱", "", "SELECT UnitName FROM Unit WHERE UnitID = @ID", "@ID", iUnitID))
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Communication (addresses and numbers)
    '-----------------------------------------------------------------------------------------------------
#Region "Communication"

    ''' <summary>Remembers the address's state and country on its city, its country on its state and its format on its country.</summary>
    Private Sub sbrMasPlaceLinks(ByVal iCityID As Short, ByVal iStateID As Short, ByVal iCountryID As Short, ByVal iAddressFormat As Byte)
        ' Each link is written only when its own ID is above 0, so a blank lookup (ID 0) never
        ' overwrites anything. Example: city 5, state 0, country 3 gives City 5 StateID 0 and
        ' CountryID 3, skips State, and writes the format on Country 3. fcnExecute is used, so
        ' errors reach the caller's Try.
        If iCityID > 0 Then fcnExecute("UPDATE City SET StateID = @StateID, CountryID = @CountryID WHERE CityID = @CityID", _
                                       "@StateID", iStateID, "@CountryID", iCountryID, "@CityID", iCityID)
        ' The state remembers the country last given with it. 取州之國家證 reads it back for the next
        ' entry.
        If iStateID > 0 Then fcnExecute("UPDATE State SET CountryID = @CountryID WHERE StateID = @StateID", "@CountryID", iCountryID, "@StateID", iStateID)
        ' The country remembers the address format last used with it. 取國家之地址格式 reads it back.
        If iCountryID > 0 Then fcnExecute("UPDATE Country SET AddressFormat = @AddressFormat WHERE CountryID = @CountryID", _
                                          "@AddressFormat", iAddressFormat, "@CountryID", iCountryID)
    End Sub

    ''' <summary>Adds an address record; its ID is left in piCommunicationID.</summary>
    Public Sub 增通訊(ByVal tPlace As String, ByVal sPostalCode As String, ByVal iCityID As Short, ByVal iStateID As Short, ByVal iCountryID As Short, _
                      ByVal sWebSite As String, ByVal sPhoneNo As String, ByVal sHandphone As String, ByVal sFaxNo As String, ByVal sEmail As String, _
                      ByVal tMailAddress As String, ByVal iAddressFormat As Byte, ByVal ePopMessage As ePOP)
        ' pbSuccess is set True first, so a caller reads this call's result rather than one left
        ' by an earlier call.
        pbSuccess = True
        Try
            ' Every text column goes through fcnText, while IDs and the format go in as given. A
            ' city, state or country of 0 is stored as 0.
            piCommunicationID = fcnInsert("INSERT INTO Communication (Place, PostalCode, CityID, StateID, CountryID, WebSite, PhoneNo, Handphone, FaxNo, Email, MailAddress, AddressFormat) " & _
                                          "VALUES (@Place, @PostalCode, @CityID, @StateID, @CountryID, @WebSite, @PhoneNo, @Handphone, @FaxNo, @Email, @MailAddress, @AddressFormat)", _
                                          "@Place", fcnText(tPlace), "@PostalCode", fcnText(sPostalCode), "@CityID", iCityID, "@StateID", iStateID, "@CountryID", iCountryID, _
                                          "@WebSite", fcnText(sWebSite), "@PhoneNo", fcnText(sPhoneNo), "@Handphone", fcnText(sHandphone), "@FaxNo", fcnText(sFaxNo), _
                                          "@Email", fcnText(sEmail), "@MailAddress", fcnText(tMailAddress), "@AddressFormat", iAddressFormat)
            ' Runs after the insert inside the same Try. The next address entry can then suggest
            ' the state, country and format just used with this city.
            sbrMasPlaceLinks(iCityID, iStateID, iCountryID, iAddressFormat)
        Catch ex As Exception
            ' Any error in the block, including one from the place links, leaves piCommunicationID
            ' at 0, so callers see no address ID.
            piCommunicationID = 0
            sbrPOP(ex, ePopMessage, "增通訊")
        End Try
    End Sub

    Public Sub 改通訊(ByVal iCommunicationID As Integer, ByVal tPlace As String, ByVal sPostalCode As String, ByVal iCityID As Short, ByVal iStateID As Short, _
                      ByVal iCountryID As Short, ByVal sWebSite As String, ByVal sPhoneNo As String, ByVal sHandphone As String, ByVal sFaxNo As String, _
                      ByVal sEmail As String, ByVal tMailAddress As String, ByVal iAddressFormat As Byte, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Rewrites every column of the record. Fields a caller leaves blank are stored as
            ' fcnText makes them, not kept from before.
            fcnExecute("UPDATE Communication SET Place = @Place, PostalCode = @PostalCode, CityID = @CityID, StateID = @StateID, CountryID = @CountryID, " & _
                       "WebSite = @WebSite, PhoneNo = @PhoneNo, Handphone = @Handphone, FaxNo = @FaxNo, Email = @Email, MailAddress = @MailAddress, " & _
                       "AddressFormat = @AddressFormat WHERE CommunicationID = @CommunicationID", _
                       "@Place", fcnText(tPlace), "@PostalCode", fcnText(sPostalCode), "@CityID", iCityID, "@StateID", iStateID, "@CountryID", iCountryID, _
                       "@WebSite", fcnText(sWebSite), "@PhoneNo", fcnText(sPhoneNo), "@Handphone", fcnText(sHandphone), "@FaxNo", fcnText(sFaxNo), _
                       "@Email", fcnText(sEmail), "@MailAddress", fcnText(tMailAddress), "@AddressFormat", iAddressFormat, "@CommunicationID", iCommunicationID)
            ' As in 增通訊, the links run after the update so later suggestions follow the corrected
            ' address.
            sbrMasPlaceLinks(iCityID, iStateID, iCountryID, iAddressFormat)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改通訊")
        End Try
    End Sub

    Public Sub 刪通訊(ByVal iCommunicationID As Integer, ByVal ePopMessage As ePOP)
        ' Deletes with no usage check, unlike the other deletes here. 選沒用通訊 is the way to find
        ' records no company or person points to.
        sbrExecute(ePopMessage, "刪通訊", "DELETE FROM Communication WHERE CommunicationID = @ID", "@ID", iCommunicationID)
    End Sub

    ''' <summary>Reads an address record into ptPlace, psPostalCode, piCityID ... piAddressFormat.</summary>
    Public Sub 讀通訊(ByVal iCommunicationID As Integer)
        ' Set False first, so a missing record leaves pbDataRead False after the Exit Sub.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀通訊", "SELECT * FROM Communication WHERE CommunicationID = @ID", "@ID", iCommunicationID)
        If rw Is Nothing Then
            ' Every field is cleared on a miss, so no value from an earlier read survives.
            ' piCommunicationID itself is not reset in this branch.
            ptPlace = "" : psPostalCode = "" : piCityID = 0 : piStateID = 0 : piCountryID = 0 : psWebSite = "" : psPhoneNo = ""
            psHandphone = "" : psFaxNo = "" : psEmail = "" : ptMailAddress = "" : piAddressFormat = 0
            Exit Sub
        End If
        ' Taken from the row, so a successful read also leaves the ID in piCommunicationID.
        piCommunicationID = CInt(rw("CommunicationID"))
        ptPlace = fcnText(rw("Place"))
        psPostalCode = fcnText(rw("PostalCode"))
        ' The place IDs are narrowed to Short, matching the lookup subs that set the same fields.
        piCityID = CShort(rw("CityID"))
        piStateID = CShort(rw("StateID"))
        piCountryID = CShort(rw("CountryID"))
        psWebSite = fcnText(rw("WebSite"))
        psPhoneNo = fcnText(rw("PhoneNo"))
        psHandphone = fcnText(rw("Handphone"))
        psFaxNo = fcnText(rw("FaxNo"))
        psEmail = fcnText(rw("Email"))
        ptMailAddress = fcnText(rw("MailAddress"))
        ' The last field set before pbDataRead turns True.
        piAddressFormat = CByte(rw("AddressFormat"))
        pbDataRead = True
    End Sub

    ''' <summary>The address records no company or person uses, in table dtUnuseCommunication.</summary>
    Public Function 選沒用通訊() As DataSet
        ' Lists IDs with no Company or Person row pointing at them. A maintenance form can then
        ' remove them through 刪通訊.
        Return fcnMasDataSet(ePOP.BIN, "選沒用通訊", "dtUnuseCommunication", _
                             "SELECT CommunicationID FROM Communication WHERE CommunicationID NOT IN (SELECT CommunicationID FROM Company) " & _
                             "AND CommunicationID NOT IN (SELECT CommunicationID FROM Person)")
    End Function

    Public Function 取公司通信處(ByVal iCompanyID As Integer) As String
        ' Inner joins mean "" comes back both when the company is missing and when its address
        ' record is gone.
        Return CStr(fcnMasGet("取公司通信處", "", "SELECT m.MailAddress FROM Company c INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID " & _
                                                 "WHERE c.CompanyID = @ID", "@ID", iCompanyID))
    End Function

    Public Function 取人物通信處(ByVal iPersonID As Integer) As String
        ' Same as for companies, but through Person.CommunicationID.
        Return CStr(fcnMasGet("取人物通信處", "", "SELECT m.MailAddress FROM Person p INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID " & _
                                                 "WHERE p.PersonID = @ID", "@ID", iPersonID))
    End Function

    Public Function 取客戶通信處(ByVal iCustomerID As Integer) As String
        ' Goes customer to company to address record, so a customer uses its company's mailing
        ' address.
        Return CStr(fcnMasGet("取客戶通信處", "", "SELECT m.MailAddress FROM Customer u INNER JOIN Company c ON u.CompanyID = c.CompanyID " & _
                                                 "INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID WHERE u.CustomerID = @ID", "@ID", iCustomerID))
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Company
    '-----------------------------------------------------------------------------------------------------
#Region "Company"

    ''' <summary>Adds a company; its ID is left in piCompanyID.</summary>
    Public Sub 增公司(ByVal iCommunicationID As Integer, ByVal iFieldID As Short, ByVal sCompanyCode As String, ByVal sCompanyName As String, _
                      ByVal sCompanyBranch As String, ByVal sRegistrationNo As String, ByVal tCompanyNote As String, ByVal bDisconCompany As Boolean, _
                      ByVal ePopMessage As ePOP)
        ' The company row only refers to an address record. That record must already exist,
        ' normally from 增通訊. On failure piCompanyID is 0.
        piCompanyID = fcnMasInsert(ePopMessage, "增公司", "INSERT INTO Company (CommunicationID, FieldID, CompanyCode, CompanyName, CompanyBranch, RegistrationNo, " & _
                                   "CompanyNote, DisconCompany) VALUES (@CommunicationID, @FieldID, @CompanyCode, @CompanyName, @CompanyBranch, @RegistrationNo, " & _
                                   "@CompanyNote, @DisconCompany)", _
                                   "@CommunicationID", iCommunicationID, "@FieldID", iFieldID, "@CompanyCode", fcnText(sCompanyCode), _
                                   "@CompanyName", fcnText(sCompanyName), "@CompanyBranch", fcnText(sCompanyBranch), "@RegistrationNo", fcnText(sRegistrationNo), _
                                   "@CompanyNote", fcnText(tCompanyNote), "@DisconCompany", bDisconCompany)
    End Sub

    ''' <summary>
    ''' Corrects a company. Its discontinued flag is written only with bSetDiscon (the company
    ''' editor's own flag); the bank, supplier, customer and organization editors leave it.
    ''' </summary>
    Public Sub 改公司(ByVal iCompanyID As Integer, ByVal iCommunicationID As Integer, ByVal iFieldID As Short, ByVal sCompanyCode As String, _
                      ByVal sCompanyName As String, ByVal sCompanyBranch As String, ByVal sRegistrationNo As String, ByVal tCompanyNote As String, _
                      ByVal bDisconCompany As Boolean, ByVal bSetDiscon As Boolean, ByVal ePopMessage As ePOP)
        Dim sDiscon As String = ""
        ' With bSetDiscon False the DisconCompany column is left out of the SET list.
        ' @DisconCompany is still passed, but no statement uses it.
        If bSetDiscon Then sDiscon = ", DisconCompany = @DisconCompany"
        sbrExecute(ePopMessage, "改公司", "UPDATE Company SET CommunicationID = @CommunicationID, FieldID = @FieldID, CompanyCode = @CompanyCode, " & _
                      "CompanyName = @CompanyName, CompanyBranch = @CompanyBranch, RegistrationNo = @RegistrationNo, CompanyNote = @CompanyNote" & sDiscon & _
                      " WHERE CompanyID = @CompanyID", _
                      "@CommunicationID", iCommunicationID, "@FieldID", iFieldID, "@CompanyCode", fcnText(sCompanyCode), _
                      "@CompanyName", fcnText(sCompanyName), "@CompanyBranch", fcnText(sCompanyBranch), "@RegistrationNo", fcnText(sRegistrationNo), _
                      "@CompanyNote", fcnText(tCompanyNote), "@DisconCompany", bDisconCompany, "@CompanyID", iCompanyID)
    End Sub

    ''' <summary>Corrects a company's name, branch and address record only.</summary>
    Public Sub 改公司_基本(ByVal iCompanyID As Integer, ByVal iCommunicationID As Integer, ByVal sCompanyName As String, ByVal sCompanyBranch As String, _
                          ByVal ePopMessage As ePOP)
        ' Touches only the address link, name and branch. Code, field, registration number, note
        ' and discontinued flag stay as stored.
        sbrExecute(ePopMessage, "改公司_基本", "UPDATE Company SET CommunicationID = @CommunicationID, CompanyName = @CompanyName, CompanyBranch = @CompanyBranch " & _
                      "WHERE CompanyID = @CompanyID", "@CommunicationID", iCommunicationID, "@CompanyName", fcnText(sCompanyName), _
                      "@CompanyBranch", fcnText(sCompanyBranch), "@CompanyID", iCompanyID)
    End Sub

    ''' <summary>Deletes a company and the persons-in-charge links to it; refused while other records use it.</summary>
    Public Sub 刪公司(ByVal iCompanyID As Integer, ByVal ePopMessage As ePOP)
        ' Two statements in one command. The Incharge rows go first, so no person-in-charge link
        ' is left pointing at a removed company. The company's address record is not deleted.
        sbrMasDelete(ePopMessage, "刪公司", 查公司已使用(iCompanyID), "DELETE FROM Incharge WHERE CompanyID = @ID; DELETE FROM Company WHERE CompanyID = @ID", "@ID", iCompanyID)
    End Sub

    ''' <summary>True when an organization, bank, supplier, customer, account or transaction uses the company.</summary>
    Public Function 查公司已使用(ByVal iCompanyID As Integer) As Boolean
        ' Persons-in-charge links are not counted. 刪公司 removes those itself rather than refusing
        ' because of them.
        Return fcnMasUsed("查公司已使用", "CompanyID", iCompanyID, "Organization", "Bank", "Supplier", "Customer", "Account", "Transact", "Voucher")
    End Function

    ''' <summary>True when none of the company's banks, suppliers, customers, organizations and accounts is still active.</summary>
    Public Function 查全部銀行供應商客組織戶已中止(ByVal iCompanyID As Integer) As Boolean
        ' Sums the active rows of the five tables and negates fcnCheck. A company with none of
        ' these at all also counts as "all discontinued". Example: one active bank and nothing
        ' else gives a sum of 1, so the result is False.
        Return Not fcnCheck("查全部銀行供應商客組織戶已中止", _
                               "SELECT (SELECT COUNT(*) FROM Bank WHERE CompanyID = @ID AND DisconBank = 0) + " & _
                               "(SELECT COUNT(*) FROM Supplier WHERE CompanyID = @ID AND DisconSupplier = 0) + " & _
                               "(SELECT COUNT(*) FROM Customer WHERE CompanyID = @ID AND DisconCustomer = 0) + " & _
                               "(SELECT COUNT(*) FROM Organization WHERE CompanyID = @ID AND DisconOrganization = 0) + " & _
                               "(SELECT COUNT(*) FROM Account WHERE CompanyID = @ID AND DisconAccount = 0)", "@ID", iCompanyID)
    End Function

    ''' <summary>The company with this name and branch (0 when none).</summary>
    Public Function 取公司證(ByVal sCompanyName As String, ByVal sCompanyBranch As String) As Integer
        ' MIN picks the lowest ID when several companies share name and branch, and turns no match
        ' into NULL, which becomes 0. The parameters go through fcnText, as the stored values did.
        Return CInt(fcnMasGet("取公司證", 0, "SELECT MIN(CompanyID) FROM Company WHERE CompanyName = @Name AND CompanyBranch = @Branch", _
                              "@Name", fcnText(sCompanyName), "@Branch", fcnText(sCompanyBranch)))
    End Function

    Public Function 取公司銀行證(ByVal iCompanyID As Integer, ByVal iOrganizationID As Short) As Short
        ' Each company is meant to be a bank of an organization at most once, so MIN gives that
        ' single BankID, or 0.
        Return CShort(fcnMasGet("取公司銀行證", 0, "SELECT MIN(BankID) FROM Bank WHERE CompanyID = @ID AND OrganizationID = @OrganizationID", _
                                "@ID", iCompanyID, "@OrganizationID", iOrganizationID))
    End Function

    Public Function 取公司供應商證(ByVal iCompanyID As Integer, ByVal iOrganizationID As Short) As Integer
        ' The organization's supplier record for the company, or 0 when it has none.
        Return CInt(fcnMasGet("取公司供應商證", 0, "SELECT MIN(SupplierID) FROM Supplier WHERE CompanyID = @ID AND OrganizationID = @OrganizationID", _
                              "@ID", iCompanyID, "@OrganizationID", iOrganizationID))
    End Function

    Public Function 取公司客戶證(ByVal iCompanyID As Integer, ByVal iOrganizationID As Short) As Integer
        ' The organization's customer record for the company, or 0 when it has none.
        Return CInt(fcnMasGet("取公司客戶證", 0, "SELECT MIN(CustomerID) FROM Customer WHERE CompanyID = @ID AND OrganizationID = @OrganizationID", _
                              "@ID", iCompanyID, "@OrganizationID", iOrganizationID))
    End Function

    ''' <summary>The organization the company is (-1 when it is none).</summary>
    Public Function 取公司之組織證(ByVal iCompanyID As Integer) As Short
        ' -1 is the default because 0 is a real ID: the head office that 替組織總部 keeps as
        ' organization 0.
        Return CShort(fcnMasGet("取公司之組織證", -1, "SELECT MIN(OrganizationID) FROM Organization WHERE CompanyID = @ID", "@ID", iCompanyID))
    End Function

    ''' <summary>Reads a company into piCompanyID, piCommunicationID, piFieldID, psCompanyCode ... pbDisconCompany.</summary>
    Public Sub 讀公司(ByVal iCompanyID As Integer)
        pbDataRead = False
        ' pbDataRead is cleared here and set True again only by sbrMasReadCompany on a found row.
        sbrMasReadCompany(fcnMasRow("讀公司", "SELECT * FROM Company WHERE CompanyID = @ID", "@ID", iCompanyID))
    End Sub

    ''' <summary>Fills the company fields from a row holding the Company columns (or clears them).</summary>
    Private Sub sbrMasReadCompany(ByVal rw As DataRow)
        ' A Nothing row comes from fcnMasRow for both "not found" and "query failed". Every
        ' company field is cleared either way.
        If rw Is Nothing Then
            piCompanyID = 0 : piCommunicationID = 0 : piFieldID = 0 : psCompanyCode = "" : psCompanyName = "" : psCompanyBranch = ""
            psRegistrationNo = "" : ptCompanyNote = "" : pbDisconCompany = False
            Exit Sub
        End If
        ' The row may come from Company alone or from a join with Supplier or Customer that
        ' selects c.*. Only the Company column names are read here.
        piCompanyID = CInt(rw("CompanyID"))
        piCommunicationID = CInt(rw("CommunicationID"))
        piFieldID = CShort(rw("FieldID"))
        psCompanyCode = fcnText(rw("CompanyCode"))
        psCompanyName = fcnText(rw("CompanyName"))
        psCompanyBranch = fcnText(rw("CompanyBranch"))
        psRegistrationNo = fcnText(rw("RegistrationNo"))
        ptCompanyNote = fcnText(rw("CompanyNote"))
        ' CBool needs a value in DisconCompany. The flag is not passed through fcnText or fcnValue
        ' like the strings.
        pbDisconCompany = CBool(rw("DisconCompany"))
        ' Also sets pbDataRead for 讀供應商 and 讀客戶, which do not set it themselves after the call.
        pbDataRead = True
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Person and employee
    '-----------------------------------------------------------------------------------------------------
#Region "Person and employee"

    ''' <summary>Adds a person; the ID is left in piPersonID.</summary>
    Public Sub 增人物(ByVal iCommunicationID As Integer, ByVal iSaluteID As Short, ByVal iGenderID As Byte, ByVal sFullName As String, _
                      ByVal sGivenName As String, ByVal sSurname As String, ByVal sIdentityNo As String, ByVal tPersonNote As String, _
                      ByVal bDisconPerson As Boolean, ByVal ePopMessage As ePOP)
        ' The person refers to an address record by ID, which must be created first. piPersonID is
        ' 0 on failure.
        piPersonID = fcnMasInsert(ePopMessage, "增人物", "INSERT INTO Person (CommunicationID, SaluteID, GenderID, FullName, GivenName, Surname, IdentityNo, " & _
                                  "PersonNote, DisconPerson) VALUES (@CommunicationID, @SaluteID, @GenderID, @FullName, @GivenName, @Surname, @IdentityNo, " & _
                                  "@PersonNote, @DisconPerson)", _
                                  "@CommunicationID", iCommunicationID, "@SaluteID", iSaluteID, "@GenderID", iGenderID, "@FullName", fcnText(sFullName), _
                                  "@GivenName", fcnText(sGivenName), "@Surname", fcnText(sSurname), "@IdentityNo", fcnText(sIdentityNo), _
                                  "@PersonNote", fcnText(tPersonNote), "@DisconPerson", bDisconPerson)
    End Sub

    ''' <summary>Corrects a person; the discontinued flag is written only with bSetDiscon (the employee editor leaves it).</summary>
    Public Sub 改人物(ByVal iPersonID As Integer, ByVal iCommunicationID As Integer, ByVal iSaluteID As Short, ByVal iGenderID As Byte, _
                      ByVal sFullName As String, ByVal sGivenName As String, ByVal sSurname As String, ByVal sIdentityNo As String, _
                      ByVal tPersonNote As String, ByVal bDisconPerson As Boolean, ByVal bSetDiscon As Boolean, ByVal ePopMessage As ePOP)
        Dim sDiscon As String = ""
        ' As in 改公司, the DisconPerson column is written only when asked. The employee editor
        ' passes False so it never changes the flag.
        If bSetDiscon Then sDiscon = ", DisconPerson = @DisconPerson"
        sbrExecute(ePopMessage, "改人物", "UPDATE Person SET CommunicationID = @CommunicationID, SaluteID = @SaluteID, GenderID = @GenderID, " & _
                      "FullName = @FullName, GivenName = @GivenName, Surname = @Surname, IdentityNo = @IdentityNo, PersonNote = @PersonNote" & sDiscon & _
                      " WHERE PersonID = @PersonID", _
                      "@CommunicationID", iCommunicationID, "@SaluteID", iSaluteID, "@GenderID", iGenderID, "@FullName", fcnText(sFullName), _
                      "@GivenName", fcnText(sGivenName), "@Surname", fcnText(sSurname), "@IdentityNo", fcnText(sIdentityNo), _
                      "@PersonNote", fcnText(tPersonNote), "@DisconPerson", bDisconPerson, "@PersonID", iPersonID)
    End Sub

    ''' <summary>Reads a person into piPersonID, piCommunicationID, piSaluteID, piGenderID, psFullName ... pbDisconPerson.</summary>
    Public Sub 讀人物(ByVal iPersonID As Integer)
        pbDataRead = False
        ' Clears pbDataRead and lets sbrMasReadPerson set it.
        sbrMasReadPerson(fcnMasRow("讀人物", "SELECT * FROM Person WHERE PersonID = @ID", "@ID", iPersonID))
    End Sub

    ''' <summary>
    ''' Shared by 讀人物 and 讀員工. Reading an employee fills the person fields through the same code, so
    ''' both leave identical person state.
    ''' </summary>
    Private Sub sbrMasReadPerson(ByVal rw As DataRow)
        If rw Is Nothing Then
            ' Every person field is cleared when the row is missing.
            piPersonID = 0 : piCommunicationID = 0 : piSaluteID = 0 : piGenderID = 0 : psFullName = "" : psGivenName = "" : psSurname = ""
            psIdentityNo = "" : ptPersonNote = "" : pbDisconPerson = False
            Exit Sub
        End If
        piPersonID = CInt(rw("PersonID"))
        piCommunicationID = CInt(rw("CommunicationID"))
        piSaluteID = CShort(rw("SaluteID"))
        piGenderID = CByte(rw("GenderID"))
        psFullName = fcnText(rw("FullName"))
        psGivenName = fcnText(rw("GivenName"))
        psSurname = fcnText(rw("Surname"))
        psIdentityNo = fcnText(rw("IdentityNo"))
        ptPersonNote = fcnText(rw("PersonNote"))
        pbDisconPerson = CBool(rw("DisconPerson"))
        ' pbDataRead turns True only after every person field is filled.
        pbDataRead = True
    End Sub

    ''' <summary>True while the person is in charge at a company, an employee, a user or named in transactions.</summary>
    Public Function 查人物已使用(ByVal iPersonID As Integer) As Boolean
        ' Counted in four tables. A person named only in the other tables 刪員工 lists does not block
        ' the delete.
        Return fcnMasUsed("查人物已使用", "PersonID", iPersonID, "Incharge", "Employee", "UserAccess", "Transact")
    End Function

    ''' <summary>Deletes a person; refused while the person is used.</summary>
    Public Sub 刪人物(ByVal iPersonID As Integer, ByVal ePopMessage As ePOP)
        ' Only the Person row is removed. Its address record stays and shows up later in 選沒用通訊.
        sbrMasDelete(ePopMessage, "刪人物", 查人物已使用(iPersonID), "DELETE FROM Person WHERE PersonID = @ID", "@ID", iPersonID)
    End Sub

    ''' <summary>Makes the person one in charge at the company; the ID is left in piInchargeID.</summary>
    Public Sub 增負責人(ByVal iPersonID As Integer, ByVal iCompanyID As Integer, ByVal iDepartmentID As Short, ByVal iTitleID As Short, _
                        ByVal tInchargeNote As String, ByVal bDisconIncharge As Boolean, ByVal ePopMessage As ePOP)
        ' Links an existing person to an existing company. The same person can be added more than
        ' once, as no duplicate check is made.
        piInchargeID = fcnMasInsert(ePopMessage, "增負責人", "INSERT INTO Incharge (PersonID, CompanyID, DepartmentID, TitleID, InchargeNote, DisconIncharge) " & _
                                    "VALUES (@PersonID, @CompanyID, @DepartmentID, @TitleID, @Note, @Discon)", _
                                    "@PersonID", iPersonID, "@CompanyID", iCompanyID, "@DepartmentID", iDepartmentID, "@TitleID", iTitleID, _
                                    "@Note", fcnText(tInchargeNote), "@Discon", bDisconIncharge)
    End Sub

    Public Sub 改負責人(ByVal iInchargeID As Integer, ByVal iPersonID As Integer, ByVal iCompanyID As Integer, ByVal iDepartmentID As Short, _
                        ByVal iTitleID As Short, ByVal tInchargeNote As String, ByVal bDisconIncharge As Boolean, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the person and the company, so a link can be moved
        ' to another company.
        sbrExecute(ePopMessage, "改負責人", "UPDATE Incharge SET PersonID = @PersonID, CompanyID = @CompanyID, DepartmentID = @DepartmentID, TitleID = @TitleID, " & _
                      "InchargeNote = @Note, DisconIncharge = @Discon WHERE InchargeID = @ID", _
                      "@PersonID", iPersonID, "@CompanyID", iCompanyID, "@DepartmentID", iDepartmentID, "@TitleID", iTitleID, _
                      "@Note", fcnText(tInchargeNote), "@Discon", bDisconIncharge, "@ID", iInchargeID)
    End Sub

    ''' <summary>Takes the person off the company; the person stays.</summary>
    Public Sub 刪負責人(ByVal iInchargeID As Integer, ByVal ePopMessage As ePOP)
        ' Removes the link row only. Neither the Person nor the Company row is touched.
        sbrExecute(ePopMessage, "刪負責人", "DELETE FROM Incharge WHERE InchargeID = @ID", "@ID", iInchargeID)
    End Sub

    ''' <summary>Reads a person in charge into piDepartmentID, piTitleID, ptInchargeNote and pbDisconIncharge.</summary>
    Public Sub 讀負責人(ByVal iInchargeID As Integer)
        ' Set False first, so a missing row leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀負責人", "SELECT * FROM Incharge WHERE InchargeID = @ID", "@ID", iInchargeID)
        If rw Is Nothing Then
            ' Cleared on a miss. The person and company of the link are not read into any field.
            piInchargeID = 0 : piDepartmentID = 0 : piTitleID = 0 : ptInchargeNote = "" : pbDisconIncharge = False
            Exit Sub
        End If
        piInchargeID = CInt(rw("InchargeID"))
        piDepartmentID = CShort(rw("DepartmentID"))
        piTitleID = CShort(rw("TitleID"))
        ptInchargeNote = fcnText(rw("InchargeNote"))
        pbDisconIncharge = CBool(rw("DisconIncharge"))
        ' pbDataRead turns True only after all four fields are filled.
        pbDataRead = True
    End Sub

    ''' <summary>
    ''' Adds an employee of the organization; the ID is left in piEmployeeID. When the employee number
    ''' is already taken in the organization nothing is added and pbExist is True.
    ''' </summary>
    Public Sub 增員工(ByVal iPersonID As Integer, ByVal iOrganizationID As Short, ByVal sEmployeeNo As String, ByVal yDateBirth As Date, _
                      ByVal yDateJoin As Date, ByVal yDateLeft As Date, ByVal sEmergencyContact As String, ByVal sContactPerson As String, _
                      ByVal tEmployeeNote As String, ByVal bDisconEmployee As Boolean, ByVal gEmployeePhoto As Byte(), ByVal gSignature As Byte(), _
                      ByVal ePopMessage As ePOP)
        ' The check is per organization and skips a blank number, so several employees may have an
        ' empty EmployeeNo. Example: organization 2 already has "E01". Adding "E01" there sets
        ' pbExist True, while adding it to organization 3 goes ahead.
        pbExist = fcnCheck("增員工", "SELECT COUNT(*) FROM Employee WHERE OrganizationID = @OrganizationID AND EmployeeNo = @EmployeeNo AND EmployeeNo <> ''", _
                              "@OrganizationID", iOrganizationID, "@EmployeeNo", fcnText(sEmployeeNo))
        If pbExist Then
            ' pbSuccess False with pbExist True tells the caller the number is a duplicate, as
            ' distinct from a database error.
            pbSuccess = False
            piEmployeeID = 0
            Exit Sub
        End If
        ' The photo and signature arrays are passed as given, so Nothing or an empty array is
        ' stored as the caller hands it over.
        piEmployeeID = fcnMasInsert(ePopMessage, "增員工", "INSERT INTO Employee (PersonID, OrganizationID, EmployeeNo, DateBirth, DateJoin, DateLeft, EmergencyContact, " & _
                                    "ContactPerson, EmployeeNote, DisconEmployee, EmployeePhoto, Signature) VALUES (@PersonID, @OrganizationID, @EmployeeNo, @DateBirth, " & _
                                    "@DateJoin, @DateLeft, @EmergencyContact, @ContactPerson, @EmployeeNote, @DisconEmployee, @EmployeePhoto, @Signature)", _
                                    "@PersonID", iPersonID, "@OrganizationID", iOrganizationID, "@EmployeeNo", fcnText(sEmployeeNo), "@DateBirth", yDateBirth, _
                                    "@DateJoin", yDateJoin, "@DateLeft", yDateLeft, "@EmergencyContact", fcnText(sEmergencyContact), _
                                    "@ContactPerson", fcnText(sContactPerson), "@EmployeeNote", fcnText(tEmployeeNote), "@DisconEmployee", bDisconEmployee, _
                                    "@EmployeePhoto", gEmployeePhoto, "@Signature", gSignature)
    End Sub

    Public Sub 改員工(ByVal iEmployeeID As Integer, ByVal iPersonID As Integer, ByVal iOrganizationID As Short, ByVal yDateBirth As Date, _
                      ByVal yDateJoin As Date, ByVal yDateLeft As Date, ByVal sEmergencyContact As String, ByVal sContactPerson As String, _
                      ByVal tEmployeeNote As String, ByVal bDisconEmployee As Boolean, ByVal gEmployeePhoto As Byte(), ByVal gSignature As Byte(), _
                      ByVal ePopMessage As ePOP)
        ' EmployeeNo is not in the SET list, so an employee number cannot be changed after it is
        ' added.
        sbrExecute(ePopMessage, "改員工", "UPDATE Employee SET PersonID = @PersonID, OrganizationID = @OrganizationID, DateBirth = @DateBirth, DateJoin = @DateJoin, " & _
                      "DateLeft = @DateLeft, EmergencyContact = @EmergencyContact, ContactPerson = @ContactPerson, EmployeeNote = @EmployeeNote, " & _
                      "DisconEmployee = @DisconEmployee, EmployeePhoto = @EmployeePhoto, Signature = @Signature WHERE EmployeeID = @EmployeeID", _
                      "@PersonID", iPersonID, "@OrganizationID", iOrganizationID, "@DateBirth", yDateBirth, "@DateJoin", yDateJoin, "@DateLeft", yDateLeft, _
                      "@EmergencyContact", fcnText(sEmergencyContact), "@ContactPerson", fcnText(sContactPerson), "@EmployeeNote", fcnText(tEmployeeNote), _
                      "@DisconEmployee", bDisconEmployee, "@EmployeePhoto", gEmployeePhoto, "@Signature", gSignature, "@EmployeeID", iEmployeeID)
    End Sub

    ''' <summary>Ends the employee's current positions on the date the employee left: they become old positions valid till then.</summary>
    Public Sub 改變員工職位_失效日(ByVal iEmployeeID As Integer, ByVal yDateLeft As Date, ByVal ePopMessage As ePOP)
        ' Closes every current position of the employee at once, dating it to the day the employee
        ' left. Rows already old keep their own end dates.
        sbrExecute(ePopMessage, "改變員工職位_失效日", "UPDATE JobPosition SET PositionWETill = @DateLeft, OldPosition = 1 WHERE EmployeeID = @EmployeeID AND OldPosition = 0", _
                      "@DateLeft", yDateLeft, "@EmployeeID", iEmployeeID)
    End Sub

    ''' <summary>Reads a position into piDepartmentID, piTitleID, pyPositionWEFrom, pyPositionWETill, ptPositionNote and pbOldPosition.</summary>
    Public Sub 讀職位(ByVal iPositionID As Integer)
        pbDataRead = False
        ' Set False first, so a missing position leaves pbDataRead False.
        Dim rw As DataRow = fcnMasRow("讀職位", "SELECT * FROM JobPosition WHERE PositionID = @ID", "@ID", iPositionID)
        If rw Is Nothing Then
            ' Both dates fall back to Today, not a blank date, when the position is missing.
            piDepartmentID = 0 : piTitleID = 0 : pyPositionWEFrom = Today : pyPositionWETill = Today : ptPositionNote = "" : pbOldPosition = False
            Exit Sub
        End If
        piDepartmentID = CShort(rw("DepartmentID"))
        piTitleID = CShort(rw("TitleID"))
        ' fcnDate converts both validity dates, so a position with no end yet comes back as
        ' fcnDate's value for an empty cell.
        pyPositionWEFrom = fcnDate(rw("PositionWEFrom"))
        pyPositionWETill = fcnDate(rw("PositionWETill"))
        ptPositionNote = fcnText(rw("PositionNote"))
        pbOldPosition = CBool(rw("OldPosition"))
        pbDataRead = True
    End Sub

    ''' <summary>
    ''' A new position of the employee in force from the date: the current position becomes an old
    ''' position ending that day.
    ''' </summary>
    Public Sub 增職位(ByVal iEmployeeID As Integer, ByVal iDepartmentID As Short, ByVal iTitleID As Short, ByVal yPositionWEFrom As Date, _
                      ByVal tPositionNote As String, ByVal ePopMessage As ePOP)
        ' The UPDATE must run before the INSERT. Otherwise the new row, inserted with OldPosition
        ' 0, would be closed at once too. The old position ends on the same day the new one
        ' starts, and .Date drops any time of day.
        sbrExecute(ePopMessage, "增職位", "UPDATE JobPosition SET OldPosition = 1, PositionWETill = @From WHERE EmployeeID = @EmployeeID AND OldPosition = 0; " & _
                      "INSERT INTO JobPosition (EmployeeID, DepartmentID, TitleID, PositionWEFrom, PositionNote, OldPosition) " & _
                      "VALUES (@EmployeeID, @DepartmentID, @TitleID, @From, @Note, 0)", _
                      "@From", yPositionWEFrom.Date, "@EmployeeID", iEmployeeID, "@DepartmentID", iDepartmentID, "@TitleID", iTitleID, _
                      "@Note", fcnText(tPositionNote))
    End Sub

    ''' <summary>Corrects a position and its start; the position before it then ends on that day.</summary>
    Public Sub 改職位(ByVal iPositionID As Integer, ByVal iDepartmentID As Short, ByVal iTitleID As Short, ByVal yPositionWEFrom As Date, _
                      ByVal tPositionNote As String, ByVal ePopMessage As ePOP)
        ' The employee is looked up first because the SQL below needs it to find the previous
        ' position. A missing position gives 0, and the statements then match nothing.
        Dim iEmployeeID As Integer = CInt(fcnMasGet("改職位", 0, "SELECT EmployeeID FROM JobPosition WHERE PositionID = @ID", "@ID", iPositionID))
        ' The "previous" position is the highest PositionID below this one for the same employee,
        ' so it depends on IDs growing with time. Example: positions 3 and 8 for one employee,
        ' correcting 8 to start on a new day, closes 3 on that day. When no earlier position
        ' exists, the first UPDATE changes no row.
        sbrExecute(ePopMessage, "改職位", "UPDATE JobPosition SET PositionWETill = @From WHERE PositionID = " & _
                      "(SELECT MAX(PositionID) FROM JobPosition WHERE EmployeeID = @EmployeeID AND PositionID < @ID); " & _
                      "UPDATE JobPosition SET DepartmentID = @DepartmentID, TitleID = @TitleID, PositionWEFrom = @From, PositionNote = @Note WHERE PositionID = @ID", _
                      "@From", yPositionWEFrom.Date, "@EmployeeID", iEmployeeID, "@ID", iPositionID, "@DepartmentID", iDepartmentID, _
                      "@TitleID", iTitleID, "@Note", fcnText(tPositionNote))
    End Sub

    ''' <summary>Deletes a position; when it was the current one, the employee's latest remaining position is current again.</summary>
    Public Sub 刪職位(ByVal iPositionID As Integer, ByVal ePopMessage As ePOP)
        ' Fetched before the DELETE, because the row that holds the employee ID is about to go.
        Dim iEmployeeID As Integer = CInt(fcnMasGet("刪職位", 0, "SELECT EmployeeID FROM JobPosition WHERE PositionID = @ID", "@ID", iPositionID))
        ' Example: positions 4 (old) and 7 (current). Deleting 7 leaves no current row, so 4
        ' becomes current again with no end date. Deleting 4 instead leaves 7 current, and the
        ' count test stops the UPDATE.
        sbrExecute(ePopMessage, "刪職位", "DELETE FROM JobPosition WHERE PositionID = @ID; " & _
                      "UPDATE JobPosition SET OldPosition = 0, PositionWETill = NULL WHERE PositionID = (SELECT MAX(PositionID) FROM JobPosition WHERE EmployeeID = @EmployeeID) " & _
                      "AND (SELECT COUNT(*) FROM JobPosition WHERE EmployeeID = @EmployeeID AND OldPosition = 0) = 0", _
                      "@ID", iPositionID, "@EmployeeID", iEmployeeID)
    End Sub

    ''' <summary>Deletes an employee with the positions held; refused while the employee is in records.</summary>
    Public Sub 刪員工(ByVal iEmployeeID As Integer, ByVal ePopMessage As ePOP)
        ' Positions are removed before the Employee row, so none is left for an employee that no
        ' longer exists. The Person row stays.
        sbrMasDelete(ePopMessage, "刪員工", 查員工已使用(iEmployeeID), "DELETE FROM JobPosition WHERE EmployeeID = @ID; DELETE FROM Employee WHERE EmployeeID = @ID", "@ID", iEmployeeID)
    End Sub

    ''' <summary>Reads an employee and the person into psEmployeeNo, pyDateBirth ... pgSignature and the person fields.</summary>
    Public Sub 讀員工(ByVal iEmployeeID As Integer)
        pbDataRead = False
        ' Set False first, so a missing employee leaves pbDataRead False.
        Dim rw As DataRow = fcnMasRow("讀員工", "SELECT * FROM Employee WHERE EmployeeID = @ID", "@ID", iEmployeeID)
        If rw Is Nothing Then
            ' Only the employee fields are cleared on a miss. The person fields keep what an
            ' earlier read left.
            piEmployeeID = 0 : psEmployeeNo = "" : pyDateBirth = Today : pyDateJoin = Today : psEmergencyContact = "" : psContactPerson = ""
            pgEmployeePhoto = Nothing : pgSignature = Nothing
            Exit Sub
        End If
        piEmployeeID = CInt(rw("EmployeeID"))
        psEmployeeNo = fcnText(rw("EmployeeNo"))
        pyDateBirth = fcnDate(rw("DateBirth"))
        pyDateJoin = fcnDate(rw("DateJoin"))
        psEmergencyContact = fcnText(rw("EmergencyContact"))
        psContactPerson = fcnText(rw("ContactPerson"))
        pgEmployeePhoto = fcnMasImage(rw("EmployeePhoto"))
        pgSignature = fcnMasImage(rw("Signature"))
        ' A second query by the row's PersonID refills all person fields through sbrMasReadPerson.
        sbrMasReadPerson(fcnMasRow("讀員工", "SELECT * FROM Person WHERE PersonID = @ID", "@ID", rw("PersonID")))
        ' Set True even if the person lookup found nothing, so it reports only that the employee
        ' row was read.
        pbDataRead = True
    End Sub

    ''' <summary>True when purchasing, warehousing, sales or finance records name the employee.</summary>
    Public Function 查員工已使用(ByVal iEmployeeID As Integer) As Boolean
        ' Sixteen tables across purchasing, stock, sales and finance are summed. Any nonzero count
        ' blocks 刪員工.
        Return fcnMasUsed("查員工已使用", "EmployeeID", iEmployeeID, "Quotation", "PurchaseOrderInstruction", "MaterialReceiveInstruction", _
                          "MaterialDiscrepancyInstruction", "MaterialReturnInstruction", "SupplierBillInstruction", "MaterialBuyInstruction", "Warehouse", _
                          "ProductStore", "Offer", "CustomerOrderInstruction", "DeliveryOrderInstruction", "CustomerInvoiceInstruction", _
                          "ProductSaleInstruction", "Transact", "Voucher")
    End Function

    ''' <summary>True while the employee holds a current position.</summary>
    Public Function 查員工仍活躍(ByVal iEmployeeID As Integer) As Boolean
        ' Current means OldPosition 0. An employee whose positions have all been closed is no
        ' longer active.
        Return fcnCheck("查員工仍活躍", "SELECT COUNT(*) FROM JobPosition WHERE EmployeeID = @ID AND OldPosition = 0", "@ID", iEmployeeID)
    End Function

    ''' <summary>The person's employee ID in the organization (0 when none).</summary>
    Public Function 取人物員工證(ByVal iOrganizationID As Short, ByVal iPersonID As Integer) As Integer
        ' MIN gives the lowest EmployeeID when the person was added to the organization more than
        ' once, and 0 when never.
        Return CInt(fcnMasGet("取人物員工證", 0, "SELECT MIN(EmployeeID) FROM Employee WHERE OrganizationID = @OrganizationID AND PersonID = @PersonID", _
                              "@OrganizationID", iOrganizationID, "@PersonID", iPersonID))
    End Function

    Public Function 取員工人物證(ByVal iEmployeeID As Integer) As Integer
        ' 0 when the employee is missing.
        Return CInt(fcnMasGet("取員工人物證", 0, "SELECT PersonID FROM Employee WHERE EmployeeID = @ID", "@ID", iEmployeeID))
    End Function

    ''' <summary>The last employee added to the organization.</summary>
    Public Function 取最後員工證(ByVal iOrganizationID As Short) As Integer
        ' Relies on EmployeeID growing with each insert. Returns 0 for an organization with no
        ' employees, since MAX is then NULL.
        Return CInt(fcnMasGet("取最後員工證", 0, "SELECT MAX(EmployeeID) FROM Employee WHERE OrganizationID = @ID", "@ID", iOrganizationID))
    End Function

    Public Function 取員工簽名(ByVal iEmployeeID As Integer) As Byte()
        ' Nothing is both the default and the result for a missing signature. CType on Nothing
        ' gives Nothing, not an exception.
        Return CType(fcnMasGet("取員工簽名", Nothing, "SELECT Signature FROM Employee WHERE EmployeeID = @ID", "@ID", iEmployeeID), Byte())
    End Function

    Public Sub 改員工簽名(ByVal iEmployeeID As Integer, ByVal gSignature As Byte(), ByVal ePopMessage As ePOP)
        ' Replaces only the signature, leaving the photo and every other column as stored.
        sbrExecute(ePopMessage, "改員工簽名", "UPDATE Employee SET Signature = @Signature WHERE EmployeeID = @ID", "@Signature", gSignature, "@ID", iEmployeeID)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Bank, supplier, customer
    '-----------------------------------------------------------------------------------------------------
#Region "Bank, supplier, customer"

    ''' <summary>Makes the company a bank of the organization; the ID is left in piBankID.</summary>
    Public Sub 增銀行(ByVal iCompanyID As Integer, ByVal iOrganizationID As Short, ByVal tBankNote As String, ByVal bDisconBank As Boolean, ByVal ePopMessage As ePOP)
        ' The bank row ties an existing company to one organization. The ID is narrowed to Short,
        ' and is 0 on failure.
        piBankID = CShort(fcnMasInsert(ePopMessage, "增銀行", "INSERT INTO Bank (CompanyID, OrganizationID, BankNote, DisconBank) VALUES (@CompanyID, @OrganizationID, @Note, @Discon)", _
                                       "@CompanyID", iCompanyID, "@OrganizationID", iOrganizationID, "@Note", fcnText(tBankNote), "@Discon", bDisconBank))
    End Sub

    Public Sub 改銀行(ByVal iBankID As Short, ByVal iCompanyID As Integer, ByVal iOrganizationID As Short, ByVal tBankNote As String, ByVal bDisconBank As Boolean, _
                      ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the discontinued flag.
        sbrExecute(ePopMessage, "改銀行", "UPDATE Bank SET CompanyID = @CompanyID, OrganizationID = @OrganizationID, BankNote = @Note, DisconBank = @Discon WHERE BankID = @ID", _
                      "@CompanyID", iCompanyID, "@OrganizationID", iOrganizationID, "@Note", fcnText(tBankNote), "@Discon", bDisconBank, "@ID", iBankID)
    End Sub

    Public Sub 改銀行_基本(ByVal iBankID As Short, ByVal iCompanyID As Integer, ByVal iOrganizationID As Short, ByVal ePopMessage As ePOP)
        ' Leaves the note and the discontinued flag as stored.
        sbrExecute(ePopMessage, "改銀行_基本", "UPDATE Bank SET CompanyID = @CompanyID, OrganizationID = @OrganizationID WHERE BankID = @ID", _
                      "@CompanyID", iCompanyID, "@OrganizationID", iOrganizationID, "@ID", iBankID)
    End Sub

    ''' <summary>Deletes the bank (the company stays); refused while the bank is used.</summary>
    Public Sub 刪銀行(ByVal iBankID As Short, ByVal iCompanyID As Integer, ByVal ePopMessage As ePOP)
        ' Both BankID and CompanyID must match, so a mismatched pair deletes nothing and reports
        ' no error.
        sbrMasDelete(ePopMessage, "刪銀行", 查銀行已使用(iBankID), "DELETE FROM Bank WHERE BankID = @ID AND CompanyID = @CompanyID", "@ID", iBankID, "@CompanyID", iCompanyID)
    End Sub

    ''' <summary>True when the organization keeps accounts at the bank.</summary>
    Public Function 查銀行已使用(ByVal iBankID As Short) As Boolean
        ' Accounts refer to a bank through the same company and organization, not through BankID,
        ' so the join matches on both columns.
        Return fcnCheck("查銀行已使用", "SELECT COUNT(*) FROM Account a INNER JOIN Bank b ON a.CompanyID = b.CompanyID AND a.OrganizationID = b.OrganizationID " & _
                           "WHERE b.BankID = @ID", "@ID", iBankID)
    End Function

    ''' <summary>True while an account the organization keeps at the bank is still in use.</summary>
    Public Function 查銀行仍活躍(ByVal iBankID As Short) As Boolean
        ' Like 查銀行已使用, but counting only accounts not discontinued.
        Return fcnCheck("查銀行仍活躍", "SELECT COUNT(*) FROM Account a INNER JOIN Bank b ON a.CompanyID = b.CompanyID AND a.OrganizationID = b.OrganizationID " & _
                           "WHERE b.BankID = @ID AND a.DisconAccount = 0", "@ID", iBankID)
    End Function

    ''' <summary>Makes the company a supplier of the organization; the ID is left in piSupplierID.</summary>
    Public Sub 增供應商(ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal iPaymentID As Short, _
                        ByVal tSupplierNote As String, ByVal bDisconSupplier As Boolean, ByVal ePopMessage As ePOP)
        ' Payment method and currency are stored with the supplier and are read back by 讀供應商 and
        ' 取供應商貨幣證.
        piSupplierID = fcnMasInsert(ePopMessage, "增供應商", "INSERT INTO Supplier (CompanyID, CurrencyID, OrganizationID, PaymentID, SupplierNote, DisconSupplier) " & _
                                    "VALUES (@CompanyID, @CurrencyID, @OrganizationID, @PaymentID, @Note, @Discon)", _
                                    "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@PaymentID", iPaymentID, _
                                    "@Note", fcnText(tSupplierNote), "@Discon", bDisconSupplier)
    End Sub

    Public Sub 改供應商(ByVal iSupplierID As Integer, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal iPaymentID As Short, _
                        ByVal tSupplierNote As String, ByVal bDisconSupplier As Boolean, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the discontinued flag.
        sbrExecute(ePopMessage, "改供應商", "UPDATE Supplier SET CompanyID = @CompanyID, CurrencyID = @CurrencyID, OrganizationID = @OrganizationID, PaymentID = @PaymentID, " & _
                      "SupplierNote = @Note, DisconSupplier = @Discon WHERE SupplierID = @ID", _
                      "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@PaymentID", iPaymentID, _
                      "@Note", fcnText(tSupplierNote), "@Discon", bDisconSupplier, "@ID", iSupplierID)
    End Sub

    Public Sub 改供應商_基本(ByVal iSupplierID As Integer, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal ePopMessage As ePOP)
        ' Leaves the payment method, note and discontinued flag as stored.
        sbrExecute(ePopMessage, "改供應商_基本", "UPDATE Supplier SET CompanyID = @CompanyID, CurrencyID = @CurrencyID, OrganizationID = @OrganizationID WHERE SupplierID = @ID", _
                      "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@ID", iSupplierID)
    End Sub

    Public Sub 刪供應商(ByVal iSupplierID As Integer, ByVal iCompanyID As Integer, ByVal ePopMessage As ePOP)
        ' Both IDs must match, as in 刪銀行.
        sbrMasDelete(ePopMessage, "刪供應商", 查供應商已使用(iSupplierID), "DELETE FROM Supplier WHERE SupplierID = @ID AND CompanyID = @CompanyID", _
                     "@ID", iSupplierID, "@CompanyID", iCompanyID)
    End Sub

    ''' <summary>True when purchasing records name the supplier.</summary>
    Public Function 查供應商已使用(ByVal iSupplierID As Integer) As Boolean
        ' Eight purchasing tables are summed. Any row that names the supplier blocks the delete.
        Return fcnMasUsed("查供應商已使用", "SupplierID", iSupplierID, "Quotation", "UnitCost", "PurchaseOrderInstruction", "MaterialReceiveInstruction", _
                          "MaterialDiscrepancyInstruction", "MaterialReturnInstruction", "SupplierBillInstruction", "MaterialBuyInstruction")
    End Function

    Public Function 查供應商已報價(ByVal iSupplierID As Integer) As Boolean
        ' Only quotations are checked, so a supplier may count as quoted yet still be unused
        ' elsewhere.
        Return fcnMasUsed("查供應商已報價", "SupplierID", iSupplierID, "Quotation")
    End Function

    ''' <summary>True while the supplier has a quotation in force or a purchase order not cleared.</summary>
    Public Function 查供應商仍活躍(ByVal iSupplierID As Integer) As Boolean
        ' Active means a quotation not expired or a purchase order instruction not cleared.
        ' Expired quotes and cleared orders do not count.
        Return fcnCheck("查供應商仍活躍", "SELECT (SELECT COUNT(*) FROM Quotation WHERE SupplierID = @ID AND QuoteExpired = 0) + " & _
                           "(SELECT COUNT(*) FROM PurchaseOrderInstruction WHERE SupplierID = @ID AND PurchaseInstClear = 0)", "@ID", iSupplierID)
    End Function

    Public Function 取供應商公司證(ByVal iSupplierID As Integer) As Integer
        ' 0 when the supplier is missing.
        Return CInt(fcnMasGet("取供應商公司證", 0, "SELECT CompanyID FROM Supplier WHERE SupplierID = @ID", "@ID", iSupplierID))
    End Function

    Public Function 取供應商貨幣證(ByVal iSupplierID As Integer) As Short
        ' 0 when the supplier is missing.
        Return CShort(fcnMasGet("取供應商貨幣證", 0, "SELECT CurrencyID FROM Supplier WHERE SupplierID = @ID", "@ID", iSupplierID))
    End Function

    ''' <summary>Reads a supplier with its company: piSupplierID, piCurrencyID, piPaymentID and the company fields.</summary>
    Public Sub 讀供應商(ByVal iSupplierID As Integer)
        pbDataRead = False
        ' The join selects the supplier's own columns plus c.*, so the same row can feed
        ' sbrMasReadCompany. An inner join means a supplier whose company is gone reads as not
        ' found.
        Dim rw As DataRow = fcnMasRow("讀供應商", "SELECT s.SupplierID, s.CurrencyID, s.PaymentID, c.* FROM Supplier s INNER JOIN Company c ON s.CompanyID = c.CompanyID " & _
                                      "WHERE s.SupplierID = @ID", "@ID", iSupplierID)
        ' Sets pbDataRead and the company fields, or clears them when the row is Nothing.
        sbrMasReadCompany(rw)
        ' piShipID is reset to 0 on every supplier read, found or not.
        piShipID = 0
        If rw Is Nothing Then
            ' On a miss the supplier's own IDs are cleared too, matching the cleared company
            ' fields.
            piSupplierID = 0 : piCurrencyID = 0 : piPaymentID = 0
        Else
            piSupplierID = CInt(rw("SupplierID"))
            piCurrencyID = CShort(rw("CurrencyID"))
            piPaymentID = CShort(rw("PaymentID"))
        End If
    End Sub

    ''' <summary>Makes the company a customer of the organization; the ID is left in piCustomerID.</summary>
    Public Sub 增客戶(ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal iPaymentID As Short, _
                      ByVal tCustomerNote As String, ByVal bDisconCustomer As Boolean, ByVal ePopMessage As ePOP)
        ' Same shape as 增供應商, on the Customer table.
        piCustomerID = fcnMasInsert(ePopMessage, "增客戶", "INSERT INTO Customer (CompanyID, CurrencyID, OrganizationID, PaymentID, CustomerNote, DisconCustomer) " & _
                                    "VALUES (@CompanyID, @CurrencyID, @OrganizationID, @PaymentID, @Note, @Discon)", _
                                    "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@PaymentID", iPaymentID, _
                                    "@Note", fcnText(tCustomerNote), "@Discon", bDisconCustomer)
    End Sub

    Public Sub 改客戶(ByVal iCustomerID As Integer, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal iPaymentID As Short, _
                      ByVal tCustomerNote As String, ByVal bDisconCustomer As Boolean, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the discontinued flag.
        sbrExecute(ePopMessage, "改客戶", "UPDATE Customer SET CompanyID = @CompanyID, CurrencyID = @CurrencyID, OrganizationID = @OrganizationID, PaymentID = @PaymentID, " & _
                      "CustomerNote = @Note, DisconCustomer = @Discon WHERE CustomerID = @ID", _
                      "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@PaymentID", iPaymentID, _
                      "@Note", fcnText(tCustomerNote), "@Discon", bDisconCustomer, "@ID", iCustomerID)
    End Sub

    Public Sub 改客戶_基本(ByVal iCustomerID As Integer, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal ePopMessage As ePOP)
        ' Leaves the payment method, note and discontinued flag as stored.
        sbrExecute(ePopMessage, "改客戶_基本", "UPDATE Customer SET CompanyID = @CompanyID, CurrencyID = @CurrencyID, OrganizationID = @OrganizationID WHERE CustomerID = @ID", _
                      "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@OrganizationID", iOrganizationID, "@ID", iCustomerID)
    End Sub

    Public Sub 刪客戶(ByVal iCustomerID As Integer, ByVal iCompanyID As Integer, ByVal ePopMessage As ePOP)
        ' Both IDs must match, as in 刪銀行.
        sbrMasDelete(ePopMessage, "刪客戶", 查客戶已使用(iCustomerID), "DELETE FROM Customer WHERE CustomerID = @ID AND CompanyID = @CompanyID", _
                     "@ID", iCustomerID, "@CompanyID", iCompanyID)
    End Sub

    ''' <summary>True when sales records name the customer.</summary>
    Public Function 查客戶已使用(ByVal iCustomerID As Integer) As Boolean
        ' Six sales tables are summed. Any row that names the customer blocks the delete.
        Return fcnMasUsed("查客戶已使用", "CustomerID", iCustomerID, "Offer", "UnitPrice", "CustomerOrderInstruction", "DeliveryOrderInstruction", _
                          "CustomerInvoiceInstruction", "ProductSaleInstruction")
    End Function

    ''' <summary>True while the customer has an offer in force or a customer order not cleared.</summary>
    Public Function 查客戶仍活躍(ByVal iCustomerID As Integer) As Boolean
        ' Active means an offer not expired or a customer order instruction not cleared.
        Return fcnCheck("查客戶仍活躍", "SELECT (SELECT COUNT(*) FROM Offer WHERE CustomerID = @ID AND OfferExpired = 0) + " & _
                           "(SELECT COUNT(*) FROM CustomerOrderInstruction WHERE CustomerID = @ID AND OrderInstClear = 0)", "@ID", iCustomerID)
    End Function

    Public Function 取客戶公司證(ByVal iCustomerID As Integer) As Integer
        ' 0 when the customer is missing.
        Return CInt(fcnMasGet("取客戶公司證", 0, "SELECT CompanyID FROM Customer WHERE CustomerID = @ID", "@ID", iCustomerID))
    End Function

    Public Function 取客戶貨幣證(ByVal iCustomerID As Integer) As Short
        ' 0 when the customer is missing.
        Return CShort(fcnMasGet("取客戶貨幣證", 0, "SELECT CurrencyID FROM Customer WHERE CustomerID = @ID", "@ID", iCustomerID))
    End Function

    ''' <summary>Reads a customer with its company: piCustomerID, piCurrencyID, piPaymentID, piCollectionTerm (the payment's term) and the company fields.</summary>
    Public Sub 讀客戶(ByVal iCustomerID As Integer)
        pbDataRead = False
        ' The LEFT JOIN keeps customers whose payment method is missing, and ISNULL turns the
        ' missing term into 0, so the CShort below never meets NULL.
        Dim rw As DataRow = fcnMasRow("讀客戶", "SELECT u.CustomerID, u.CurrencyID, u.PaymentID, ISNULL(p.PaymentTerm, 0) AS PaymentTerm, c.* FROM Customer u " & _
                                      "INNER JOIN Company c ON u.CompanyID = c.CompanyID LEFT JOIN Payment p ON u.PaymentID = p.PaymentID WHERE u.CustomerID = @ID", _
                                      "@ID", iCustomerID)
        sbrMasReadCompany(rw)
        ' Reset to 0 on every customer read, as in 讀供應商.
        piShipID = 0
        If rw Is Nothing Then
            piCustomerID = 0 : piCurrencyID = 0 : piPaymentID = 0 : piCollectionTerm = 0
        Else
            piCustomerID = CInt(rw("CustomerID"))
            piCurrencyID = CShort(rw("CurrencyID"))
            piPaymentID = CShort(rw("PaymentID"))
            ' The payment term of the customer's payment method, or 0 when it has none.
            piCollectionTerm = CShort(rw("PaymentTerm"))
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Account and document
    '-----------------------------------------------------------------------------------------------------
#Region "Account and document"

    ''' <summary>Adds an account of the organization; the ID is left in piAccountID.</summary>
    Public Sub 增戶口(ByVal iAccountTypeID As Short, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iReportID As Short, ByVal iDocumentID As Short, _
                      ByVal iOrganizationID As Short, ByVal sAccountCode As String, ByVal sAccountName As String, ByVal sAccountNo As String, ByVal sRepay As String, _
                      ByVal tRepayNote As String, ByVal tAccountNote As String, ByVal bChequeBook As Boolean, ByVal ePopMessage As ePOP)
        ' DisconAccount is not in the column list, so a new account gets the table's default for
        ' it. The ID is narrowed to Short.
        piAccountID = CShort(fcnMasInsert(ePopMessage, "增戶口", "INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, ReportID, DocumentID, OrganizationID, AccountCode, " & _
                                          "AccountName, AccountNo, Repay, RepayNote, AccountNote, ChequeBook) VALUES (@AccountTypeID, @CompanyID, @CurrencyID, @ReportID, " & _
                                          "@DocumentID, @OrganizationID, @AccountCode, @AccountName, @AccountNo, @Repay, @RepayNote, @AccountNote, @ChequeBook)", _
                                          "@AccountTypeID", iAccountTypeID, "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@ReportID", iReportID, _
                                          "@DocumentID", iDocumentID, "@OrganizationID", iOrganizationID, "@AccountCode", fcnText(sAccountCode), _
                                          "@AccountName", fcnText(sAccountName), "@AccountNo", fcnText(sAccountNo), "@Repay", fcnText(sRepay), _
                                          "@RepayNote", fcnText(tRepayNote), "@AccountNote", fcnText(tAccountNote), "@ChequeBook", bChequeBook))
    End Sub

    Public Sub 改戶口(ByVal iAccountID As Short, ByVal iAccountTypeID As Short, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal iReportID As Short, _
                      ByVal iDocumentID As Short, ByVal iOrganizationID As Short, ByVal sAccountCode As String, ByVal sAccountName As String, ByVal sAccountNo As String, _
                      ByVal sRepay As String, ByVal tRepayNote As String, ByVal tAccountNote As String, ByVal bChequeBook As Boolean, ByVal bDisconAccount As Boolean, _
                      ByVal ePopMessage As ePOP)
        ' Unlike 增戶口, this sets DisconAccount as well.
        sbrExecute(ePopMessage, "改戶口", "UPDATE Account SET AccountTypeID = @AccountTypeID, CompanyID = @CompanyID, CurrencyID = @CurrencyID, ReportID = @ReportID, " & _
                      "DocumentID = @DocumentID, OrganizationID = @OrganizationID, AccountCode = @AccountCode, AccountName = @AccountName, AccountNo = @AccountNo, " & _
                      "Repay = @Repay, RepayNote = @RepayNote, AccountNote = @AccountNote, ChequeBook = @ChequeBook, DisconAccount = @DisconAccount WHERE AccountID = @ID", _
                      "@AccountTypeID", iAccountTypeID, "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@ReportID", iReportID, _
                      "@DocumentID", iDocumentID, "@OrganizationID", iOrganizationID, "@AccountCode", fcnText(sAccountCode), _
                      "@AccountName", fcnText(sAccountName), "@AccountNo", fcnText(sAccountNo), "@Repay", fcnText(sRepay), _
                      "@RepayNote", fcnText(tRepayNote), "@AccountNote", fcnText(tAccountNote), "@ChequeBook", bChequeBook, _
                      "@DisconAccount", bDisconAccount, "@ID", iAccountID)
    End Sub

    Public Sub 刪戶口(ByVal iAccountID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any transaction is booked on or from the account.
        sbrMasDelete(ePopMessage, "刪戶口", 查戶口已使用(iAccountID), "DELETE FROM Account WHERE AccountID = @ID", "@ID", iAccountID)
    End Sub

    ''' <summary>Reads an account into piAccountID, piAccountTypeID, piCompanyID, piCurrencyID, piReportID, piDocumentID, psAccountCode, psAccountNo, psRepay, ptRepayNote, pbChequeBook.</summary>
    Public Sub 讀戶口(ByVal iAccountID As Short)
        ' Set False first, so a missing account leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀戶口", "SELECT * FROM Account WHERE AccountID = @ID", "@ID", iAccountID)
        If rw Is Nothing Then
            ' piCompanyID and piCurrencyID are not in this reset, so after a miss they still hold
            ' earlier values.
            piAccountID = 0 : piAccountTypeID = 0 : piReportID = 0 : piDocumentID = 0 : psAccountCode = "" : psAccountNo = ""
            psRepay = "" : ptRepayNote = "" : pbChequeBook = False
            Exit Sub
        End If
        piAccountID = CShort(rw("AccountID"))
        piAccountTypeID = CShort(rw("AccountTypeID"))
        piCompanyID = CInt(rw("CompanyID"))
        piCurrencyID = CShort(rw("CurrencyID"))
        piReportID = CShort(rw("ReportID"))
        piDocumentID = CShort(rw("DocumentID"))
        psAccountCode = fcnText(rw("AccountCode"))
        psAccountNo = fcnText(rw("AccountNo"))
        psRepay = fcnText(rw("Repay"))
        ptRepayNote = fcnText(rw("RepayNote"))
        ' The last field filled before pbDataRead turns True.
        pbChequeBook = CBool(rw("ChequeBook"))
        pbDataRead = True
    End Sub

    ''' <summary>True when transactions are booked on or from the account.</summary>
    Public Function 查戶口已使用(ByVal iAccountID As Short) As Boolean
        ' Both AccountID and FromAccountID are checked, so being the source of a transfer also
        ' blocks the delete.
        Return fcnCheck("查戶口已使用", "SELECT COUNT(*) FROM Transact WHERE AccountID = @ID OR FromAccountID = @ID", "@ID", iAccountID)
    End Function

    ''' <summary>True while the account's transactions leave a balance.</summary>
    Public Function 查戶口仍活躍(ByVal iAccountID As Short) As Boolean
        Try
            ' The balance is summed over AccountID rows only. Example: debits of 500 and credits
            ' of 500 give 0, so the account is not active. No transactions gives NULL, which
            ' becomes 0.
            Dim mBalance As Decimal = CDec(fcnValue(fcnScalar("SELECT SUM(TransactDebit - TransactCredit) FROM Transact WHERE AccountID = @ID", "@ID", iAccountID), 0D))
            pbExist = mBalance <> 0
        Catch ex As Exception
            ' An error counts as "not active", and is reported with ePOP.BIN.
            pbExist = False
            sbrPOP(ex, ePOP.BIN, "查戶口仍活躍")
        End Try
        Return pbExist
    End Function

    ''' <summary>The organization's account of the company with this name and number (0 when none).</summary>
    Public Function 取戶口證(ByVal iCompanyID As Integer, ByVal iOrganizationID As Short, ByVal sAccountName As String, ByVal sAccountNo As String) As Short
        ' All four values must match. MIN gives the lowest ID for duplicates, and 0 when there is
        ' none.
        Return CShort(fcnMasGet("取戶口證", 0, "SELECT MIN(AccountID) FROM Account WHERE CompanyID = @CompanyID AND OrganizationID = @OrganizationID " & _
                                "AND AccountName = @Name AND AccountNo = @No", "@CompanyID", iCompanyID, "@OrganizationID", iOrganizationID, _
                                "@Name", fcnText(sAccountName), "@No", fcnText(sAccountNo)))
    End Function

    Public Function 取戶口公司證(ByVal iAccountID As Short) As Integer
        ' 0 when the account is missing.
        Return CInt(fcnMasGet("取戶口公司證", 0, "SELECT CompanyID FROM Account WHERE AccountID = @ID", "@ID", iAccountID))
    End Function

    Public Function 取戶口貨幣名稱(ByVal iAccountID As Short) As String
        ' "" when the account or its currency is missing.
        Return CStr(fcnMasGet("取戶口貨幣名稱", "", "SELECT c.CurrencyName FROM Account a INNER JOIN Currency c ON a.CurrencyID = c.CurrencyID WHERE a.AccountID = @ID", _
                              "@ID", iAccountID))
    End Function

    ''' <summary>Adds a pre-printed document of a report; the ID is left in piDocumentID.</summary>
    Public Sub 增文件(ByVal iReportID As Short, ByVal sDocumentName As String, ByVal gImageFront As Byte(), ByVal gImageBack As Byte(), ByVal ePopMessage As ePOP)
        ' Both images are stored as passed. The ID is narrowed to Short, and is 0 on failure.
        piDocumentID = CShort(fcnMasInsert(ePopMessage, "增文件", "INSERT INTO Document (ReportID, DocumentName, DocumentImageFront, DocumentImageBack) " & _
                                           "VALUES (@ReportID, @Name, @Front, @Back)", "@ReportID", iReportID, "@Name", fcnText(sDocumentName), _
                                           "@Front", gImageFront, "@Back", gImageBack))
    End Sub

    Public Sub 改文件(ByVal iDocumentID As Short, ByVal iReportID As Short, ByVal sDocumentName As String, ByVal gImageFront As Byte(), ByVal gImageBack As Byte(), _
                      ByVal bDisconDocument As Boolean, ByVal ePopMessage As ePOP)
        ' Rewrites both images every time. Passing Nothing replaces a stored image with whatever
        ' Nothing becomes as a parameter.
        sbrExecute(ePopMessage, "改文件", "UPDATE Document SET ReportID = @ReportID, DocumentName = @Name, DocumentImageFront = @Front, DocumentImageBack = @Back, " & _
                      "DisconDocument = @Discon WHERE DocumentID = @ID", "@ReportID", iReportID, "@Name", fcnText(sDocumentName), _
                      "@Front", gImageFront, "@Back", gImageBack, "@Discon", bDisconDocument, "@ID", iDocumentID)
    End Sub

    Public Sub 刪文件(ByVal iDocumentID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any account or print setting uses the document.
        sbrMasDelete(ePopMessage, "刪文件", 查文件已使用(iDocumentID), "DELETE FROM Document WHERE DocumentID = @ID", "@ID", iDocumentID)
    End Sub

    Public Sub 讀文件(ByVal iDocumentID As Short)
        ' Set False first, so a missing document leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀文件", "SELECT * FROM Document WHERE DocumentID = @ID", "@ID", iDocumentID)
        If rw Is Nothing Then
            ' piReportID is not reset on a miss. DocumentName is never read into a field.
            piDocumentID = 0 : pgDocumentImageFront = Nothing : pgDocumentImageBack = Nothing : pbDisconDocument = False
            Exit Sub
        End If
        piDocumentID = CShort(rw("DocumentID"))
        piReportID = CShort(rw("ReportID"))
        pgDocumentImageFront = fcnMasImage(rw("DocumentImageFront"))
        ' Both images go through fcnMasImage, so a missing side reads as Nothing.
        pgDocumentImageBack = fcnMasImage(rw("DocumentImageBack"))
        pbDisconDocument = CBool(rw("DisconDocument"))
        pbDataRead = True
    End Sub

    ''' <summary>True when an account or print settings use the document.</summary>
    Public Function 查文件已使用(ByVal iDocumentID As Short) As Boolean
        ' Account and PrintSetting both hold a DocumentID.
        Return fcnMasUsed("查文件已使用", "DocumentID", iDocumentID, "Account", "PrintSetting")
    End Function

    ''' <summary>True while an account not discontinued prints on the document.</summary>
    Public Function 查文件仍活躍(ByVal iDocumentID As Short) As Boolean
        ' Counts accounts not discontinued only. Print settings do not keep a document active.
        Return fcnCheck("查文件仍活躍", "SELECT COUNT(*) FROM Account WHERE DocumentID = @ID AND DisconAccount = 0", "@ID", iDocumentID)
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Organization records
    '-----------------------------------------------------------------------------------------------------
#Region "Organization"

    ''' <summary>
    ''' The seventeen letterhead columns, in the same order as MAS_ORGANIZATION_VALUES.
    ''' fcnMasOrganizationUpdate pairs the two lists by position, so both must change together.
    ''' </summary>
    Private Const MAS_ORGANIZATION_COLUMNS As String = "OrganizationNote, LocationContact, Logo, ArtisticName, Accreditor, CertificationBody, TradeMark, " & _
        "LogoWidth, LogoHeight, ArtisticNameWidth, ArtisticNameHeight, AccreditorWidth, AccreditorHeight, CertificationBodyWidth, CertificationBodyHeight, " & _
        "TradeMarkWidth, TradeMarkHeight"
    ''' <summary>
    ''' The parameter names must match, in count and order, both the column list above and the names
    ''' fcnMasOrganizationPairs binds.
    ''' </summary>
    Private Const MAS_ORGANIZATION_VALUES As String = "@Note, @Contact, @Logo, @ArtisticName, @Accreditor, @CertificationBody, @TradeMark, " & _
        "@LogoWidth, @LogoHeight, @ArtisticNameWidth, @ArtisticNameHeight, @AccreditorWidth, @AccreditorHeight, @CertificationBodyWidth, @CertificationBodyHeight, " & _
        "@TradeMarkWidth, @TradeMarkHeight"

    ''' <summary>The name / value pairs of the letterhead columns, followed by the extra pairs.</summary>
    Private Function fcnMasOrganizationPairs(ByVal tNote As String, ByVal tContact As String, ByVal gLogo As Byte(), ByVal gArtisticName As Byte(), _
                                             ByVal gAccreditor As Byte(), ByVal gCertificationBody As Byte(), ByVal gTradeMark As Byte(), ByVal aSize() As Integer, _
                                             ByVal ParamArray aExtra() As Object) As Object()
        ' The first seven pairs, in the same order as the first seven columns.
        Dim alPair As New ArrayList(New Object() {"@Note", fcnText(tNote), "@Contact", fcnText(tContact), "@Logo", gLogo, "@ArtisticName", gArtisticName, _
                                                  "@Accreditor", gAccreditor, "@CertificationBody", gCertificationBody, "@TradeMark", gTradeMark})
        ' Size parameter names in the order the callers fill aSize: width then height for logo,
        ' artistic name, accreditor, certification body and trade mark.
        Dim aSizeName() As String = {"@LogoWidth", "@LogoHeight", "@ArtisticNameWidth", "@ArtisticNameHeight", "@AccreditorWidth", "@AccreditorHeight", _
                                     "@CertificationBodyWidth", "@CertificationBodyHeight", "@TradeMarkWidth", "@TradeMarkHeight"}
        ' Reads exactly ten sizes, so aSize must hold at least ten values.
        For i As Integer = 0 To 9
            alPair.Add(aSizeName(i)) : alPair.Add(aSize(i))
        Next
        ' The caller's extra pairs, such as @CompanyID, follow the seventeen letterhead pairs in
        ' the flat name, value list the database helpers take.
        alPair.AddRange(aExtra)
        Return alPair.ToArray()
    End Function

    ''' <summary>Adds an organization (the first one is the head office, ID 0); the ID is left in piOrganizationID.</summary>
    Public Sub 增組織(ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal tOrganizationNote As String, ByVal tLocationContact As String, _
                      ByVal gLogo As Byte(), ByVal gArtisticName As Byte(), ByVal gAccreditor As Byte(), ByVal gCertificationBody As Byte(), ByVal gTradeMark As Byte(), _
                      ByVal iLogoWidth As Integer, ByVal iLogoHeight As Integer, ByVal iArtisticNameWidth As Integer, ByVal iArtisticNameHeight As Integer, _
                      ByVal iAccreditorWidth As Integer, ByVal iAccreditorHeight As Integer, ByVal iCertificationBodyWidth As Integer, _
                      ByVal iCertificationBodyHeight As Integer, ByVal iTradeMarkWidth As Integer, ByVal iTradeMarkHeight As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The new ID is one above the highest. With no organizations MAX is NULL, so the
            ' default 0 makes the first one the head office. Example: IDs 0, 1 and 2 give 3.
            piOrganizationID = CShort(fcnValue(fcnScalar("SELECT MAX(OrganizationID) + 1 FROM Organization"), 0))
            ' The ID is written explicitly, so Organization takes whatever ID is computed here.
            fcnExecute("INSERT INTO Organization (OrganizationID, CompanyID, CurrencyID, " & MAS_ORGANIZATION_COLUMNS & ") VALUES (@OrganizationID, @CompanyID, @CurrencyID, " & _
                       MAS_ORGANIZATION_VALUES & ")", _
                       fcnMasOrganizationPairs(tOrganizationNote, tLocationContact, gLogo, gArtisticName, gAccreditor, gCertificationBody, gTradeMark, _
                                               New Integer() {iLogoWidth, iLogoHeight, iArtisticNameWidth, iArtisticNameHeight, iAccreditorWidth, iAccreditorHeight, _
                                                              iCertificationBodyWidth, iCertificationBodyHeight, iTradeMarkWidth, iTradeMarkHeight}, _
                                               "@OrganizationID", piOrganizationID, "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增組織")
        End Try
    End Sub

    Public Sub 改組織(ByVal iOrganizationID As Short, ByVal iCompanyID As Integer, ByVal iCurrencyID As Short, ByVal tOrganizationNote As String, _
                      ByVal tLocationContact As String, ByVal bDisconOrganization As Boolean, _
                      ByVal gLogo As Byte(), ByVal gArtisticName As Byte(), ByVal gAccreditor As Byte(), ByVal gCertificationBody As Byte(), ByVal gTradeMark As Byte(), _
                      ByVal iLogoWidth As Integer, ByVal iLogoHeight As Integer, ByVal iArtisticNameWidth As Integer, ByVal iArtisticNameHeight As Integer, _
                      ByVal iAccreditorWidth As Integer, ByVal iAccreditorHeight As Integer, ByVal iCertificationBodyWidth As Integer, _
                      ByVal iCertificationBodyHeight As Integer, ByVal iTradeMarkWidth As Integer, ByVal iTradeMarkHeight As Integer, ByVal ePopMessage As ePOP)
        ' The generated SET list gets the company, currency and discontinued flag appended. All
        ' values are bound through fcnMasOrganizationPairs with the extra pairs.
        sbrExecute(ePopMessage, "改組織", fcnMasOrganizationUpdate() & ", CompanyID = @CompanyID, CurrencyID = @CurrencyID, DisconOrganization = @Discon " & _
                      "WHERE OrganizationID = @OrganizationID", _
                      fcnMasOrganizationPairs(tOrganizationNote, tLocationContact, gLogo, gArtisticName, gAccreditor, gCertificationBody, gTradeMark, _
                                              New Integer() {iLogoWidth, iLogoHeight, iArtisticNameWidth, iArtisticNameHeight, iAccreditorWidth, iAccreditorHeight, _
                                                             iCertificationBodyWidth, iCertificationBodyHeight, iTradeMarkWidth, iTradeMarkHeight}, _
                                              "@CompanyID", iCompanyID, "@CurrencyID", iCurrencyID, "@Discon", bDisconOrganization, "@OrganizationID", iOrganizationID))
    End Sub

    ''' <summary>"UPDATE Organization SET Col = @Col, ..." for the letterhead columns.</summary>
    Private Function fcnMasOrganizationUpdate() As String
        ' Splitting on commas yields the seventeen names. Trim removes the spaces left between
        ' them by the string concatenation.
        Dim aColumn() As String = MAS_ORGANIZATION_COLUMNS.Split(","c)
        Dim aValue() As String = MAS_ORGANIZATION_VALUES.Split(","c)
        Dim sSet As String = ""
        For i As Integer = 0 To aColumn.Length - 1
            If sSet <> "" Then sSet &= ", "
            ' Example: the first two entries give "OrganizationNote = @Note, LocationContact =
            ' @Contact".
            sSet &= aColumn(i).Trim & " = " & aValue(i).Trim
        Next
        ' Callers append their own extra SET terms and WHERE clause after this text.
        Return "UPDATE Organization SET " & sSet
    End Function

    ''' <summary>Makes the company the head office (organization 0) with this letterhead, adding organization 0 when there is none.</summary>
    Public Sub 替組織總部(ByVal iCompanyID As Integer, ByVal tOrganizationNote As String, ByVal tLocationContact As String, _
                          ByVal gLogo As Byte(), ByVal gArtisticName As Byte(), ByVal gAccreditor As Byte(), ByVal gCertificationBody As Byte(), ByVal gTradeMark As Byte(), _
                          ByVal iLogoWidth As Integer, ByVal iLogoHeight As Integer, ByVal iArtisticNameWidth As Integer, ByVal iArtisticNameHeight As Integer, _
                          ByVal iAccreditorWidth As Integer, ByVal iAccreditorHeight As Integer, ByVal iCertificationBodyWidth As Integer, _
                          ByVal iCertificationBodyHeight As Integer, ByVal iTradeMarkWidth As Integer, ByVal iTradeMarkHeight As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The pairs are built once, with @CompanyID as the only extra, and used by either
            ' branch.
            Dim aPair() As Object = fcnMasOrganizationPairs(tOrganizationNote, tLocationContact, gLogo, gArtisticName, gAccreditor, gCertificationBody, gTradeMark, _
                                                            New Integer() {iLogoWidth, iLogoHeight, iArtisticNameWidth, iArtisticNameHeight, iAccreditorWidth, _
                                                                           iAccreditorHeight, iCertificationBodyWidth, iCertificationBodyHeight, iTradeMarkWidth, _
                                                                           iTradeMarkHeight}, "@CompanyID", iCompanyID)
            ' Organization 0 is the head office, so it is updated when present and inserted when
            ' absent.
            If CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Organization WHERE OrganizationID = 0"), 0)) > 0 Then
                ' The currency and discontinued flag of the head office are left as stored.
                fcnExecute(fcnMasOrganizationUpdate() & ", CompanyID = @CompanyID WHERE OrganizationID = 0", aPair)
            Else
                ' Inserted with ID 0 and no currency column, so the currency takes the table's
                ' default.
                fcnExecute("INSERT INTO Organization (OrganizationID, CompanyID, " & MAS_ORGANIZATION_COLUMNS & ") VALUES (0, @CompanyID, " & MAS_ORGANIZATION_VALUES & ")", aPair)
            End If
            ' Set only after the update or insert succeeds. On failure piOrganizationID keeps its
            ' old value.
            piOrganizationID = 0
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "替組織總部")
        End Try
    End Sub

    ''' <summary>Deletes an organization, and its company when nothing else uses it; refused while the organization is active.</summary>
    Public Sub 刪組織(ByVal iOrganizationID As Short, ByVal iCompanyID As Integer, ByVal ePopMessage As ePOP)
        ' Refused while the organization still has active employees, banks, suppliers, customers
        ' or accounts. Discontinued ones do not block the delete.
        sbrMasDelete(ePopMessage, "刪組織", 查組織仍活躍(iOrganizationID), "DELETE FROM Organization WHERE OrganizationID = @ID", "@ID", iOrganizationID)
        ' The company goes too only if pbSuccess is still True after the deletion and no other
        ' record uses the company. 刪公司 also clears the company's persons-in-charge links.
        If pbSuccess AndAlso Not 查公司已使用(iCompanyID) Then 刪公司(iCompanyID, ePopMessage)
    End Sub

    ''' <summary>True while the organization has employees, banks, suppliers, customers or accounts not discontinued.</summary>
    Public Function 查組織仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' Five counts of rows not discontinued, summed. Any nonzero total keeps the organization
        ' active.
        Return fcnCheck("查組織仍活躍", "SELECT (SELECT COUNT(*) FROM Employee WHERE OrganizationID = @ID AND DisconEmployee = 0) + " & _
                           "(SELECT COUNT(*) FROM Bank WHERE OrganizationID = @ID AND DisconBank = 0) + " & _
                           "(SELECT COUNT(*) FROM Supplier WHERE OrganizationID = @ID AND DisconSupplier = 0) + " & _
                           "(SELECT COUNT(*) FROM Customer WHERE OrganizationID = @ID AND DisconCustomer = 0) + " & _
                           "(SELECT COUNT(*) FROM Account WHERE OrganizationID = @ID AND DisconAccount = 0)", "@ID", iOrganizationID)
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Payment and ship methods
    '-----------------------------------------------------------------------------------------------------
#Region "Payment and ship methods"

    ''' <summary>Adds a payment method of the organization (0: the standard ones); the ID is left in piPaymentID.</summary>
    Public Sub 增付款(ByVal iOrganizationID As Short, ByVal sPaymentMode As String, ByVal iPaymentTerm As Short, ByVal mPaymentFee As Decimal, _
                      ByVal cPaymentCharge As Decimal, ByVal tPaymentNote As String, ByVal ePopMessage As ePOP)
        ' Payment methods belong to an organization. The ID is narrowed to Short, and is 0 on
        ' failure.
        piPaymentID = CShort(fcnMasInsert(ePopMessage, "增付款", "INSERT INTO Payment (OrganizationID, PaymentMode, PaymentTerm, PaymentFee, PaymentCharge, PaymentNote) " & _
                                          "VALUES (@OrganizationID, @Mode, @Term, @Fee, @Charge, @Note)", "@OrganizationID", iOrganizationID, _
                                          "@Mode", fcnText(sPaymentMode), "@Term", iPaymentTerm, "@Fee", mPaymentFee, "@Charge", cPaymentCharge, _
                                          "@Note", fcnText(tPaymentNote)))
    End Sub

    Public Sub 改付款(ByVal iPaymentID As Short, ByVal iOrganizationID As Short, ByVal sPaymentMode As String, ByVal iPaymentTerm As Short, ByVal mPaymentFee As Decimal, _
                      ByVal cPaymentCharge As Decimal, ByVal tPaymentNote As String, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the owning organization.
        sbrExecute(ePopMessage, "改付款", "UPDATE Payment SET OrganizationID = @OrganizationID, PaymentMode = @Mode, PaymentTerm = @Term, PaymentFee = @Fee, " & _
                      "PaymentCharge = @Charge, PaymentNote = @Note WHERE PaymentID = @ID", "@OrganizationID", iOrganizationID, "@Mode", fcnText(sPaymentMode), _
                      "@Term", iPaymentTerm, "@Fee", mPaymentFee, "@Charge", cPaymentCharge, "@Note", fcnText(tPaymentNote), "@ID", iPaymentID)
    End Sub

    Public Sub 刪付款(ByVal iPaymentID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any supplier, customer or trade record uses the method.
        sbrMasDelete(ePopMessage, "刪付款", 查付款已使用(iPaymentID), "DELETE FROM Payment WHERE PaymentID = @ID", "@ID", iPaymentID)
    End Sub

    ''' <summary>Reads a payment method into piPaymentID, piPaymentTerm, pmPaymentFee and pcPaymentCharge (all 0 when there is none).</summary>
    Public Sub 讀付款(ByVal iPaymentID As Short)
        ' Set False first, so a missing method leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀付款", "SELECT * FROM Payment WHERE PaymentID = @ID", "@ID", iPaymentID)
        If rw Is Nothing Then
            piPaymentID = 0 : piPaymentTerm = 0 : pmPaymentFee = 0 : pcPaymentCharge = 0
            Exit Sub
        End If
        piPaymentID = CShort(rw("PaymentID"))
        piPaymentTerm = CShort(rw("PaymentTerm"))
        pmPaymentFee = CDec(rw("PaymentFee"))
        ' PaymentCharge is read as a Decimal, as are the fee and the other decimal fields.
        pcPaymentCharge = CDec(rw("PaymentCharge"))
        pbDataRead = True
    End Sub

    Public Function 查付款已使用(ByVal iPaymentID As Short) As Boolean
        ' Ten tables are summed, covering both the master records and purchasing and sales
        ' documents.
        Return fcnMasUsed("查付款已使用", "PaymentID", iPaymentID, "Supplier", "Customer", "Quotation", "PurchaseOrderInstruction", "SupplierBillInstruction", _
                          "MaterialBuyInstruction", "Offer", "CustomerOrderInstruction", "CustomerInvoiceInstruction", "ProductSaleInstruction")
    End Function

    ''' <summary>True when the organization's records already use payment methods that are not its own (the head office's).</summary>
    Public Function 查非標準付款已使用(ByVal iOrganizationID As Short) As Boolean
        ' The SQL from fcnMasOtherMethodSQL counts the organization's rows that use a payment
        ' method owned by some other organization.
        Return fcnCheck("查非標準付款已使用", fcnMasOtherMethodSQL("Payment", "PaymentID", "Supplier", "Customer", "Quotation", "PurchaseOrderInstruction", _
                                                                     "SupplierBillInstruction", "MaterialBuyInstruction", "Offer", "CustomerOrderInstruction", _
                                                                     "CustomerInvoiceInstruction", "ProductSaleInstruction"), "@ID", iOrganizationID)
    End Function

    ''' <summary>Counts the organization's rows in the tables that use a method (Payment / Ship) of another organization.</summary>
    Private Function fcnMasOtherMethodSQL(ByVal sMethodTable As String, ByVal sIDColumn As String, ByVal ParamArray aTable() As String) As String
        ' Builds one sum of counts, like fcnMasUsed, but each term joins to the method table to
        ' compare owners.
        Dim sSQL As String = ""
        For Each sTable As String In aTable
            If sSQL <> "" Then sSQL &= " + "
            ' Example: table Offer with Payment gives "(SELECT COUNT(*) FROM [Offer] t INNER JOIN
            ' [Payment] m ON t.PaymentID = m.PaymentID WHERE t.OrganizationID = @ID AND
            ' m.OrganizationID <> @ID)". Each table must have an OrganizationID column.
            sSQL &= "(SELECT COUNT(*) FROM [" & sTable & "] t INNER JOIN [" & sMethodTable & "] m ON t." & sIDColumn & " = m." & sIDColumn & _
                    " WHERE t.OrganizationID = @ID AND m.OrganizationID <> @ID)"
        Next
        Return "SELECT " & sSQL
    End Function

    ''' <summary>Adds a ship method of the organization (0: the standard ones); the ID is left in piShipID.</summary>
    Public Sub 增運送(ByVal iOrganizationID As Short, ByVal sShipMethod As String, ByVal mShipFee As Decimal, ByVal cShipCharge As Decimal, ByVal tShipNote As String, _
                      ByVal ePopMessage As ePOP)
        ' Same shape as 增付款, without a term. The ID is narrowed to Short, and is 0 on failure.
        piShipID = CShort(fcnMasInsert(ePopMessage, "增運送", "INSERT INTO Ship (OrganizationID, ShipMethod, ShipFee, ShipCharge, ShipNote) " & _
                                       "VALUES (@OrganizationID, @Method, @Fee, @Charge, @Note)", "@OrganizationID", iOrganizationID, _
                                       "@Method", fcnText(sShipMethod), "@Fee", mShipFee, "@Charge", cShipCharge, "@Note", fcnText(tShipNote)))
    End Sub

    Public Sub 改運送(ByVal iShipID As Short, ByVal iOrganizationID As Short, ByVal sShipMethod As String, ByVal mShipFee As Decimal, ByVal cShipCharge As Decimal, _
                      ByVal tShipNote As String, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the owning organization.
        sbrExecute(ePopMessage, "改運送", "UPDATE Ship SET OrganizationID = @OrganizationID, ShipMethod = @Method, ShipFee = @Fee, ShipCharge = @Charge, " & _
                      "ShipNote = @Note WHERE ShipID = @ID", "@OrganizationID", iOrganizationID, "@Method", fcnText(sShipMethod), "@Fee", mShipFee, _
                      "@Charge", cShipCharge, "@Note", fcnText(tShipNote), "@ID", iShipID)
    End Sub

    Public Sub 刪運送(ByVal iShipID As Short, ByVal ePopMessage As ePOP)
        ' Refused while any quotation, order, delivery or sale uses the method.
        sbrMasDelete(ePopMessage, "刪運送", 查運送已使用(iShipID), "DELETE FROM Ship WHERE ShipID = @ID", "@ID", iShipID)
    End Sub

    ''' <summary>Reads a ship method into piShipID, pmShipFee and pcShipCharge (all 0 when there is none).</summary>
    Public Sub 讀運送(ByVal iShipID As Short)
        ' Set False first, so a missing method leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀運送", "SELECT * FROM Ship WHERE ShipID = @ID", "@ID", iShipID)
        If rw Is Nothing Then
            piShipID = 0 : pmShipFee = 0 : pcShipCharge = 0
            Exit Sub
        End If
        piShipID = CShort(rw("ShipID"))
        pmShipFee = CDec(rw("ShipFee"))
        ' pbDataRead turns True only after both amounts are read.
        pcShipCharge = CDec(rw("ShipCharge"))
        pbDataRead = True
    End Sub

    Public Function 查運送已使用(ByVal iShipID As Short) As Boolean
        ' Seven trade tables are summed. Unlike payment methods, suppliers and customers do not
        ' hold a ShipID.
        Return fcnMasUsed("查運送已使用", "ShipID", iShipID, "Quotation", "PurchaseOrderInstruction", "MaterialBuyInstruction", "Offer", _
                          "CustomerOrderInstruction", "DeliveryOrderInstruction", "ProductSaleInstruction")
    End Function

    Public Function 查非標準運送已使用(ByVal iOrganizationID As Short) As Boolean
        ' Same check as 查非標準付款已使用, for ship methods, over the seven tables that hold a ShipID.
        Return fcnCheck("查非標準運送已使用", fcnMasOtherMethodSQL("Ship", "ShipID", "Quotation", "PurchaseOrderInstruction", "MaterialBuyInstruction", "Offer", _
                                                                     "CustomerOrderInstruction", "DeliveryOrderInstruction", "ProductSaleInstruction"), "@ID", iOrganizationID)
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Items, materials, products and bill of material
    '-----------------------------------------------------------------------------------------------------
#Region "Items"

    ''' <summary>Adds an item; the ID is left in piItemID.</summary>
    Public Sub 增項目_基本(ByVal iUnitID As Short, ByVal sItemCode As String, ByVal sItemName As String, ByVal sItemNo As String, ByVal bIntangibleItem As Boolean, _
                          ByVal ePopMessage As ePOP)
        ' No category is written, so it takes the table's default.
        piItemID = fcnMasInsert(ePopMessage, "增項目_基本", "INSERT INTO Item (UnitID, ItemCode, ItemName, ItemNo, IntangibleItem) VALUES (@UnitID, @Code, @Name, @No, @Intangible)", _
                                "@UnitID", iUnitID, "@Code", fcnText(sItemCode), "@Name", fcnText(sItemName), "@No", fcnText(sItemNo), "@Intangible", bIntangibleItem)
    End Sub

    Public Sub 改項目_基本(ByVal iItemID As Integer, ByVal iUnitID As Short, ByVal sItemName As String, ByVal sItemNo As String, ByVal bIntangibleItem As Boolean, _
                          ByVal ePopMessage As ePOP)
        ' ItemCode and CategoryID are left as stored.
        sbrExecute(ePopMessage, "改項目_基本", "UPDATE Item SET UnitID = @UnitID, ItemName = @Name, ItemNo = @No, IntangibleItem = @Intangible WHERE ItemID = @ID", _
                      "@UnitID", iUnitID, "@Name", fcnText(sItemName), "@No", fcnText(sItemNo), "@Intangible", bIntangibleItem, "@ID", iItemID)
    End Sub

    ''' <summary>Adds an item with its category; the ID is left in piItemID.</summary>
    Public Sub 增項目(ByVal iUnitID As Short, ByVal iCategoryID As Short, ByVal sItemCode As String, ByVal sItemName As String, ByVal sItemNo As String, _
                      ByVal bIntangibleItem As Boolean, ByVal ePopMessage As ePOP)
        ' Adds the item with its category. The ID goes to piItemID, or 0 on failure.
        piItemID = fcnMasInsert(ePopMessage, "增項目", "INSERT INTO Item (UnitID, CategoryID, ItemCode, ItemName, ItemNo, IntangibleItem) " & _
                                "VALUES (@UnitID, @CategoryID, @Code, @Name, @No, @Intangible)", "@UnitID", iUnitID, "@CategoryID", iCategoryID, _
                                "@Code", fcnText(sItemCode), "@Name", fcnText(sItemName), "@No", fcnText(sItemNo), "@Intangible", bIntangibleItem)
    End Sub

    Public Sub 改項目(ByVal iItemID As Integer, ByVal iUnitID As Short, ByVal iCategoryID As Short, ByVal sItemCode As String, ByVal sItemName As String, _
                      ByVal sItemNo As String, ByVal bIntangibleItem As Boolean, ByVal ePopMessage As ePOP)
        ' Every item column is rewritten, including the code.
        sbrExecute(ePopMessage, "改項目", "UPDATE Item SET UnitID = @UnitID, CategoryID = @CategoryID, ItemCode = @Code, ItemName = @Name, ItemNo = @No, " & _
                      "IntangibleItem = @Intangible WHERE ItemID = @ID", "@UnitID", iUnitID, "@CategoryID", iCategoryID, "@Code", fcnText(sItemCode), _
                      "@Name", fcnText(sItemName), "@No", fcnText(sItemNo), "@Intangible", bIntangibleItem, "@ID", iItemID)
    End Sub

    ''' <summary>Deletes an item; refused while it is a material or product of any organization.</summary>
    Public Sub 刪項目(ByVal iItemID As Integer, ByVal ePopMessage As ePOP)
        ' Refused while the item is a material or a product of any organization.
        sbrMasDelete(ePopMessage, "刪項目", 查項目已使用(iItemID), "DELETE FROM Item WHERE ItemID = @ID", "@ID", iItemID)
    End Sub

    ''' <summary>True when the item is a material or a product of any organization.</summary>
    Public Function 查項目已使用(ByVal iItemID As Integer) As Boolean
        ' Counted across all organizations, since Material and Product are per-organization rows
        ' of the same item.
        Return fcnMasUsed("查項目已使用", "ItemID", iItemID, "Material", "Product")
    End Function

    ''' <summary>Reads an item into piItemID, piUnitID, piCategoryID, psItemCode, psItemName, psItemNo and pbIntangibleItem.</summary>
    Public Sub 讀項目(ByVal iItemID As Integer)
        ' Set False first, so a missing item leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀項目", "SELECT * FROM Item WHERE ItemID = @ID", "@ID", iItemID)
        If rw Is Nothing Then
            piItemID = 0 : piUnitID = 0 : piCategoryID = 0 : psItemCode = "" : psItemName = "" : psItemNo = "" : pbIntangibleItem = False
            Exit Sub
        End If
        piItemID = CInt(rw("ItemID"))
        piUnitID = CShort(rw("UnitID"))
        ' CShort needs a value in CategoryID, as items added through 增項目_基本 rely on the table's
        ' default for it.
        piCategoryID = CShort(rw("CategoryID"))
        psItemCode = fcnText(rw("ItemCode"))
        psItemName = fcnText(rw("ItemName"))
        psItemNo = fcnText(rw("ItemNo"))
        pbIntangibleItem = CBool(rw("IntangibleItem"))
        pbDataRead = True
    End Sub

    ''' <summary>The item with this name and number (0 when none).</summary>
    Public Function 取項目證(ByVal sItemName As String, ByVal sItemNo As String) As Integer
        ' Matches name and number together. MIN gives the lowest ID for duplicates, and 0 when
        ' there is none.
        Return CInt(fcnMasGet("取項目證", 0, "SELECT MIN(ItemID) FROM Item WHERE ItemName = @Name AND ItemNo = @No", "@Name", fcnText(sItemName), "@No", fcnText(sItemNo)))
    End Function

    Public Function 取項目材料證(ByVal iItemID As Integer, ByVal iOrganizationID As Short) As Integer
        ' The item's material row in that organization, or 0.
        Return CInt(fcnMasGet("取項目材料證", 0, "SELECT MIN(MaterialID) FROM Material WHERE ItemID = @ID AND OrganizationID = @OrganizationID", _
                              "@ID", iItemID, "@OrganizationID", iOrganizationID))
    End Function

    Public Function 取項目產品證(ByVal iItemID As Integer, ByVal iOrganizationID As Short) As Integer
        ' The item's product row in that organization, or 0.
        Return CInt(fcnMasGet("取項目產品證", 0, "SELECT MIN(ProductID) FROM Product WHERE ItemID = @ID AND OrganizationID = @OrganizationID", _
                              "@ID", iItemID, "@OrganizationID", iOrganizationID))
    End Function

    ''' <summary>The organization's material of the product's own item (0 when it is not also a material).</summary>
    Public Function 取產品材料證(ByVal iProductID As Integer, ByVal iOrganizationID As Short) As Integer
        ' Joins through the product's ItemID, so the result is the material row of the same item
        ' in the given organization.
        Return CInt(fcnMasGet("取產品材料證", 0, "SELECT MIN(m.MaterialID) FROM Product p INNER JOIN Material m ON p.ItemID = m.ItemID " & _
                              "WHERE p.ProductID = @ID AND m.OrganizationID = @OrganizationID", "@ID", iProductID, "@OrganizationID", iOrganizationID))
    End Function

    ''' <summary>Makes the item a material of the organization; the ID is left in piMaterialID.</summary>
    Public Sub 增材料(ByVal iItemID As Integer, ByVal iOrganizationID As Short, ByVal dMaterialLevel As Decimal, ByVal tMaterialNote As String, _
                      ByVal bDisconMaterial As Boolean, ByVal ePopMessage As ePOP)
        ' The material row ties an existing item to one organization, with its level and note.
        piMaterialID = fcnMasInsert(ePopMessage, "增材料", "INSERT INTO Material (ItemID, OrganizationID, MaterialLevel, MaterialNote, DisconMaterial) " & _
                                    "VALUES (@ItemID, @OrganizationID, @Level, @Note, @Discon)", "@ItemID", iItemID, "@OrganizationID", iOrganizationID, _
                                    "@Level", dMaterialLevel, "@Note", fcnText(tMaterialNote), "@Discon", bDisconMaterial)
    End Sub

    ''' <summary>Makes the item a product of the organization; the ID is left in piProductID.</summary>
    Public Sub 增產品(ByVal iItemID As Integer, ByVal iOrganizationID As Short, ByVal dProductLevel As Decimal, ByVal tProductNote As String, _
                      ByVal bDisconProduct As Boolean, ByVal ePopMessage As ePOP)
        ' Same shape as 增材料, on the Product table.
        piProductID = fcnMasInsert(ePopMessage, "增產品", "INSERT INTO Product (ItemID, OrganizationID, ProductLevel, ProductNote, DisconProduct) " & _
                                   "VALUES (@ItemID, @OrganizationID, @Level, @Note, @Discon)", "@ItemID", iItemID, "@OrganizationID", iOrganizationID, _
                                   "@Level", dProductLevel, "@Note", fcnText(tProductNote), "@Discon", bDisconProduct)
    End Sub

    Public Sub 改材料(ByVal iMaterialID As Integer, ByVal iItemID As Integer, ByVal iOrganizationID As Short, ByVal dMaterialLevel As Decimal, _
                      ByVal tMaterialNote As String, ByVal bDisconMaterial As Boolean, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, so the material can be moved to another item or organization.
        sbrExecute(ePopMessage, "改材料", "UPDATE Material SET ItemID = @ItemID, OrganizationID = @OrganizationID, MaterialLevel = @Level, " & _
                      "MaterialNote = @Note, DisconMaterial = @Discon WHERE MaterialID = @ID", "@ItemID", iItemID, "@OrganizationID", iOrganizationID, _
                      "@Level", dMaterialLevel, "@Note", fcnText(tMaterialNote), "@Discon", bDisconMaterial, "@ID", iMaterialID)
    End Sub

    Public Sub 改產品(ByVal iProductID As Integer, ByVal iItemID As Integer, ByVal iOrganizationID As Short, ByVal dProductLevel As Decimal, _
                      ByVal tProductNote As String, ByVal bDisconProduct As Boolean, ByVal ePopMessage As ePOP)
        ' Every column is rewritten, including the item and the organization.
        sbrExecute(ePopMessage, "改產品", "UPDATE Product SET ItemID = @ItemID, OrganizationID = @OrganizationID, ProductLevel = @Level, " & _
                      "ProductNote = @Note, DisconProduct = @Discon WHERE ProductID = @ID", "@ItemID", iItemID, "@OrganizationID", iOrganizationID, _
                      "@Level", dProductLevel, "@Note", fcnText(tProductNote), "@Discon", bDisconProduct, "@ID", iProductID)
    End Sub

    ''' <summary>Reads a material into pdMaterialLevel, ptMaterialNote and pbDisconMaterial.</summary>
    Public Sub 讀材料(ByVal iMaterialID As Integer)
        ' Set False first, so a missing material leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀材料", "SELECT * FROM Material WHERE MaterialID = @ID", "@ID", iMaterialID)
        If rw Is Nothing Then
            ' On a miss the three fields are cleared, but piMaterialID is not changed.
            pdMaterialLevel = 0 : ptMaterialNote = "" : pbDisconMaterial = False
            Exit Sub
        End If
        pdMaterialLevel = CDec(rw("MaterialLevel"))
        ptMaterialNote = fcnText(rw("MaterialNote"))
        pbDisconMaterial = CBool(rw("DisconMaterial"))
        pbDataRead = True
    End Sub

    ''' <summary>Reads a product into pdProductLevel, ptProductNote and pbDisconProduct.</summary>
    Public Sub 讀產品(ByVal iProductID As Integer)
        ' Set False first, so a missing product leaves pbDataRead False.
        pbDataRead = False
        Dim rw As DataRow = fcnMasRow("讀產品", "SELECT * FROM Product WHERE ProductID = @ID", "@ID", iProductID)
        If rw Is Nothing Then
            ' On a miss the three fields are cleared, but piProductID is not changed.
            pdProductLevel = 0 : ptProductNote = "" : pbDisconProduct = False
            Exit Sub
        End If
        pdProductLevel = CDec(rw("ProductLevel"))
        ptProductNote = fcnText(rw("ProductNote"))
        pbDisconProduct = CBool(rw("DisconProduct"))
        pbDataRead = True
    End Sub

    Public Sub 刪材料(ByVal iMaterialID As Integer, ByVal ePopMessage As ePOP)
        ' Refused both when trade or stock records use the material and when any bill of material
        ' lists it. 刪去材料成分 clears those entries first.
        sbrMasDelete(ePopMessage, "刪材料", 查材料已使用(iMaterialID) OrElse 查材料在產品成分(iMaterialID), "DELETE FROM Material WHERE MaterialID = @ID", "@ID", iMaterialID)
    End Sub

    Public Sub 刪產品(ByVal iProductID As Integer, ByVal ePopMessage As ePOP)
        ' Refused both when the product is used and when any ProductContent row names it. 刪去產品成分
        ' empties its own bill first.
        sbrMasDelete(ePopMessage, "刪產品", 查產品已使用(iProductID) OrElse 查產品在產品成分(iProductID), "DELETE FROM Product WHERE ProductID = @ID", "@ID", iProductID)
    End Sub

    ''' <summary>True when costs, purchases or stock records name the material.</summary>
    Public Function 查材料已使用(ByVal iMaterialID As Integer) As Boolean
        ' Costs, purchase orders, buys and the warehouse are checked. Bill-of-material use is a
        ' separate check.
        Return fcnMasUsed("查材料已使用", "MaterialID", iMaterialID, "UnitCost", "PurchaseOrder", "MaterialBuy", "Warehouse")
    End Function

    ''' <summary>True when prices, orders, sales or stock records name the product.</summary>
    Public Function 查產品已使用(ByVal iProductID As Integer) As Boolean
        ' Prices, orders, deliveries, sales and the product store are checked.
        Return fcnMasUsed("查產品已使用", "ProductID", iProductID, "UnitPrice", "CustomerOrder", "DeliveryOrder", "ProductSale", "ProductStore")
    End Function

    Public Function 查材料在產品成分(ByVal iMaterialID As Integer) As Boolean
        ' True when any product's bill of material lists the material.
        Return fcnMasUsed("查材料在產品成分", "MaterialID", iMaterialID, "ProductContent")
    End Function

    Public Function 查產品在產品成分(ByVal iProductID As Integer) As Boolean
        ' Looks only at ProductContent rows whose ProductID is this product, that is, its own bill
        ' of material.
        Return fcnMasUsed("查產品在產品成分", "ProductID", iProductID, "ProductContent")
    End Function

    ''' <summary>Takes the material out of every product's bill of material.</summary>
    Public Sub 刪去材料成分(ByVal iMaterialID As Integer, ByVal ePopMessage As ePOP)
        ' Removes the material from every product's bill at once, with no per-product check.
        sbrExecute(ePopMessage, "刪去材料成分", "DELETE FROM ProductContent WHERE MaterialID = @ID", "@ID", iMaterialID)
    End Sub

    ''' <summary>Empties the product's bill of material.</summary>
    Public Sub 刪去產品成分(ByVal iProductID As Integer, ByVal ePopMessage As ePOP)
        ' Leaves the Product row and its materials in place. Only the content rows go.
        sbrExecute(ePopMessage, "刪去產品成分", "DELETE FROM ProductContent WHERE ProductID = @ID", "@ID", iProductID)
    End Sub

    ''' <summary>Puts a material into the product's bill of material (volume per unit of product).</summary>
    Public Sub 增產品成分(ByVal iProductID As Integer, ByVal iMaterialID As Integer, ByVal dMaterialVolume As Decimal, ByVal ePopMessage As ePOP)
        ' The new ProductContent ID is not kept. Adding the same material twice gives two separate
        ' rows.
        fcnMasInsert(ePopMessage, "增產品成分", "INSERT INTO ProductContent (ProductID, MaterialID, MaterialVolume) VALUES (@ProductID, @MaterialID, @Volume)", _
                     "@ProductID", iProductID, "@MaterialID", iMaterialID, "@Volume", dMaterialVolume)
    End Sub

    Public Sub 改產品成分(ByVal iProductContentID As Integer, ByVal iProductID As Integer, ByVal iMaterialID As Integer, ByVal dMaterialVolume As Decimal, _
                          ByVal ePopMessage As ePOP)
        ' Any of product, material and volume can change on the one row.
        sbrExecute(ePopMessage, "改產品成分", "UPDATE ProductContent SET ProductID = @ProductID, MaterialID = @MaterialID, MaterialVolume = @Volume " & _
                      "WHERE ProductContentID = @ID", "@ProductID", iProductID, "@MaterialID", iMaterialID, "@Volume", dMaterialVolume, "@ID", iProductContentID)
    End Sub

    Public Sub 刪產品成分(ByVal iProductContentID As Integer, ByVal ePopMessage As ePOP)
        ' Removes one bill-of-material row by its own ID.
        sbrExecute(ePopMessage, "刪產品成分", "DELETE FROM ProductContent WHERE ProductContentID = @ID", "@ID", iProductContentID)
    End Sub

    ''' <summary>An item line's subtotal before tax: quantity × unit cost or price with its charge, plus the line fee and the surcharge.</summary>
    Public Function 算稅前項目小計(ByVal mUnitValue As Decimal, ByVal mFee As Decimal, ByVal cCharge As Decimal, ByVal dQuantity As Decimal, _
                                   Optional ByVal mSurcharge As Decimal = 0) As Decimal
        ' The charge is a fraction added to the unit value, then fee and surcharge are added once
        ' per line. Example: quantity 10, unit 5, charge 0.1, fee 2, surcharge 1 gives 10 × 5 ×
        ' 1.1 + 2 + 1 = 58.
        Return dQuantity * mUnitValue * (1 + cCharge) + mFee + mSurcharge
    End Function

    ''' <summary>An item line's subtotal after its discount and with tax and GST.</summary>
    Public Function 算稅後項目折扣小計(ByVal mUnitValue As Decimal, ByVal mFee As Decimal, ByVal cCharge As Decimal, ByVal dQuantity As Decimal, _
                                       ByVal cDiscount As Decimal, ByVal cTax As Decimal, ByVal cGST As Decimal, Optional ByVal mSurcharge As Decimal = 0) As Decimal
        ' Discount, tax and GST are fractions. Discount applies first, then tax and GST add
        ' together. Example: 58 with discount 0.1, tax 0.06 and GST 0.04 gives 58 × 0.9 × 1.1 =
        ' 57.42.
        Return 算稅前項目小計(mUnitValue, mFee, cCharge, dQuantity, mSurcharge) * (1 - cDiscount) * (1 + cTax + cGST)
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Currencies and exchange rates
    '-----------------------------------------------------------------------------------------------------
#Region "Currencies and exchange rates"

    Public Sub 更貨幣(ByVal iCurrencyID As Short, ByVal iCountryID As Short, ByVal sSymbol As String, ByVal sCurrencyName As String, ByVal sSmallerUnit As String, _
                      ByVal ePopMessage As ePOP)
        ' Updates an existing currency by ID. No add or delete for currencies exists here.
        sbrExecute(ePopMessage, "更貨幣", "UPDATE Currency SET CountryID = @CountryID, Symbol = @Symbol, CurrencyName = @Name, SmallerUnit = @SmallerUnit " & _
                      "WHERE CurrencyID = @ID", "@CountryID", iCountryID, "@Symbol", fcnText(sSymbol), "@Name", fcnText(sCurrencyName), _
                      "@SmallerUnit", fcnText(sSmallerUnit), "@ID", iCurrencyID)
    End Sub

    ''' <summary>True when organizations, suppliers, customers, accounts, costs, prices, buys or sales use the currency.</summary>
    Public Function 查貨幣已使用(ByVal iCurrencyID As Short) As Boolean
        ' Eight tables are summed. Any row naming the currency counts.
        Return fcnMasUsed("查貨幣已使用", "CurrencyID", iCurrencyID, "Organization", "Supplier", "Customer", "Account", "UnitCost", "MaterialBuyInstruction", _
                          "UnitPrice", "ProductSaleInstruction")
    End Function

    ''' <summary>True when the currency has only one exchange rate.</summary>
    Public Function 查唯一兌換(ByVal iCurrencyID As Short) As Boolean
        Try
            ' Exactly one Forex row gives True, and zero or several give False.
            pbExist = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM Forex WHERE CurrencyID = @ID", "@ID", iCurrencyID), 0)) = 1
        Catch ex As Exception
            ' An error counts as False, and is reported with ePOP.BIN.
            pbExist = False
            sbrPOP(ex, ePOP.BIN, "查唯一兌換")
        End Try
        Return pbExist
    End Function

    ''' <summary>
    ''' A new rate in force from the date: the current rate becomes an old rate valid till the day
    ''' before.
    ''' </summary>
    Public Sub 換兌換(ByVal iCurrencyID As Short, ByVal mExchangeRate As Decimal, ByVal yRateWEFrom As Date, ByVal ePopMessage As ePOP)
        ' The UPDATE must come before the INSERT, or the new rate would be closed as well. The old
        ' rate ends the day before the new one starts, unlike 增職位, where the old position ends on
        ' the start day.
        sbrExecute(ePopMessage, "換兌換", "UPDATE Forex SET OldRate = 1, RateWETill = @Till WHERE CurrencyID = @CurrencyID AND OldRate = 0; " & _
                      "INSERT INTO Forex (CurrencyID, ExchangeRate, RateWEFrom, OldRate) VALUES (@CurrencyID, @Rate, @From, 0)", _
                      "@Till", yRateWEFrom.Date.AddDays(-1), "@CurrencyID", iCurrencyID, "@Rate", mExchangeRate, "@From", yRateWEFrom.Date)
    End Sub

    ''' <summary>Corrects a rate and its date; the old rate before it then runs till the day before.</summary>
    Public Sub 改兌換(ByVal iRateID As Integer, ByVal iCurrencyID As Short, ByVal mExchangeRate As Decimal, ByVal yRateWEFrom As Date, ByVal ePopMessage As ePOP)
        ' The rate before this one is the highest RateID below it for the currency. It is made to
        ' end the day before the corrected start. With no earlier rate, the first UPDATE changes
        ' nothing.
        sbrExecute(ePopMessage, "改兌換", "UPDATE Forex SET RateWETill = @Till WHERE RateID = (SELECT MAX(RateID) FROM Forex WHERE CurrencyID = @CurrencyID AND RateID < @ID); " & _
                      "UPDATE Forex SET ExchangeRate = @Rate, RateWEFrom = @From WHERE RateID = @ID", _
                      "@Till", yRateWEFrom.Date.AddDays(-1), "@CurrencyID", iCurrencyID, "@ID", iRateID, "@Rate", mExchangeRate, "@From", yRateWEFrom.Date)
    End Sub

    ''' <summary>Deletes a rate; when it was the current one, the latest old rate is in force again.</summary>
    Public Sub 刪兌換(ByVal iRateID As Integer, ByVal iCurrencyID As Short, ByVal ePopMessage As ePOP)
        ' After the delete, if no current rate remains, the highest remaining RateID becomes
        ' current with no end date. Deleting an old rate leaves the current one untouched.
        sbrExecute(ePopMessage, "刪兌換", "DELETE FROM Forex WHERE RateID = @ID; " & _
                      "UPDATE Forex SET OldRate = 0, RateWETill = NULL WHERE RateID = (SELECT MAX(RateID) FROM Forex WHERE CurrencyID = @CurrencyID) " & _
                      "AND (SELECT COUNT(*) FROM Forex WHERE CurrencyID = @CurrencyID AND OldRate = 0) = 0", _
                      "@ID", iRateID, "@CurrencyID", iCurrencyID)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Group e-mail
    '-----------------------------------------------------------------------------------------------------
#Region "Group e-mail"

    ''' <summary>The WHERE terms shared by the company lists: field (0 all), country (0 all), name or branch, discontinued ones only when asked.</summary>
    Private Function fcnMasCompanyFilter(ByVal sDisconColumn As String, ByVal bShowDiscon As Boolean) As String
        ' 0 for field or country means "all". A blank name matches any non-null name or branch,
        ' because '%' + '' + '%' is '%%'.
        Dim sFilter As String = " AND (@FieldID = 0 OR c.FieldID = @FieldID) AND (@CountryID = 0 OR m.CountryID = @CountryID)" & _
                                " AND (c.CompanyName LIKE '%' + @Name + '%' OR c.CompanyBranch LIKE '%' + @Name + '%')"
        ' Discontinued rows are filtered out unless asked for. The column is passed by name,
        ' because each caller's table uses a different flag.
        If Not bShowDiscon Then sFilter &= " AND " & sDisconColumn & " = 0"
        Return sFilter
    End Function

    Private Function fcnMasCompanyEmail(ByVal ePopMessage As ePOP, ByVal sTitle As String, ByVal sTableName As String, ByVal sFrom As String, ByVal sDisconColumn As String, _
                                        ByVal iFieldID As Short, ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sCompanyNameBranch As String, _
                                        ByVal bShowDiscon As Boolean) As DataSet
        ' DISTINCT keeps a company once even when the join repeats it. CompanyID > 0 leaves out ID
        ' 0. @OrganizationID is always bound, whether or not sFrom uses it.
        Return fcnMasDataSet(ePopMessage, sTitle, sTableName, "SELECT DISTINCT c.CompanyID, c.CompanyName + ' ' + c.CompanyBranch AS Name, m.Email FROM " & sFrom & _
                             " INNER JOIN Communication m ON c.CommunicationID = m.CommunicationID WHERE c.CompanyID > 0" & fcnMasCompanyFilter(sDisconColumn, bShowDiscon) & _
                             " ORDER BY c.CompanyID", "@FieldID", iFieldID, "@CountryID", iCountryID, "@OrganizationID", iOrganizationID, "@Name", fcnText(sCompanyNameBranch))
    End Function

    ''' <summary>The e-mail addresses of the organization's banks (table dtBankEmail: CompanyID, Name, Email).</summary>
    Public Function 選銀行電郵(ByVal iFieldID As Short, ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sCompanyNameBranch As String, _
                               ByVal bShowDiscon As Boolean, ByVal ePopMessage As ePOP) As DataSet
        ' The organization condition sits in the join, so only banks of that organization are
        ' listed.
        Return fcnMasCompanyEmail(ePopMessage, "選銀行電郵", "dtBankEmail", "Bank x INNER JOIN Company c ON x.CompanyID = c.CompanyID AND x.OrganizationID = @OrganizationID", _
                                  "x.DisconBank", iFieldID, iCountryID, iOrganizationID, sCompanyNameBranch, bShowDiscon)
    End Function

    Public Function 選供應商電郵(ByVal iFieldID As Short, ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sCompanyNameBranch As String, _
                                 ByVal bShowDiscon As Boolean, ByVal ePopMessage As ePOP) As DataSet
        ' As for banks, but over the organization's suppliers and their flag.
        Return fcnMasCompanyEmail(ePopMessage, "選供應商電郵", "dtSupplierEmail", "Supplier x INNER JOIN Company c ON x.CompanyID = c.CompanyID AND x.OrganizationID = @OrganizationID", _
                                  "x.DisconSupplier", iFieldID, iCountryID, iOrganizationID, sCompanyNameBranch, bShowDiscon)
    End Function

    Public Function 選客戶電郵(ByVal iFieldID As Short, ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sCompanyNameBranch As String, _
                               ByVal bShowDiscon As Boolean, ByVal ePopMessage As ePOP) As DataSet
        ' As for banks, but over the organization's customers and their flag.
        Return fcnMasCompanyEmail(ePopMessage, "選客戶電郵", "dtCustomerEmail", "Customer x INNER JOIN Company c ON x.CompanyID = c.CompanyID AND x.OrganizationID = @OrganizationID", _
                                  "x.DisconCustomer", iFieldID, iCountryID, iOrganizationID, sCompanyNameBranch, bShowDiscon)
    End Function

    ''' <summary>
    ''' The companies' e-mail addresses (table dtCompanyEmail): all companies for organization -1,
    ''' otherwise those that are a bank, supplier, customer or the organization itself there, and
    ''' those of no organization.
    ''' </summary>
    Public Function 選公司電郵(ByVal iFieldID As Short, ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sCompanyNameBranch As String, _
                               ByVal bShowDiscon As Boolean, ByVal ePopMessage As ePOP) As DataSet
        ' -1 means every company, read straight from Company.
        Dim sFrom As String = "Company c"
        If iOrganizationID <> -1 Then
            ' Otherwise, companies tied to this organization as bank, supplier, customer or the
            ' organization itself, plus companies tied to no organization in any of those roles.
            ' The subquery is aliased c so the shared filter applies unchanged.
            sFrom = "(SELECT * FROM Company WHERE CompanyID IN (SELECT CompanyID FROM Bank WHERE OrganizationID = @OrganizationID) " & _
                    "OR CompanyID IN (SELECT CompanyID FROM Supplier WHERE OrganizationID = @OrganizationID) " & _
                    "OR CompanyID IN (SELECT CompanyID FROM Customer WHERE OrganizationID = @OrganizationID) " & _
                    "OR CompanyID IN (SELECT CompanyID FROM Organization WHERE OrganizationID = @OrganizationID) " & _
                    "OR (CompanyID NOT IN (SELECT CompanyID FROM Bank) AND CompanyID NOT IN (SELECT CompanyID FROM Supplier) " & _
                    "AND CompanyID NOT IN (SELECT CompanyID FROM Customer) AND CompanyID NOT IN (SELECT CompanyID FROM Organization))) c"
        End If
        ' The company's own discontinued flag is used, not a role's flag.
        Return fcnMasCompanyEmail(ePopMessage, "選公司電郵", "dtCompanyEmail", sFrom, "c.DisconCompany", iFieldID, iCountryID, iOrganizationID, sCompanyNameBranch, bShowDiscon)
    End Function

    ''' <summary>The e-mail addresses of the persons in charge at the company (table dtInchargeEmail).</summary>
    Public Function 選負責人電郵(ByVal iCompanyID As Integer, ByVal bShowDiscon As Boolean, ByVal ePopMessage As ePOP) As DataSet
        Dim sDiscon As String = ""
        ' Both the link and the person must be active unless discontinued ones are asked for.
        If Not bShowDiscon Then sDiscon = " AND i.DisconIncharge = 0 AND p.DisconPerson = 0"
        ' Unlike the company lists, rows with an empty e-mail are left out here.
        Return fcnMasDataSet(ePopMessage, "選負責人電郵", "dtInchargeEmail", "SELECT DISTINCT p.PersonID, p.FullName AS Name, m.Email FROM Incharge i " & _
                             "INNER JOIN Person p ON i.PersonID = p.PersonID INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID " & _
                             "WHERE i.CompanyID = @ID AND m.Email <> ''" & sDiscon & " ORDER BY p.PersonID", "@ID", iCompanyID)
    End Function

    ''' <summary>The e-mail addresses of the organization's employees (table dtEmployeeEmail).</summary>
    Public Function 選員工電郵(ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sFullName As String, ByVal bShowDiscon As Boolean, _
                               ByVal ePopMessage As ePOP) As DataSet
        Dim sDiscon As String = ""
        ' Only the employee's flag is checked, not the person's.
        If Not bShowDiscon Then sDiscon = " AND e.DisconEmployee = 0"
        ' The country and name filters follow the same rules as the company lists: 0 means all,
        ' and a blank name matches all.
        Return fcnMasDataSet(ePopMessage, "選員工電郵", "dtEmployeeEmail", "SELECT DISTINCT p.PersonID, p.FullName AS Name, m.Email FROM Employee e " & _
                             "INNER JOIN Person p ON e.PersonID = p.PersonID INNER JOIN Communication m ON p.CommunicationID = m.CommunicationID " & _
                             "WHERE e.OrganizationID = @OrganizationID AND (@CountryID = 0 OR m.CountryID = @CountryID) AND p.FullName LIKE '%' + @Name + '%'" & _
                             sDiscon & " ORDER BY p.PersonID", "@OrganizationID", iOrganizationID, "@CountryID", iCountryID, "@Name", fcnText(sFullName))
    End Function

    ''' <summary>
    ''' The e-mail addresses of persons (table dtPersonEmail) linked to the organization or to none,
    ''' narrowed by the company group term the form builds (e.g. " AND SupplierID >0 ").
    ''' </summary>
    Public Function 選人物電郵(ByVal iCountryID As Short, ByVal iOrganizationID As Short, ByVal sFullName As String, ByVal bShowDiscon As Boolean, _
                               ByVal sCompanyGroupFilter As String, ByVal ePopMessage As ePOP) As DataSet
        Dim sDiscon As String = ""
        ' DisconPerson is checked on the view's own column.
        If Not bShowDiscon Then sDiscon = " AND DisconPerson = 0"
        ' -1 means every person. Otherwise persons tied to the organization in any role, or to
        ' none, are kept. sCompanyGroupFilter is appended as-is after the other terms and before
        ' ORDER BY, so it must start with AND.
        Return fcnMasDataSet(ePopMessage, "選人物電郵", "dtPersonEmail", "SELECT DISTINCT PersonID, FullName AS Name, Email FROM vPerson_Communication " & _
                             "WHERE (@OrganizationID = -1 OR BankOrgID = @OrganizationID OR SupplierOrgID = @OrganizationID OR CustomerOrgID = @OrganizationID OR EmployeeOrgID = @OrganizationID " & _
                             "OR (BankOrgID IS NULL AND SupplierOrgID IS NULL AND CustomerOrgID IS NULL AND EmployeeOrgID IS NULL)) " & _
                             "AND (@CountryID = 0 OR CountryID = @CountryID) AND FullName LIKE '%' + @Name + '%'" & sDiscon & sCompanyGroupFilter & " ORDER BY PersonID", _
                             "@OrganizationID", iOrganizationID, "@CountryID", iCountryID, "@Name", fcnText(sFullName))
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Price settings still in force (option editor)
    '-----------------------------------------------------------------------------------------------------
#Region "Price settings in force"

    ''' <summary>True while a current price of the organization carries a product fee.</summary>
    Public Function 查費用仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' Only current prices (OldPrice 0) with a nonzero product fee count.
        Return fcnCheck("查費用仍活躍", "SELECT COUNT(*) FROM UnitPrice WHERE OrganizationID = @ID AND OldPrice = 0 AND ProductFee <> 0", "@ID", iOrganizationID)
    End Function

    Public Function 查收費仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' The same check on ProductCharge instead of the fee.
        Return fcnCheck("查收費仍活躍", "SELECT COUNT(*) FROM UnitPrice WHERE OrganizationID = @ID AND OldPrice = 0 AND ProductCharge <> 0", "@ID", iOrganizationID)
    End Function

    ''' <summary>True while an offer of the organization in force carries tax.</summary>
    Public Function 查稅收仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' Only offers not expired with a nonzero OfferTax count.
        Return fcnCheck("查稅收仍活躍", "SELECT COUNT(*) FROM Offer WHERE OrganizationID = @ID AND OfferExpired = 0 AND OfferTax <> 0", "@ID", iOrganizationID)
    End Function

    Public Function 查公税仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' The same check on OfferGST.
        Return fcnCheck("查公税仍活躍", "SELECT COUNT(*) FROM Offer WHERE OrganizationID = @ID AND OfferExpired = 0 AND OfferGST <> 0", "@ID", iOrganizationID)
    End Function

    ''' <summary>True while a customer order of the organization not cleared carries a discount.</summary>
    Public Function 查折扣仍活躍(ByVal iOrganizationID As Short) As Boolean
        ' Only customer order instructions not cleared with a nonzero discount count.
        Return fcnCheck("查折扣仍活躍", "SELECT COUNT(*) FROM CustomerOrderInstruction WHERE OrganizationID = @ID AND OrderInstClear = 0 AND OrderDiscount <> 0", _
                           "@ID", iOrganizationID)
    End Function

#End Region

End Class
