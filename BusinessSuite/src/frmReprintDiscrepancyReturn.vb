' Lets a user pick a supplier and one of its return instructions, then clears that instruction's
' printed flag so it can be printed again. Load wires the two combo boxes to the database,
' optionally sets tooltips, translates the controls and reads the return-number layout. Picking a
' supplier filters the return list through ViewBySupplierID, and typing a full-length return
' number looks the instruction up and selects both combos to match. After each change,
' sbrDataGuard enables the reprint button only while a return is selected, and sbrVariable shows
' the selected IDs in the caption when DESIGN is set.
Imports NebulaClassLibrary.NebulaClass
Imports EagleClass

Public Class frmReprintDiscrepancyReturn
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' ID found from the last full-length return number typed in fcbReturnNo_KeyUp; used to select
    ''' that return again once the supplier combo has been reset.
    ''' </summary>
    Private iLastReturnInstID As Integer
    Private bNotInitialize As Boolean

    Private mbrOkCancel As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    Private iPrefixLen, iDigitLen As Int16
    ''' <summary>
    ''' Length a complete return number must have, set in sbrApplyInitialize; typed text is looked
    ''' up only when its trimmed length equals this.
    ''' </summary>
    Private iReturnNoLen As Int16
    Private MDI As New mdiBusinessSuite

    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then Me.Text = "RetInstID:" & CStr(fcbReturnNo.SelectedValue) & "  SupID:" & CType(fcbSupplierWithReturn.SelectedValue, Integer) & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
    End Sub
    Private Sub sbrApplyConfig()
#Region "Set Value"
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
        With fcbSupplierWithReturn
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.ShowBoth
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
        End With
        With fcbReturnNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ReturnNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.ShowBoth
            ' Limits the listed return numbers to the start and end dates that clsNebula gives for
            ' DATA_PERIOD.
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ReturnNo
            .LoadDataSet()
        End With
#End Region
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next 'ctlForm All Form Control
    End Sub
    ''' <summary>
    ''' Sets a tooltip from the help text for this form and control name, then recurses into the
    ''' children of any control whose exact runtime type is in clsMDI.ContainerType. Array.IndexOf
    ''' compares Type objects, so a subclass of a listed container type is not scanned.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                ' ctlContainer is a class field shared by every level of the recursion; each pass
                ' of the loop assigns it again before use, so the nested calls do not change which
                ' child comes next.
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next 'ctlContainer
            End If
        End With
    End Sub
    Private Sub sbrApplyInitialize()
        With clsEagle
            .讀自動號碼("Return No", mdiBusinessSuite.ORGANIZATION_ID)
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            ' The full length is the prefix length plus 2 plus the digit length: a prefix of 3 and
            ' 5 digits give 10 characters.
            iReturnNoLen = CType(.piPrefixLength + 2 + .piDigitLength, Int16)
        End With
    End Sub
    Private Sub frmResetReturnOrderLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        sbrApplyInitialize()
        ' -1 is the value this form uses for the supplier filter when no supplier is chosen, the
        ' same value the supplier handler sets for supplier 0.
        fcbReturnNo.ViewBySupplierID = -1
        bNotInitialize = True
        ' Nothing is selected yet, so this leaves the reprint button disabled.
        sbrDataGuard()
        sbrVariable()
    End Sub
    Private Sub frmReprintDiscrepancyReturnNote_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes this form's name out of the shared list of open forms.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    Private Sub fcbSupplierWithDiscrepancy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSupplierWithReturn.SelectedIndexChanged
        ' Uses And, not AndAlso, so both tests are evaluated; the handler acts only when the value
        ' is numeric and NotLoadDataSet is true.
        If IsNumeric(fcbSupplierWithReturn.SelectedValue) And fcbSupplierWithReturn.NotLoadDataSet Then
            If CType(fcbSupplierWithReturn.SelectedValue, Integer) = 0 Then
                fcbReturnNo.ViewBySupplierID = -1
            Else
                fcbReturnNo.ViewBySupplierID = CType(fcbSupplierWithReturn.SelectedValue, Integer)
            End If 'SupplierID = 0
            ' Clears the return selection so no return stays selected after the supplier filter
            ' changes; sbrDataGuard then disables the button.
            fcbReturnNo.SelectedValue = 0
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub fcbReturnNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbReturnNo.SelectedIndexChanged
        If IsNumeric(fcbReturnNo.SelectedValue) And fcbReturnNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub fcbReturnNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbReturnNo.KeyUp
        If Trim(fcbReturnNo.Text).Length() = iReturnNoLen Then
            ' Reads the instruction, which fills pbReturnInstPrint and piSupplierID on clsEagle
            ' for the steps below.
            iLastReturnInstID = clsEagle.取材料差異退還指示證(fcbReturnNo.Text)
            clsEagle.讀材料退還指示(iLastReturnInstID)
            ' An instruction not marked as printed is left unselected, so the reprint button stays
            ' disabled for it.
            If Not clsEagle.pbReturnInstPrint Then fcbReturnNo.SelectedValue = 0
            ' Setting 0 first makes the next assignment raise SelectedIndexChanged even when the
            ' supplier is unchanged. That handler resets the filter and clears the return
            ' selection, so the return must be selected again afterwards, on the next lines.
            fcbSupplierWithReturn.SelectedValue = 0
            fcbSupplierWithReturn.SelectedValue = clsEagle.piSupplierID
            If clsEagle.pbReturnInstPrint Then fcbReturnNo.SelectedValue = iLastReturnInstID
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                ' Applies the label change only when the dialog returned non-empty text, then
                ' gives clsEagle the translation dataset again.
                Call clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim itm As ListBox.ObjectCollection = .lstStatus.Items
            itm = Nothing
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub
    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        ' The message is built from separately translated pieces around the raw return number
        ' text; only OK goes on.
        mbrOkCancel = MsgBox(clsEagle.譯句子("Return # '") & fcbReturnNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Reprint Discrepancy Return"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbReturnNo
                ' Clears the printed flag for the selected ID, then reloads the list so it shows
                ' the change. The supplier filter is set again after LoadDataSet, using -1 for
                ' supplier 0.
                clsEagle.標材料差異退還指示已列印(CInt(.SelectedValue), False)
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.ReturnNo
                .LoadDataSet()
                If CType(fcbSupplierWithReturn.SelectedValue, Integer) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = CType(fcbSupplierWithReturn.SelectedValue, Integer)
                End If 'SupplierID = 0
            End With
            sbrDataGuard()
            sbrVariable()
        End If 'Ok = MsgBoxResult.ok
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub sbrDataGuard()
        ' Any ID above 0 enables the button; 0 or a negative value disables it.
        If CType(fcbReturnNo.SelectedValue, Integer) > 0 Then btnAllowRePrint.Enabled = True Else btnAllowRePrint.Enabled = False
    End Sub
End Class
