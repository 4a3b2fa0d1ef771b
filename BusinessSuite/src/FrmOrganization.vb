' Declares the control fields of a Windows Forms form: labels, buttons, text boxes, check box, tab
' control and page, picture boxes, an open-file dialog, a context menu, and controls from
' EagleControlLibrary and RalleTro. Every field is declared Friend WithEvents, so handlers can
' bind to it with Handles clauses. Option Explicit On makes every variable in this class need a
' declaration before use.
Option Explicit On 
Imports EagleControlLibrary
Imports RalleTro
Imports NebulaClassLibrary
Imports System.Data.SqlClient
Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. With WithEvents, assigning a
    ''' new control to a field detaches Handles-bound handlers from the old instance and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents lblOrganizationName As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnCorrect As System.Windows.Forms.Button
    ''' <summary>
    ''' Typed as EagleControlLibrary.OrganizationGrid rather than a stock grid, so the columns and
    ''' events available here come from that library.
    ''' </summary>
    Friend WithEvents grdOrganization As EagleControlLibrary.OrganizationGrid
    Friend WithEvents txtOrganizationNote As System.Windows.Forms.TextBox
    Friend WithEvents tbcOrganization As System.Windows.Forms.TabControl
    ''' <summary>
    ''' An OpenFileDialog does nothing until ShowDialog is called; its result and FileName are then
    ''' read by the caller.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picTradeMark As System.Windows.Forms.PictureBox
    Friend WithEvents lblTradeMark As System.Windows.Forms.Label
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents lblCertificationBody As System.Windows.Forms.Label
    Friend WithEvents lblAccreditor As System.Windows.Forms.Label
    Friend WithEvents picCertificationBody As System.Windows.Forms.PictureBox
    Friend WithEvents picAccreditor As System.Windows.Forms.PictureBox
    Friend WithEvents lblWebSite As System.Windows.Forms.Label
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents lblArtisticName As System.Windows.Forms.Label
    Friend WithEvents picArtisticName As System.Windows.Forms.PictureBox
    Friend WithEvents btnClearImage As System.Windows.Forms.Button
    Friend WithEvents btnImportImage As System.Windows.Forms.Button
    Friend WithEvents lblOrganizationNote As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents tabImage As System.Windows.Forms.TabPage
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents fcbCurrencyName As EagleControlLibrary.FieldComboBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' ContextMenu and MenuItem are the older Windows Forms menu classes, distinct from
    ''' ContextMenuStrip and ToolStripMenuItem. Handlers for a MenuItem use its Click event.
    ''' </summary>
    Friend WithEvents FormContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnChangeLabel As System.Windows.Forms.MenuItem
    Friend WithEvents chkDisconOrganization As System.Windows.Forms.CheckBox
    Friend WithEvents lblCurrencyName As System.Windows.Forms.Label
    Friend WithEvents lblCityName As System.Windows.Forms.Label
    Friend WithEvents lblStateName As System.Windows.Forms.Label
    Friend WithEvents lblCountryName As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganizationBranch As System.Windows.Forms.Label
    Friend WithEvents infSelectImage As System.Windows.Forms.Label
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents gbxUpdateImage As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' There are five width and height pairs of RalleTro.NumberUpDown controls. Their names match
    ''' the five PictureBox fields: Logo, ArtisticName, Accreditor, CertificationBody and TradeMark.
    ''' </summary>
    Friend WithEvents nudLogoWidth As RalleTro.NumberUpDown
    Friend WithEvents nudLogoHeight As RalleTro.NumberUpDown
    Friend WithEvents nudArtisticNameWidth As RalleTro.NumberUpDown
    Friend WithEvents nudArtisticNameHeight As RalleTro.NumberUpDown
    Friend WithEvents nudAccreditorWidth As RalleTro.NumberUpDown
    Friend WithEvents nudAccreditorHeight As RalleTro.NumberUpDown
    Friend WithEvents nudCertificationBodyHeight As RalleTro.NumberUpDown
    Friend WithEvents nudCertificationBodyWidth As RalleTro.NumberUpDown
    Friend WithEvents nudTradeMarkHeight As RalleTro.NumberUpDown
    Friend WithEvents nudTradeMarkWidth As RalleTro.NumberUpDown
    Friend WithEvents lblHandPhone As System.Windows.Forms.Label
#End Region

End Class 'frmOrganization
