' A numeric entry box that filters keystrokes and then, on every text, enabled or read-only
' change, parses Text again and recomputes paired status flags (number, overflow, zero, error)
' that callers can read instead of parsing themselves. The range limits, zero rule and mandatory
' flag are set as properties, but they only show in the flags and colors at the next handled
' event. The Digit setter forces that event even when the same text is assigned again. Colors tell
' the user the state: yellow for mandatory, tomato for not numeric, orange for out of range, pink
' for a forbidden zero, and grey when read-only or disabled.
Imports System.ComponentModel

Public Class NumberBox

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

    End Sub

#Region "Defined by Nebula Library"
    ' Return the number is digit or not ' after trying to convert it to numeric
    Private _IsNumber As Boolean
    ''' <summary>
    ''' Each Is/Not pair is written together on every path of the change handler, so once it has run
    ''' one is always the opposite of the other; before the first handled change every flag is
    ''' False.
    ''' </summary>
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property IsNumber() As Boolean
        Get
            Return _IsNumber
        End Get
    End Property

    Private _NotNumber As Boolean
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property NotNumber() As Boolean
        Get
            Return _NotNumber
        End Get
    End Property

    ''' <summary>
    ''' Lets through only digits, comma, period, minus and control characters (backspace, Ctrl+V and
    ''' the like); any other key is marked handled and dropped. Position and count are not checked,
    ''' so "1-2" or "1..2" can still be typed, and judging such text is left to the change handler.
    ''' </summary>
    Private Sub NumberBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim ch As Char = e.KeyChar
        If Not (Char.IsDigit(ch) Or ch = "," Or ch = "." Or ch = "-" Or Char.IsControl(ch)) Then
            e.Handled = True
        End If
    End Sub

    ' Exceed NumberMax or under NumberMin 
    Private _IsOverflow As Boolean
    ''' <summary>
    ''' True only when Text is numeric and lies outside NumberMin..NumberMax; non-numeric text never
    ''' reports overflow.
    ''' </summary>
    <CategoryAttribute("_Return"), Description("True when exceed NumberMin ~ NumberMax")> _
    Public ReadOnly Property IsOverflow() As Boolean
        Get
            Return _IsOverflow
        End Get
    End Property

    Private _NotOverflow As Boolean
    <CategoryAttribute("_Return"), Description("True when within NumberMin ~ NumberMax")> _
    Public ReadOnly Property NotOverflow() As Boolean
        Get
            Return _NotOverflow
        End Get
    End Property

    ' Zero, nothing, nil amount
    Private _IsZero As Boolean
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property IsZero() As Boolean
        Get
            Return _IsZero
        End Get
    End Property

    Private _NotZero As Boolean
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property NotZero() As Boolean
        Get
            Return _NotZero
        End Get
    End Property

    ' Number in Error, IsOverflow, NotNumber, ZeroNotAllowed
    Private _IsError As Boolean
    ''' <summary>
    ''' True when Text is not numeric, out of range, or zero while AllowZero is False. IsNumeric
    ''' rejects an empty string, so an empty box is an error even when Mandatory is False.
    ''' </summary>
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property IsError() As Boolean
        Get
            Return _IsError
        End Get
    End Property

    Private _NotError As Boolean
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property NotError() As Boolean
        Get
            Return _NotError
        End Get
    End Property
    '______________________ MAX, MIN, ZERO NOT ALLOWED _______________________________________
    Private _NumberMax As Decimal = 9999999999999.99D
    <CategoryAttribute("_Configure"), Description("Set allowable maximum number, IsError and IsOverFlow will return True, color turn Orange when over.")> _
    Public Property NumberMax() As Decimal
        Get
            Return _NumberMax
        End Get
        Set(ByVal Value As Decimal)
            _NumberMax = Value

            ' Values above the ceiling are clamped, so setting 1E+15 stores 9999999999999.99,
            ' while a lower value is kept as given. The flags are not re-evaluated here, so
            ' reassign Digit afterwards to recheck the current text.
            If Value > 9999999999999.99 Then _NumberMax = 9999999999999.99D
        End Set
    End Property

    Private _NumberMin As Decimal = -9999999999999.99D
    <CategoryAttribute("_Configure"), Description("Set allowable minimum number, IsError and IsOverFlow will return True, color turn Orange when below.")> _
    Public Property NumberMin() As Decimal
        Get
            Return _NumberMin
        End Get
        Set(ByVal Value As Decimal)
            _NumberMin = Value

            ' Mirror of NumberMax: anything below the floor is stored as -9999999999999.99, and
            ' the current text is not rechecked.
            If Value < -9999999999999.99 Then _NumberMin = -9999999999999.99D
        End Set
    End Property

    Private _AllowZero As Boolean = True
    <CategoryAttribute("_Configure"), Description("If False, IsError will return True when zero, color turn Light Pink.")> _
    Public Property AllowZero() As Boolean
        Get
            Return _AllowZero
        End Get
        Set(ByVal Value As Boolean)
            ' Only stored here; the zero check and the pink color apply from the next text,
            ' enabled or read-only change.
            _AllowZero = Value
        End Set
    End Property

    Private _Mandatory As Boolean
    <CategoryAttribute("_Configure"), Description("Tell user this Number Box MUST fill, color in Light Yellow")> _
    Public Property Mandatory() As Boolean
        Get
            Return _Mandatory
        End Get
        Set(ByVal Value As Boolean)
            _Mandatory = Value
            ' Sets the color at once, even over a tomato, orange or grey state; the handler picks
            ' the color again at the next change it handles.
            If _Mandatory Then
                Me.BackColor = Color.LightYellow
            Else
                Me.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Private _Digit As String
    <CategoryAttribute("_Enter"), Description("Use for Variable, on ToText, especially after NumberMin/Max set. To solve when the same digit is Paste/Pass to Box won't  trigger TextChange Event to judge whether within range.")> _
    Public Property Digit() As String
        Get
            Return _Digit
        End Get
        Set(ByVal Value As String)
            ' Assigning text equal to the current text raises no TextChanged. The box is therefore
            ' cleared first, which makes the second assignment a real change, so the handler runs
            ' and checks the value against the newest limits. Blank text is not reset, because
            ' clearing it would change nothing.
            _Digit = Value
            If _Digit = Text And Trim(Text) <> "" Then
                Me.ResetText()
            End If
            Me.Text = _Digit
        End Set
    End Property

    ''' <summary>
    ''' Recomputes every status flag from Text. A read-only or disabled box gets grey and the flags
    ''' only, then returns early. An editable box also gets a color, where later steps override
    ''' earlier ones: tomato for non-numeric, orange for out of range, then pink for a forbidden
    ''' zero.
    ''' </summary>
    Private Sub NumberBox_TextReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged, MyBase.TextChanged, MyBase.ReadOnlyChanged
        ' When ReadOnly or disabled
        If Me.ReadOnly Or Enabled = False Then
            Me.BackColor = SystemColors.Control
            If IsNumeric(Text) Then
                _IsNumber = True
                _NotNumber = False
                If CDec(Text) > _NumberMax Or CDec(Text) < _NumberMin Then
                    _IsOverflow = True
                    _NotOverflow = False
                Else
                    _IsOverflow = False
                    _NotOverflow = True
                End If

                If CDec(Text) = 0 Then
                    _IsZero = True
                    _NotZero = False
                Else
                    _IsZero = False
                    _NotZero = True
                End If

                ' Overflow wins over the zero rule: an out-of-range value is an error whatever
                ' AllowZero says.
                If _NotOverflow Then
                    If _AllowZero = False And _IsZero = True Then
                        _IsError = True
                        _NotError = False
                    Else
                        _IsError = False
                        _NotError = True
                    End If
                Else
                    _IsError = True
                    _NotError = False
                End If

            Else
                ' Text that is not a number counts as an error, but as neither overflowing nor
                ' zero.
                _IsNumber = False
                _NotNumber = True
                _IsOverflow = False
                _NotOverflow = True
                _IsZero = False
                _NotZero = True
                _IsError = True
                _NotError = False

            End If

            Exit Sub
        End If
        ' If Text has data
        If IsNumeric(Text) Then
            If _Mandatory Then
                Me.BackColor = Color.LightYellow
            Else
                Me.BackColor = SystemColors.Window
            End If
        Else
            Me.BackColor = Color.Tomato
        End If
        ' Example: with NumberMin 1, NumberMax 100, AllowZero False and Text "0", 0 is below 1, so
        ' overflow sets orange and then the zero check turns it pink; IsError is True. Text "50"
        ' gives Window or yellow and no error.
        If IsNumeric(Text) Then
            _IsNumber = True
            _NotNumber = False
            If CDec(Text) > _NumberMax Or CDec(Text) < _NumberMin Then
                _IsOverflow = True
                _NotOverflow = False
                Me.BackColor = Color.Orange
            Else
                _IsOverflow = False
                _NotOverflow = True
                If _Mandatory Then
                    Me.BackColor = Color.LightYellow
                Else
                    Me.BackColor = SystemColors.Window
                End If
            End If

            If CDec(Text) = 0 Then
                _IsZero = True
                _NotZero = False
                If _AllowZero = False Then
                    Me.BackColor = Color.LightPink
                End If
            Else
                _IsZero = False
                _NotZero = True
            End If

            If _NotOverflow Then
                If _AllowZero = False And _IsZero = True Then
                    _IsError = True
                    _NotError = False
                Else
                    _IsError = False
                    _NotError = True
                End If
            Else
                _IsError = True
                _NotError = False
            End If

        Else
            _IsNumber = False
            _NotNumber = True
            _IsOverflow = False
            _NotOverflow = True
            _IsZero = False
            _NotZero = True
            _IsError = True
            _NotError = False
        End If

    End Sub
#End Region
End Class
