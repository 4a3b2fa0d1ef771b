' Shows the current date in eight layouts and keeps psDateFormat in step with the chosen one.
' LoadDate builds the entries from the clock at call time, and they stay fixed strings while the
' form is open. One SelectedIndexChanged handler sets the format string. Another records the text
' that KeyUp restores.
Option Strict On
Option Explicit On 

Public Class DateFormatComboBox : Inherits ComboBox

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Empty for the first entry, which uses the culture's short date pattern, and also when
	''' nothing is selected; indexes 1 to 7 hold the same pattern used to build that entry.
	''' </summary>
	Public psDateFormat As String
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

	Public Sub LoadDate()
		sbrFillDated()
	End Sub

	Private Sub sbrFillDated()
		With Items
			.Clear()
			.Add(Today.ToShortDateString)
			.Add(Now.ToString("d MMM yy"))
			.Add(Now.ToString("d MMM yyy"))
			.Add(Now.ToString("MMM d, yy"))
			.Add(Now.ToString("MMM d yyy"))
			.Add(Now.ToString("ddMMyy"))
			.Add(Now.ToString("MMddyy"))
			.Add(Now.ToString("yyMMdd"))
		End With

		SelectedIndex = 0
		sLastText = Text
	End Sub

	Private Sub DateComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		Dim RetVal As Integer

		Select Case SelectedIndex
			Case 1
				psDateFormat = "d MMM yy"
			Case 2
				psDateFormat = "d MMM yyy"
			Case 3
				psDateFormat = "MMM d, yy"
			Case 4
				psDateFormat = "MMM d yyy"
			Case 5
				psDateFormat = "ddMMyy"
			Case 6
				psDateFormat = "MMddyy"
			Case 7
				psDateFormat = "yyMMdd"
			Case Else
				psDateFormat = ""
		End Select
	End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
