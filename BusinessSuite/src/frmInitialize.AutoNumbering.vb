' Loads, locks and checks the auto-numbering settings on the initialization form for thirteen
' numbering kinds, from employee numbers to dispose numbers. sbrConvertInitialize calls
' clsEagle.讀自動號碼 once per kind and keeps the returned first number, prefix length and digit length
' in the sFirst*, iPrefix* and iDigit* fields. It then splits that first number into a prefix box
' and a digits box, or fills in default values when nothing was read. sbrCheckStartUse passes
' those same fields back to the clsEagle 取下 methods, so it has to run after sbrConvertInitialize;
' it locks a kind's boxes once the returned number no longer equals the stored first number, and
' handles item codes through 查項目已開始 instead. sbrDataGuard uses fxDataError to enable btnOK only
' while the required fields are filled and the digits boxes in use hold numbers.
Option Strict Off
Option Explicit On

Partial Public Class frmInitialize
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The code reads psFirstNo, piPrefixLength, piDigitLength and pbDataRead as the results of the
    ''' latest 讀自動號碼 call, so each kind copies them out before the next call; this must be assigned
    ''' before any routine here runs.
    ''' </summary>
    Private clsEagle As EagleClass

    ''' <summary>
    ''' Each field holds the whole first number as read, including the two characters between prefix
    ''' and digits that no box shows; sbrCheckStartUse compares the 取下 results against these
    ''' strings.
    ''' </summary>
    Private sFirstEmployeeNo As String
    Private sFirstItemCode As String
    Private sFirstOfferNo As String
    Private sFirstPurchaseNo As String
    Private sFirstDeliveryNo As String
    Private sFirstInvoiceNo As String
    Private sFirstSaleNo As String
    Private sFirstReceiptNo As String
    Private sFirstPaymentVoucherNo As String
    Private sFirstDiscrepancyNo As String
    Private sFirstDebitNo As String
    Private sFirstReturnNo As String
    Private sFirstDisposeNo As String

    ''' <summary>
    ''' These are the prefix and digit lengths from the same reads. They go back unchanged to the
    ''' matching 取下 method, so they must come from sbrConvertInitialize rather than from the boxes.
    ''' </summary>
    Private iPrefixEmployeeNoLen As Short
    Private iPrefixItemCodeLen As Short
    Private iPrefixOfferNoLen As Short
    Private iPrefixPurchaseNoLen As Short
    Private iPrefixDeliveryNoLen As Short
    Private iPrefixInvoiceNoLen As Short
    Private iPrefixSaleNoLen As Short
    Private iPrefixReceiptNoLen As Short
    Private iPrefixPaymentVoucherNoLen As Short
    Private iPrefixDiscrepancyNoLen As Short
    Private iPrefixDebitNoLen As Short
    Private iPrefixReturnNoLen As Short
    Private iDigitEmployeeNoLen As Short
    Private iDigitItemCodeLen As Short
    Private iDigitOfferNoLen As Short
    Private iDigitPurchaseNoLen As Short
    Private iDigitDeliveryNoLen As Short
    Private iDigitInvoiceNoLen As Short
    Private iDigitSaleNoLen As Short
    Private iDigitReceiptNoLen As Short
    Private iPrefixDisposeNoLen As Short
    Private iDigitDisposeNoLen As Short
    Private iDigitPaymentVoucherNoLen As Short
    Private iDigitDiscrepancyNoLen As Short
    Private iDigitDebitNoLen As Short
    Private iDigitReturnNoLen As Short
    ''' <summary>
    ''' When this is False, sbrDataGuard skips the OK-button check and leaves btnOK.Enabled as it
    ''' was.
    ''' </summary>
    Private bNotInitialize As Boolean

    ''' <summary>
    ''' The fields are filled from clsEagle even when pbDataRead is False, so sbrCheckStartUse
    ''' always gets whatever the last read left there; only the boxes fall back to defaults.
    ''' </summary>
    Private Sub sbrConvertInitialize()
        With clsEagle
            clsEagle.讀自動號碼("Employee No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstEmployeeNo = .psFirstNo
            iPrefixEmployeeNoLen = .piPrefixLength
            iDigitEmployeeNoLen = .piDigitLength
            ' The split needs psFirstNo to be at least piPrefixLength + 2 + piDigitLength
            ' characters long, or Substring throws ArgumentOutOfRangeException.
            If (.pbDataRead = True) Then
                txtPrefixEmployeeNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                ' The digits start two characters after the prefix. With prefix length 1 and digit
                ' length 4, the prefix is character 0 and the digits are characters 3 to 6;
                ' characters 1 and 2 are skipped.
                numDigitEmployeeNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                ' Employee numbers default to four digits, while every other kind except item code
                ' defaults to six.
                txtPrefixEmployeeNo.Text = "E"
                numDigitEmployeeNo.Text = "0001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Item Code", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstItemCode = .psFirstNo
            iPrefixItemCodeLen = .piPrefixLength
            iDigitItemCodeLen = .piDigitLength
            ' Item-code numbering counts as switched on only when a record was read and its digit
            ' length is above zero. A stored digit length of 0 leaves the check box cleared, with
            ' the defaults below.
            If (.pbDataRead = True And iDigitItemCodeLen > 0) Then
                chkAutoItemCode.Checked = True
                txtPrefixItemCode.Text = .psFirstNo.Substring(0, .piPrefixLength)
                ' Unlike the other kinds, item-code digits follow the prefix directly with no
                ' two-character gap. With prefix length 2 and digit length 4, the digits are
                ' characters 2 to 5.
                numDigitItemCode.Text = .psFirstNo.Substring(.piPrefixLength, .piDigitLength)
            Else
                chkAutoItemCode.Checked = False
                ' Item codes default to no prefix at all, which differs from the one-letter
                ' defaults of every other kind.
                txtPrefixItemCode.Text = ""
                numDigitItemCode.Text = "0001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Offer No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstOfferNo = .psFirstNo
            iPrefixOfferNoLen = .piPrefixLength
            iDigitOfferNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixOfferNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitOfferNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixOfferNo.Text = "F"
                numDigitOfferNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Purchase No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstPurchaseNo = .psFirstNo
            iPrefixPurchaseNoLen = .piPrefixLength
            iDigitPurchaseNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixPurchaseNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitPurchaseNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixPurchaseNo.Text = "P"
                numDigitPurchaseNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Delivery No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstDeliveryNo = .psFirstNo
            iPrefixDeliveryNoLen = .piPrefixLength
            iDigitDeliveryNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixDeliveryNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitDeliveryNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixDeliveryNo.Text = "D"
                numDigitDeliveryNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Invoice No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstInvoiceNo = .psFirstNo
            iPrefixInvoiceNoLen = .piPrefixLength
            iDigitInvoiceNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixInvoiceNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitInvoiceNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixInvoiceNo.Text = "I"
                numDigitInvoiceNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Sale No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstSaleNo = .psFirstNo
            iPrefixSaleNoLen = .piPrefixLength
            iDigitSaleNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixSaleNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitSaleNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixSaleNo.Text = "S"
                numDigitSaleNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Receipt No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstReceiptNo = .psFirstNo
            iPrefixReceiptNoLen = .piPrefixLength
            iDigitReceiptNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixReceiptNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitReceiptNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixReceiptNo.Text = "R"
                numDigitReceiptNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Payment Voucher No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstPaymentVoucherNo = .psFirstNo
            iPrefixPaymentVoucherNoLen = .piPrefixLength
            iDigitPaymentVoucherNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixPaymentVoucherNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitPaymentVoucherNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixPaymentVoucherNo.Text = "V"
                numDigitPaymentVoucherNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Discrepancy No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstDiscrepancyNo = .psFirstNo
            iPrefixDiscrepancyNoLen = .piPrefixLength
            iDigitDiscrepancyNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixDiscrepancyNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitDiscrepancyNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixDiscrepancyNo.Text = "Y"
                numDigitDiscrepancyNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Debit No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstDebitNo = .psFirstNo
            iPrefixDebitNoLen = .piPrefixLength
            iDigitDebitNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixDebitNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitDebitNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixDebitNo.Text = "B"
                numDigitDebitNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Return No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstReturnNo = .psFirstNo
            iPrefixReturnNoLen = .piPrefixLength
            iDigitReturnNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixReturnNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitReturnNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixReturnNo.Text = "T"
                numDigitReturnNo.Text = "000001"
            End If
        End With

        With clsEagle
            clsEagle.讀自動號碼("Dispose No", mdiBusinessSuite.ORGANIZATION_ID)
            sFirstDisposeNo = .psFirstNo
            iPrefixDisposeNoLen = .piPrefixLength
            iDigitDisposeNoLen = .piDigitLength
            If (.pbDataRead = True) Then
                txtPrefixDisposeNo.Text = .psFirstNo.Substring(0, .piPrefixLength)
                numDigitDisposeNo.Text = .psFirstNo.Substring(.piPrefixLength + 2, .piDigitLength)
            Else
                txtPrefixDisposeNo.Text = "L"
                numDigitDisposeNo.Text = "000001"
            End If
        End With
    End Sub

    ''' <summary>
    ''' A kind stays editable only while its 取下 method still returns the stored first number. Any
    ''' other result makes both its prefix and digits boxes read-only, so the stored format of that
    ''' kind can no longer be changed here.
    ''' </summary>
    Private Sub sbrCheckStartUse()


        ' The same four arguments pattern repeats for each kind below. If sFirstEmployeeNo were
        ' the value returned, the boxes stay writable; any different string locks them.
        If (clsEagle.取下員工號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixEmployeeNoLen, iDigitEmployeeNoLen, sFirstEmployeeNo) = sFirstEmployeeNo) Then
            txtPrefixEmployeeNo.ReadOnly = False
            numDigitEmployeeNo.ReadOnly = False
        Else
            txtPrefixEmployeeNo.ReadOnly = True
            numDigitEmployeeNo.ReadOnly = True
        End If

        ' Item codes are not checked through a 取下 method; 查項目已開始 alone decides. When it is True,
        ' the check box is disabled as well, so numbering cannot be switched on or off.
        If (clsEagle.查項目已開始 = True) Then
            chkAutoItemCode.Enabled = False
            txtPrefixItemCode.ReadOnly = True
            numDigitItemCode.ReadOnly = True
        Else
            ' Enabling the check box does not unlock the item-code boxes; sbrDataGuard sets their
            ' ReadOnly from the check box state.
            chkAutoItemCode.Enabled = True
        End If

        If (clsEagle.取下出價號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixOfferNoLen, iDigitOfferNoLen, sFirstOfferNo) = sFirstOfferNo) Then
            txtPrefixOfferNo.ReadOnly = False
            numDigitOfferNo.ReadOnly = False
        Else
            txtPrefixOfferNo.ReadOnly = True
            numDigitOfferNo.ReadOnly = True
        End If

        If (clsEagle.取下採購號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixPurchaseNoLen, iDigitPurchaseNoLen, sFirstPurchaseNo) = sFirstPurchaseNo) Then
            txtPrefixPurchaseNo.ReadOnly = False
            numDigitPurchaseNo.ReadOnly = False
        Else
            txtPrefixPurchaseNo.ReadOnly = True
            numDigitPurchaseNo.ReadOnly = True
        End If

        If (clsEagle.取下交貨號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixDeliveryNoLen, iDigitDeliveryNoLen, sFirstDeliveryNo) = sFirstDeliveryNo) Then
            txtPrefixDeliveryNo.ReadOnly = False
            numDigitDeliveryNo.ReadOnly = False
        Else
            txtPrefixDeliveryNo.ReadOnly = True
            numDigitDeliveryNo.ReadOnly = True
        End If

        If (clsEagle.取下發票號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixInvoiceNoLen, iDigitInvoiceNoLen, sFirstInvoiceNo) = sFirstInvoiceNo) Then
            txtPrefixInvoiceNo.ReadOnly = False
            numDigitInvoiceNo.ReadOnly = False
        Else
            txtPrefixInvoiceNo.ReadOnly = True
            numDigitInvoiceNo.ReadOnly = True
        End If

        If (clsEagle.取下銷售號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixSaleNoLen, iDigitSaleNoLen, sFirstSaleNo) = sFirstSaleNo) Then
            txtPrefixSaleNo.ReadOnly = False
            numDigitSaleNo.ReadOnly = False
        Else
            txtPrefixSaleNo.ReadOnly = True
            numDigitSaleNo.ReadOnly = True
        End If

        If (clsEagle.取下收據號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixReceiptNoLen, iDigitReceiptNoLen, sFirstReceiptNo) = sFirstReceiptNo) Then
            txtPrefixReceiptNo.ReadOnly = False
            numDigitReceiptNo.ReadOnly = False
        Else
            txtPrefixReceiptNo.ReadOnly = True
            numDigitReceiptNo.ReadOnly = True
        End If

        If (clsEagle.取下付憑號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixPaymentVoucherNoLen, iDigitPaymentVoucherNoLen, sFirstPaymentVoucherNo) = sFirstPaymentVoucherNo) Then
            txtPrefixPaymentVoucherNo.ReadOnly = False
            numDigitPaymentVoucherNo.ReadOnly = False
        Else
            txtPrefixPaymentVoucherNo.ReadOnly = True
            numDigitPaymentVoucherNo.ReadOnly = True
        End If

        If (clsEagle.取下差異號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixDiscrepancyNoLen, iDigitDiscrepancyNoLen, sFirstDiscrepancyNo) = sFirstDiscrepancyNo) Then
            txtPrefixDiscrepancyNo.ReadOnly = False
            numDigitDiscrepancyNo.ReadOnly = False
        Else
            txtPrefixDiscrepancyNo.ReadOnly = True
            numDigitDiscrepancyNo.ReadOnly = True
        End If

        If (clsEagle.取下索款號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixDebitNoLen, iDigitDebitNoLen, sFirstDebitNo) = sFirstDebitNo) Then
            txtPrefixDebitNo.ReadOnly = False
            numDigitDebitNo.ReadOnly = False
        Else
            txtPrefixDebitNo.ReadOnly = True
            numDigitDebitNo.ReadOnly = True
        End If

        If (clsEagle.取下退還號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixReturnNoLen, iDigitReturnNoLen, sFirstReturnNo) = sFirstReturnNo) Then
            txtPrefixReturnNo.ReadOnly = False
            numDigitReturnNo.ReadOnly = False
        Else
            txtPrefixReturnNo.ReadOnly = True
            numDigitReturnNo.ReadOnly = True
        End If

        If (clsEagle.取下破棄號碼(mdiBusinessSuite.ORGANIZATION_ID, iPrefixDisposeNoLen, iDigitDisposeNoLen, sFirstDisposeNo) = sFirstDisposeNo) Then
            txtPrefixDisposeNo.ReadOnly = False
            numDigitDisposeNo.ReadOnly = False
        Else
            txtPrefixDisposeNo.ReadOnly = True
            numDigitDisposeNo.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any input blocks saving. The text fields count as empty when they contain
    ''' only spaces. The numeric boxes are judged by their own IsError and NotNumber flags.
    ''' </summary>
    Private Function fxDataError() As Boolean
        If (Trim(txtUnitSign.Text) = "" _
         Or Trim(txtSymbol.Text) = "" _
         Or Trim(txtCurrencyName.Text) = "" _
         Or Trim(txtPaymentMode.Text) = "" _
         Or Trim(txtShipMethod.Text) = "" _
         Or nudPaymentCharge.IsError _
         Or nudPaymentTerm.IsError _
         Or nudShipCharge.IsError _
         Or numDigitEmployeeNo.NotNumber _
         Or numDigitItemCode.NotNumber And chkAutoItemCode.Checked _
         Or numDigitOfferNo.NotNumber _
         Or numDigitPurchaseNo.NotNumber _
         Or numDigitDeliveryNo.NotNumber _
         Or numDigitInvoiceNo.NotNumber _
         Or numDigitSaleNo.NotNumber _
         Or numDigitReceiptNo.NotNumber _
         Or numDigitPaymentVoucherNo.NotNumber _
         Or numDigitDiscrepancyNo.NotNumber _
         Or numDigitDebitNo.NotNumber _
         Or numDigitReturnNo.NotNumber _
         Or numDigitDisposeNo.NotNumber) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Can be called repeatedly; each call recomputes the button state and the item-code lock from
    ''' the current controls and from a fresh 查項目已開始 call.
    ''' </summary>
    Private Sub sbrDataGuard()
        ' 該資料是否有合乎規定
        If bNotInitialize = True Then
            ' btnOK follows fxDataError directly, so any single error from the list there disables
            ' it.
            If fxDataError() = True Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If

        ' 是否可以動項目編號
        If (chkAutoItemCode.Checked = True And clsEagle.查項目已開始 = False) Then
            ' Item-code boxes open only while the check box is ticked and 查項目已開始 is False. This
            ' can undo the lock from sbrCheckStartUse only in that case, since a started state
            ' keeps them read-only.
            txtPrefixItemCode.ReadOnly = False
            numDigitItemCode.ReadOnly = False
        Else
            ' The boxes lock here even when the check box is merely cleared. As a result, their
            ' contents are kept but are no longer checked by fxDataError.
            txtPrefixItemCode.ReadOnly = True
            numDigitItemCode.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses. btnOK.Enabled is the
    ''' only output of the data check in sbrDataGuard.
    ''' </summary>
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' The numDigit controls are NumberBox instances. They get their text as strings such as
    ''' "000001" in sbrConvertInitialize, and their NotNumber flag feeds fxDataError.
    ''' </summary>
    Friend WithEvents numDigitOfferNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixOfferNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitPurchaseNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixPurchaseNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefixDeliveryNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitDeliveryNo As RalleTro.NumberBox
    Friend WithEvents numDigitInvoiceNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents numDigitSaleNo As RalleTro.NumberBox
    Friend WithEvents txtPrefixSaleNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefixEmployeeNo As System.Windows.Forms.TextBox

End Class
