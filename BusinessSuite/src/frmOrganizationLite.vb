' Declares part of the organization form: buttons and labels, helper objects created with each
' form instance, and strings, flags and dialog results kept as form state. The constructor builds
' the controls, and Dispose releases the component container before the base form cleans up.
Option Strict Off
Option Explicit On
Imports System.IO.MemoryStream
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.Drawing.Graphics
Imports System.Drawing.Image
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Partial Public Class frmOrganization
    Inherits System.Windows.Forms.Form
#Region "Form Control Declaration"
    Friend WithEvents btnEditCityName As System.Windows.Forms.Button
    Friend WithEvents btnEditCountryName As System.Windows.Forms.Button
    Friend WithEvents btnEditStateName As System.Windows.Forms.Button
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblRegNo As System.Windows.Forms.Label
    Friend WithEvents lblOrganizationCode As System.Windows.Forms.Label
#End Region
#Region "Component Declaration"

    Dim components As System.ComponentModel.IContainer

#End Region
#Region "Variable Declaration"
    ''' <summary>
    ''' Field initializers run right after MyBase.New and before InitializeComponent, so these
    ''' helpers exist before any control is built.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClass
    Private clsMDI As New clsMDIClass
    Private iLastCityID As Short
    Private sRadioButton As String
    Private sSupportName As String
    Private picTargetPicture As New PictureBox
    Private bCellChange As Boolean
    Private bmm As Boolean
    Private bErrorCaught As Boolean
    Private bSupportAdd As Boolean
    ''' <summary>
    ''' Two separate fields share this one declaration.
    ''' </summary>
    Private mbrOkCancel, mbrYesNo As MsgBoxResult
    Private ctlForm, ctlContainer As System.Windows.Forms.Control
#End Region


    Private MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, and only when it has been
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
