' Holds the Initialize form's controls as Friend WithEvents fields, so methods of this class can
' handle their events with Handles clauses and code in the same assembly can reach them.
Partial Public Class frmInitialize
    Inherits System.Windows.Forms.Form

#Region "Initialize Modules declaration"

#Region "Item Modules Declaration"
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
#End Region

#End Region

#Region "Initializer Modules declaration"

#Region "Order Modules Declaration"
    ''' <summary>
    ''' Each field is Nothing until a control is assigned to it, and Handles-bound handlers attach
    ''' only at that assignment, so reading a field earlier gives Nothing and no events fire.
    ''' </summary>
    Friend WithEvents nudPaymentCharge As RalleTro.NumberUpDown
    Friend WithEvents nudShipCharge As RalleTro.NumberUpDown
#End Region

#Region "Accounts Modules Declaration"
    Friend WithEvents nudPaymentTerm As RalleTro.NumberUpDown
#End Region

    Friend WithEvents gbxStandardPaymentMode As System.Windows.Forms.GroupBox
    Friend WithEvents lblDebitNoteNo As System.Windows.Forms.Label
    Friend WithEvents infKeyNumber As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches its Handles-bound handlers from the
    ''' old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    Friend WithEvents infEmployeeOrgNo As System.Windows.Forms.Label
    Friend WithEvents infPaymentVoucherOrgNo As System.Windows.Forms.Label
#End Region

#Region "APPROVED 27022011"
    Friend WithEvents numDigitPaymentVoucherNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixPaymentVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentVoucherNo As System.Windows.Forms.Label
    Friend WithEvents gbxAutoNumber As System.Windows.Forms.GroupBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
#End Region

#Region "APPROVED APRIL 5 2011"
    Friend WithEvents numDigitItemCode As RalleTro.NumberBox
    Friend WithEvents txtPrefixItemCode As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoItemCode As System.Windows.Forms.CheckBox
    Friend WithEvents lblApplyAllOrganization As System.Windows.Forms.Label
#End Region

End Class
