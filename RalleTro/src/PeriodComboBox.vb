Option Strict On
Option Explicit On 

''' <summary>
''' Lists named periods ("&lt;All&gt;", "Today", "This Month", ...); pyDateFrom and pyDateTill give the
''' first and last day of the period in Text, counted from today when read. Text that names no
''' listed period gives the whole range, 1/1/1990 to 12/31/2078.
''' </summary>
Public Class PeriodComboBox : Inherits ComboBox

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

	Public Sub LoadPeriod()
		sbrFillPeriod()
	End Sub

	Private Sub sbrFillPeriod()
		With Items
			.Clear()
			.Add("<All>")
			.Add("Today")
			.Add("Yesterday")
			.Add("This Week")
			.Add("Last Week")
			.Add("This Month")
			.Add("Last Month")
			.Add("This Quarter")
			.Add("Last Quarter")
			.Add("This Year")
			.Add("Last Year")
		End With

		SelectedIndex = 0
		sLastText = Text
	End Sub

	''' <summary>
	''' First day of the period in Text. Weeks run Sunday to Saturday; quarters start in January,
	''' April, July and October.
	''' </summary>
	Public ReadOnly Property pyDateFrom() As Date
		Get
			Dim yToday As Date = Today
			Select Case Text
				Case "Today"
					Return yToday
				Case "Yesterday"
					Return yToday.AddDays(-1)
				Case "This Week"
					Return yToday.AddDays(-yToday.DayOfWeek)
				Case "Last Week"
					Return yToday.AddDays(-yToday.DayOfWeek - 7)
				Case "This Month"
					Return New Date(yToday.Year, yToday.Month, 1)
				Case "Last Month"
					Return New Date(yToday.Year, yToday.Month, 1).AddMonths(-1)
				Case "This Quarter"
					Return New Date(yToday.Year, ((yToday.Month - 1) \ 3) * 3 + 1, 1)
				Case "Last Quarter"
					Return New Date(yToday.Year, ((yToday.Month - 1) \ 3) * 3 + 1, 1).AddMonths(-3)
				Case "This Year"
					Return New Date(yToday.Year, 1, 1)
				Case "Last Year"
					Return New Date(yToday.Year - 1, 1, 1)
				Case Else
					Return #1/1/1990#
			End Select
		End Get
	End Property

	''' <summary>
	''' Last day of the period in Text.
	''' </summary>
	Public ReadOnly Property pyDateTill() As Date
		Get
			Select Case Text
				Case "Today", "Yesterday"
					Return pyDateFrom
				Case "This Week", "Last Week"
					Return pyDateFrom.AddDays(6)
				Case "This Month", "Last Month"
					Return pyDateFrom.AddMonths(1).AddDays(-1)
				Case "This Quarter", "Last Quarter"
					Return pyDateFrom.AddMonths(3).AddDays(-1)
				Case "This Year", "Last Year"
					Return pyDateFrom.AddYears(1).AddDays(-1)
				Case Else
					Return #12/31/2078#
			End Select
		End Get
	End Property

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Text = sLastText
	End Sub

	Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Text
	End Sub

End Class
