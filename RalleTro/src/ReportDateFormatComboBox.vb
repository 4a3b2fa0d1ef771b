Option Strict On
Option Explicit On 

Imports System.Text.RegularExpressions

''' <summary>
''' Lists the report date formats by index, as ReportViewer.DateFormat reads them: 0 day, short
''' month name and two-digit year; 1 numeric day and month; 2 the same with leading zeros; 3 as 0
''' with a leading-zero day. Each item shows today's date in that format.
''' </summary>
Public Class ReportDateFormatComboBox : Inherits ComboBox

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

	Public Sub LoadDate()
		sbrFillDate()
	End Sub

	Private Sub sbrFillDate()
		' Numeric formats keep the day, month and year order of the culture's short date.
		Dim sPattern As String = Regex.Replace(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern, "y+", "yy")

		With Items
			.Clear()
			.Add(Today.ToString("d-MMM-yy"))
			.Add(Today.ToString(Regex.Replace(Regex.Replace(sPattern, "d+", "d"), "M+", "M")))
			.Add(Today.ToString(Regex.Replace(Regex.Replace(sPattern, "d+", "dd"), "M+", "MM")))
			.Add(Today.ToString("dd-MMM-yy"))
		End With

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
