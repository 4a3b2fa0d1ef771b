' Declares a Windows Forms form that holds a report viewer, a print document, buttons, tab pages
' and date and number inputs, along with private working state and Friend fields that another form
' can fill in before showing it. The constructor builds the base form and then its components, and
' Dispose releases the component container when the form is disposed explicitly.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmChequePrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the base Form first, then calls InitializeComponent to set up the form's components.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Import "
    ''' <summary>
    ''' These three helper objects are created with each form instance, so separate open forms do
    ''' not share them.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
#End Region

#Region " Component "
    ''' <summary>
    ''' Holds the components that Dispose releases when it is called with disposing set to True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses, and assigning a new control to one of
    ''' these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents crvReportViewer As RalleTro.ReportViewer
    Friend WithEvents btnPreview As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents prtPrintDocument As PrintDocument
    Friend WithEvents DataGridTableStyle1 As DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn3 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn5 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn6 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn7 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn8 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn9 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn10 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn11 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn12 As DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn13 As DataGridTextBoxColumn
    Friend WithEvents DataGridBoolColumn1 As DataGridBoolColumn
    Friend WithEvents FormContextMenu As ContextMenu
    Friend WithEvents dteDate As DateTimePicker
    Friend WithEvents btnEditAccount As Button
    Friend WithEvents chkAllOrganization As CheckBox
    Friend WithEvents numChequeNo As RalleTro.NumberBox
    Friend WithEvents btnChangeSide As Button
    Friend WithEvents nblMeasureCharacterWidth As Label
    Friend WithEvents gbxGroup As GroupBox
    Friend WithEvents tbcCheque As TabControl
    Friend WithEvents chkBackPage As CheckBox
    Friend WithEvents fcbSymbol As EagleControlLibrary.FieldComboBox
    Friend WithEvents lnkTutorial As LinkLabel
    Friend WithEvents tabFrontPage As TabPage
    Friend WithEvents tabBackPage As TabPage
    Friend WithEvents dcbToTransactionDescription As EagleControlLibrary.DistinctComboBox
    Friend WithEvents lblToTransactNo As Label
    Friend WithEvents txtToTransactNo As TextBox
    Friend WithEvents infUnit As Label
    Friend WithEvents lblToRemitDate As Label
    Friend WithEvents dteToRemitDate As DateTimePicker
    Friend WithEvents gbxRemitTo As GroupBox
    Friend WithEvents lblToTransactionDescription As Label
#End Region

#Region " Class Variable "
    ''' <summary>
    ''' The numeric fields below default to zero and the strings to Nothing until code assigns them,
    ''' so readers must allow for those starting values.
    ''' </summary>
    Private iSecondAdd As Double
    Private iReportObjectID As Int32

    Private iLastCompanyID As Int32
    Private iLastPayID As Int32
    Private iLastMailToIndex As Int32
    Private iTEMP As Int32

    ''' <summary>
    ''' Int16 fields hold only -32768 to 32767, and assigning a larger Int32 value to one raises an
    ''' overflow.
    ''' </summary>
    Private iOrganizationCurID As Int16
    Private iReportID As Int16
    Private iDocumentID As Int16

    Private iLine1Length As Int16
    Private iAmountWidth As Int16
    Private immLeftOffset As Int16
    Private immTopOffset As Int16
    Private iPrinterCount As Int16

    ''' <summary>
    ''' Both hashtables start empty with each form instance and are keyed by Object, so a lookup on
    ''' a missing key returns Nothing rather than failing.
    ''' </summary>
    Private htReportObjectSetting As New Hashtable
    Private htReportObjectText As New Hashtable

    Private sCross As String
    Private sAmount As String
    Private sSentence As String
    Private sAccountNo As String

    Private sValue As String
    Private sMeasurement As String
    Private sGroup As String
    Private sTEMP1 As String
    Private sTEMP2 As String

    Private sPrefixSmallerUnit As String
    Private sSuffixSmallerUnit As String
    Private sJoin As String
    Private sEnding As String
    Private sFontName As String
    ''' <summary>
    ''' Byte fields accept only 0 to 255, and assigning a value outside that range raises an
    ''' overflow.
    ''' </summary>
    Private iCentDigit As Byte
    Private iCentDecimal As Byte
    Private dsModified As DataSet
    Private rwMf As DataRow

    Private bShowBackGround As Boolean
    Private bNotInitialize As Boolean
    Private bCellChange As Boolean
    Private bPreviewClick As Boolean
    Private bmm As Boolean
    Private bRadioBoxCheckStatus As Boolean
    Private bNameOnlyChecking As Boolean
    Private bSetDefault As Boolean
    Private bGlobalUser As Boolean
    Private dOrientation As Decimal
    Private pathCustomReport As String
    ''' <summary>
    ''' The default is five characters: a space, three asterisks and a space.
    ''' </summary>
    Private sStarPad As String = " *** "
    Private sAccountNoLabel, sPhoneNoLabel, sNameLabel As String
    Private mbrOkCancel As MsgBoxResult

    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' A new ReportDocument is created when the form is constructed, before any report is loaded
    ''' into it.
    ''' </summary>
    Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private objReportObject As ReportObject, objTextObject As TextObject
    Private objPaperSize As CrystalDecisions.Shared.PaperSize

    'called from other form 
    Friend rbPrinted, rbFromCaller As Boolean
    ''' <summary>
    ''' Friend makes these fields readable and writable by any code in the same assembly, not only
    ''' by this form.
    ''' </summary>
    Friend riCompanyID, riPayID, riPersonID As Int32
    Friend riFromTransactID, riToTransactID As Int32
    ''' <summary>
    ''' These are Int16 while the other identifiers are Int32, so values copied in from Int32
    ''' sources must fit the smaller range.
    ''' </summary>
    Friend riFromAccountID, riPayCurID As Int16
    Friend rsGroup, rsTransactNo, rsUnregCompany As String
    Friend rmAmount As Decimal

    Private sCurrencyFormat As String
    Private sCentFormat As String
    Private sDateFormat As String
    ''' <summary>
    ''' Each form instance constructs its own instance of this class here.
    ''' </summary>
    Private MDI As New mdiBusinessSuite
#End Region

    ''' <summary>
    ''' When disposing is True the call came from explicit disposal, so the component container is
    ''' released. When it is False only the base class runs, which it does in every case.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#Region " Properties "

#End Region

#Region " Property Settings "


#End Region

#Region " Property Subroutines "


#End Region

#Region " Property Subroutines - Graphic User Interface "

#End Region
End Class
