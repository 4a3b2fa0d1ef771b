Partial Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents grdMaterial As EagleControlLibrary.MaterialGrid
    Friend WithEvents numCost As RalleTro.NumberBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grdMaterialCost As EagleControlLibrary.MaterialCostGrid
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents dteQuoteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents numMOQ As RalleTro.NumberBox
    Friend WithEvents chkStandardCost As System.Windows.Forms.CheckBox
    Friend WithEvents fcbPaymentMode As EagleControlLibrary.FieldComboBox
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlMaterialNameNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlUnit As System.Windows.Forms.StatusBarPanel
    Friend WithEvents fcbShipMethod As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblShipVia As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblValidDay As System.Windows.Forms.Label
    Friend WithEvents gbxUnitCost As System.Windows.Forms.GroupBox
    Friend WithEvents gbxQuotation As System.Windows.Forms.GroupBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents btnEditCompany As System.Windows.Forms.Button
    Friend WithEvents btnEditMaterial As System.Windows.Forms.Button
    Friend WithEvents pnlQuoteValidTill As System.Windows.Forms.StatusBarPanel
    Friend WithEvents txtSearchMaterialNameNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents txtQuoteRemark As System.Windows.Forms.TextBox
    Friend WithEvents fcbQuoteNo As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblSearchMaterialNameNo As System.Windows.Forms.Label
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblQuoteDate As System.Windows.Forms.Label
    Friend WithEvents lblQuoteNo As System.Windows.Forms.Label
    Friend WithEvents txtCostNote As System.Windows.Forms.TextBox
    Friend WithEvents lblCostNote As System.Windows.Forms.Label
    Friend WithEvents lblQuoteRemark As System.Windows.Forms.Label
    Friend WithEvents lblPercent03 As System.Windows.Forms.Label
    Friend WithEvents numMaterialFee As RalleTro.NumberBox
    Friend WithEvents lblMaterialFee As System.Windows.Forms.Label
    Friend WithEvents lblPercent02 As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblMaterialMOQ As System.Windows.Forms.Label
    Friend WithEvents lblShipInDays As System.Windows.Forms.Label
    Friend WithEvents nudQuoteValid As RalleTro.NumberUpDown
    Friend WithEvents fcbCategoryWithMaterial As EagleControlLibrary.FieldComboBox
    Friend WithEvents fcbFieldWithSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblCostWEFrom As System.Windows.Forms.Label
    Friend WithEvents nudMaterialTolerance As RalleTro.NumberUpDown
    Friend WithEvents dteCostWEFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudShipIn As RalleTro.NumberUpDown
    Friend WithEvents nudMaterialCharge As RalleTro.NumberUpDown
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents pnlCostRange As System.Windows.Forms.StatusBarPanel
    Friend WithEvents nudQuoteGST As RalleTro.NumberUpDown
    Friend WithEvents nudQuoteTax As RalleTro.NumberUpDown
    Friend WithEvents btnPreVAT As System.Windows.Forms.Button
    Friend WithEvents lblQuoteGST As System.Windows.Forms.Label
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents lblQuoteTax As System.Windows.Forms.Label
    Friend WithEvents pnlCurrency As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblSupplierNameBranch As System.Windows.Forms.Label
    Friend WithEvents fcbSupplier As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents lblMaterialCharge As System.Windows.Forms.Label
    Friend WithEvents lblMaterialTolerance As System.Windows.Forms.Label
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
#End Region

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private iSecondAdd As Double
    Private iCurrencyID As Short
    Private iLastShipID As Short
    Private iTemp As Short
    Private iMaterialID As Integer
    Private iCostID As Integer
    Private iFrQuoteID As Integer
    Private iFrSupplierID As Integer
    Private iLastQuoteID As Integer
    Private yCostWETill As Date = #12/31/2078#
    Private yMinCostWEFrom As Date
    Private sQuoteNo As String
    Private sCurrencySymbol As String
    Private sTEMP As String
    Private dGSTedCost As Decimal
    Private mExchangeRate As Decimal
    Private bQuoteExpired As Boolean
    Private bOldQuote As Boolean
    Private bQuoteUsed As Boolean
    Private bMaterialInQuote As Boolean
    Private bOldCost As Boolean
    Private bCostUsed As Boolean
    Private bIntangibleMaterial As Boolean
    Private bDisconMaterial As Boolean
    Private bQuoteValidChanged As Boolean
    Private sMaterialQuantityFormat As String
    Private sUnitCostFormat As String
    Private sCurrencyFormat As String
    Private sExchangeRateFormat As String
    Private sPercentFormat As String
    Private sDateFormat As String
    Private bPaySameHQ As Boolean
    Private bShipSameHQ As Boolean
    Private bNotInitialize As Boolean
    Private bFieldSelect As Boolean
    Private bKeyUpEvent As Boolean
    Private bCellChange As Boolean
    Private bReset As Boolean
    Private bToTextSub As Boolean
    Private bInstructionChanged As Boolean
    Private bItemChanged As Boolean
    Private bReadInstruction As Boolean
    Private dsUnitCost As DataSet
    Private rwMaterialCost As DataRow
    Private rwUnitCost As DataRow
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control
    Private MDI As New mdiBusinessSuite

End Class
