' Lists the standard colours known to the Color type converter and reverts keyboard edits to the
' last selected text. LoadColor fills the list without selecting an entry, so sLastText keeps
' whatever text the box already had.
Option Strict On
Option Explicit On 

Public Class ColorComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' Reused as the loop variable in sbrFillColor; after a load it holds the last listed colour.
	''' </summary>
	Private objColor As Drawing.Color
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

	Public Sub LoadColor()
		sbrFillColor()
	End Sub

	Private Sub sbrFillColor()
		' Items are KnownColor values shown by name; the list is cleared first, so a second load
		' does not add every colour again.
		Items.Clear()
		For Each objColor In System.ComponentModel.TypeDescriptor.GetConverter(GetType(Color)).GetStandardValues
			Items.Add(objColor.ToKnownColor)
		Next
		sLastText = Text
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
