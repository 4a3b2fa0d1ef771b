' Gives a filter over seven listing states and exposes the choice as eSelect through Selection.
' LoadList fills the entries and selects <All>. Each selection change maps the index to the enum
' and saves the text that KeyUp puts back.
Option Strict On
Option Explicit On 

Public Class ListComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	Private sLastText As String

	Public Sub LoadList()
		sbrFillList()
	End Sub

	Public Enum eSelect
		All
		Suspend
		Passed
		Reviewed
		Listed
		Rejected
		Banned
	End Enum

	Private eSelection As eSelect

	Private Sub sbrFillList()
		With Items
			.Clear()
			.Add("<All>")
			.Add("Suspend")
			.Add("Passed")
			.Add("Reviewed")
			.Add("Listed")
			.Add("Rejected")
			.Add("Banned")
		End With

		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text

		' Item order matches the enum order, so index n maps to the member with value n, for
		' example 5 to Rejected; index -1 keeps the previous selection.
		Select Case SelectedIndex
			Case 0
				eSelection = eSelect.All

			Case 1
				eSelection = eSelect.Suspend

			Case 2
				eSelection = eSelect.Passed

			Case 3
				eSelection = eSelect.Reviewed

			Case 4
				eSelection = eSelect.Listed

			Case 5
				eSelection = eSelect.Rejected

			Case 6
				eSelection = eSelect.Banned
		End Select
	End Sub

	Public ReadOnly Property Selection() As eSelect
		Get
			Return eSelection
		End Get
	End Property
End Class
