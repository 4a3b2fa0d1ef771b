' Lets the user pick a discrepancy debit note from the current organisation and data period and
' mark it as not printed, so it can be printed again. On load, connection settings from the main
' MDI form are copied into the helper classes and both combo boxes before anything else uses them.
' Then tooltips, translation and the expected debit-number length are set up. The supplier combo
' narrows the debit-note combo, and typing a full debit number selects both. Each change ends with
' sbrDataGuard and sbrVariable, so the re-print button follows the current selection.
Imports NebulaClassLibrary.NebulaClass
Imports EagleClass
Imports System.ComponentModel

Public Class frmReprintDiscrepancyDebitNote
    Inherits System.Windows.Forms.Form
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass

    ''' <summary>
    ''' Debit instruction ID looked up from the typed debit number in fcbDebitNo_KeyUp, then used to
    ''' select that note in the combo.
    ''' </summary>
    Dim iLastDebitInstID As Integer
    Dim bNotInitialize As Boolean
    Dim mbrOkCancel As MsgBoxResult
    Dim ctlForm As Control
    Dim ctlContainer As Control
    Dim iPrefixLen, iDigitLen As Short
    ''' <summary>
    ''' Total length of a complete debit number, filled by sbrApplyInitialize; fcbDebitNo_KeyUp acts
    ''' only when the trimmed text has exactly this length.
    ''' </summary>
    Dim iDebitNoLen As Short

    Dim MDI As New mdiBusinessSuite

#Region " Procedures "
#Region " 準備功能 "
    ''' <summary>
    ''' Shows the selected IDs in the caption only when MDI.DESIGN is set; otherwise it does
    ''' nothing.
    ''' </summary>
    Private Sub sbrVariable()
        If MDI.DESIGN Then Me.Text = "InvInstID:" & fcbDebitNo.SelectedValue & "  SupID:" & CInt(fcbSupplierWithDebit.SelectedValue) & "   Org:" & MDI.ORGANIZATION_ID

    End Sub
    ''' <summary>
    ''' Each combo stores its filters before LoadDataSet, so they apply to the loaded rows; the
    ''' debit combo is limited to the start and end dates of MDI.DATA_PERIOD.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '利用Nebula的DatabaseInstantiation把主Form的Connection資料傳入..
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With

        'Field Combobox
        With fcbSupplierWithDebit
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = .eField.供應商名和分行        'Mandatory
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByPrint = .eBoolean.TRUE
            .FindByBill = .eBoolean.False
            .DisplayField = .eField.供應商名和分行        'Mandatory
            .LoadDataSet()
        End With

        With fcbDebitNo
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = .eField.索款指示證號碼
            .FindByORGANIZATION_ID = MDI.ORGANIZATION_ID
            .FindByPrint = .eBoolean.TRUE
            .FindFromDate = clsNebula.取時期之開始日(MDI.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(MDI.DATA_PERIOD)
            .FindByBill = .eBoolean.False
            .DisplayField = .eField.索款指示證號碼
            .LoadDataSet()
        End With


    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub
    ''' <summary>
    ''' Sets the tooltip for this control, then recurses only into controls whose type appears in
    ''' clsMDI.ContainerType, so nested children also get tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        Dim aryTmp As Windows.Forms.Control

        aryTmp = ctlAllControl
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, aryTmp.Name)))

        If Array.IndexOf(clsMDI.ContainerType, aryTmp.GetType) >= 0 Then
            '如果這個control有children...

            For Each ctlContainer In aryTmp.Controls
                sbrScanControl(ctlContainer)
            Next
        End If
        aryTmp = Nothing

    End Sub
    ''' <summary>
    ''' Reads the "Debit No" auto-number settings for the organisation to learn the prefix and digit
    ''' lengths of a debit number.
    ''' </summary>
    Private Sub sbrApplyInitialize()

        With clsEagle
            '主程式傳入的變數
            .讀自動號碼("Debit No", MDI.ORGANIZATION_ID)
            ' Example: a prefix length of 3 and a digit length of 6 give an iDebitNoLen of 11.
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            '+2是 '-'
            iDebitNoLen = .piPrefixLength + 2 + .piDigitLength
        End With

    End Sub
#End Region
#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' Order matters: config must run before tooltips, translation and the combo filters use the
    ''' controls, and sbrDataGuard runs last to set the button from the starting selection.
    ''' </summary>
    Private Sub frmResetDebitOrderLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '準備功能
        '注意，一定要先開這項，才可以開啟control!
        sbrApplyConfig()

        ''使用Tooltip
        If MDI.SHOW_TOOL_TIP Then
            Call Me.sbrControlSetting()
        End If

        '把txt dataset的值更換
        Call clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)

        Call sbrApplyInitialize()

        ' Uses the same value the supplier handler sets when no supplier is chosen.
        fcbDebitNo.ViewBySupplierID = -1

        bNotInitialize = True

        sbrDataGuard()
        sbrVariable()

    End Sub
    Private Sub frmReprintDiscrepancyDebitNote_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes this form's name off the main form's list of open forms.
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub
    Private Sub fcbSupplierWithDiscrepancy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithDebit.SelectedIndexChanged
        ' The NotLoadDataSet check skips events raised while a combo is loading; because And is
        ' used, both conditions are evaluated every time.
        If IsNumeric(fcbSupplierWithDebit.SelectedValue) And fcbSupplierWithDebit.NotLoadDataSet Then
            If CInt(fcbSupplierWithDebit.SelectedValue) = 0 Then
                fcbDebitNo.ViewBySupplierID = -1
            Else
                fcbDebitNo.ViewBySupplierID = CInt(fcbSupplierWithDebit.SelectedValue)
            End If
            ' Clears the debit selection after the filter changes, which disables the re-print
            ' button.
            fcbDebitNo.SelectedValue = 0

            sbrDataGuard()
            sbrVariable()
        End If
    End Sub
    Private Sub fcbDebitNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDebitNo.SelectedIndexChanged
        If IsNumeric(fcbDebitNo.SelectedValue) And fcbDebitNo.NotLoadDataSet Then
            sbrDataGuard()
            sbrVariable()
        End If

    End Sub
    Private Sub fcbDebitNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbDebitNo.KeyUp
        If Trim(fcbDebitNo.Text).Length = iDebitNoLen Then
            iLastDebitInstID = clsEagle.取材料差異索款指示證(fcbDebitNo.Text)

            'Check if that DEBIT NO can be use to some record
            clsEagle.讀供應商帳單指示(iLastDebitInstID)
            ' If the looked-up note is not marked as printed, the debit selection is cleared.
            If clsEagle.pbDebitInstPrint = False Then
                fcbDebitNo.SelectedValue = 0
            End If

            fcbSupplierWithDebit.SelectedValue = 0
            fcbSupplierWithDebit.SelectedValue = clsEagle.piSupplierID
            fcbDebitNo.SelectedValue = iLastDebitInstID

            sbrDataGuard()
            sbrVariable()
        End If

    End Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabelForm As New frmChangeLabel
        With frmChangeLabelForm
            .rfrmScannedForm = Me        ' the parent form will be passed to the Change Label form
            .ShowDialog()

            ' An empty rsNewText means the dialog returned no new label, so nothing is
            ' re-translated.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
            End If

        End With
        frmChangeLabelForm.Dispose()
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim wkfrmHelpForm As New frmHelp
        With wkfrmHelpForm
            ' Loads the help title and note stored under this form's name.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            Dim lstLst As ListBox.ObjectCollection
            lstLst = .lstStatus.Items

            lstLst = Nothing

            .ShowDialog()
        End With
        wkfrmHelpForm.Dispose()
    End Sub

    ''' <summary>
    ''' Runs only after the user confirms with OK in the message box.
    ''' </summary>
    Private Sub btnAllowRePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Debit Note # '") & fcbDebitNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OKCancel + MsgBoxStyle.DefaultButton1, clsEagle.譯句子("Reprint Discrepancy Debit Note"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbDebitNo
                ' The flag is cleared before the reload, so the list is rebuilt from the updated
                ' data.
                clsEagle.標材料差異索款指示已列印(.SelectedValue, False)
                .DisplayField = .eField.索款指示證號碼
                .LoadDataSet()

                ' LoadDataSet does not keep the supplier view, so the current supplier filter is
                ' applied again here.
                If CInt(fcbSupplierWithDebit.SelectedValue) = 0 Then
                    .ViewBySupplierID = -1
                Else
                    .ViewBySupplierID = CInt(fcbSupplierWithDebit.SelectedValue)
                End If
            End With
            sbrDataGuard()
            sbrVariable()
        End If


    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region " Functions "
    ''' <summary>
    ''' Enables the button only for a positive selected ID; for example, 0 after a reset disables
    ''' it.
    ''' </summary>
    Private Sub sbrDataGuard()
        If CInt(fcbDebitNo.SelectedValue) > 0 Then
            btnAllowRePrint.Enabled = True
        Else
            btnAllowRePrint.Enabled = False
        End If
    End Sub
#End Region

End Class
