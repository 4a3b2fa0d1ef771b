' Keeps the material quote form's controls enabled or disabled to match the state of the quote
' being edited. The single routine sbrDataGuard reads several things: the selected quote number,
' the standard-cost check box, form-level flags such as bOldQuote, bQuoteExpired, bQuoteUsed,
' bOldCost, bCostUsed, bDisconMaterial and bMaterialInQuote, and the visible row counts of the
' material and material-cost grids. It also calls fxInstructionDataError and fxItemDataError so
' that new, add and update actions open only on valid input. It changes nothing but Enabled
' properties, so it can be called again after any change of data or selection.
Option Explicit On 

Imports RalleTro
Imports System.Math
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class frmMaterialQuote
    Inherits System.Windows.Forms.Form

#Region " Private Variables Declaration "

#End Region

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Does nothing while bToTextSub, bReadInstruction or bReset is set, or until bNotInitialize is
    ''' true. Control states are therefore recalculated only outside loading, reading and resetting.
    ''' Otherwise the work splits on whether a saved quote is selected.
    ''' </summary>
    Private Sub sbrDataGuard()
        If Not bToTextSub And Not bReadInstruction And Not bReset And bNotInitialize Then
            ' A selected value of zero or less means no saved quote, so this is new quote entry.
            ' CInt of an empty selection (Nothing) gives 0, so no selection also lands here.
            If CInt(fcbQuoteNo.SelectedValue) <= 0 Then
                nudQuoteTax.Enabled = True
                nudQuoteGST.Enabled = True
                ' Next and Update stay off in this branch because there is no saved quote to move
                ' past or update.
                btnNext.Enabled = False
                btnUpdate.Enabled = False
                chkStandardCost.Enabled = True
                ' Unchecked, the form is in the header stage: supplier and terms are editable and
                ' cost entry is locked. Checked, the header is frozen and the cost group, Import
                ' and line buttons open.
                If Not chkStandardCost.Checked Then
                    fcbFieldWithSupplier.Enabled = True
                    fcbSupplier.Enabled = True
                    btnEditCompany.Enabled = True
                    fcbQuoteNo.Enabled = True
                    dteQuoteDate.Enabled = True
                    fcbPaymentMode.Enabled = True
                    fcbShipMethod.Enabled = True
                    nudQuoteValid.Enabled = True
                    ' New needs a supplier chosen (value above 0), header data that passes
                    ' fxInstructionDataError, and at least one material row. VB's And does not
                    ' short-circuit, so fxInstructionDataError runs on every pass through here.
                    If CInt(fcbSupplier.SelectedValue) > 0 And Not fxInstructionDataError() And grdMaterial.RowCount > 0 Then
                        btnNew.Enabled = True
                    Else
                        btnNew.Enabled = False
                    End If
                    btnRemove.Enabled = False
                    gbxUnitCost.Enabled = False
                    dteCostWEFrom.Enabled = True
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                    btnImport.Enabled = False
                Else
                    fcbFieldWithSupplier.Enabled = False
                    fcbSupplier.Enabled = False
                    btnEditCompany.Enabled = False
                    fcbQuoteNo.Enabled = False
                    dteQuoteDate.Enabled = False
                    fcbPaymentMode.Enabled = False
                    fcbShipMethod.Enabled = False
                    nudQuoteValid.Enabled = False
                    btnNew.Enabled = False
                    gbxUnitCost.Enabled = True
                    dteCostWEFrom.Enabled = False
                    btnImport.Enabled = True
                    ' With cost lines present, Remove is allowed. Add versus Correct/Delete then
                    ' follows bMaterialInQuote. For example, if the current material is already
                    ' quoted, Add is off and Correct and Delete are on.
                    If grdMaterialCost.VisibleRowCount > 0 Then
                        btnRemove.Enabled = True
                        If Not bDisconMaterial And Not fxItemDataError() Then
                            If grdMaterial.VisibleRowCount > 0 Then
                                If bMaterialInQuote Then
                                    btnAdd.Enabled = False
                                    btnCorrect.Enabled = True
                                    btnDelete.Enabled = True
                                Else
                                    btnAdd.Enabled = True
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            Else
                                ' With no visible material row, Add stays off, but Correct and
                                ' Delete still follow bMaterialInQuote.
                                btnAdd.Enabled = False
                                If bMaterialInQuote Then
                                    btnCorrect.Enabled = True
                                    btnDelete.Enabled = True
                                Else
                                    btnCorrect.Enabled = False
                                    btnDelete.Enabled = False
                                End If
                            End If
                        Else
                            ' Discontinued material or an item data error blocks Add, Correct and
                            ' Delete together.
                            btnAdd.Enabled = False
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                    Else
                        ' With no cost lines there is nothing to remove, correct or delete. Add
                        ' opens only for valid item data with a visible material row.
                        btnRemove.Enabled = False
                        If Not fxItemDataError() And grdMaterial.VisibleRowCount > 0 Then
                            btnAdd.Enabled = True
                        Else
                            btnAdd.Enabled = False
                        End If
                        btnCorrect.Enabled = False
                        btnDelete.Enabled = False
                    End If
                End If
            Else
                ' For a saved quote, supplier, number, date and the standard-cost choice are
                ' fixed, while the cost group stays open.
                btnEditCompany.Enabled = False
                fcbFieldWithSupplier.Enabled = False
                fcbSupplier.Enabled = False
                fcbQuoteNo.Enabled = False
                dteQuoteDate.Enabled = False
                btnNew.Enabled = False
                chkStandardCost.Enabled = False
                gbxUnitCost.Enabled = True
                dteCostWEFrom.Enabled = True
                ' A saved quote is handled as one of three cases: current (neither old nor
                ' expired), expired, or old.
                If Not bOldQuote Then
                    If Not bQuoteExpired Then
                        ' A current quote with cost lines can go to Next. Once bQuoteUsed is set,
                        ' terms, tax and all line edits are locked.
                        If grdMaterialCost.VisibleRowCount > 0 Then
                            btnNext.Enabled = True
                            If Not bQuoteUsed Then
                                fcbPaymentMode.Enabled = True
                                fcbShipMethod.Enabled = True
                                nudQuoteTax.Enabled = True
                                nudQuoteGST.Enabled = True
                                btnRemove.Enabled = True
                                ' Unlike the new-quote path, an old or already used cost also
                                ' blocks Add and Correct here.
                                If Not bDisconMaterial And Not bOldCost And Not bCostUsed And Not fxItemDataError() Then
                                    If grdMaterial.VisibleRowCount > 0 Then
                                        If bMaterialInQuote Then
                                            btnAdd.Enabled = False
                                            btnCorrect.Enabled = True
                                            btnDelete.Enabled = True
                                        Else
                                            btnAdd.Enabled = True
                                            btnCorrect.Enabled = False
                                            btnDelete.Enabled = False
                                        End If
                                    Else
                                        btnAdd.Enabled = False
                                        If bMaterialInQuote Then
                                            btnCorrect.Enabled = True
                                            btnDelete.Enabled = True
                                        Else
                                            btnCorrect.Enabled = False
                                            btnDelete.Enabled = False
                                        End If
                                    End If
                                Else
                                    btnAdd.Enabled = False
                                    btnCorrect.Enabled = False
                                    ' Delete survives only when the block came from
                                    ' bDisconMaterial alone. For example, with discontinued
                                    ' material, bOldCost False, bCostUsed False and no item error,
                                    ' Add and Correct are off but Delete is on.
                                    If bOldCost Or bCostUsed Or fxItemDataError() Then
                                        btnDelete.Enabled = False
                                    Else
                                        btnDelete.Enabled = True
                                    End If
                                End If
                            Else
                                fcbPaymentMode.Enabled = False
                                fcbShipMethod.Enabled = False
                                nudQuoteTax.Enabled = False
                                nudQuoteGST.Enabled = False
                                btnRemove.Enabled = False
                                btnAdd.Enabled = False
                                btnCorrect.Enabled = False
                                btnDelete.Enabled = False
                            End If
                        Else
                            ' A current quote without cost lines keeps its terms editable. Next is
                            ' off because there are no lines, and Add depends on valid item data
                            ' and a visible material row.
                            fcbPaymentMode.Enabled = True
                            fcbShipMethod.Enabled = True
                            nudQuoteTax.Enabled = True
                            nudQuoteGST.Enabled = True
                            btnNext.Enabled = False
                            btnRemove.Enabled = True
                            If Not fxItemDataError() And grdMaterial.VisibleRowCount > 0 Then
                                btnAdd.Enabled = True
                            Else
                                btnAdd.Enabled = False
                            End If
                            btnCorrect.Enabled = False
                            btnDelete.Enabled = False
                        End If
                        ' Import is set on here for any current quote and set off in the expired
                        ' and old branches.
                        btnImport.Enabled = True
                    Else
                        ' An expired quote has its terms locked but can still be moved past with
                        ' Next. Delete needs at least one cost line whose cost is unused, and
                        ' Remove needs the quote itself unused.
                        fcbPaymentMode.Enabled = False
                        fcbShipMethod.Enabled = False
                        nudQuoteTax.Enabled = False
                        nudQuoteGST.Enabled = False
                        btnNext.Enabled = True
                        If Not bQuoteUsed Then
                            btnRemove.Enabled = True
                        Else
                            btnRemove.Enabled = False
                        End If
                        btnAdd.Enabled = False
                        btnCorrect.Enabled = False
                        If grdMaterialCost.VisibleRowCount > 0 And Not bCostUsed Then
                            btnDelete.Enabled = True
                        Else
                            btnDelete.Enabled = False
                        End If
                        btnImport.Enabled = False
                    End If
                    ' Update for a current or expired quote depends only on the header passing
                    ' fxInstructionDataError. An old quote never gets Update.
                    If Not fxInstructionDataError() Then
                        btnUpdate.Enabled = True
                    Else
                        btnUpdate.Enabled = False
                    End If
                Else
                    ' An old quote is read-only apart from Next and, while bQuoteUsed is false,
                    ' Remove.
                    fcbPaymentMode.Enabled = False
                    fcbShipMethod.Enabled = False
                    nudQuoteTax.Enabled = False
                    nudQuoteGST.Enabled = False
                    btnNext.Enabled = True
                    btnUpdate.Enabled = False
                    If Not bQuoteUsed Then
                        btnRemove.Enabled = True
                    Else
                        btnRemove.Enabled = False
                    End If
                    btnAdd.Enabled = False
                    btnCorrect.Enabled = False
                    btnDelete.Enabled = False
                    btnImport.Enabled = False
                End If
                ' The validity period is editable when there are no cost lines or
                ' clsEagle.piQuoteValid is above 0. For example, 3 cost rows with piQuoteValid 0
                ' leave it disabled.
                If grdMaterialCost.VisibleRowCount = 0 Or clsEagle.piQuoteValid > 0 Then
                    nudQuoteValid.Enabled = True
                Else
                    nudQuoteValid.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
