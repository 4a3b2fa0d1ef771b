' Shows a supplier list report for the current organization in one of four layouts chosen by radio
' buttons, filtered by country, field and a discontinued flag. Form_Load copies shared connection
' settings from mdiBusinessSuite into the helper objects, the combo boxes and the report viewer,
' then restores the saved parameters for the layout held in sListBy. On preview, btnPreview_Click
' picks an organization-specific .rpt file or a built-in report class and asks sbrGetSelectString
' for filter fragments. It joins those fragments into a record selection formula, hands everything
' to crvReportViewer, and saves the title and note. bNotInitialize keeps layout changes from
' reloading parameters until loading is done.
Imports EagleControlLibrary
Imports NebulaClassLibrary
Imports RalleTro
Imports mshtml

Public Class frmSupplierList
    Inherits System.Windows.Forms.Form

#Region " 宣告 "
    Dim clsEagle As EagleClass = New EagleClass
    Dim clsNebula As NebulaClass = New NebulaClass
    Dim clsMDI As clsMDIClass = New clsMDIClass

    ''' <summary>
    ''' Each fsSelectBy field holds either an empty string, meaning no filter, or a fragment that
    ''' starts with " AND ", so btnPreview_Click can append it straight after the base formula.
    ''' </summary>
    Dim fsSelectByCountryID As String 'For List Other Resource 限定要被選擇(輸出)的資料
    Dim fsSelectByFieldID As String 'For List Other Resource 限定要被選擇(輸出)的資料
    Dim fsSelectByDisconSupplier As String 'For List Other Resource 限定要被選擇(輸出)的資料
    ''' <summary>
    ''' The last formula built by btnPreview_Click, which is passed to the viewer as its
    ''' SelectionFormula.
    ''' </summary>
    Dim sSelectionFormula As String
    ''' <summary>
    ''' Name of the checked layout radio button, such as "radSupplierDetail". It picks the case in
    ''' btnPreview_Click and is passed into both the parameter load and the parameter save.
    ''' </summary>
    Dim sListBy As String 'For List Other Resource
    Dim sFontName As String

    Dim htReportObjectSetting As New Hashtable

    ''' <summary>
    ''' Stays False until the end of Form_Load, so radListBy_CheckedChanged ignores any
    ''' CheckedChanged events raised while the form is still loading.
    ''' </summary>
    Dim bNotInitialize As Boolean
    Dim bCustomReport As Boolean

    ''' <summary>
    ''' Used as For Each loop variables in the control scan. The recursive call receives the current
    ''' value, so a nested loop overwriting ctlContainer does not disturb the outer enumeration.
    ''' </summary>
    Dim ctlForm, ctlContainer As Control
    ''' <summary>
    ''' Reused across previews. When a built-in report class is needed, the current document is
    ''' closed and disposed before it is replaced.
    ''' </summary>
    Dim rptTargetReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument

    '宣告物件變數用作操作報表物件
    Dim objReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim objTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
    Dim objFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
    Dim objBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
    Dim objLineObject As CrystalDecisions.CrystalReports.Engine.LineObject

    Dim MDI As New mdiBusinessSuite

#End Region
    '--------------------------------------------Sub That Change Themselve according to form Size
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Enforces a minimum size. For example, a drag to 900 pixels wide snaps the width back to
        ' 1016.
        If Me.Width < 1016 Then Me.Width = 1016
        If Me.Height < 656 Then Me.Height = 656
    End Sub
    '--------------------------------------------Sub That Change Themselve according to form Size

#Region " Sub Load Variable From MDI "
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN = True Then Me.Text = "Emp:" & CStr(mdiBusinessSuite.EMPLOYEE_ID) & " - " & clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
    End Sub
#End Region

#Region " Sub Apply Config "
    Private Sub sbrApplyConfig()
        ' The file name is prefixed with the organization ID padded to two digits, so ID 3 looks
        ' for "03lsSupplierCustom.rpt" and ID 12 looks for "12lsSupplierCustom.rpt". The custom
        ' layout is offered only when such a file exists.
        If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierCustom.rpt") Then
            radSupplierCustom.Visible = True
        End If

        ' A missing ContactLic key returns Nothing from the Hashtable, and CByte turns that into
        ' 0, which hides both contact-based layouts. A non-numeric value or one above 255 makes
        ' CByte throw.
        If CByte(mdiBusinessSuite.CONFIG_HASHTABLE.Item("ContactLic")) = 0 Then
            radSupplierIncharge.Visible = False
            radSupplierMailLabel.Visible = False
        Else
            radSupplierIncharge.Visible = True
            radSupplierMailLabel.Visible = True
        End If

        With clsEagle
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
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With

        ' Connection and filter properties are assigned first, and LoadDataSet is called last.
        With fcbCountryWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = FieldComboBox.eField.Country

            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = FieldComboBox.eField.Country
            .LoadDataSet()
        End With

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD

            .DisplayField = FieldComboBox.eField.FieldName

            .FindByCompanyGroup = FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID

            .DisplayField = FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With

        With crvReportViewer
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            ' The stored choice is converted to an Integer and used as the viewer's date format.
            .DateFormat = CType(clsEagle.取選擇值("rfbReportDateFormat|Index", mdiBusinessSuite.ORGANIZATION_ID), Integer)
        End With
    End Sub
#End Region

#Region " Sub Setting the Form Control Property according Control Table "
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ' Sets a tooltip on every visited control, using the help text looked up by form name
            ' and control name.
            Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))

            ' Recurses only into controls whose type is listed in clsMDI.ContainerType, so
            ' children of any other control type get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub
#End Region

#Region " Sub Apply Parameter "
    Private Sub sbrApplyParameter()
        ' Called with the current sListBy, the same value sbrSaveParameter puts into its keys.
        clsMDI.用表格物件最後設定值(mdiBusinessSuite.ORGANIZATION_ID, Me, "", sListBy, mdiBusinessSuite.PARAMETER_HASHTABLE)
    End Sub
#End Region

#Region " Sub Save Parameter "
    Private Sub sbrSaveParameter()
        With clsNebula
            ' Title and note are stored under keys built from organization, form name, control
            ' name and sListBy, so each layout keeps its own pair. The whole table is then written
            ' to PARAMETER_PATH.
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportTitle.Name, sListBy), txtReportTitle.Text)
            .維散列表(mdiBusinessSuite.PARAMETER_HASHTABLE, clsEagle.編散列表匙(mdiBusinessSuite.ORGANIZATION_ID, Me.Name, txtReportNote.Name, sListBy), txtReportNote.Text)
            .存散列表至二元檔(mdiBusinessSuite.PARAMETER_PATH, mdiBusinessSuite.PARAMETER_HASHTABLE, True)
        End With
    End Sub
#End Region

    '--------------------------------------------Sub That Initial Something on Form Load
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first, because it sets the connection details and loads the combo boxes that
        ' later steps and sbrGetSelectString read.
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then sbrControlSetting()

        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        sListBy = "radSupplierDetail"
        sbrApplyParameter()

        aynDisconSupplier.LoadAllYesNo()

        ' Fills the filter fragments once at load time, so they hold values even before any
        ' preview.
        sbrGetSelectString() '按Show Off時亦要輸出

        ' From here on, layout radio changes update sListBy and reload saved parameters.
        bNotInitialize = True
    End Sub
    '--------------------------------------------Sub That Initial Something on Form Load

    '--------------------------------------------Sub That Execute Something on Form Closing
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Takes this form off the MDI's list of open forms. ArrayList.Remove does nothing if the
        ' name is absent.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
    '--------------------------------------------Sub That Execute Something on Form Closing

#Region " Sub Store List By To Parameter "
    Private Sub radListBy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSupplierDetail.CheckedChanged, radSupplierIncharge.CheckedChanged, radSupplierMailLabel.CheckedChanged, radSupplierCustom.CheckedChanged
        If bNotInitialize = False Then Exit Sub

        ' The sender's name becomes the new layout key, and parameters saved for that layout are
        ' reapplied.
        sListBy = CType(sender, RadioButton).Name
        sbrApplyParameter()
    End Sub
#End Region


    '--------------------------------------------Command Button Sub
#Region " Change Label "
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim fcrfrmChangeLabel As New frmChangeLabel()

        With fcrfrmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()

            ' An empty rsNewText is treated as a cancelled dialog, so nothing is retranslated.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Reassigns the shared translation dataset to clsEagle after the labels change.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            End If
        End With
        fcrfrmChangeLabel.Dispose()
    End Sub
#End Region

#Region " Help "
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim fcrfrmHelp As New frmHelp()
        With fcrfrmHelp
            ' Loads help for the form itself by passing the form name as both arguments. The
            ' result is read back through psHelpTipTitle and psHelpTipNote.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            With .lstStatus.Items
            End With

            .ShowDialog()
        End With
        fcrfrmHelp.Dispose()
    End Sub
#End Region

#Region " Preview "
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim hstRealFormula As New Hashtable
        With crvReportViewer
            Select Case sListBy
                Case "radSupplierDetail"
                    ' An organization-specific report file takes priority over the compiled
                    ' lsSupplierDetail class.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierDetail.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierDetail.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsSupplierDetail
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        ' Each helper takes the Hashtable and returns it, so font, decimal and
                        ' stored object settings build up in one table for ReportObjectSetting.
                        hstRealFormula = clsMDI.換所有報告物件字型(hstRealFormula, rptTargetReport, sFontName)
                        hstRealFormula = clsMDI.換數目報告物件小數點(hstRealFormula, rptTargetReport)
                        hstRealFormula = clsEagle.維散列表_報告物件設定(hstRealFormula, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hstRealFormula
                    End If

                    sbrGetSelectString()
                    ' Example with organization 3, country 5, no field and "No":
                    ' {Supplier.SupplierID} > 0 AND {Supplier.OrganizationID}=3 AND
                    ' {Communication.CountryID} =5 AND {Supplier.DisconSupplier}=False.
                    sSelectionFormula = "{Supplier.SupplierID} > 0 AND {Supplier.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconSupplier

                Case "radSupplierIncharge"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierIncharge.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierIncharge.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsSupplierIncharge
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hstRealFormula = clsMDI.換所有報告物件字型(hstRealFormula, rptTargetReport, sFontName)
                        hstRealFormula = clsMDI.換數目報告物件小數點(hstRealFormula, rptTargetReport)
                        hstRealFormula = clsEagle.維散列表_報告物件設定(hstRealFormula, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hstRealFormula
                    End If

                    sbrGetSelectString()
                    sSelectionFormula = "{Supplier.SupplierID} > 0 AND {Supplier.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconSupplier

                Case "radSupplierMailLabel"
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierLabel.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierLabel.rpt")
                    Else
                        rptTargetReport.Close()
                        rptTargetReport.Dispose()
                        rptTargetReport = New lsSupplierLabel
                        .ReportObjectText = clsEagle.讀至散列表_用戶翻譯(mdiBusinessSuite.ORGANIZATION_ID)
                        hstRealFormula = clsMDI.換所有報告物件字型(hstRealFormula, rptTargetReport, sFontName)
                        hstRealFormula = clsMDI.換數目報告物件小數點(hstRealFormula, rptTargetReport)
                        hstRealFormula = clsEagle.維散列表_報告物件設定(hstRealFormula, mdiBusinessSuite.ORGANIZATION_ID, clsNebula.取最後資料(rptTargetReport.ToString, "."c), 0, 0, 0, False)
                        .ReportObjectSetting = hstRealFormula
                    End If

                    sbrGetSelectString()
                    ' Mail labels also need {Communication.Place} <>'' so suppliers without a
                    ' place are left out.
                    sSelectionFormula = "{Supplier.SupplierID} > 0 AND {Communication.Place} <>'' AND {Supplier.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconSupplier

                Case "radSupplierCustom"
                    ' The custom layout has no compiled fallback. It is built only from the
                    ' organization's file, the same file that made its radio button visible.
                    If IO.File.Exists(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierCustom.rpt") Then
                        rptTargetReport.Load(mdiBusinessSuite.EAGLE_PROGRAM_DIRECTORY & mdiBusinessSuite.ORGANIZATION_ID.ToString.PadLeft(2, "0"c) & "lsSupplierCustom.rpt")
                        sbrGetSelectString()
                        sSelectionFormula = "{Supplier.SupplierID} > 0 AND {Supplier.OrganizationID}=" & mdiBusinessSuite.ORGANIZATION_ID.ToString & fsSelectByCountryID & fsSelectByFieldID & fsSelectByDisconSupplier
                    End If
            End Select

            .ReportName = rptTargetReport
            .Company = clsEagle.取組織名稱(mdiBusinessSuite.ORGANIZATION_ID)
            .Address = clsEagle.取組織位置聯絡(mdiBusinessSuite.ORGANIZATION_ID)
            .Title = txtReportTitle.Text
            .Remark = txtReportNote.Text
            .SelectionFormula = sSelectionFormula
            ' Every viewer property is assigned before CrystalReportSetting is called to apply
            ' them.
            .CrystalReportSetting()

            ' Saves title and note only after a preview has been produced, under the current
            ' sListBy.
            sbrSaveParameter()
        End With
    End Sub
#End Region

#Region " Close Form "
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region
    '--------------------------------------------Command Button Sub

#Region " 取得選擇值的公式 "
    Private Sub sbrGetSelectString()
        'Field Selection by Country
        If CShort(fcbCountryWithSupplier.SelectedValue) = 0 Then
            fsSelectByCountryID = ""
        Else
            fsSelectByCountryID = " AND {Communication.CountryID} =" & CStr(fcbCountryWithSupplier.SelectedValue)
        End If

        'Field Selection Field Name
        If CShort(fcbFieldWithSupplier.SelectedValue) = 0 Then
            fsSelectByFieldID = ""
        Else
            fsSelectByFieldID = " AND {Company.FieldID} =" & CStr(fcbFieldWithSupplier.SelectedValue)
        End If

        'Field Selection Field DisconSupplier
        Select Case aynDisconSupplier.Text
            Case "Yes"
                fsSelectByDisconSupplier = " AND {Supplier.DisconSupplier}=True "
            Case "No"
                fsSelectByDisconSupplier = " AND {Supplier.DisconSupplier}=False "
            Case Else
                fsSelectByDisconSupplier = ""
        End Select
    End Sub

#End Region

End Class
