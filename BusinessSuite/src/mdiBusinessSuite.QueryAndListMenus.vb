Imports System
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Security
Imports System.Resources
Imports System.Collections
Imports Microsoft.VisualBasic
Imports System.Web.HttpUtility
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Web.HttpServerUtility
Imports NebulaClassLibrary.Cls_System
Imports EagleControlLibrary.ctlImageList


Partial Public Class mdiBusinessSuite
    Inherits System.Windows.Forms.Form

#Region "Global Variables Segments:(16) A, B, C, D, E, F, G, H, I, J, K, L, M, N, O, P"

#Region "  B  "

#End Region

#Region "  M  "

    ''' <summary>
    ''' Every menu handler in this class follows this pattern. Each click builds a new form only so
    ''' it can read Name and Text, and when the name is already listed that instance is never shown.
    ''' </summary>
    Private Sub mitMaterialReceiveQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialReceiveQuery.Click
        ' Creating the instance runs the form's constructor on every click, including clicks that
        ' end in the duplicate branch. Any cost or side effect of that constructor is paid even
        ' when the form is only inspected and then thrown away.
        Dim new_child_form As New frmMaterialReceiveQuery
        ' Inside the With block, each member that starts with a dot refers to new_child_form, so
        ' .Name, .Text, .Show and .Dispose all act on the instance made on the line above.
        With new_child_form
            ' The lookup uses the Name string rather than the form object. Each click builds a
            ' different instance, but all instances of one class share a Name, which is what makes
            ' the single-instance rule hold across clicks.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                ' The name is recorded before Show. If anything from here on throws, the name is
                ' already listed, and the screen counts as open even though nothing is on screen.
                FORM_OPEN_ARRAYLIST.Add(.Name)
                ' MdiParent must be set before Show so the form opens inside this window as a
                ' child, not as a separate top-level window.
                .MdiParent = Me
                ' Children take the main window's icon, so every child window shows the same icon
                ' as its parent.
                .Icon = Me.Icon
                ' Show returns at once. The child stays open after this handler ends, and losing
                ' the local variable does not close it.
                .Show()
            Else
                ' Text is the caption the user sees, while Name is only the internal key. The
                ' message therefore names the screen the way the user knows it.
                Me.sbrFormAlreadyOpen(.Text)
                ' The duplicate instance was never shown, so disposing it here releases its
                ' controls and any handles it created at once. The screen already open is a
                ' different object and is not touched by this call.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' This handler uses the same rule as the one above. The key is frmMaterialWarehouseQuery's
    ''' Name, which has to differ from every other screen's Name or the two would block each other.
    ''' </summary>
    Private Sub mitMaterialWarehouseQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialWarehouseQuery.Click
        ' Worked case: on the first click the Name is absent, so it is added and the form is
        ' shown. On a second click, while the first is still listed, the Name is present, so the
        ' message appears and the second instance is disposed. This handler never adds a second
        ' entry for the screen.
        Dim new_child_form As New frmMaterialWarehouseQuery
        With new_child_form
            ' Event handlers run one at a time on the form's UI thread, so a second click on this
            ' menu item cannot slip in between this test and the Add below.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                ' The icon is set before Show, so the child's title bar carries it from the first
                ' paint instead of changing after the window appears.
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Only the throwaway instance is released. Its caption was passed to the message
                ' call before this line, because Text should not be read after Dispose.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  S  "

    ''' <summary>
    ''' Supplier bills follow the open-once rule. The key is whatever Name frmSupplierBillQuery
    ''' gives itself during construction, not the menu item that was clicked, so two menu items that
    ''' open the same class share one entry.
    ''' </summary>
    Private Sub mitSupplierBillQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplierBillQuery.Click
        Dim new_child_form As New frmSupplierBillQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                ' Add runs only in the branch that found the name missing, so no handler in this
                ' file lists a name twice. No handler here removes one either.
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The unused instance is discarded here; the message call above received only its
                ' caption string, not the form itself.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  M  "

    ''' <summary>
    ''' The list is shared by name and does not record who added an entry. If frmMaterialBuyQuery's
    ''' Name is already listed for any reason, this click shows the message even though nothing was
    ''' opened from this menu.
    ''' </summary>
    Private Sub mitMaterialBuyQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialBuyQuery.Click
        Dim new_child_form As New frmMaterialBuyQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                ' Show does not wait for the child to close. Control comes straight back, the
                ' handler ends, and the child stays in the main window's MdiChildren collection.
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub
    
#End Region

#Region "  R  "

    ''' <summary>
    ''' The method name does not match the menu item it serves. The Handles clause binds it to
    ''' mitReceivingDiscrepancyQuery, not the name, so any rename of the method or the menu item
    ''' must keep that clause in step.
    ''' </summary>
    Private Sub mitReceiveDiscrepancyQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitReceivingDiscrepancyQuery.Click
        ' If the form's constructor throws, the exception leaves the handler before Contains is
        ' reached, so nothing is added and a later click can try again.
        Dim new_child_form As New frmReceivingDiscrepancyQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposing the new instance does not close or activate the receiving discrepancy
                ' screen that is already open; this branch makes no call on that form.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Product prices use the same steps in the same order. If the Add came before the Contains
    ''' test, every click would find the name already present and the screen could never open.
    ''' </summary>
    Private Sub mitProductPriceQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductPriceQuery.Click
        Dim new_child_form As New frmProductPriceQuery
        With new_child_form
            ' The key is the Name read straight after construction, so any Name the form sets in
            ' its own constructor is the one that goes into the list.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' Customer orders open as an MDI child. Setting MdiParent to Me needs the main window to be an
    ''' MDI container; Windows Forms throws if the parent form is not one.
    ''' </summary>
    Private Sub mitCustomerOrderQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerOrderQuery.Click
        Dim new_child_form As New frmCustomerOrderQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                ' The child belongs to the main window from here on, and closing the MDI parent
                ' also closes its open children.
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub


#End Region

#Region "  D  "

    ''' <summary>
    ''' Both branches end with the local variable out of scope. Only in the shown branch does a live
    ''' form remain, reachable through the main window as its MDI parent.
    ''' </summary>
    Private Sub mitDeliveryOrderQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDeliveryOrderQuery.Click
        Dim new_child_form As New frmDeliveryOrderQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The duplicate delivery order query instance goes here, while the open one keeps
                ' its own state, filters and results.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' The Else branch passes .Text from the fresh instance, so the message uses the caption the
    ''' form has just after construction. A caption that the open instance changed later is not the
    ''' one the user is told.
    ''' </summary>
    Private Sub mitProductStoreQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductStoreQuery.Click
        Dim new_child_form As New frmProductStoreQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the spare product store instance; nothing else holds a reference to it.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' Customer invoices use their own key, so this screen can be open at the same time as any
    ''' other screen whose class sets a different Name, such as the customer order query.
    ''' </summary>
    Private Sub mitCustomerInvoiceQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerInvoiceQuery.Click
        Dim new_child_form As New frmCustomerInvoiceQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                ' The list entry and the visible window are separate things. This line only shows
                ' the window; the entry was already added above.
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Product sales: the handler ignores sender and e, so it behaves the same whether it is
    ''' reached from the menu or from any other Click raised on mitProductSaleQuery.
    ''' </summary>
    Private Sub mitProductSaleQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductSaleQuery.Click
        Dim new_child_form As New frmProductSaleQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unshown product sale query instance.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Exchange rates open as an ordinary MDI child. Only the converter below breaks the pattern.
    ''' </summary>
    Private Sub mitExchangeRateQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExchangeRateQuery.Click
        ' Exchange rates use Show, which returns at once, unlike the converter below, which uses
        ' ShowDialog and blocks.
        Dim new_child_form As New frmExchangeRateQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare instance released. The open exchange rate screen is left as it is.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' The converter is the one screen opened modally and outside the MDI frame.
    ''' </summary>
    Private Sub mitCurrencyConverter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCurrencyConverter.Click
        ' A converter instance is built on each click, just like the child screens; when the name
        ' is already listed, it is disposed without ever being seen.
        Dim new_child_form As New frmCurrencyConverter
        With new_child_form
            ' The same name check applies to the dialog, so an entry left in the list blocks the
            ' converter just as it blocks a child screen.
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                ' While the dialog is open the menu cannot be reached, so the duplicate branch can
                ' only run on a later click, and only if the name is still listed at that point.
                FORM_OPEN_ARRAYLIST.Add(.Name)
                ' MdiParent is left unset because an MDI child is not a top-level form, and
                ' Windows Forms throws when ShowDialog is called on a form that is not top-level.
                .Icon = Me.Icon
                ' ShowDialog blocks this handler until the converter closes, and the main window
                ' cannot be used in the meantime. When it returns, the name is still in the list,
                ' because this handler never takes it out.
                .ShowDialog()
                ' A form shown with ShowDialog is hidden, not disposed, when it closes, so this
                ' explicit call is what releases it. Forms opened with Show are disposed by
                ' Windows Forms when they close.
                .Dispose()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases a converter instance that was refused before it was ever shown.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Product content query: any future entry using this pattern needs a form class whose Name no
    ''' other screen uses, or the two menu items would block each other.
    ''' </summary>
    Private Sub mitProductContentQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductContentQuery.Click
        Dim new_child_form As New frmProductContentQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The refused product content instance is disposed here; only its caption string
                ' outlives this line.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  R  "

    ''' <summary>
    ''' Worked case: with the remittance query listed, clicking the instalment query still opens it,
    ''' as long as the two classes carry different Names, because each handler tests only its own
    ''' key.
    ''' </summary>
    Private Sub mitRemittanceQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitRemittanceQuery.Click
        Dim new_child_form As New frmRemittanceQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare remittance instance released after the message.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  I  "

    ''' <summary>
    ''' Instalments: MdiParent must be assigned before Show, and this handler keeps that order.
    ''' </summary>
    Private Sub mitInstalmentQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitInstalmentQuery.Click
        Dim new_child_form As New frmInstalmentQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The instalment screen that is already open keeps focus as it was; this branch
                ' neither activates it nor brings it to the front.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  V  "

    ''' <summary>
    ''' Vouchers use the same rule. Because the key is a string, a new form class copied from
    ''' frmVoucherQuery that keeps the same Name would be treated as the same screen.
    ''' </summary>
    Private Sub mitVoucherQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitVoucherQuery.Click
        Dim new_child_form As New frmVoucherQuery
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unused voucher query instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region
#Region "  C  "

    ''' <summary>
    ''' Printing screens follow the same rule, so only one cheque printer can be open at a time.
    ''' </summary>
    Private Sub mitChequePrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitChequePrinter.Click
        ' Constructing the cheque printer runs before the check, so any setup done in its
        ' constructor happens even when the click is refused.
        Dim new_child_form As New frmChequePrinter
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The refused cheque printer instance is discarded; the open one is left running.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Bank-in uses a separate key from the cheque printer, so both screens can be open at once
    ''' while each stays limited to one instance.
    ''' </summary>
    Private Sub mitChequeBankIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitChequeBankIn.Click
        Dim new_child_form As New frmChequeBankIn
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                ' Shows the bank-in screen inside the main window, with the parent's icon already
                ' applied.
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The duplicate bank-in instance is released.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  E  "

    ''' <summary>
    ''' The envelope printer follows the same order of steps: check, Add, MdiParent, Icon, then
    ''' Show.
    ''' </summary>
    Private Sub mitEnvelopePrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitEnvelopePrinter.Click
        Dim new_child_form As New frmEnvelopePrinter
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare envelope printer instance disposed after its caption was sent to the
                ' message.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P O  "

    ''' <summary>
    ''' This method is named after a report, but the Handles clause binds it to mitProductOfferSheet
    ''' and it opens frmProductOfferSheet. Keep the clause in step if either one is renamed.
    ''' </summary>
    Private Sub mitProductOfferReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductOfferSheet.Click
        ' The offer sheet's entry is separate from any query or list screen for the same data, so
        ' a sheet and its matching query can be open together.
        Dim new_child_form As New frmProductOfferSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unused offer sheet instance.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Customer order sheets are keyed apart from the customer order query and list, which are
    ''' handled elsewhere in this file with their own classes.
    ''' </summary>
    Private Sub mitCustomerOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerOrderSheet.Click
        Dim new_child_form As New frmCustomerOrderSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The second customer order sheet instance is disposed without being shown.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Purchase order sheets: a refused click still pays for a full form construction before the
    ''' name is checked.
    ''' </summary>
    Private Sub mitPurchaseOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPurchaseOrderSheet.Click
        Dim new_child_form As New frmPurchaseOrderSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the refused purchase order sheet.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  R D  "

    ''' <summary>
    ''' The method name says Receive, but the handler is bound to mitReceivingDiscrepancySheet
    ''' through Handles, not through its name.
    ''' </summary>
    Private Sub mitReceiveDiscrepancySheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitReceivingDiscrepancySheet.Click
        ' Opens frmReceivingDiscrepancySheet, a different class from frmReceivingDiscrepancyQuery,
        ' so the two have separate list entries.
        Dim new_child_form As New frmReceivingDiscrepancySheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the duplicate discrepancy sheet instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  D  "

    ''' <summary>
    ''' Delivery order sheet: its entry stays listed once added, and this handler has no path that
    ''' removes it.
    ''' </summary>
    Private Sub mitDeliveryOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDeliveryOrderSheet.Click
        Dim new_child_form As New frmDeliveryOrderSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The unshown delivery order sheet instance is released here.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C I  "

    ''' <summary>
    ''' Customer invoice sheet: the form is shown as an MDI child, so it cannot be moved outside the
    ''' main window's client area.
    ''' </summary>
    Private Sub mitCustomerInvoiceSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerInvoiceSheet.Click
        Dim new_child_form As New frmCustomerInvoiceSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the refused invoice sheet instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P S  "

    ''' <summary>
    ''' Product sale sheet: the same steps, with the class's Name as the key and its Text as the
    ''' caption in the message.
    ''' </summary>
    Private Sub mitProductSaleSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductSaleSheet.Click
        Dim new_child_form As New frmProductSaleSheet
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the spare product sale sheet.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  O  "

    ''' <summary>
    ''' Contact and master-data lists use the same rule. The key is frmOrganizationList's Name, so
    ''' that screen can only be reopened once its name has left the list.
    ''' </summary>
    Private Sub mitOrganizationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitOrganizationList.Click
        ' Because the name is checked before Add, a refused click leaves the list unchanged, with
        ' one entry for this screen.
        Dim new_child_form As New frmOrganizationList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The second organization list instance is released unseen.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  E  "

    ''' <summary>
    ''' Employee list: the check runs on the UI thread, so a rapid double click on the menu runs the
    ''' two handlers one after the other and the second finds the name just added.
    ''' </summary>
    Private Sub mitEmployeeList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitEmployeeList.Click
        Dim new_child_form As New frmEmployeeList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the refused employee list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' Company list: if its constructor throws, no name is added, so the screen is not blocked by a
    ''' failed first attempt.
    ''' </summary>
    Private Sub mitCompanyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCompanyList.Click
        Dim new_child_form As New frmCompanyList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare company list instance released.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Person list: the user sees the Text caption in the message, while the list stores the Name
    ''' key, and the two need not match.
    ''' </summary>
    Private Sub mitPersonList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPersonList.Click
        Dim new_child_form As New frmPersonList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unused person list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  B  "

    ''' <summary>
    ''' Bank list: the child gets the parent's icon before Show, like every other screen opened from
    ''' these menus.
    ''' </summary>
    Private Sub mitBankList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitBankList.Click
        Dim new_child_form As New frmBankList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The duplicate bank list instance is disposed here.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  A  "

    ''' <summary>
    ''' The account list follows the same rule. A second click while the screen is listed only shows
    ''' the message, with the caption taken from the unused new instance.
    ''' </summary>
    Private Sub mitAccountList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitAccountList.Click
        ' Account list: the new instance only ever supplies its Name and, on refusal, its Text.
        Dim new_child_form As New frmAccountList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the throwaway account list instance after its caption has been read.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  S  "

    ''' <summary>
    ''' Supplier list is keyed separately from the supplier bill list and supplier bill query, so
    ''' all three can be open together.
    ''' </summary>
    Private Sub mitSupplierList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplierList.Click
        Dim new_child_form As New frmSupplierList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the refused supplier list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' Customer list: a fresh instance is built on each click even when the list already holds its
    ''' name.
    ''' </summary>
    Private Sub mitCustomerList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerList.Click
        Dim new_child_form As New frmCustomerList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare customer list instance disposed.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  M  "

    ''' <summary>
    ''' Material list: Show returns at once and the list stays open after this handler ends.
    ''' </summary>
    Private Sub mitMaterialList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialList.Click
        Dim new_child_form As New frmMaterialList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unused material list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Product list: the check, the Add and the Show all run inside one handler call, so no other
    ''' menu click can run in between.
    ''' </summary>
    Private Sub mitProductList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductList.Click
        Dim new_child_form As New frmProductList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the second product list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  M  "

    ''' <summary>
    ''' Material cost list: the order of steps is the same as in every other handler in this file
    ''' except the converter.
    ''' </summary>
    Private Sub mitMaterialCostList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialCostList.Click
        Dim new_child_form As New frmMaterialCostList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Refused material cost list instance released.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Purchase order list: a separate entry from the purchase order sheet, so opening one never
    ''' blocks the other.
    ''' </summary>
    Private Sub mitPurchaseOrderList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitPurchaseOrderList.Click
        Dim new_child_form As New frmPurchaseOrderList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the unused purchase order list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  M  "

    ''' <summary>
    ''' Material receive list: its key differs from the material receive query's only if the two
    ''' classes set different Names.
    ''' </summary>
    Private Sub mitMaterialReceiveList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialReceiveList.Click
        Dim new_child_form As New frmMaterialReceiveList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the spare material receive list instance.
                .Dispose()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Material stock list: one entry per class name, added only when that name is missing.
    ''' </summary>
    Private Sub mitMaterialStockList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialStockList.Click
        Dim new_child_form As New frmMaterialStockList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' The duplicate stock list instance is disposed, and the open one is untouched.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  S  "

    ''' <summary>
    ''' Supplier bill list: the refused path shows the caption and then releases the instance, in
    ''' that order.
    ''' </summary>
    Private Sub mitSupplierBillList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitSupplierBillList.Click
        Dim new_child_form As New frmSupplierBillList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the supplier bill list instance made only for the check.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  M  "

    ''' <summary>
    ''' Material buy list: same rule, keyed by frmMaterialBuyList's Name.
    ''' </summary>
    Private Sub mitMaterialBuyList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitMaterialBuyList.Click
        Dim new_child_form As New frmMaterialBuyList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the refused material buy list.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' Product price list: the child is parented to the main window before it is shown, so it never
    ''' appears as a separate top-level window.
    ''' </summary>
    Private Sub mitProductPriceList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductPriceList.Click
        Dim new_child_form As New frmProductPriceList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Spare product price list instance released.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  C  "

    ''' <summary>
    ''' Customer order list: the message branch passes a caption, not the form, so the open customer
    ''' order list is not looked up or changed.
    ''' </summary>
    Private Sub mitCustomerOrderList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitCustomerOrderList.Click
        Dim new_child_form As New frmCustomerOrderList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the duplicate customer order list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  D  "

    ''' <summary>
    ''' Delivery order list: its entry is separate from the delivery order query and sheet entries.
    ''' </summary>
    Private Sub mitDeliveryOrderList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDeliveryOrderList.Click
        Dim new_child_form As New frmDeliveryOrderList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Disposes the refused delivery order list.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#Region "  P  "

    ''' <summary>
    ''' This is the last handler of the same pattern. Any new menu entry that needs the
    ''' single-instance rule must repeat the check, the Add before Show, the MdiParent before Show
    ''' and the message on a duplicate, in that order.
    ''' </summary>
    Private Sub mitProductStockList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitProductStockList.Click
        ' Product stock list: a fresh instance is built on each click and kept only if its Name is
        ' not yet listed.
        Dim new_child_form As New frmProductStockList
        With new_child_form
            If FORM_OPEN_ARRAYLIST.Contains(.Name) = False Then
                FORM_OPEN_ARRAYLIST.Add(.Name)
                .MdiParent = Me
                .Icon = Me.Icon
                .Show()
            Else
                Me.sbrFormAlreadyOpen(.Text)
                ' Releases the unused product stock list instance.
                .Dispose()
            End If
        End With
    End Sub

#End Region

#End Region

End Class
