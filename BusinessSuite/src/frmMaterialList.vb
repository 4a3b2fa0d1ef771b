' A Windows form that previews a material list report in a Crystal Reports viewer. The user picks
' a layout with one of three radio buttons and filters by category and by discontinued status.
' Form_Load configures the helper classes and controls, restores the saved title and note for the
' default layout, and builds the filter strings. It sets bNotInitialize last, which is when
' radio-button changes start taking effect. btnPreview_Click loads the report for the chosen
' layout, joins the filters into a selection formula, hands everything to the viewer, and saves
' the title and note.
Imports System.Windows.Forms.CheckState
Imports CrystalDecisions.CrystalReports.Engine
Imports RalleTro
Imports NebulaClassLibrary
Public Class frmMaterialList
	Inherits System.Windows.Forms.Form

	'Implementing components need for Clas
	Private clsEagle As New EagleClass
	Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

	''' <summary>
	''' Each of these two filter fragments is either empty or starts with " AND ", so
	''' sbrGetSelectString output can be appended directly to the base formula.
	''' </summary>
	Private fsSelectByCategoryID As String
	Private fsSelectByDisconMaterial As String
	Private sSelectionFormula As String

	''' <summary>
	''' Holds the Name of the checked layout radio button; it is the Select Case key in
	''' btnPreview_Click and the last part of each saved-parameter key.
	''' </summary>
	Private sListBy As String
    Private sFontName As String

	Private htReportObjectSetting As New Hashtable
	''' <summary>
	''' Stays False until the end of Form_Load, so CheckedChanged events raised while the form loads
	''' leave sListBy alone.
	''' </summary>
	Private bNotInitialize As Boolean
    Private bCustomReport As Boolean

	''' <summary>
	''' Used only as For Each loop variables by sbrControlSetting and sbrScanControl.
	''' </summary>
	Private ctlForm, ctlContainer As Control
	''' <summary>
	''' Starts as an empty ReportDocument; btnPreview_Click either loads a file into it or replaces
	''' it, and Form_Closed closes and disposes it.
	''' </summary>
	Private rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
	Private objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
	Private objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
	Private objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
	Private objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
	Private objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject
    Dim MDI As New mdiBusinessSuite


    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
	End Sub

	''' <summary>
	''' Apply the appearence of form and function of form
	''' 負責決定表單外觀與應用程式功能, 默認是有隱藏表單下拉鈕
	''' </summary>
	Private Sub sbrApplyConfig()

        ' The path is the program directory, then the organization ID padded to two digits, then
        ' the file name; organization 3 gives "03lsMaterialCustom.rpt". The Custom option is only
        ' ever made visible here, when that file exists.
        If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCustom.rpt") Then
            Me.radMaterialCustom.Visible = True
        End If


		With clsEagle
			.ServerName = mdiBusinessSuite.SERVER_NAME 'Assign Server Name
			.Database = mdiBusinessSuite.DATABASE 'Assign current Database
			.UserID = mdiBusinessSuite.USER_ID 'Assign User ID
			.Password = mdiBusinessSuite.PASSWORD 'Assign Password
			.Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Read once per load; only the built-in report classes in btnPreview_Click get this
            ' font.
            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID) 'Font Name
		End With

		With clsMDI
			.ServerName = mdiBusinessSuite.SERVER_NAME 'Assign Server Name
			.Database = mdiBusinessSuite.DATABASE 'Assign current Database
			.UserID = mdiBusinessSuite.USER_ID 'Assign User ID
			.Password = mdiBusinessSuite.PASSWORD 'Assign Password
			.HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET '數列表=鍵匙/內容(set讀完資料庫後所顯示的幫助提示)
		End With

		With Me.fcbCategoryWithMaterial
			.ServerName = mdiBusinessSuite.SERVER_NAME
			.Database = mdiBusinessSuite.DATABASE
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.Word
			.FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Specific
			.FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
			.DisplayField = EagleControlLibrary.FieldComboBox.eField.Word
			' Called after the connection properties are assigned, because the list it loads comes
			' from that server and database.
			.LoadDataSet()
		End With

		With crvReportViewer '以Eagle Server
			.ServerName = mdiBusinessSuite.SERVER_NAME '擷取Server
			.Database = mdiBusinessSuite.DATABASE '擷取Database
			.UserID = mdiBusinessSuite.USER_ID
			.Password = mdiBusinessSuite.PASSWORD
			.DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID)) '0為美國,1為非美國
		End With
	End Sub

	''' <summary>
	''' (總)設定所有控制項
	''' </summary>
	''' <remarks></remarks>
	Private Sub sbrControlSetting()
		'(第一層)賦予所有控制項在表單上的一個參考代號,然後再用金鑰匙進入其內容物
		For Each ctlForm In Me.Controls
			' Reached only when SHOW_TOOL_TIP is set, so tooltips are otherwise never attached.
			sbrScanControl(ctlForm) '賦予各控制項本身所顯示之內容
		Next
	End Sub

	''' <summary>
	''' (第二層)賦予所有相同集合控制項的參考代號,然後再用金鑰匙進入其內容物
	''' </summary>
	''' <param name="ctlAllControl"></param>
	''' <remarks></remarks>
	Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name))) '設定幫助
            ' GetType combined with Array.IndexOf matches exact types only, so a subclass of a
            ' listed container type is not scanned into.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then  '如果所接受的物件集內有包含此控制項
                For Each ctlContainer In .Controls 'Scan the control and apply setting in the container
                    sbrScanControl(ctlContainer) '賦予下一層控制項本身所顯示之內容
                Next
            End If
        End With
	End Sub

	Private Sub sbrApplyParameter()
		' Restores saved control values under the key for the current sListBy, so each layout
		' keeps its own title and note.
		clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
	End Sub

	Private Sub sbrSaveParameter()
		With Me
			' The key combines organization, form name, control name and sListBy, so a value saved
			' under one layout is restored only when that layout is selected again.
			clsNebula.維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, .Name, Me.txtReportTitle.Name, sListBy), Me.txtReportTitle.Text)
			clsNebula.維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, .Name, Me.txtReportNote.Name, sListBy), Me.txtReportNote.Text)
		End With

		' Writes the whole shared parameter table to PARAMETER_PATH, not just this form's entries.
		clsNebula.存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
	End Sub

	Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		sbrApplyConfig()

		If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
		clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

		' Must be set before sbrApplyParameter so the restored values belong to the Detail layout.
		sListBy = "radMaterialDetail" '將radDetail設為默認
		'表格中所有物件的程式碼與設定
		sbrApplyParameter()

		' Loaded before sbrGetSelectString, which reads this control's Text.
		aynDisconMaterial.LoadAllYesNo()
		sbrGetSelectString()

		' Set last, so restoring parameters above cannot trigger a layout switch through
		' radListBy_CheckedChanged.
		bNotInitialize = True
	End Sub

	Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		'所有離開此表單之後的後續功能
		mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
	End Sub

	Private Sub Form_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		rptTargetReport.Close()
		rptTargetReport.Dispose()
	End Sub

	Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
		' Keeps the form at least 1016 by 656 pixels; the resize raises SizeChanged again, but the
		' second pass changes nothing.
		If Me.Width < 1016 Then
			Me.Width = 1016
		End If

		If Me.Height < 656 Then
			Me.Height = 656
		End If
	End Sub

	Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radMaterialPhoto.CheckedChanged, radMaterialDetail.CheckedChanged, radMaterialCustom.CheckedChanged
		If bNotInitialize Then
			' The sender's Name becomes the layout key, then that layout's saved title and note
			' are reapplied.
			sListBy = CType(sender, RadioButton).Name
			'表格中所有物件的程式碼與設定
			sbrApplyParameter()
		End If
	End Sub


	Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
		Dim frmPassingProperty As New frmChangeLabel
		frmPassingProperty.rfrmScannedForm = Me
		frmPassingProperty.ShowDialog()
		' In Visual Basic a String compared with Nothing is treated as "", so an empty result also
		' skips the update.
		If frmPassingProperty.rsNewText <> Nothing Then
			clsMDI.翻譯影響的物件(Me, frmPassingProperty.rsAffectedControl, frmPassingProperty.rsNewText, frmPassingProperty.rsShortForm, frmPassingProperty.rbReverse)
			clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
		End If
		frmPassingProperty = Nothing
	End Sub

	Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnHelp.Click
		Dim frmHelpDailog As New frmHelp
		Dim sc As ListBox.ObjectCollection '開立一個顯內容物之收集器

		With frmHelpDailog ''''''無需指定資料庫資源,因為已是全域變數
			' The form's own name is passed as both arguments, so the help shown is for the form
			' as a whole.
			clsEagle.讀幫助(Me.Name, Me.Name)
			.txtHelpTitle.Text = clsEagle.psHelpTipTitle '顯示某表單物件幫助之標題至窗體物件文字方塊
			.txtHelpNote.Text = clsEagle.psHelpTipNote '顯示某表單物件幫助之內容至窗體物件文字方塊
			sc = .lstStatus.Items '狀態清單方塊指向sc收集器
			sc = Nothing
			.ShowDialog() '顯示視窗
		End With
		frmHelpDailog = Nothing
	End Sub

	Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click


		' Each helper call below receives this table and returns it, so font, decimal and stored
		' object settings build up in order.
		Dim htEagleReportObjectSetting As New Hashtable
        With Me.crvReportViewer

            Select Case sListBy
                Case "radMaterialDetail"
                    ' An organization-specific .rpt file takes priority; in that branch the
                    ' viewer's ReportObjectText and ReportObjectSetting are not assigned.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialDetail.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialDetail.rpt")
                    Else
                        ' The current document is closed and disposed before being replaced by an
                        ' instance of the built-in report class.
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialDetail '報表物件資料類別
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID) '讀至散列表_用戶翻譯

                        htEagleReportObjectSetting = clsMDI.換所有報告物件字型(htEagleReportObjectSetting, Me.rptTargetReport, sFontName)
                        htEagleReportObjectSetting = clsMDI.換數目報告物件小數點(htEagleReportObjectSetting, Me.rptTargetReport)

                        htEagleReportObjectSetting = clsEagle.維散列表_報告物件設定(htEagleReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(Me.rptTargetReport.ToString, "."c), 0, 0, 0, False)  '再補上或改變項目
                        .ReportObjectSetting = htEagleReportObjectSetting
                    End If


                    Call sbrGetSelectString()
                    ' Organization 5, category 12 and discontinued "No" give
                    ' "{Material.MaterialID} > 0 AND {Material.OrganizationID}=5 AND
                    ' {Item.CategoryID} =12 AND {Material.DisconMaterial}=False ".
                    sSelectionFormula = "{Material.MaterialID} > 0 AND {Material.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & Me.fsSelectByCategoryID & Me.fsSelectByDisconMaterial

                Case "radMaterialPhoto"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialPhoto.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialPhoto.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsMaterialPhoto '報表物件資料類別
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID) '讀至散列表_用戶翻譯
                        htEagleReportObjectSetting = clsMDI.換所有報告物件字型(htEagleReportObjectSetting, Me.rptTargetReport, sFontName)
                        htEagleReportObjectSetting = clsMDI.換數目報告物件小數點(htEagleReportObjectSetting, Me.rptTargetReport)

                        htEagleReportObjectSetting = clsEagle.維散列表_報告物件設定(htEagleReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(Me.rptTargetReport.ToString, "."c), 0, 0, 0, False)  '再補上或改變項目
                        .ReportObjectSetting = htEagleReportObjectSetting
                    End If
                    Call sbrGetSelectString()
                    sSelectionFormula = "{Material.MaterialID} > 0 AND {Material.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & Me.fsSelectByCategoryID & Me.fsSelectByDisconMaterial

                ' Custom has no built-in fallback; if the file is absent, rptTargetReport and
                ' sSelectionFormula keep whatever they held before.
                Case "radMaterialCustom"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsMaterialCustom.rpt")
                        Call sbrGetSelectString()
                        sSelectionFormula = "{Material.MaterialID} > 0 AND {Material.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & Me.fsSelectByCategoryID & Me.fsSelectByDisconMaterial
                    End If
            End Select

            ' Every property is assigned before CrystalReportSetting is called, and the title and
            ' note are saved on each preview.
            .ReportName = rptTargetReport '顯示數字報表物件
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID) '公司名稱
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text '報表標頭
            .Remark = txtReportNote.Text '報表內容
            .SelectionFormula = sSelectionFormula
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .CrystalReportSetting() '報表設定
            sbrSaveParameter()
        End With

	End Sub

	Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub


	'Define Section Function
	Private Sub sbrGetSelectString()
		' A SelectedValue of 0 means no category filter, and a Nothing value also converts to 0
		' under CShort.
		If CShort(fcbCategoryWithMaterial.SelectedValue) = 0 Then
			fsSelectByCategoryID = ""
		Else
			fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithMaterial.SelectedValue)
		End If

		Dim sDiscon As String = Me.aynDisconMaterial.Text
		' The comparisons are exact and case-sensitive, so any text other than "Yes" or "No",
		' including empty, adds no discontinued filter.
		If sDiscon = "Yes" Then
			fsSelectByDisconMaterial = " AND {Material.DisconMaterial}=True "
		ElseIf sDiscon = "No" Then
			fsSelectByDisconMaterial = " AND {Material.DisconMaterial}=False "
		Else
			fsSelectByDisconMaterial = ""
		End If
	End Sub
	'*****************************************************************************
End Class
