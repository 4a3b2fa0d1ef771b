' Declares the organization form's labels, combo boxes, radio buttons, tab page, buttons and other
' controls as Friend WithEvents fields. Event handlers can bind to them with Handles clauses, and
' other code in the same assembly can reach them directly. The fields come from Windows Forms,
' EagleControlLibrary and RalleTro.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports System.Data.SqlClient
Imports RalleTro

Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
#Region " Class Member Declarations "
    ''' <summary>
    ''' Each field is WithEvents, so assigning a new control to it detaches the Handles-clause
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents lblTradeMark01 As System.Windows.Forms.Label
    Friend WithEvents lblCertificationBody01 As System.Windows.Forms.Label
    Friend WithEvents lblAccreditor01 As System.Windows.Forms.Label
    Friend WithEvents lblArtisticName01 As System.Windows.Forms.Label
    Friend WithEvents lblLogo01 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnHelp As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These two fields use DistinctComboBox from EagleControlLibrary rather than the standard
    ''' ComboBox.
    ''' </summary>
    Friend WithEvents dcbOrganizationName As EagleControlLibrary.DistinctComboBox
    Friend WithEvents dcbOrganizationBranch As EagleControlLibrary.DistinctComboBox
    Friend WithEvents txtLocationContact As System.Windows.Forms.TextBox
    Friend WithEvents lblLetterHead As System.Windows.Forms.Label
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents radLocation As System.Windows.Forms.RadioButton
    Friend WithEvents radContact As System.Windows.Forms.RadioButton
    Friend WithEvents radParticular As System.Windows.Forms.RadioButton
    Friend WithEvents tabDetail As System.Windows.Forms.TabPage
    Friend WithEvents btnEditFieldName As System.Windows.Forms.Button
    Friend WithEvents fcbFieldName As EagleControlLibrary.FieldComboBox
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents infToBeOverride As System.Windows.Forms.Label
    Friend WithEvents lblAddressFormat As System.Windows.Forms.Label
    Friend WithEvents afbAddressFormat As RalleTro.AddressFormatComboBox
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    Friend WithEvents chkLetterHeadImage As System.Windows.Forms.CheckBox
#End Region



End Class
