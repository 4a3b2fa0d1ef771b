''' <summary>
''' Lets the user pick a delivery order and clear its printed mark so that it can be printed again.
''' On load, connection settings from mdiBusinessSuite are copied into clsEagle, clsMDI and the two
''' field combo boxes, which then load their lists. The form then optionally attaches tooltips,
''' translates its controls and reads the delivery number format. Choosing a customer narrows the
''' delivery list. Typing a full-length number in the delivery box selects that order and its
''' customer. Every change ends in sbrDataGuard, which enables the reprint button only while a
''' delivery is chosen.
''' </summary>
Public Class frmReprintDeliveryOrder
    Inherits System.Windows.Forms.Form

#Region "變數宣告 Form Variables "

    Dim clsEagle As EagleClass
    Dim clsNebula As NebulaClassLibrary.NebulaClass
    Dim clsMDI As clsMDIClass
    ''' <summary>
    ''' ID found for the number typed into fcbDeliveryNo; KeyUp sets it and then selects it again
    ''' after the customer change has cleared the delivery box.
    ''' </summary>
    Dim iLastDeliveryInstID As Integer
    Dim bNotInitialize As Boolean
    Dim mbrOkCancel As MsgBoxResult

    Dim ctlForm As Control
    Dim ctlContainer As Control
    Dim sFirstDeliveryNo As String
    Dim iPrefixLen As Short
    Dim iDigitLen As Short
    ''' <summary>
    ''' Exact trimmed text length at which KeyUp treats the delivery box text as a complete number
    ''' and looks it up.
    ''' </summary>
    Dim iDeliveryNoLen As Short
    Dim MDI As mdiBusinessSuite
#End Region

    ''' <summary>
    ''' The helper classes are created here so they exist before Load runs sbrApplyConfig.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '在 InitializeComponent() 呼叫之後加入任何建構函式程式碼
        clsEagle = New EagleClass
        clsNebula = New NebulaClassLibrary.NebulaClass
        clsMDI = New clsMDIClass
        MDI = New mdiBusinessSuite
        InitializeComponent()

    End Sub

#Region "子程式 Subroutines"

    Private Sub sbrVariable()
        '檢視後務窗體之變數
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "DelInstID:" & fcbDeliveryNo.SelectedValue & "  CusID:" & CInt(fcbCustomerWithDelivery.SelectedValue) & "   Org:" & mdiBusinessSuite.ORGANIZATION_ID
        End If
    End Sub

    ''' <summary>
    ''' Must run before any lookup. Each data object is given the same server, database and
    ''' credentials, and each combo is then filled through LoadDataSet.
    ''' </summary>
    Private Sub sbrApplyConfig()
        '設定元件檔
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With 'clsEagle

        '初始化 Class clsMDI
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With 'clsMDI

        '下拉表設定
        With fcbCustomerWithDelivery
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CUSTOMER_BRANCH_ID_CompanyNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CUSTOMER_BRANCH_ID_CompanyNameBranch
            .LoadDataSet()
        End With 'fcbCustomerWithDelivery


        With fcbDeliveryNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DELIVERY_INST_ID_DeliveryNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByPrint = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            ' The delivery list covers only the dates from the start to the end of the current
            ' data period, both computed by clsNebula.
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.DELIVERY_INST_ID_DeliveryNo
            .LoadDataSet()
        End With 'fcbDeliveryNo
    End Sub

    Private Sub sbrControlSetting()
        '設定幫助之秘密。只當系統參數設為'顯示工具提示'時才執行
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Recursive. Each control gets a tooltip whose text is looked up by form name and control name
    ''' and then translated. The scan descends only into controls whose type appears in
    ''' clsMDI.ContainerType, so children of other controls get no tip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        '輔助秘密，測試物件有否子控制單位
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                '看是否容器組群
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyInitialize()
        '初始化表單
        With clsEagle
            .讀自動號碼("Delivery No", mdiBusinessSuite.ORGANIZATION_ID)
            If .pbDataRead Then
                sFirstDeliveryNo = .psFirstNo
            Else
                ' Used when no numbering record is read. For example, organization 3 gives
                ' "D03000001".
                sFirstDeliveryNo = "D" & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "000001"
            End If
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
            ' For example, a prefix length of 1 and a digit length of 6 give 9, the length of the
            ' fallback "D03000001". The 2 covers the two-digit organization part.
            iDeliveryNoLen = .piPrefixLength + 2 + .piDigitLength
        End With 'clsEagle
    End Sub

#End Region

#Region "事件程式 Event Subroutines"

    Private Sub frmResetDeliveryOrderLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '載入窗口

        Call sbrApplyConfig()

        '設定表格所有工具幫助
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()

        '翻譯表格所有物件
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        '初始化表格及讀入原始資料
        Call sbrApplyInitialize()

        ' -1 is the filter used whenever no customer is chosen, which matches the mapping of
        ' customer value 0 in the customer handler.
        fcbDeliveryNo.ViewByCustomerID = -1
        bNotInitialize = True

        '初始設定
        sbrDataGuard()
        Call sbrVariable()

    End Sub
    Private Sub frmReprintDeliveryOrder_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '刪除本窗口之開啟記錄
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    ''' <summary>
    ''' The body runs only when the value is numeric and NotLoadDataSet is true. Because And is
    ''' used, both conditions are always evaluated.
    ''' </summary>
    Private Sub fcbCustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCustomerWithDelivery.SelectedIndexChanged
        '顧客名稱轉變

        If IsNumeric(fcbCustomerWithDelivery.SelectedValue) And fcbCustomerWithDelivery.NotLoadDataSet Then
            If CInt(fcbCustomerWithDelivery.SelectedValue) = 0 Then
                fcbDeliveryNo.ViewByCustomerID = -1
            Else
                fcbDeliveryNo.ViewByCustomerID = CInt(fcbCustomerWithDelivery.SelectedValue)
            End If
            '把顯示的 Delivery No 清除
            fcbDeliveryNo.SelectedValue = 0
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    Private Sub fcbDeliveryNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDeliveryNo.SelectedIndexChanged
        '送貨指示轉變
        If IsNumeric(fcbDeliveryNo.SelectedValue) And fcbDeliveryNo.NotLoadDataSet Then
            '檢查是否完成交貨指示證
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    ''' <summary>
    ''' Selecting an order by typing is handled here. The handler waits until the trimmed text has
    ''' exactly iDeliveryNoLen characters, then resolves the number to an ID and reads that order.
    ''' </summary>
    Private Sub fcbDeliveryNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbDeliveryNo.KeyUp
        '鍵盤KeyUp引發事件
        '解決不能直接下拉選單選產品貨單號碼
        If Trim(fcbDeliveryNo.Text).Length = iDeliveryNoLen Then
            iLastDeliveryInstID = clsEagle.取產品交貨指示證(fcbDeliveryNo.Text)
            clsEagle.讀產品交貨指示(iLastDeliveryInstID)
            ' An order whose printed flag is off is cleared from the box.
            If clsEagle.pbDeliveryInstPrint = False Then
                fcbDeliveryNo.SelectedValue = 0
            End If

            ' Setting 0 first ensures the customer SelectedIndexChanged fires even when this
            ' customer is already selected. That handler refilters the list and clears the
            ' delivery box, so the next line must come after it to restore the delivery.
            fcbCustomerWithDelivery.SelectedValue = 0
            fcbCustomerWithDelivery.SelectedValue = clsEagle.piCustomerID
            fcbDeliveryNo.SelectedValue = iLastDeliveryInstID

            '檢查是否完成交貨指示證
            Call sbrDataGuard()
            Call sbrVariable()

        End If

    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        '改變Label 字Text
        Dim frmChangeLabel As frmChangeLabel = New frmChangeLabel

        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' Empty text means the dialog produced no change, so nothing is retranslated.
            If .rsNewText <> "" Then
                '改變本Form 之所有Menu Control 
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' clsEagle's Translate is reassigned from the shared dataset after the affected
                ' controls are changed.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With 'frmChangeLabel
        frmChangeLabel.Dispose()

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        '顯示幫助

        Dim frmHelp As New frmHelp

        With frmHelp
            ' The form's own name is used as both keys, so the help shown is for the form as a
            ' whole. Title and note are then read back from clsEagle.
            clsEagle.讀幫助(Me.Name, Me.Name)

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()

        End With 'frmHelp
        frmHelp.Dispose()

    End Sub

    Private Sub btnAllowRePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllowRePrint.Click
        '可重新列印
        mbrOkCancel = MsgBox(clsEagle.譯句子("DO # '") + fcbDeliveryNo.Text + clsEagle.譯句子("' will allow to Re-Print!"), MsgBoxStyle.OKCancel, clsEagle.譯句子("Reprint Delivery Order"))
        If mbrOkCancel = MsgBoxResult.Ok Then
            With fcbDeliveryNo
                ' Clears the printed mark of the selected order.
                clsEagle.標產品交貨指示已列印(.SelectedValue, False)
                '重新讀取下拉表
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.DELIVERY_INST_ID_DeliveryNo
                .LoadDataSet()
                ' After the reload the customer filter is applied again, using the same 0 to -1
                ' mapping as the customer handler.
                .ViewByCustomerID = IIf(CInt(fcbCustomerWithDelivery.SelectedValue) = 0, -1, CInt(fcbCustomerWithDelivery.SelectedValue))
            End With
            Call sbrDataGuard()
            Call sbrVariable()
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '玻離窗體
        Me.Close()

    End Sub
#End Region

#Region "資料檢查"

    ''' <summary>
    ''' Enables reprint only for a delivery ID above 0. A value of 0, which the handlers use to
    ''' clear the selection, disables the button.
    ''' </summary>
    Private Sub sbrDataGuard()
        '------------------------------------------------------------------------------
        '                            資料有效檢查子程式
        '------------------------------------------------------------------------------
        '註釋：本窗口負責檢查所輸入的資料是否有效，並顯示出來

        If CInt(fcbDeliveryNo.SelectedValue) > 0 Then
            btnAllowRePrint.Enabled = True
        Else
            btnAllowRePrint.Enabled = False
        End If

    End Sub

#End Region
End Class
