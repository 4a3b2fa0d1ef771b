' Declares the controls of a form that gathers default settings: local currency and country, a
' standard unit, payment and shipping terms, and number series made of a prefix and a digit count
' for several document kinds. Every control is a Friend WithEvents field. This lets other code in
' the project reach it, and lets handlers in frmInitialize subscribe through Handles clauses.
' Option Strict Off allows late binding and implicit narrowing conversions for the code here.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports RalleTro
Imports NebulaClassLibrary
Imports EagleControlLibrary
Imports System.Data.SqlClient

Partial Public Class frmInitialize
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The employee number has a digit box but no matching prefix text box, unlike the receipt,
    ''' discrepancy, return, debit and dispose series declared below.
    ''' </summary>
    Friend WithEvents numDigitEmployeeNo As RalleTro.NumberBox
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrencyName As System.Windows.Forms.TextBox
    Friend WithEvents txtUnitSign As System.Windows.Forms.TextBox
    Friend WithEvents txtUnitName As System.Windows.Forms.TextBox
    Friend WithEvents lblUnitName As System.Windows.Forms.Label
    Friend WithEvents lblPaymentTerm As System.Windows.Forms.Label
    Friend WithEvents txtPaymentMode As System.Windows.Forms.TextBox
    Friend WithEvents txtPaymentNote As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentNote As System.Windows.Forms.Label
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    ''' <summary>
    ''' The group boxes only frame related inputs. Moving a control between groups changes its
    ''' parent container, not its field.
    ''' </summary>
    Friend WithEvents gbxLocalCurrency As System.Windows.Forms.GroupBox
    Friend WithEvents gbxStandardUnit As System.Windows.Forms.GroupBox
    Friend WithEvents lblSmallerUnit As System.Windows.Forms.Label
    Friend WithEvents txtSmallerUnit As System.Windows.Forms.TextBox
    ''' <summary>
    ''' FieldComboBox comes from EagleControlLibrary, not Windows Forms, so its members and events
    ''' follow that library.
    ''' </summary>
    Friend WithEvents fcbLocalCountryName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents lbl1stNumber As System.Windows.Forms.Label
    ''' <summary>
    ''' Each numDigit NumberBox pairs with the txtPrefix TextBox that follows it. The pairs cover
    ''' receipt, discrepancy, return, debit and dispose numbers.
    ''' </summary>
    Friend WithEvents numDigitReceiptNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPaymentCharge As System.Windows.Forms.Label
    Friend WithEvents lblShipCharge As System.Windows.Forms.Label
    Friend WithEvents txtShipNote As System.Windows.Forms.TextBox
    Friend WithEvents lblShipMethod As System.Windows.Forms.Label
    Friend WithEvents txtShipMethod As System.Windows.Forms.TextBox
    Friend WithEvents gbxStandardShipMethod As System.Windows.Forms.GroupBox
    Friend WithEvents lblShipNote As System.Windows.Forms.Label
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblDiscrepancyNo As System.Windows.Forms.Label
    Friend WithEvents numDigitDiscrepancyNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixDiscrepancyNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitReturnNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixReturnNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitDebitNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixDebitNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitDisposeNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixDisposeNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This uses the older ContextMenu and MenuItem types rather than ContextMenuStrip. Handlers
    ''' for cmnChangeLabel therefore attach to MenuItem events such as Click.
    ''' </summary>
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblDiscrepancyDisposeNo As System.Windows.Forms.Label
    Friend WithEvents lblDiscrepancyReturnNo As System.Windows.Forms.Label
    Friend WithEvents lblReceiptNo As System.Windows.Forms.Label
    ''' <summary>
    ''' The inf fields are plain Labels, like the lbl captions. They can only show text set by code
    ''' and accept no user input.
    ''' </summary>
    Friend WithEvents infDeliveryOrgNo As System.Windows.Forms.Label
    Friend WithEvents infPurchaseOrgNo As System.Windows.Forms.Label
    Friend WithEvents infOfferOrgNo As System.Windows.Forms.Label
    Friend WithEvents lblSaleNo As System.Windows.Forms.Label
    Friend WithEvents infDisposeOrgNo As System.Windows.Forms.Label
    Friend WithEvents infReturnOrgNo As System.Windows.Forms.Label
    Friend WithEvents infDebitOrgNo As System.Windows.Forms.Label
    Friend WithEvents infDiscrepancyOrgNo As System.Windows.Forms.Label
    Friend WithEvents infReceiptOrgNo As System.Windows.Forms.Label
    Friend WithEvents infSaleOrgNo As System.Windows.Forms.Label
    Friend WithEvents infInvoiceOrgNo As System.Windows.Forms.Label
    ''' <summary>
    ''' The two percent labels are separate fields, so each needs its own reference when its text or
    ''' position changes.
    ''' </summary>
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblPercent01 As System.Windows.Forms.Label
End Class
