' Builds the main window's menu handlers and the start-up and maintenance routines that set it up.
' Each menu handler creates a form and shows it either as a non-modal MDI child or as a modal
' dialog. When conNew is 0, the handler first checks the shared FORM_OPEN_ARRAYLIST of form names
' so that a second copy of a form is not opened. Handlers for settings, setup, upgrade and
' database work run only when that list is empty, and some also require the user to be logged out.
' batInitialize reads CONFIG_HASHTABLE into the server globals, then refreshes the title and
' status panels and opens login, and the setup and upgrade dialogs recompute bProgramReady before
' it runs.
Imports NebulaClassLibrary
Imports EagleControlLibrary
Imports System.Management

Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form



#Region "Menu"

#Region "Transaction"

#Region "Sale List"

    ''' <summary>
    ''' Opens the customer invoice list as an MDI child. This is the template the other non-modal
    ''' handlers repeat: create the form, register its Name, parent it to this window, copy the
    ''' icon, and show it.
    ''' </summary>
    Private Sub mitCustomerInvoiceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitCustomerInvoiceList.Click
        Dim frmCustomerInvoiceListTemp As New frmCustomerInvoiceList
        With frmCustomerInvoiceListTemp
#If conNew = 0 Then
            ' The duplicate check is keyed on the new instance's Name, so a second click on the
            ' same item finds the entry added by the first. This file only adds entries and never
            ' removes any. The If here and its Else below sit inside separate conNew blocks; when
            ' conNew is not 0 both drop out and the form always opens.
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                ' MdiParent must be set before Show so the form opens inside this window rather
                ' than as a separate top-level window.
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                ' The instance created above was never shown, so it is disposed after its caption
                ' is passed to sbrFormAlreadyOpen.
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    ''' <summary>
    ''' Same non-modal MDI-child pattern as the customer invoice list, for the product sale list.
    ''' </summary>
    Private Sub mitProductSaleList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitProductSaleList.Click
        Dim frmProductSaleListTemp As New frmProductSaleList
        With frmProductSaleListTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    ''' <summary>
    ''' Same non-modal MDI-child pattern, for the transaction list.
    ''' </summary>
    Private Sub mitTransactList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitTransactList.Click
        Dim frmTransactListTemp As New frmTransactList
        With frmTransactListTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
#End Region

#Region "Product List"

    ''' <summary>
    ''' Same non-modal MDI-child pattern, for the product content list.
    ''' </summary>
    Private Sub mitProductContentList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitProductContentList.Click
        Dim frmProductContentListTemp As New frmProductContentList
        With frmProductContentListTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

#End Region

#Region "Reprint"
    ''' <summary>
    ''' The handler name says Reset, but it is wired to mitReprintPurchaseOrder.Click. Reprint forms
    ''' are opened modally, so MdiParent is left unset; a form shown with ShowDialog cannot be an
    ''' MDI child.
    ''' </summary>
    Private Sub mitResetPurchaseOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintPurchaseOrder.Click
        Dim frmReprintPurchaseOrderTemp As New frmReprintPurchaseOrder
        With frmReprintPurchaseOrderTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                ' ShowDialog blocks until the form closes. The name stays in FORM_OPEN_ARRAYLIST
                ' afterwards unless code elsewhere removes it.
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    ''' <summary>
    ''' Wired to mitReprintCustomerOrder.Click despite its name; it uses the same modal pattern as
    ''' the purchase order reprint.
    ''' </summary>
    Private Sub mitResetCustomerOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintCustomerOrder.Click
        Dim frmReprintCustomerOrderTemp As New frmReprintCustomerOrder
        With frmReprintCustomerOrderTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    Private Sub mitReprintDeliveryOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintDeliveryOrder.Click
        Dim frmReprintDeliveryOrderTemp As New frmReprintDeliveryOrder
        With frmReprintDeliveryOrderTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    Private Sub mitReprintCustomerInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintCustomerInvoice.Click
        Dim frmReprintCustomerInvoiceTemp As New frmReprintCustomerInvoice
        With frmReprintCustomerInvoiceTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    Private Sub mitReprintProductSale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintProductSale.Click
        Dim frmReprintProductSaleTemp As New frmReprintProductSale
        With frmReprintProductSaleTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    Private Sub mitReprintVoucher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintVoucher.Click
        Dim frmReprintVoucherTemp As New frmReprintVoucher
        With frmReprintVoucherTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitReprintDiscrepancyDebitNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintDiscrepancyDebitNote.Click
        Dim frmReprintDiscrepancyDebitNoteTemp As New frmReprintDiscrepancyDebitNote
        With frmReprintDiscrepancyDebitNoteTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitReprintDescrepancyReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReprintDiscrepancyReturn.Click
        Dim frmReprintDiscrepancyReturnTemp As New frmReprintDiscrepancyReturn
        With frmReprintDiscrepancyReturnTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
#End Region

#End Region

#Region "Maintain"
    ''' <summary>
    ''' Organization information opens modally, while the organization form below opens as an MDI
    ''' child.
    ''' </summary>
    Private Sub mitOrganizationInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitOrganizationInformation.Click
        Dim frmOrganizationInformationTemp As New frmOrganizationInformation
        With frmOrganizationInformationTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitOrganization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitOrganization.Click
        Dim frmOrganizationTemp As New frmOrganization
        With frmOrganizationTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitUser.Click
        Dim frmUserTemp As New frmUser
        With frmUserTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

#End Region

#Region "System"
    ''' <summary>
    ''' Initialize is allowed only when no form name is registered. It opens its dialog without
    ''' adding to FORM_OPEN_ARRAYLIST, so it does not block itself the next time.
    ''' </summary>
    Private Sub mitInitialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitInitialize.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            Dim frmInitializeTemp As New frmInitialize
            With frmInitializeTemp
                .Icon = Icon
                .ShowDialog()
            End With
        Else
            MsgBox("Please close all open form(s) before setting Initialize.")
        End If
    End Sub

    ''' <summary>
    ''' Unlike Initialize, Option registers its name when conNew is 0, and it disposes the dialog
    ''' itself once the dialog returns.
    ''' </summary>
    Private Sub mitOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitOption.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            Dim frmOptionTemp As New frmOption
            With frmOptionTemp
#If conNew = 0 Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If

                .Icon = Icon
                .ShowDialog()

                ' The status panel is refreshed from DATA_PERIOD after the dialog returns, so it
                ' shows the value as it stands at that point.
                sbrDataPeriodPanel(DATA_PERIOD)
                .Dispose()
            End With
        Else
            MsgBox("Please close all open form(s) before setting Option.")
        End If

    End Sub
    ''' <summary>
    ''' sVersion and bExclusive are passed in before the dialog opens. rbDatabaseReady is read back
    ''' only after ShowDialog returns, so the readiness flag reflects what happened inside the
    ''' dialog.
    ''' </summary>
    Private Sub mitDatabaseManagement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitDatabaseManagement.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            Dim frmDatabaseManagementTemp As New frmDatabaseManagement
            With frmDatabaseManagementTemp
#If conNew = 0 Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If

                .Icon = Icon
                .rsVersion = sVersion
                .rbExclusive = bExclusive
                .ShowDialog()

                bDatabaseReady = .rbDatabaseReady
            End With
        Else
            MsgBox("Please close all open form(s) before open Database Management.")
        End If
    End Sub

    ''' <summary>
    ''' Two gates apply: no registered open forms, and the user must be logged out.
    ''' </summary>
    Private Sub mitProgramUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitProgramUpgrade.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            If Not bLoggedOn Then
                sbrOpenProgramUpgrade()
                ' batInitialize runs after the upgrade dialog because sbrOpenProgramUpgrade has
                ' just set bProgramReady. When it is True, the configuration is re-read and login
                ' opens; otherwise the menu drops back to the logged-out state.
                batInitialize()
            Else
                MsgBox("Please logout before open Program Upgrade.")
            End If
        Else
            MsgBox("Please close all open form(s) before open Program Upgrade .")
        End If
    End Sub

    ''' <summary>
    ''' Same non-modal MDI-child pattern as the list forms, for the menu form.
    ''' </summary>
    Private Sub mitMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitMenu.Click
        Dim frmMenuTemp As New frmMenu
        With frmMenuTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

#End Region

#Region "Web Info"

    ''' <summary>
    ''' Follows the same gating as Program Upgrade. It runs the database setup dialog and then
    ''' re-initializes from the configuration it may have changed.
    ''' </summary>
    Private Sub mitDatabaseSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitDatabaseSetup.Click
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            If Not bLoggedOn Then
                sbrOpenDatabaseSetup()
                batInitialize()
            Else
                MsgBox("Please logout before open setup database.")
            End If
        Else
            MsgBox("Please close all open form(s) before setup database.")
        End If

    End Sub

#End Region

#Region "Web Port"
    ''' <summary>
    ''' The report configuration and report importer open modally, so neither is given an MdiParent.
    ''' </summary>
    Private Sub mitReportConfiguration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReportConfiguration.Click
        Dim frmReportConfigurationTemp As New frmReportConfiguration
        With frmReportConfigurationTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If

                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitReportImporter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitReportImporter.Click
        Dim frmReportImporterTemp As New frmReportImporter
        With frmReportImporterTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    ''' <summary>
    ''' No Handles clause is attached here. The query string is built from DOMAIN followed by
    ''' /?Name=BuyUsBeer&amp;ProductID=, PRODUCT_ID, &amp;Version= and PRODUCT_VERSION; with
    ''' ProductID 7 and version 12 the suffix is /?Name=BuyUsBeer&amp;ProductID=7&amp;Version=12.
    ''' </summary>
    Private Sub mitBuyUsABeer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(DOMAIN & "/?Name=BuyUsBeer&ProductID=" & PRODUCT_ID.ToString & "&Version=" & PRODUCT_VERSION.ToString())
    End Sub

    Private Sub mitWebInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitWebInfo.Click
        sbrOpenWebInfo(True)
    End Sub

    ''' <summary>
    ''' The web info dialog is never recorded in FORM_OPEN_ARRAYLIST, so it can open regardless of
    ''' other forms. The menu passes True, and callers that omit the argument pass False.
    ''' </summary>
    Private Sub sbrOpenWebInfo(Optional ByVal bForceOpen As Boolean = False)
        Dim frmWebInfoTemp As New frmWebInfo
        With frmWebInfoTemp
            ' rbForceOpen must be set before ShowDialog, because the dialog's own code runs during
            ' that call.
            .rbForceOpen = bForceOpen

            .Icon = Icon
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Same non-modal MDI-child pattern, for the web browser form.
    ''' </summary>
    Private Sub mitWebBrowser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitWebBrowser.Click
        Dim frmWebBrowserTemp As New frmWebBrowser
        With frmWebBrowserTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

#End Region

#Region "Help"
    ''' <summary>
    ''' The license agreement, how to start and support forms all use the non-modal MDI-child
    ''' pattern.
    ''' </summary>
    Private Sub mitLicenseAgreement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitLicenseAgreement.Click
        Dim frmLicenseAgreementTemp As New frmLicenseAgreement
        With frmLicenseAgreementTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitHowToStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitHowToStart.Click
        Dim frmHowToStartTemp As New frmHowToStart
        With frmHowToStartTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
    Private Sub mitSupport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitSupport.Click
        Dim frmSupportTemp As New frmSupport
        With frmSupportTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .MdiParent = Me
                .Icon = Icon
                .Show()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub

    ''' <summary>
    ''' About opens modally and receives the version string before it is shown.
    ''' </summary>
    Private Sub mitAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitAbout.Click
        Dim frmAboutTemp As New frmAbout
        With frmAboutTemp
#If conNew = 0 Then
            If Not FORM_OPEN_ARRAYLIST.Contains(.Name) Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
#End If
                .Icon = Icon
                .rsVersion = sVersion
                .ShowDialog()
#If conNew = 0 Then
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
#End If
        End With
    End Sub
#End Region

#End Region

#Region "Method"

#Region "Build-In-Time Initialize"

    ''' <summary>
    ''' Brings the main window into its ready state from CONFIG_HASHTABLE, or falls back to the
    ''' logged-out menu. The setup and upgrade handlers call it after their dialogs have set
    ''' bProgramReady.
    ''' </summary>
    Private Sub batInitialize()
        If bProgramReady Then
            sComputerName = CONFIG_HASHTABLE.Item("ComputerName")
            INSTANCE_NAME = CONFIG_HASHTABLE.Item("InstanceName")
            ' The two parts are joined with no separator, so any backslash must already be in
            ' InstanceName. For example, "PC1" and "\SQLEXPRESS" give "PC1\SQLEXPRESS", and an
            ' empty instance gives "PC1".
            SERVER_NAME = sComputerName & INSTANCE_NAME
            DATABASE = CONFIG_HASHTABLE.Item("Database")

            ' This call must come after SERVER_NAME is set, because the Demo title check reads it.
            sbrUpdateMDIText()

            pnlOrganizationName.Text = "Organization: " & sOrganizationName
            pnlDomainName.Text = "Computer Name: " & SystemInformation.ComputerName

            ' In XML mode the database, user and SQL Server panels all read N/A. Otherwise Client
            ' takes precedence over Demo when choosing the database label.
            If bUseXML Then
                pnlDatabase.Text = "Database: N/A"
                pnlUserName.Text = "User Name: N/A"
                pnlSQLServer.Text = "SQL Server: N/A"
            Else
                If CBool(CONFIG_HASHTABLE.Item("Client")) Then
                    pnlDatabase.Text = "Database: N/A"
                ElseIf CBool(CONFIG_HASHTABLE.Item("Demo")) Then
                    pnlDatabase.Text = "Database: Demo"
                Else
                    pnlDatabase.Text = "Database: Operation"
                End If

                pnlUserName.Text = "User Name: " & SystemInformation.UserName
                pnlSQLServer.Text = "SQL Server: " & SERVER_NAME
            End If

            ' The network panel is filled only on screens wider than 1024 pixels: a width of 1280
            ' shows it, while exactly 1024 leaves it untouched.
            If SystemInformation.PrimaryMonitorSize.Width > 1024 Then pnlNetwork.Text = "Network: " & SystemInformation.Network

            sbrDataPeriodPanel(DATA_PERIOD)
            ' Login opens only after every panel has been filled in.
            sbrOpenLogin()
        Else
            ' When the program is not ready, the menus are set for the logged-out state and no
            ' login is offered.
            sbrLoginStandardMenu(False)
        End If
    End Sub
    ''' <summary>
    ''' Sets the window title from the Name, the version and the licence flags. The checks run in
    ''' order: Free Version, then Trial, then the full edition.
    ''' </summary>
    Private Sub sbrUpdateMDIText()
        If CONFIG_HASHTABLE.Item("Free Version") Then
            ' The Demo suffix needs both the Demo flag and the result of clsNebula.查句子含字 on
            ' SERVER_NAME with a backslash. Because And does not short-circuit, both sides are
            ' always evaluated.
            If CBool(CONFIG_HASHTABLE.Item("Demo")) And (clsNebula.查句子含字(SERVER_NAME, {"\"})) Then
                Text = CONFIG_HASHTABLE.Item("Name") & " " & sVersion & " Demo (Free Version)"
            Else
                Text = CONFIG_HASHTABLE.Item("Name") & " " & sVersion & " (Free Version)"
            End If
        ElseIf CONFIG_HASHTABLE.Item("Trial") Then
            ' The expiry shown is Trial Start plus 31 days, formatted with the current culture's
            ' short date pattern. A missing or non-date Trial Start makes CDate throw here.
            Text = CONFIG_HASHTABLE.Item("Name") & " " & sVersion & " (Trial expired on " & DateAdd(DateInterval.Day, 31, CDate(CONFIG_HASHTABLE.Item("Trial Start"))).ToShortDateString & ")"
        Else
            If CBool(CONFIG_HASHTABLE.Item("Demo")) And (clsNebula.查句子含字(SERVER_NAME, {"\"})) Then
                Text = CONFIG_HASHTABLE.Item("Name") & " " & sVersion & " Demo"
            Else
                Text = CONFIG_HASHTABLE.Item("Name") & " " & sVersion
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies each module flag from htModule into CONFIG_HASHTABLE as the string "1" or "0". The
    ''' key is the module name with spaces removed plus "Lic", so "Product Sale" becomes
    ''' ProductSaleLic and "Finance Tool" becomes FinanceToolLic.
    ''' </summary>
    Private Sub sbrAutoModuleSetup()
        With clsNebula
            If htModule.Item("Purchasing") Then
                .維散列表(CONFIG_HASHTABLE, "PurchasingLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "PurchasingLic", "0")
            End If

            If htModule.Item("Invoicing") Then
                .維散列表(CONFIG_HASHTABLE, "InvoicingLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "InvoicingLic", "0")
            End If

            If htModule.Item("Warehousing") Then
                .維散列表(CONFIG_HASHTABLE, "WarehousingLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "WarehousingLic", "0")
            End If

            If htModule.Item("Product Sale") Then
                .維散列表(CONFIG_HASHTABLE, "ProductSaleLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "ProductSaleLic", "0")
            End If

            If htModule.Item("Finance Tool") Then
                .維散列表(CONFIG_HASHTABLE, "FinanceToolLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "FinanceToolLic", "0")
            End If

            If htModule.Item("Contact") Then
                .維散列表(CONFIG_HASHTABLE, "ContactLic", "1")
            Else
                .維散列表(CONFIG_HASHTABLE, "ContactLic", "0")
            End If
        End With
    End Sub

    ''' <summary>
    ''' After the setup dialog closes, bProgramReady becomes False only when both Free Version and
    ''' Client are set. Every other combination makes it True, whatever was done in the dialog.
    ''' </summary>
    Private Sub sbrOpenDatabaseSetup()
        Dim frmDatabaseSetupTemp As New frmDatabaseSetup
        With frmDatabaseSetupTemp
            .Icon = Icon
            .rsVersion = sVersion
            .ShowDialog()

            If CBool(CONFIG_HASHTABLE.Item("Free Version")) And CBool(CONFIG_HASHTABLE.Item("Client")) Then
                bProgramReady = False
            Else
                bProgramReady = True
            End If

            ' The title is refreshed because the dialog may have changed the configuration values
            ' it is built from.
            sbrUpdateMDIText()
        End With
    End Sub

    ''' <summary>
    ''' Gates start-up on the result of clsNebula.查作業系統大或等於 with eOS.Vista. When that check passes,
    ''' the user is told which systems are supported and the program is marked not ready; otherwise
    ''' the database setup dialog runs.
    ''' </summary>
    Private Sub sbrNotVista()
        If clsNebula.查作業系統大或等於(NebulaClassLibrary.NebulaClass.eOS.Vista) Then
            mbrOkCancel = MsgBox("This program only support Window 98, Me, 2000, XP and Server 2003." & vbNewLine & "Click OK to view System Requirement.", MsgBoxStyle.OkCancel, "Operating System not support")

            If mbrOkCancel = MsgBoxResult.Ok Then
                Try
                    ' The system requirement page is the same address pattern with TopicID=30. If
                    ' the browser cannot be started, the address is shown in a message box
                    ' instead.
                    System.Diagnostics.Process.Start(DOMAIN & "/?ProductID=" & PRODUCT_ID.ToString() & "&TopicID=30&Version=" & PRODUCT_VERSION.ToString())
                Catch Ex As Exception
                    MsgBox("Error while open Web Browser, please visit '" & DOMAIN & "/?ProductID=" & PRODUCT_ID.ToString() & "&TopicID=30&Version=" & PRODUCT_VERSION.ToString())
                End Try
            End If

            ' This is set whether or not OK was clicked, so start-up cannot go past this point on
            ' that branch.
            bProgramReady = False
        Else
            Dim frmDatabaseSetupTemp As New frmDatabaseSetup
            With frmDatabaseSetupTemp
                .Icon = Icon
                .rsVersion = sVersion
                .ShowDialog()

                bProgramReady = .rbProgramReady

                ' The readiness reported by the dialog is kept unless the configuration is a
                ' free-version client, which always stays not ready.
                If CBool(CONFIG_HASHTABLE.Item("Free Version")) And CBool(CONFIG_HASHTABLE.Item("Client")) Then
                    bProgramReady = False
                Else
                    bProgramReady = .rbProgramReady
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Mirrors sbrOpenDatabaseSetup: run the dialog, derive bProgramReady from the Free Version and
    ''' Client flags, then refresh the title.
    ''' </summary>
    Private Sub sbrOpenProgramUpgrade()
        Dim frmProgramUpgradeTemp As New frmProgramUpgrade
        With frmProgramUpgradeTemp
            .Icon = Icon
            .ShowDialog()

            If CBool(CONFIG_HASHTABLE.Item("Free Version")) And CBool(CONFIG_HASHTABLE.Item("Client")) Then
                bProgramReady = False
            Else
                bProgramReady = True
            End If

            sbrUpdateMDIText()
        End With
    End Sub
#End Region

#Region "Menu Item"

    ''' <summary>
    ''' Upgrades the attached database when the program's version value is higher than the one
    ''' returned by clsEagle.取資料庫版本值. Like the other maintenance actions, it requires every form to
    ''' be closed.
    ''' </summary>
    Private Sub sbrUpdateDatabase()
        If FORM_OPEN_ARRAYLIST.Count = 0 Then
            ' Equal versions fall through to the message below. For example, a program value of 13
            ' against a database value of 12 updates, while 12 against 12 does not.
            If PRODUCT_VERSION > clsEagle.取資料庫版本值 Then
                With clsMDI
                    .ServerName = SERVER_NAME
                    .Database = DATABASE
                    .UserID = "sa"
                    .Password = SA_PASSWORD
                    ' The clsMDI connection properties above must be set before this call, which
                    ' receives the current database version, CONFIG_PATH and CONFIG_HASHTABLE.
                    .更新資料庫(clsEagle.取資料庫版本, CONFIG_PATH, CONFIG_HASHTABLE)

                    If .UpdateSuccess Then
                        ' Each result of clsNebula.維散列表 is assigned back to CONFIG_HASHTABLE, so
                        ' later reads see the new Version, VerValue, SQL Server and Database
                        ' Attached entries.
                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Version", sVersion)
                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "VerValue", PRODUCT_VERSION.ToString)
                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "SQL Server", "2000")
                        CONFIG_HASHTABLE = clsNebula.維散列表(CONFIG_HASHTABLE, "Database Attached", "True")
                        ' After a successful update, the menus are rebuilt in this order:
                        ' management, the logged-in standard menu, then translation.
                        sbrMenuManagement()
                        sbrLoginStandardMenu(True)
                        sbrTranslateMenu()
                        MsgBox("Database successfully updated.")
                    Else
                        MsgBox("Database fail to update.")
                    End If
                End With
            Else
                ' The text is taken from the Name entry, so the message names the product
                ' configured in CONFIG_HASHTABLE.
                MsgBox("Please update " & CONFIG_HASHTABLE.Item("Name") & " to latest version, because it is older than Database version.")
            End If
        Else
            MsgBox("Please close all open form(s) before update database.")
        End If
    End Sub
#End Region

#End Region

End Class
