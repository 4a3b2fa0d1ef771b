' Lets a user find a customer invoice that is already marked as printed and clear that mark after
' confirming, so the invoice can be printed again. On load the form gives both combo boxes
' connection settings and filters, then loads them. It also optionally attaches tool tips,
' translates the form, and reads the expected invoice number length. Picking a customer narrows
' the invoice list, while typing a full invoice number selects its customer and invoice together.
' After each change, sbrDataGuard enables the reprint button only while an invoice is selected.
Imports EagleControlLibrary.FieldComboBox
Public Class frmReprintCustomerInvoice

    Dim clsEagle As New EagleClass, clsNebula As New NebulaClassLibrary.NebulaClass, clsMDI As New clsMDIClass
    ''' <summary>
    ''' iLastInvoiceInstID holds the instruction ID looked up from the typed invoice number in
    ''' fcbInvoiceNo_KeyUp.
    ''' </summary>
    Dim iLastInvoiceInstID As Integer, bNotInitialize As Boolean
    Dim mbrOkCancel As MsgBoxResult

    Dim ctlForm As Control, ctlContainer As Control
    Dim sFirstInvoiceNo As String
    ''' <summary>
    ''' iInvoiceNoLen is the text length at which a typed invoice number triggers a lookup.
    ''' </summary>
    Dim iPrefixLen As Short, iDigitLen As Short, iInvoiceNoLen As Short
    Dim MDI As New mdiBusinessSuite

#Region "Local Routine"
    Private Sub sbrVariable()
        ' Only in design mode, shows the selected invoice ID, customer ID and organization in the
        ' title bar so selections can be checked while testing.
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "InvInstID:" & CStr(fcbInvoiceNo.SelectedValue) & "  " & _
                        "SupID:" & CStr(CInt(fcbCustomerWithInvoice.SelectedValue)) & "   " & _
                        "Org:" & CInt(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub
    Private Sub sbrApplyConfig()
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

        With fcbCustomerWithInvoice
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = eBoolean.yes
            .DisplayField = eField.CompanyNameBranch

            .LoadDataSet()
        End With

        ' The invoice list is limited to the organization, to rows matching FindByPrint yes, and
        ' to the date range of the current data period.
        With fcbInvoiceNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.InvoiceNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID

            .FindByPrint = eBoolean.yes
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)

            .DisplayField = eField.InvoiceNo
            .LoadDataSet()
        End With
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub
    ''' <summary>
    ''' Walks the control tree recursively, giving each control a translated help tip. It only
    ''' descends into controls whose exact type appears in clsMDI.ContainerType, because
    ''' Array.IndexOf compares Type objects, so a subclass of a listed container is not scanned
    ''' inside.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyInitialize()
        ' The local variable refers to the same object as the field, so setting it to Nothing at
        ' the end leaves the form's clsEagle intact.
        Dim clsEagle As EagleClass = Me.clsEagle
        clsEagle.讀自動號碼("Invoice No", mdiBusinessSuite.ORGANIZATION_ID)
        If clsEagle.pbDataRead Then
            sFirstInvoiceNo = clsEagle.psFirstNo
        Else
            ' When pbDataRead is not set, the first number is built here rather than read. For
            ' example, ORGANIZATION_ID 7 gives "I07000001".
            sFirstInvoiceNo = "I" & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "000001"
        End If
        ' The lengths are taken from clsEagle whether or not pbDataRead was set. For example, a
        ' prefix length of 1 and a digit length of 6 give 1 + 2 + 6 = 9, the length of a number
        ' like "I07000001".
        iPrefixLen = clsEagle.piPrefixLength
        iDigitLen = clsEagle.piDigitLength
        iInvoiceNoLen = clsEagle.piPrefixLength + 2 + clsEagle.piDigitLength

        clsEagle = Nothing
    End Sub

    Private Sub frmResetInvoiceOrderLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configuration must come first, because the tool tip scan and translation use clsMDI with
        ' the connection settings applied here.
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            Call sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Call sbrApplyInitialize()
        ' Starts the invoice list with the same view value the customer handler uses when customer
        ' 0 is selected, and sbrDataGuard then sets the button from the initial invoice selection.
        fcbInvoiceNo.ViewByCustomerID = -1
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub frmReprintCustomerInvoice_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's name from the shared list of open forms when it closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles fcbCustomerWithInvoice.SelectedIndexChanged

        ' Acts only when the selection is numeric and NotLoadDataSet is true. Customer 0 maps to
        ' view ID -1, and the invoice selection is reset to 0, which disables the reprint button.
        If IsNumeric(fcbCustomerWithInvoice.SelectedValue) And fcbCustomerWithInvoice.NotLoadDataSet Then
            If CInt(fcbCustomerWithInvoice.SelectedValue) = 0 Then
                fcbInvoiceNo.ViewByCustomerID = -1
            Else
                fcbInvoiceNo.ViewByCustomerID = CInt(fcbCustomerWithInvoice.SelectedValue)
            End If
            fcbInvoiceNo.SelectedValue = 0

            Call sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbInvoiceNo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles fcbInvoiceNo.SelectedIndexChanged
        If IsNumeric(fcbInvoiceNo.SelectedValue) And fcbInvoiceNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbInvoiceNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles fcbInvoiceNo.KeyUp
        ' The lookup runs only when the trimmed text reaches the exact expected length, for
        ' example on the ninth character when iInvoiceNoLen is 9.
        If Trim(fcbInvoiceNo.Text).Length = iInvoiceNoLen Then
            iLastInvoiceInstID = clsEagle.取客戶發票指示證(fcbInvoiceNo.Text)
            clsEagle.讀客戶發票指示(iLastInvoiceInstID)
            If Not clsEagle.pbInvoiceInstPrint Then
                fcbInvoiceNo.SelectedValue = 0
            End If

            ' The customer is set to 0 before the real ID, so the value changes even when the same
            ' customer was already selected. The invoice is selected last because the customer
            ' handler resets the invoice selection to 0 when it runs.
            fcbCustomerWithInvoice.SelectedValue = 0
            fcbCustomerWithInvoice.SelectedValue = clsEagle.piCustomerID
            fcbInvoiceNo.SelectedValue = iLastInvoiceInstID

            Call sbrDataGuard()
            sbrVariable()
        End If
    End Sub
#End Region

#Region "Context Menu Control"

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Using frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty new text means nothing is changed, and leaving through Exit Sub still
            ' disposes the dialog through Using.
            If .rsNewText = "" Then Exit Sub
            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With
        End Using
    End Sub
 
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Using frm As New frmHelp
        With frm
            ' Help is read with the form name as both keys, and the returned title and note fill
            ' the dialog.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With

            .ShowDialog()
        End With
        End Using
    End Sub

#End Region
    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Invoice # '") & fcbInvoiceNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Reprint Customer Invoice"))

        ' Only OK proceeds. The flag for the selected instruction is set to False, the invoice
        ' list is reloaded, and the customer view is reapplied with the same 0 to -1 rule the
        ' customer handler uses.
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbInvoiceNo
                clsEagle.標客戶發票指示已列印(CInt(.SelectedValue), False)
                .DisplayField = eField.InvoiceNo
                .LoadDataSet()
                If CInt(fcbCustomerWithInvoice.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = CInt(fcbCustomerWithInvoice.SelectedValue)
                End If
            End With

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    Private Sub sbrDataGuard()
        ' The button is enabled only for a selected value above 0, so 0 or a negative value
        ' disables it.
        If CInt(fcbInvoiceNo.SelectedValue) > 0 Then
            btnAllowRePrint.Enabled = True
        Else
            btnAllowRePrint.Enabled = False
        End If
    End Sub
End Class
