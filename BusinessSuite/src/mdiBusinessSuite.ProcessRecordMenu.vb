Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Pattern used by every handler. A new form is built only to read its Name. If that Name is
    ''' not yet listed, the form is recorded, attached to this frame, given the frame's icon and
    ''' shown. Otherwise its Text goes to sbrFormAlreadyOpen and the new instance is never shown.
    ''' </summary>
    Private Sub mitDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDocument.Click

        ' New runs the form's constructor, including any designer setup that constructor calls,
        ' but not its Load event, because WinForms raises Load only on the first Show. An instance
        ' that ends in the Else branch is therefore built and torn down without ever loading.
        Dim ofrm As New frmDocument

        ' Inside this With block a leading dot means ofrm, while Me still means this frame. That
        ' is how the Icon line below copies from the frame to the child and not from the child to
        ' itself.
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                ' The Name is recorded before Show. While the entry stays in the list, any later
                ' click for a form with the same Name takes the Else branch. The key is the Name,
                ' not the form type, so two forms with equal Names would share one slot.
                FORM_OPEN_ARRAYLIST.Add(.Name)
                ' MdiParent is set before Show so the window first appears inside this frame
                ' rather than as a separate top-level window.
                .MdiParent = Me
                ' Child windows take the frame's icon, whatever icon their own designer set.
                .Icon = Me.Icon
                ' Show is modeless and returns at once, so the handler finishes while the child
                ' stays open. The local ofrm going out of scope does not close the window, because
                ' WinForms keeps shown forms and MDI children referenced.
                .Show()
            Else
                ' The caption reported comes from the fresh, unshown instance. It is the caption
                ' the form starts with, not whatever the open window may show now.
                sbrFormAlreadyOpen(.Text)
                ' Dispose releases the spare instance immediately rather than leaving it for the
                ' garbage collector. It was never shown, so disposing it touches no visible
                ' window, and the already open window is left as it is.
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same pattern as the Document handler. On a first click the supplier form's Name is absent
    ''' from the list, so it is added and the window is shown. On a second click, while the Name is
    ''' still listed, only the caption is reported and the spare instance is disposed.
    ''' </summary>
    Private Sub mitSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplier.Click

        Dim ofrm As New frmSupplier

        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                ' Setting MdiParent requires this frame to be an MDI container. WinForms throws
                ' ArgumentException when the assigned parent's IsMdiContainer is False, so this
                ' line depends on how the frame itself is configured.
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Customer master data opens without a numbering check. Only the invoice, sale and
    ''' delivery-order handlers further down gate their windows on a numbering key.
    ''' </summary>
    Private Sub mitCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomer.Click

        Dim ofrm As New frmCustomer

        With ofrm
            ' Trace for two clicks: the first finds frmCustomer's Name missing, adds it and shows
            ' the window. The second builds another frmCustomer, finds the same Name and takes the
            ' Else branch, so one customer window is visible at most while the entry stays listed.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' The material window follows the plain pattern. The Name of a freshly built frmMaterial is
    ''' the only thing compared, so the result depends on what the form's own setup assigns to Name,
    ''' not on the menu item clicked.
    ''' </summary>
    Private Sub mitMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterial.Click

        Dim ofrm As New frmMaterial

        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Product master data opens without a numbering check. Only product offers and sales check
    ''' numbering.
    ''' </summary>
    Private Sub mitProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProduct.Click

        Dim ofrm As New frmProduct
        With ofrm
            ' The product window is guarded by its Name in the same shared list that also guards
            ' frmProductOffer and frmProductSale. Each of these holds its own slot only if their
            ' Names differ.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Bank master data opens ungated. Nothing here depends on ORGANIZATION_ID, so the same window
    ''' opens whatever organization is current.
    ''' </summary>
    Private Sub mitBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitBank.Click

        Dim ofrm As New frmBank
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Account master data uses the plain pattern. The handler keeps no reference to the window it
    ''' shows, and the only lasting trace of the open is the Name added to the list.
    ''' </summary>
    Private Sub mitAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitAccount.Click

        Dim ofrm As New frmAccount
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Material quotes open without a numbering check, although the purchase order that follows in
    ''' the purchasing flow is gated on "Purchase No".
    ''' </summary>
    Private Sub mitMaterialQuote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialQuote.Click

        Dim ofrm As New frmMaterialQuote
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitProductOffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductOffer.Click

        ' Numbered documents are gated. This window opens only when 查自動號碼已設 returns True for
        ' "Offer No" in the current organization. The open-once check sits inside the gate, so
        ' with numbering unset the user gets the setup message, even if the window is already
        ' open.
        If clsEagle.查自動號碼已設("Offer No", ORGANIZATION_ID) Then
            ' The form is constructed only after the numbering check passes. When the check fails,
            ' no frmProductOffer is created, so nothing needs disposing on that path.
            Dim ofrm As New frmProductOffer
            With ofrm
                ' Two clicks with numbering set: the first finds the Name absent, adds it and
                ' shows the offer window. The second finds the Name present and reports the
                ' caption. With numbering unset, neither click reaches this test.
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The two English lines, joined by vbNewLine, go to 譯整段句子 as one string, and its
            ' result is what MsgBox shows. The key named in this text matches the key checked
            ' above.
            MsgBox(clsEagle.譯整段句子("1st Offer No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' Product content opens without a gate, unlike the offer window above it. Its open-once slot
    ''' is keyed by frmProductContent's Name alone.
    ''' </summary>
    Private Sub mitProductContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductContent.Click

        Dim ofrm As New frmProductContent
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitPurchaseOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPurchaseOrder.Click

        ' Same gate, for "Purchase No". The other purchasing windows (quotes, receiving, bills,
        ' buying) open without any numbering check.
        If clsEagle.查自動號碼已設("Purchase No", ORGANIZATION_ID) Then
            ' As in the offer handler, construction waits until the "Purchase No" check has
            ' returned True. The check is called again on every click, so a key set during the
            ' session is picked up on the next click without reopening the frame.
            Dim ofrm As New frmPurchaseOrder
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' MsgBox is modal: the handler waits until the user closes the message, and no
            ' purchase order form is built on this path.
            MsgBox(clsEagle.譯整段句子("1st Purchase No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' Receiving opens without a numbering check. Receiving discrepancies need "Discrepancy No".
    ''' </summary>
    Private Sub mitMaterialReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialReceive.Click

        ' The receiving window is built directly, with no key check before New. Its only guard is
        ' the Name test below.
        Dim ofrm As New frmMaterialReceive
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Supplier bills open ungated, and bill payment below follows the same plain pattern.
    ''' </summary>
    Private Sub mitSupplierBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplierBill.Click

        Dim ofrm As New frmSupplierBill
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' The material warehouse window follows the plain pattern. Its Name is the key that keeps a
    ''' second copy from opening while the first entry remains listed.
    ''' </summary>
    Private Sub mitMaterialWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialWarehouse.Click

        Dim ofrm As New frmMaterialWarehouse
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Bill payment opens without a numbering check. When the window is already listed, the caption
    ''' passed on comes from the newly built instance.
    ''' </summary>
    Private Sub mitBillPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitBillPayment.Click

        Dim ofrm As New frmBillPayment
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Material buying opens ungated, like the receiving and supplier bill windows.
    ''' </summary>
    Private Sub mitMaterialBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialBuy.Click

        Dim ofrm As New frmMaterialBuy
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitReceivingDiscrepancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitReceivingDiscrepancy.Click

        ' Same gate, for "Discrepancy No".
        If clsEagle.查自動號碼已設("Discrepancy No", ORGANIZATION_ID) Then
            ' Trace: with "Discrepancy No" set, the check returns True and frmReceivingDiscrepancy
            ' is built and tested by Name. With it unset, control goes straight to the message and
            ' no form is built.
            Dim ofrm As New frmReceivingDiscrepancy
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The message is shown in place of any window, so a user without this numbering key
            ' never reaches the discrepancy form, however many times the menu item is clicked.
            MsgBox(clsEagle.譯整段句子("1st Discrepancy No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    Private Sub mitDiscrepancyReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDiscrepancyReturn.Click

        ' Same gate, for "Return No".
        If clsEagle.查自動號碼已設("Return No", ORGANIZATION_ID) Then
            ' The return window is gated on "Return No", which is checked separately from
            ' "Discrepancy No". Either discrepancy window can open while the other's key is unset.
            Dim ofrm As New frmDiscrepancyReturn
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' This message names "Return No", the same key passed to the check at the top of this
            ' handler.
            MsgBox(clsEagle.譯整段句子("1st Return No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' This method lacks the mit prefix, but the Handles clause binds it to
    ''' mitDiscrepancyDispose.Click. Renaming the method keeps the binding; renaming the menu item
    ''' without updating Handles does not.
    ''' </summary>
    Private Sub DiscrepancyDispose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDiscrepancyDispose.Click

        ' Same gate, for "Dispose No".
        If clsEagle.查自動號碼已設("Dispose No", ORGANIZATION_ID) Then
            ' Construction of frmDiscrepancyDispose waits until "Dispose No" has passed the check.
            Dim ofrm As New frmDiscrepancyDispose
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    ' This .Dispose() is the Form.Dispose method on the spare instance. It has no
                    ' link to the "Dispose No" key or to the form type's name.
                    .Dispose()
                End If
            End With
        Else
            MsgBox(clsEagle.譯整段句子("1st Dispose No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    Private Sub mitDiscrepancyDebitNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDiscrepancyDebitNote.Click

        ' Same gate, for "Debit No".
        If clsEagle.查自動號碼已設("Debit No", ORGANIZATION_ID) Then
            ' The debit-note window follows the gated pattern with "Debit No". Only a True result
            ' leads to building the form.
            Dim ofrm As New frmDiscrepancyDebitNote
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The text passed here names "Debit No", matching the key checked at the top of the
            ' handler.
            MsgBox(clsEagle.譯整段句子("1st Debit No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' Unlike the return, dispose and debit-note windows, the replacement window opens without a
    ''' numbering check. The method name also differs from the menu item it handles,
    ''' mitDiscrepancyReplace.
    ''' </summary>
    Private Sub mitDiscrepancyReplacement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDiscrepancyReplace.Click

        ' frmDiscrepancyReplace is built with no key check, so this window can open in an
        ' organization where the return, dispose and debit-note windows are still blocked.
        Dim ofrm As New frmDiscrepancyReplace
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitCustomerOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerOrder.Click

        ' Customer orders open ungated, whereas the delivery order handler that follows requires
        ' "Delivery No".
        Dim ofrm As New frmCustomerOrder
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same gate, for "Delivery No". This handler is bound to mitDeliveryOrder through Handles, not
    ''' through its own name.
    ''' </summary>
    Private Sub mitProductDeliveryOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDeliveryOrder.Click

        If clsEagle.查自動號碼已設("Delivery No", ORGANIZATION_ID) Then
            ' frmDeliveryOrder is created only inside the gate, after 查自動號碼已設 has returned True
            ' for "Delivery No" and ORGANIZATION_ID.
            Dim ofrm As New frmDeliveryOrder
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' On this path the menu click ends with only the message; no delivery order form
            ' exists to report or dispose.
            MsgBox(clsEagle.譯整段句子("1st Delivery No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' Delivery clearance opens without a numbering check, even though delivery orders need one.
    ''' </summary>
    Private Sub mitDeliveryClearance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDeliveryClearance.Click

        ' frmDeliveryClearance uses the plain pattern, and its open-once slot is independent of
        ' the delivery order's slot.
        Dim ofrm As New frmDeliveryClearance
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitProductStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductStore.Click

        ' The product store window opens ungated. Like every other window here, a repeat click
        ' while its Name is listed builds a throwaway instance only to read Name and Text.
        Dim ofrm As New frmProductStore
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Customer invoices require "Invoice No" numbering. Invoice collection below does not.
    ''' </summary>
    Private Sub mitCustomerInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerInvoice.Click

        ' Same gate, for "Invoice No".
        If clsEagle.查自動號碼已設("Invoice No", ORGANIZATION_ID) Then
            ' frmCustomerInvoice is built only after the "Invoice No" check succeeds.
            Dim ofrm As New frmCustomerInvoice
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The message names "Invoice No", the key the check above tests.
            MsgBox(clsEagle.譯整段句子("1st Invoice No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    Private Sub mitInvoiceCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitInvoiceCollection.Click

        ' Invoice collection opens without a numbering check, even though the invoice window above
        ' is gated.
        Dim ofrm As New frmInvoiceCollection
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitProductSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductSale.Click

        ' Same gate, for "Sale No".
        If clsEagle.查自動號碼已設("Sale No", ORGANIZATION_ID) Then
            ' The sale window is built only when "Sale No" is set for ORGANIZATION_ID.
            Dim ofrm As New frmProductSale
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The text is built by joining two English lines with vbNewLine, and MsgBox shows
            ' whatever 譯整段句子 returns for it.
            MsgBox(clsEagle.譯整段句子("1st Sale No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    Private Sub mitStockTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitStockTransfer.Click

        ' Stock transfer opens ungated. Between the Contains test and the Add, nothing gives way
        ' to the message loop, and clicks are handled on the UI thread, so two clicks cannot
        ' interleave inside this block.
        Dim ofrm As New frmStockTransfer
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Remittance opens without a numbering check. Vouchers below need two.
    ''' </summary>
    Private Sub mitRemittance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitRemittance.Click

        ' Remittance uses the plain pattern with no key check, unlike the voucher window that
        ' follows.
        Dim ofrm As New frmRemittance
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitVoucher.Click

        ' VB's And evaluates both sides, so both checks always run. The window opens only when
        ' both "Payment Voucher No" and "Receipt No" return True.
        If clsEagle.查自動號碼已設("Payment Voucher No", ORGANIZATION_ID) And _
            clsEagle.查自動號碼已設("Receipt No", ORGANIZATION_ID) Then
            ' Worked case: "Payment Voucher No" set and "Receipt No" unset gives True And False,
            ' which is False, so control goes to the combined message. Only True And True builds
            ' frmVoucher.
            Dim ofrm As New frmVoucher
            With ofrm
                If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                    FORM_OPEN_ARRAYLIST.Add(.Name)
                    .MdiParent = Me
                    .Icon = Me.Icon
                    .Show()
                Else
                    sbrFormAlreadyOpen(.Text)
                    .Dispose()
                End If
            End With
        Else
            ' The same combined message appears whichever of the two keys is unset, including when
            ' only one is missing.
            MsgBox(clsEagle.譯整段句子("1st Receipt No and Payment Voucher No not yet specified." & vbNewLine & _
                                       "Specify at Initialize and try again."))
        End If

    End Sub

    ''' <summary>
    ''' None of the query windows from here on checks numbering. They differ only in the form type
    ''' built.
    ''' </summary>
    Private Sub mitCompanyQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCompanyQuery.Click

        ' Every query handler from here on constructs first, tests the Name, then either registers
        ' and shows the window or reports and disposes it, so neither branch leaves the new
        ' instance undisposed and unshown.
        Dim ofrm As New frmCompanyQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitPersonQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPersonQuery.Click

        ' frmPersonQuery's Name is its own slot in the shared list. The person and company query
        ' windows can be open together as long as their Names differ.
        Dim ofrm As New frmPersonQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitBankQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitBankQuery.Click

        ' The bank query and the bank master window from mitBank_Click are different form types.
        ' Whether both can be open at once depends only on whether their Names differ.
        Dim ofrm As New frmBankQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitAccountQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitAccountQuery.Click

        ' The account query opens without reference to ORGANIZATION_ID or any numbering key, so it
        ' is available before any numbering is set.
        Dim ofrm As New frmAccountQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitEmployeeQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitEmployeeQuery.Click

        ' The employee query follows the same construct, test, then show-or-dispose order as the
        ' other query windows.
        Dim ofrm As New frmEmployeeQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitMaterialQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialQuery.Click

        ' The material query has its own open-once slot, separate from the material master
        ' window's, as long as their Names differ.
        Dim ofrm As New frmMaterialQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitProductQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductQuery.Click

        ' sbrFormAlreadyOpen receives the product query's starting caption, as set during
        ' construction, because Load has not run on this instance.
        Dim ofrm As New frmProductQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitSupplierQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplierQuery.Click

        ' The supplier query opens whatever the state of the purchasing numbering keys, since no
        ' check comes before New.
        Dim ofrm As New frmSupplierQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitCustomerQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerQuery.Click

        ' The customer query is keyed by frmCustomerQuery's Name, so it does not block the
        ' customer master window opened by mitCustomer_Click unless their Names match.
        Dim ofrm As New frmCustomerQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitMaterialCostQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialCostQuery.Click

        ' The material cost query follows the plain pattern. A repeat click shows no second window
        ' and only reports the caption of the spare instance.
        Dim ofrm As New frmMaterialCostQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

    Private Sub mitPurchaseOrderQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPurchaseOrderQuery.Click

        ' The purchase order query opens even when "Purchase No" numbering is unset, unlike
        ' mitPurchaseOrder_Click, which gates frmPurchaseOrder on that key.
        Dim ofrm As New frmPurchaseOrderQuery
        With ofrm
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With

    End Sub

End Class
