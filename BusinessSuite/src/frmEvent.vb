''' <summary>
''' A progress window for long-running work. Each Display overload appends a message to the list,
''' selects the newest entry so it scrolls into view, and optionally updates the progress bar or the
''' OK button. It then shows the form non-modally and calls Application.DoEvents so the window
''' repaints while the caller keeps the UI thread busy. Clear empties the list between runs.
''' </summary>
Public Class frmEvent

    Public Sub New()
        MyBase.New()

        '加入建構函式的程式碼
        '呼叫已建立的物件初值設定

        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何程式碼

    End Sub

    Public Sub Clear()

        With lstEvent
            .Items.Clear()
        End With

    End Sub

    Public Sub Display(ByVal sTitle As String, ByVal sMessage As String, ByVal bEnableButton As Boolean)

        ' In VB a string compared with Nothing also matches "", so empty messages are skipped
        ' along with null ones.
        If sMessage <> Nothing Then

            Me.Text = sTitle
            With lstEvent
                .Items.Add(sMessage)
                .SelectedIndex = .Items.Count - 1
            End With

            ' The OK button stays disabled while work runs, and is enabled so the user can dismiss
            ' the window at the end.
            btnOK.Enabled = bEnableButton

            Me.Show()

            Application.DoEvents()
        End If

    End Sub

    Public Sub Display(ByVal sMessage As String)

        If sMessage <> Nothing Then

            With lstEvent
                .Items.Add(sMessage)
                .SelectedIndex = .Items.Count - 1
            End With

            Me.Show()

            Application.DoEvents()
        End If

    End Sub

    Public Sub Display(ByVal sMessage As String, ByVal iTotal As Integer, ByVal iLine As Integer)

        If sMessage <> Nothing Then

            With lstEvent
                .Items.Add(sMessage)
                .SelectedIndex = .Items.Count - 1
            End With

            ' Maximum is set before Value so the new value is checked against the new range. A
            ' line above the total or below the minimum makes the ProgressBar throw.
            prgProgress.Maximum = iTotal
            prgProgress.Value = iLine

            Me.Show()

            Application.DoEvents()
        End If

    End Sub

    Public Sub Display(ByVal iTotal As Integer, ByVal iLine As Integer)


        ' This overload has no message guard, so the progress bar is updated on every call.
        prgProgress.Maximum = iTotal
        prgProgress.Value = iLine

        Me.Show()

        Application.DoEvents()

    End Sub

    Public Sub Display(ByVal sMessage As String, ByVal bEnableButton As Boolean)

        If sMessage <> Nothing Then

            With lstEvent
                .Items.Add(sMessage)
                .SelectedIndex = .Items.Count - 1
            End With

            btnOK.Enabled = bEnableButton

            Me.Show()

            Application.DoEvents()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        Me.Close()

    End Sub
End Class
