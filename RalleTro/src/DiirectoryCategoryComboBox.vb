' Offers a fixed list of directory categories headed by a placeholder entry, and undoes typing by
' restoring the last selected text on each key release. LoadDirectoryCategory must run first; it
' fills fifteen entries and selects the placeholder.
Option Strict On
Option Explicit On 

Public Class DiirectoryCategoryComboBox : Inherits ComboBox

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

	Public Sub LoadDirectoryCategory()
		sbrFillDirectoryCategory()
	End Sub

	Private Sub sbrFillDirectoryCategory()
		With Items
			.Clear()
			.Add("<Select Categories>")
			.Add("Arts")
			.Add("Business")
			.Add("Computers")
			.Add("Games")
			.Add("Health")
			.Add("Home")
			.Add("News")
			.Add("Recreation")
			.Add("Reference")
			.Add("Regional")
			.Add("Science")
			.Add("Shopping")
			.Add("Society")
			.Add("Sports")
		End With

		' Index 0 is the placeholder, so a real category always has an index from 1 to 14.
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
