''' <summary>
''' The persons in charge at one company (of a bank, company, customer or supplier). The caller sets
''' riCompanyID, riCompanyCmmID and the two status panels before ShowDialog.
''' </summary>
Public Class frmIncharge

#Region " Form 變數宣告 "

    ''' <summary>
    ''' clsEagle does every read and write of the form. Its p-prefixed properties hold the results
    ''' of the last call, so each one is read right after the call that fills it.
    ''' </summary>
    Dim clsEagle As New EagleClass
    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    ''' <summary>The company whose persons in charge are edited, and its communication record.</summary>
    Friend riCompanyID, riCompanyCmmID As Int32
    ''' <summary>
    ''' These are the IDs of the selected row. 0 means no row, which is a new person in charge;
    ''' sbrToText_InchargeGrid sets them and batReset clears them.
    ''' </summary>
    Dim iInchargeID, iPersonID, iCommunicationID As Int32
    ''' <summary>
    ''' The person's address part, kept as read so that a correction writes it back unchanged. A new
    ''' person in charge takes the company's address.
    ''' </summary>
    Dim tPlace, sPostalCode, sWebSite, tMailAddress, tPersonNote As String
    Dim iCityID, iStateID, iCountryID As Int16
    Dim iAddressFormat As Byte
    ''' <summary>
    ''' bToTextSub and bReset are True while code fills or clears the boxes, so the change handlers
    ''' ignore those edits. bNotInitialize turns True only at the end of Load. bDataChanged marks
    ''' unsaved edits, and bErrorCaught carries a failed write from batSupportAdd to the button
    ''' handlers.
    ''' </summary>
    Dim bNotInitialize, bCellChange, bReset, bToTextSub, bDataChanged, bErrorCaught As Boolean
    ''' <summary>
    ''' This names the write in progress, so the error box says which step failed.
    ''' </summary>
    Dim sSupportName As String
    Dim mbrOkCancel, mbrYesNo As MsgBoxResult
    Dim ctlForm, ctlContainer As Control

#End Region

#Region " 小工具 "

    ''' <summary>
    ''' The IDs show in the title only in design mode. The method is called after every row change,
    ''' save and reset, so the title follows the current row.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then
            Me.Text = "ComID: " & riCompanyID & "   CmmID: " & riCompanyCmmID & "   IncID: " & iInchargeID & _
                      "   PerID: " & iPersonID & "   PerCmmID: " & iCommunicationID
        End If
    End Sub

#End Region

#Region " 讀取設定, 應用設定 "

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

    ''' <summary>
    ''' The four combos load their lists here, before the grid filter is set. Load runs this before
    ''' translating the form and loading the grid.
    ''' </summary>
    Private Sub sbrApplyConfig()
        sbrLoadFieldComboBox(fcbSaluteName, EagleControlLibrary.FieldComboBox.eField.SaluteName)
        sbrLoadFieldComboBox(fcbGenderName, EagleControlLibrary.FieldComboBox.eField.GenderName)
        sbrLoadFieldComboBox(fcbDepartmentName, EagleControlLibrary.FieldComboBox.eField.DepartmentName)
        sbrLoadFieldComboBox(fcbTitleName, EagleControlLibrary.FieldComboBox.eField.TitleName)

        With grdIncharge
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
            .FindByMasterORGANIZATION_IDs = -2
            ' Only the persons in charge at this company, the discontinued ones too; with no
            ' company yet, -1 shows none.
            If riCompanyID = 0 Then .FindByCompanyID = -1 Else .FindByCompanyID = riCompanyID
            .FindByDisconPerson = EagleControlLibrary.InchargeGrid.eBoolean.None
            .ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
        End With
    End Sub

    ''' <summary>
    ''' The connection must be set before LoadDataSet, which fills the list for the chosen field.
    ''' </summary>
    Private Sub sbrLoadFieldComboBox(ByVal fcb As EagleControlLibrary.FieldComboBox, ByVal eDisplay As EagleControlLibrary.FieldComboBox.eField)
        With fcb
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = eDisplay
            .LoadDataSet()
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            ' The scan recurses only into controls whose type is listed in clsMDI.ContainerType;
            ' any other control's children get no tooltip.
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next
            End If
        End With
    End Sub

#End Region

#Region " 表單 "

    Private Sub frmIncharge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        ' Unlike in sbrApplyOption, the whole form is translated here without checking
        ' TRANSLATE_DATASET.
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        grdIncharge.LoadIncharge()
        ' Set only after the combos and grid are loaded, so that setup counts as no change.
        bNotInitialize = True
        ' This fills the boxes from the grid's current row, or clears them when the company has no
        ' persons in charge.
        sbrToText_InchargeGrid()
        bDataChanged = False
        ' sbrDataGuard acts only now that bNotInitialize is True, so the buttons get their first
        ' state here.
        sbrDataGuard()
        sbrVariable()
        txtFullName.Focus()
    End Sub

    ''' <summary>
    ''' With unsaved edits the user is asked. No cancels the close and keeps the edits; Yes closes
    ''' without saving. Every close that goes ahead drops the name from FORM_OPEN_ARRAYLIST.
    ''' </summary>
    Private Sub frmIncharge_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), _
                              MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Text))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

#End Region

#Region " InchargeGrid "

    Private Sub grdIncharge_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.CurrentCellChanged
        ' The handler reacts only when the grid reports NotLoadDataSet and Load has finished.
        If grdIncharge.NotLoadDataSet And bNotInitialize Then
            ' This flag tells the MouseUp that follows that the row was already read, so it is not
            ' read twice.
            bCellChange = True
            sbrToText_InchargeGrid()
            sbrDataGuard()
            sbrVariable()
        End If
    End Sub

    Private Sub grdIncharge_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdIncharge.MouseUp
        ' A click on the current row raises no CurrentCellChanged, so the row is read here.
        If Not bCellChange Then
            sbrToText_InchargeGrid()
            sbrDataGuard()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdIncharge_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.SizeChanged
        ' The column style is applied again after a resize, but not during setup.
        If bNotInitialize Then grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
    End Sub

    Private Sub grdIncharge_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdIncharge.Leave
        ' The flag is cleared on leaving the grid, so a later click on the same row is not
        ' skipped.
        bCellChange = False
    End Sub

#End Region

#Region " 改動 "

    ''' <summary>The full name is the one required field, so the buttons follow every keystroke in it.</summary>
    Private Sub txtFullName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFullName.TextChanged
        If bNotInitialize And Not bReset And Not bToTextSub Then
            bDataChanged = True
            sbrDataGuard()
        End If
    End Sub

    Private Sub General_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGivenName.TextChanged, txtSurname.TextChanged, _
    txtIdentityNo.TextChanged, txtInchargeNote.TextChanged, chkDisconIncharge.CheckedChanged, txtPhoneNo.TextChanged, txtHandphone.TextChanged, _
    txtFaxNo.TextChanged, txtEmail.TextChanged, fcbSaluteName.TextChanged, fcbGenderName.SelectedIndexChanged, _
    fcbDepartmentName.SelectedIndexChanged, fcbTitleName.TextChanged
        ' These fields only mark the data as changed. The buttons do not depend on them, because
        ' fxDataError checks only the full name.
        If bNotInitialize And Not bReset And Not bToTextSub Then bDataChanged = True
    End Sub

    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            ' An empty rsNewText means no label was changed, and nothing is done.
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Translate is taken again from TRANSLATE_DATASET, so later 譯句子 calls follow the
                ' changed label.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                ' With rbReverse set, the grid columns and the whole form are translated again
                ' from the dataset.
                If .rbReverse Then
                    grdIncharge.ShowColumn = EagleControlLibrary.InchargeGrid.eGridStyle.Particular
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            ' 讀幫助 is given the form's name for both arguments, and it fills psHelpTipTitle and
            ' psHelpTipNote for the help window.
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            .pnlName.Text = pnlName.Text
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " TextTransfer "

    ''' <summary>
    ''' Fills the form from the current row: the link (department, title, note) through 讀負責人,
    ''' the person through 讀人物 and the contact numbers through 讀通訊. With no row the form is
    ''' cleared for a new person in charge.
    ''' </summary>
    Private Sub sbrToText_InchargeGrid()
        ' This stays True for the whole fill, so setting each box does not mark the data as
        ' changed or touch the buttons.
        bToTextSub = True
        With grdIncharge
            ' TransferToVariable copies the current row's IDs into piInchargeID and piPersonID.
            .TransferToVariable()
            iInchargeID = .piInchargeID
            iPersonID = .piPersonID
        End With

        ' An ID of 0 or below means the grid has no current row, and the boxes are cleared
        ' instead.
        If iInchargeID > 0 Then
            With clsEagle
                .讀負責人(iInchargeID)
                fcbDepartmentName.SelectedValue = .piDepartmentID
                fcbTitleName.SelectedValue = .piTitleID
                txtInchargeNote.Text = .ptInchargeNote
                chkDisconIncharge.Checked = .pbDisconIncharge

                ' 讀人物 must come after 讀負責人 has been read out, because the same clsEagle properties
                ' are reused by the next call.
                .讀人物(iPersonID)
                grdIncharge.CaptionText = .譯句子("Person In Charge: ") & .psFullName
                fcbSaluteName.SelectedValue = .piSaluteID
                fcbGenderName.SelectedValue = .piGenderID
                txtFullName.Text = .psFullName
                txtGivenName.Text = .psGivenName
                txtSurname.Text = .psSurname
                txtIdentityNo.Text = .psIdentityNo
                tPersonNote = .ptPersonNote
                iCommunicationID = .piCommunicationID
            End With
            ' 讀通訊 inside sbrReadAddress also fills psPhoneNo, psHandphone, psFaxNo and psEmail,
            ' which are read just below.
            sbrReadAddress(iCommunicationID)
            With clsEagle
                txtPhoneNo.Text = .psPhoneNo
                txtHandphone.Text = .psHandphone
                txtFaxNo.Text = .psFaxNo
                txtEmail.Text = .psEmail
            End With
        Else
            batReset()
        End If

        ' Even after batReset, the fill counts as no change; the flag is cleared before bToTextSub
        ' is.
        bDataChanged = False
        bToTextSub = False
    End Sub

    ''' <summary>Reads a communication record and keeps its address part.</summary>
    Private Sub sbrReadAddress(ByVal iReadCommunicationID As Int32)
        ' The address fields are kept so that batSupportAdd can write them back unchanged on a
        ' correction.
        With clsEagle
            .讀通訊(iReadCommunicationID)
            tPlace = .ptPlace
            sPostalCode = .psPostalCode
            iCityID = .piCityID
            iStateID = .piStateID
            iCountryID = .piCountryID
            sWebSite = .psWebSite
            tMailAddress = .ptMailAddress
            iAddressFormat = .piAddressFormat
        End With
    End Sub

#End Region

#Region "資料安全"

    Private Function fxDataError() As Boolean
        ' Trim makes a name of only spaces count as missing.
        Return Trim(txtFullName.Text) = ""
    End Function

    Private Sub sbrDataGuard()
        ' Nothing is done while code fills or clears the form, or before Load finishes, so the
        ' buttons keep their last state. Example: with iInchargeID 0, a name typed and riCompanyID
        ' 0, Add stays disabled.
        If Not bToTextSub And Not bReset And bNotInitialize Then
            If iInchargeID <= 0 Then
                ' Nothing can be added before the caller's company is saved.
                btnAdd.Enabled = Not fxDataError() And riCompanyID > 0
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            Else
                btnAdd.Enabled = False
                btnCorrect.Enabled = Not fxDataError()
                btnDelete.Enabled = True
            End If
        End If
    End Sub

#End Region

#Region " 涉及 "

    ''' <summary>
    ''' A new person in charge gets the company's address with the numbers typed here, in a
    ''' communication record of its own. The salute and title typed are added to the lists first.
    ''' </summary>
    Private Sub batSupportAdd()
        ' bErrorCaught is reset for each save. The first exception skips the rest of the Try
        ' block, and the caller then skips the person and link writes.
        bErrorCaught = False
        Try
            With fcbSaluteName
                sSupportName = "Salute"
                ' The list is reloaded only when the name was new; the ID is selected either way.
                clsEagle.增尊稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piSaluteID
            End With

            With fcbTitleName
                sSupportName = "Title"
                clsEagle.增頭銜名稱(.Text, EagleClass.ePOP.SYSTEM)
                If clsEagle.pbSuccess Then .LoadDataSet()
                .SelectedValue = clsEagle.piTitleID
            End With

            sSupportName = "Communication"
            ' An ID of 0 means a new person. Reading riCompanyCmmID overwrites the kept address
            ' fields with the company's, and 增通訊 creates a separate record whose ID is later
            ' passed to 增人物. Otherwise 改通訊 writes back the person's own address with the numbers
            ' typed.
            If iCommunicationID = 0 Then
                sbrReadAddress(riCompanyCmmID)
                clsEagle.增通訊(tPlace, sPostalCode, iCityID, iStateID, iCountryID, sWebSite, _
                                txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, _
                                tMailAddress, iAddressFormat, EagleClass.ePOP.SYSTEM)
                iCommunicationID = clsEagle.piCommunicationID
            Else
                clsEagle.改通訊(iCommunicationID, tPlace, sPostalCode, iCityID, iStateID, iCountryID, sWebSite, _
                                txtPhoneNo.Text, txtHandphone.Text, txtFaxNo.Text, txtEmail.Text, _
                                tMailAddress, iAddressFormat, EagleClass.ePOP.SYSTEM)
            End If
        Catch ex As Exception
            MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
            bErrorCaught = True
        End Try
    End Sub

    Private Sub batReset()
        ' bReset keeps the change handlers from marking these clears as edits.
        bReset = True
        iInchargeID = 0
        iPersonID = 0
        iCommunicationID = 0
        fcbSaluteName.ResetBox()
        fcbGenderName.ResetBox()
        txtFullName.ResetText()
        txtGivenName.ResetText()
        txtSurname.ResetText()
        txtIdentityNo.ResetText()
        tPersonNote = ""
        fcbDepartmentName.ResetBox()
        fcbTitleName.ResetBox()
        txtInchargeNote.ResetText()
        chkDisconIncharge.Checked = False
        txtPhoneNo.ResetText()
        txtHandphone.ResetText()
        txtFaxNo.ResetText()
        txtEmail.ResetText()
        ' The caption keeps its label with no name after it.
        grdIncharge.CaptionText = clsEagle.譯句子("Person In Charge: ")
        bDataChanged = False
        bReset = False
    End Sub

    Private Sub batReload_grdIncharge(ByVal bLastRow As Boolean)
        Dim iLastRow As Integer
        With grdIncharge
            ' The row index is taken before LoadIncharge replaces the rows.
            iLastRow = .CurrentRowIndex
            .LoadIncharge()
            ' With no rows left, no current row is set.
            If .VisibleRowCount > 0 Then
                ' bLastRow is True after an add. Otherwise the old index is passed, with RowCount
                ' - 1, through 修超出為正整數.
                If bLastRow Then
                    .CurrentRowIndex = .RowCount - 1
                Else
                    .CurrentRowIndex = clsNebula.修超出為正整數(iLastRow, .RowCount - 1)
                End If
            End If
        End With
    End Sub

#End Region

#Region " Button "

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' After the reset the full name is empty, so sbrDataGuard leaves Add disabled until a name
        ' is typed.
        batReset()
        sbrDataGuard()
        sbrVariable()
        txtFullName.Focus()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The save runs in three stages, each skipped once bErrorCaught is set: the lists and
        ' communication record, then the person, then the link to the company.
        batSupportAdd()

        If Not bErrorCaught Then
            Try
                sSupportName = "Person"
                ' A new person gets an empty note and False for the flag that follows it.
                clsEagle.增人物(iCommunicationID, CShort(fcbSaluteName.SelectedValue), CByte(fcbGenderName.SelectedValue), _
                                txtFullName.Text, txtGivenName.Text, txtSurname.Text, txtIdentityNo.Text, "", _
                                False, EagleClass.ePOP.SYSTEM)
                iPersonID = clsEagle.piPersonID
            Catch ex As Exception
                MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                bErrorCaught = True
            End Try
        End If

        If Not bErrorCaught Then
            ' The link is written outside any Try. Only when pbSuccess is set does the grid reload
            ' and move to its last row.
            clsEagle.增負責人(iPersonID, riCompanyID, CShort(fcbDepartmentName.SelectedValue), CShort(fcbTitleName.SelectedValue), _
                              txtInchargeNote.Text, chkDisconIncharge.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                batReload_grdIncharge(True)
                sbrToText_InchargeGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdIncharge.Focus()
            End If
        Else
            ' This message comes after the failed stage's own message box.
            MsgBox(clsEagle.譯句子("Error during writing to database, new Person In Charge adding aborted!"))
        End If
    End Sub

    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        ' The save takes the same path as an add. iCommunicationID is non-zero here, so
        ' batSupportAdd updates the existing communication record.
        batSupportAdd()

        If Not bErrorCaught Then
            Try
                sSupportName = "Person"
                ' The person's own note and discontinued flag stay as they are.
                clsEagle.改人物(iPersonID, iCommunicationID, CShort(fcbSaluteName.SelectedValue), CByte(fcbGenderName.SelectedValue), _
                                txtFullName.Text, txtGivenName.Text, txtSurname.Text, txtIdentityNo.Text, tPersonNote, _
                                False, False, EagleClass.ePOP.SYSTEM)
            Catch ex As Exception
                MsgBox(clsEagle.譯句子(sSupportName) & vbCrLf & ex.Message)
                bErrorCaught = True
            End Try
        End If

        If Not bErrorCaught Then
            clsEagle.改負責人(iInchargeID, iPersonID, riCompanyID, CShort(fcbDepartmentName.SelectedValue), CShort(fcbTitleName.SelectedValue), _
                              txtInchargeNote.Text, chkDisconIncharge.Checked, EagleClass.ePOP.ALL)
            If clsEagle.pbSuccess Then
                ' The grid reloads at the same row index, and sbrToText_InchargeGrid reads it back
                ' so the form shows the saved values.
                batReload_grdIncharge(False)
                sbrToText_InchargeGrid()
                bDataChanged = False
                sbrDataGuard()
                sbrVariable()
                grdIncharge.Focus()
            End If
        Else
            MsgBox(clsEagle.譯句子("Error during writing to database, Person In Charge correction aborted!"))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            ' Chr(13) puts the warning on its own line under the name.
            mbrOkCancel = MsgBox(.譯句子("Person In Charge: ") & txtFullName.Text & Chr(13) & _
                                 .譯句子("will be Deleted permanently!"), MsgBoxStyle.OkCancel, .譯句子("Delete Person In Charge"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                ' Only the link to the company goes; the person stays in the person list.
                .刪負責人(iInchargeID, EagleClass.ePOP.ALL)
                If .pbSuccess Then
                    ' After a delete the old index is brought into range, and
                    ' sbrToText_InchargeGrid reads whichever row is now current, or clears the
                    ' form when none is left.
                    batReload_grdIncharge(False)
                    sbrToText_InchargeGrid()
                    bDataChanged = False
                    sbrDataGuard()
                    sbrVariable()
                    grdIncharge.Focus()
                End If
            End If
        End With
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

End Class
