' Enforces the trial period and decides which menus of the MDI main form the logged-in user sees.
' The trial check compares the stored trial start with the current date and with a second copy in
' PARAMETER_HASHTABLE; on failure it downgrades CONFIG_HASHTABLE, saves it to CONFIG_PATH and
' writes a lock file. Menu management first fixes six per-module access levels (0 to 5), then
' loads htAccessMenu from them, then applies visibility in a fixed order. Root menus are shown by
' license and level, nearly every submenu item is then hidden, and items are re-enabled one by one
' from htAccessMenu. Running these steps in another order would leave items hidden or shown
' wrongly.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports System.Web
Imports System.Web.Services
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports System.Management
Imports System.IO

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

    Private Sub sbrVerifyTrial()
        ' Both checks update CONFIG_HASHTABLE the same way: clear Trial, set Had Tried, pass the
        ' table through clsMDI, persist it, write the lock file and refresh the title.
        With clsNebula
            ' Expiry is checked only when Trial is true. AndAlso skips the date conversion
            ' otherwise, so a missing or non-date Trial Start cannot throw then. With a start on
            ' day 0, the condition first holds on day 36, since Today must be strictly later than
            ' start plus 35.
            If CBool(CONFIG_HASHTABLE.Item("Trial")) = True AndAlso Today > DateAdd(DateInterval.Day, 35, CType(CONFIG_HASHTABLE.Item("Trial Start"), Date)) Then
                CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Trial", "False")
                CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "True")
                CONFIG_HASHTABLE = clsMDI.降為免費版(CONFIG_HASHTABLE)
                .存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)
                sbrAddLockTrialBin()
                MsgBox("30 days trial period expired")
                sbrUpdateMDIText()
            End If
            ' Runs even right after the expiry branch. It trips when the two stored trial starts
            ' disagree or either one is empty, but only if nbsht.bin exists in SYSTEM_DIRECTORY
            ' and no UpgradeKey is present. The plain Or/And evaluate every operand, so every
            ' lookup always runs.
            If (CStr(CONFIG_HASHTABLE.Item("Trial Start")) <> CStr(PARAMETER_HASHTABLE.Item(CStr(CONFIG_HASHTABLE.Item("Name")) & " Trial Start")) Or CStr(CONFIG_HASHTABLE.Item("Trial Start")) = "" Or CStr(PARAMETER_HASHTABLE.Item(CStr(CONFIG_HASHTABLE.Item("Name")) & " Trial Start")) = "") AndAlso (System.IO.File.Exists(SYSTEM_DIRECTORY & "\nbsht.bin") And Not CONFIG_HASHTABLE.ContainsKey("UpgradeKey")) Then
                CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Trial", "False")
                CONFIG_HASHTABLE = .維散列表(CONFIG_HASHTABLE, "Had Tried", "True")
                CONFIG_HASHTABLE = clsMDI.降為免費版(CONFIG_HASHTABLE)
                .存散列表至二元檔(CONFIG_PATH, CONFIG_HASHTABLE, True)
                sbrAddLockTrialBin()
                sbrUpdateMDIText()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes a fixed string to nbslt.bin in SYSTEM_DIRECTORY. Any exception is discarded, so the
    ''' trial check carries on even when the file cannot be written.
    ''' </summary>
    Private Sub sbrAddLockTrialBin()
        Try
            clsNebula.存字串至二元檔("klmH@9Jmdfdwyk&8WsGje0if2hfder$EIyac5jsb%1asufWng#f9h*jf2sjG", SYSTEM_DIRECTORY & "\nbslt.bin", False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The period text is set only when the primary monitor is wider than 1024 pixels. At exactly
    ''' 1024 or less the panel keeps its previous text.
    ''' </summary>
    Private Sub sbrDataPeriodPanel(ByVal _DataPeriod As String)
        If SystemInformation.PrimaryMonitorSize.Width > 1024 Then
            pnlDataPeriod.Text = "Period: " & _DataPeriod
        End If
    End Sub

    ''' <summary>
    ''' Replaces each root menu caption with the result of clsEagle.譯整段句子, then walks its children.
    ''' sbrMenu_AllInvisible matches roots by their current Text, so its File/Window/Help/Designer
    ''' exemption depends on those captions after this runs.
    ''' </summary>
    Sub sbrTranslateMenu()

        For Each mitRootMenu In Menu.MenuItems
            mitRootMenu.Text = clsEagle.譯整段句子(mitRootMenu.Text)
            sbrTranslateSubMenu(mitRootMenu)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first recursion over the whole menu tree. Items with no children end the descent.
    ''' </summary>
    Private Sub sbrTranslateSubMenu(ByVal mitMenuItem As MenuItem)
        For Each mitSubMenu In mitMenuItem.MenuItems
            mitSubMenu.Text = clsEagle.譯整段句子(mitSubMenu.Text)
            If mitSubMenu.MenuItems.Count > 0 Then
                sbrTranslateSubMenu(mitSubMenu)
            End If
        Next
    End Sub

    Private Sub sbrMenuManagement()
        With clsEagle
            ' In exclusive mode no user permissions are read, and the sysadmin branch below also
            ' leaves htAccessMenu unchanged.
            If Not bExclusive Then
                .讀用戶權限(LOGIN_PERSON_ID)
            End If
            ' A SQL sysadmin gets full level 5 in every licensed module and 0 in unlicensed ones.
            ' CByte throws if a license value is not numeric or falls outside 0–255.
            If bSQLSysAdmin Then
                If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) = 0 Then
                    alPurchasing = 0
                Else
                    alPurchasing = 5
                End If
                If CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) = 0 Then
                    alInvoicing = 0
                Else
                    alInvoicing = 5
                End If
                If CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) = 0 Then
                    alWarehousing = 0
                Else
                    alWarehousing = 5
                End If
                If CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) = 0 Then
                    alProductSale = 0
                Else
                    alProductSale = 5
                End If
                If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) = 0 Then
                    alFinanceTool = 0
                Else
                    alFinanceTool = 5
                End If
                If CByte(CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then
                    alContact = 0
                Else
                    alContact = 5
                End If
                If Not bExclusive Then
                    ' The last argument is True when any module has more than one license or
                    ' Design Mode is on. For example, PurchasingLic 3 with all others 1 passes
                    ' True, while all six at 1 with design mode off passes False.
                    If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) > 1 Or CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) > 1 Or CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) > 1 Or CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) > 1 Or CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) > 1 Or CByte(CONFIG_HASHTABLE.Item("ContactLic")) > 1 Or CBool(CONFIG_HASHTABLE.Item("Design Mode")) = True Then
                        htAccessMenu = .讀至散列表_登入級別菜單(alPurchasing, alInvoicing, alWarehousing, alProductSale, alFinanceTool, alContact, True)
                    Else
                        htAccessMenu = .讀至散列表_登入級別菜單(alPurchasing, alInvoicing, alWarehousing, alProductSale, alFinanceTool, alContact, False)
                    End If
                End If
            Else
                ' For other users each level comes from clsEagle's pal* properties, but a module
                ' with zero licenses is forced to 0 whatever the user's rights.
                If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) = 0 Then
                    alPurchasing = 0
                Else
                    alPurchasing = .palPurchasing
                End If
                If CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) = 0 Then
                    alInvoicing = 0
                Else
                    alInvoicing = .palInvoicing
                End If
                If CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) = 0 Then
                    alWarehousing = 0
                Else
                    alWarehousing = .palWarehousing
                End If
                If CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) = 0 Then
                    alProductSale = 0
                Else
                    alProductSale = .palProductSale
                End If
                If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) = 0 Then
                    alFinanceTool = 0
                Else
                    alFinanceTool = .palFinanceTool
                End If
                If CByte(CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then
                    alContact = 0
                Else
                    alContact = .palContact
                End If
                ' The free version always passes False. Otherwise clsEagle.pbIsGlobal decides.
                If CBool(CONFIG_HASHTABLE.Item("Free Version")) = True Then
                    htAccessMenu = .讀至散列表_登入級別菜單(alPurchasing, alInvoicing, alWarehousing, alProductSale, alFinanceTool, alContact, False)
                Else
                    htAccessMenu = .讀至散列表_登入級別菜單(alPurchasing, alInvoicing, alWarehousing, alProductSale, alFinanceTool, alContact, .pbIsGlobal)
                End If
            End If
        End With

        ' Order matters: the first call shows root menus and then hides every non-separator item,
        ' and the second re-shows items from htAccessMenu.
        sbrApplyLicenseRootMenu()
        sbrApplyAccessSubMenu()
        ' Runs last so it overrides both calls above. A non-exclusive sysadmin sees Master Data
        ' with only the Employee item.
        If bSQLSysAdmin And Not bExclusive Then
            rmnMasterData.Visible = True
            For Each mitSubMenu In rmnMasterData.MenuItems
                mitSubMenu.Visible = False
            Next
            mitEmployee.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each licensed module raises visibility cumulatively: level 1 Query, 2 List, 3 Master Data
    ''' and Process Record, 4 Reprint and Tool, 5 Administration. Levels 3 and up also need
    ''' EMPLOYEE_ID &gt; 0. Roots are only ever set visible here, so a root opened by one module
    ''' stays open when a later module's level is lower. For example, alInvoicing 3 with EMPLOYEE_ID
    ''' 0 yields only Query and List.
    ''' </summary>
    Private Sub sbrApplyLicenseRootMenu()
        If CByte(CONFIG_HASHTABLE.Item("PurchasingLic")) > 0 Then
            ' A sysadmin gets only the Administration root from this method, in every module
            ' block.
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    If alPurchasing >= 1 Then
                        rmnQuery.Visible = True
                        mlnPurchaseQuery.Visible = True
                    End If
                    If alPurchasing >= 2 Then
                        rmnList.Visible = True
                        mlnPurchaseList.Visible = True
                    End If
                    If alPurchasing >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnProcessRecord.Visible = True
                    End If
                    If alPurchasing >= 4 And EMPLOYEE_ID > 0 Then
                        rmnReprint.Visible = True
                        rmnTool.Visible = True
                    End If
                    If alPurchasing >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If

        If CByte(CONFIG_HASHTABLE.Item("InvoicingLic")) > 0 Then
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    If alInvoicing >= 1 Then
                        rmnQuery.Visible = True
                        mlnSaleQuery.Visible = True
                    End If
                    If alInvoicing >= 2 Then
                        rmnList.Visible = True
                        mlnSaleList.Visible = True
                    End If
                    If alInvoicing >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnProcessRecord.Visible = True
                        ' The Sale entry depends on the purchasing level as well. The product-sale
                        ' block repeats the same test, so both give the same result.
                        If alPurchasing >= 1 Then mlnSale.Visible = True Else mlnSale.Visible = False
                    End If
                    If alInvoicing >= 4 And EMPLOYEE_ID > 0 Then
                        rmnReprint.Visible = True
                        rmnTool.Visible = True
                    End If
                    If alInvoicing >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If

        If CByte(CONFIG_HASHTABLE.Item("WarehousingLic")) > 0 Then
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    ' Warehousing has no module-specific entries, and its level 4 opens Tool but
                    ' not Reprint.
                    If alWarehousing >= 1 Then rmnQuery.Visible = True
                    If alWarehousing >= 2 Then rmnList.Visible = True
                    If alWarehousing >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnProcessRecord.Visible = True
                    End If
                    If alWarehousing >= 4 And EMPLOYEE_ID > 0 Then rmnTool.Visible = True
                    If alWarehousing >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If

        If CByte(CONFIG_HASHTABLE.Item("ProductSaleLic")) > 0 Then
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    If alProductSale >= 1 Then
                        rmnQuery.Visible = True
                        mlnSaleQuery.Visible = True
                    End If
                    If alProductSale >= 2 Then
                        rmnList.Visible = True
                        mlnSaleList.Visible = True
                    End If
                    If alProductSale >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnProcessRecord.Visible = True
                        If alPurchasing >= 1 Then mlnSale.Visible = True Else mlnSale.Visible = False
                    End If
                    If alProductSale >= 4 And EMPLOYEE_ID > 0 Then
                        rmnReprint.Visible = True
                        rmnTool.Visible = True
                    End If
                    If alProductSale >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If

        If CByte(CONFIG_HASHTABLE.Item("FinanceToolLic")) > 0 Then
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    If alFinanceTool >= 1 Then
                        rmnQuery.Visible = True
                        mlnFinanceToolQuery.Visible = True
                    End If
                    If alFinanceTool >= 2 Then
                        rmnList.Visible = True
                        mlnFinanceToolList.Visible = True
                    End If
                    If alFinanceTool >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnProcessRecord.Visible = True
                        rmnPrint.Visible = True
                        ' The finance-tool entry appears only if at least one of purchasing,
                        ' invoicing or product sale has level 1 or higher.
                        If (alPurchasing >= 1 Or alInvoicing >= 1 Or alProductSale >= 1) Then mlnFinanceTool.Visible = True Else mlnFinanceTool.Visible = False
                    End If
                    If alFinanceTool >= 4 And EMPLOYEE_ID > 0 Then
                        rmnReprint.Visible = True
                        rmnTool.Visible = True
                    End If
                    If alFinanceTool >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If

        If CByte(CONFIG_HASHTABLE.Item("ContactLic")) > 0 Then
            If bSQLSysAdmin Then
                rmnAdministration.Visible = True
            Else
                With clsEagle
                    ' Contact differs from the other modules: level 3 opens Master Data and Print
                    ' but not Process Record, and level 4 opens only Tool.
                    If alContact >= 1 Then rmnQuery.Visible = True
                    If alContact >= 2 Then rmnList.Visible = True
                    If alContact >= 3 And EMPLOYEE_ID > 0 Then
                        rmnMasterData.Visible = True
                        rmnPrint.Visible = True
                    End If
                    If alContact >= 4 And EMPLOYEE_ID > 0 Then rmnTool.Visible = True
                    If alContact >= 5 And EMPLOYEE_ID > 0 Then
                        rmnAdministration.Visible = True
                    End If
                End With
            End If
        End If
        ' Clears the items under every root so that sbrApplyAccessSubMenu can enable exactly the
        ' permitted ones. Items whose text is "-" keep whatever visibility was set above.
        sbrMenu_AllInvisible(False)
    End Sub

    ''' <summary>
    ''' Only direct children of each root are touched, and the four named roots are skipped
    ''' entirely. With True, roots and all their items, separators included, are hidden. With False,
    ''' roots are left alone and only non-separator items are hidden.
    ''' </summary>
    Private Sub sbrMenu_AllInvisible(ByVal bHideRootMenu As Boolean)
        For Each mitRootMenu In Menu.MenuItems
            If mitRootMenu.Text <> "File" And mitRootMenu.Text <> "Window" And mitRootMenu.Text <> "Help" And mitRootMenu.Text <> "Designer" Then
                If bHideRootMenu Then
                    mitRootMenu.Visible = False
                End If
                For Each mitSubMenu In mitRootMenu.MenuItems
                    If bHideRootMenu Then
                        mitSubMenu.Visible = False
                    Else
                        If mitSubMenu.Text <> "-" Then
                            mitSubMenu.Visible = False
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' In exclusive mode only Database Management is shown and htAccessMenu is ignored. Otherwise
    ''' each key and its value, as a string, go to sbrManageMenuByName in Hashtable order, which is
    ''' unspecified.
    ''' </summary>
    Private Sub sbrApplyAccessSubMenu()
        If bExclusive Then
            mitDatabaseManagement.Visible = True
        Else
            For Each sKey In htAccessMenu.Keys
                sbrManageMenuByName(sKey, CStr(htAccessMenu.Item(sKey)))
            Next
        End If
    End Sub

End Class
