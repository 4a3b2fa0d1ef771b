' Sets which action buttons of the remittance form, and its exchange-rate field, can be used,
' based on the form's flags and current field values. sbrDataGuard does all the enabling: it calls
' fxDataError for the add and correct buttons and fxChequeError for the cheque button. The add,
' edit, correct and delete rules run only under the guard flags, but the cheque, company-edit and
' exchange-rate rules run on every call.
Imports System.Data.SqlClient
Imports NebulaClassLibrary.clsNebulaLibrary

Partial Public Class frmRemittance
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Common "

    ''' <summary>
    ''' Returns True, which blocks the cheque, unless all of these hold: the entry is unsaved,
    ''' exactly one of debit or credit is nonzero, and a from account and description are set. A
    ''' payee is also needed: in cheque-book mode, a to account with a description and a valid
    ''' nonzero credit, or else a company or person. For example, debit 0 and credit 50 passes the
    ''' first test, but debit 50 and credit 50 fails it.
    ''' </summary>
    Private Function fxChequeError() As Boolean

        If Me.iFromTransactID = 0 And _
            Me.numFromDebit.NotError And Me.numFromCredit.NotError And _
            ((Me.numFromDebit.IsZero And Me.numFromCredit.NotZero) Or _
            (Me.numFromDebit.NotZero And Me.numFromCredit.IsZero)) Then
            If CType(Me.fcbFromAccountNo.SelectedValue, Integer) > 0 And Me.dcbFromTransactionDescription.NotBlank _
                Then
                If Me.bChequeBook Then
                    If CType(Me.fcbToAccountNo.SelectedValue, Integer) > 0 Then
                        If Me.dcbToTransactionDescription.NotBlank And Me.numCreditTo.NotZero And Me.numCreditTo.NotError Then
                            Return False
                        Else
                            Return True
                        End If
                    ElseIf CType(Me.fcbCompany.SelectedValue, Integer) > 0 Or CType(Me.fcbPersonAccount.SelectedValue, Integer) > 0 Then
                        Return False
                    Else
                        Return True
                    End If
                ElseIf CType(Me.fcbCompany.SelectedValue, Integer) > 0 Or CType(Me.fcbPersonAccount.SelectedValue, Integer) > 0 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    Private Sub sbrDataGuard()

        ' The button rules are skipped during text transfer, during reset or before
        ' initialization, so the buttons keep their current state.
        If Not Me.bToTextSub And Not Me.bReset And Me.bNotInitialize Then

            ' A non-global user viewing all organizations gets all four edit buttons disabled.
            If Not Me.bGlobalUser And Me.chkAllOrganization.Checked Then

                Me.btnEditAccount.Enabled = False
                Me.btnAdd.Enabled = False
                Me.btnCorrect.Enabled = False
                Me.btnDelete.Enabled = False

            Else

                ' A saved transaction can only be corrected or deleted. Correction is blocked
                ' after a voucher print, for another user's transaction, or for a remittance whose
                ' cheque went out with no to account.
                If Me.iFromTransactID > 0 Then

                    Me.btnEditAccount.Enabled = False
                    Me.btnAdd.Enabled = False
                    If Not Me.fxDataError Then
                        If Me.bVoucherPrint Or Me.bTransactByOther Or (Me.iRemitID > 0 And Me.bChequeOut And CType(Me.fcbToAccountNo.SelectedValue, Short) = 0) Then
                            Me.btnCorrect.Enabled = False
                        Else
                            Me.btnCorrect.Enabled = True
                        End If
                    Else
                        Me.btnCorrect.Enabled = False
                    End If
                    If Not Me.bTransactUsed And Not Me.bTransactByOther Then
                        Me.btnDelete.Enabled = True
                    Else
                        Me.btnDelete.Enabled = False
                    End If

                Else

                    ' A new entry can be added but not corrected or deleted.
                    Me.btnEditAccount.Enabled = True
                    If Not Me.fxDataError Then
                        Me.btnAdd.Enabled = True
                    Else
                        Me.btnAdd.Enabled = False
                    End If
                    Me.btnCorrect.Enabled = False
                    Me.btnDelete.Enabled = False

                End If

            End If

        End If

        If Me.fxChequeError Then
            Me.btnCheque.Enabled = False
        Else
            Me.btnCheque.Enabled = True
        End If

        If Me.sGroup = "radOrganizationNameBranch" Then
            Me.btnEditCompany.Enabled = False
        Else
            Me.btnEditCompany.Enabled = True
        End If

        ' The rate is editable only when the two currencies differ and a destination account is
        ' chosen.
        If CType(Me.fcbFromSymbol.SelectedValue, Short) <> CType(Me.fcbToSymbol.SelectedValue, Short) And _
        CType(Me.fcbToAccountNo.SelectedValue, Integer) > 0 Then
            Me.numExchangeRate.Enabled = True
        Else
            Me.numExchangeRate.Enabled = False
        End If

    End Sub

#End Region


End Class
