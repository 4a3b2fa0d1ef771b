Imports NebulaClassLibrary

Namespace Nebula

    ''' <summary>
    ''' NebulaClass jobs the program relies on, called as the program calls them. None may open a
    ''' message box: members taking bPopMessage get False, those taking ePOP get NONE or THROW_EX.
    ''' </summary>
    Public Class NebulaClassTests

        Private ReadOnly clsNebula As New NebulaClass

        <Fact>
        Public Sub StringHelpers_CutAndCheckTextAsTheProgramDoes()
            With clsNebula
                ' Report and control names (list forms, clsMDIClass, frmChangeLabel).
                Assert.Equal("lsUserAccess", .取最後資料("Business_Suite.lsUserAccess", "."c))
                Assert.Equal("lsUserAccess", .取指定資料("Business_Suite.lsUserAccess", 1, "."c))
                Assert.Equal("", .取指定資料("Business_Suite", 1, "."c))
                Assert.Equal("Customer", .取往後資料("frmCustomer", 3))
                Assert.Equal("CustomerName", .除物件名重複種類碼("lblCustomerName"))
                Assert.Equal("CustomerName", .除物件名重複種類碼("CustomerName"))
                Assert.Equal("Save", .除句間符號("&Save", "&"c))
                ' Account numbers on cheques.
                Assert.Equal("1234567", .取淨數字("123-45 67"))
                Assert.Equal("1 2 3", .加字間空格("123", 1))
                ' Checks used by the server name and control-name rules.
                Assert.True(.查句子含字("VM\NEBULA2K", "\"))
                Assert.True(.查句子含字("numDiscountSum", "Percent", "DiscountSum"))
                Assert.False(.查句子含字("numQuantity", "Price", "Cost"))
                Assert.False(.查非無非空("  "))
                ' Version text and addresses through the members built on the helpers.
                .解版本("1.4.3")
                Assert.Equal(New Short() {1, 4, 3}, New Short() {.piDatabaseVersion, .piMajorVersion, .piMinorVersion})
                Assert.Equal("example.com", .取淨網域("http://www.shop.example.com/a.htm"))
                Assert.Equal("abc.co.uk", .取淨網域("abc.co.uk"))
                Assert.True(.查是IP網域("10.0.0.1:8080"))
                Assert.True(.查網址格式("http://a.com/x.aspx?id=1"))
                Assert.Equal("a.com/x", .取淨網址副網址("http://a.com/x/"))
            End With
        End Sub

        <Fact>
        Public Sub PeriodHelpers_GiveTheFirstAndLastDayOfTheDataPeriod()
            Dim dToday As Date = Today
            With clsNebula
                Assert.Equal(New Date(dToday.Year, dToday.Month, 1), .取時期之開始日("This Month"))
                Assert.Equal(New Date(dToday.Year, dToday.Month, 1).AddMonths(1).AddDays(-1), .取時期之結束日("This Month"))
                Assert.Equal(DayOfWeek.Sunday, .取時期之開始日("Last Week").DayOfWeek)
                Assert.Equal(6, (.取時期之結束日("Last Week") - .取時期之開始日("Last Week")).Days)
                Assert.True(.取時期之結束日("Last Week") < dToday)
                Assert.Equal(New Date(dToday.Year - 1, 12, 31), .取時期之結束日("Last Year"))
                ' "<All>", the empty period after logout and an unknown saved text: the whole range.
                For Each sPeriod As String In New String() {"<All>", "", "From Past 6 Months"}
                    Assert.Equal(#1/1/1990#, .取時期之開始日(sPeriod))
                    Assert.Equal(#12/31/2078#, .取時期之結束日(sPeriod))
                Next
            End With
        End Sub

        <Fact>
        Public Sub ConfigurationFiles_RoundTripAsAtProgramStart()
            Dim sFolder As String = Path.Combine(Path.GetTempPath, "nebula-" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(sFolder)
            Try
                Dim sConfigPath As String = Path.Combine(sFolder, "Config.bin")
                With clsNebula
                    ' First run: no parameter file yet gives an empty table, which is then saved.
                    Dim htParameter As Hashtable = .開二元檔至散列表(Path.Combine(sFolder, "Parameter.bin"), False)
                    Assert.Equal(0, htParameter.Count)

                    Dim htConfig As New Hashtable
                    htConfig = .維散列表(htConfig, "Client", "False")
                    htConfig = .維散列表(htConfig, "Had Tried", "False")
                    htConfig = .維散列表(htConfig, "Had Tried", "True")
                    .存散列表至二元檔(sConfigPath, htConfig, False)

                    Dim htRead As Hashtable = .開二元檔至散列表(sConfigPath, False)
                    Assert.True(.pbSuccess)
                    Assert.Equal(2, htRead.Count)
                    Assert.Equal("True", htRead("Had Tried"))
                    Assert.False(CBool(htRead("Client")))

                    ' Module.ini of a single-module installation.
                    Dim sModulePath As String = Path.Combine(sFolder, "Module.ini")
                    File.WriteAllLines(sModulePath, New String() {"[Module]", "Purchasing = True", "Invoicing=False", ""})
                    Dim htModule As Hashtable = .開文件檔至散列表(sModulePath, False)
                    Assert.True(CBool(htModule.Item("Purchasing")))
                    Assert.False(CBool(htModule.Item("Invoicing")))
                    Assert.Null(htModule.Item("Contact"))

                    ' Form.xml: the data set carries its version in its name.
                    Dim sFormPath As String = Path.Combine(sFolder, "Form.xml")
                    File.WriteAllText(sFormPath, "<BSForm_143><dtForm><FormName>frmBank</FormName></dtForm></BSForm_143>")
                    Dim dsForm As DataSet = .開XML檔至數據集(sFormPath, False)
                    Assert.Equal("BSForm_143", dsForm.DataSetName)
                    Assert.Equal("frmBank", dsForm.Tables("dtForm").Rows(0)("FormName"))
                    Assert.Throws(Of FileNotFoundException)(Function() .開XML檔至數據集(Path.Combine(sFolder, "None.xml"), False))
                End With
            Finally
                For Each sFile As String In Directory.GetFiles(sFolder)
                    File.SetAttributes(sFile, FileAttributes.Normal)
                Next
                Directory.Delete(sFolder, True)
            End Try
        End Sub

        <Fact>
        Public Sub UnitConversions_BetweenMillimetresInchesPointsAndPixels()
            With clsNebula
                Assert.Equal(1440, .變長度為點(25.4D, "mm"))
                Assert.Equal(720, .變長度為點(0.5D, "Inch"))
                Assert.Equal(1D, .變點為長度(1440, "Inch"))
                Assert.Equal(25.4D, .變點為長度(1440, "mm"))
                ' A saved offset reads back as the length it was saved from.
                Assert.Equal(43.8D, Math.Round(.變點為長度(.變長度為點(43.8D, "mm"), "mm"), 1))
                Assert.Equal(96, CInt(Fix(.變長度為像素(1D, "Inch"))))
                Assert.Equal(165, CInt(Fix(.變長度為像素(43.8D, "mm"))))
            End With
        End Sub

        <Fact>
        Public Sub AmountInWords_ForChequesAndVouchers()
            With clsNebula
                Assert.Equal("Dollars One Million Two Hundred Thirty-Four Thousand Five Hundred Sixty-Seven And Cents Eighty-Nine Only", _
                             .翻金額為拉丁文(1234567.89D, 2, 0, "Dollars", "", "And", "Cents", "", "Only", ""))
                ' No smaller-unit part for a whole amount; suffixes instead of prefixes.
                Assert.Equal("Twelve Ringgit Only", .翻金額為拉丁文(12D, 2, 0, "", "Ringgit", "And", "", "Sen", "Only", ""))
                Assert.Equal("Zero And Five Sen", .翻金額為拉丁文(0.05D, 2, 0, "", "", "And", "", "Sen", "", ""))
                ' Three currency decimals, one kept in the smaller unit.
                Assert.Equal("One And Twelve Point Five", .翻金額為拉丁文(1.125D, 3, 1, "", "", "And", "", "", "", ""))
            End With
        End Sub

        <Fact>
        Public Sub ReportDatesNumbersAndAddresses_AsTheFormsBuildThem()
            With clsNebula
                ' Selection formula: "{Transact.TransactDate} IN DATETIME (...) TO DATETIME (...)".
                Assert.Equal("(2024, 1, 5, 14, 30, 0)", .翻為報告日期(#1/5/2024 2:30:00 PM#))
                ' Automatic order numbers: each retry adds a second and gives a new code of the day.
                Dim sFirst As String = .編自動日期碼(#1/5/2024#, 0)
                Dim sNext As String = .編自動日期碼(#1/5/2024#, 1)
                Assert.StartsWith("240105", sFirst)
                Assert.NotEqual(sFirst, sNext)
                Assert.Equal(12, sFirst.Length)
                ' Row index after a delete stays within the rows.
                Assert.Equal(4, .修超出為正整數(5, 4))
                Assert.Equal(0, .修超出為正整數(-1, 4))
                ' Mail address in the Europe and US layouts.
                Assert.Equal("1 Main St" & vbCrLf & "1000 Brussels" & vbCrLf & "Belgium", .組地址("1 Main St", "1000", "Brussels", "", "Belgium", 0, ""))
                Assert.Equal("1 Main St" & vbCrLf & "Springfield, IL, 62701" & vbCrLf & "USA", .組地址("1 Main St", "62701", "Springfield", "IL", "USA", 1, ","))
            End With
        End Sub

        <Fact>
        Public Sub SentenceSplit_WithoutASpace_CutsAtTheLimit()
            ' The cheque printer wraps the amount in words; 100 with 10 allows 10 characters.
            clsNebula.字句分行("ABCDEFGHIJKLMNOP", 100, 10)
            Assert.Equal("ABCDEFGHIJ", clsNebula.psFit)
            Assert.Equal("KLMNOP", clsNebula.psExcess)
        End Sub

    End Class

End Namespace
