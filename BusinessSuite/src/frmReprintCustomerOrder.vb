' Lets the user pick a customer and one of its orders, then calls 標客戶訂單指示已列印 with that order's ID
' and False after confirmation. On load, sbrApplyConfig gives the helper objects and both combo
' boxes their connection settings and loads their lists. Tooltips and label translation are then
' applied. Picking a customer narrows the order list through ViewByCustomerID. Every change ends
' with sbrDataGuard, which enables the button, and sbrVariable, which refreshes the title.
Imports EagleControlLibrary.FieldComboBox
Imports Business_Suite.mdiBusinessSuite

Partial Public Class frmReprintCustomerOrder

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Declarations "

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private iLastOrderInstID As Integer
    Private bNotInitialize As Boolean
    Private mbrOkCancel As MsgBoxResult
    ''' <summary>
    ''' Only serve as loop variables for sbrControlSetting and sbrScanControl. Each For Each keeps
    ''' its own enumerator, so the recursive reuse of ctlContainer does not disturb outer loops.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
    Private sFirstOrderNo As String
    Private MDI As New mdiBusinessSuite

#End Region

#Region " Set Session Variable "

    ''' <summary>
    ''' Only when DESIGN is True, shows the selected order ID, customer ID and organization in the
    ''' title bar; otherwise the title is left alone.
    ''' </summary>
    Private Sub sbrVariable()
        If DESIGN = True Then
            Me.Text = "OrderInstID:" & fcbOrderNo.SelectedValue & "  CusID:" & CInt(fcbCustomerWithOrder.SelectedValue) & "   Org:" & ORGANIZATION_ID
        End If
    End Sub

#End Region

#Region " Apply Config "

    ''' <summary>
    ''' Must run before either combo box is used, because LoadDataSet needs the server settings set
    ''' just above it. Both lists are limited to ORGANIZATION_ID and to entries with FindByPrint set
    ''' to Yes.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With clsEagle
            .ServerName = SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        With fcbCustomerWithOrder
            .ServerName = SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.CompanyNameBranch
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByPrint = eBoolean.Yes
            .DisplayField = eField.CompanyNameBranch
            .LoadDataSet()
        End With

        With fcbOrderNo
            .ServerName = SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eField.OrderNo
            .FindByORGANIZATION_ID = ORGANIZATION_ID
            .FindByPrint = eBoolean.Yes
            ' The order list is further limited to the start and end dates that clsNebula derives
            ' from DATA_PERIOD.
            .FindFromDate = clsNebula.取時期之開始日(DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(DATA_PERIOD)
            .DisplayField = eField.OrderNo
            .LoadDataSet()
        End With

    End Sub

#End Region

#Region " Control Setting "

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

#End Region

#Region " Scan Control "

    ''' <summary>
    ''' Sets each control's tooltip to the translated help text stored for this form and control
    ''' name. It recurses only into controls whose exact type is listed in clsMDI.ContainerType.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Configuration must come first, so the combo boxes are loaded before translation, filtering
    ''' and the button check run.
    ''' </summary>
    Private Sub frmResetOrderOrderLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyConfig()
        If SHOW_TOOL_TIP = True Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, TRANSLATE_DATASET)

        bNotInitialize = True
        ' -1 is the value used when no customer is chosen, matching the 0 case in the customer
        ' handler.
        fcbOrderNo.ViewByCustomerID = -1

        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub frmReprintCustomerOrder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Acts only on a numeric value while NotLoadDataSet is True, which skips changes raised while
    ''' the list is still loading. For example, customer 0 sets the order filter to -1, while
    ''' customer 57 sets it to 57.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithOrder.SelectedIndexChanged
        If (IsNumeric(fcbCustomerWithOrder.SelectedValue)) And (fcbCustomerWithOrder.NotLoadDataSet) Then
            If CInt(fcbCustomerWithOrder.SelectedValue) = 0 Then
                fcbOrderNo.ViewByCustomerID = -1
            Else
                fcbOrderNo.ViewByCustomerID = CInt(fcbCustomerWithOrder.SelectedValue)
            End If

            ' Clearing the order selection makes sbrDataGuard disable the button until an order of
            ' the new customer is picked.
            fcbOrderNo.SelectedValue = 0
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbOrderNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbOrderNo.SelectedIndexChanged
        If (IsNumeric(fcbOrderNo.SelectedValue)) And (fcbOrderNo.NotLoadDataSet) Then
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' If the dialog returns non-empty text, the change is applied to the affected controls, and
    ''' clsEagle is given the translation dataset again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If Not .rsNewText = "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = TRANSLATE_DATASET
            End If
        End With
        frmChangeLabel.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp

        With frmHelp
            ' Loads the help title and note for this form before the dialog reads them from
            ' psHelpTipTitle and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items

            End With
            .ShowDialog()
        End With
        frmHelp.Dispose()
    End Sub

    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        mbrOkCancel = MsgBox(clsEagle.譯句子("Order # '") & fcbOrderNo.Text & clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OkCancel, clsEagle.譯句子("Reprint Customer Order"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbOrderNo
                ' Once the call returns, the order list is reloaded so it reflects the change. The
                ' customer filter is then set again in the same way as the customer handler does
                ' it.
                clsEagle.標客戶訂單指示已列印(CInt(.SelectedValue), False)
                .DisplayField = eField.OrderNo
                .LoadDataSet()
                If CInt(fcbCustomerWithOrder.SelectedValue) = 0 Then
                    .ViewByCustomerID = -1
                Else
                    .ViewByCustomerID = CInt(fcbCustomerWithOrder.SelectedValue)
                End If
            End With
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables the button only for a positive order ID, so an ID of 0 from a cleared selection
    ''' keeps it disabled.
    ''' </summary>
    Private Sub sbrDataGuard()
        If CInt(fcbOrderNo.SelectedValue) > 0 Then
            btnAllowRePrint.Enabled = True
        Else
            btnAllowRePrint.Enabled = False
        End If
    End Sub

End Class
