Imports System.Data.SqlClient
Imports EagleClassLibrary

''' <summary>
''' EagleClass core members against the SQL Server stand-in, each on a fresh Eagle1 database.
''' </summary>
Public Class CoreTests

    ''' <summary>
    ''' xUnit builds a new CoreTests instance for each test, so this initializer gives every test
    ''' its own database, which both fcnEagle and fcnSql point at.
    ''' </summary>
    Private ReadOnly sDatabase As String = StandIn.NewDatabase("core")

    ''' <summary>
    ''' Each call returns a new EagleClass connected as sa, so fields a test sets (Translate,
    ''' pbDataRead and the like) never carry into another test.
    ''' </summary>
    Private Function fcnEagle() As EagleClass
        Dim clsEagle As New EagleClass
        With clsEagle
            .ServerName = StandIn.ServerName
            .Database = sDatabase
            .UserID = "sa"
            .Password = StandIn.SaPassword
        End With
        Return clsEagle
    End Function

    ''' <summary>Runs a statement on the test database as sa (what a form without an EagleClass member would write).</summary>
    Private Function fcnSql(ByVal sSQL As String) As Object
        ' Opens and disposes its own connection for each statement, apart from any EagleClass.
        ' ExecuteScalar gives the first column of the first row, or Nothing for a statement such
        ' as INSERT that returns no rows.
        Using cnConnection As New SqlConnection(StandIn.SaConnectionString(sDatabase))
            cnConnection.Open()
            Using cmCommand As New SqlCommand(sSQL, cnConnection)
                Return cmCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub Translation_OfALabel_AfterMaintain()
        Dim clsEagle As EagleClass = fcnEagle()
        ' The arguments are organization 1, the control, its standard text, the translation and
        ' the abbreviation. THROW_EX makes a failure raise rather than only set flags. Translate
        ' is loaded only after maintaining, so it holds the new row.
        clsEagle.維翻譯(1, "lblName", "Name", "Nom", "N.", EagleClass.ePOP.THROW_EX)
        clsEagle.Translate = clsEagle.選翻譯(1)

        ' 譯句子 and 譯縮寫 look up by standard text, so "Name" gives "Nom" and "N.". Text with no row,
        ' such as "Address", comes back unchanged.
        Assert.Equal("Nom", clsEagle.譯句子("Name"))
        Assert.Equal("N.", clsEagle.譯縮寫("Name"))
        Assert.Equal("Address", clsEagle.譯句子("Address"))
        ' Another organization keeps the text as it is.
        clsEagle.Translate = clsEagle.選翻譯(2)
        Assert.Equal("Name", clsEagle.譯句子("Name"))
    End Sub

    <Fact>
    Public Sub Translation_ChangedAgain_ThenDeleted_GivesTheStandardTextBack()
        Dim clsEagle As EagleClass = fcnEagle()
        clsEagle.維翻譯(1, "lblName", "Name", "Nom", "", EagleClass.ePOP.THROW_EX)
        ' frmChangeLabel passes the label as it shows now ("Nom") when it is changed again.
        clsEagle.維翻譯(1, "lblName", "Nom", "Nom complet", "", EagleClass.ePOP.THROW_EX)
        ' After the second maintain the translation is "Nom complet", while 取標準翻譯 still returns
        ' "Name". Passing the shown text "Nom" therefore did not replace the standard text.
        clsEagle.Translate = clsEagle.選翻譯(1)
        Assert.Equal("Nom complet", clsEagle.譯句子("Name"))
        Assert.Equal("Name", clsEagle.取標準翻譯(1, "lblName"))

        ' After the row is deleted, 讀翻譯 finds nothing and pbDataRead is False. A reloaded
        ' Translate then maps "Name" back to itself.
        clsEagle.刪翻譯(1, "lblName", EagleClass.ePOP.THROW_EX)
        clsEagle.讀翻譯(1, "lblName")
        Assert.False(clsEagle.pbDataRead)
        clsEagle.Translate = clsEagle.選翻譯(1)
        Assert.Equal("Name", clsEagle.譯句子("Name"))
    End Sub

    <Fact>
    Public Sub Option_ReadBack_AfterMaintain()
        Dim clsEagle As EagleClass = fcnEagle()
        ' One call passes a Boolean and the other a string. Both read back as strings, so True
        ' comes back as "True", and the currency decimals "3" come back as the Short 3.
        clsEagle.維選擇(3, "chkShipSameHQ", True, EagleClass.ePOP.THROW_EX)
        clsEagle.維選擇(3, "nudCurrencyDecimal", "3", EagleClass.ePOP.THROW_EX)

        Assert.Equal("True", clsEagle.取選擇值("chkShipSameHQ", 3))
        Assert.Equal(3S, clsEagle.取選擇值_小數點(3, EagleClass.eDecimal.CURRENCY))
        ' An organization that never set an option reads the standard value of organization 0.
        Assert.Equal("False", clsEagle.取選擇值("chkShipSameHQ", 4))
        ' Organization 4 has no rows of its own, so the expected values "False" and 2 are those of
        ' organization 0.
        Assert.Equal(2S, clsEagle.取選擇值_小數點(4, EagleClass.eDecimal.CURRENCY))
        ' A key with a default (the voucher sheet's remembered titles).
        Assert.Equal("Official Receipt", clsEagle.取選擇值(3, "3|frmVoucherSheet|txtReportTitle|", "Official Receipt"))
    End Sub

    <Fact>
    Public Sub Numbering_NextPurchaseNo_AfterTheNumberingIsSet()
        Dim clsEagle As EagleClass = fcnEagle()
        ' With no AutoNumber row the numbering counts as not set. The row is then inserted
        ' directly with fcnSql.
        Assert.False(clsEagle.查自動號碼已設("Purchase No", 1))
        ' Initialize keeps the format: first number, prefix length and digit length.
        fcnSql("INSERT INTO AutoNumber (OrganizationID, NumberName, FirstNo, PrefixLength, DigitLength) VALUES (1, 'Purchase No', 'PO26000001', 2, 6)")

        Assert.True(clsEagle.查自動號碼已設("Purchase No", 1))
        ' 讀自動號碼 fills psFirstNo, piPrefixLength and piDigitLength, which are passed back unchanged
        ' to 取下採購號碼.
        clsEagle.讀自動號碼("Purchase No", 1)
        Assert.Equal("PO26000001", clsEagle.psFirstNo)
        Dim sFirstNo As String = clsEagle.psFirstNo
        Dim iPrefixLength As Integer = clsEagle.piPrefixLength
        Dim iDigitLength As Integer = clsEagle.piDigitLength
        ' Organization 1 has no purchase order yet, so the next number is the first number itself,
        ' "PO26000001".
        Assert.Equal(sFirstNo, clsEagle.取下採購號碼(1, iPrefixLength, iDigitLength, sFirstNo))

        fcnSql("INSERT INTO PurchaseOrderInstruction (OrganizationID, PurchaseNo) VALUES (1, 'PO26000001')")
        fcnSql("INSERT INTO PurchaseOrderInstruction (OrganizationID, PurchaseNo) VALUES (2, 'PO26000007')")
        ' With prefix length 2 and digit length 6, the highest number in organization 1 is
        ' "PO26000001", so the next is "PO26000002". Organization 2's "PO26000007" is ignored
        ' here, but it gives "PO26000008" for organization 2.
        Assert.Equal("PO26000002", clsEagle.取下採購號碼(1, iPrefixLength, iDigitLength, sFirstNo))
        ' Each organization counts its own numbers.
        Assert.Equal("PO26000008", clsEagle.取下採購號碼(2, iPrefixLength, iDigitLength, sFirstNo))
    End Sub

    <Fact>
    Public Sub Numbering_EveryFormat_ReadsItsDocumentTable()
        Dim clsEagle As EagleClass = fcnEagle()
        ' psMessage is cleared first, so any message set by the thirteen calls below fails the
        ' first assertion.
        clsEagle.psMessage = ""
        Dim aNext() As String = {clsEagle.取下員工號碼(1, 1, 4, "E260001"), clsEagle.取下項目號碼(1, 4, "I0001"), clsEagle.取下出價號碼(1, 1, 6, "F26000001"), _
                                 clsEagle.取下交貨號碼(1, 1, 6, "D26000001"), clsEagle.取下發票號碼(1, 1, 6, "V26000001"), clsEagle.取下銷售號碼(1, 1, 6, "S26000001"), _
                                 clsEagle.取下收據號碼(1, 1, 6, "R26000001"), clsEagle.取下付憑號碼(1, 1, 6, "P26000001"), clsEagle.取下差異號碼(1, 1, 6, "X26000001"), _
                                 clsEagle.取下索款號碼(1, 1, 6, "B26000001"), clsEagle.取下退還號碼(1, 1, 6, "T26000001"), clsEagle.取下破棄號碼(1, 1, 6, "L26000001"), _
                                 clsEagle.取下支票號碼(1)}

        Assert.Equal("", clsEagle.psMessage)
        ' On an empty database each call returns its first number unchanged, whatever its prefix
        ' and digit lengths. 取下支票號碼 takes only the account and starts at "1".
        Assert.Equal(New String() {"E260001", "I0001", "F26000001", "D26000001", "V26000001", "S26000001", "R26000001", "P26000001", "X26000001", "B26000001", "T26000001", "L26000001", "1"}, aNext)
    End Sub

    <Fact>
    Public Sub UserRights_AfterMaintain()
        Dim clsEagle As EagleClass = fcnEagle()
        ' The arguments are user 5, organization 1 and the six levels in the order checked below:
        ' purchasing 3, invoicing 0, warehousing 2, product sale 0, finance tool 1 and contact 4.
        ' The last flag is the global one, False here.
        clsEagle.維用戶權限(5, 1, 3, 0, 2, 0, 1, 4, False, EagleClass.ePOP.THROW_EX)

        clsEagle.讀用戶權限(5)
        Assert.Equal(New Byte() {3, 0, 2, 0, 1, 4}, New Byte() {clsEagle.palPurchasing, clsEagle.palInvoicing, clsEagle.palWarehousing, clsEagle.palProductSale, clsEagle.palFinanceTool, clsEagle.palContact})
        Assert.Equal(1S, clsEagle.piOrganizationID)
        Assert.False(clsEagle.pbIsGlobal)
        Assert.Equal(3, CInt(clsEagle.取用戶權限_採購(5, 1)))
        ' Rights hold only in the user's organization unless they are global.
        Assert.Equal(0, CInt(clsEagle.取用戶權限_採購(5, 2)))
        ' Maintaining the same user again with the global flag True updates the rights. Purchasing
        ' level 3 then holds in organization 2 as well.
        clsEagle.維用戶權限(5, 1, 3, 0, 2, 0, 1, 4, True, EagleClass.ePOP.THROW_EX)
        Assert.Equal(3, CInt(clsEagle.取用戶權限_採購(5, 2)))
        Assert.True(clsEagle.取用戶全球權限(5))
    End Sub

    <Fact>
    Public Sub Menu_OpensTheFormsTheLevelsReach()
        Dim clsEagle As EagleClass = fcnEagle()
        ' The six levels are in the order of 維用戶權限: purchasing 3 and all others 0. The last flag
        ' asks for global forms. Keys are form files and values are their menu text.
        Dim htMenu As Hashtable = clsEagle.讀至散列表_登入級別菜單(3, 0, 0, 0, 0, 0, False)

        Assert.Equal("Purchase Order", htMenu("frmPurchaseOrder"))
        Assert.True(htMenu.ContainsKey("frmPurchaseOrderQuery"))
        ' frmCustomerOrder and frmReprintPurchaseOrder are not reached by these levels.
        Assert.False(htMenu.ContainsKey("frmCustomerOrder"))
        Assert.False(htMenu.ContainsKey("frmReprintPurchaseOrder"))
        ' Global forms only when asked for.
        Assert.False(htMenu.ContainsKey("frmSwitchOrganization"))
        ' The same levels with the global flag True add frmSwitchOrganization.
        Assert.True(clsEagle.讀至散列表_登入級別菜單(3, 0, 0, 0, 0, 0, True).ContainsKey("frmSwitchOrganization"))
    End Sub

    <Fact>
    Public Sub DatabaseVersion_RoundTrip()
        Dim clsEagle As EagleClass = fcnEagle()
        ' A fresh database is expected at "1.4.3". 取資料庫版本值 joins the three parts into one number:
        ' 1.4.3 gives 143 and, after the update, 1.4.4 gives 144.
        Assert.Equal("1.4.3", clsEagle.取資料庫版本())
        Assert.Equal(143, clsEagle.取資料庫版本值())

        clsEagle.維資料庫版本(1, 4, 4, EagleClass.ePOP.THROW_EX)
        ' pbSuccess reports the update even with THROW_EX set.
        Assert.True(clsEagle.pbSuccess)
        Assert.Equal("1.4.4", clsEagle.取資料庫版本())
        Assert.Equal(144, clsEagle.取資料庫版本值())
    End Sub

    <Fact>
    Public Sub SqlScript_RunsBatchBy_GO()
        Dim clsEagle As EagleClass = fcnEagle()
        ' Batches are split on lines holding GO in either case, so "GO" and "go" both end a batch.
        ' CREATE TABLE runs alone before the two inserts, whose 5 + 7 gives the sum 12.
        clsEagle.執行SQL碼("CREATE TABLE [ScriptTest] ([Value] int NULL)" & vbCrLf & "GO" & vbCrLf & _
                          "INSERT INTO [ScriptTest] ([Value]) VALUES (5)" & vbCrLf & "go" & vbCrLf & _
                          "INSERT INTO [ScriptTest] ([Value]) VALUES (7)")

        ' 執行SQL碼 takes no ePOP argument, and the next assertion expects a failing batch to raise.
        Assert.Equal(12, CInt(fcnSql("SELECT SUM([Value]) FROM [ScriptTest]")))
        ' A failing batch is thrown to the caller.
        Assert.ThrowsAny(Of Exception)(Sub() clsEagle.執行SQL碼("INSERT INTO [NoSuchTable] ([Value]) VALUES (1)"))
    End Sub

    <Fact>
    Public Sub Organization_Basics_ReadAtLogin()
        Dim clsEagle As EagleClass = fcnEagle()
        ' On a fresh database these rows get identity 1, so CommunicationID 1 and CompanyID 1 link
        ' them. The currency is given its ID 2 explicitly.
        fcnSql("INSERT INTO Communication (MailAddress) VALUES ('1 Main Street')")
        fcnSql("INSERT INTO Company (CommunicationID, CompanyName, CompanyBranch) VALUES (1, 'Acme', 'North')")
        fcnSql("INSERT INTO Organization (OrganizationID, CompanyID, CurrencyID, LocationContact) VALUES (1, 1, 2, 'Tel 123')")
        fcnSql("INSERT INTO Currency (CurrencyID, Symbol, CurrencyName, SmallerUnit) VALUES (2, 'EUR', 'Euro', 'Cent')")

        Assert.Equal("Acme", clsEagle.取組織名稱(1))
        ' 取組織名稱分行 joins company name and branch with " - ".
        Assert.Equal("Acme - North", clsEagle.取組織名稱分行(1))
        Assert.Equal(2S, clsEagle.取組織貨幣證(1))
        Assert.Equal("1 Main Street", clsEagle.取組織通信處(1))
        Assert.Equal("Tel 123", clsEagle.取組織位置聯絡(1))
        Assert.Equal("EUR", clsEagle.取貨幣符號(clsEagle.取組織貨幣證(1)))
        ' 讀組織 fills the organization's p-prefixed fields, including its communication ID and
        ' company name, and sets pbDataRead.
        clsEagle.讀組織(1)
        Assert.True(clsEagle.pbDataRead)
        Assert.Equal(1, clsEagle.piCommunicationID)
        Assert.Equal("Acme", clsEagle.psCompanyName)
    End Sub

    ''' <summary>BusinessSuite/src/Database, found from this file's path at build time.</summary>
    Private Function fcnDataFolder(<Runtime.CompilerServices.CallerFilePath> Optional ByVal sThisFile As String = "") As String
        ' CallerFilePath fills sThisFile with this source file's path at compile time. Three
        ' GetDirectoryName calls climb from the file to tests/EagleClass, to tests, and to the
        ' root, where BusinessSuite/src/Database is appended.
        Return Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Path.GetDirectoryName(sThisFile))), "BusinessSuite", "src", "Database")
    End Function

    <Fact>
    Public Sub FormXml_UpdatesTheFormTable_AsTheDatabaseUpdateDoes()
        Dim clsEagle As EagleClass = fcnEagle()
        Dim dsForm As New DataSet
        dsForm.ReadXml(Path.Combine(fcnDataFolder(), "Form.xml"))
        Assert.Equal("BSForm_143", dsForm.DataSetName)
        ' The count is taken before any row is fed in, so the test can compare the Form table with
        ' the XML as it stands.
        Dim iFormCount As Integer = CInt(fcnSql("SELECT COUNT(*) FROM Form"))

        ' As clsMDIClass.sbrUpdateFormTableFromXML passes the rows.
        For Each rwForm As DataRow In dsForm.Tables("dtForm").Rows
            ' Form names and files are trimmed before passing. The other columns go through as
            ' Object.
            clsEagle.維表格(rwForm("FormTypeID"), CStr(rwForm("FormName")).Trim, CStr(rwForm("FormFile")).Trim, rwForm("MenuText"), rwForm("Purchasing"), rwForm("Invoicing"), rwForm("Warehousing"), rwForm("ProductSale"), rwForm("FinanceTool"), rwForm("Contact"), rwForm("IsGlobal"), rwForm("HideMenu"), EagleClass.ePOP.THROW_EX)
        Next

        ' The table already holds one row per XML row, and after every row is fed again the count
        ' is unchanged, so 維表格 updates an existing form instead of adding a second row.
        Assert.Equal(dsForm.Tables("dtForm").Rows.Count, iFormCount)
        Assert.Equal(iFormCount, CInt(fcnSql("SELECT COUNT(*) FROM Form")))
        Assert.True(clsEagle.取表格證("frmPurchaseOrder") > 0)
    End Sub

    <Fact>
    Public Sub HelpXml_And_Help_OfAForm()
        Dim clsEagle As EagleClass = fcnEagle()
        ' 讀幫助XML reads from the current directory, a process-wide setting. The test switches it to
        ' the data folder and restores it in Finally, even when reading fails.
        Dim sFolder As String = Environment.CurrentDirectory
        Dim dsHelpTip As DataSet
        Try
            Environment.CurrentDirectory = fcnDataFolder()
            dsHelpTip = clsEagle.讀幫助XML()
        Finally
            Environment.CurrentDirectory = sFolder
        End Try
        ' Exactly one tip row is expected for the form itself, keyed by form file and control
        ' name.
        Assert.Equal(1, dsHelpTip.Tables("dtHelpTip").Select("FormFile = 'frmPurchaseOrder' AND ControlName = 'frmPurchaseOrder'").Length)

        clsEagle.讀幫助("frmPurchaseOrder", "frmPurchaseOrder")
        Assert.Equal("Purchase Order", clsEagle.psHelpTipTitle)
        ' A button's help is common to every form.
        clsEagle.讀幫助("frmPurchaseOrder", "btnExit")
        ' The title "Exit" for btnExit comes from the help common to every form, not from a row of
        ' frmPurchaseOrder.
        Assert.Equal("Exit", clsEagle.psHelpTipTitle)
    End Sub

    <Fact>
    Public Sub UpgradeKey_IsNeverAccepted()
        Dim clsEagle As EagleClass = fcnEagle()
        ' A key of this shape is expected to be rejected: pbKeyCorrect stays False and
        ' psEagleLicense stays empty.
        clsEagle.翻老鷹開鎖碼("PC\NEBULA2K", "sa", "", "PC", "Eagle1", "1234-5678-9012-3456")
        Assert.False(clsEagle.pbKeyCorrect)
        Assert.Equal("", clsEagle.psEagleLicense)
    End Sub

End Class
