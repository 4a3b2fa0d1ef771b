' Lists report object types headed by "<All>". Filling selects that entry and remembers its text,
' each selection change updates the remembered text, and every key release writes it back, so
' typed characters never stay.
Partial Public Class ReportObjectTypeComboBox
	Inherits System.Windows.Forms.ComboBox

	Public Sub New()
		MyBase.New()

		InitializeComponent()

      End Sub

	''' <summary>
	''' Text of the last chosen item, set by filling and selection changes and read back on each key
	''' release.
	''' </summary>
	Dim sLastText As String

	Public Property AllowEdit() As Boolean
		Get
			Return _AllowEdit
		End Get
		Set(ByVal Value As Boolean)
			_AllowEdit = Value
			' Only the colour changes: window text when true, blue when false.
			If _AllowEdit = True Then
				Me.ForeColor = System.Drawing.SystemColors.WindowText
			Else
				Me.ForeColor = System.Drawing.Color.Blue
			End If
		End Set
	End Property
	Dim _AllowEdit As Boolean

	Public Sub LoadReportObjectType()
		Call sbrFillObjectType()
	End Sub

	Private Sub sbrFillObjectType()
		With Me.Items
            .Clear()
			.Add("<All>")                 '0
            .Add("TextObject")             '1
            .Add("FieldObject")            '2
            .Add("BlobFieldObject")        '3
            .Add("Section")                '4
            .Add("LineObject")             '5
        End With
		Me.SelectedIndex = 0
		sLastText = Me.Text
    End Sub

	Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Me.Text = sLastText
    End Sub

    Private Sub Me_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
		sLastText = Me.Text
	End Sub


End Class
