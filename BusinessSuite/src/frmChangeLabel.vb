Option Strict Off
Option Explicit On
Imports NebulaClassLibrary.NebulaClass
Imports System
Public Class frmChangeLabel
    Inherits System.Windows.Forms.Form

    Private clsEagle As New EagleClass    '設定Class Objects
    Private clsNebula As New NebulaClassLibrary.NebulaClass    '設定Class Objects
    Private clsMDI As New clsMDIClass    '設定Class Objects

    Private iTotalAccessID As Byte
    Private bCanChange As Boolean
    Private ctlControl As Control    '設定控制項變數名稱
    Private ctlContainerControl As Control    '設定控制項變數名稱
    ''' <summary>
    ''' These types are recursed into when collecting captions. Tooltip scanning uses
    ''' clsMDI.ContainerType instead.
    ''' </summary>
    Private typContainer() As Type = New Type() {GetType(GroupBox), GetType(TabControl), GetType(TabPage)}    '設定容器型態
    Private typLabelControl() As Type = New Type() {GetType(CheckBox), GetType(Label), GetType(Button), GetType(RadioButton), GetType(LinkLabel)}    '設定有翻譯標籤控制項
    Private grdDataGrid As DataGrid    '設定資料表
    Private dgsTableStyle As DataGridTableStyle    '設定資料表風格
    Private colColumnStyle As DataGridColumnStyle    '設定資料表行風格

    Private tipToolTip As ToolTip
    Private sActualLabel As String    '變數對應實際標籤內容
    Private sControlName As String    '變數對應物件名稱
    Private sTypeName As String    '變數對應種類名稱

    Private ctlForm As Control    '設定控制項變數名稱
    Private ctlContainer As Control
    ''' <summary>
    ''' The caller must replace this before Load runs. Otherwise only the caption of this empty
    ''' default form is listed.
    ''' </summary>
    Friend rfrmScannedForm As New Form
    ''' <summary>
    ''' Set by any edit of either text box, including the edits the selection handler makes.
    ''' btnChange_Click saves only when it is True.
    ''' </summary>
    Friend rbChanged As Boolean
    Friend rbReverse As Boolean
    Friend rsAffectedControl As String
    Friend rsNewText As String
    Friend rsShortForm As String
    Private MDI As New mdiBusinessSuite()

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows Form 設計工具所必須的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定

    End Sub

#End Region

    Private Sub sbrVariable()
        ' In design mode the window title shows the name of the selected control, so rows can be
        ' matched to controls.
        If mdiBusinessSuite.DESIGN = True Then
            Me.Text = "Name:" & sControlName
        End If
    End Sub

    '設定共用參數為目前使用者
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME    '設定Eagle參數
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
        End With

        With clsMDI    '設定Eagle參數
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        End With

        ' bCanChange must be set here, before sbrDataGuard first runs in Load. Rights below 4 in
        ' every area keep both buttons disabled.
        If fxTotalAccessID() >= 4 Then
            bCanChange = True
        Else
            bCanChange = False
        End If

    End Sub
    '掃描所有控制項
    Private Sub sbrControlSetting()

        clsMDI.HelpTipDataSet = clsEagle.讀幫助XML    '資料集格式化
        For Each ctlForm In Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    '掃描容器內的控制項
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        Dim ctlControl As Control = ctlAllControl
        ' Every control gets a tooltip, including containers themselves, before the recursion into
        ' their children.
        ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, ctlControl.Name)))

        If Array.IndexOf(clsMDI.ContainerType, ctlControl.GetType) >= 0 Then
            ' The loop variable is the shared ctlContainer field, so each nested call overwrites
            ' it.
            For Each ctlContainer In ctlControl.Controls
                sbrScanControl(ctlContainer)
            Next
        End If

    End Sub

    Private Sub frmTranslate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call sbrApplyOption()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then Call sbrControlSetting()    '掃描所有控制項

        ' Translation is applied before the scan, so the captions listed are those currently shown
        ' on this form's own controls only. The scan reads rfrmScannedForm, not Me.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        Call sbrScanFormControlLabel()
        Call sbrDataGuard()
        Call sbrVariable()
        lvwTranslate.Focus()
    End Sub

#Region " 顯示語言列表 "

    '設定ListView寬度
    Private Sub lvwControlObjectText_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTranslate.SizeChanged
        With lvwTranslate
            ' Only the caption column is visible. The name, type and length columns are kept at
            ' zero width because the selection handler reads them as data. For example, a
            ' 300-pixel list gives a 280-pixel caption column.
            .Columns(0).Width = (.Width - 20) * 1
            .Columns(1).Width = 0
            .Columns(2).Width = 0
            .Columns(3).Width = 0
        End With
    End Sub

    '設定物件內容
    Private Sub lvwTranslate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTranslate.SelectedIndexChanged
        With lvwTranslate.SelectedItems
            Dim lsiListSelectedItem As ListViewItem
            ' With several rows selected, the text boxes end up holding the last row's values.
            For Each lsiListSelectedItem In lvwTranslate.SelectedItems
                sControlName = lsiListSelectedItem.SubItems(1).Text
                sTypeName = lsiListSelectedItem.SubItems(2).Text
                With clsEagle
                    .讀翻譯(mdiBusinessSuite.ORGANIZATION_ID, clsNebula.除物件名重複種類碼(sControlName))
                    ' A stored user translation wins. Otherwise the scanned caption is used as the
                    ' starting text.
                    If .pbDataRead Then
                        sActualLabel = .psUserText
                        txtShortForm.Text = .psShortForm
                    Else
                        If sTypeName = "DataGrid" Or sTypeName = "CheckBox" Then    'DataGrid | CheckBox 又長度又過長度時修改
                            ' Both the caption and the estimated capacity must be 10 or less. For
                            ' example, a 100-pixel CheckBox gives (100-16)/6.8 → 12, so its
                            ' caption goes to the full label. Short captions on narrow grid
                            ' columns or check boxes are treated as short forms, leaving the full
                            ' label empty.
                            If lsiListSelectedItem.Text.Length <= 10 And CShort(lsiListSelectedItem.SubItems(3).Text) <= 10 Then
                                sActualLabel = ""
                                txtShortForm.Text = lsiListSelectedItem.Text
                            Else
                                sActualLabel = lsiListSelectedItem.Text
                                txtShortForm.Text = ""
                            End If
                        Else
                            sActualLabel = lsiListSelectedItem.Text
                            txtShortForm.Text = ""
                        End If
                    End If
                    txtControlLabel.Text = sActualLabel
                End With
            Next
        End With
        ' An empty full label here disables both buttons until the user types one.
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    '設定按鈕保護
    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtControlLabel.TextChanged, txtShortForm.TextChanged
        rbChanged = True
        Call sbrDataGuard()
        Call sbrVariable()
    End Sub

    Private Sub lnkTutorial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTutorial.LinkClicked
        Try
            ' Opens the tutorial page with the system's default handler. If that fails, the
            ' address is shown so it can be opened by hand.
            System.Diagnostics.Process.Start(mdiBusinessSuite.DOMAIN + "/tutorial/tutorial.aspx?TopicID=53")
        Catch ex As Exception
            MsgBox("Error while open Web Browser, please visit '" + mdiBusinessSuite.DOMAIN + "/tutorial/tutorial.aspx?TopicID=53' with other browser")
        End Try
    End Sub
#End Region

#Region " 修改按鈕 "
    '恢復原狀
    Private Sub btnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        With clsNebula
            ' The standard text is fetched before the user translation is deleted, so the caller
            ' can restore the caption. The short form is reported as empty.
            rsNewText = clsEagle.取標準翻譯(mdiBusinessSuite.ORGANIZATION_ID, .除物件名重複種類碼(sControlName))    '提取原本句子
            rsShortForm = ""
            rsAffectedControl = .除物件名重複種類碼(sControlName)
            clsEagle.刪翻譯(mdiBusinessSuite.ORGANIZATION_ID, .除物件名重複種類碼(sControlName), EagleClass.ePOP.ALL)    '清除用戶翻譯
        End With

        ' rbReverse is set and the dataset reloaded only when the delete succeeded. The form
        ' closes either way.
        If clsEagle.pbSuccess Then    '設定是否被修改過
            rbReverse = True
            mdiBusinessSuite.TRANSLATE_DATASET = clsEagle.選翻譯(mdiBusinessSuite.ORGANIZATION_ID)    '再取回翻譯結果
        End If
        Me.Close()
        lvwTranslate.Focus()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click

        If rbChanged Then
            With clsNebula
                ' The text shown at selection time (sActualLabel) is passed alongside the new
                ' label and short form.
                clsEagle.維翻譯(mdiBusinessSuite.ORGANIZATION_ID, clsNebula.除物件名重複種類碼(sControlName), sActualLabel, txtControlLabel.Text, txtShortForm.Text, EagleClass.ePOP.ALL)
                rsNewText = txtControlLabel.Text
                rsShortForm = txtShortForm.Text
                rsAffectedControl = clsNebula.除物件名重複種類碼(sControlName)
            End With
            mdiBusinessSuite.TRANSLATE_DATASET = clsEagle.選翻譯(mdiBusinessSuite.ORGANIZATION_ID)    '取回經修改翻譯結果
        End If
        Me.Close()
        lvwTranslate.Focus()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The three result strings are emptied so the caller applies nothing. The flags are left
        ' unchanged.
        rsNewText = ""
        rsShortForm = ""
        rsAffectedControl = ""
        Me.Close()
    End Sub
#End Region

#Region " 初始化翻譯表 "
    '掃描整個窗體
    Private Sub sbrScanFormControlLabel()
        ' 680 pixels at 6.8 per character gives a capacity of 100 for the form title.
        Call sbrAddListView(rfrmScannedForm.Text, rfrmScannedForm.Name, "Form", 680)

        For Each ctlControl In rfrmScannedForm.Controls
            Call sbrScanLabelledControl(ctlControl)
        Next

    End Sub

    '掃描容器內的表格物件
    Private Sub sbrScanLabelledControl(ByVal ctlContainer As Control)
        Dim ctlControl As Control = ctlContainer
        Dim clsControl As Control

        ' A container's caption is listed only when non-empty, but its children are always
        ' scanned.
        If Array.IndexOf(typContainer, ctlControl.GetType) >= 0 Then '容器有資料則輸入
            If ctlControl.Text <> "" Then Call sbrAddListView(ctlControl.Text, ctlControl.Name, clsMDI.取表格物件種類名(ctlContainer), CShort(ctlControl.Width))    '容器表
            For Each clsControl In ctlContainer.Controls
                sbrScanLabelledControl(clsControl)  '遞迴掃描
            Next
        End If

        If Array.IndexOf(typLabelControl, ctlControl.GetType) >= 0 Then    '取有翻譯標籤物件
            ' The name prefix tests are ordinal and case-sensitive. The "&" characters are
            ' stripped from the caption before it is listed.
            If ctlControl.Text <> "" AndAlso Not ctlControl.Name.StartsWith("inf", StringComparison.Ordinal) AndAlso Not ctlControl.Name.StartsWith("nbl", StringComparison.Ordinal) Then
                Call sbrAddListView(clsNebula.除句間符號(ctlControl.Text, "&"c), ctlControl.Name, clsMDI.取表格物件種類名(ctlContainer), CShort(ctlControl.Width))
            End If
        End If

        ' Every scanned control, of any type, is offered to clsMDI.換控制為格表. A grid it returns is
        ' scanned at once, before a nested call can overwrite grdDataGrid.
        Call clsMDI.換控制為格表(ctlContainer)    '掃描格表內容
        If Not clsMDI.pgrdDataGrid Is Nothing Then
            grdDataGrid = clsMDI.pgrdDataGrid    '複製格表內容
            Call sbrScanDataGrid()    '掃描資料表所有語言
        End If
    End Sub

    '掃描資料表內的表格物件
    Private Sub sbrScanDataGrid()
        For Each dgsTableStyle In grdDataGrid.TableStyles()
            For Each colColumnStyle In dgsTableStyle.GridColumnStyles
                With colColumnStyle
                    ' Zero-width columns are treated as hidden and not listed. Headers have "|"
                    ' removed and are keyed by MappingName.
                    If .Width > 0 Then    '不掃描隱藏欄
                        Call sbrAddListView(clsNebula.除句間符號(.HeaderText, "|"c), .MappingName, "DataGrid", CShort(colColumnStyle.Width))    '在資料表內掃描所有標頭文字
                    End If
                End With
            Next
        Next
    End Sub

    Private Sub sbrScanToolTip(ByVal ctlControlWithTip As Control)
        Try
            If tipToolTip.GetToolTip(ctlControlWithTip) <> "" Then
                Call sbrAddListView(tipToolTip.GetToolTip(ctlControlWithTip), ctlControlWithTip.Name, "ToolTip", 6800)    '在資料表內掃描所有標頭文字
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub sbrAddListView(ByVal sText As String, ByVal sName As String, ByVal sType As String, ByVal iControlWidth As Short)
        Dim litListViewItem As New ListViewItem
        Dim iCharWidth As Short
        ' Pixels reserved for the glyph or padding of each control type are subtracted before the
        ' width is converted to characters.
        Select Case sType
            Case "CheckBox"
                iCharWidth = 16
            Case "RadioButton"
                iCharWidth = 15
            Case "Button"
                iCharWidth = 5
            Case Else
                iCharWidth = 0
        End Select

        ' Rows are unique by the pair of caption and cleaned name. The same name with a different
        ' caption is added again.
        If fxContainItem(sText, clsNebula.除物件名重複種類碼(sName)) = False Then    '忽略重複物件
            litListViewItem.Text = sText    '輸入標籤內容
            litListViewItem.SubItems.Add(clsNebula.除物件名重複種類碼(sName))    '輸入物件名
            litListViewItem.SubItems.Add(sType)    '輸入類型
            ' This is the character capacity, floor((width − reserve) / 6.8). For example, a
            ' 120-pixel CheckBox gives (120−16)/6.8 = 15.29 → "15". The selection handler parses
            ' this column back with CShort.
            litListViewItem.SubItems.Add(Format(Math.Floor((iControlWidth - iCharWidth) / 6.8), "n0"))  '輸入物件長度
            lvwTranslate.Items.Add(litListViewItem)    '加入至頁面
        End If

    End Sub

    '檢查是否有重複的物件
    Private Function fxContainItem(ByVal sText As String, ByVal sName As String) As Boolean
        Dim litListViewItem As New ListViewItem

        fxContainItem = False
        For Each litListViewItem In lvwTranslate.Items
            ' The loop always runs over every row, even after a match is found.
            If litListViewItem.Text = sText And litListViewItem.SubItems.Item(1).Text = sName Then
                fxContainItem = True
            End If
        Next
    End Function

#End Region

    Private Function fxTotalAccessID() As Byte
        With clsEagle
            .讀用戶權限(.取用戶人物證(mdiBusinessSuite.USER_ID))
            ' The user's access level is the highest of the six area levels, so a high level in
            ' any single area grants editing.
            Return Math.Max(Math.Max(Math.Max(.palPurchasing, .palInvoicing), Math.Max(.palWarehousing, .palProductSale)), Math.Max(.palFinanceTool, .palContact))
        End With
    End Function

    Private Sub sbrDataGuard()
        ' Whitespace-only labels count as empty. Both buttons share one state, so Default is also
        ' blocked for users without rights.
        If Trim(txtControlLabel.Text) = "" Or bCanChange = False Then
            btnChange.Enabled = False
            btnDefault.Enabled = False
        Else
            btnChange.Enabled = True
            btnDefault.Enabled = True
        End If
    End Sub

End Class
