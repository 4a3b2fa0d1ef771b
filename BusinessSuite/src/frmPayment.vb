' Edits payment methods listed in grdPayment, either for the current organization or for
' organization 0 when "Same as HQ" is checked. On load it reads options, configures the grid,
' loads the payments and copies the current row into the edit fields. Grid clicks and cell moves
' copy the selected row into the fields through sbrToText_PaymentGrid, and typing sets
' bDataChanged. After each step sbrDataGuard recomputes the Add, Correct and Delete buttons. The
' flags bNotInitialize, bReset and bToTextSub stop change tracking while the form itself writes to
' the controls. Add, Correct and Delete call clsEagle, check pbSuccess, reload the grid and then
' resync the fields.
Option Strict Off
Option Explicit On

Public Class frmPayment
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' sbrApplyOption gives clsEagle its connection settings, and Load calls it first, before any
    ''' other use of clsEagle.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' This is the ID of the row shown in the edit fields. batReset sets it to -1, and sbrDataGuard
    ''' treats any value of 0 or less as no existing record, which means add mode.
    ''' </summary>
    Private iPaymentID As Short
    ''' <summary>
    ''' This stays False until Load has loaded the grid and filled the fields. Grid, checkbox and
    ''' text handlers check it, so changes made during setup are not treated as user edits.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' CurrentCellChanged sets this after it has already resynced the fields, so the MouseUp that
    ''' follows skips a second pass. MouseUp and Leave clear it.
    ''' </summary>
    Private bCellChange As Boolean
    Private bReset As Boolean
    ''' <summary>
    ''' This is True only while sbrToText_PaymentGrid writes to the controls. TextChanged and
    ''' sbrDataGuard ignore events raised during that time.
    ''' </summary>
    Private bToTextSub As Boolean
    Private bGlobalUser As Boolean
    Private bPaymentUsed As Boolean
    Private bNonStdPaymentUsed As Boolean
    ''' <summary>
    ''' The Closing handler checks this to ask before discarding edits. Copying a row in, resetting
    ''' and saving all clear it.
    ''' </summary>
    Private bDataChanged As Boolean
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As Control
    Private sCurrencyFormat, sPercentFormat As String

    Private MDI As New mdiBusinessSuite

    ''' <summary>
    ''' Shows the current ID and used flag in the caption, only when DESIGN is set.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "PayID:" & iPaymentID & "  Used:" & bPaymentUsed
        End If
    End Sub

    Private Sub sbrApplyOption()
        With clsEagle
            'Declare Connection
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            'Load Option
            sCurrencyFormat = "n" & .取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sPercentFormat = "p" & .取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            chkPaySameHQ.Checked = .取選擇值("chkPaySameHQ", mdiBusinessSuite.ORGANIZATION_ID)
            With nudPaymentCharge
                .Enabled = clsEagle.取選擇值("chkProductCharge", mdiBusinessSuite.ORGANIZATION_ID)
                .Value = clsEagle.取選擇值("nudCharge", mdiBusinessSuite.ORGANIZATION_ID)
                .Increment = clsEagle.取選擇值("nudChargeStep", mdiBusinessSuite.ORGANIZATION_ID)
                ' The charge is shown as a percent number, so it uses the percent decimal setting.
                ' It is stored as a fraction, as Add and Correct divide it by 100.
                .DecimalPlaces = clsEagle.取選擇值("nudPercentDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            End With

            'Checking User Global Right
            bGlobalUser = .取用戶全球權限(.取員工人物證(mdiBusinessSuite.EMPLOYEE_ID))

            'Checking the used or not of HQ DETAIL
            If mdiBusinessSuite.ORGANIZATION_ID = 0 Then
                chkPaySameHQ.Visible = False
            ' Once 查非標準付款已使用 reports true for this organization, the checkbox is locked. The help
            ' panel explains that "Same as HQ" can't be unchecked after that point.
            ElseIf .查非標準付款已使用(mdiBusinessSuite.ORGANIZATION_ID) Then
                bNonStdPaymentUsed = True
                chkPaySameHQ.Enabled = False
            End If
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrApplyConfig()
        With grdPayment
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = 0
            .CurrencyFormat = sCurrencyFormat
            .PercentFormat = sPercentFormat
            ' Sets the grid filter: organization 0 when "Same as HQ" is checked, otherwise the
            ' current organization.
            If chkPaySameHQ.Checked Then
                .FindByORGANIZATION_ID = 0
            Else
                .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            End If
            .ShowColumn = 0
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a tooltip on each control, then recurses into its children. It only does so when the
    ''' control's exact runtime type is listed in ContainerType, because Array.IndexOf compares Type
    ''' objects, so subclasses of a container type are not descended.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters. Options come before config because config reads the format strings and
    ''' the checkbox state. bNotInitialize is set only after LoadPayment, so grid events raised
    ''' while loading are ignored. bDataChanged is cleared after the first row is copied in.
    ''' </summary>
    Private Sub frmPaymentMethodEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        grdPayment.LoadPayment()

        bNotInitialize = True
        Call sbrToText_PaymentGrid()
        bDataChanged = False
        Call sbrDataGuard()
        Call sbrVariable()

        txtPaymentMode.Focus()
    End Sub

    ''' <summary>
    ''' If there are unsaved edits, answering No cancels the close. Otherwise the checkbox state is
    ''' saved with 維選擇, and the form name is removed from the open-form list, on both paths.
    ''' </summary>
    Private Sub frmPaymentMethodEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, chkPaySameHQ.Name, chkPaySameHQ.Checked.ToString, EagleClass.ePOP.NONE)

                Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            clsEagle.維選擇(mdiBusinessSuite.ORGANIZATION_ID, chkPaySameHQ.Name, chkPaySameHQ.Checked.ToString, EagleClass.ePOP.NONE)

            Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' Resyncs only when the grid is not loading its data set and the form has finished loading.
    ''' </summary>
    Private Sub grdPayment_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPayment.CurrentCellChanged
        If grdPayment.NotLoadDataSet And bNotInitialize Then
            bCellChange = True

            Call sbrToText_PaymentGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' MouseUp resyncs only when no cell change has already done so, for example when the user
    ''' clicks again on the row that is already current.
    ''' </summary>
    Private Sub grdPayment_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPayment.MouseUp
        If bCellChange = False Then
            Call sbrToText_PaymentGrid()
            Call sbrDataGuard()
            Call sbrVariable()
        End If
        bCellChange = False
    End Sub

    ''' <summary>
    ''' Reapplies the column layout after a resize, but only once loading is done.
    ''' </summary>
    Private Sub grdPayment_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPayment.SizeChanged
        With grdPayment
            If bNotInitialize Then
                .ShowColumn = 0
            End If
        End With
    End Sub

    Private Sub grdPayment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPayment.Leave
        bCellChange = False
    End Sub

    ''' <summary>
    ''' One handler covers all five edit controls. Only user edits count, because changes made
    ''' during loading, batReset or a row copy are filtered out.
    ''' </summary>
    Private Sub txtPaymentModeFee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaymentNote.TextChanged, txtPaymentMode.TextChanged, numPaymentFee.TextChanged, nudPaymentTerm.TextChanged, nudPaymentCharge.TextChanged
        If bNotInitialize And bReset = False And bToTextSub = False Then
            bDataChanged = True
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Reformats a valid number with the currency format. With "n2", "1234.5" becomes "1,234.50".
    ''' </summary>
    Private Sub numPaymentFee_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPaymentFee.LostFocus
        With numPaymentFee
            If .IsNumber Then .Text = Format(CDec(.Text), sCurrencyFormat)
        End With
    End Sub

    ''' <summary>
    ''' Switching the filter reloads the grid and copies its new current row into the fields. The
    ''' row copy clears bDataChanged, so it is set again here, and closing will then prompt, since
    ''' the checkbox is saved on close.
    ''' </summary>
    Private Sub chkPaySameHQ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPaySameHQ.CheckedChanged
        If bNotInitialize Then
            With grdPayment
                If chkPaySameHQ.Checked Then
                    .FindByORGANIZATION_ID = 0
                Else
                    .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
                End If
                .LoadPayment()
            End With
            Call sbrToText_PaymentGrid()
            If bReset = False And bToTextSub = False Then bDataChanged = True
            Call sbrDataGuard()
        End If
    End Sub

    ''' <summary>
    ''' The label change is applied only when the dialog returns new text. When rbReverse is set,
    ''' the grid columns are rebuilt and the whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel
        With frm
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdPayment.ShowColumn = 0
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The three status panels are filled only when a record is loaded, that is when iPaymentID is
    ''' 0 or more. After batReset only the title and note appear.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp
        With frm
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            If iPaymentID >= 0 Then
                With .pnlName
                    .Text = grdPayment.psPaymentMode
                End With

                With .pnlStatus1
                    If bPaymentUsed Then
                        .Text = clsEagle.譯句子("Payment used")
                    Else
                        .Text = clsEagle.譯句子("Payment never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't Delete if used")
                End With

                With .pnlStatus2
                    If bNonStdPaymentUsed Then
                        .Text = clsEagle.譯句子("Start use HQ Payment Mode")
                    Else
                        .Text = clsEagle.譯句子("HQ Payment Mode never use")
                    End If
                    .ToolTipText = clsEagle.譯句子("Can't uncheck 'Same as HQ' after start use HQ Payment Mode")
                End With

                With .pnlStatus3
                    If bGlobalUser Then
                        .Text = clsEagle.譯句子("Global User")
                    Else
                        .Text = clsEagle.譯句子("Not Global User")
                    End If
                    .ToolTipText = clsEagle.譯句子("Only Global User can edit HQ Payment Mode")
                End With
            End If

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Clears the fields while bReset is True, so TextChanged ignores them. Setting iPaymentID to
    ''' -1 puts sbrDataGuard into add mode. Callers must run sbrDataGuard afterwards, because it is
    ''' skipped while bReset is set.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iPaymentID = -1
        numPaymentFee.Text = Format(0, sCurrencyFormat)
        nudPaymentTerm.Text = 0
        nudPaymentCharge.Text = 0
        txtPaymentMode.ResetText()
        txtPaymentNote.ResetText()
        bPaymentUsed = False
        bNonStdPaymentUsed = False
        bDataChanged = False
        bReset = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call batReset()
        Call sbrDataGuard()
        Call sbrVariable()
        txtPaymentMode.Focus()
    End Sub

    ''' <summary>
    ''' A global user with "Same as HQ" checked saves under organization 0; everyone else saves
    ''' under the current organization. The charge is saved as a fraction, so a displayed 5 is
    ''' stored as 0.05.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        With clsEagle
            If chkPaySameHQ.Checked And bGlobalUser Then
                Call .增付款(0, txtPaymentMode.Text, CShort(nudPaymentTerm.Value), CDec(numPaymentFee.Text), nudPaymentCharge.Value / 100, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            Else
                Call .增付款(mdiBusinessSuite.ORGANIZATION_ID, txtPaymentMode.Text, CShort(nudPaymentTerm.Value), CDec(numPaymentFee.Text), nudPaymentCharge.Value / 100, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            End If
            If .pbSuccess Then
                With grdPayment
                    .LoadPayment()
                    ' After the reload, the last row is selected if the grid shows any rows. The
                    ' fields are then cleared for the next entry.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
                End With
                Call batReset()
                Call sbrDataGuard()
                Call sbrVariable()
                grdPayment.Focus()
            End If
        End With
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        With clsEagle
            If chkPaySameHQ.Checked And bGlobalUser Then
                Call .改付款(iPaymentID, 0, txtPaymentMode.Text, CShort(nudPaymentTerm.Value), CDec(numPaymentFee.Text), nudPaymentCharge.Value / 100, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            Else
                Call .改付款(iPaymentID, mdiBusinessSuite.ORGANIZATION_ID, txtPaymentMode.Text, CShort(nudPaymentTerm.Value), CDec(numPaymentFee.Text), nudPaymentCharge.Value / 100, txtPaymentNote.Text, EagleClass.ePOP.ALL)
            End If
            If .pbSuccess Then
                With grdPayment
                    .LoadPayment()
                    ' Reselects a row by passing the old RowIndex and the last index (RowCount -
                    ' 1) to 修超出為正整數. Fields are then refilled from that row and marked unchanged.
                    If .VisibleRowCount > 0 Then .CurrentRowIndex = clsNebula.修超出為正整數(.RowIndex, .RowCount - 1)
                End With
                Call sbrToText_PaymentGrid()
                bDataChanged = False
                Call sbrDataGuard()
                Call sbrVariable()
                grdPayment.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Asks for OK before deleting. The deleted row is identified by iPaymentID, and the message
    ''' uses the mode name from the grid.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim grd As EagleControlLibrary.PaymentGrid
        With clsEagle
            mbrOkCancel = MsgBox("'" & grdPayment.psPaymentMode & .譯句子("’ will be deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Payment Method"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Call .刪付款(iPaymentID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    grd = grdPayment
                    grd.LoadPayment()
                    grd = Nothing
                    Call sbrToText_PaymentGrid()
                    bDataChanged = False
                    Call sbrDataGuard()
                    Call sbrVariable()
                    grdPayment.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' TransferToVariable fills the grid's ps, pi, pm, pc and pt properties, which are read
    ''' afterwards. The used flag is checked again for each row. The stored charge fraction is
    ''' multiplied by 100 for display, so 0.05 shows as 5.
    ''' </summary>
    Private Sub sbrToText_PaymentGrid()
        bToTextSub = True
        With grdPayment
            .TransferToVariable()
            .CaptionText = clsEagle.譯句子("Payment Mode: ") & .psPaymentMode
            iPaymentID = .piPaymentID
            bPaymentUsed = clsEagle.查付款已使用(iPaymentID)
            txtPaymentMode.Text = .psPaymentMode
            With nudPaymentTerm
                .Text = 0
                .Value = grdPayment.piPaymentTerm
            End With
            numPaymentFee.Text = Format(.pmPaymentFee, sCurrencyFormat)
            With nudPaymentCharge
                .Text = 0
                .Value = grdPayment.pcPaymentCharge * 100
            End With
            txtPaymentNote.Text = .ptPaymentNote
        End With
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>
    ''' Returns True when the mode name is blank or only spaces, or when any of the three numeric
    ''' controls reports an error. Or evaluates every operand here.
    ''' </summary>
    Private Function fxDataError() As Boolean
        Return Trim(txtPaymentMode.Text) = "" Or numPaymentFee.IsError Or nudPaymentTerm.IsError Or nudPaymentCharge.IsError
    End Function

    ''' <summary>
    ''' With no record loaded, only Add can be enabled. With a record loaded, only Correct and
    ''' Delete can be, and Delete also needs the payment to be unused. At an organization other than
    ''' 0, "Same as HQ" checked and a non-global user disables all three buttons.
    ''' </summary>
    Private Sub sbrDataGuard()
        If bToTextSub = False And bReset = False And bNotInitialize Then
            If iPaymentID <= 0 Then '不存在或未揀的記錄
                If fxDataError() Or (chkPaySameHQ.Checked _
                                                    And mdiBusinessSuite.ORGANIZATION_ID <> 0 _
                                                    And bGlobalUser = False) Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                End If
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                If fxDataError() Or (chkPaySameHQ.Checked _
                                                    And mdiBusinessSuite.ORGANIZATION_ID <> 0 _
                                                    And bGlobalUser = False) Then
                    btnCorrect.Enabled = False
                Else
                    btnCorrect.Enabled = True
                End If
                If bPaymentUsed Or (chkPaySameHQ.Checked _
                                                    And mdiBusinessSuite.ORGANIZATION_ID <> 0 _
                                                    And bGlobalUser = False) Then
                    btnDelete.Enabled = False
                Else
                    btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub

End Class
