' Builds a product-content report preview for the current organization, filtered by category,
' using either an organization-specific .rpt file from the program directory or a built-in report
' class. Form_Load first gives the helper objects their connection settings, then loads the
' category combo and the viewer, restores saved parameters for the current list mode, and finally
' sets bNotInitialize. Once that flag is set, the radio buttons can switch modes. btnPreview_Click
' chooses the report by sListBy and builds a Crystal selection formula from fsSelectByCategoryID
' and the organization ID. It then hands everything to crvReportViewer and saves the title and
' note. The form reuses one ReportDocument across previews and closes it when the form closes.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmProductContentList
    Inherits System.Windows.Forms.Form

#Region "Declare Variable"
    '共通物件
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    '其他變數
    Private fsSelectByCategoryID As String
    Dim sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the checked list-mode radio button. It drives the Select Case in
    ''' btnPreview_Click and is also part of every saved-parameter key, so its values must match
    ''' those control names exactly.
    ''' </summary>
    Dim sListBy As String
    Dim sFontName As String
    Private htReportObjectSetting As New Hashtable '設定名稱位置和大小
    ''' <summary>
    ''' Stays False until the end of Form_Load. radListBy_CheckedChanged ignores events until then,
    ''' so CheckedChanged events raised during loading cannot change sListBy before the saved
    ''' parameters are restored.
    ''' </summary>
    Private bNotInitialize As Boolean '未初始化
    Private bCustomReport As Boolean
    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' One document shared by all previews. Load refills it from a file, or it is closed and
    ''' replaced by a typed report instance. Form_Closing closes whichever instance is current.
    ''' </summary>
    Dim rptTargetReport As New ReportDocument
    Dim objReportObject As ReportObject
    Dim objTextObject As TextObject
    Dim objFieldObject As FieldObject
    Dim objBlobFieldObject As BlobFieldObject
    Dim objLineObject As LineObject
    Dim MDI As New mdiBusinessSuite
#End Region
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "Emp:" & mdiBusinessSuite.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
        End If
    End Sub
    Private Sub sbrApplyOption()
        ' The custom option appears only when a file exists for this organization. The prefix is
        ' the ID padded to two digits: ID 3 gives "03lsContentCustom.rpt". ID 123 is not padded
        ' and gives "123lsContentCustom.rpt".
        If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsContentCustom.rpt") Then
            radContentCustom.Visible = True
        End If
        '只取一組織一值得設定
        With clsEagle
            ' Form_Load calls this method first, so clsEagle already has its connection settings
            ' when sbrApplyConfig and the later handlers call it.
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            sFontName = .取選擇值("txtReportFontName", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' Copies per-organization decimal places for six kinds of number into clsMDI.
            ' btnPreview_Click later relies on clsMDI for report number formatting.
            .MaterialQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.MATERIAL_QUANTITY)
            .ProductQuantityDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PRODUCT_QUANTITY)
            .UnitCostDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_COST)
            .UnitPriceDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.UNIT_PRICE)
            .PercentDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.PERCENT)
            .CurrencyDecimal = clsEagle.取選擇值_小數點(mdiBusinessSuite.ORGANIZATION_ID, EagleClass.eDecimal.CURRENCY)
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub
    Private Sub sbrApplyConfig()
        '設定下拉箭頭
        With fcbCategoryWithProduct
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.PRODUCT
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            ' Loads only after every filter property is set, so the combo holds only product
            ' categories for this organization.
            .LoadDataSet()
        End With
        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The stored option is converted with CType to Integer. A non-numeric stored value
            ' throws InvalidCastException here, during Form_Load.
            .DateFormat = CType(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID), Integer)
        End With
    End Sub
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            ' Runs only when SHOW_TOOL_TIP is set. Each top-level control gets a tooltip, and
            ' containers are descended by sbrScanControl.
            sbrScanControl(ctlForm) 'recursion ,scan the every control in the form
        Next
    End Sub
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' The tooltip text is looked up by form name and control name, then passed through
            ' clsEagle.譯句子 before it is shown.
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Name, .Name)))
            ' Descends only into controls whose exact runtime type is listed in
            ' clsMDI.ContainerType. Children of any other control type get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
    Private Sub sbrApplyParameter()
        ' Restores the controls' last values for this organization, form and list mode. Because
        ' sListBy is part of the key, each radio mode keeps its own saved title and note.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub
    Private Sub sbrSaveParameter()
        With clsNebula
            ' Builds the keys from the same pieces as the restore (organization, form name,
            ' control name, sListBy), so a later sbrApplyParameter for this mode reads these
            ' values back. The whole table is then written to PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        ' The default mode must be set before sbrApplyParameter, which reads sListBy to pick the
        ' saved set.
        sListBy = "radContentByCategory" '2001/06/21
        sbrApplyParameter()  '2001/06/21
        sbrGetSelectString()
        ' Set last, so radio events raised during loading are ignored.
        bNotInitialize = True
    End Sub
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Drops this form's name from the shared open-form list and releases the current report
        ' document.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name) 'remove arraylist
        rptTargetReport.Close()
    End Sub
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Enforces a minimum size of 1016 by 656 by resizing back. For example, dragging the width
        ' to 900 snaps it to 1016.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithProduct.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithProduct.SelectedValue) And fcbCategoryWithProduct.NotLoadDataSet Then
        End If
    End Sub
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radContentByCategory.CheckedChanged, radContentCustom.CheckedChanged, radContentByCategoryPhoto.CheckedChanged
        If bNotInitialize Then
            ' The sender's Name becomes the mode. Reapplying parameters then loads the title and
            ' note saved under that mode.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()  '2001/06/21
        End If
    End Sub
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChangeLabel As New frmChangeLabel
        With frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText leaves the form untouched. Otherwise the affected controls are
            ' relabelled, and clsEagle.Translate is re-pointed at the shared TRANSLATE_DATASET.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
            ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
            ' closes.
            .Dispose()
        End With
    End Sub
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        With frmHelp
            ' Uses the form name as both lookup keys. The result is read back from psHelpTipTitle
            ' and psHelpTipNote.
            clsEagle.讀幫助(Name, Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            With .lstStatus.Items
            End With
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Starts empty on every preview. The file path passes it to the viewer empty. The built-in
        ' path fills it through three chained calls, each of which returns the table it was given.
        Dim htReportObjectSetting As New Hashtable '設定名稱位置和大小
        With crvReportViewer
            Select Case sListBy
                Case "radContentByCategory"
                    ' An organization's own .rpt file takes precedence over the built-in
                    ' lsProductContent class.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductContent.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductContent.rpt")
                        .ReportObjectText = New Hashtable
                        .ReportObjectSetting = htReportObjectSetting
                    Else
                        ' Closes the previous document before replacing it, so the old instance is
                        ' released.
                        rptTargetReport.Close()
                        rptTargetReport = New lsProductContent
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName) '將所以報告押記錄數日以的item, subReport的objectName,位置和大小儲起, 換字型
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) '使所有報告是押記錄的數目小數點大小求出
                        ' Passes the last "."-separated piece of rptTargetReport.ToString as the
                        ' report identifier. The zeros and False are passed unchanged.
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CType(".", Char)), 0, 0, 0, False)
                        '若有subreport 設定它的名字存入散列表
                        '散列值:1. orgianizationID 2. reportID 3. Item ID  4. Item 小計地方 5. 找出報告時間向量比較找最新一組設定
                        'Condition 佔用其中一項 IsNumeric(ID), 和與此設定時間量較 若於後(新)才找出.
                        .ReportObjectSetting = htReportObjectSetting '設定所有報告物件位置和大小
                    End If
                    ' Refreshed here so that the formula reflects the category selected at click
                    ' time.
                    sbrGetSelectString()
                    If chkIncludeIsProduct.Checked = True Then
                        sSelectionFormula = "{ProductContent.ProductContentID} > 0 " & fsSelectByCategoryID & " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString
                    Else
                        ' With the checkbox cleared, rows whose product item equals the material
                        ' item are excluded. For organization 5 and category 7 the result is
                        ' "{ProductContent.ProductContentID} > 0 AND {ProductItem.ItemID} <>
                        ' {MaterialItem.ItemID}  AND {Category.CategoryID} =7 AND
                        ' {Product.OrganizationID} =5".
                        sSelectionFormula = "{ProductContent.ProductContentID} > 0 AND {ProductItem.ItemID} <> {MaterialItem.ItemID} " _
                         & fsSelectByCategoryID & " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString
                    End If
                Case "radContentByCategoryPhoto"
                    ' Follows the same flow as the category report, but for the photo layout.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductContentPhoto.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsProductContentPhoto.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport = New lsProductContentPhoto
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName) '將所以報告押記錄數日以的item, subReport的objectName,位置和大小儲起, 換字型
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport) '使所有報告是押記錄的數目小數點大小求出
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, CType(".", Char)), 0, 0, 0, False)
                        '若有subreport 設定它的名字存入散列表
                        '散列值:1. orgianizationID 2. reportID 3. Item ID  4. Item 小計地方 5. 找出報告時間向量比較找最新一組設定
                        'Condition 佔用其中一項 IsNumeric(ID), 和與此設定時間量較 若於後(新)才找出.
                        .ReportObjectSetting = htReportObjectSetting '設定所有報告物件位置和大小
                    End If
                    sbrGetSelectString()
                    If chkIncludeIsProduct.Checked = True Then
                        sSelectionFormula = "{ProductContent.ProductContentID} > 0 " & fsSelectByCategoryID & " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString
                    Else
                        sSelectionFormula = "{ProductContent.ProductContentID} > 0 AND {ProductItem.ItemID} <> {MaterialItem.ItemID} " _
                         & fsSelectByCategoryID & " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString
                    End If
                Case "radContentCustom"
                    ' The custom report comes only from a file. Its formula never adds the
                    ' product-item condition, whatever the checkbox state.
                    If System.IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsContentCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsContentCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{ProductContent.ProductContentID} > 0 " _
                         & fsSelectByCategoryID & " AND {Product.OrganizationID} =" & mdiBusinessSuite.ORGANIZATION_ID.ToString
                    End If
            End Select
            ' Every viewer property must be set before CrystalReportSetting, which applies them.
            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
        End With
        ' Saves after each preview, so the title and note are kept under the mode that was just
        ' shown.
        sbrSaveParameter()
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub sbrGetSelectString()
        '報告欄02
        If CShort(fcbCategoryWithProduct.SelectedValue) = 0 Then
            fsSelectByCategoryID = ""
        Else : fsSelectByCategoryID = " AND {Category.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)
        End If
    End Sub
End Class
