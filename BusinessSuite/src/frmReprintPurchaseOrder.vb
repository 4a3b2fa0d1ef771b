' Lets the user pick a supplier and one of its purchase orders, or type a full order number, and
' after an OK confirmation calls 標採購訂單指示已列印 with False on the selected order so it can be printed
' again. Load copies connection settings into clsEagle, clsMDI and both field combo boxes, loads
' the boxes, and reads the numbering lengths that the typed-number lookup depends on. The supplier
' box filters the order box through ViewBySupplierID, using -1 when no supplier is chosen. Each
' handler that changes the selection ends with sbrDataGuard and then sbrVariable.
Imports EagleControlLibrary

Public Class frmReprintPurchaseOrder

    Inherits System.Windows.Forms.Form

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    Dim iLastPurchaseInstID As Integer
    Dim bNotInitialize As Boolean

    Dim mbrOkCancel As MsgBoxResult


    Dim ctlForm As Control
    Dim ctlContainer As Control

    Dim sFirstPurchaseNo As String
    Dim iPrefixLen As Short
    Dim iDigitLen As Short
    ''' <summary>
    ''' Length a typed order number must reach before KeyUp looks it up, computed as prefix length +
    ''' 2 + digit length. For example, a prefix of 1 and 6 digits gives 9, the length of the
    ''' fallback "P01000001".
    ''' </summary>
    Dim iPurchaseNoLen As Short

    Dim MDI As New mdiBusinessSuite

#Region " Manual Added Method "
    ''' <summary>
    ''' Writes the selected order ID, supplier ID and organization into the caption only when DESIGN
    ''' is True; otherwise the caption is left unchanged.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then
            Text = "PurInstID:" & fcbPurchaseNo.SelectedValue & "  SupID:" & CInt(fcbSupplierWithPurchase.SelectedValue) & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Each combo box gets its connection and filter properties before its own LoadDataSet call.
    ''' The order box is also limited to the start and end dates that clsNebula returns for
    ''' DATA_PERIOD.
    ''' </summary>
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

        With fcbSupplierWithPurchase
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.Supplier.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = FieldComboBox.eBoolean.True
            .DisplayField = FieldComboBox.eField.Supplier.CompanyNameBranch
            .LoadDataSet()
        End With

        With fcbPurchaseNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.PurchaseInst.PurchaseNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = FieldComboBox.eBoolean.True
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = FieldComboBox.eField.PurchaseInst.PurchaseNo
            .LoadDataSet()
        End With

    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a translated tooltip on the control. It recurses only into controls whose type appears
    ''' in clsMDI.ContainerType, so nested containers are reached one level at a time.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType()) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub


    ''' <summary>
    ''' If 讀自動號碼 finds no record (pbDataRead False), the first number is built as "P" plus the
    ''' organization ID padded to two digits plus "000001". For example, organization 3 gives
    ''' "P03000001". The prefix and digit lengths are taken from clsEagle in either case.
    ''' </summary>
    Private Sub sbrApplyInitialize()
        With clsEagle
            .讀自動號碼("Purchase No", mdiBusinessSuite.ORGANIZATION_ID)
            If .pbDataRead = False Then
                sFirstPurchaseNo = "P" & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "000001"
            Else
                sFirstPurchaseNo = .psFirstNo
            End If
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            iPurchaseNoLen = CShort(.piPrefixLength + 2 + .piDigitLength)
        End With
    End Sub
#End Region

    ''' <summary>
    ''' sbrApplyConfig must run first so the combo boxes are loaded before they are translated.
    ''' sbrApplyInitialize sets iPurchaseNoLen before the user can type into the order box.
    ''' </summary>
    Private Sub frmResetPurchaseOrderLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sbrApplyInitialize()

        fcbPurchaseNo.ViewBySupplierID = -1

        bNotInitialize = True

        sbrDataGuard()
        sbrVariable()

    End Sub

    Private Sub frmReprintPurchaseOrder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's name from the shared FORM_OPEN_ARRAYLIST when the form closes.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithPurchase.SelectedIndexChanged
        ' Acts only when the value is numeric and NotLoadDataSet is True. A supplier value of 0
        ' maps to the -1 filter. Resetting the order selection to 0 leaves the reprint button
        ' disabled until an order is chosen.
        If (IsNumeric(fcbSupplierWithPurchase.SelectedValue) And fcbSupplierWithPurchase.NotLoadDataSet) Then
            If CInt(fcbSupplierWithPurchase.SelectedValue) = 0 Then
                fcbPurchaseNo.ViewBySupplierID = -1
            Else
                fcbPurchaseNo.ViewBySupplierID = CInt(fcbSupplierWithPurchase.SelectedValue)
            End If
            fcbPurchaseNo.SelectedValue = 0
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbPurchaseNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbPurchaseNo.SelectedIndexChanged
        If (IsNumeric(fcbPurchaseNo.SelectedValue) And fcbPurchaseNo.NotLoadDataSet) Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbPurchaseNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbPurchaseNo.KeyUp
        ' Runs only when the trimmed text is exactly iPurchaseNoLen characters long; shorter or
        ' longer input is ignored.
        If Trim(fcbPurchaseNo.Text).Length = iPurchaseNoLen Then
            iLastPurchaseInstID = clsEagle.取採購訂單指示證(fcbPurchaseNo.Text)
            clsEagle.讀採購訂單指示(iLastPurchaseInstID)
            If clsEagle.pbPurchaseInstPrint = False Then
                Me.fcbPurchaseNo.SelectedValue = 0
            End If
            ' Setting the supplier to 0 before the real ID ensures an index change even when that
            ' supplier is already selected. The supplier handler then reapplies the filter and
            ' clears the order selection, and the next line selects the found order.
            Me.fcbSupplierWithPurchase.SelectedValue = 0
            Me.fcbSupplierWithPurchase.SelectedValue = clsEagle.piSupplierID
            Me.fcbPurchaseNo.SelectedValue = iLastPurchaseInstID
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means the dialog applied nothing. Otherwise the affected controls
            ' are retranslated and clsEagle picks up TRANSLATE_DATASET again.
            If .rsNewText = "" Then
            Else
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' Help text is looked up with the form name passed as both arguments.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

#Region "Button"

    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("PO # '") & fcbPurchaseNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Reprint Purchase Order"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbPurchaseNo
                ' After the flag is cleared, the order box is reloaded and the supplier filter is
                ' reapplied. The filter uses the same 0-to-minus-1 mapping as the supplier
                ' handler.
                clsEagle.標採購訂單指示已列印(CInt(.SelectedValue), False)
                .DisplayField = FieldComboBox.eField.PurchaseInst.PurchaseNo
                .LoadDataSet()
                If CInt(fcbSupplierWithPurchase.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = CInt(fcbSupplierWithPurchase.SelectedValue)
                End If
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Data Guard"

    Private Sub sbrDataGuard()
        With fcbPurchaseNo
            ' CInt turns a Nothing selection into 0, so the button is enabled only when an order
            ' ID greater than zero is selected.
            If CInt(.SelectedValue) > 0 Then
                Me.btnAllowRePrint.Enabled = True
            Else
                Me.btnAllowRePrint.Enabled = False
            End If
        End With
    End Sub

#End Region

End Class
