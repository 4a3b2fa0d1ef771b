' Offers a licence choice in two variants and keeps psDetail describing the selected entry.
' LoadFullLicense lists a placeholder, Free and Paid, while LoadFreeLicense leaves out Paid. Both
' select the placeholder. One SelectedIndexChanged handler fills psDetail, and another records the
' text KeyUp restores.
Option Strict On
Option Explicit On 

Public Class LicenseComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' The Paid text is reached only after LoadFullLicense; with no selection the previous text
	''' stays.
	''' </summary>
	Public psDetail As String
	Private sLastText As String

	Private _AllowEdit As Boolean
	Public Property AllowEdit() As Boolean
		Get
			Return _AllowEdit
		End Get
		Set(ByVal Value As Boolean)
			_AllowEdit = Value
			If _AllowEdit = True Then
				ForeColor = SystemColors.WindowText
			Else
				ForeColor = Color.Blue
			End If
		End Set
	End Property

	Public Sub LoadFullLicense()
		sbrFillFullLicense()
	End Sub

	Public Sub LoadFreeLicense()
		sbrFillFreeLicense()
	End Sub

	Private Sub sbrFillFullLicense()
		With Items
			.Clear()
			.Add("-")
			.Add("Free")
			.Add("Paid")
		End With

		' Selecting index 0 raises SelectedIndexChanged, so psDetail reads Not applicable after
		' either load.
		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub sbrFillFreeLicense()
		With Items
			.Clear()
			.Add("-")
			.Add("Free")
		End With

		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

	Private Sub LicenseComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		Dim RetVal As Integer

		Select Case SelectedIndex
			Case 0
				psDetail = "Not applicable"

			Case 1
				psDetail = "Free version, not support network, multi-company and multi-currency"

			Case 2
				psDetail = "Paid version"
		End Select
	End Sub
End Class
