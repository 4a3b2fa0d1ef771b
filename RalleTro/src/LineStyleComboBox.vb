' Offers three line style names through a bound array, selects the first on LoadLineStyle, and
' restores the last selected text whenever a key is released.
Option Strict On
Option Explicit On 

Public Class LineStyleComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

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

	Public Sub LoadLineStyle()
		sbrFillLineStyle()
	End Sub

	Private Sub sbrFillLineStyle()
		Dim asLineStyle() As String = New String() {"SingleLine", "DashLine", "DotLine"}
		' Reassigning DataSource replaces the list on each load; Items cannot be cleared while a
		' source is bound.
		DataSource = asLineStyle
		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
