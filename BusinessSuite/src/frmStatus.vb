Option Strict On
Imports CrystalDecisions.Shared
Imports System.Management

Public Class frmStatus

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overloads Sub Show(ByVal Message As String, Optional ByVal sCaption As String = "Status", Optional ByVal iDelaySecond As Integer = 0)
        Me.Text = sCaption
        infStatus.Text = Message
        MyBase.Show()
        ' DoEvents lets the form paint before a delay, because Sleep blocks this thread and would
        ' leave it blank.
        Application.DoEvents()
        If iDelaySecond > 0 Then
            System.Threading.Thread.Sleep(1000 * iDelaySecond)
        End If
    End Sub
End Class
