' Previews product list reports in a Crystal report viewer and remembers each report's title and
' note. Form_Load passes the MDI connection settings to the helper objects, the category combo and
' the viewer. It then restores the saved settings for the default list mode and builds the first
' filter fragments. The checked radio button's name is stored in sListBy, which chooses the report
' that btnPreview_Click loads and also keys the saved title and note. A preview picks the report
' layout, composes the selection formula from the organization and the filter fragments, passes
' everything to the viewer, and then writes the parameters to disk.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmProductList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Call Class "
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
#End Region

#Region " Main Variable "
    ''' <summary>
    ''' Filter fragments that are appended to the selection formula, each starting with " AND "; an
    ''' empty string means no filter on that field.
    ''' </summary>
    Private fsSelectByCategoryID As String
    Private fsSelectByDisconProduct As String
    Private sSelectionFormula As String
    ''' <summary>
    ''' Holds the Name of the checked list-by radio button and is the key for both the Select Case
    ''' in btnPreview_Click and the saved parameters.
    ''' </summary>
    Private sListBy As String
    Private sFontName As String
    Private htReportObjectSetting As Hashtable = New Hashtable
    ''' <summary>
    ''' Stays False until Form_Load finishes, so CheckedChanged events raised while the form is
    ''' still loading are ignored.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bCustomReport As Boolean
    Private ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Holds the report currently bound to the viewer; btnPreview_Click may replace it, and
    ''' Form_Closing closes and disposes it.
    ''' </summary>
    Private rptTargetReport As ReportDocument = New ReportDocument
    Private objReportObject As ReportObject
    Private objTextObject As TextObject
    Private objFieldObject As FieldObject
    Private objBlobFieldObject As BlobFieldObject
    Private objLineObject As LineObject
#End Region
    Private MDI As New mdiBusinessSuite

#Region " Local Sub Routine "
    Private Sub sbrVariable()

        If MDI.DESIGN = True Then
            Me.Text = "Emp:" & MDI.EMPLOYEE_ID & " - " & clsEagle.取組織名稱(MDI.ORGANIZATION_ID)
        End If
    End Sub

    Private Sub sbrApplyConfig()

        ' The custom option appears only when the organization's layout file exists: with
        ' ORGANIZATION_ID 3 the name is "03lsProductCustom.rpt", appended directly to
        ' EAGLE_PROGRAM_DIRECTORY with no separator added.
        If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductCustom.rpt") Then
            radProductCustom.Visible = True
        End If
        ' Each helper gets the connection settings before it queries anything;
        ' fcbCategoryWithProduct.LoadDataSet relies on its properties being set first.
        With clsEagle
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .Translate = MDI.TRANSLATE_DATASET

            ' The font name is applied later only to the built-in report classes, not to layouts
            ' loaded from file.
            sFontName = .取選擇值("txtReportFontName", MDI.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .HelpTipDataSet = MDI.HELPTIP_DATASET
        End With
        With fcbCategoryWithProduct
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.ItemAllGroup
            .FindByMasterORGANIZATION_IDs = MDI.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = MDI.SERVER_NAME
            .Database = MDI.DATABASE
            .UserID = MDI.USER_ID
            .Password = MDI.PASSWORD
            ' CInt throws if the stored value for "rfbReportDateFormat|Index" is not numeric.
            .DateFormat = CInt(clsEagle.取選擇值("rfbReportDateFormat|Index", MDI.ORGANIZATION_ID))
        End With
    End Sub

    Private Sub sbrControlSetting()

        ' The ctlForm field is reused as the loop variable.
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Recursively sets a tooltip on every control; it descends only into controls whose exact
    ''' runtime type appears in clsMDI.ContainerType, so derived types are not matched.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)

        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub sbrApplyParameter()

        ' Restores the saved settings for the current sListBy, which is why each list mode can
        ' show different values.
        clsMDI.用表格物件最後設定值(MDI.ORGANIZATION_ID, Me, "", sListBy, MDI.PARAMETER_HASHTABLE)
    End Sub

    Private Sub sbrSaveParameter()

        With clsNebula
            ' Keys combine organization, form name, control name and sListBy, so each list mode
            ' keeps its own title and note; the whole hashtable is then written to
            ' MDI.PARAMETER_PATH.
            .維散列表(MDI.PARAMETER_HASHTABLE, clsEagle.編散列表匙(MDI.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(MDI.PARAMETER_HASHTABLE, clsEagle.編散列表匙(MDI.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(MDI.PARAMETER_PATH, MDI.PARAMETER_HASHTABLE, True)
        End With
    End Sub

#End Region

#Region "Form Issue"
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Order matters: config before translation and restore, sListBy set before
        ' sbrApplyParameter reads it, and aynDisconProduct loaded before sbrGetSelectString reads
        ' its Text.
        sbrApplyConfig()
        If MDI.SHOW_TOOL_TIP Then
            sbrControlSetting()
        End If
        clsMDI.翻譯表格所有物件(Me, MDI.TRANSLATE_DATASET)
        sListBy = "radProductDetail"
        sbrApplyParameter()

        aynDisconProduct.LoadAllYesNo()
        Call sbrGetSelectString()

        ' Set last, so radListBy_CheckedChanged starts reacting only once the form is ready.
        bNotInitialize = True

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Removes this form from the MDI's open-forms list and releases the report.
        MDI.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        rptTargetReport.Close()
        rptTargetReport.Dispose()

    End Sub

    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Enforces a minimum size of 1016 by 656 by snapping back whenever the form is made
        ' smaller.
        If Me.Width < 1016 Then
            Me.Width = 1016
        End If
        If Me.Height < 656 Then
            Me.Height = 656
        End If
    End Sub

#End Region

#Region " Command Menu and Button Issue "
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radProductDetail.CheckedChanged, radProductPhoto.CheckedChanged, radProductCustom.CheckedChanged
        If bNotInitialize Then
            ' The sender's Name becomes the new list mode, and the settings saved for that mode
            ' are loaded.
            sListBy = CType(sender, RadioButton).Name
            sbrApplyParameter()
        End If
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click

        Dim fcnChangeLabelForm As New frmChangeLabel

        With fcnChangeLabelForm
            .rfrmScannedForm = Me
            .ShowDialog()

            ' A non-empty rsNewText means the dialog changed a label; clsEagle.Translate is then
            ' reassigned from MDI.TRANSLATE_DATASET.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = MDI.TRANSLATE_DATASET
            End If
        End With
        fcnChangeLabelForm.Dispose()
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click

        Dim S As New frmHelp

        With S
            ' 讀幫助 fills psHelpTipTitle and psHelpTipNote, which are read right after it.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            Dim lstStatusObject As ListBox.ObjectCollection = .lstStatus.Items

            .ShowDialog()
        End With
        S.Dispose()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Starts empty on every preview and is threaded through each settings call, each of which
        ' returns the updated table.
        Dim htReportObjectSetting As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radProductDetail"
                    ' A layout file for the organization takes precedence with empty text and
                    ' settings tables; otherwise the current report is disposed and the built-in
                    ' lsProductDetail is prepared with translation, font, decimal and object
                    ' settings.
                    If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductDetail.rpt") Then
                        rptTargetReport.Load(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductDetail.rpt")
                        .ReportObjectText = New Hashtable
                        .ReportObjectSetting = htReportObjectSetting
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductDetail
                        'Set Column Tranlate
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(MDI.ORGANIZATION_ID)

                        '----換字型----
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        '----換數字型----
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)

                        '---- 維散列表_報告物件設定數設定 ----
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, MDI.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        'Set Parameter
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    ' Filters are rebuilt at preview time so they reflect the current combo and
                    ' yes/no selections.
                    Call sbrGetSelectString()

                    ' Example: organization 5, category 12 and "Yes" give "{Product.ProductID} > 0
                    ' AND {Product.OrganizationID}=5 AND {Item.CategoryID} =12 AND
                    ' {Product.DisconProduct}=True ".
                    sSelectionFormula = "{Product.ProductID} > 0 AND {Product.OrganizationID}=" & MDI.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByDisconProduct

                Case "radProductPhoto"
                    If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductPhoto.rpt") Then
                        rptTargetReport.Load(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductPhoto.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsProductPhoto
                        'Set Column Tranlate
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(MDI.ORGANIZATION_ID)

                        '----換字型----
                        htReportObjectSetting = clsMDI.換所有報告物件字型(htReportObjectSetting, rptTargetReport, sFontName)

                        '----換數字型----
                        htReportObjectSetting = clsMDI.換數目報告物件小數點(htReportObjectSetting, rptTargetReport)

                        '---- 維散列表_報告物件設定數設定 ----
                        htReportObjectSetting = clsEagle.維散列表_報告物件設定(htReportObjectSetting, MDI.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        'Set Parameter
                        .ReportObjectSetting = htReportObjectSetting
                    End If
                    Call sbrGetSelectString()
                    sSelectionFormula = "{Product.ProductID} > 0 AND {Product.OrganizationID}=" & MDI.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByDisconProduct

                Case "radProductCustom"
                    ' The custom layout exists only as a file; no built-in class is used for it.
                    If System.IO.File.Exists(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductCustom.rpt") Then
                        rptTargetReport.Load(MDI.EAGLE_PROGRAM_DIRECTORY & MDI.ORGANIZATION_ID.ToString.PadLeft(2, "0") & "lsProductCustom.rpt")
                        Call sbrGetSelectString()
                        sSelectionFormula = "{Product.ProductID} > 0 AND {Product.OrganizationID}=" & MDI.ORGANIZATION_ID.ToString & fsSelectByCategoryID & fsSelectByDisconProduct
                    End If
            End Select
            'Set Common Parameter
            .ReportName = rptTargetReport
            ' Shared settings are applied after the branch, and CrystalReportSetting runs once
            ' they are all set.
            .Company = clsEagle.取組織名稱(MDI.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(MDI.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            .CrystalReportSetting()
            ' Title and note are saved only when a preview is run.
            sbrSaveParameter()
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sbrGetSelectString()
        ' A SelectedValue of 0 means all categories, so no category filter is added; CType to
        ' Short throws for values outside the Short range.
        If CType(fcbCategoryWithProduct.SelectedValue, Short) = 0 Then
            fsSelectByCategoryID = ""
        Else
            fsSelectByCategoryID = " AND {Item.CategoryID} =" & CStr(fcbCategoryWithProduct.SelectedValue)
        End If

        ' Compares the displayed text with the literals "Yes" and "No"; any other text leaves the
        ' discontinued filter empty.
        Select Case aynDisconProduct.Text
            Case "Yes"
                fsSelectByDisconProduct = " AND {Product.DisconProduct}=True "
            Case "No"
                fsSelectByDisconProduct = " AND {Product.DisconProduct}=False "
            Case Else
                fsSelectByDisconProduct = ""
        End Select
    End Sub

#End Region
End Class
