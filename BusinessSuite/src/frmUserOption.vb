' Options dialog that shows the shared settings (data period, tooltip display, site address) and
' writes the user's choices back to those globals when it closes. On load, clsEagle and clsMDI get
' the connection and translation globals before any lookup or translation uses them. Tooltips are
' attached only when SHOW_TOOL_TIP is on. bNotInitialize is set last so that period events raised
' while loading are ignored. Saving happens in Form_Closing, so every way of closing the form,
' including btnOK, stores the values.
Imports NebulaCLass
Imports NebulaClassLibrary
Imports RalleTro
Imports EagleCLass
Imports EagleClassLibrary
Imports System.ComponentModel
Imports Business_Suite.mdiBusinessSuite

Public Class frmUserOption

    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>
    ''' False until Form_Load ends; it keeps pcbPeriod_SelectedIndexChanged from acting on selection
    ''' changes made while loading.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim ctlForm As Windows.Forms.Control
    Dim ctlContainer As Windows.Forms.Control
    Friend rbLoggedOn As Boolean
    Dim sDateFormat As String
    Dim MDI As New mdiBusinessSuite
    Private Sub sbrVariable()

    End Sub   '測試使用
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .Translate = TRANSLATE_DATASET
            Me.sDateFormat = .取選擇值("dfbDateFormat", ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = SERVER_NAME
            .Database = DATABASE
            .UserID = USER_ID
            .Password = PASSWORD
            .翻譯表格所有物件(Me, TRANSLATE_DATASET)
            .HelpTipDataSet = HELPTIP_DATASET
        End With

        pcbPeriod.LoadPeriod()
        ' An empty saved period falls back to "From Past 6 Months", so the range label always has
        ' a period to show.
        If DATA_PERIOD = "" Then
            pcbPeriod.Text = "From Past 6 Months"
        Else
            pcbPeriod.Text = DATA_PERIOD
        End If
        infPeriodRange.Text = clsEagle.譯句子("Period: ") & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
        chkShowToolTip.Checked = SHOW_TOOL_TIP
        ' Each radio button is checked only when DOMAIN matches its address exactly; any other
        ' value leaves both unchecked.
        radMainSite.Checked = (DOMAIN = "http://main-site.example")
        radSpareSite.Checked = (DOMAIN = "http://spare-site.example")
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next   '執行表單所有控制項的指定及語系轉換
    End Sub
    ''' <summary>
    ''' Sets a tooltip on this control, then recurses only into controls whose type is listed in
    ''' clsMDI.ContainerType; children of other controls get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Windows.Forms.Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, (ctlAllControl.GetType())) >= 0 Then
                For Each ctlContainer In ctlAllControl.Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.sbrApplyOption()
        If SHOW_TOOL_TIP = True Then
            sbrControlSetting()
        End If
        Me.bNotInitialize = True
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        ' Typed text that isn't one of the list items is dropped, and DATA_PERIOD keeps its old
        ' value.
        If pcbPeriod.Items.Contains(Trim(pcbPeriod.Text)) And Trim(pcbPeriod.Text) <> "" Then
            DATA_PERIOD = pcbPeriod.Text
        End If
        ' The radio buttons are loaded from DOMAIN on each open; if
        ' neither is checked, DOMAIN stays as it was.
        If radMainSite.Checked() = True Then
            DOMAIN = "http://main-site.example"
        End If
        If radSpareSite.Checked() = True Then
            DOMAIN = "http://spare-site.example"
        End If
        ' Saved on every close, so the change takes effect the next time a form checks
        ' SHOW_TOOL_TIP on load.
        SHOW_TOOL_TIP = chkShowToolTip.Checked()

    End Sub
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If Me.bNotInitialize = True Then
            infPeriodRange.Text = clsEagle.譯句子("Period: ") & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
            btnOK.Enabled = True
        End If
    End Sub
    Private Sub pcbPeriod_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pcbPeriod.KeyUp
        ' Trimmed text must match a list item exactly; otherwise only the label prefix is shown
        ' and OK is disabled, so the button can't confirm an unknown period.
        If pcbPeriod.Items.Contains(Trim(pcbPeriod.Text)) And Trim(pcbPeriod.Text) <> "" Then
            infPeriodRange.Text = clsEagle.譯句子("Period: ") & clsNebula.取時期之開始日(pcbPeriod.Text) & " ~ " & clsNebula.取時期之結束日(pcbPeriod.Text)
            btnOK.Enabled = True
        Else
            infPeriodRange.Text = clsEagle.譯句子("Period: ")
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp

            ' This call fills psHelpTipTitle and psHelpTipNote, so it must run before they are
            ' read.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            Dim Listmnu As System.Windows.Forms.ListBox.ObjectCollection
            Listmnu = .lstStatus.Items
            Listmnu = Nothing
            .ShowDialog()
            ' A form shown with ShowDialog isn't disposed when it closes, so it is disposed here.
            .Dispose()
        End With
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing raises Form_Closing, which does the actual saving.
        Me.Close()
    End Sub
    Private Sub sbrDataGuard()

    End Sub


End Class
