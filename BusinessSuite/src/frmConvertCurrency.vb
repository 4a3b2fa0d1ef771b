''' <summary>
''' A dialog that shows an amount in a currency picked from the symbol combo box and, on confirm,
''' converts a typed amount back into a target currency at a fixed rate date. The Friend fields are
''' how other code in the assembly talks to the form: riToCurrencyID, rdToAmount, rsAmountFormat and
''' ryRateAsAt are read, while rbConvert and rdToAmount are written just before it closes. On Load,
''' connection settings are applied first, then the combo box is filled, then tooltips, translation
''' and the rate-date label are set up.
''' </summary>
Public Class frmConvertCurrency

    Public Sub New()
        MyBase.New()

        '加入建構函式的程式碼
        '呼叫已建立的物件初值設定

        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何程式碼

    End Sub

    Dim clsEagle As New EagleClass '主功能函數
    Dim clsMDI As New clsMDIClass '主功能函數

    Dim bNotInitialize As Boolean

    Dim ctlForm As Control
    Dim ctlContainer As Control
    Friend rbConvert As Boolean

    Friend rsAmountFormat As String
    Friend riToCurrencyID As Short
    Friend rdToAmount As Decimal
    Friend ryRateAsAt As Date
    Dim sDateFormat As String

    Private MDI As New mdiBusinessSuite


    Private Sub sbrVariable()


    End Sub

    Private Sub sbrApplyOption()
        'connection option
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The date format is an option looked up per organization. It drives the rate-date
            ' label built in Load.
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrApplyConfig()


        ' The combo needs its connection properties before LoadDataSet. Setting SelectedValue
        ' afterwards may raise SelectedIndexChanged, which reads rdToAmount, so those fields
        ' should already hold values by then.
        With fcbSymbol

            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Symbol
            .LoadDataSet()

            .SelectedValue = mdiBusinessSuite.CURRENCY_ID

        End With

    End Sub

    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls

            sbrScanControl(ctlForm)

        Next


    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl

            'tooltip
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            ' Array.IndexOf compares Type objects exactly, so only controls whose exact type is
            ' listed are recursed into, not subclasses of those types.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls

                    sbrScanControl(ctlContainer)

                Next
            End If


        End With
    End Sub

    Private Sub frmFormTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'connection option
        sbrApplyOption()
        sbrApplyConfig()

        'customer control setting
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If

        'translater
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        bNotInitialize = True

        ' When no date format option is set, the label falls back to the culture's short date
        ' pattern.
        If sDateFormat = "" Then
            infRateDate.Text = clsEagle.譯句子("Base on '") & ryRateAsAt.Date.ToShortDateString & clsEagle.譯句子("' rate")
        Else
            infRateDate.Text = clsEagle.譯句子("Base on '") & ryRateAsAt.Date.ToString(sDateFormat) & clsEagle.譯句子("' rate")
        End If

        sbrDataGuard()

        'initial variable
        sbrVariable()

        fcbSymbol.Focus()

    End Sub

    Private Sub fcbSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fcbSymbol.SelectedIndexChanged
        ' A zero or negative amount leaves the amount box untouched. The call passes the target
        ' currency first and the selected symbol third, which is the reverse of the order used in
        ' btnConvert_Click.
        If rdToAmount > 0 Then
            numConvertAmount.Text = Format(clsEagle.算日期之貨幣兌換(riToCurrencyID, rdToAmount, fcbSymbol.SelectedValue, ryRateAsAt), rsAmountFormat)
        End If
    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        ' A non-numeric entry reports no conversion and resets rdToAmount to 0. Otherwise, the
        ' typed amount is run through the same call with the currency arguments swapped back.
        If numConvertAmount.IsNumber = True Then
            rbConvert = True
            rdToAmount = clsEagle.算日期之貨幣兌換(fcbSymbol.SelectedValue, numConvertAmount.Text, riToCurrencyID, ryRateAsAt)
        Else
            rbConvert = False
            rdToAmount = 0
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves rdToAmount at whatever value it held when the form opened.
        rbConvert = False
        Me.Close()
    End Sub

    Private Sub sbrDataGuard()

    End Sub
End Class
