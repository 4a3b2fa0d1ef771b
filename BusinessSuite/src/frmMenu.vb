Imports System.Data.SqlClient

''' <summary>
''' Menu editor over the Form table: for each menu entry (form file) its menu text, form type and the
''' level each module needs to open it (0 = not in that module), whether it needs global rights and
''' whether it is hidden. Rows are kept through EagleClass (維表格, 刪表格).
''' </summary>
Public Class frmMenu
    Inherits System.Windows.Forms.Form

#Region "Public and private declaration"
    ''' <summary>
    ''' clsEagle gets its connection settings in sbrApplyOption and then handles translation (譯句子),
    ''' the form-file lookup, the help text and the row writes and deletes; its pbSuccess is checked
    ''' after each write.
    ''' </summary>
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass

    ''' <summary>
    ''' sbrLoadForm replaces this table on each load, and grid positions are read through its
    ''' DefaultView, so a row index means a position in the view.
    ''' </summary>
    Private dtForm As New DataTable
    ''' <summary>
    ''' FormID of the row in the fields, or 0 when the fields describe a new entry; sbrDataGuard
    ''' offers Add for 0 and Correct or Delete for anything above it.
    ''' </summary>
    Private iFormID As Short
    ''' <summary>
    ''' Stays False until the first load has run, so grid and field events raised while the form is
    ''' set up neither mark a change nor set the buttons.
    ''' </summary>
    Private bNotInitialize As Boolean
    ''' <summary>
    ''' True only while sbrToText_FormGrid fills the fields, so the change events that filling
    ''' raises are not counted as user edits.
    ''' </summary>
    Private bToTextSub As Boolean
    ''' <summary>
    ''' True only while btnNext clears the fields, for the same reason as bToTextSub.
    ''' </summary>
    Private bReset As Boolean
    ''' <summary>
    ''' Set by any user edit and cleared on load, show and reset; it enables Correct and makes
    ''' closing ask for confirmation.
    ''' </summary>
    Private bDataChanged As Boolean

    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult

    Private ctlForm As System.Windows.Forms.Control
    Private ctlContainer As System.Windows.Forms.Control
#End Region

#Region "Form_LOAD and Help function"
    ''' <summary>
    ''' Load calls this before anything else, because the calls below that read through clsEagle or
    ''' clsMDI use these settings.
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
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            Call sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Gives each control a translated tooltip from the help text found by form name and control
    ''' name. It goes into child controls only when the control's type is in clsMDI.ContainerType,
    ''' so controls inside any other kind of parent get no tooltip.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            Call Me.ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    Call sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' bNotInitialize is set only after the first sbrLoadForm, so binding the grid does not yet run
    ''' the grid handler. The first row is then shown and the buttons are set.
    ''' </summary>
    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call sbrApplyOption()

        If mdiBusinessSuite.SHOW_TOOL_TIP = True Then Call sbrControlSetting()
        If mdiBusinessSuite.TRANSLATE_DATASET IsNot Nothing Then Call clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        Call sbrLoadForm()
        bNotInitialize = True

        Call sbrToText_FormGrid()
        Call sbrDataGuard()
    End Sub

    ''' <summary>
    ''' When there are unsaved edits, answering No keeps the form open. Otherwise the form's name is
    ''' taken off FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmMenu_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDataChanged = True Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        Call mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub
#End Region

#Region "grdForm Event Handle"
    ''' <summary>
    ''' Each move in the grid reloads the fields and clears bDataChanged, so edits not yet saved are
    ''' dropped without a prompt.
    ''' </summary>
    Private Sub grdForm_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdForm.CurrentCellChanged
        If bNotInitialize = True Then
            Call sbrToText_FormGrid()
            Call sbrDataGuard()
        End If
    End Sub
#End Region

#Region "Field Changed"
    ''' <summary>
    ''' One handler serves every editable field. An edit counts only after initialisation and
    ''' outside a reset or a fill from the grid.
    ''' </summary>
    Private Sub txtField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormName.TextChanged, txtFormFile.TextChanged, txtMenuText.TextChanged, _
            nudFormTypeID.ValueChanged, nudPurchasing.ValueChanged, nudInvoicing.ValueChanged, nudWarehousing.ValueChanged, nudProductSale.ValueChanged, _
            nudFinanceTool.ValueChanged, nudContact.ValueChanged, chkIsGlobal.CheckedChanged, chkHideMenu.CheckedChanged
        If bNotInitialize = True And bReset = False And bToTextSub = False Then
            bDataChanged = True
            Call sbrDataGuard()
        End If
    End Sub
#End Region

#Region "Popup menu click command"
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frm As New frmChangeLabel

        With frm
            .rfrmScannedForm = Me
            Call .ShowDialog()

            ' An empty new text from the dialog ends the handler with nothing translated.
            If .rsNewText = "" Then Exit Sub

            clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
            ' clsEagle is pointed at the shared translation set again after the affected controls
            ' are translated.
            clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
            If .rbReverse = True Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frm As New frmHelp

        With frm
            ' The form's own name is passed as both form and control name, so this reads the help
            ' for the whole form into psHelpTipTitle and psHelpTipNote.
            Call clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote

            Call .ShowDialog()
        End With
    End Sub
#End Region

#Region "Button Click Event"
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' bReset keeps the resets below from counting as edits. With iFormID at 0, sbrDataGuard
        ' then offers only Add, once a form file and a menu text are typed.
        bReset = True

        iFormID = 0
        txtFormName.ResetText()
        txtFormFile.ResetText()
        txtMenuText.ResetText()
        nudFormTypeID.Value = 0
        nudPurchasing.Value = 0
        nudInvoicing.Value = 0
        nudWarehousing.Value = 0
        nudProductSale.Value = 0
        nudFinanceTool.Value = 0
        nudContact.Value = 0
        chkIsGlobal.Checked = False
        chkHideMenu.Checked = False
        bDataChanged = False

        bReset = False

        Call sbrDataGuard()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' 維表格 would overwrite a listed form file, so a new row must bring a new one.
        If clsEagle.取表格證(Trim(txtFormFile.Text)) > 0 Then
            MsgBox("'" & Trim(txtFormFile.Text) & clsEagle.譯句子("' is already in the menu."), MsgBoxStyle.OkOnly, clsEagle.譯句子("Add Menu"))
            Exit Sub
        End If
        Call sbrSaveForm()
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        Call sbrSaveForm()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & txtFormName.Text & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Menu"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Deletes by the shown row's FormID. The rows are reloaded only when the delete
                ' succeeds; if the old grid position is now past the end, sbrToText_FormGrid
                ' empties the fields.
                Call .刪表格(iFormID, EagleClass.ePOP.ALL)
                If .pbSuccess = True Then
                    Call sbrLoadForm()
                    Call sbrToText_FormGrid()
                    Call sbrDataGuard()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub
#End Region

#Region "Sub routine that Guard DataGrid Update"
    ''' <summary>
    ''' Adds or corrects the row of the form file shown (維表格 matches rows by form file) and shows
    ''' the saved row.
    ''' </summary>
    Private Sub sbrSaveForm()
        ' Trimmed once, then used both for the save and to find the saved row again after the
        ' reload.
        Dim sFormFile As String = Trim(txtFormFile.Text)
        Dim iRow As Integer

        clsEagle.維表格(CShort(nudFormTypeID.Value), Trim(txtFormName.Text), sFormFile, Trim(txtMenuText.Text), _
                       CByte(nudPurchasing.Value), CByte(nudInvoicing.Value), CByte(nudWarehousing.Value), CByte(nudProductSale.Value), _
                       CByte(nudFinanceTool.Value), CByte(nudContact.Value), chkIsGlobal.Checked, chkHideMenu.Checked, EagleClass.ePOP.ALL)
        If clsEagle.pbSuccess = True Then
            Call sbrLoadForm()
            ' Selects the saved row by its form file. For example, a saved "frmStock" at view
            ' position 3 sets CurrentRowIndex to 3. The loop does not stop at a match, so the last
            ' matching row is chosen, and with no match the current row stays where it was.
            For iRow = 0 To dtForm.DefaultView.Count - 1
                If CStr(dtForm.DefaultView(iRow)("FormFile")) = sFormFile Then grdForm.CurrentRowIndex = iRow
            Next
            Call sbrToText_FormGrid()
            Call sbrDataGuard()
        End If
    End Sub

    ''' <summary>The rows of the Form table, by form type and name.</summary>
    Private Sub sbrLoadForm()
        Dim sConnection As String
        ' An empty user ID means Windows integrated security. Otherwise the user ID and password
        ' go through 取連線字串值 before they are put into the string.
        If mdiBusinessSuite.USER_ID = "" Then
            sConnection = "Server=" & mdiBusinessSuite.SERVER_NAME & ";DataBase =" & mdiBusinessSuite.DATABASE & ";Integrated Security=SSPI; Trusted_Connection=yes; "
        Else
            sConnection = "Server=" & mdiBusinessSuite.SERVER_NAME & ";DataBase =" & mdiBusinessSuite.DATABASE & ";User ID=" & NebulaClassLibrary.NebulaClass.取連線字串值(mdiBusinessSuite.USER_ID) & ";Password=" & NebulaClassLibrary.NebulaClass.取連線字串值(mdiBusinessSuite.PASSWORD) & "; "
        End If

        ' A new table on each load keeps old rows from being merged in. If the query fails, the
        ' message is shown and the grid is bound to whatever was filled.
        dtForm = New DataTable("dtForm")
        Try
            Using cnConnection As New SqlConnection(sConnection)
                Dim daForm As New SqlDataAdapter("SELECT FormID, FormTypeID, FormName, FormFile, MenuText, Purchasing, Invoicing, Warehousing, ProductSale, " & _
                                                 "FinanceTool, Contact, IsGlobal, HideMenu FROM Form ORDER BY FormTypeID, FormName", cnConnection)
                daForm.Fill(dtForm)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, clsEagle.譯句子("Menu Editor"))
        End Try
        grdForm.DataSource = dtForm
        ' A fresh load has no unsaved edits.
        bDataChanged = False
    End Sub

    ''' <summary>Shows the grid's current row in the fields; with no row the fields are emptied.</summary>
    Private Sub sbrToText_FormGrid()
        Dim rwForm As DataRowView = Nothing

        bToTextSub = True
        ' Any index outside the view gives no row. For example, after the last of 5 rows is
        ' deleted, index 5 equals Count and the fields are emptied.
        If grdForm.CurrentRowIndex >= 0 And grdForm.CurrentRowIndex < dtForm.DefaultView.Count Then rwForm = dtForm.DefaultView(grdForm.CurrentRowIndex)

        If rwForm Is Nothing Then
            iFormID = 0
            txtFormName.Text = ""
            txtFormFile.Text = ""
            txtMenuText.Text = ""
            nudFormTypeID.Value = 0
            nudPurchasing.Value = 0
            nudInvoicing.Value = 0
            nudWarehousing.Value = 0
            nudProductSale.Value = 0
            nudFinanceTool.Value = 0
            nudContact.Value = 0
            chkIsGlobal.Checked = False
            chkHideMenu.Checked = False
        Else
            iFormID = CShort(rwForm("FormID"))
            txtFormName.Text = CStr(rwForm("FormName"))
            txtFormFile.Text = CStr(rwForm("FormFile"))
            txtMenuText.Text = CStr(rwForm("MenuText"))
            ' Stored values are capped to fit the controls. A Purchasing level of 8 shows as 5, so
            ' correcting that row writes 5 back.
            nudFormTypeID.Value = Math.Min(CInt(rwForm("FormTypeID")), CInt(nudFormTypeID.Maximum))
            nudPurchasing.Value = Math.Min(CInt(rwForm("Purchasing")), 5)
            nudInvoicing.Value = Math.Min(CInt(rwForm("Invoicing")), 5)
            nudWarehousing.Value = Math.Min(CInt(rwForm("Warehousing")), 5)
            nudProductSale.Value = Math.Min(CInt(rwForm("ProductSale")), 5)
            nudFinanceTool.Value = Math.Min(CInt(rwForm("FinanceTool")), 5)
            nudContact.Value = Math.Min(CInt(rwForm("Contact")), 5)
            chkIsGlobal.Checked = CBool(rwForm("IsGlobal"))
            chkHideMenu.Checked = CBool(rwForm("HideMenu"))
            ' The caption changes only when a row is shown; with no row it keeps its last text.
            grdForm.CaptionText = clsEagle.譯句子("Menu: ") & txtMenuText.Text
        End If
        ' Filling from the grid is not an edit, so the row counts as unchanged.
        bDataChanged = False

        bToTextSub = False
    End Sub

    ''' <summary>
    ''' A new row (ID 0) can be added once it has a form file and a menu text; a shown row can be
    ''' corrected (its form file stays, as rows are matched by it) or deleted.
    ''' </summary>
    Private Sub sbrDataGuard()
        ' The guard does nothing while fields are being filled or reset, or before the first load;
        ' each of those paths calls it again once it has finished.
        If bToTextSub = False And bReset = False And bNotInitialize = True Then
            ' For example, with iFormID 12 the form file is read-only, Add is off, Delete is on
            ' and Correct turns on after an edit that leaves the menu text non-empty.
            txtFormFile.ReadOnly = iFormID > 0
            If iFormID <= 0 Then
                btnAdd.Enabled = Trim(txtFormFile.Text) <> "" And Trim(txtMenuText.Text) <> ""
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = bDataChanged And Trim(txtMenuText.Text) <> ""
                btnDelete.Enabled = True
            End If
        End If
    End Sub
#End Region

End Class
