''' <summary>
''' Receiving discrepancy query: the received material lines that have a discrepancy (short, over or
''' faulty goods), by period, supplier, material and the action taken (debit note, return, replace,
''' dispose), in the manner of the material receive query.
''' </summary>
Public Class frmReceivingDiscrepancyQuery
    Inherits System.Windows.Forms.Form
    Private clsEagle As New EagleClass
    Private clsNebula As New NebulaClassLibrary.NebulaClass
    Private clsMDI As New clsMDIClass
    Private bNotInitialize, bPeriodChange, bFieldSelect As Boolean
    Private bCategorySelect, bCellChange, bReset As Boolean
    Private ctlForm, ctlContainer As Control
    Private sMaterialQuantityFormat, sDateFormat As String

    ''' <summary>
    ''' Only when mdiBusinessSuite.DESIGN is set, this writes the selected values of the receive,
    ''' purchase, supplier and material combos into the window title. Each handler calls it as its
    ''' last step, so the title follows the current selection.
    ''' </summary>
    Private Sub sbrVariable()
        If mdiBusinessSuite.DESIGN Then Me.Text = "RecInst: " & fcbReceiveNo.SelectedValue & _
            "   PurInst: " & fcbPurchaseNo.SelectedValue & "  Sup: " & fcbSupplierWithReceive.SelectedValue & _
            "  Mat: " & fcbMaterialNameNo.SelectedValue & ""
    End Sub

    ''' <summary>
    ''' Copies the connection settings from mdiBusinessSuite into the two helper objects, reads the
    ''' quantity and date format options, and sets the period box and both date pickers to the data
    ''' period. It must run before sbrApplyConfig, which hands sDateFormat and
    ''' sMaterialQuantityFormat to the pickers and the grid.
    ''' </summary>
    Private Sub sbrApplyOption()
        With clsEagle
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .Translate = mdiBusinessSuite.TRANSLATE_DATASET
            ' The quantity format is "n" followed by the stored decimal option, so an option value
            ' of 2 gives the numeric format "n2".
            sMaterialQuantityFormat = "n" & .取選擇值("nudMaterialQuantityDecimal", mdiBusinessSuite.ORGANIZATION_ID)
            sDateFormat = .取選擇值("dfbDateFormat", mdiBusinessSuite.ORGANIZATION_ID)
        End With
        With clsMDI
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .HelpTipDataSet = mdiBusinessSuite.HELPTIP_DATASET
        End With
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        ' bNotInitialize is still False at this point, so the ValueChanged events raised by these
        ' two assignments do not reach the reload in dteDate_SelectedIndexChanged.
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
    End Sub

    ''' <summary>
    ''' Gives every filter combo and the grid its connection, display field and organization filter,
    ''' then loads each combo's list. The purchase and receive lists are bounded to the data
    ''' period's dates here, and nothing later changes those bounds; the date pickers only move the
    ''' grid's receive dates.
    ''' </summary>
    Private Sub sbrApplyConfig()
        dteDateFrom.CustomFormat = sDateFormat
        dteDateTill.CustomFormat = sDateFormat

        With fcbFieldWithSupplier
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .FindByCompanyGroup = EagleControlLibrary.FieldComboBox.eCompanyGroup.Supplier
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.FieldName
            .LoadDataSet()
        End With
        With fcbCategoryWithMaterial
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .FindByItemGroup = EagleControlLibrary.FieldComboBox.eItemGroup.Material
            .FindByMasterORGANIZATION_IDs = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.CategoryName
            .LoadDataSet()
        End With
        With fcbSupplierWithReceive
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
            .LoadDataSet()
            .ViewOrSupplierIDZero = True
        End With

        With fcbMaterialNameNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.ItemNameNo
            .LoadDataSet()
            .ViewOrMaterialIDZero = True
        End With

        With fcbPurchaseNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
            .LoadDataSet()
            .ViewOrPurchaseInstIDZero = True
        End With
        With fcbReceiveNo
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.RecieveNo
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            .FindFromDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.RecieveNo
            .LoadDataSet()
            .ViewOrReceiveInstIDZero = True
        End With

        ' These search bounds only match the data period for the first setup.
        ' batReload_grdMaterialReceiveByPeriodSupplierMaterialID replaces them from the controls
        ' before the grid is first loaded in the Load handler.
        With grdMaterialReceive
            .ServerName = mdiBusinessSuite.SERVER_NAME
            .Database = mdiBusinessSuite.DATABASE
            .UserID = mdiBusinessSuite.USER_ID
            .Password = mdiBusinessSuite.PASSWORD
            .ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
            .MaterialQuantityFormat = sMaterialQuantityFormat
            .DateFormat = sDateFormat
            .FindByORGANIZATION_ID = mdiBusinessSuite.ORGANIZATION_ID
            ' Only the lines with a discrepancy.
            .FindByDiscrepancyInstID = -3
            .FindByPurchaseClear = EagleControlLibrary.MaterialReceiveGrid.eBoolean.No
            .FindFromReceiveDate = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
            .FindTillReceiveDate = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
            .CaptionText = clsEagle.譯句子("Receiving Discrepancy: ")
            .ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        End With
    End Sub

    ''' <summary>
    ''' Starts the tooltip scan at each top-level control of the form. The loop variable is a field,
    ''' not a local.
    ''' </summary>
    Private Sub sbrControlSetting()
        For Each ctlForm In Me.Controls
            sbrScanControl(ctlForm)
        Next ctlForm
    End Sub

    ''' <summary>
    ''' Sets a translated help tooltip on the control, keyed by form name and control name. It
    ''' recurses into child controls only when the control's exact runtime type appears in
    ''' clsMDI.ContainerType, because Array.IndexOf compares the types by equality.
    ''' </summary>
    Private Sub sbrScanControl(ByVal ctlAllControl As Control)
        With ctlAllControl
            ToolTip1.SetToolTip(ctlAllControl, clsEagle.譯句子(clsMDI.載幫助(Me.Name, .Name)))
            If Array.IndexOf(clsMDI.ContainerType, ctlAllControl.GetType) >= 0 Then
                For Each ctlContainer In .Controls
                    sbrScanControl(ctlContainer)
                Next ctlContainer
            End If
        End With
    End Sub

    ''' <summary>
    ''' Load order matters. Options come first because config reads the formats, and translation
    ''' follows config. The purchase and receive combos then get the same -1 supplier view that
    ''' batView uses for supplier 0, and the grid loads. bNotInitialize turns True last, so every
    ''' change event raised during setup is ignored by the handlers that check it.
    ''' </summary>
    Private Sub frmReceivingDiscrepancyQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbrApplyOption()
        sbrApplyConfig()
        If mdiBusinessSuite.SHOW_TOOL_TIP Then sbrControlSetting()
        clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
        fcbPurchaseNo.ViewBySupplierID = -1
        fcbReceiveNo.ViewBySupplierID = -1
        batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
        sbrToText_MaterialReceiveGrid()
        bNotInitialize = True
        sbrVariable()
    End Sub

    Private Sub frmReceivingDiscrepancyQuery_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Removes this form's name from the shared list of open forms kept on mdiBusinessSuite.
        mdiBusinessSuite.FORM_OPEN_ARRAYLIST.Remove(Me.Name)
    End Sub

    ''' <summary>
    ''' Runs only when the grid is not loading its data set. It sets bCellChange so that the MouseUp
    ''' following the same click skips a second refresh of the supplier label.
    ''' </summary>
    Private Sub grdMaterialReceive_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.CurrentCellChanged
        If grdMaterialReceive.NotLoadDataSet Then
            bCellChange = True
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only when the click did not change the current cell, for example a click on the
    ''' cell that is already current. It then clears the flag so the next click is judged on its
    ''' own.
    ''' </summary>
    Private Sub grdMaterialReceive_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdMaterialReceive.MouseUp
        If Not bCellChange Then
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
        bCellChange = False
    End Sub

    Private Sub grdMaterialReceive_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.SizeChanged
        With grdMaterialReceive
            ' After initialization, every resize reapplies the discrepancy column style to the
            ' grid.
            If bNotInitialize Then .ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
        End With
    End Sub

    Private Sub grdMaterialReceive_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMaterialReceive.Leave
        ' Clears any bCellChange left over from keyboard navigation, so that it cannot swallow the
        ' refresh of the next mouse click.
        bCellChange = False
    End Sub

    Private Sub fcbFieldname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbFieldWithSupplier.SelectedIndexChanged
        If IsNumeric(fcbFieldWithSupplier.SelectedValue) And fcbFieldWithSupplier.NotLoadDataSet Then
            bFieldSelect = True
            With fcbSupplierWithReceive
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
                If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            batView_fcbPurchaseNo_fcbReceiveNo_BySupplier()
            ' During a reset the grid reload is skipped, because btnReset_Click reloads once at
            ' its end.
            If Not bReset Then
                batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
                sbrToText_MaterialReceiveGrid()
            End If
            bFieldSelect = False
            sbrVariable()
        End If
    End Sub

    Private Sub fcbSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbSupplierWithReceive.SelectedIndexChanged
        ' Returns without action while the field handler or a reset is changing the supplier, so
        ' that reload is not duplicated.
        If IsNumeric(fcbSupplierWithReceive.SelectedValue) And fcbSupplierWithReceive.NotLoadDataSet And Not bFieldSelect And Not bReset Then
            batView_fcbPurchaseNo_fcbReceiveNo_BySupplier()
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbPurchaseNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbPurchaseNo.SelectedIndexChanged
        ' A purchase number narrows only the grid's view of rows already loaded; no new data is
        ' loaded. The same holds for the receive number below.
        If IsNumeric(fcbPurchaseNo.SelectedValue) And fcbPurchaseNo.NotLoadDataSet And Not bReset Then
            grdMaterialReceive.ViewByPurchaseInstID = fcbPurchaseNo.SelectedValue
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbReceiveNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbReceiveNo.SelectedIndexChanged
        If IsNumeric(fcbReceiveNo.SelectedValue) And fcbReceiveNo.NotLoadDataSet And Not bReset Then
            grdMaterialReceive.ViewByReceiveInstID = fcbReceiveNo.SelectedValue
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Works like the field handler, for category and material: bCategorySelect silences the
    ''' material handler while this one resets the material to index 0 and value 0. The purchase and
    ''' receive views are left as they are.
    ''' </summary>
    Private Sub fcbCategoryName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbCategoryWithMaterial.SelectedIndexChanged
        If IsNumeric(fcbCategoryWithMaterial.SelectedValue) And fcbCategoryWithMaterial.NotLoadDataSet Then
            bCategorySelect = True
            With fcbMaterialNameNo
                If .SelectedIndex > 0 Then .SelectedIndex = 0
                .ViewByCategoryID = fcbCategoryWithMaterial.SelectedValue
                If CShort(fcbCategoryWithMaterial.SelectedValue) > 0 Then .SelectedValue = 0
            End With
            If Not bReset Then
                batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
                sbrToText_MaterialReceiveGrid()
            End If
            bCategorySelect = False
            sbrVariable()
        End If
    End Sub

    Private Sub fcbMaterialNameNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fcbMaterialNameNo.SelectedIndexChanged
        If IsNumeric(fcbMaterialNameNo.SelectedValue) And fcbMaterialNameNo.NotLoadDataSet And Not bCategorySelect And Not bReset Then
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub fcbMaterialNameNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fcbMaterialNameNo.KeyUp
        ' On each key release the typed text narrows the grid's view by material name or number,
        ' without reloading from the database.
        If bNotInitialize And Not bReset Then
            grdMaterialReceive.ViewByMaterialNameNo = fcbMaterialNameNo.Text
        End If
    End Sub

    ''' <summary>
    ''' bPeriodChange stops the date handler from reloading as each picker is set to the new
    ''' period's bounds. This handler then reloads once with both new dates in place.
    ''' </summary>
    Private Sub pcbPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPeriod.SelectedIndexChanged
        If bNotInitialize And Not bReset Then
            bPeriodChange = True
            dteDateFrom.Value = pcbPeriod.pyDateFrom
            dteDateTill.Value = pcbPeriod.pyDateTill
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            bPeriodChange = False
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps From no later than Till by moving the other picker. Example: Till is the 10th and From
    ''' is set to the 15th, so Till becomes the 15th. That assignment raises this handler again for
    ''' dteDateTill; the inner call finds the dates equal, reloads, and returns before this one
    ''' reloads.
    ''' </summary>
    Private Sub dteDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dteDateFrom.ValueChanged, dteDateTill.ValueChanged
        If bNotInitialize And Not bPeriodChange And Not bReset Then
            If CType(sender, DateTimePicker).Name = "dteDateFrom" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateTill.Value = dteDateFrom.Value
            End If
            If CType(sender, DateTimePicker).Name = "dteDateTill" AndAlso dteDateFrom.Value > dteDateTill.Value Then
                dteDateFrom.Value = dteDateTill.Value
            End If
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Guarded only by bNotInitialize, so during a reset the supplier and purchase lists still
    ''' reload under the new clear flag. Only the grid reload is left to btnReset_Click. The
    ''' purchase list is reloaded after the supplier list and before its supplier view is reapplied.
    ''' </summary>
    Private Sub chkPurchaseClear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPurchaseClear.CheckedChanged
        If bNotInitialize Then
            batReloadView_fcbSupplierWithReceiveByClearField()
            With fcbPurchaseNo
                If chkPurchaseClear.Checked Then
                    .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
                Else
                    .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
                End If
                .DisplayField = EagleControlLibrary.FieldComboBox.eField.PurchaseNo
                .LoadDataSet()
            End With
            batView_fcbPurchaseNo_fcbReceiveNo_BySupplier()
            If Not bReset Then
                batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
                sbrToText_MaterialReceiveGrid()
            End If
            sbrVariable()
        End If
    End Sub

    ''' <summary>The action buttons reload the grid; only the checked one acts.</summary>
    Private Sub radAction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAllAction.CheckedChanged, _
    radToDebit.CheckedChanged, radToReturn.CheckedChanged, radToReplace.CheckedChanged, radToDispose.CheckedChanged
        ' When one button turns on, the one turning off also raises CheckedChanged. The Checked
        ' test on the sender makes the switch reload once.
        If bNotInitialize And Not bReset AndAlso CType(sender, RadioButton).Checked Then
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    Private Sub chkAllSupplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSupplier.CheckedChanged
        ' When checked, batReload sends supplier 0 to the grid whatever field and supplier are
        ' selected.
        If bNotInitialize And Not bReset Then
            batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
            sbrToText_MaterialReceiveGrid()
            sbrVariable()
        End If
    End Sub

    ''' <summary>
    ''' Opens the label editor on this form. If the editor returns non-empty text, the new text is
    ''' applied to the affected control. When rbReverse is set, the grid columns are rebuilt and the
    ''' whole form is translated again.
    ''' </summary>
    Private Sub cmnChangeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnChangeLabel.Click
        With New frmChangeLabel
            .rfrmScannedForm = Me
            .ShowDialog()
            If .rsNewText <> "" Then
                clsMDI.翻譯影響的物件(Me, .rsAffectedControl, .rsNewText, .rsShortForm, .rbReverse)
                ' Points clsEagle again at the translation data set currently held by
                ' mdiBusinessSuite, so later lookups through clsEagle use it.
                clsEagle.Translate = mdiBusinessSuite.TRANSLATE_DATASET
                If .rbReverse Then
                    grdMaterialReceive.ShowColumn = EagleControlLibrary.MaterialReceiveGrid.eGridStyle.ReceiveDiscrepancy_Auto
                    clsMDI.翻譯表格所有物件(Me, mdiBusinessSuite.TRANSLATE_DATASET)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the help title and note stored under this form's name into clsEagle, then shows them
    ''' in a help dialog.
    ''' </summary>
    Private Sub cmnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnHelp.Click
        With New frmHelp
            With .txtHelpTitle
                clsEagle.讀幫助(Me.Name, Me.Name)
                .Text = clsEagle.psHelpTipTitle
            End With
            With .txtHelpNote
                .Text = clsEagle.psHelpTipNote
            End With
            With .lstStatus.Items
            End With
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Reloads the supplier list under the current clear flag. It then reapplies the field filter
    ''' and clears the supplier choice the same way the field handler does, so the grid reload that
    ''' follows reads supplier 0.
    ''' </summary>
    Private Sub batReloadView_fcbSupplierWithReceiveByClearField()
        With fcbSupplierWithReceive
            If chkPurchaseClear.Checked Then
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.Yes
            Else
                .FindByClear = EagleControlLibrary.FieldComboBox.eBoolean.No
            End If
            .DisplayField = EagleControlLibrary.FieldComboBox.eField.SupplierNameBranch
            .LoadDataSet()
            If .SelectedIndex > 0 Then .SelectedIndex = 0
            .ViewByFieldID = fcbFieldWithSupplier.SelectedValue
            If CShort(fcbFieldWithSupplier.SelectedValue) > 0 Then .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Supplier 0 gives both the purchase and the receive combo a supplier view of -1; any other
    ''' supplier gives its own id. Either way both selections return to 0, and the stale purchase or
    ''' receive filter drops away.
    ''' </summary>
    Private Sub batView_fcbPurchaseNo_fcbReceiveNo_BySupplier()
        With fcbPurchaseNo
            If CInt(fcbSupplierWithReceive.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = fcbSupplierWithReceive.SelectedValue
            End If
            .SelectedValue = 0
        End With
        With fcbReceiveNo
            If CInt(fcbSupplierWithReceive.SelectedValue) = 0 Then
                .ViewBySupplierID = -1
            Else
                .ViewBySupplierID = fcbSupplierWithReceive.SelectedValue
            End If
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Builds every grid search criterion from the controls, loads the grid, and applies the view
    ''' filters afterwards so they act on the fresh rows. Supplier rule: with all suppliers checked
    ''' it sends 0; with field 0 and supplier 0 it sends -1; otherwise it sends the selected
    ''' supplier, which may be 0 when a field is chosen.
    ''' </summary>
    Private Sub batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
        With grdMaterialReceive
            .FindFromReceiveDate = dteDateFrom.Value
            .FindTillReceiveDate = dteDateTill.Value
            .FindByFieldID = CShort(fcbFieldWithSupplier.SelectedValue)
            If chkAllSupplier.Checked Then
                .FindBySupplierID = 0
            Else
                If CShort(fcbFieldWithSupplier.SelectedValue) = 0 And CInt(fcbSupplierWithReceive.SelectedValue) = 0 Then
                    .FindBySupplierID = -1
                Else
                    .FindBySupplierID = fcbSupplierWithReceive.SelectedValue
                End If
            End If
            .FindByMaterialID = fcbMaterialNameNo.SelectedValue
            If chkPurchaseClear.Checked Then
                .FindByPurchaseClear = EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
            Else
                .FindByPurchaseClear = EagleControlLibrary.MaterialReceiveGrid.eBoolean.No
            End If
            ' One action at a time, or all of them.
            .FindByToDebit = fcnActionFilter(radToDebit)
            .FindByToReturn = fcnActionFilter(radToReturn)
            .FindByToReplace = fcnActionFilter(radToReplace)
            .FindByToDispose = fcnActionFilter(radToDispose)
            .LoadMaterialReceive()
            ' After loading, the current row moves to the last row when any row is visible.
            ' TransferToVariable then fills the grid's variables from that row.
            If .VisibleRowCount > 0 Then .CurrentRowIndex = .RowCount - 1
            .TransferToVariable()
            ' The purchase, receive, category and material-text view filters are reapplied after
            ' every load, so a reload keeps whatever narrowing the combos show.
            .ViewByPurchaseInstID = fcbPurchaseNo.SelectedValue
            .ViewByReceiveInstID = fcbReceiveNo.SelectedValue
            .ViewByCategoryID = CShort(fcbCategoryWithMaterial.SelectedValue)
            .ViewByMaterialNameNo = fcbMaterialNameNo.Text
        End With
    End Sub

    ''' <summary>
    ''' A checked button gives Yes and an unchecked one gives None. With radToReturn checked,
    ''' FindByToReturn is Yes and the other three are None. With radAllAction checked, none of the
    ''' four buttons here is checked, so all four criteria are None.
    ''' </summary>
    Private Function fcnActionFilter(ByVal radAction As RadioButton) As EagleControlLibrary.MaterialReceiveGrid.eBoolean
        If radAction.Checked Then Return EagleControlLibrary.MaterialReceiveGrid.eBoolean.Yes
        Return EagleControlLibrary.MaterialReceiveGrid.eBoolean.None
    End Function

    ''' <summary>
    ''' bReset is raised first, so each handler fired by the assignments below skips its own grid
    ''' reload. The period is set before the dates, and the supplier list reload comes before the
    ''' single grid reload at the end. The flag is cleared only after that reload.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        bReset = True
        chkPurchaseClear.Checked = False
        chkAllSupplier.Checked = False
        radAllAction.Checked = True
        fcbFieldWithSupplier.SelectedValue = 0
        fcbSupplierWithReceive.SelectedValue = 0
        fcbCategoryWithMaterial.SelectedValue = 0
        fcbMaterialNameNo.SelectedValue = 0
        ' Besides setting the value to 0, the material box is reset through its own ResetBox.
        fcbMaterialNameNo.ResetBox()
        fcbPurchaseNo.ViewBySupplierID = -1
        fcbReceiveNo.ViewBySupplierID = -1
        With pcbPeriod
            .LoadPeriod()
            .Text = mdiBusinessSuite.DATA_PERIOD
        End With
        dteDateFrom.Value = clsNebula.取時期之開始日(mdiBusinessSuite.DATA_PERIOD)
        dteDateTill.Value = clsNebula.取時期之結束日(mdiBusinessSuite.DATA_PERIOD)
        batReloadView_fcbSupplierWithReceiveByClearField()
        batReload_grdMaterialReceiveByPeriodSupplierMaterialID()
        sbrToText_MaterialReceiveGrid()
        bReset = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the current row into the grid's variables and shows the translated "Supplier: "
    ''' caption followed by that row's supplier name and branch. Every reload and selection change
    ''' calls it, so the label follows the current row.
    ''' </summary>
    Private Sub sbrToText_MaterialReceiveGrid()
        With grdMaterialReceive
            .TransferToVariable()
            pnlSupplierNameBranch.Text = clsEagle.譯縮寫("Supplier: ") & .psCompanyNameBranch
        End With
    End Sub
End Class
