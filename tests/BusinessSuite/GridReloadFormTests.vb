Imports Business_Suite
Imports EagleClassLibrary

''' <summary>
''' Forms whose grids are filtered or loaded again while the user works, driven as a user drives
''' them on a fresh Eagle1 database of the SQL Server stand-in.
''' </summary>
<Collection("Business Suite forms")>
Public Class GridReloadFormTests

    <Fact>
    Public Sub MaterialQuote_TheSearchBoxKeepsTheFocusWhileAWordIsTyped()
        ' Each test passes its own prefix to the database helper, so each test works on a new
        ' database of its own.
        sbrNewDatabaseWithBoltAndNut("quotesearch")

        Dim frm As New frmMaterialQuote
        Dim aFocused() As Boolean = Nothing
        ' fcnRun returns the caption and texts of any other window opened while the lambda runs.
        ' The lambda stores the focus flags in the captured local, because it has no return value
        ' of its own.
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub() aFocused = fcnFocusedWhileTyped(frm.txtSearchMaterialNameNo, "B", "Bo", "Box", "Bo"))
        ' No other window may open. On failure, the joined captions become the assertion message,
        ' so the message box that appeared is named in the test output.
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' There is one flag per text typed, in order. "B" and "Bo" match Bolt. "Box" matches
        ' neither material, so the grid is emptied. The last "Bo" refills it. The box must keep
        ' the focus through all four reloads.
        Assert.Equal(New Boolean() {True, True, True, True}, aFocused)
    End Sub

    <Fact>
    Public Sub MaterialQuery_KeysOnTheGridThatTheSearchLeftEmptyKeepTheProgramRunning()
        sbrNewDatabaseWithBoltAndNut("queryempty")

        Dim frm As New frmMaterialQuery
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' A click on a name gives the grid's cell editor the focus; then the search leaves no material.
                                                                          frm.grdMaterial.Focus()
                                                                          ' There are two materials, Bolt and Nut, so row
                                                                          ' index 1 exists (the second row) before the search
                                                                          ' removes every row.
                                                                          frm.grdMaterial.CurrentCell = New DataGridCell(1, 6)
                                                                          ' Lets the focus move and the cell editor appear
                                                                          ' before the search text changes. Without it, the
                                                                          ' grid would not be editing when its rows go.
                                                                          Application.DoEvents()
                                                                          ' "zzz" matches neither material name, so the grid
                                                                          ' is left with no rows while its cell editor was
                                                                          ' last active.
                                                                          frm.txtSearchMaterialNameNo.Text = "zzz"
                                                                          Application.DoEvents()
                                                                          fcnPressKey(frm, Keys.ControlKey)    ' the Ctrl of Ctrl+F4
                                                                          frm.grdMaterial.Focus()    ' as a click on the empty grid
                                                                          Application.DoEvents()
                                                                          ' Tab is sent to whichever control now has the
                                                                          ' focus. The test's only check is that none of these
                                                                          ' keys opens another window.
                                                                          fcnPressKey(frm, Keys.Tab)
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
    End Sub

    <Fact>
    Public Sub MaterialWarehouse_TheSearchBoxKeepsTheFocus_AndTheStockGridItsLastRow()
        sbrNewDatabaseWithBoltAndNut("warehousesearch")
        ' Stock rows of both materials: two of Bolt (material 1), one of Nut (material 2).
        With New EagleClass With {.ServerName = mdiBusinessSuite.SERVER_NAME, .Database = mdiBusinessSuite.DATABASE, .UserID = "sa", .Password = StandIn.SaPassword}
            ' These EagleClass settings point at the database that sbrNewDatabaseWithBoltAndNut
            ' just put in mdiBusinessSuite's shared fields, so the stock rows land in that same
            ' database. The references "in-1" to "in-3" are what the last-row check reads back.
            .增材料倉庫(1, 1, MasterFormTests.ORG, Today, 40D, 0D, "in-1", "", False, MasterFormTests.NONE)
            .增材料倉庫(1, 1, MasterFormTests.ORG, Today, 25D, 0D, "in-2", "", False, MasterFormTests.NONE)
            .增材料倉庫(2, 1, MasterFormTests.ORG, Today, 10D, 0D, "in-3", "", False, MasterFormTests.NONE)
        End With

        Dim frm As New frmMaterialWarehouse
        Dim aFocused() As Boolean = Nothing
        Dim sLastRow As String = ""
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' "Bol" and "Bolt" match only Bolt, so after the
                                                                          ' last text the stock grid holds Bolt's two rows and
                                                                          ' none of Nut's.
                                                                          aFocused = fcnFocusedWhileTyped(frm.txtSearchMaterialNameNo, "B", "Bo", "Bol", "Bolt")
                                                                          ' TransferToVariable is called before
                                                                          ' psWarehouseReference is read, so that property
                                                                          ' reflects the grid's current row.
                                                                          frm.grdWarehouse.TransferToVariable()
                                                                          sLastRow = frm.grdWarehouse.psWarehouseReference
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(New Boolean() {True, True, True, True}, aFocused)
        ' "in-2" is the second of Bolt's two stock rows. After the reloads, the current row must
        ' be the last row, not the first ("in-1").
        Assert.Equal("in-2", sLastRow)
    End Sub

    <Fact>
    Public Sub EmployeeEditor_ANewEmployee_KeepsItsParticularsOverTheTabSwitch_AndIsAdded()
        ' This test's database and sign-in come from AdministrationTests.fcnQuickSetupAndLogin
        ' rather than fcnNewDatabase.
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmEmployee
        Dim sIdentityNo As String = "", sFullName As String = ""
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Next is pressed before anything is typed, so the
                                                                          ' particulars belong to a new employee and are not
                                                                          ' edits of an existing one.
                                                                          frm.btnNext.PerformClick()
                                                                          frm.txtIdentityNo.Text = "ID-777"
                                                                          frm.txtGivenName.Text = "Bob"
                                                                          frm.txtSurname.Text = "Clerk"
                                                                          ' DoEvents lets the tab switch and its handlers run.
                                                                          ' The two values read next show whether the typed
                                                                          ' particulars survived the switch.
                                                                          frm.tbcEmployee.SelectedTab = frm.tabCommunication
                                                                          Application.DoEvents()
                                                                          sIdentityNo = frm.txtIdentityNo.Text
                                                                          ' The full name is expected to be the given name and
                                                                          ' surname joined by one space. It is read after the
                                                                          ' switch, so it must have been built, or kept, by
                                                                          ' then.
                                                                          sFullName = frm.txtFullName.Text
                                                                          frm.txtPlace.Text = "7 Jalan Clerk"
                                                                          frm.txtPhoneNo.Text = "03-7777"
                                                                          ' Add saves the employee together with the
                                                                          ' communication fields filled on the second tab.
                                                                          frm.btnAdd.PerformClick()
                                                                      End Sub)
        Assert.Equal("ID-777", sIdentityNo)
        Assert.Equal("Bob Clerk", sFullName)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' The query joins Employee to Person to Communication by the identity number typed. The
        ' place must therefore be saved on the new person's own communication row.
        Assert.Equal("7 Jalan Clerk", CStr(MasterFormTests.fcnScalar("SELECT c.Place FROM Employee e INNER JOIN Person p ON e.PersonID = p.PersonID INNER JOIN Communication c ON p.CommunicationID = c.CommunicationID WHERE p.IdentityNo = 'ID-777'")))
    End Sub

    <Fact>
    Public Sub TransactionQuery_DownDownOnTheAccountList_PicksTheSecondAccount_AndListsItsTransaction()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("accountkeys")
        With oOrg.fcnEagle()
            ' Three accounts, each with one opening transaction dated today. The list order Bank,
            ' Cash, Safe is what the expected picks rely on.
            For Each sName As String In New String() {"Bank", "Cash", "Safe"}
                ' SCOPE_IDENTITY returns the ID of the account row just inserted by the same
                ' batch. CShort narrows it to the local's Short type, which the transaction call
                ' then takes.
                Dim iAccountID As Short = CShort(oOrg.fcnSql("INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, OrganizationID, AccountName, AccountNo) VALUES (1, @CompanyID, 1, 0, @Name, @No); SELECT SCOPE_IDENTITY()", _
                                                             "@CompanyID", oOrg.CompanyID, "@Name", sName, "@No", sName & "-001"))
                .增交易(iAccountID, 0, 0, 0, Today, sName & "-T1", "Opening", 0, 100, 0, 100, "", False, MasterFormTests.NONE)
            Next
        End With
        ' The form is signed in as sa only after all rows are written, so it loads the three
        ' accounts.
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmRemittanceQuery
        Dim alPicked As New List(Of String)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' fcnPressKey sends each key to the control that
                                                                          ' holds the focus, so the account list is focused
                                                                          ' first.
                                                                          frm.fcbAccountWithTransact.Focus()
                                                                          For i As Integer = 1 To 2
                                                                              ' Each Down moves one entry along the list, and the
                                                                              ' transaction grid reloads for the account picked.
                                                                              ' After one press that is Bank, after two Cash; Safe
                                                                              ' is never reached.
                                                                              fcnPressKey(frm, Keys.Down)
                                                                              ' Text is trimmed because the account text is
                                                                              ' compared without surrounding spaces. Grid property
                                                                              ' psFromTransactNo is the transaction number of the
                                                                              ' account the grid now lists.
                                                                              alPicked.Add(frm.fcbAccountWithTransact.Text.Trim & " / " & frm.grdRemittance.psFromTransactNo)
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        Assert.Equal(New String() {"Bank Bank-001 / Bank-T1", "Cash Cash-001 / Cash-T1"}, alPicked.ToArray)
    End Sub

    <Fact>
    Public Sub VoucherQuery_DownToYesterdayOnThePeriodList_EmptiesTheGrid_AndItsCells()
        Dim oOrg As AdministrationTests.FormData = AdministrationTests.FormData.NewOrganization("voucherperiod")
        With oOrg.fcnEagle()
            ' One account with one transaction today. The voucher below is tied to that
            ' transaction through .piTransactID, which is read right after 增交易.
            Dim iAccountID As Short = CShort(oOrg.fcnSql("INSERT INTO Account (AccountTypeID, CompanyID, CurrencyID, OrganizationID, AccountName, AccountNo) VALUES (1, @CompanyID, 1, 0, 'Cash Box', 'C-001'); SELECT SCOPE_IDENTITY()", _
                                                         "@CompanyID", oOrg.CompanyID))
            .增交易(iAccountID, 0, 0, 0, Today, "T1", "Sales receipt", 0, 50, 0, 50, "", False, MasterFormTests.NONE)
            .增憑單(.piTransactID, oOrg.EmployeeID, 0, Today, "R00000001", 0, "", "", "", "", True, MasterFormTests.NONE)
        End With
        AdministrationTests.FormData.sbrSignInAs("sa", StandIn.SaPassword)

        Dim frm As New frmVoucherQuery
        Dim alListed As New List(Of String)
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' Its user widens it (the grid takes new columns for its width), then picks Today and Yesterday.
                                                                          frm.Width += 200
                                                                          Application.DoEvents()
                                                                          ' The period list gets the focus so that the Down
                                                                          ' keys reach it.
                                                                          frm.pcbPeriod.Focus()
                                                                          For i As Integer = 1 To 2
                                                                              ' The first Down picks Today, the second Yesterday.
                                                                              ' Each pick reloads the voucher grid before the
                                                                              ' entry is recorded.
                                                                              fcnPressKey(frm, Keys.Down)
                                                                              ' The rows listed, then the text of each cell editor the grid shows.
                                                                              alListed.Add(frm.pcbPeriod.Text & ": " & CType(frm.grdVoucher.DataSource, DataView).Count & _
                                                                                           String.Concat(frm.grdVoucher.Controls.OfType(Of TextBox).Where(Function(txt) txt.Visible).Select(Function(txt) " " & txt.Text)))
                                                                          Next
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Today lists the one voucher, and its one visible cell editor shows today's short date.
        ' Yesterday lists no rows and must leave no cell editor visible, so nothing follows
        ' "Yesterday: 0".
        Assert.Equal(New String() {"Today: 1 " & Today.ToShortDateString, "Yesterday: 0"}, alListed.ToArray)
    End Sub

    ''' <summary>A fresh database whose organization has the materials Bolt and Nut (unit pc).</summary>
    Private Shared Sub sbrNewDatabaseWithBoltAndNut(ByVal sPrefix As String)
        ' The EagleClass returned for the new database adds every row in this With block.
        With MasterFormTests.fcnNewDatabase(sPrefix)
            ' The unit is added first, because each item takes its ID from .piUnitID.
            .增單位("pc", "piece", MasterFormTests.NONE)
            For Each sName As String In New String() {"Bolt", "Nut"}
                ' .piItemID is read right after each item is added, so each material refers to its
                ' own item. The order Bolt then Nut matches the warehouse test, which refers to
                ' Bolt as material 1 and Nut as material 2.
                .增項目_基本(.piUnitID, "", sName, "", False, MasterFormTests.NONE)
                .增材料(.piItemID, MasterFormTests.ORG, 0, "", False, MasterFormTests.NONE)
            Next
        End With
    End Sub

    ''' <summary>The box given the focus, then each text typed into it in turn; whether the box still has the focus after each.</summary>
    Private Shared Function fcnFocusedWhileTyped(ByVal txt As TextBox, ByVal ParamArray aTyped() As String) As Boolean()
        Dim alFocused As New List(Of Boolean)
        ' The focus is given once, before any text, so a False flag shows that a reload took the
        ' focus away.
        txt.Focus()
        For Each sTyped As String In aTyped
            ' Setting Text raises TextChanged as typing would, which is what starts the form's
            ' reload.
            txt.Text = sTyped
            ' Lets the queued reload and any focus change finish before Focused is read.
            Application.DoEvents()
            alFocused.Add(txt.Focused)
        Next
        ' The array holds one flag per typed text, in order; it is empty when nothing is typed.
        Return alFocused.ToArray
    End Function

    ''' <summary>A key pressed on the control that holds the focus, handed on as Mono's message loop hands on a key.</summary>
    Private Shared Function fcnPressKey(ByVal ctlParent As Control, ByVal keyPressed As Keys) As Boolean
        ' A depth-first search for the focused control among ctlParent's children.
        For Each ctl As Control In ctlParent.Controls
            If ctl.Focused Then
                ' &H100 is the Windows key-down message, with the key code as its wParam. Only the
                ' key-down is sent; there is no key-up or character message.
                Dim msgKeyDown As Message = Message.Create(ctl.Handle, &H100, New IntPtr(keyPressed), IntPtr.Zero)
                ' PreProcessControlMessage gives the control and its form the first look, which is
                ' where dialog keys such as Tab and Down are handled. Only when they do not
                ' consume it is the message passed to the control's own window procedure.
                If ctl.PreProcessControlMessage(msgKeyDown) <> PreProcessControlState.MessageProcessed Then ctl.WindowTarget.OnMessage(msgKeyDown)
                Application.DoEvents()
                ' The search stops at the first focused control, so a key is delivered once.
                Return True
            End If
            ' The search descends only into containers that hold the focus, so a nested editor,
            ' such as a grid's cell text box, receives the key.
            If ctl.ContainsFocus AndAlso fcnPressKey(ctl, keyPressed) Then Return True
        Next
        ' False means no focused control was found and no key was sent. The callers ignore the
        ' result.
        Return False
    End Function

    <Fact>
    Public Sub EmployeeEditor_NextAfterANameSearch_LeavesTheNewEmployeeBlank()
        AdministrationTests.fcnQuickSetupAndLogin()

        Dim frm As New frmEmployee
        Dim sFullName As String = Nothing
        Dim alOpened As List(Of String) = MasterFormTests.fcnRun(frm, Sub()
                                                                          ' A name is searched first, so the form has a found
                                                                          ' employee loaded when Next is pressed.
                                                                          frm.txtSearchFullName.Text = "Alice"
                                                                          frm.btnNext.PerformClick()
                                                                          sFullName = frm.txtFullName.Text
                                                                      End Sub)
        Assert.True(alOpened.Count = 0, String.Join(vbLf, alOpened))
        ' Next must clear the particulars of the found employee: the new record's full name is
        ' empty, not the searched name.
        Assert.Equal("", sFullName)
    End Sub

End Class
