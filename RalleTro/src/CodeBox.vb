' Filters typed characters by BoxType: letters, digits and control keys always pass, plus a set of
' punctuation that depends on the type, and any other character is swallowed by marking the key
' press handled.
Option Strict On
Option Explicit On 

Public Class CodeBox : Inherits TextBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	Public Enum eBoxType
		ComputerName
		UserName
		URL
		Email
	End Enum

	Private _BoxType As eBoxType
	Public Property BoxType() As eBoxType
		Get
			Return _BoxType
		End Get
		Set(ByVal Value As eBoxType)
			_BoxType = Value
		End Set
	End Property

	Private Sub CodeBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim kx As Char = e.KeyChar

		Select Case _BoxType
			Case eBoxType.URL
				' URL adds dot, hyphen, slash and colon but not underscore; control characters
				' pass so Backspace and Ctrl shortcuts keep working.
				If Char.IsLetterOrDigit(kx) Or kx = "." Or kx = "-" Or kx = "/" Or kx = ":" Or Char.IsControl(kx) Then
					'do nothing
				Else
					e.Handled = True
				End If

			Case eBoxType.Email
				If Char.IsLetterOrDigit(kx) Or kx = "_" Or kx = "." Or kx = "-" Or kx = "@" Or Char.IsControl(kx) Then
					'do nothing
				Else
					e.Handled = True
				End If

			' ComputerName and UserName share this rule, which allows underscore, dot and hyphen.
			Case Else
				If Char.IsLetterOrDigit(kx) Or kx = "_" Or kx = "." Or kx = "-" Or Char.IsControl(kx) Then
					'do nothing
				Else
					e.Handled = True
				End If
		End Select

	End Sub

End Class
