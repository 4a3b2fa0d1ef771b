' Declares a Windows Forms form's controls as Friend WithEvents fields, so any code in the same
' assembly can reach them, and handlers written with a Handles clause follow whichever control a
' field currently holds. The class is Partial, so these fields merge with the class's other
' declarations at compile time. No control is created here, so each field stays Nothing until a
' control is assigned to it.
Imports Microsoft.Win32
Imports RalleTro
Imports System.Management
Imports System.Data.SqlClient
Partial Public Class frmDatabaseSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reassigning a WithEvents field detaches Handles-clause handlers from the old control and
    ''' attaches them to the new one, so swapping a control keeps its events wired.
    ''' </summary>
    Friend WithEvents txtShipMethod As System.Windows.Forms.TextBox
    Friend WithEvents lblShipMethod As System.Windows.Forms.Label

    Friend WithEvents txtOrganizationName As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganizationName As System.Windows.Forms.Label
    Friend WithEvents txtLocationContact As System.Windows.Forms.TextBox

    Friend WithEvents txtUnitSign As System.Windows.Forms.TextBox
    Friend WithEvents txtLoginUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserNamePasswordLength As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeFullName As System.Windows.Forms.Label
    Friend WithEvents infEmployeeOrgNo As System.Windows.Forms.Label
    ''' <summary>
    ''' This field's type comes from RalleTro rather than Windows Forms, so the project
    ''' must keep a reference to that assembly for the form to compile.
    ''' </summary>
    Friend WithEvents numDigitEmployeeNo As RalleTro.NumberBox
    Friend WithEvents lblPaymentMode As System.Windows.Forms.Label
    Friend WithEvents txtPrefixEmployeeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPaymentMode As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The six CheckBox fields in this class are independent controls, so any combination of them
    ''' can be checked at once.
    ''' </summary>
    Friend WithEvents chkPurchasing As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvoicing As System.Windows.Forms.CheckBox
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents chkProductSale As System.Windows.Forms.CheckBox
    Friend WithEvents chkFinanceTool As System.Windows.Forms.CheckBox
    Friend WithEvents chkContact As System.Windows.Forms.CheckBox
    Friend WithEvents lblLetterHeadAddress As System.Windows.Forms.Label
    Friend WithEvents lbl1stEmployeeNo As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox field only refers to the container. Which controls appear inside it depends on
    ''' what is added to its Controls collection, not on the order of these declarations.
    ''' </summary>
    Friend WithEvents gbxModuleSelect As System.Windows.Forms.GroupBox
    Friend WithEvents gbxAdministrator As System.Windows.Forms.GroupBox
    Friend WithEvents gbxStandardValue As System.Windows.Forms.GroupBox
    Friend WithEvents picBlank As System.Windows.Forms.PictureBox
    Friend WithEvents infEmpNoLimit As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a plain TextBox, and nothing in this class sets PasswordChar or
    ''' UseSystemPasswordChar on it.
    ''' </summary>
    Friend WithEvents txtLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnViewLog As System.Windows.Forms.Button
    Friend WithEvents btnInitialSetup As System.Windows.Forms.Button
    Friend WithEvents chkWarehousing As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangeModule As System.Windows.Forms.Button
    Friend WithEvents txtCurrencyName As System.Windows.Forms.TextBox
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    ''' <summary>
    ''' Labels declared WithEvents still raise events such as Click, so a Handles clause can target
    ''' them as well.
    ''' </summary>
    Friend WithEvents lblUnitSign As System.Windows.Forms.Label
End Class
