' A numeric up-down that keeps its text right-aligned with thousands separators. On each text or
' enabled change it parses Text again against the control's Minimum and Maximum to set paired
' status flags and a warning color, in the same way as NumberBox but with no read-only branch. The
' UpdateEditText override clears ChangingText right after the base writes the text. Before the
' first handled change, the flags report a valid, in-range zero.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class NumberUpDown

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Me.TextAlign = HorizontalAlignment.Right
        Me.ThousandsSeparator = True
        ' Mono docks the edit box (Fill) before its spinner (Right), so the right-aligned text lay under the
        ' spinner; in front, the edit box docks last, beside it.
        For Each ctl As Control In Controls
            If TypeOf ctl Is TextBox Then ctl.BringToFront()
        Next
    End Sub

    ' ChangingText ends once the text is written, as in .NET. Mono ends it only in TextChanged, which
    ' the same text written again does not raise, and would take the next change (ResetText before
    ' Value) for its own, leaving the box blank.
    Protected Overrides Sub UpdateEditText()
        ' The base writes the new text first, and only then is the flag cleared, so the end of the
        ' change always follows the write.
        MyBase.UpdateEditText()
        ChangingText = False
    End Sub

#Region "________________________ IsNumber, NotNumber ______________________"
    '______________________ NotNumber ______________________
    ' Return numeric Number is Digit or not
    Private _IsNumber As Boolean = True
    ''' <summary>
    ''' Starts True with NotNumber False; NotOverflow, IsZero and NotError also start True, so an
    ''' untouched control reads as an in-range zero with no error.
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
#End Region

#Region "______________ MIN MAX ALLOW_____________________"
    ' NumericUpDown : Minimum, Maximum, Value  In_Range
    Private _NotOverflow As Boolean = True
    <CategoryAttribute("_Return"), Description("True when within Minimum ~ Maximum")> _
    Public ReadOnly Property NotOverflow() As Boolean
        Get
            Return _NotOverflow
        End Get
    End Property

    Private _IsOverflow As Boolean
    <CategoryAttribute("_Return"), Description("True when exceed Minimum ~ Maximum")> _
    Public ReadOnly Property IsOverflow() As Boolean
        Get
            Return _IsOverflow
        End Get
    End Property
    '_____________________ ZERO ___________________
    ' Zero, nothing, Nill amount 
    Private _IsZero As Boolean = True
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
#End Region

#Region "__________ENABLE DISABLE_____________"

    ''' <summary>
    ''' True when Text is not numeric, lies outside Minimum..Maximum, or is zero while AllowZero is
    ''' False.
    ''' </summary>
    Private _NotError As Boolean = True
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property NotError() As Boolean
        Get
            Return _NotError
        End Get
    End Property

    Private _IsError As Boolean
    <CategoryAttribute("_Return")> _
    Public ReadOnly Property IsError() As Boolean
        Get
            Return _IsError
        End Get
    End Property

#End Region

#Region "NumberUpDown_Property"
    ' For NumberUpDown, color Only
    '_____Allow_Zero______
    Private _AllowZero As Boolean = True
    <CategoryAttribute("_Configure"), Description("If False, IsError will return True when zero, color turn Light Pink.")> _
    Public Property AllowZero() As Boolean
        Get
            Return _AllowZero
        End Get
        Set(ByVal Value As Boolean)
            ' Only stored here; the zero rule and the pink color apply from the next text or
            ' enabled change.
            _AllowZero = Value
        End Set
    End Property

    '_______Mandatory____________
    Private _Mandatory As Boolean
    <CategoryAttribute("_Configure"), Description("Tell user this Number Up Down MUST fill, color in Light Yellow")> _
    Public Property Mandatory() As Boolean
        Get
            Return _Mandatory
        End Get
        Set(ByVal Value As Boolean)
            _Mandatory = Value
            ' Applied at once, over any warning color, and it stays until the handler next runs.
            If _Mandatory Then
                Me.BackColor = Color.LightYellow
            Else
                Me.BackColor = SystemColors.Window
            End If
        End Set
    End Property
#End Region

#Region "________________BackColor ____________"
    ' NumericUpDown
    Private Sub NumberBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged, MyBase.TextChanged
        If Me.Enabled = False Then
            Me.BackColor = SystemColors.Control
            If IsNumeric(Text) Then
                _IsNumber = True
                _NotNumber = False
                If CDec(Text) > Maximum Or CDec(Text) < Minimum Then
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
                ' Non-numeric text sets only the number and error flags; the overflow and zero
                ' flags keep whatever the previous check left, whereas NumberBox resets them.
                _IsNumber = False
                _NotNumber = True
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
        If IsNumeric(Text) Then
            _IsNumber = True
            _NotNumber = False
            ' Example: with Minimum 1, Maximum 100, AllowZero False and Text "0", 0 is below 1, so
            ' the box goes orange, then the zero check turns it pink; IsError is True.
            If CDec(Text) > Maximum Or CDec(Text) < Minimum Then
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

            ' Overflow takes precedence: out-of-range text is an error regardless of AllowZero.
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
            ' As in the disabled branch, only the number and error flags change here; the overflow
            ' and zero flags hold their earlier values.
            _IsNumber = False
            _NotNumber = True
            _IsError = True
            _NotError = False
        End If
    End Sub

#End Region

End Class
