' Offers six fixed alignment names. LoadHorizontalAlign selects the first one, and typed text
' reverts to the last selected entry on each key release.
Option Strict On
Option Explicit On 

Public Class HorizontalAlignComboBox : Inherits ComboBox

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

	Public Sub LoadHorizontalAlign()
		sbrFillHorizontalAlign()
	End Sub

	Private Sub sbrFillHorizontalAlign()
		With Items
			.Clear()
			.Add("DefaultAlign")
			.Add("HorizontalCenterAlign")
			.Add("Justified")
			.Add("LeftAlign")
			.Add("RightAlign")
			.Add("Decimal")
		End With

		SelectedIndex = 0
		sLastText = Text
	End Sub

	''' <summary>
	''' A key that changes the selection raises SelectedIndexChanged before KeyUp, which updates
	''' sLastText first, so only free typing is undone.
	''' </summary>
	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
