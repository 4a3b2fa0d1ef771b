Imports EagleControlLibrary

''' <summary>
''' The print settings of a report's objects (place, size, font, alignment, decimals, shown or not)
''' for the organization, one report, document and page at a time, edited in the grid and kept with
''' clsEagle.改列印設定; the reports read them back through 維散列表_報告物件設定.
''' </summary>
Public Class frmReportConfiguration
    Inherits System.Windows.Forms.Form

#Region "Public and private declaration"
    ''' <summary>
    ''' clsEagle reads and writes the settings, clsNebula converts lengths, and clsMDI gives help
    ''' tips and translation.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' True shows and saves lengths in millimetres, False in inches; it also picks the grid style
    ''' and the column-name prefix when saving.
    ''' </summary>
    Private bmm As Boolean
    ''' <summary>
    ''' False while the form loads, so the selection events raised by LoadDataSet do not reload the
    ''' grid before everything is set.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' Holds only the modified rows taken from the grid in sbrUpdateReportSetting.
    ''' </summary>
    Private dsModified As DataSet
    Private mbrYesNo As MsgBoxResult

    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Form_LOAD and Help function"
    ''' <summary>
    ''' Must run before sbrApplyConfig, which picks the grid's column style from bmm.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET

            ' Lengths are shown in millimetres or inches as the organization's option says.
            bmm = CBool(.取選擇值("radmm", mdiBusinessSuite.ORGANIZATION_ID))
        End With

        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    ''' <summary>
    ''' With ViewByReportID set to 0, the document list is narrowed to report 0 until a report is
    ''' chosen.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbReport
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.ReportName
            .LoadDataSet()
        End With

        With fcbDocument
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = FieldComboBox.eField.DocumentName
            .LoadDataSet()
            .ViewByReportID = 0
        End With

        With grdReportSetting
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            If bmm Then .ShowColumn = ReportSettingGrid.eGridStyle.printmm Else .ShowColumn = ReportSettingGrid.eGridStyle.printinch
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Call Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' Only controls whose exact type is listed in ContainerType are searched for children,
            ' since Array.IndexOf compares the Type objects.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    Private Sub frmReportConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call sbrApplyOption()
        Call sbrApplyConfig()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        ' Translation runs only when a translation dataset is present.
        If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        ' The flag is set before the first grid load so that later combo changes reload the grid.
        bNotInitialize = True
        Call sbrLoadReportSetting()
    End Sub

    Private Sub frmReportConfiguration_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Answering No cancels the close and leaves the form in FORM_OPEN_ARRAYLIST; in every
        ' other case it is removed from that list.
        If grdReportSetting.DataSet.HasChanges Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

#Region "Selection Changed"
    Private Sub fcbReport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReport.SelectedIndexChanged
        If bNotInitialize And fcbReport.NotLoadDataSet Then
            ' Only the documents of the chosen report are offered.
            fcbDocument.ViewByReportID = CShort(fcbReport.SelectedValue)
            ' The document choice goes back to 0 for the new report before the grid is reloaded.
            fcbDocument.SelectedValue = 0
            Call sbrLoadReportSetting()
        End If
    End Sub

    ''' <summary>
    ''' Also handles the back-page box, so switching between front and back pages reloads the grid,
    ''' guarded by the document box's NotLoadDataSet.
    ''' </summary>
    Private Sub fcbDocument_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbDocument.SelectedIndexChanged, chkBackPage.CheckedChanged
        If bNotInitialize And fcbDocument.NotLoadDataSet Then Call sbrLoadReportSetting()
    End Sub
#End Region

#Region "Popup menu click command"
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel

        With frm
            .rfrmScannedForm = Me
            Call .ShowDialog()

            ' When the dialog returns no new text, nothing is changed.
            If .rsNewText = "" Then Exit Sub

            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' After a reverse change the grid switches to the abbreviation-and-description style
            ' and the whole form is translated again.
            If .rbReverse = True Then
                grdReportSetting.ShowColumn = ReportSettingGrid.eGridStyle.AbbreviationAndDescription
                clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp

        With frm
            ' The help title and note are read into clsEagle's properties and then copied into the
            ' dialog.
            Call clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            Call .ShowDialog()
        End With
    End Sub
#End Region

#Region "Button Click Event"
    Private Sub btnUpdateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAll.Click
        Call sbrUpdateReportSetting()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub
#End Region

#Region "Report Setting"
    ''' <summary>The settings of the chosen report, document and page for the organization.</summary>
    Private Sub sbrLoadReportSetting()
        With grdReportSetting
            .FindByReportID = CShort(fcbReport.SelectedValue)
            .FindByDocumentID = CShort(fcbDocument.SelectedValue)
            If chkBackPage.Checked Then
                .FindByBackPage = ReportSettingGrid.eBoolean.TrueValue
            Else
                .FindByBackPage = ReportSettingGrid.eBoolean.FalseValue
            End If
            .LoadReportSetting()
            .CaptionText = clsEagle.譯句子("Print Setting: ") & fcbReport.Text
        End With
        ' Update All stays disabled while the grid has no rows.
        btnUpdateAll.Enabled = grdReportSetting.RowCount > 0
    End Sub

    ''' <summary>
    ''' Keeps the edited rows: lengths are turned from the grid's millimetres or inches back into
    ''' points, the unit the reports read.
    ''' </summary>
    Friend Sub sbrUpdateReportSetting()
        Dim rwMf As DataRow
        Dim sUnit As String

        ' GetChanges(DataRowState.Modified) returns Nothing when the only changes are added or
        ' deleted rows, so those are never saved here.
        If Not grdReportSetting.DataSet.HasChanges Then Exit Sub
        dsModified = grdReportSetting.DataSet.GetChanges(DataRowState.Modified)
        If dsModified Is Nothing Then Exit Sub

        ' The prefix picks the columns to read: with bmm True, "mmLeft", "mmTop", "mmWidth" and
        ' "mmHeight" are used, and "mm" is the unit passed to 變長度為點.
        If bmm Then sUnit = "mm" Else sUnit = "Inch"
        For Each rwMf In dsModified.Tables("dtReport_PrintSetting").Rows
            ' A modified row whose ShowObject is null is skipped and not saved.
            If Not IsDBNull(rwMf("ShowObject")) Then
                With clsNebula
                    clsEagle.改列印設定(rwMf("ReportObjectID"), rwMf("ReportID"), rwMf("DocumentID"), _
                                        rwMf("ReportObject"), rwMf("ReportObjectName"), _
                                        .變長度為點(rwMf(sUnit & "Left"), sUnit), .變長度為點(rwMf(sUnit & "Top"), sUnit), _
                                        .變長度為點(rwMf(sUnit & "Width"), sUnit), .變長度為點(rwMf(sUnit & "Height"), sUnit), _
                                        rwMf("FontName"), rwMf("FontSize"), rwMf("FontStyleCode"), rwMf("FontColor"), _
                                        rwMf("Alignment"), rwMf("DecimalPlace"), rwMf("ShowObject"), EagleClass.ePOP.ALL)
                End With
            End If
        Next

        ' After the rows are sent, the grid is reloaded with the same report, document and page
        ' filters.
        Call sbrLoadReportSetting()
    End Sub
#End Region

End Class
