''' <summary>
''' Shows the program's version. There is nothing to compare it with here: no update source is
''' reached, so the form says that no update can be checked offline.
''' </summary>
Public Class frmCheckUpdate
    Inherits System.Windows.Forms.Form

#Region " Local Variable "
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' Loop variables for the control scan; ctlContainer is reused at each depth of the recursion.
    ''' </summary>
    Private ctlForm As Control
    Private ctlContainer As Control
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every later step reads the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "  Procedure for Form setting "
    ''' <summary>
    ''' Translates the form only when a translation dataset exists. HelpTipDataSet is set here, so
    ''' Load must call this before sbrControlSetting, whose tooltips come from clsMDI.載幫助.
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
            If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Recurses only into controls whose exact type is in clsMDI.ContainerType.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Form Event "
    ''' <summary>
    ''' Tooltips are added only when SHOW_TOOL_TIP is set; the version and message are written last
    ''' and do not change while the form is open.
    ''' </summary>
    Private Sub frmCheckUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()

        ' Application.ProductVersion is the version recorded in the program's assembly, shown as
        ' is.
        infProgramVersion.Text = Application.ProductVersion
        infMessage.Text = clsEagle.譯句子("No update can be checked offline: no update source is reached from this program.")
    End Sub

    Private Sub frmCheckUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes the form's name out of the shared FORM_OPEN_ARRAYLIST; closing is never cancelled.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class
