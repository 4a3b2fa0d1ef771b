Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports EagleControlLibrary

Partial Public Class frmInitialize
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' clsMDI supplies the help-tip text, the list of container types to scan and the form
    ''' translation. sbrApplyOption gives it its connection settings before frmInitialize_Load uses
    ''' any of these.
    ''' </summary>
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' bDataChanged is set by Item_Changed only after loading ends, and is cleared just before a
    ''' successful save closes the form. While it is set, closing the form asks for confirmation.
    ''' </summary>
    Private bDataChanged As Boolean
    ''' <summary>
    ''' Holds the answer to the quit-without-saving prompt in frmInitialize_Closing.
    ''' </summary>
    Private mbrYesNo As MsgBoxResult

    ''' <summary>
    ''' The standard records the form shows (0 while there is none yet; the currency -1, as 0 is the local currency).
    ''' </summary>
    Private iCurrencyID As Short
    ''' <summary>
    ''' These stay 0 until sbrReadStandardValue finds a row. sbrSaveStandardValue updates the record
    ''' when the ID is positive and adds a new record otherwise.
    ''' </summary>
    Private iUnitID As Short
    Private iPaymentID As Short
    Private iShipID As Short
    ''' <summary>
    ''' No box shows these fees. They are read with the stored payment mode and ship method and
    ''' passed back unchanged when those records are updated.
    ''' </summary>
    Private mPaymentFee As Decimal
    Private mShipFee As Decimal

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Sub Routine "

    ''' <summary>
    ''' Builds a fresh clsEagle and points it and clsMDI at the same server, database and login from
    ''' mdiBusinessSuite. frmInitialize_Load calls this first because every later step reads or
    ''' writes through one of them.
    ''' </summary>
    Private Sub sbrApplyOption()
        clsEagle = New EagleClass
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' The country list must be loaded here, before sbrReadStandardValue sets the combo's
    ''' SelectedValue from the stored currency.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbLocalCountryName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.CountryName
            .LoadDataSet()
        End With

        ' Every number but the item code carries the organization's two-digit number after its prefix.
        For Each infOrgNo As Label In New Label() {infEmployeeOrgNo, infOfferOrgNo, infPurchaseOrgNo, infDeliveryOrgNo, infInvoiceOrgNo, infSaleOrgNo, _
                                                   infReceiptOrgNo, infPaymentVoucherOrgNo, infDiscrepancyOrgNo, infDebitOrgNo, infReturnOrgNo, infDisposeOrgNo}
            ' Example: organization 7 shows as "07". btnOK_Click builds sOrgNo with the same "00"
            ' format, so the number shown and the number saved match.
            infOrgNo.Text = Format(mdiBusinessSuite.ORGANIZATION_ID, "00")
        Next
    End Sub

    ''' <summary>
    ''' Starts the recursive tool-tip pass at the form's top-level controls.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm As Control In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        ' Every visited control gets a tip: clsMDI's help text for this form and control, passed
        ' through clsEagle's translation.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlAllControl.Name)))
        ' Only controls whose exact type is listed in clsMDI.ContainerType are descended into.
        ' Children of any other control get no tip.
        If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
            For Each ctlContainer As Control In ctlAllControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first row a statement returns (Nothing when none), its values given as SqlParameters.
    ''' </summary>
    Private Function fcnReadRow(ByVal sSelectSQL As String, ByVal ParamArray oNameValue() As Object) As DataRow
        Dim sConnection As String
        ' With no user ID the connection uses Windows authentication. Otherwise the user ID and
        ' password pass through NebulaClass.取連線字串值 before going into the string.
        If mdiBusinessSuite.USER_ID = "" Then
            sConnection = "Server=" & mdiBusinessSuite.SERVER_NAME & ";DataBase =" & mdiBusinessSuite.DATABASE & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & mdiBusinessSuite.SERVER_NAME & "; DataBase =" & mdiBusinessSuite.DATABASE & "; User ID=" & NebulaClassLibrary.NebulaClass.取連線字串值(mdiBusinessSuite.USER_ID) & _
                "; Password=" & NebulaClassLibrary.NebulaClass.取連線字串值(mdiBusinessSuite.PASSWORD) & "; "
        End If
        Dim dt As New DataTable
        Using scn As New SqlConnection(sConnection)
            Dim cmd As New SqlCommand(sSelectSQL, scn)
            ' Arguments come in name/value pairs. Example: ("@A", 1, "@B", 2) adds @A = 1 and @B =
            ' 2. A trailing odd element is ignored because the loop stops at Length - 2, and with
            ' no arguments the loop does not run.
            For i As Integer = 0 To oNameValue.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(oNameValue(i)), oNameValue(i + 1))
            Next
            Dim da As New SqlDataAdapter(cmd)
            ' Fill opens and closes the connection itself, and the Using block disposes it. The
            ' UPDATE in sbrSaveStandardValue also runs through here; it returns no rows, so
            ' Nothing is returned.
            da.Fill(dt)
        End Using
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' The organization's currency, the first unit and the first standard (organization 0)
    ''' payment mode and ship method.
    ''' </summary>
    Private Sub sbrReadStandardValue()
        Dim rw As DataRow

        ' If no Currency row has the organization's currency ID, iCurrencyID becomes -1. That
        ' marks the currency as missing, so saving creates one instead of updating.
        iCurrencyID = clsEagle.取組織貨幣證(mdiBusinessSuite.ORGANIZATION_ID)
        rw = fcnReadRow("SELECT CountryID, Symbol, CurrencyName, SmallerUnit FROM Currency WHERE CurrencyID = @CurrencyID", "@CurrencyID", iCurrencyID)
        If rw Is Nothing Then
            iCurrencyID = -1
        Else
            fcbLocalCountryName.SelectedValue = CShort(rw("CountryID"))
            txtSymbol.Text = CStr(rw("Symbol"))
            txtCurrencyName.Text = CStr(rw("CurrencyName"))
            txtSmallerUnit.Text = CStr(rw("SmallerUnit"))
        End If

        ' ORDER BY makes the lowest UnitID the one shown. With no unit rows, iUnitID stays 0 and
        ' the boxes keep their designer values.
        rw = fcnReadRow("SELECT UnitID, UnitSign, UnitName FROM Unit ORDER BY UnitID")
        If Not rw Is Nothing Then
            iUnitID = CShort(rw("UnitID"))
            txtUnitSign.Text = CStr(rw("UnitSign"))
            txtUnitName.Text = CStr(rw("UnitName"))
        End If

        ' Only rows with OrganizationID 0 are read, and the lowest PaymentID among them is taken.
        ' The ship query below follows the same rule.
        rw = fcnReadRow("SELECT PaymentID, PaymentMode, PaymentTerm, PaymentFee, PaymentCharge, PaymentNote FROM Payment WHERE OrganizationID = 0 ORDER BY PaymentID")
        If Not rw Is Nothing Then
            iPaymentID = CShort(rw("PaymentID"))
            txtPaymentMode.Text = CStr(rw("PaymentMode"))
            nudPaymentTerm.Value = CDec(rw("PaymentTerm"))
            mPaymentFee = CDec(rw("PaymentFee"))
            nudPaymentCharge.Value = CDec(rw("PaymentCharge"))
            txtPaymentNote.Text = CStr(rw("PaymentNote"))
        End If

        rw = fcnReadRow("SELECT ShipID, ShipMethod, ShipFee, ShipCharge, ShipNote FROM Ship WHERE OrganizationID = 0 ORDER BY ShipID")
        If Not rw Is Nothing Then
            iShipID = CShort(rw("ShipID"))
            txtShipMethod.Text = CStr(rw("ShipMethod"))
            mShipFee = CDec(rw("ShipFee"))
            nudShipCharge.Value = CDec(rw("ShipCharge"))
            txtShipNote.Text = CStr(rw("ShipNote"))
        End If
    End Sub

    ''' <summary>
    ''' Saves one numbering format: prefix, the organization's number (sOrgNo, "" for the item
    ''' code) and the first running digits. A format that already issued numbers is read-only
    ''' (sbrCheckStartUse) and is not saved again.
    ''' </summary>
    Private Sub sbrSaveAutoNumber(ByVal sNumberName As String, ByVal txtPrefix As TextBox, ByVal sOrgNo As String, ByVal numDigit As RalleTro.NumberBox)
        ' A read-only prefix box skips this number entirely, so its digit box is not saved either.
        If txtPrefix.ReadOnly Then Exit Sub
        Dim sPrefix As String = txtPrefix.Text.Trim
        Dim sDigit As String = numDigit.Text.Trim
        ' Example: prefix "EMP", sOrgNo "07" and digits "0001" save "EMP070001" with lengths 3 and
        ' 4. The organization part is not counted in either length; it sits between the prefix and
        ' the digits.
        clsEagle.維自動號碼(sNumberName, mdiBusinessSuite.ORGANIZATION_ID, sPrefix & sOrgNo & sDigit, CShort(sPrefix.Length), CShort(sDigit.Length), EagleClass.ePOP.ALL)
    End Sub

    Private Sub sbrSaveStandardValue()
        With clsEagle
            ' A missing currency was marked -1, so an ID of 0 counts as existing here and is
            ' updated.
            If iCurrencyID >= 0 Then
                .更貨幣(iCurrencyID, CShort(fcbLocalCountryName.SelectedValue), txtSymbol.Text.Trim, txtCurrencyName.Text.Trim, txtSmallerUnit.Text.Trim, EagleClass.ePOP.ALL)
            Else
                ' A new local currency is the base of the exchange rates (rate 1).
                .新貨幣兌換(CShort(fcbLocalCountryName.SelectedValue), txtSymbol.Text.Trim, txtCurrencyName.Text.Trim, txtSmallerUnit.Text.Trim, 1, Today, EagleClass.ePOP.ALL)
                ' The new ID is kept, and the organization linked to it, only when clsEagle
                ' reports success. On failure iCurrencyID stays -1, so pressing OK again tries
                ' another add.
                If .pbSuccess Then
                    iCurrencyID = .piCurrencyID
                    ' The UPDATE goes through fcnReadRow's Fill, and the row it returns is
                    ' discarded.
                    fcnReadRow("UPDATE Organization SET CurrencyID = @CurrencyID WHERE OrganizationID = @OrganizationID", _
                               "@CurrencyID", iCurrencyID, "@OrganizationID", mdiBusinessSuite.ORGANIZATION_ID)
                End If
            End If

            If iUnitID > 0 Then
                .改單位(iUnitID, txtUnitSign.Text.Trim, txtUnitName.Text.Trim, EagleClass.ePOP.ALL)
            Else
                .增單位(txtUnitSign.Text.Trim, txtUnitName.Text.Trim, EagleClass.ePOP.ALL)
            End If

            If iPaymentID > 0 Then
                .改付款(iPaymentID, 0, txtPaymentMode.Text.Trim, CShort(nudPaymentTerm.Value), mPaymentFee, nudPaymentCharge.Value, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            Else
                ' A new payment mode and a new ship method are added with fee 0, because no fee
                ' has been read for them.
                .增付款(0, txtPaymentMode.Text.Trim, CShort(nudPaymentTerm.Value), 0, nudPaymentCharge.Value, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            End If

            If iShipID > 0 Then
                .改運送(iShipID, 0, txtShipMethod.Text.Trim, mShipFee, nudShipCharge.Value, txtShipNote.Text, EagleClass.ePOP.ALL)
            Else
                .增運送(0, txtShipMethod.Text.Trim, 0, nudShipCharge.Value, txtShipNote.Text, EagleClass.ePOP.ALL)
            End If
        End With
    End Sub

#End Region

#Region " Load, OK and Cancel "

    ''' <summary>
    ''' The order matters. Connections are set before anything reads data, and the form is
    ''' translated before values are filled in. bNotInitialize is raised only after
    ''' sbrReadStandardValue fills the boxes, so the Item_Changed events those assignments fire do
    ''' not mark the form changed.
    ''' </summary>
    Private Sub frmInitialize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sbrConvertInitialize()
        sbrCheckStartUse()
        sbrReadStandardValue()

        bNotInitialize = True
        bDataChanged = False
        sbrDataGuard()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The same two-digit organization number shown on the labels is placed between each prefix
        ' and its digits.
        Dim sOrgNo As String = Format(mdiBusinessSuite.ORGANIZATION_ID, "00")

        sbrSaveAutoNumber("Employee No", txtPrefixEmployeeNo, sOrgNo, numDigitEmployeeNo)
        ' Item codes have no organization number; without automatic codes no first number is kept.
        If chkAutoItemCode.Enabled Then
            If chkAutoItemCode.Checked Then
                clsEagle.維自動號碼("Item Code", mdiBusinessSuite.ORGANIZATION_ID, txtPrefixItemCode.Text.Trim & numDigitItemCode.Text.Trim, _
                                   CShort(txtPrefixItemCode.Text.Trim.Length), CShort(numDigitItemCode.Text.Trim.Length), EagleClass.ePOP.ALL)
            Else
                clsEagle.維自動號碼("Item Code", mdiBusinessSuite.ORGANIZATION_ID, "", 0, 0, EagleClass.ePOP.ALL)
            End If
        End If
        sbrSaveAutoNumber("Offer No", txtPrefixOfferNo, sOrgNo, numDigitOfferNo)
        sbrSaveAutoNumber("Purchase No", txtPrefixPurchaseNo, sOrgNo, numDigitPurchaseNo)
        sbrSaveAutoNumber("Delivery No", txtPrefixDeliveryNo, sOrgNo, numDigitDeliveryNo)
        sbrSaveAutoNumber("Invoice No", txtPrefixInvoiceNo, sOrgNo, numDigitInvoiceNo)
        sbrSaveAutoNumber("Sale No", txtPrefixSaleNo, sOrgNo, numDigitSaleNo)
        sbrSaveAutoNumber("Receipt No", txtPrefixReceiptNo, sOrgNo, numDigitReceiptNo)
        sbrSaveAutoNumber("Payment Voucher No", txtPrefixPaymentVoucherNo, sOrgNo, numDigitPaymentVoucherNo)
        sbrSaveAutoNumber("Discrepancy No", txtPrefixDiscrepancyNo, sOrgNo, numDigitDiscrepancyNo)
        sbrSaveAutoNumber("Debit No", txtPrefixDebitNo, sOrgNo, numDigitDebitNo)
        sbrSaveAutoNumber("Return No", txtPrefixReturnNo, sOrgNo, numDigitReturnNo)
        sbrSaveAutoNumber("Dispose No", txtPrefixDisposeNo, sOrgNo, numDigitDisposeNo)

        ' The standard records are saved after all numbering formats.
        sbrSaveStandardValue()

        ' pbSuccess is read once, after all save calls have run. Whether the form closes depends
        ' on clsEagle's state after the last of them.
        If clsEagle.pbSuccess Then
            ' Cleared before Close so that the Closing handler does not ask about unsaved changes.
            bDataChanged = False
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmInitialize_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            ' Answering No cancels the close and keeps the edits on screen. Yes lets the form
            ' close without saving.
            If mbrYesNo = MsgBoxResult.No Then e.Cancel = True
        End If
    End Sub

#End Region

#Region " Handle Events "

    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtPrefixEmployeeNo.TextChanged, numDigitEmployeeNo.TextChanged, txtPrefixItemCode.TextChanged, numDigitItemCode.TextChanged, _
        txtPrefixOfferNo.TextChanged, numDigitOfferNo.TextChanged, txtPrefixPurchaseNo.TextChanged, numDigitPurchaseNo.TextChanged, _
        txtPrefixDeliveryNo.TextChanged, numDigitDeliveryNo.TextChanged, txtPrefixInvoiceNo.TextChanged, numDigitInvoiceNo.TextChanged, _
        txtPrefixSaleNo.TextChanged, numDigitSaleNo.TextChanged, txtPrefixReceiptNo.TextChanged, numDigitReceiptNo.TextChanged, _
        txtPrefixPaymentVoucherNo.TextChanged, numDigitPaymentVoucherNo.TextChanged, txtPrefixDiscrepancyNo.TextChanged, numDigitDiscrepancyNo.TextChanged, _
        txtPrefixDebitNo.TextChanged, numDigitDebitNo.TextChanged, txtPrefixReturnNo.TextChanged, numDigitReturnNo.TextChanged, _
        txtPrefixDisposeNo.TextChanged, numDigitDisposeNo.TextChanged, _
        txtCurrencyName.TextChanged, txtSymbol.TextChanged, txtSmallerUnit.TextChanged, txtUnitSign.TextChanged, txtUnitName.TextChanged, _
        txtPaymentMode.TextChanged, txtPaymentNote.TextChanged, nudPaymentCharge.TextChanged, nudPaymentTerm.TextChanged, _
        txtShipMethod.TextChanged, txtShipNote.TextChanged, nudShipCharge.TextChanged, _
        chkAutoItemCode.CheckedChanged, fcbLocalCountryName.SelectedIndexChanged
        ' Changes made while the form is still loading are ignored. After that, any listed control
        ' edit marks the form changed and reruns sbrDataGuard.
        If bNotInitialize Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' If no browser can be started, the exception is caught and the full address is shown
            ' in a message box instead.
            Process.Start(mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=103")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" & mdiBusinessSuite.DOMAIN & "/?ProductID=" & mdiBusinessSuite.PRODUCT_ID & "&Version=" & mdiBusinessSuite.PRODUCT_VERSION & "&TopicID=103' with other browser")
        End Try
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmThis As New frmChangeLabel
        With frmThis
            .rfrmScannedForm = Me
            .ShowDialog()
            ' The dialog is modal, so its results are read only after it closes. An empty new text
            ' means no label is changed.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' clsEagle's translation set is refreshed after the relabel, so its later messages
                ' use the new wording.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmThis As New frmHelp
        With frmThis
            ' Help is looked up with the form's name as both keys. The result is read back from
            ' psHelpTipTitle and psHelpTipNote into the help form before it is shown.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .ShowDialog()
        End With
    End Sub

#End Region

End Class
