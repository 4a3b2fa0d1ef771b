Partial Class frmOption
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents pcbPeriod As RalleTro.PeriodComboBox
    Friend WithEvents chkLockTax As System.Windows.Forms.CheckBox
    Friend WithEvents numFee As RalleTro.NumberBox
    Friend WithEvents infStandardCurrency As System.Windows.Forms.Label
    Friend WithEvents lblApply As System.Windows.Forms.Label
    Friend WithEvents lblPercentStep As System.Windows.Forms.Label
    Friend WithEvents chkLockDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents gbxStockInOutSetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkLockShipToStock As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockShipFromStock As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipToStock As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipFromStock As System.Windows.Forms.CheckBox
    Friend WithEvents gbxProductPriceSetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkLockPayment As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockShip As System.Windows.Forms.CheckBox
    Friend WithEvents gbxMeasurement As System.Windows.Forms.GroupBox
    Friend WithEvents radmm As System.Windows.Forms.RadioButton
    Friend WithEvents radInch As System.Windows.Forms.RadioButton


    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkOrderDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfferTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkProductFee As System.Windows.Forms.CheckBox
    Friend WithEvents chkOfferGST As System.Windows.Forms.CheckBox
    Friend WithEvents chkProductCharge As System.Windows.Forms.CheckBox
    Friend WithEvents infLockToDisableChange As System.Windows.Forms.Label
    Friend WithEvents infRestartToTakeEffect As System.Windows.Forms.Label
    Friend WithEvents infAmountInSentence As System.Windows.Forms.Label
    Friend WithEvents infPeriod As System.Windows.Forms.Label
    Friend WithEvents infQuantityExample As System.Windows.Forms.Label
    Friend WithEvents infCurrencyExample As System.Windows.Forms.Label
    Friend WithEvents infUnitPriceExample As System.Windows.Forms.Label
    Friend WithEvents infUnitCostExample As System.Windows.Forms.Label
    Friend WithEvents infMaterialQuantityExample As System.Windows.Forms.Label
    Friend WithEvents infProductQuantityExample As System.Windows.Forms.Label
    Friend WithEvents infSmallerUnitExample As System.Windows.Forms.Label
    Friend WithEvents infPercentExample As System.Windows.Forms.Label
    Friend WithEvents lblPriceChangeable As System.Windows.Forms.Label
    Friend WithEvents lblShipStockChangeable As System.Windows.Forms.Label
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblPercentStep03 As System.Windows.Forms.Label
    Friend WithEvents lblPercentStep01 As System.Windows.Forms.Label
    Friend WithEvents lblPercentStep02 As System.Windows.Forms.Label
    Friend WithEvents lblPercent03 As System.Windows.Forms.Label
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
    Friend WithEvents lblPercent02 As System.Windows.Forms.Label
    Friend WithEvents infExchangeRateExample As System.Windows.Forms.Label
    Friend WithEvents nudCharge As RalleTro.NumberUpDown
    Friend WithEvents nudTax As RalleTro.NumberUpDown
    Friend WithEvents nudGST As RalleTro.NumberUpDown
    Friend WithEvents nudDiscount As RalleTro.NumberUpDown
    Friend WithEvents nudDiscountStep As RalleTro.NumberUpDown
    Friend WithEvents nudGSTStep As RalleTro.NumberUpDown
    Friend WithEvents nudTaxStep As RalleTro.NumberUpDown
    Friend WithEvents nudChargeStep As RalleTro.NumberUpDown
    Friend WithEvents nudQuantityDecimal As RalleTro.NumberUpDown
#End Region
End Class
