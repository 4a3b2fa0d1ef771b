' Stand-in for the Internet Explorer web browser ActiveX control (AxSHDocVw.AxWebBrowser): there is no
' browser and no network here. Navigate shows the address it was sent to and, when that address is a
' local file, the file's text; only then does ReadyState reach READYSTATE_COMPLETE.

Namespace SHDocVw

    Public Enum tagREADYSTATE
        READYSTATE_UNINITIALIZED = 0
        READYSTATE_LOADING = 1
        READYSTATE_COMPLETE = 4
    End Enum

End Namespace

Namespace AxSHDocVw

    Public Class AxWebBrowser : Inherits Control : Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly txtAddress As New TextBox
        Private ReadOnly txtPage As New TextBox
        Private _ReadyState As SHDocVw.tagREADYSTATE = SHDocVw.tagREADYSTATE.READYSTATE_UNINITIALIZED

        ''' <summary>The saved state of the ActiveX control; kept, not used.</summary>
        Public OcxState As AxHost.State

        Public Sub New()
            txtAddress.ReadOnly = True
            txtAddress.Dock = DockStyle.Top
            txtPage.ReadOnly = True
            txtPage.Multiline = True
            txtPage.ScrollBars = ScrollBars.Both
            txtPage.Dock = DockStyle.Fill
            Controls.Add(txtPage)
            Controls.Add(txtAddress)
        End Sub

        Public ReadOnly Property ReadyState() As SHDocVw.tagREADYSTATE
            Get
                Return _ReadyState
            End Get
        End Property

        Public Sub Navigate(ByVal URL As String)
            txtAddress.Text = URL
            Dim sFile As String = URL
            Dim uri As Uri = Nothing
            If Uri.TryCreate(URL, UriKind.Absolute, uri) AndAlso uri.IsFile Then sFile = uri.LocalPath
            If IO.File.Exists(sFile) Then
                txtPage.Text = IO.File.ReadAllText(sFile)
                _ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            Else
                txtPage.Text = "This page cannot be shown: there is no network connection here."
                _ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_LOADING
            End If
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace

' The Internet Explorer HTML document interop namespace; Business Suite imports it but uses none of its
' members.
Namespace mshtml
End Namespace
