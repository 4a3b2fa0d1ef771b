Partial Class frmConvertCurrency
    Inherits System.Windows.Forms.Form

    '表單覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具所需的
    '物件元件
    Friend WithEvents numConvertAmount As RalleTro.NumberBox
    Friend WithEvents fcbSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
    Friend WithEvents infAmount As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents infRateDate As System.Windows.Forms.Label

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.infAmount = New System.Windows.Forms.Label
        Me.numConvertAmount = New RalleTro.NumberBox
        Me.fcbSymbol = New EagleControlLibrary.FieldComboBox
        Me.btnConvert = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.infRateDate = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'infAmount
        '
        Me.infAmount.Location = New System.Drawing.Point(8, 8)
        Me.infAmount.Name = "infAmount"
        Me.infAmount.Size = New System.Drawing.Size(168, 16)
        Me.infAmount.TabIndex = 9
        '
        'numConvertAmount
        '
        Me.numConvertAmount.AllowZero = True
        Me.numConvertAmount.BackColor = System.Drawing.SystemColors.Window
        Me.numConvertAmount.Digit = Nothing
        Me.numConvertAmount.Location = New System.Drawing.Point(80, 24)
        Me.numConvertAmount.Mandatory = False
        Me.numConvertAmount.MaxLength = 21
        Me.numConvertAmount.Name = "numConvertAmount"
        Me.numConvertAmount.NumberMax = New Decimal(New Integer() {-1530494977, 232830, 0, 131072})
        Me.numConvertAmount.NumberMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numConvertAmount.TabIndex = 8
        Me.numConvertAmount.Text = "0"
        Me.numConvertAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcbSymbol
        '
        Me.fcbSymbol.AllowEdit = EagleControlLibrary.FieldComboBox.eEditable.No
        Me.fcbSymbol.BackColor = System.Drawing.SystemColors.Window
        Me.fcbSymbol.DisplayMember = "Symbol"
        Me.fcbSymbol.ForeColor = System.Drawing.Color.Blue
        Me.fcbSymbol.Location = New System.Drawing.Point(8, 24)
        Me.fcbSymbol.Mandatory = False
        Me.fcbSymbol.MaxDropDownItems = 20
        Me.fcbSymbol.MaxLength = 10
        Me.fcbSymbol.Name = "fcbSymbol"
        Me.fcbSymbol.Size = New System.Drawing.Size(72, 21)
        Me.fcbSymbol.TabIndex = 7
        Me.fcbSymbol.ValueMember = "CurrencyID"
        Me.fcbSymbol.Word = Nothing
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(192, 24)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(72, 23)
        Me.btnConvert.TabIndex = 10
        Me.btnConvert.Text = "Convert"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(192, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        '
        'infRateDate
        '
        Me.infRateDate.Location = New System.Drawing.Point(8, 48)
        Me.infRateDate.Name = "infRateDate"
        Me.infRateDate.Size = New System.Drawing.Size(176, 32)
        Me.infRateDate.TabIndex = 12
        '
        'frmConvertCurrency
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(272, 86)
        Me.ControlBox = False
        Me.Controls.Add(Me.infRateDate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.infAmount)
        Me.Controls.Add(Me.numConvertAmount)
        Me.Controls.Add(Me.fcbSymbol)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConvertCurrency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert Currency"
        Me.ResumeLayout(False)

    End Sub

End Class
