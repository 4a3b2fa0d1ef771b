' Tests of the database script BusinessSuite/src/Database/Eagle1.sql on the SQL Server stand-in: it loads
' whole into a fresh database, and the grids of EagleControlLibrary find in its tables and views every
' column they show, with rows written as the program's editors write them (through EagleClass).

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports EagleClassLibrary

Public Class SchemaTests
    Implements IClassFixture(Of SchemaTests.GridRows)

    Private Const ORG As Short = 1
    Private Const THROW_EX As EagleClass.ePOP = EagleClass.ePOP.THROW_EX

    Private ReadOnly sDatabase As String

    Public Sub New(ByVal rows As GridRows)
        sDatabase = rows.Database
    End Sub

    ''' <summary>An EagleClass on the database, signed in as sa.</summary>
    Private Shared Function NewEagle(ByVal sDatabase As String) As EagleClass
        Dim clsEagle As New EagleClass
        clsEagle.ServerName = StandIn.ServerName
        clsEagle.Database = sDatabase
        clsEagle.UserID = "sa"
        clsEagle.Password = StandIn.SaPassword
        Return clsEagle
    End Function

    <Fact>
    Public Sub Script_LoadsWhole_AndGivesTheVersionTheProgramExpects()
        Dim sDatabase As String = StandIn.NewDatabase("script")
        ' mdiBusinessSuite starts only when PRODUCT_VERSION (143) equals the database's version.
        Assert.Equal(143, NewEagle(sDatabase).取資料庫版本值())

        Dim sScript As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(ThisFile()), "..", "..", "BusinessSuite", "src", "Database", "Eagle1.sql"))
        Dim mcCreate As MatchCollection = Regex.Matches(sScript, "^CREATE (TABLE|VIEW) \[(\w+)\]", RegexOptions.Multiline)
        Assert.NotEqual(0, mcCreate.Count)
        Dim lsMissing As New List(Of String)
        Using scn As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            scn.Open()
            For Each m As Match In mcCreate
                Using cmd As New SqlCommand("SELECT COUNT(*) FROM sysobjects WHERE name = @Name AND xtype = @Type", scn)
                    cmd.Parameters.AddWithValue("@Name", m.Groups(2).Value)
                    cmd.Parameters.AddWithValue("@Type", If(m.Groups(1).Value = "TABLE", "U", "V"))
                    If CInt(cmd.ExecuteScalar()) <> 1 Then lsMissing.Add(m.Groups(2).Value)
                End Using
            Next
        End Using
        Assert.Empty(lsMissing)
    End Sub

    Private Shared Function ThisFile(<Runtime.CompilerServices.CallerFilePath> Optional ByVal sFile As String = "") As String
        Return sFile
    End Function

    ''' <summary>
    ''' One fresh database with rows for the grids below, written by the EagleClass members the editors
    ''' call; the standard control texts, which no member writes, by the test's own INSERT (the help rows
    ''' come with the script).
    ''' </summary>
    Public Class GridRows
        Public ReadOnly Database As String

        Public Sub New()
            Database = StandIn.NewDatabase("schemagrids")
            With NewEagle(Database)
                .增領域("Metal", "", THROW_EX)
                .增種類("Steel", "", THROW_EX)
                .增部門("Sales", "", THROW_EX)

                ' A company that is supplier and customer of the organization; Ann Lee, an employee and a user.
                .增通訊("1 Main St", "", 0, 0, 0, "", "111", "", "", "ann@acme.test", "", 0, THROW_EX)
                .增公司(.piCommunicationID, .piFieldID, "A1", "Acme", "HK", "", "", False, THROW_EX)
                .增供應商(.piCompanyID, 0, ORG, 0, "", False, THROW_EX)
                Dim iSupplierID As Integer = .piSupplierID
                .增客戶(.piCompanyID, 0, ORG, 0, "", False, THROW_EX)
                Dim iCustomerID As Integer = .piCustomerID
                .增人物(.piCommunicationID, 0, 2, "Ann Lee", "Ann", "Lee", "A-1", "", False, THROW_EX)
                .改人物用戶名(.piPersonID, "ann", THROW_EX)
                .增員工(.piPersonID, ORG, "E001", #1/2/1980#, #3/4/2010#, #12/31/2078#, "", "", "", False, Nothing, Nothing, THROW_EX)
                Dim iEmployeeID As Integer = .piEmployeeID

                ' Bolt (M6): a material and a product of the organization.
                .增單位("pcs", "Piece", THROW_EX)
                .增項目_基本(.piUnitID, "", "Bolt", "M6", False, THROW_EX)
                .增材料(.piItemID, ORG, 0D, "", False, THROW_EX)
                Dim iMaterialID As Integer = .piMaterialID
                .增產品(.piItemID, ORG, 0D, "", False, THROW_EX)
                Dim iProductID As Integer = .piProductID

                ' Quoted, ordered, received and stocked: 30 of 100 at 10.00.
                .新材料報價(iSupplierID, 0, 0, iEmployeeID, ORG, "q0001", #3/1/2024#, 30, 0D, 0D, "", THROW_EX)
                .增材料成本(.piQuoteID, iMaterialID, iSupplierID, ORG, 0, 10D, 0D, 0D, 1D, 0D, 7, #3/1/2024#, #12/31/2078#, "", THROW_EX)
                Dim iCostID As Integer = CInt(.選材料成本_非舊成本(.piQuoteID, THROW_EX).Tables("dtUnitCost").Rows(0)("CostID"))
                .新採購訂單指示(iSupplierID, 0, 0, 0, iEmployeeID, ORG, "p0001", #3/2/2024#, 0D, 0D, "", ORG, 0, "", "", "", ORG, 0, "", "", "", "", False, THROW_EX)
                .增採購訂單(.piPurchaseInstID, iCostID, 100D, 10D, 0D, 0D, #3/15/2024#, "", THROW_EX)
                Dim iPurchaseID As Integer = CInt(.選採購訂單_沒開始接收(.piPurchaseInstID).Tables("dtPurchaseID").Rows(0)("PurchaseID"))
                .新材料接收指示(iSupplierID, iEmployeeID, ORG, "r0001", #3/10/2024#, "", False, THROW_EX)
                .增材料接收(.piReceiveInstID, iPurchaseID, 30D, "", True, THROW_EX)
                .增材料倉庫(iMaterialID, iEmployeeID, ORG, #3/10/2024#, 30D, 0D, "r0001", "", True, THROW_EX)

                ' Offered, stocked, ordered and delivered: 4 of 10 at 20.00.
                .新產品出價(iCustomerID, 0, 0, 0, iEmployeeID, ORG, "o0001", #3/1/2024#, 30, "", 0D, 0D, "", THROW_EX)
                .增產品價格(.piOfferID, iProductID, iCustomerID, ORG, 0, 20D, 0D, 0D, 1D, 0D, 7, #3/1/2024#, #12/31/2078#, "", THROW_EX)
                Dim iPriceID As Integer = CInt(.選產品價格_非舊價格(.piOfferID, THROW_EX).Tables("dtUnitPrice").Rows(0)("PriceID"))
                .增產品貨倉(iProductID, iEmployeeID, ORG, #3/5/2024#, 50D, 0D, "s0001", "", True, THROW_EX)
                .新客戶訂單指示(iCustomerID, 0, 0, 0, iEmployeeID, ORG, "c0001", #3/2/2024#, 0D, 0D, "", iCustomerID, 0, "", "", "", iCustomerID, 0, "", "", "", "", False, THROW_EX)
                .增客戶訂單(.piOrderInstID, iPriceID, 10D, 20D, 0D, 0D, #3/20/2024#, "", False, THROW_EX)
                Dim iOrderID As Integer = CInt(.選客戶訂單_沒開始交貨(.piOrderInstID).Tables("dtOrderID").Rows(0)("OrderID"))
                .新產品交貨指示(iCustomerID, 0, iEmployeeID, ORG, "d0001", #3/10/2024#, 0, "", "", "", "", THROW_EX)
                .增產品交貨(.piDeliveryInstID, iOrderID, iProductID, ORG, 4D, "", False, THROW_EX)
            End With
            Using scn As New SqlConnection(StandIn.SaConnectionString(Database))
                scn.Open()
                Using cmd As New SqlCommand("INSERT INTO Language (ControlName, ControlType, ClassName, English) VALUES (@ControlName, @ControlType, @ClassName, @English)", scn)
                    cmd.Parameters.AddWithValue("@ControlName", "btnOK")
                    cmd.Parameters.AddWithValue("@ControlType", "Button")
                    cmd.Parameters.AddWithValue("@ClassName", "frmUser")
                    cmd.Parameters.AddWithValue("@English", "OK")
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The grid loads the rows written for it, and in each of its grid styles every column style binds a
    ''' column of the loaded table.
    ''' </summary>
    <Theory>
    <InlineData("CategoryGrid")>
    <InlineData("DepartmentGrid")>
    <InlineData("FieldGrid")>
    <InlineData("LanguageGrid")>
    <InlineData("HelpTipGrid")>
    <InlineData("PersonGrid")>
    <InlineData("UserGrid")>
    <InlineData("CustomerOrderGrid")>
    <InlineData("DeliveryOrderGrid")>
    <InlineData("MaterialCostGrid")>
    <InlineData("MaterialReceiveGrid")>
    <InlineData("ProductStoreGrid")>
    <InlineData("PurchaseOrderGrid")>
    <InlineData("WarehouseGrid")>
    Public Sub Grid_LoadsItsRows_WithEveryColumnItsStylesShow(ByVal sGrid As String)
        Dim grd As Object = Activator.CreateInstance(GetType(EagleControlLibrary.CategoryGrid).Assembly.GetType("EagleControlLibrary." & sGrid, True))
        With grd
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
        End With
        ' The organization filters as the forms set them.
        If grd.GetType.GetProperty("FindByORGANIZATION_ID") IsNot Nothing Then grd.FindByORGANIZATION_ID = ORG
        If grd.GetType.GetProperty("FindByMasterORGANIZATION_IDs") IsNot Nothing Then grd.FindByMasterORGANIZATION_IDs = ORG
        Assert.Null(LoadShowingNoMessage(grd, "Load" & sGrid.Substring(0, sGrid.Length - 4)))
        Assert.True(CInt(grd.RowCount) > 0, "no rows")

        Dim ds As DataSet = grd.DataSet
        For Each eStyle As Object In [Enum].GetValues(grd.ShowColumn.GetType)
            grd.ShowColumn = eStyle
            Assert.NotEqual(0, CType(grd.TableStyles, GridTableStylesCollection).Count)
            For Each ts As DataGridTableStyle In CType(grd.TableStyles, GridTableStylesCollection)
                Dim dt As DataTable = ds.Tables(ts.MappingName)
                Assert.True(dt IsNot Nothing, eStyle.ToString & ": no table " & ts.MappingName)
                For Each cs As DataGridColumnStyle In ts.GridColumnStyles
                    Assert.True(dt.Columns.Contains(cs.MappingName), eStyle.ToString & ": no column " & cs.MappingName)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs the grid's load and returns the text of the message box it showed (its failed query), closing
    ''' the box so that it cannot block the run; Nothing when it showed none.
    ''' </summary>
    Private Shared Function LoadShowingNoMessage(ByVal grd As Object, ByVal sLoad As String) As String
        Dim sShown As String = Nothing
        Using tmrClose As New Timer With {.Interval = 200}
            AddHandler tmrClose.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
                        If frm.GetType.Name = "MessageBoxForm" Then
                            Dim fiText As Reflection.FieldInfo = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            sShown = If(fiText Is Nothing, frm.Text, CStr(fiText.GetValue(frm)))
                            frm.Close()
                        End If
                    Next
                End Sub
            tmrClose.Start()
            CallByName(grd, sLoad, CallType.Method)
        End Using
        Return sShown
    End Function

End Class
