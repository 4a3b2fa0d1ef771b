' Gives a three-way filter choice and exposes it as eSelect through Selection. LoadAllYesNo fills
' the list and selects No. Each selection change maps the index to the enum and records the text
' that KeyUp restores, so typing cannot leave free text in the box.
Option Strict On
Option Explicit On 

Public Class AllYesNoComboBox : Inherits ComboBox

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

	Public Sub LoadAllYesNo()
		sbrFillAllYesNo()
	End Sub

	Public Enum eSelect
		All
		Yes
		No
	End Enum

	''' <summary>
	''' Stays All, the enum's zero default, until a selection is made; index -1 keeps the last
	''' value.
	''' </summary>
	Private eSelection As eSelect

	Private Sub sbrFillAllYesNo()
		With Items
			.Clear()
			.Add("<All>")
			.Add("Yes")
			.Add("No")
		End With

		SelectedIndex = 2
		sLastText = Text
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text

		Select Case SelectedIndex
			Case 0
				eSelection = eSelect.All

			Case 1
				eSelection = eSelect.Yes

			Case 2
				eSelection = eSelect.No
		End Select
	End Sub

	Public ReadOnly Property Selection() As eSelect
		Get
			Return eSelection
		End Get
	End Property
End Class
