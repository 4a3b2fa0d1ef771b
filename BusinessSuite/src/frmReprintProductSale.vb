''' <summary>
''' A form for choosing a product sale, either through a customer list or by typing its sale number,
''' and confirming that the sale may be printed again. On load it gives the data helpers and both
''' filtered combo boxes the shared connection settings, applies tooltips and translations, and
''' reads the sale-number format. The combo change handlers and the typed-number lookup keep the
''' customer and sale lists in step. Each path ends in sbrDataGuard, which enables the reprint
''' button only while a sale is selected, and sbrVariable, which shows debug ids in the title in
''' design mode.
''' </summary>
Public Class frmReprintProductSale

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' clsEagle is shared state: lookup methods store their results on it (pbDataRead, psFirstNo,
    ''' piCustomerID, pbSaleInstPrint), and callers read those properties right after each call.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Holds the sale instance id found by the typed-number lookup in fcbSaleNo_KeyUp, so it can be
    ''' selected again after the customer filter changes.
    ''' </summary>
    Private iLastSaleInstID As Integer

    Private bNotInitialize As Boolean

    Private mbrOkCancel As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control

    Private sFirstSaleNo As String
    Private iPrefixLen, iDigitLen As Short
    ''' <summary>
    ''' Example: prefix length 1 and digit length 6 give 1 + 2 + 6 = 9, the length of the default
    ''' "S" + two-digit organization + "000001".
    ''' </summary>
    Private iSaleNoLen As Short             '設定貨單號碼長度

    Private MDI As New mdiBusinessSuite

    Private Sub sbrVariable()
        ' Runs only when mdiBusinessSuite.DESIGN is set; CInt turns an empty customer selection
        ' into 0.
        If mdiBusinessSuite.DESIGN Then MyClass.Text = "SalInstID:" & fcbSaleNo.SelectedValue & "  CusID:" & CInt(fcbCustomerWithSale.SelectedValue) & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
    End Sub

    Private Sub sbrApplyConfig()
        '從組態中得到設定

        Dim clsEagle As EagleClass
        clsEagle = Me.clsEagle
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With
        ' Clears only the local alias; the field keeps the configured instance.
        clsEagle = Nothing

        Dim clsMDI As clsMDIClass
        clsMDI = Me.clsMDI
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        clsMDI = Nothing

        With Me.fcbCustomerWithSale
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.True
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CompanyNameBranch
            .LoadDataSet()
        End With
        With Me.fcbSaleNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.True
            ' Restricts the sale list to the start and end dates of the current data period.
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
            .LoadDataSet()
        End With

    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' The tooltip is help text looked up by form name and control name, then translated. Recursion
    ''' goes only into controls whose exact runtime type is listed in ContainerType, because
    ''' Array.IndexOf compares types without matching subclasses.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, Me.clsEagle.譯句子(Me.clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(Me.clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyInitialize()
        With Me.clsEagle
            .讀自動號碼("Sale No", mdiBusinessSuite.ORGANIZATION_ID)
            '如果讀不到資料則,使用預設值(Program)
            If Not .pbDataRead Then
                Me.sFirstSaleNo = "S" & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "000001"
            Else : Me.sFirstSaleNo = .psFirstNo
            End If
            ' The lengths are copied even when nothing was read, so iSaleNoLen then comes from
            ' whatever values clsEagle holds.
            Me.iPrefixLen = .piPrefixLength
            Me.iDigitLen = .piDigitLength
            Me.iSaleNoLen = .piPrefixLength + 2 + .piDigitLength
        End With
    End Sub

    ''' <summary>
    ''' The order matters: connection settings must be in place before tooltips and translation load
    ''' their data, and the sale-number length must be known before the key-up lookup can match
    ''' input.
    ''' </summary>
    Private Sub frmResetSaleOrderLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Me.sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call Me.sbrControlSetting()
        Me.clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Call Me.sbrApplyInitialize()

        '禁止查詢時,由客戶自動限制
        Me.fcbSaleNo.ViewByCustomerID = -2

        Me.bNotInitialize = True
        Call Me.sbrDataGuard()
        Call sbrVariable()
    End Sub

    Private Sub frmReprintProductSale_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's name from the shared open-form list kept by mdiBusinessSuite.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(CType(Me.Name, Object))
    End Sub

#Region " COMBOBOX - CHANGE "

    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithSale.SelectedIndexChanged
        ' NotLoadDataSet keeps this handler idle while the list is being filled. Customer 0 sets
        ' the sale filter to -1; any other value filters sales by that customer.
        If IsNumeric(Me.fcbCustomerWithSale.SelectedValue) And Me.fcbCustomerWithSale.NotLoadDataSet Then
            If CInt(Me.fcbCustomerWithSale.SelectedValue) = 0 Then Me.fcbSaleNo.ViewByCustomerID = -1 Else Me.fcbSaleNo.ViewByCustomerID = CInt(Me.fcbCustomerWithSale.SelectedValue)
            Call Me.sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbSaleNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSaleNo.SelectedIndexChanged
        If IsNumeric(Me.fcbSaleNo.SelectedValue) And Me.fcbSaleNo.NotLoadDataSet Then
            Call Me.sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub fcbSaleNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbSaleNo.KeyUp
        ' The lookup runs only once the trimmed text has exactly the configured sale-number
        ' length.
        If Trim(Me.fcbSaleNo.Text).Length = Me.iSaleNoLen Then
            With clsEagle
                Me.iLastSaleInstID = .取產品銷售指示證(fcbSaleNo.Text)
                .讀產品銷售指示(Me.iLastSaleInstID)
                If Not .pbSaleInstPrint Then Me.fcbSaleNo.SelectedValue = 0
            End With
            ' Setting 0 first makes the value change even when the sale belongs to the customer
            ' already selected. The change handler then runs and refilters the sale list before
            ' the sale is selected.
            Me.fcbCustomerWithSale.SelectedValue = 0
            Me.fcbCustomerWithSale.SelectedValue = clsEagle.piCustomerID
            Me.fcbSaleNo.SelectedValue = Me.iLastSaleInstID
            Call Me.sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

#End Region

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                Me.clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Gives clsEagle the shared translation set again after the labels were changed.
                Me.clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            .Dispose()
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            ' Form name serves as both keys of the help lookup.
            Me.clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = Me.clsEagle.psHelpTipTitle
            .txtHelpNote.Text = Me.clsEagle.psHelpTipNote

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        Me.mbrOkCancel = MsgBox(Me.clsEagle.譯句子("Sale # '") & fcbSaleNo.Text & Me.clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OkCancel, Me.clsEagle.譯句子("Reprint Product Sale"))

        If Me.mbrOkCancel = MsgBoxResult.Ok Then
            With fcbSaleNo
                ' Passes False to the print-marking call for the selected sale. The list is then
                ' reloaded and the customer filter set again, so the changed sale's print state is
                ' reflected.
                clsEagle.標產品銷售指示已列印(CInt(.SelectedValue), False)
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.SaleNo
                .LoadDataSet()
                .ViewByCustomerID = CInt(fcbCustomerWithSale.SelectedValue)
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()
        ' An empty selection converts to 0, which keeps the reprint button disabled.
        If CInt(Me.fcbSaleNo.SelectedValue) > 0 Then
            Me.btnAllowRePrint.Enabled = True
        Else : Me.btnAllowRePrint.Enabled = False
        End If
    End Sub

End Class
