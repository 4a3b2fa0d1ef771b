' Tests of the EagleClass members added for the newly written forms (persons in charge, positions, person and
' item deletion, material and product settings, product store corrections, numbering formats) on the SQL
' Server stand-in, each on a fresh Eagle1 database.
Imports System.Data.SqlClient

''' <summary>
''' Each Fact starts from NewEagle's new database. sDatabase, Scalar and the grids all point at it,
''' and because xUnit makes a new instance per test, the field never carries over between tests.
''' </summary>
Public Class MemberFillTests

    Private Const ORG As Short = 1
    ''' <summary>
    ''' The employee ID used for positions and stock movements. No test here adds it first.
    ''' </summary>
    Private Const EMPLOYEE As Integer = 1
    Private Const NONE As EagleClassLibrary.EagleClass.ePOP = EagleClassLibrary.EagleClass.ePOP.NONE

    Private sDatabase As String

    ''' <summary>An EagleClass on a fresh database, signed in as sa.</summary>
    Private Function NewEagle() As EagleClassLibrary.EagleClass
        Dim clsEagle As New EagleClassLibrary.EagleClass
        ' Each call creates a database and overwrites sDatabase, so it runs once per test, before
        ' Scalar or a grid.
        sDatabase = StandIn.NewDatabase("memberfill")
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    ''' <summary>
    ''' A direct sa query on the test's database, used to find the newest IDs and to count rows.
    ''' ExecuteScalar yields the first column of the first row.
    ''' </summary>
    Private Function Scalar(ByVal sSQL As String) As Object
        Using cn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            cn.Open()
            Return New SqlCommand(sSQL, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub Incharge_IsAddedReadBackAndCorrected()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' A person with no address and no other links. 增人物 sets piPersonID, which the next
            ' call reads.
            .增人物(0, 0, 0, "Ann Lee", "Ann", "Lee", "", "", False, NONE)
            ' The second argument is the company: the grid test finds such a row by company 7.
            ' Department 3 and title 4 follow, and 讀負責人 returns them as piDepartmentID and
            ' piTitleID.
            .增負責人(.piPersonID, 7, 3, 4, "buyer", False, NONE)
            Assert.True(.pbSuccess)
            Dim iInchargeID As Integer = .piInchargeID
            Assert.True(iInchargeID > 0)
            .讀負責人(iInchargeID)
            Assert.True(.pbDataRead)
            Assert.Equal(3S, .piDepartmentID)
            Assert.Equal(4S, .piTitleID)
            Assert.Equal("buyer", .ptInchargeNote)
            Assert.False(.pbDisconIncharge)

            ' The correction rewrites department, title and note and sets the discontinued flag;
            ' all of these show after the next read.
            .改負責人(iInchargeID, .piPersonID, 7, 5, 6, "left", True, NONE)
            .讀負責人(iInchargeID)
            Assert.Equal(5S, .piDepartmentID)
            Assert.Equal("left", .ptInchargeNote)
            Assert.True(.pbDisconIncharge)
        End With
    End Sub

    <Fact>
    Public Sub InchargeGrid_ListsThePersonsInChargeOfOneCompany_AndHandsOverTheRow()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        Dim iInchargeID, iPersonID As Integer
        With clsEagle
            ' One address shared by both persons, with city, state and country IDs of 0.
            .增通訊("1 Jalan Satu", "", 0, 0, 0, "", "03-1234", "", "", "", "", 0, NONE)
            .增人物(.piCommunicationID, 0, 0, "Cid Ong", "", "", "", "", False, NONE)
            ' Cid Ong is in charge for company 8 and Ann Lee for company 7, so filtering by 7 must
            ' yield only Ann's row.
            .增負責人(.piPersonID, 8, 0, 0, "", False, NONE)
            .增人物(.piCommunicationID, 0, 0, "Ann Lee", "", "", "", "", False, NONE)
            iPersonID = .piPersonID
            .增負責人(iPersonID, 7, 0, 0, "", False, NONE)
            iInchargeID = .piInchargeID
        End With
        ' As frmIncharge sets it up: one company's persons in charge, -1 (no company yet) none.
        Using grd As New EagleControlLibrary.InchargeGrid
            ' A grid made outside a form has no parent to supply a BindingContext, so one is set
            ' before loading.
            grd.BindingContext = New BindingContext
            grd.ServerName = StandIn.ServerName
            grd.Database = sDatabase
            grd.UserID = "sa"
            grd.Password = StandIn.SaPassword
            grd.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
            grd.FindByMasterORGANIZATION_IDs = -2
            grd.FindByCompanyID = 7
            grd.LoadIncharge()
            Assert.Equal(1, grd.RowCount)
            ' TransferToVariable copies the current row into the grid's own pi properties; that is
            ' how the chosen person in charge and person are handed over.
            grd.TransferToVariable()
            Assert.Equal(iInchargeID, grd.piInchargeID)
            Assert.Equal(iPersonID, grd.piPersonID)

            grd.FindByCompanyID = -1
            grd.LoadIncharge()
            Assert.Equal(0, grd.RowCount)
            ' With no rows, the transfer leaves piInchargeID at 0 rather than the ID from the
            ' earlier load.
            grd.TransferToVariable()
            Assert.Equal(0, grd.piInchargeID)
        End Using
    End Sub

    <Fact>
    Public Sub Person_IsRefusedDeletionWhileInCharge_AndDeletingTheInchargeLeavesThePerson()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增人物(0, 0, 0, "Bob Tan", "", "", "", "", False, NONE)
            Dim iPersonID As Integer = .piPersonID
            .增負責人(iPersonID, 7, 0, 0, "", False, NONE)
            ' The in-charge row is what makes the person used, so 刪人物 refuses with pbSuccess
            ' False.
            Assert.True(.查人物已使用(iPersonID))
            .刪人物(iPersonID, NONE)
            Assert.False(.pbSuccess)

            ' piInchargeID still holds the row 增負責人 made. Deleting that row succeeds and leaves
            ' the person in place.
            .刪負責人(.piInchargeID, NONE)
            Assert.True(.pbSuccess)
            .讀人物(iPersonID)
            Assert.True(.pbDataRead)
            Assert.False(.查人物已使用(iPersonID))
            ' Once unused, the person is deleted, and a later read gives pbDataRead False.
            .刪人物(iPersonID, NONE)
            Assert.True(.pbSuccess)
            .讀人物(iPersonID)
            Assert.False(.pbDataRead)
        End With
    End Sub

    <Fact>
    Public Sub Position_AddedEndsTheCurrentOne_AndDeletedMakesItCurrentAgain()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' The third argument is the title, read back as piTitleID below. The date is the start
            ' of the position.
            .增職位(EMPLOYEE, 1, 1, #1/1/2020#, "clerk", NONE)
            ' The newest JobPosition row is taken as the position just added.
            Dim iFirstID As Integer = CInt(Scalar("SELECT MAX(PositionID) FROM JobPosition"))
            ' A later position for the same employee closes the first one: its OldPosition becomes
            ' True and its PositionWETill is set to the new start.
            .增職位(EMPLOYEE, 1, 2, #6/1/2022#, "head", NONE)
            Assert.True(.pbSuccess)
            Dim iSecondID As Integer = CInt(Scalar("SELECT MAX(PositionID) FROM JobPosition"))

            .讀職位(iFirstID)
            Assert.True(.pbOldPosition)
            Assert.Equal(#6/1/2022#, .pyPositionWETill)
            .讀職位(iSecondID)
            Assert.False(.pbOldPosition)
            Assert.Equal(2S, .piTitleID)
            Assert.Equal(#6/1/2022#, .pyPositionWEFrom)
            Assert.Equal("head", .ptPositionNote)

            ' A corrected start moves the end of the position before it.
            .改職位(iSecondID, 1, 3, #7/1/2022#, "chief", NONE)
            .讀職位(iFirstID)
            Assert.Equal(#7/1/2022#, .pyPositionWETill)

            ' The grid hands over the employee's current position.
            Using grd As New EagleControlLibrary.PositionGrid
                grd.BindingContext = New BindingContext
                grd.ServerName = StandIn.ServerName
                grd.Database = sDatabase
                grd.UserID = "sa"
                grd.Password = StandIn.SaPassword
                grd.ShowColumn = EagleControlLibrary.PositionGrid.eGridStyle.Position
                grd.FindByEMPLOYEE_ID = EMPLOYEE
                ' Lists only current positions, so of the employee's two rows just the second
                ' appears.
                grd.FindByOldPosition = EagleControlLibrary.PositionGrid.eBoolean.No
                grd.LoadPosition()
                Assert.Equal(1, grd.RowCount)
                grd.TransferToVariable()
                Assert.Equal(iSecondID, grd.piPositionID)
            End Using

            ' Deleting the current position reopens the one before it. OldPosition goes back to
            ' False and the employee is active again.
            .刪職位(iSecondID, NONE)
            Assert.True(.pbSuccess)
            .讀職位(iFirstID)
            Assert.False(.pbOldPosition)
            Assert.True(.查員工仍活躍(EMPLOYEE))
        End With
    End Sub

    <Fact>
    Public Sub Item_IsAddedAndRefusedDeletionWhileAMaterial()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' After the first argument come category 2, the item code, name and number, then the
            ' intangible flag, as the reads below show.
            .增項目(1, 2, "IC-1", "Bolt", "M8", False, NONE)
            Assert.True(.pbSuccess)
            Dim iItemID As Integer = .piItemID
            .讀項目(iItemID)
            Assert.Equal(2S, .piCategoryID)
            Assert.Equal("IC-1", .psItemCode)
            Assert.Equal("Bolt", .psItemName)
            Assert.Equal("M8", .psItemNo)
            ' Changes category, code and number, and sets the intangible flag to True.
            .改項目(iItemID, 1, 3, "IC-2", "Bolt", "M10", True, NONE)
            .讀項目(iItemID)
            Assert.Equal(3S, .piCategoryID)
            Assert.Equal("M10", .psItemNo)
            Assert.True(.pbIntangibleItem)

            ' A material on the item with level 5. While it exists, the item counts as used.
            .增材料(iItemID, ORG, 5D, "", False, NONE)
            Dim iMaterialID As Integer = .piMaterialID
            ' 改材料 repeats item and organization and replaces the level, note and discontinued
            ' flag.
            .改材料(iMaterialID, iItemID, ORG, 8D, "reorder", True, NONE)
            .讀材料(iMaterialID)
            Assert.Equal(8D, .pdMaterialLevel)
            Assert.Equal("reorder", .ptMaterialNote)
            Assert.True(.pbDisconMaterial)

            Assert.True(.查項目已使用(iItemID))
            .刪項目(iItemID, NONE)
            Assert.False(.pbSuccess)
            ' Removing the material frees the item, so the second delete goes through.
            .刪材料(iMaterialID, NONE)
            Assert.False(.查項目已使用(iItemID))
            .刪項目(iItemID, NONE)
            Assert.True(.pbSuccess)
            .讀項目(iItemID)
            Assert.False(.pbDataRead)
        End With
    End Sub

    <Fact>
    Public Sub Product_SettingsAreCorrected()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            .增項目(1, 0, "", "Box", "", False, NONE)
            .增產品(.piItemID, ORG, 2D, "", False, NONE)
            ' The current piProductID and piItemID are passed back in. Level 2 becomes 12, with a
            ' note and the discontinued flag.
            .改產品(.piProductID, .piItemID, ORG, 12D, "stock", True, NONE)
            Assert.True(.pbSuccess)
            .讀產品(.piProductID)
            Assert.Equal(12D, .pdProductLevel)
            Assert.Equal("stock", .ptProductNote)
            Assert.True(.pbDisconProduct)
        End With
    End Sub

    <Fact>
    Public Sub ProductStock_CorrectedCarriesTheBalance_AndDeletedLeavesThePreviousAsLatest()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Product 1 in ORG: 10 in, then 4 out on a later date, leaving 6.
            .增產品貨倉(1, EMPLOYEE, ORG, #3/1/2024#, 10D, 0D, "IN-1", "", True, NONE)
            .增產品貨倉(1, EMPLOYEE, ORG, #3/5/2024#, 0D, 4D, "OUT-1", "", True, NONE)
            ' The newest ProductStore row, which is the outgoing movement.
            Dim iLatestID As Integer = CInt(Scalar("SELECT MAX(ProductStoreID) FROM ProductStore"))
            ' The previous stock date is that of the movement before the latest, here the first
            ' one.
            Assert.Equal(#3/1/2024#, .取產品貨倉_上最後存貨日(1, ORG))

            ' Correcting the outgoing quantity from 4 to 6 recounts from the movement before it,
            ' so 10 - 6 = 4. The last stock date moves to the corrected date.
            .改產品貨倉(iLatestID, 1, EMPLOYEE, ORG, #3/6/2024#, 0D, 6D, "OUT-2", "fixed", NONE)
            Assert.True(.pbSuccess)
            Assert.Equal(4D, CDec(Scalar("SELECT ProductBalance FROM ProductStore WHERE ProductStoreID = " & iLatestID)))
            Assert.Equal(#3/6/2024#, .取產品貨倉_最後存貨日(1, ORG))

            ' Deleting the latest movement makes the first one the latest. With no movement before
            ' it, the previous date comes back as the fixed default the test pins.
            .刪產品貨倉(iLatestID, 1, ORG, NONE)
            Assert.True(.pbSuccess)
            Assert.Equal(#3/1/2024#, .取產品貨倉_最後存貨日(1, ORG))
            Assert.Equal(#1/1/2000#, .取產品貨倉_上最後存貨日(1, ORG))
        End With
    End Sub

    <Fact>
    Public Sub AutoNumber_IsSavedThenReadBack_AndSavedAgainInPlace()
        Dim clsEagle As EagleClassLibrary.EagleClass = NewEagle()
        With clsEagle
            ' Saves a numbering format keyed by name and organization: the first number, a prefix
            ' length of 2 and a digit length of 4.
            .維自動號碼("Purchase No", ORG, "PO010001", 2, 4, NONE)
            Assert.True(.pbSuccess)
            .讀自動號碼("Purchase No", ORG)
            Assert.True(.pbDataRead)
            Assert.Equal("PO010001", .psFirstNo)
            Assert.Equal(2S, .piPrefixLength)
            Assert.Equal(4S, .piDigitLength)

            ' Saving the same name and organization again rewrites that row instead of adding one,
            ' so the count stays at 1.
            .維自動號碼("Purchase No", ORG, "P01001", 1, 3, NONE)
            .讀自動號碼("Purchase No", ORG)
            Assert.Equal("P01001", .psFirstNo)
            Assert.Equal(3S, .piDigitLength)
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM AutoNumber WHERE NumberName = 'Purchase No'")))
        End With
    End Sub

End Class
