''' <summary>
''' Shows the getting-started guide shipped with the program (Database\Help\HowToStart.txt).
''' </summary>
Public Class frmHowToStart
    Inherits System.Windows.Forms.Form

#Region " Local Variable "
    ''' <summary>
    ''' clsEagle is given the connection and translation settings in sbrApplyOption, and it
    ''' translates both the tooltips and the help text through 譯句子 and 譯整段句子.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Both are form-level fields used as the loop variables of sbrControlSetting and
    ''' sbrScanControl. The recursive calls reuse ctlContainer.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "  Procedure for Form setting "
    ''' <summary>
    ''' This must run before sbrControlSetting, because the tooltips are looked up through clsMDI
    ''' and translated through clsEagle.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' When no translation dataset is loaded, the controls are left with their designer
            ' text.
            If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Each control gets its tooltip. The scan descends into a control's children only when its
    ''' exact type is listed in clsMDI.ContainerType.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Form Event "
    Private Sub frmHowToStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()

        txtHowToStart.Text = fcnReadHelpFile("HowToStart.txt")
    End Sub

    Private Sub frmHowToStart_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form's name comes off FORM_OPEN_ARRAYLIST on every close, because this form has no
        ' unsaved data to ask about.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region " Help File "
    ''' <summary>
    ''' The text of a file of the program's Database\Help folder, translated line by line; a line
    ''' telling the path when the file is missing.
    ''' </summary>
    Private Function fcnReadHelpFile(ByVal sFileName As String) As String
        ' PROGRAM_DIRECTORY is joined with no separator, so it has to end with a backslash.
        Dim pathHelpFile As String = mdiBusinessSuite.PROGRAM_DIRECTORY & "Database\Help\" & sFileName
        Dim sText As String = clsNebula.開文件檔至字串(pathHelpFile, NebulaClassLibrary.NebulaClass.ePOP.NONE)

        ' An empty help file also reads as "", so it is reported as not found too.
        If sText = "" Then Return clsEagle.譯句子("File not found: ") & pathHelpFile
        ' The files are kept with plain line feeds; the text box breaks lines at CR LF.
        Return clsEagle.譯整段句子(sText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
    End Function
#End Region

End Class
