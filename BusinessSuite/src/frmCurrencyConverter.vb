' Converts an amount between two currencies as of a chosen date. On load it copies the parent
' window's shared connection settings into the two helper objects and both currency combo boxes,
' and reads the organization's decimal and date formats. It can also attach help tooltips to every
' control, then translates the form and sets the Convert button's state. Each edit of the amount
' re-checks it, so Convert stays enabled only for a valid, non-overflowing number. Closing removes
' the form's name from the parent's open-form list.
#Region "    Imports   "

Imports RalleTro
Imports NebulaClassLibrary

#End Region

Partial Public Class frmCurrencyConverter
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Declare Variable "

    Dim clsEagle As New EagleClass
    Dim clsMDI As New clsMDIClass
    Dim ctlForm As Control
    Dim ctlContainer As Control

    ''' <summary>
    ''' Numeric format string built in sbrApplyConfig and used by btnConvert_Click for both the
    ''' input and the result; a decimal setting of 2 gives "n2".
    ''' </summary>
    Dim sCurrencyFormat As String
    Dim sDateFormat As String

    Dim MDI As New mdiBusinessSuite

#End Region

#Region "Variable"

    Private Sub sbrVariable()

    End Sub

#End Region

#Region "Configurate Setup"

    ''' <summary>
    ''' Must run before anything else on the form, because it fills both currency lists and sets the
    ''' two format strings that later handlers read.
    ''' </summary>
    Private Sub sbrApplyConfig()

        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' The stored decimal count is converted to an integer and appended to "n". For 2 that
            ' gives "n2", which shows 1234.5 as "1,234.50" in an English culture.
            sCurrencyFormat = "n" & CInt(.取選擇值("nudCurrencyDecimal", mdiBusinessSuite.ORGANIZATION_ID))
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        dteRateAsAt.CustomFormat = sDateFormat

        With fcbFromSymbol
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Symbol
            ' The connection and display properties are assigned before LoadDataSet, so the combo
            ' holds them when it loads its symbols.
            .LoadDataSet()
        End With

        With fcbToSymbol
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.Symbol
            .LoadDataSet()
        End With

    End Sub

    Private Sub sbrControlSetting()

        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next

    End Sub

    ''' <summary>
    ''' Sets this control's tooltip from the help text looked up by form name and control name. It
    ''' then recurses into child controls only when the control's exact type is listed in
    ''' clsMDI.ContainerType, so children of any other control get no tooltips.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            '參數說明  ：傳入的參數包括
            '             rsNewMessage:需要翻譯的訊息
            '參數傳回值：翻譯完成後的訊息
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With

    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Configuration comes first so the lists and formats exist before translation. sbrDataGuard
    ''' runs last to set Convert's initial state from the amount box.
    ''' </summary>
    Private Sub frmCurrencyConverterLite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        '參數說明  ：傳入的參數包括
        '            rfrmActiveForm:活動中的表單
        '            rdstDataset   :含有多國語文的資料集
        '備註      ：翻譯表單上所有物件
        sbrDataGuard()

    End Sub

    ''' <summary>
    ''' The name is removed so the parent's list no longer records this form as open.
    ''' </summary>
    Private Sub frmCurrencyConverterLite_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)

    End Sub

#End Region

#Region "Combo Box"

    Private Sub fcbSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFromSymbol.SelectedIndexChanged, fcbToSymbol.SelectedIndexChanged

        sbrVariable()

    End Sub

#End Region

#Region "Text Box"


    ''' <summary>
    ''' Re-evaluates the guard on every keystroke, so Convert is disabled as soon as the text stops
    ''' being a valid number.
    ''' </summary>
    Private Sub numConvertAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numConvertAmount.TextChanged

        sbrDataGuard()

    End Sub

#End Region

#Region "Context Menu"

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim frmChangeLabelForm As New frmChangeLabel

        With frmChangeLabelForm
            .rfrmScannedForm = Me
            .ShowDialog()

            ' Empty text from the dialog means no change, so translation is applied only when a
            ' new label was entered.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                '參數說明  ：傳入的參數包括
                '             rfrmScannedForm    :傳入所在的表單
                '             rsAffectedControl  :所指定的控制項名稱
                '             rsNewMessage       :英文或繁體字 component table(增加翻譯後的訊息)
                '             rsShortForm        :新的標題縮寫
                '             rbReverse          :指定reverse

                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            .Dispose()

        End With

    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim frmHelpForm As New frmHelp

        With frmHelpForm
            ' Passes the form's name as both form and control, so the help shown is for the form
            ' as a whole.
            clsEagle.讀幫助(Me.Name, Me.Name)
            '參數說明  ：傳入的參數包括
            '             rsFormName   :所指定的表單名稱
            '             rsControlName:所指定的控制項名稱
            '參數傳回值：傳出的參數包括
            '             psHelpTipTitle  :儲存標題幫助
            '             psHelpTipNote   :儲存說明幫助

            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()
            .Dispose()
        End With

    End Sub

#End Region

#Region "Convert"

    Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.Click

        ' The text is rewritten in the currency format first, so "1234.5" becomes "1,234.50"
        ' before CDec reads it back for the conversion.
        If numConvertAmount.IsNumber = True Then
            numConvertAmount.Text = Format(CDec(numConvertAmount.Text), sCurrencyFormat)
        End If
        ' Both selected currency values go to 算日期之貨幣兌換 as Short, together with the amount and the
        ' rate date; the returned value is formatted the same way as the input.
        numToAmount.Text = Format(clsEagle.算日期之貨幣兌換(CShort(fcbFromSymbol.SelectedValue), CDec(numConvertAmount.Text), CShort(fcbToSymbol.SelectedValue), dteRateAsAt.Value), sCurrencyFormat)

    End Sub

#End Region

#Region "Operation Button"

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

#End Region

#Region "Data Guarding"

    Private Function fxNumberError() As Boolean

        ' Or evaluates both checks; either condition marks the amount as invalid.
        If numConvertAmount.NotNumber Or numConvertAmount.IsOverflow Then Return True
        Return False

    End Function

    Private Sub sbrDataGuard()

        If fxNumberError() Then
            btnConvert.Enabled = False
            Exit Sub
        End If

        btnConvert.Enabled = True

    End Sub

#End Region

End Class
