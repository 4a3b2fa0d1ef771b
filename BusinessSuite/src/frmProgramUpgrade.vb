' Lets the user pick, try, upgrade or reverse the license level of six program modules, which are
' shown in LicenseComboBox controls and kept in the shared CONFIG_HASHTABLE on mdiBusinessSuite.
' On load, sbrApplyConfig fills the combo boxes with either the free or the full choices, then
' sbrConvertConfig copies each stored index into its box. The Change, Try and Upgrade handlers
' edit the table, call sbrWriteConfig to copy the combo indexes back, save the table to
' CONFIG_PATH and set rbLicenseChange. Reverse reloads the free choices and copies the table back
' into the boxes instead. Every action ends with sbrDataGuard, which enables only the buttons
' valid for the new state.
Imports NebulaClassLibrary
Imports System.IO
Imports System.Net.Dns
Imports RalleTro.LicenseComboBox

Public Class frmProgramUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper objects. clsNebula receives every table edit and save. clsEagle is given the database
    ''' login in sbrApplyConfig and checks upgrade keys. clsMDI supplies help text and the program
    ''' name.
    ''' </summary>
    Dim clsNebula As New NebulaClass
    Dim clsEagle As New EagleClass
    Dim clsMDI As New clsMDIClass

    Dim MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Class-level loop variable, shared by sbrConvertConfig and sbrWriteConfig; sbrScanControl
    ''' declares its own local of the same name.
    ''' </summary>
    Dim ctlControl As Control

    Dim sLicConfig As String
    ''' <summary>
    ''' sTrialStart is the trial start time as text, written to both the config and the parameter
    ''' tables. sHadTried is "True" or "False" text placed in the request email.
    ''' </summary>
    Dim sTrialStart, sHadTried As String
    Dim sUpgradeInformation As String
    ''' <summary>
    ''' Written to the "Trial" key by every sbrWriteConfig call. It becomes True only after a
    ''' confirmed trial, so a Change made later in the same session also writes "True".
    ''' </summary>
    Dim bTrial As Boolean

    ''' <summary>
    ''' Shared by the selection handler and both config loops; it holds whichever combo box was
    ''' handled last.
    ''' </summary>
    Dim lcbConfig As RalleTro.LicenseComboBox
    Dim mbrOkCancel As MsgBoxResult

    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Cleared at the end of loading and set True after each saved change, so it is True only when
    ''' this form has altered the license.
    ''' </summary>
    Friend rbLicenseChange As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub sbrVariablexx()

    End Sub

    ''' <summary>
    ''' The combo boxes must be filled here, before sbrConvertConfig sets their SelectedIndex,
    ''' because an index past the item count throws.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = "sa"
            .Password = mdiBusinessSuite.SA_PASSWORD
        End With

        With clsMDI
            .Database = mdiBusinessSuite.DATABASE
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' The stored value is used directly as the condition, so text such as "True" or "False" is
        ' converted implicitly.
        If mdiBusinessSuite.CONFIG_HASHTABLE.Item("Free Version") Then
            'LOAD FREE LICENSE COMBO BOX.
            sbrLoadFreeLicComboBox()
        Else
            sbrLoadFullLicComboBox()
        End If

        ' Once nbslt.bin exists, the trial group stays disabled; only the Reverse handler can
        ' enable it again.
        If File.Exists(mdiBusinessSuite.SYSTEM_DIRECTORY & "\nbslt.bin") Then
            gbxTrial.Enabled = False
        End If

        sbrDataGuard()

    End Sub

    Private Sub sbrControlSetting()
        ' ctlForm is a class field used as the loop variable. Each top-level control is walked
        ' recursively.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub


    'FILL CONTROLS TOOLTIP WITH SENTENCE. (IF CONTROLSENTENCE IS NOTHING THEN FILL WITH DESCRIPTION)
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlControl As Control = ctlAllControl
        ' Looks up the help text for this form and control name, then passes it through 譯句子 before
        ' setting the tooltip.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))
        ' Recursion goes only into controls whose exact type is listed in clsMDI.ContainerType;
        ' subclasses of those types are not matched.
        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
            For Each ctlContainer In ctlControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
        ctlControl = Nothing
    End Sub

    ''' <summary>
    ''' The order matters: config and combo lists first, then tooltips, then the stored indexes.
    ''' </summary>
    Private Sub frmUpgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()

        'FILL CONTROLS TOOLTIP WITH SENTENCE.
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If

        'CONVERT LICENSE TO COMBO INDEX POSITION.
        sbrConvertConfig()

        ' Reset after sbrConvertConfig, so loading the stored values does not count as a license
        ' change.
        rbLicenseChange = False
    End Sub

    Private Sub frmProgramUpgrade_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes this form's name out of the shared list of open forms. ArrayList.Remove does
        ' nothing if the name is absent.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Shared by all six license boxes. The tooltip shows the psDetail text of the box that
    ''' changed.
    ''' </summary>
    Private Sub Lic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchasingLic.SelectedIndexChanged, InvoicingLic.SelectedIndexChanged, WarehousingLic.SelectedIndexChanged, ProductSaleLic.SelectedIndexChanged, FinanceToolLic.SelectedIndexChanged, ContactLic.SelectedIndexChanged
        If sender.GetType Is GetType(RalleTro.LicenseComboBox) Then
            lcbConfig = sender
        End If

        ' If the sender is not a LicenseComboBox, the previous lcbConfig is used.
        Me.ToolTip1.SetToolTip(lcbConfig, lcbConfig.psDetail)
    End Sub


    Private Sub txtUpgradeKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpgradeKey.TextChanged
        ' Re-evaluates the buttons on each keystroke, so Upgrade is enabled only while the key is
        ' non-blank.
        sbrDataGuard()
    End Sub

    Private Sub lnkBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuy.LinkClicked
        Try
            ' Opens the product page for this product ID and version. If no browser can start, the
            ' same address is shown for manual entry.
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&ChapterID=17")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&ChapterID=17' with other browser")
        End Try
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&TopicID=60")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & CStr(mdiBusinessSuite.PRODUCT_ID) & "&Version=" & CStr(mdiBusinessSuite.PRODUCT_VERSION) & "&TopicID=60' with other browser")
        End Try
    End Sub

    Private Sub lnkEmailDevice_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmailDevice.LinkClicked
        mbrOkCancel = MsgBox("Please include the Paypal transaction ID in the email." & vbNewLine & "If you wish to use this program for free or wish to try, please DO NOT send this email, Free Version or 30 days trial does not require any Upgrade Key.", MsgBoxStyle.OKCancel, "Request Upgrade Key")
        If mbrOkCancel = MsgBoxResult.Ok Then
            ' nbsht.bin is the marker written by btnTry_Click, so its presence means this machine
            ' has used the trial.
            If File.Exists(mdiBusinessSuite.SYSTEM_DIRECTORY & "\nbsht.bin") Then
                sHadTried = "True"
            Else
                sHadTried = "False"
            End If

            With clsNebula
                sUpgradeInformation = "PLEASE DO NOT MODIFY -> Product Name: " & CStr(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Name")) & "; Version: " & CStr(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Version")) & "; Computer Name: " & System.Windows.Forms.SystemInformation.ComputerName & "; OS Name: " & .取作業系統名稱 & "; OS Version: " & .取作業系統版本 & "; Had Tried: " & sHadTried & " <- PLEASE DO NOT MODIFY"
                Process.Start("mailto:upgrade@" & mdiBusinessSuite.DOMAIN.Replace("http://", "") & "?subject=Device Information for " & CStr(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Name")) & "&body=" & sUpgradeInformation)
            End With
        End If
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnReverseToFreeVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverseToFreeVersion.Click
        Dim dTemp As Date

        mbrOkCancel = MsgBox("Reverse back to Free version!" & vbNewLine & "Some feature will be disabled.", MsgBoxStyle.OKCancel, "Reverse License")
        If mbrOkCancel = MsgBoxResult.Ok Then
            Dim frmStatus As New frmStatus
            frmStatus.Show("Reverse back to Free version", "Status", 0)

            With clsNebula
                ' The table returned by 降為免費版 replaces the shared table, so later edits in this
                ' method work on the returned one.
                mdiBusinessSuite.CONFIG_HASHTABLE = clsMDI.降為免費版(mdiBusinessSuite.CONFIG_HASHTABLE)
                .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Trial", "False")

                ' With no recorded trial start, the trial stays unavailable.
                If CStr(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Trial Start")) <> "" Then
                    Dim dToday As Date = Today
                    ' Example: a trial started on day 0 gives dTemp on day 31. Opening Reverse on
                    ' day 31 or earlier re-enables the trial group and writes "False" for Had
                    ' Tried; on day 32 nothing changes. The time part is dropped by the comparison
                    ' against dTemp.Date.
                    dTemp = DateAdd(DateInterval.Day, 31, CDate(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Trial Start")))
                    If dToday <= dTemp.Date Then
                        gbxTrial.Enabled = True
                        .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Had Tried", "False")
                    End If
                End If

                .存散列表至二元檔(mdiBusinessSuite.CONFIG_PATH, mdiBusinessSuite.CONFIG_HASHTABLE, True)
            End With

            ' The free choices must be loaded before sbrConvertConfig copies the stored indexes
            ' into them.
            sbrLoadFreeLicComboBox()

            sbrConvertConfig()

            rbLicenseChange = True

            sbrDataGuard()

            frmStatus.Close()
        End If
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        ' The combo indexes must be written into the table before it is saved and before
        ' PRODUCT_ID is recomputed from it.
        sbrWriteConfig()
        clsNebula.存散列表至二元檔(mdiBusinessSuite.CONFIG_PATH, mdiBusinessSuite.CONFIG_HASHTABLE, True)
        mdiBusinessSuite.PRODUCT_ID = clsEagle.取程式產品證(mdiBusinessSuite.CONFIG_HASHTABLE)

        rbLicenseChange = True

        sbrDataGuard()
    End Sub

    Private Sub btnTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTry.Click
        With mdiBusinessSuite.CONFIG_HASHTABLE
            ' A trial is offered only on a free, non-demo configuration.
            If CBool(.Item("Free Version")) And Not CBool(.Item("Demo")) Then
                mbrOkCancel = MsgBox("After trial period expired, some feature will disable and you will unable to retrieve some of your data.", MsgBoxStyle.OKCancel, "30 days trial")
                If mbrOkCancel = MsgBoxResult.Ok Then
                    bTrial = True

                    sbrLoadFullLicComboBox()

                    ' After the full list is loaded, each module with a stored level of 1 or more
                    ' is raised to index 2. Modules stored as 0 are not set here.
                    If CByte(.Item("PurchasingLic")) >= 1 Then PurchasingLic.SelectedIndex = 2
                    If CByte(.Item("InvoicingLic")) >= 1 Then InvoicingLic.SelectedIndex = 2
                    If CByte(.Item("WarehousingLic")) >= 1 Then WarehousingLic.SelectedIndex = 2
                    If CByte(.Item("ProductSaleLic")) >= 1 Then ProductSaleLic.SelectedIndex = 2
                    If CByte(.Item("FinanceToolLic")) >= 1 Then FinanceToolLic.SelectedIndex = 2
                    If CByte(.Item("ContactLic")) >= 1 Then ContactLic.SelectedIndex = 2

                    ' An existing Trial Start is kept, so taking the trial again does not restart
                    ' the period.
                    If CStr(.Item("Trial Start")) = "" Then
                        sTrialStart = Now.ToString
                    Else
                        sTrialStart = CDate(.Item("Trial Start")).ToString
                    End If

                    With clsNebula
                        .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Free Version", "False")
                        .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Trial Start", sTrialStart)
                        .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Had Tried", "True")

                        'SAVE LICENSE
                        sbrWriteConfig()
                        .存散列表至二元檔(mdiBusinessSuite.CONFIG_PATH, mdiBusinessSuite.CONFIG_HASHTABLE, True)

                        'SAVE HAD TRIED INFORMATION.
                        mdiBusinessSuite.PARAMETER_HASHTABLE = .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, CStr(mdiBusinessSuite.CONFIG_HASHTABLE.Item("Name")) & " Trial Start", sTrialStart)
                        .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)

                        Try
                            ' Creates the marker file checked by lnkEmailDevice_LinkClicked. A
                            ' failure to write it is ignored.
                            .存字串至二元檔("sB%ksn@yhKf0sd4mjh%4sdGya72db%y5dbQW%nsdda&mFf$lnsdf6ks2a*si2xcsd", mdiBusinessSuite.SYSTEM_DIRECTORY & "\nbsht.bin", False)
                        Catch ex As Exception
                        End Try
                    End With

                    rbLicenseChange = True

                    MsgBox("Trial version activated, it support multiple currency, multiple organization and network now.", MsgBoxStyle.OKOnly, "30 days trial")
                End If

                ' Runs whether or not the user confirmed.
                sbrDataGuard()

            Else
                bTrial = False

                MsgBox("Trial version does not apply to Demo database or Paid Version.")
            End If
        End With
    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click
        Try
            With clsEagle
                ' The key is checked against the text of txtComputer joined to INSTANCE_NAME, plus
                ' the local computer name and database. The results are read from psEagleLicense
                ' and pbKeyCorrect.
                .翻老鷹開鎖碼(txtComputer.Text & mdiBusinessSuite.INSTANCE_NAME, "sa", mdiBusinessSuite.SA_PASSWORD, System.Windows.Forms.SystemInformation.ComputerName, mdiBusinessSuite.DATABASE, txtUpgradeKey.Text)
                sLicConfig = .psEagleLicense
                ' This exact license value is always treated as an incorrect key.
                If .psEagleLicense = "1111111111111111111" Then .pbKeyCorrect = False

            End With

            If clsEagle.pbKeyCorrect = True Then
                With clsNebula
                    .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Free Version", "False")
                    .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Trial", "False")
                    .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Had Tried", "True")

                    sbrLoadFullLicComboBox()

                    ' Each of the first six characters is one digit, read in order as the index
                    ' for Purchasing, Invoicing, Warehousing, ProductSale, FinanceTool and
                    ' Contact. Example: "302100…" gives Purchasing 3, Invoicing 0, Warehousing 2,
                    ' ProductSale 1, FinanceTool 0 and Contact 0. A shorter or non-numeric value
                    ' throws, and the error is reported by the Catch below.
                    PurchasingLic.SelectedIndex = CType(sLicConfig.Substring(0, 1), Byte)
                    InvoicingLic.SelectedIndex = CType(sLicConfig.Substring(1, 1), Byte)
                    WarehousingLic.SelectedIndex = CType(sLicConfig.Substring(2, 1), Byte)
                    ProductSaleLic.SelectedIndex = CType(sLicConfig.Substring(3, 1), Byte)
                    FinanceToolLic.SelectedIndex = CType(sLicConfig.Substring(4, 1), Byte)
                    ContactLic.SelectedIndex = CType(sLicConfig.Substring(5, 1), Byte)

                    sbrWriteConfig()

                    'SAVE UPGRADE KEY.
                    .維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "UpgradeKey", txtUpgradeKey.Text.Trim)
                    .存散列表至二元檔(mdiBusinessSuite.CONFIG_PATH, mdiBusinessSuite.CONFIG_HASHTABLE, True)

                End With
                mdiBusinessSuite.PRODUCT_ID = clsEagle.取程式產品證(mdiBusinessSuite.CONFIG_HASHTABLE)

                rbLicenseChange = True

                MsgBox("Upgrading had completed successfully.")
            Else
                MsgBox("Upgrade Key incorrect for '" & System.Windows.Forms.SystemInformation.ComputerName & "'")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "Program Upgrade")
        End Try

        ' Outside the Try, so the buttons are refreshed after success, a wrong key or an error.
        sbrDataGuard()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrConvertConfig()
        Try
            ' Each combo box's Name must match its key in the table; the stored value is converted
            ' implicitly into the index.
            For Each ctlControl In gbxLicenseSetting.Controls
                If ctlControl.GetType Is GetType(RalleTro.LicenseComboBox) Then
                    lcbConfig = ctlControl
                    lcbConfig.SelectedIndex = mdiBusinessSuite.CONFIG_HASHTABLE.Item(lcbConfig.Name)
                End If
            Next

            txtComputer.Text = mdiBusinessSuite.CONFIG_HASHTABLE.Item("ServerName")

            ' Setting this text raises TextChanged, which calls sbrDataGuard.
            txtUpgradeKey.Text = mdiBusinessSuite.CONFIG_HASHTABLE.Item("UpgradeKey")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Convert License Setting")
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of sbrConvertConfig. It copies each combo index back into the table under the
    ''' box's Name.
    ''' </summary>
    Private Sub sbrWriteConfig()
        Try
            For Each ctlControl In gbxLicenseSetting.Controls
                If ctlControl.GetType Is GetType(RalleTro.LicenseComboBox) Then
                    lcbConfig = ctlControl
                    clsNebula.維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, lcbConfig.Name, lcbConfig.SelectedIndex)
                End If
            Next

            clsNebula.維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Trial", bTrial.ToString)

            clsNebula.維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "ServerName", txtComputer.Text)
            ' 取程式名稱 is given the table after the new indexes are written, so the stored Name is
            ' derived from the updated values.
            clsNebula.維散列表(mdiBusinessSuite.CONFIG_HASHTABLE, "Name", clsMDI.取程式名稱(mdiBusinessSuite.CONFIG_HASHTABLE))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Write License Setting")
        End Try
    End Sub

    ''' <summary>
    ''' Reloading the items changes which choices each index refers to, so callers set SelectedIndex
    ''' afterwards.
    ''' </summary>
    Private Sub sbrLoadFreeLicComboBox()
        PurchasingLic.LoadFreeLicense()
        InvoicingLic.LoadFreeLicense()
        WarehousingLic.LoadFreeLicense()
        ProductSaleLic.LoadFreeLicense()
        FinanceToolLic.LoadFreeLicense()
        ContactLic.LoadFreeLicense()
    End Sub

    Private Sub sbrLoadFullLicComboBox()
        PurchasingLic.LoadFullLicense()
        InvoicingLic.LoadFullLicense()
        WarehousingLic.LoadFullLicense()
        ProductSaleLic.LoadFullLicense()
        FinanceToolLic.LoadFullLicense()
        ContactLic.LoadFullLicense()
    End Sub

    ''' <summary>
    ''' Returns True only when all six stored module levels are 0. Example: all 0 gives True, and
    ''' sbrDataGuard then disables Try; any single level of 1 or more gives False.
    ''' </summary>
    Private Function fxModuleNotSelect() As Boolean
        With mdiBusinessSuite.CONFIG_HASHTABLE
            If CByte(.Item("PurchasingLic")) >= 1 Or CByte(.Item("InvoicingLic")) >= 1 Or CByte(.Item("WarehousingLic")) >= 1 Or CByte(.Item("ProductSaleLic")) >= 1 Or CByte(.Item("FinanceToolLic")) >= 1 Or CByte(.Item("ContactLic")) >= 1 Then
                Return False
            Else
                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' Free version: Reverse is off, and the license group and Change are enabled only for one
    ''' specific program name. Try requires no earlier trial, no demo and at least one module
    ''' selected. Paid version: only Reverse is enabled.
    ''' </summary>
    Private Sub sbrDataGuard()
        With mdiBusinessSuite.CONFIG_HASHTABLE
            If .Item("Free Version") Then
                btnReverseToFreeVersion.Enabled = False
                If CStr(.Item("Name")) = "LORDATRA Business Suite" Then
                    gbxLicenseSetting.Enabled = True
                    btnChange.Enabled = True
                Else
                    gbxLicenseSetting.Enabled = False
                    btnChange.Enabled = False
                End If

                If CBool(.Item("Had Tried")) Or CBool(.Item("Demo")) Or fxModuleNotSelect() Then
                    btnTry.Enabled = False
                Else
                    btnTry.Enabled = True
                End If
            Else
                gbxLicenseSetting.Enabled = False
                btnReverseToFreeVersion.Enabled = True
                btnChange.Enabled = False
                btnTry.Enabled = False
            End If
        End With

        ' A non-blank upgrade key makes the computer box editable, highlights it and enables
        ' Upgrade; a blank key locks all three again.
        If Trim(txtUpgradeKey.Text) <> "" Then
            txtComputer.BackColor = Color.LightYellow
            txtComputer.ReadOnly = False
            btnUpgrade.Enabled = True
        Else
            txtComputer.BackColor = System.Drawing.SystemColors.Control
            txtComputer.ReadOnly = True
            btnUpgrade.Enabled = False
        End If
    End Sub
End Class
