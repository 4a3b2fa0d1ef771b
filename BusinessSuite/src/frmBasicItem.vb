''' <summary>
''' Edits one basic item as either a material or a product, depending on reItemType, which the
''' caller sets before the form loads. Load pushes the shared connection settings into clsEagle,
''' clsMDI and the combo boxes, reads the item-code numbering, translates the labels and then sets
''' bNotInitialize. Choosing a name or number looks up the item and its material or product record,
''' which fills the ID fields and the usage flags. sbrDataGuard turns those fields and flags into
''' the enabled states of the Add, Correct and Delete buttons and the intangible checkbox. The
''' button handlers call clsEagle, check its pbSuccess, and set rbChanged so the caller can tell
''' that stored data changed; bDataChanged decides whether closing asks for confirmation.
''' </summary>
Public Class frmBasicItem

#Region " Class Constant "

    ''' <summary>
    ''' Chooses which record kind the form edits; Load, the lookup, Add, Delete and sbrDataGuard
    ''' each branch on it.
    ''' </summary>
    Enum eItemType As Integer
        Material
        Product
    End Enum

#End Region

#Region " Class Member Variable "

    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    ''' <summary>
    ''' Item ID from the last successful lookup or add, or 0 after a reset or a failed lookup;
    ''' Correct sends it unchanged.
    ''' </summary>
    Private iItemID As Integer
    ''' <summary>
    ''' Keeps the unit selection while the unit editor is open, because reloading the unit list
    ''' would lose it.
    ''' </summary>
    Private iLastUnitID As Integer
    Private iMaterialID As Integer
    Private iProductID As Integer
    ''' <summary>
    ''' Numbering settings read in sbrApplyInitialize and passed to the next-code call in
    ''' btnAdd_Click.
    ''' </summary>
    Private iPrefixLen As Int16
    Private iDigitLen As Int16
    Private sFirstItemCode As String
    ''' <summary>
    ''' Stays False until Load has finished its setup; while it is False, sbrDataGuard and
    ''' Item_Changed do nothing, so events raised during setup leave the button states alone.
    ''' </summary>
    Private bNotInitialize As Boolean
    Private bReset As Boolean ' set true when reset or whenever dcbItemNo/dcbItemName dramatically reset
    Private bDataChanged As Boolean 'set true while datafield changed
    Private bMatPrdExist As Boolean ' a material/product related to this item already exist
    ''' <summary>
    ''' These flags are set by the lookup and read by sbrDataGuard: each usage flag blocks Delete,
    ''' and the stock flag locks the intangible checkbox.
    ''' </summary>
    Private bMaterialUsed As Boolean
    Private bProductUsed As Boolean
    Private bStockHasRecord As Boolean
    Private mbrOkCancel As MsgBoxResult
    Private mbrYesNo As MsgBoxResult
    Private ctlForm As Control
    Private ctlContainer As Control
    ''' <summary>
    ''' Read by the opener after the dialog closes; set True after each successful add, correct or
    ''' delete.
    ''' </summary>
    Friend rbChanged As Boolean
    ''' <summary>
    ''' Must be set before the form is shown, because Load picks the title and labels from it.
    ''' </summary>
    Friend reItemType As eItemType
    Dim MDI As New mdiBusinessSuite

#End Region

#Region " Self Defined Function & Sub "

#Region " Class Standardize Variable & Method "

    Private Sub sbrVariable()
    End Sub

    ''' <summary>
    ''' Copies the shared server, database, login and dataset settings into both helper objects;
    ''' Load calls it first because every later clsEagle and clsMDI call depends on these values.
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

    ''' <summary>
    ''' Each combo box gets its connection settings before its load call, because that call reads
    ''' from the database. The item combos are also reset so the form opens with nothing selected.
    ''' </summary>
    Private Sub sbrApplyConfig()
        With fcbUnitSign ' Field ComboBox
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.UnitSign
            .FindByUnitID = -2
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.UnitSign
            .LoadDataSet()
        End With
        With dcbItemName
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemName
            .LoadDistinctData()
            .ResetBox()
        End With
        With dcbItemNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.DistinctComboBox.eField.ItemNo
            .LoadDistinctData()
            .ResetBox()
        End With
    End Sub

    ''' <summary>
    ''' Reads the numbering settings for "Item Code"; a digit length of 0 makes Add send an empty
    ''' code instead of a generated one.
    ''' </summary>
    Private Sub sbrApplyInitialize()
        With clsEagle
            .讀自動號碼("Item Code", 0)
            sFirstItemCode = .psFirstNo
            iPrefixLen = .piPrefixLength
            iDigitLen = .piDigitLength
        End With
    End Sub

    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next
    End Sub

    ''' <summary>
    ''' Sets a translated tooltip on the control, then recurses into its children when
    ''' clsMDI.ContainerType lists the control's type, so controls nested in panels or group boxes
    ''' are covered too.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, .GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

#End Region

#Region " Control Action "

    ''' <summary>
    ''' The order matters: connection settings first, then the combos that query with them, then
    ''' numbering. bNotInitialize is set only after the labels are done, so the first sbrDataGuard
    ''' call applies the real button states.
    ''' </summary>
    Private Sub frmBasicItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        sbrApplyOption()
        sbrApplyConfig()
        sbrApplyInitialize()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)

        Select Case reItemType
            Case eItemType.Material
                Me.Text = clsEagle.譯句子("Edit Material")
                infName.Text = clsEagle.譯句子("Material Name")
                infNo.Text = clsEagle.譯句子("Material No")
            Case eItemType.Product
                Me.Text = clsEagle.譯句子("Edit Product")
                infName.Text = clsEagle.譯句子("Product Name")
                infNo.Text = clsEagle.譯句子("Product No")
        End Select

        bDataChanged = False
        bNotInitialize = True
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    ''' <summary>
    ''' When there are unsaved changes, answering No cancels the close and keeps the form name in
    ''' FORM_OPEN_ARRAYLIST. The name is removed only when the form actually closes.
    ''' </summary>
    Private Sub frmFormTemplate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bDataChanged Then
            mbrYesNo = MsgBox(clsEagle.譯句子("Some change had made, are you sure you want to quit without save?"), MsgBoxStyle.YesNo, clsEagle.譯句子("Exit " & Me.Name))
            If mbrYesNo = MsgBoxResult.No Then
                e.Cancel = True
            Else
                mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
            End If
        Else
            mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' Both combos share this handler, and the lookup always uses both texts together. Example: for
    ''' a material, if the item ID comes back as 12 and the material ID as 0, bMatPrdExist stays
    ''' False, so sbrDataGuard enables Add and disables Correct and Delete. For a product,
    ''' iMaterialID is also filled, here from the product ID. The usage and stock flags are queried
    ''' even when the record ID is 0.
    ''' </summary>
    Private Sub dcbItemNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.SelectedIndexChanged, dcbItemNo.SelectedIndexChanged
        infExist.ResetText()
        bMatPrdExist = False
        With clsEagle
            iItemID = .取項目證(dcbItemName.Text, dcbItemNo.Text)
            If iItemID > 0 Then
                Select Case reItemType
                    Case eItemType.Material
                        iMaterialID = .取項目材料證(iItemID, mdiBusinessSuite.ORGANIZATION_ID)
                        If iMaterialID > 0 Then
                            bMatPrdExist = True
                            infExist.Text = .譯句子("Material exists")
                        End If
                        bMaterialUsed = .查材料已使用(iMaterialID)
                        bStockHasRecord = .查材料倉庫有紀錄(iMaterialID)
                    Case eItemType.Product
                        iProductID = .取項目產品證(iItemID, mdiBusinessSuite.ORGANIZATION_ID)
                        If iProductID > 0 Then
                            bMatPrdExist = True
                            infExist.Text = .譯句子("Product exists")
                        End If
                        iMaterialID = clsEagle.取產品材料證(iProductID, mdiBusinessSuite.ORGANIZATION_ID)
                        bProductUsed = .查產品已使用(iProductID)
                        bStockHasRecord = .查產品貨倉有紀錄(iProductID)
                End Select
                ' Loads the stored item so that the unit and intangible controls show its saved
                ' values.
                .讀項目(iItemID)
                fcbUnitSign.SelectedValue = .piUnitID
                chkIntangibleItem.Checked = .pbIntangibleItem
            Else
                iMaterialID = 0
                iProductID = 0
            End If
        End With
        bDataChanged = True
        sbrDataGuard()
        sbrVariable()
    End Sub

    Private Sub dcbItemNameNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dcbItemName.TextChanged, dcbItemNo.TextChanged
        ' Typing keeps the IDs of the last selection or add, so Correct and Delete still act on
        ' that record.
        bDataChanged = True
        sbrDataGuard()
        sbrVariable()
    End Sub

    ''' <summary>
    ''' Counts as a user edit only after Load has finished and outside a reset, so changes the code
    ''' makes to fields are not treated as unsaved work.
    ''' </summary>
    Private Sub Item_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If bNotInitialize And Not bReset Then bDataChanged = True
    End Sub

#End Region

#Region " Menu Action "

    ''' <summary>
    ''' An empty rsNewText means the dialog changed nothing. Otherwise the affected controls are
    ''' retranslated, and clsEagle is given the shared dataset again so its later translations use
    ''' the new text.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        Dim frmChange As New frmChangeLabel
        With frmChange
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Looks up help with the form name as both the form key and the control key, so the dialog
    ''' shows the help for the whole form.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        Dim frmHelp As New frmHelp
        Dim lit As ListBox.ObjectCollection

        With frmHelp
            clsEagle.讀幫助(Me.Name, Me.Name)
            .txtHelpTitle.Text = clsEagle.psHelpTipTitle
            .txtHelpNote.Text = clsEagle.psHelpTipNote
            lit = .lstStatus.Items
            lit = Nothing
            .ShowDialog()
        End With
    End Sub

#End Region

#Region " Button Action Sub "

    ''' <summary>
    ''' bReset stays True for the whole reset, so sbrDataGuard and Item_Changed ignore any events
    ''' the ResetBox calls raise. bDataChanged is cleared after those calls so that any TextChanged
    ''' handler they trigger cannot leave it set.
    ''' </summary>
    Private Sub batReset()
        bReset = True
        iItemID = 0
        iMaterialID = 0
        iProductID = 0
        dcbItemName.ResetBox()
        dcbItemNo.ResetBox()
        infExist.ResetText()
        bMatPrdExist = False
        bMaterialUsed = False
        bProductUsed = False
        bStockHasRecord = False
        bDataChanged = False
        bReset = False
    End Sub

    ''' <summary>
    ''' batReset leaves bReset False again, so this sbrDataGuard call really reapplies the button
    ''' states for the emptied form.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        batReset()
        sbrDataGuard()
        sbrVariable()
        dcbItemName.Focus()
    End Sub

    ''' <summary>
    ''' The item is created first, and the material or product record is added only when the item
    ''' returns a positive ID. pbSuccess at the end therefore reflects that second call. If the item
    ''' ID is 0 or less, no message is shown and the buttons stay as they were.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        With clsEagle
            If iDigitLen > 0 Then
                .增項目_基本(CType(fcbUnitSign.SelectedValue, Int16), .取下項目號碼(iPrefixLen, iDigitLen, sFirstItemCode), dcbItemName.Text, dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.SYSTEM)
            Else
                .增項目_基本(CType(fcbUnitSign.SelectedValue, Int16), "", dcbItemName.Text, dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.SYSTEM)
            End If

            iItemID = .piItemID
            If iItemID > 0 Then
                ' A list is reloaded only when the typed text is new, so an existing entry does
                ' not trigger a database read.
                If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
                If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
                Select Case reItemType
                    Case eItemType.Material
                        .增材料(iItemID, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            iMaterialID = .piMaterialID
                            bMatPrdExist = True
                        End If
                    Case eItemType.Product
                        .增產品(iItemID, mdiBusinessSuite.ORGANIZATION_ID, 0, "", False, EagleClass.ePOP.ALL)
                        If .pbSuccess Then
                            iProductID = .piProductID
                            bMatPrdExist = True
                        End If
                End Select
                If .pbSuccess Then
                    rbChanged = True
                    MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" successfully Added."))
                    bDataChanged = False
                Else
                    MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" fail to Add."))
                End If
                sbrDataGuard()
                btnNext.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Corrects the item whose ID came from the last lookup or add, even if the combo text has been
    ''' edited since.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCorrect.Click
        With clsEagle
            .改項目_基本(iItemID, CType(fcbUnitSign.SelectedValue, Int16), dcbItemName.Text, dcbItemNo.Text, chkIntangibleItem.Checked, EagleClass.ePOP.ALL)
            If .pbSuccess Then
                If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
                If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
                rbChanged = True
                bDataChanged = False
                MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" successfully Corrected."))
                sbrDataGuard()
                sbrVariable()
                btnNext.Focus()
            Else
                MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" fail to Correct."))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Product-component links are removed before the record itself is deleted; pbSuccess is
    ''' checked after that final delete call. A successful delete resets the form so no old IDs
    ''' remain.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        With clsEagle
            mbrOkCancel = MsgBox("'" & dcbItemName.Text & " " & dcbItemNo.Text & .譯句子("' will be Deleted permanently!"), MsgBoxStyle.OKCancel, .譯句子("Delete Material"))
            If mbrOkCancel = MsgBoxResult.Ok Then
                Select Case reItemType
                    Case eItemType.Material
                        If .查材料在產品成分(iMaterialID) Then
                            .刪去材料成分(iMaterialID, EagleClass.ePOP.SYSTEM)
                        End If
                        .刪材料(iMaterialID, EagleClass.ePOP.ALL)
                    Case eItemType.Product
                        If .查產品在產品成分(iProductID) Then
                            .刪去產品成分(iProductID, EagleClass.ePOP.SYSTEM)
                        End If
                        .刪產品(iProductID, EagleClass.ePOP.SYSTEM)
                End Select
                If .pbSuccess Then
                    MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" successfully Deleted."))
                    If Not dcbItemName.Items.Contains(dcbItemName.Text) Then dcbItemName.LoadDistinctData()
                    If Not dcbItemNo.Items.Contains(dcbItemNo.Text) Then dcbItemNo.LoadDistinctData()
                    rbChanged = True
                    bDataChanged = False
                    batReset()
                Else
                    MsgBox(dcbItemName.Text & " " & dcbItemNo.Text & .譯句子(" fail to Delete."))
                End If
                sbrDataGuard()
                sbrVariable()
                dcbItemName.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The previous unit is restored only when the unit editor reports a change, because
    ''' LoadDataSet rebuilds the list and would lose the selection.
    ''' </summary>
    Private Sub btnEditUnit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditUnit.Click
        iLastUnitID = CShort(fcbUnitSign.SelectedValue)
        Dim frmUnit As New frmUnit
        With frmUnit
            .riUnitID = fcbUnitSign.SelectedValue
            .ShowDialog()
        End With
        If frmUnit.rbChanged Then
            fcbUnitSign.LoadDataSet()
            fcbUnitSign.SelectedValue = iLastUnitID
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True when either the name or the number is blank after trimming; both are required
    ''' before any button can act.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If dcbItemName.Text.Trim = "" Or dcbItemNo.Text.Trim = "" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Example: with no reset, Load finished, both texts filled and bMatPrdExist True for a
    ''' material with bMaterialUsed True, Add and Delete are disabled and Correct is enabled. If
    ''' either text is blank, all three buttons are disabled.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bReset And bNotInitialize Then
            If Not fxDataError() Then
                If bMatPrdExist Then
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = True
                    Select Case reItemType
                        Case eItemType.Material
                            btnDelete.Enabled = Not bMaterialUsed
                        Case eItemType.Product
                            btnDelete.Enabled = Not bProductUsed
                    End Select
                Else
                    btnAdd.Enabled = True
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                End If
            Else ' Data Has Error
                btnAdd.Enabled = False
                btnCorrect.Enabled = False
                btnDelete.Enabled = False
            End If
            ' The intangible checkbox is locked whenever stock records exist, whether or not the
            ' data has an error.
            chkIntangibleItem.Enabled = Not bStockHasRecord
        End If
    End Sub

#End Region

End Class
