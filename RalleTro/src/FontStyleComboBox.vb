' Lists every combination of the four font style flags and undoes typed text on key release.
' LoadFontStyle binds a fresh array, selects Regular and records its text.
Option Strict On
Option Explicit On 

Public Class FontStyleComboBox : Inherits ComboBox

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

	Public Sub LoadFontStyle()
		sbrFillFontStyle()
	End Sub

	Private Sub sbrFillFontStyle()
		' The order follows binary counting over Bold=1, Italic=2, Underline=4 and Strikeout=8, so
		' an entry's index equals its FontStyle value. For example, Bold Underline sits at 1+4=5.
		Dim asFontStyle() As String = New String() {"Regular", "Bold", "Italic", _
																							 "Bold Italic", "Underline", _
																							 "Bold Underline", "Italic Underline", _
																							 "Bold Italic Underline", "Strikeout", _
																							 "Bold Strikeout", "Italic Strikeout", _
																							 "Bold Italic Strikeout", "Underline Strikeout", _
																							 "Bold Underline Strikeout", "Italic Underline Strikeout", _
																							 "Bold Italic Underline Strikeout"}
		' DataSource is reassigned instead of clearing Items, because Items cannot be changed
		' while a source is bound.
		DataSource = asFontStyle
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
