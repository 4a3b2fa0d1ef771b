Partial Class frmOption
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declaring each control Friend WithEvents lets any Handles clause in this partial class
    ''' attach to it, and assigning a new instance to the field moves those handlers onto the new
    ''' control.
    ''' </summary>
    Friend WithEvents nudMaterialQuantityDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudProductQuantityDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudCurrencyDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudSmallerUnitDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudUnitPriceDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudUnitCostDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudPercentDecimal As RalleTro.NumberUpDown
    Friend WithEvents nudExchangeRateDecimal As RalleTro.NumberUpDown
    ''' <summary>
    ''' Every field here starts as Nothing and is only usable once a control instance is assigned,
    ''' so touching one earlier raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents lblSmallerUnitDecimal As System.Windows.Forms.Label
    Friend WithEvents lblQuantityDecimal As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyDecimal As System.Windows.Forms.Label
    Friend WithEvents lblUnitPriceDecimal As System.Windows.Forms.Label
    Friend WithEvents lblUnitCostDecimal As System.Windows.Forms.Label
    Friend WithEvents lblPercentageDecimal As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms makes radio buttons that share one parent container mutually exclusive, so
    ''' each prefix and suffix pair works as a single choice only while both buttons sit in the same
    ''' container.
    ''' </summary>
    Friend WithEvents radPrefixCurrency As System.Windows.Forms.RadioButton
    Friend WithEvents radSuffixCurrency As System.Windows.Forms.RadioButton
    Friend WithEvents radPrefixSmallerUnit As System.Windows.Forms.RadioButton
    Friend WithEvents radSuffixSmallerUnit As System.Windows.Forms.RadioButton
    Friend WithEvents lblPriceDefaultValue As System.Windows.Forms.Label
    Friend WithEvents lblShipStockDefaultValue As System.Windows.Forms.Label
    Friend WithEvents gbxDataSetting As System.Windows.Forms.GroupBox
    Friend WithEvents dfbDateFormat As RalleTro.DateFormatComboBox
    Friend WithEvents gbxDateFormat As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowToolTip As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ToolTip component shows text only for controls registered with its SetToolTip method; one
    ''' component can serve many controls on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This is the older MenuItem type, which appears only after it is added to a Menu such as a
    ''' ContextMenu, and it raises Click when chosen.
    ''' </summary>
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents gbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents gbxReport As System.Windows.Forms.GroupBox
    Friend WithEvents txtReportFontName As System.Windows.Forms.TextBox
    Friend WithEvents lblReportFontName As System.Windows.Forms.Label
    Friend WithEvents infToSupportUnicode As System.Windows.Forms.Label
    Friend WithEvents chkInventoryDateMustSequent As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowNebulaURL As System.Windows.Forms.CheckBox
    Friend WithEvents infToBeOverride As System.Windows.Forms.Label
    Friend WithEvents lblExchangeRateDecimal As System.Windows.Forms.Label
    Friend WithEvents lblFormDateFormat As System.Windows.Forms.Label
    Friend WithEvents lblReportDateFormat As System.Windows.Forms.Label
    Friend WithEvents rfbReportDateFormat As RalleTro.ReportDateFormatComboBox
    Friend WithEvents gbxAddressFormat As System.Windows.Forms.GroupBox
    Friend WithEvents txtComma As System.Windows.Forms.TextBox
    Friend WithEvents lblSpliter As System.Windows.Forms.Label
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    ''' <summary>
    ''' A LinkLabel only raises LinkClicked when clicked; nothing opens unless a handler for that
    ''' event does it.
    ''' </summary>
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
#End Region
End Class
