' Tests of EagleClass's master-data members (EagleClass.MasterData.vb) on the SQL Server stand-in, each on a
' fresh Eagle1 database.
Imports System.Data.SqlClient

''' <summary>
''' Each Fact builds its own database through NewEagle, so no test depends on rows another test left
''' behind. xUnit makes a new instance of the class for every test, so sDatabase always names the
''' running test's database.
''' </summary>
Public Class MasterDataTests

    ''' <summary>
    ''' This organization ID is passed to every organization-scoped call, so lookups such as 取公司供應商證
    ''' find the rows the same test wrote.
    ''' </summary>
    Private Const ORG As Short = 1
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    ''' <summary>
    ''' This holds the database NewEagle created. Scalar and the grid in the last test connect to
    ''' it, so it stays empty until NewEagle runs.
    ''' </summary>
    Private sDatabase As String

    ''' <summary>An EagleClass on a fresh database, signed in as sa.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        ' Each call makes a new database and overwrites sDatabase. A test therefore calls NewEagle
        ' once, before Scalar or any grid.
        Dim clsEagle As New EagleClassLibrary.EagleClass
        sDatabase = StandIn.NewDatabase("masterdata")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ''' <summary>
    ''' Queries the test's database directly as sa, outside EagleClass, to check or add rows.
    ''' ExecuteScalar gives the first column of the first row, or Nothing when there is no row. The
    ''' Using block closes the connection even though Return leaves inside it.
    ''' </summary>
    Private Function Scalar(ByVal sSQL As String) As Object
        Using cn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            cn.Open()
            Return New SqlCommand(sSQL, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>An address in a new city, state and country, as the editors save one; returns its ID.</summary>
    Private Shared Function NewCommunication(ByVal clsEagle As EagleClassLibrary.EagleClass, ByVal sEmail As String) As Integer
        ' Order matters: country, state and city are added first so that piCountryID, piStateID
        ' and piCityID hold their IDs when 增通訊 reads them. The final 2 becomes the country's
        ' address format, which the company test checks. A repeated city name still leaves
        ' piCityID on the existing row, so a second call in one database reuses the same city.
        With clsEagle
            .增國家名稱("Malaysia", NONE)
            .增州名稱("Selangor", NONE)
            .增城市名稱("Shah Alam", NONE)
            .增通訊("1 Jalan Satu", "40000", .piCityID, .piStateID, .piCountryID, "", "03-1234", "", "", sEmail, "1 Jalan Satu, 40000 Shah Alam", 2, NONE)
            Return .piCommunicationID
        End With
    End Function

    <Fact>
    Public Sub Company_IsAddedCorrectedAndDeleted_ButNotWhileASupplierUsesIt()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            Dim iCommunicationID As Integer = NewCommunication(clsEagle, "sales@acme.test")
            ' 增領域名稱 sets piFieldID, which 增公司 reads on the next line inside the same With block.
            .增領域名稱("Trading", NONE)
            ' Code, name and branch; 取公司證 later searches on the name and branch.
            .增公司(iCommunicationID, .piFieldID, "AC", "Acme", "KL", "R-1", "first", False, NONE)
            Assert.True(.pbSuccess)
            Dim iCompanyID As Integer = .piCompanyID
            Assert.Equal(iCompanyID, .取公司證("Acme", "KL"))

            ' The supplier editor corrects the company but leaves its discontinued flag alone.
            .改公司(iCompanyID, iCommunicationID, .piFieldID, "AC2", "Acme Bhd", "KL", "R-1", "second", True, False, NONE)
            .讀公司(iCompanyID)
            Assert.True(.pbDataRead)
            Assert.Equal("Acme Bhd", .psCompanyName)
            Assert.Equal("AC2", .psCompanyCode)
            Assert.False(.pbDisconCompany)
            ' Reads the address through the piCommunicationID the instance now holds. The e-mail
            ' written with the address must survive the company's correction.
            .讀通訊(.piCommunicationID)
            Assert.Equal("sales@acme.test", .psEmail)
            ' The city remembers its state and country, the country the address format.
            Assert.Equal(.piStateID, .取城市之州證(.piCityID))
            Assert.Equal(.piCountryID, .取州之國家證(.piStateID))
            Assert.Equal(CByte(2), .取國家之地址格式(.piCountryID))

            ' A supplier for the company in ORG. While this row exists, 查公司已使用 reports the company
            ' as used and 刪公司 is refused.
            .增供應商(iCompanyID, 0, ORG, 0, "", False, NONE)
            Dim iSupplierID As Integer = .piSupplierID
            Assert.Equal(iSupplierID, .取公司供應商證(iCompanyID, ORG))
            Assert.True(.查公司已使用(iCompanyID))
            .刪公司(iCompanyID, NONE)
            Assert.False(.pbSuccess)
            ' The name lookup still finds the corrected company under the same ID, so the refused
            ' delete changed nothing.
            Assert.Equal(iCompanyID, .取公司證("Acme Bhd", "KL"))

            ' 刪供應商 takes the company ID as well as the supplier's. Once it runs, the company is
            ' unused again.
            .刪供應商(iSupplierID, iCompanyID, NONE)
            Assert.False(.查公司已使用(iCompanyID))
            .刪公司(iCompanyID, NONE)
            Assert.True(.pbSuccess)
            ' Reading a deleted ID leaves pbDataRead False rather than throwing; that flag is how
            ' a caller detects the missing row.
            .讀公司(iCompanyID)
            Assert.False(.pbDataRead)
            ' Its address is now unused and is what 除沒用通訊 clears.
            Assert.Equal(iCommunicationID, CInt(.選沒用通訊.Tables("dtUnuseCommunication").Rows(0)("CommunicationID")))
        End With
    End Sub

    <Fact>
    Public Sub LookupName_IsAddedOnce_AndBlankMeansNone()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增城市名稱("Ipoh", NONE)
            Assert.True(.pbSuccess)
            Dim iCityID As Short = .piCityID
            ' A repeat of the same name is refused with pbSuccess False, yet piCityID still comes
            ' back as the existing row's ID. Callers get a usable ID either way.
            .增城市名稱("Ipoh", NONE)
            Assert.False(.pbSuccess)
            Assert.Equal(iCityID, .piCityID)
            ' A blank name adds nothing and sets piCityID to 0.
            .增城市名稱("", NONE)
            Assert.Equal(0S, .piCityID)
            ' The program's own reports are of report type 1, which is therefore kept.
            Assert.True(.查報告類別已使用(1))
            ' Deleting a report type that 查報告類別已使用 reports as used is refused with pbSuccess
            ' False.
            .刪報告類別(1, NONE)
            Assert.False(.pbSuccess)
        End With
    End Sub

    <Fact>
    Public Sub Employee_IsAdded_AndLeavingEndsThePosition()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' The address helper runs first as an argument, so its IDs are already on the instance
            ' when 增人物 adds Ann Lee with identity A-1.
            .增人物(NewCommunication(clsEagle, "ann@acme.test"), 0, 2, "Ann Lee", "Ann", "Lee", "A-1", "", False, NONE)
            Dim iPersonID As Integer = .piPersonID
            .增員工(iPersonID, ORG, "E0001", #1/2/1990#, #3/1/2020#, #3/1/2020#, "Bob 012", "Bob", "", False, Nothing, Nothing, NONE)
            Assert.True(.pbSuccess)
            Dim iEmployeeID As Integer = .piEmployeeID
            ' The same number again is refused with pbExist, so the editor tries the next one.
            .增員工(iPersonID, ORG, "E0001", #1/2/1990#, #3/1/2020#, #3/1/2020#, "", "", "", False, Nothing, Nothing, NONE)
            Assert.True(.pbExist)
            Assert.False(.pbSuccess)
            ' The two lookups are inverses: organization plus person gives the employee, and the
            ' employee gives the person.
            Assert.Equal(iEmployeeID, .取人物員工證(ORG, iPersonID))
            Assert.Equal(iPersonID, .取員工人物證(iEmployeeID))

            ' Writes a position straight to JobPosition with OldPosition 0 and no PositionWETill.
            ' That row is enough for 查員工仍活躍 to report the employee as active.
            Scalar("INSERT INTO JobPosition (EmployeeID, DepartmentID, TitleID, PositionWEFrom, OldPosition) VALUES (" & iEmployeeID & ", 1, 1, '3/1/2020', 0)")
            Assert.True(.查員工仍活躍(iEmployeeID))
            ' Setting the end date makes 查員工仍活躍 False and stores the same date in PositionWETill.
            .改變員工職位_失效日(iEmployeeID, #6/30/2024#, NONE)
            Assert.False(.查員工仍活躍(iEmployeeID))
            Assert.Equal(#6/30/2024#, CDate(Scalar("SELECT PositionWETill FROM JobPosition WHERE EmployeeID = " & iEmployeeID)))

            ' Reading the employee also brings back the person's full name, along with the
            ' employee's own fields.
            .讀員工(iEmployeeID)
            Assert.Equal("Ann Lee", .psFullName)
            Assert.Equal("E0001", .psEmployeeNo)
            Assert.Equal(#1/2/1990#, .pyDateBirth)
        End With
    End Sub

    <Fact>
    Public Sub Material_InProductBillOfMaterial_GivesTheProductCost()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增單位("kg", "Kilogram", NONE)
            ' Each 增項目_基本 replaces piItemID. The material must therefore be added before the
            ' second item, and its ID is kept in iMaterialID.
            .增項目_基本(.piUnitID, "", "Flour", "F1", False, NONE)
            .增材料(.piItemID, ORG, 0, "", False, NONE)
            Dim iMaterialID As Integer = .piMaterialID
            .增項目_基本(.piUnitID, "", "Bread", "B1", False, NONE)
            .增產品(.piItemID, ORG, 0, "", False, NONE)
            Dim iProductID As Integer = .piProductID
            ' Finds the product the long way: the item by name and number, then the product by
            ' item and organization.
            Assert.Equal(iProductID, .取項目產品證(.取項目證("Bread", "B1"), ORG))

            ' Two units of the material per product; this factor multiplies the material's cost
            ' below.
            .增產品成分(iProductID, iMaterialID, 2D, NONE)
            Assert.True(.查材料在產品成分(iMaterialID))
            ' A standard cost of 10 for the material makes one product cost 2 x 10.
            .增材料成本(0, iMaterialID, 1, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #1/1/2020#, #12/31/2078#, "", NONE)
            Assert.Equal(20D, .算今日產品成本(iProductID, 0, ORG))

            ' The material in use by the bill of material is not deleted until it is taken out.
            .刪材料(iMaterialID, NONE)
            Assert.False(.pbSuccess)
            ' 刪去材料成分 takes the material out of the bill of material. With no component left,
            ' today's product cost falls to 0.
            .刪去材料成分(iMaterialID, NONE)
            Assert.False(.查材料在產品成分(iMaterialID))
            Assert.Equal(0D, .算今日產品成本(iProductID, 0, ORG))
        End With
    End Sub

    <Fact>
    Public Sub ExchangeRate_InForceOnADate_FollowsChangeAndDelete()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' A new currency with a first rate of 4. As the only rate, it makes 查唯一兌換 True.
            .新貨幣兌換(0, "US$", "US Dollar", "cent", 4D, #1/1/2024#, NONE)
            Dim iCurrencyID As Short = .piCurrencyID
            Assert.True(.查唯一兌換(iCurrencyID))
            ' A second rate of 4.5 in force from a later date. The old rate stays on record, so
            ' the currency no longer has a single rate.
            .換兌換(iCurrencyID, 4.5D, #3/1/2024#, NONE)
            Assert.True(.pbSuccess)
            Assert.False(.查唯一兌換(iCurrencyID))
            ' The date picks the rate. The day before the new rate's date still gives 4, and from
            ' its own date on the new rate gives 4.5.
            Assert.Equal(4D, .算日期之貨幣兌換率(iCurrencyID, 0, #2/29/2024#))
            Assert.Equal(4.5D, .算日期之貨幣兌換率(iCurrencyID, 0, #3/1/2024#))
            ' Returns the date from which the now-old rate of 4 ran.
            Assert.Equal(#1/1/2024#, .取最後舊兌換率生效日(iCurrencyID))

            ' Deleting the new rate puts the old one back in force.
            Dim iRateID As Integer = CInt(Scalar("SELECT MAX(RateID) FROM Forex"))
            .刪兌換(iRateID, iCurrencyID, NONE)
            Assert.True(.查唯一兌換(iCurrencyID))
            Assert.Equal(4D, .算日期之貨幣兌換率(iCurrencyID, 0, #3/1/2024#))
        End With
    End Sub

    <Fact>
    Public Sub PersonGrid_FoundByPerson_ShowsThePersonWrittenThroughEagleClass()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iPersonID As Integer
        With clsEagle
            ' Adds two persons to one database; the second address call reuses the same city.
            .增人物(NewCommunication(clsEagle, "ann@acme.test"), 0, 2, "Ann Lee", "Ann", "Lee", "A-1", "", False, NONE)
            iPersonID = .piPersonID
            .增人物(NewCommunication(clsEagle, "bob@acme.test"), 0, 1, "Bob Tan", "Bob", "Tan", "", "", False, NONE)
        End With
        ' The grid receives the same server, database and sa sign-in as EagleClass, then queries
        ' on its own.
        Using grdPerson As New EagleControlLibrary.PersonGrid
            grdPerson.ServerName = StandIn.ServerName
            grdPerson.Database = sDatabase
            grdPerson.UserID = "sa"
            grdPerson.Password = StandIn.SaPassword
            ' Both filters apply together, Ann's person ID within ORG, so Bob Tan's row is left
            ' out and RowCount is 1.
            grdPerson.FindByPersonID = iPersonID
            grdPerson.FindByMasterORGANIZATION_IDs = ORG
            grdPerson.LoadPerson()
            Assert.Equal(1, grdPerson.RowCount)
            Dim rw As DataRow = grdPerson.DataSet.Tables("dtPerson_Communication").Rows(0)
            ' FullNameIdentity joins the full name and the identity in brackets. CityName and
            ' Email come from the address the helper wrote.
            Assert.Equal("Ann Lee (A-1)", CStr(rw("FullNameIdentity")))
            Assert.Equal("Shah Alam", CStr(rw("CityName")))
            Assert.Equal("ann@acme.test", CStr(rw("Email")))
        End Using
    End Sub

End Class
