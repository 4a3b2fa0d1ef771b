' Options window form: fields for helper objects, working values and flags, plus the designer
' controls for price/GST/charge/fee locks, decimal places and amount-in-sentence wording with an
' example box. The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's components container when the form is explicitly disposed.
Imports NebulaClassLibrary
Imports RalleTro.NebulaControlClass

Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

#Region "Declare variable"
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    Dim iTEMP As Integer

    Dim gbxGroupBox As GroupBox
    Dim chkCheckBox As CheckBox
    Dim radRadioButton As RadioButton
    Dim dfbDateFormatComboBox As RalleTro.DateFormatComboBox
    Dim rfbReportDateFormatComboBox As RalleTro.ReportDateFormatComboBox
    Dim afbAddressFormatComboBox As RalleTro.AddressFormatComboBox

    Private sPrefixCurrency, sSuffixCurrency, sPrefixSmallerUnit, sSuffixSmallerUnit, sTEMP As String
    Private bNotInitialize, bDataChanged, bWarehousingLic As Boolean
    Private mbrYesNo As MsgBoxResult
    Private ctlForm, ctlControl, ctlContainer As Control
    Private objFont As Font
    Dim MDI As New mdiBusinessSuite

#End Region

    ''' <summary>
    ''' VB runs the New field initializers right after MyBase.New, so each form instance gets its
    ''' own helper objects before InitializeComponent creates the controls declared below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form ïs overriding Dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose (disposing True), not
        ' from a finalizer; MyBase.Dispose must run in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent assigns these fields, and WithEvents lets Handles clauses in the partial
    ''' class bind to their events.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkLockPrice As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockGST As System.Windows.Forms.CheckBox
    Friend WithEvents lblMaterialQuantityDecimal As System.Windows.Forms.Label
    Friend WithEvents lblProductQuantityDecimal As System.Windows.Forms.Label
    Friend WithEvents chkLockCharge As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockFee As System.Windows.Forms.CheckBox
    Friend WithEvents gbxDecimalPlaces As System.Windows.Forms.GroupBox
    Friend WithEvents gbxAmountInSentence As System.Windows.Forms.GroupBox
    Friend WithEvents txtJoin As System.Windows.Forms.TextBox
    Friend WithEvents lblJoin As System.Windows.Forms.Label
    Friend WithEvents lblAmountExample As System.Windows.Forms.Label
    Friend WithEvents gbxCurrencyName As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSmallerUnitName As System.Windows.Forms.GroupBox
    Friend WithEvents lblEnding As System.Windows.Forms.Label
    Friend WithEvents txtEnding As System.Windows.Forms.TextBox
    Friend WithEvents numAmountExample As RalleTro.NumberBox

End Class
