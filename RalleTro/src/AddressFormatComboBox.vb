' Offers four fixed address layouts and keeps psDescription in step with the chosen one, as field
' names on separate lines. LoadAddressFormat must run before use: it fills the list, selects the
' first layout and records its text. Two SelectedIndexChanged handlers share the event. One
' rewrites psDescription. The other stores the text that KeyUp puts back, so typed text never
' stays in the box.
Option Strict On
Option Explicit On 

Public Class AddressFormatComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' Lines are joined with vbCrLf; when SelectedIndex is -1 no Case matches and the previous
	''' description stays.
	''' </summary>
	Public psDescription As String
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

	Public Sub LoadAddressFormat()
		sbrFillAddressFormat()
	End Sub

	Private Sub sbrFillAddressFormat()
		With Items
			.Clear()
			.Add("Europe")
			.Add("US")
			.Add("China")
			.Add("Japan")
		End With

		' Selecting index 0 raises SelectedIndexChanged, so psDescription holds the Europe layout
		' as soon as loading ends.
		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub AddressFormatComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		Dim RetVal As Integer

		Select Case SelectedIndex
			Case 0
				psDescription = "Place" & vbCrLf _
					 & "Postal Code + City" & vbCrLf _
					 & "State/Province" & vbCrLf _
					 & "Country"

			Case 1
				psDescription = "Place" & vbCrLf _
					 & "City + State/Province + Postal Code" & vbCrLf _
					 & "Country"

			Case 2
				psDescription = "Country + State/Province + City + Place" & vbCrLf _
					 & "Postal Code"

			Case 3
				psDescription = "Postal Code" & vbCrLf _
					 & "Country + State/Province + City + Place"
		End Select
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub


	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
