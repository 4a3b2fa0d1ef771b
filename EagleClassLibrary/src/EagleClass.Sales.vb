''' <summary>
''' Sales: customer offers and their prices, customer orders, product deliveries and their sign-off,
''' customer invoices made from deliveries, and direct product sales.
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Result fields filled by the 讀… members of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    ''' <summary>
    ''' Offer result fields. 讀產品出價 fills them, and 新產品出價 sets piOfferID to what fcnInsert returns
    ''' for the new row. piOfferValid is a validity length in days. A value of 0 or less means the
    ''' offer has no end, as fcnSalOfferExpired and fcnSalOfferValidTill treat it.
    ''' </summary>
    Public piOfferID As Integer, piOfferPerID As Integer, piOfferValid As Short
    Public pyOfferDate As Date
    ''' <summary>
    ''' pcOfferTax and pcOfferGST are rates kept as fractions: the order and invoice totals add them
    ''' to 1 and multiply, so 0.05 stands for 5 %.
    ''' </summary>
    Public pcOfferTax As Decimal, pcOfferGST As Decimal
    Public psOfferAttention As String = "", ptOfferRemark As String = ""
    ''' <summary>
    ''' These mirror the OfferExpired and OldOffer columns as last stored. 讀產品出價 does not recompute
    ''' them. 標過期產品出價 maintains the first and 驗產品出價已舊 the second.
    ''' </summary>
    Public pbOfferExpired As Boolean, pbOldOffer As Boolean

    ''' <summary>
    ''' Customer order header fields. 讀客戶訂單指示 fills them, and 新客戶訂單指示 sets piOrderInstID. The
    ''' delivery and invoice party fields hold the parties that the order names.
    ''' </summary>
    Public piOrderInstID As Integer, piOrderPerID As Integer
    ''' <summary>
    ''' piDeliveryPerID and piInvoicePerID are shared. 讀產品交貨指示 and 讀客戶發票指示 write them too, so after
    ''' several reads they hold the values of whichever read ran last.
    ''' </summary>
    Public piDeliveryCusID As Integer, piDeliveryPerID As Integer, piInvoiceCusID As Integer, piInvoicePerID As Integer
    Public pyOrderDate As Date
    ''' <summary>
    ''' pmOrderInstAmount and pmOrderInstDeposit are stored figures, written only through 更客戶訂單指示總額
    ''' and 更客戶訂單指示訂金. pcOrderDiscount is a fraction that the totals subtract from 1.
    ''' </summary>
    Public pmOrderSurcharge As Decimal, pcOrderDiscount As Decimal, pmOrderInstAmount As Decimal, pmOrderInstDeposit As Decimal
    ''' <summary>
    ''' psDeliveryAttention, psDeliveryTo and ptDeliveryAddress are also overwritten by 讀產品交貨指示. A
    ''' maintainer who reads an order and then a delivery sees the delivery's values here.
    ''' </summary>
    Public psOrderAttention As String = "", psDeliveryAttention As String = "", psDeliveryTo As String = ""
    ''' <summary>
    ''' psInvoiceAttention, psInvoiceTo and ptInvoiceAddress are likewise shared with 讀客戶發票指示, so
    ''' the last read decides their contents.
    ''' </summary>
    Public psInvoiceAttention As String = "", psInvoiceTo As String = ""
    Public ptDeliveryAddress As String = "", ptInvoiceAddress As String = "", ptOrderRemark As String = ""
    ''' <summary>
    ''' pbInvoiceAfterInstClear is stored and read back as given. Nothing in this area acts on it.
    ''' </summary>
    Public pbInvoiceAfterInstClear As Boolean, pbOrderInstPrint As Boolean, pbOrderInstClear As Boolean

    ''' <summary>
    ''' Delivery order header fields, filled by 讀產品交貨指示. 新產品交貨指示 sets piDeliveryInstID from the
    ''' inserted row.
    ''' </summary>
    Public piDeliveryInstID As Integer
    Public pyDeliveryDate As Date
    Public ptDeliveryRemark As String = ""
    ''' <summary>
    ''' pbInstInvoiceDone mirrors the header's InvoiceDone column. 驗產品交貨指示_已發票 sets that column from
    ''' its lines, so it is only as current as the last such check.
    ''' </summary>
    Public pbDeliveryInstPrint As Boolean, pbInstInvoiceDone As Boolean

    ''' <summary>
    ''' Customer invoice header fields, filled by 讀客戶發票指示. 新客戶發票指示 sets piInvoiceInstID.
    ''' </summary>
    Public piInvoiceInstID As Integer
    Public pyInvoiceDate As Date
    ''' <summary>
    ''' pmInvoiceInstAmount is read from the stored column. 算客戶發票指示_稅後小總額 computes a figure but does
    ''' not write it.
    ''' </summary>
    Public pmInvoiceInstAmount As Decimal
    Public ptInvoiceRemark As String = ""
    Public pbInvoiceInstPrint As Boolean

    ''' <summary>
    ''' Direct sale header fields, filled by 讀產品銷售指示. 新產品銷售指示 sets piSaleInstID. The Send fields
    ''' hold the party goods go to, and the Sale fields hold the buyer.
    ''' </summary>
    Public piSaleInstID As Integer, piSalePerID As Integer, piSendCusID As Integer, piSendPerID As Integer
    Public pySaleDate As Date
    ''' <summary>
    ''' Tax, GST and discount are fractions. 算產品銷售指示稅後小計 applies them as (1 - discount) and (1 + tax
    ''' + GST).
    ''' </summary>
    Public pcSaleTax As Decimal, pcSaleGST As Decimal, pcSaleDiscount As Decimal
    ''' <summary>
    ''' pmSaleInstAmount is the stored total that 更產品銷售指示總額_驗已收錢 writes. It is not recomputed on
    ''' read.
    ''' </summary>
    Public pmSaleSurcharge As Decimal, pmSaleInstAmount As Decimal
    Public psSaleAttention As String = "", psSaleTo As String = "", psSendAttention As String = "", psSendTo As String = ""
    Public ptSaleAddress As String = "", ptSendAddress As String = "", ptSaleRemark As String = ""
    ''' <summary>
    ''' pbUseOfferPrice is stored and read back as given. The sale line methods take the price from
    ''' their caller whatever this flag holds.
    ''' </summary>
    Public pbUseOfferPrice As Boolean, pbSaleInstPrint As Boolean

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Private helpers of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    ''' <summary>A DataSet holding one table of the given name (empty when the SELECT fails).</summary>
    Private Function fcnSalDataSet(ByVal sTableName As String, ByVal sTitle As String, ByVal ePopMessage As ePOP, _
                                   ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataSet
        ' The DataSet is built before the Try, so both paths return a set holding exactly one
        ' table named sTableName. Callers can reach the table by name even after a failed query.
        Dim dsSet As New DataSet
        Try
            ' The table from fcnDataTable is renamed rather than copied, so its rows and columns
            ' reach the caller as the query produced them.
            Dim dtTable As DataTable = fcnDataTable(sSQL, aParameter)
            dtTable.TableName = sTableName
            dsSet.Tables.Add(dtTable)
        Catch ex As Exception
            ' The failure is reported under sTitle, the public member's name, using the pop-up
            ' mode the caller chose.
            sbrPOP(ex, ePopMessage, sTitle)
            ' Tables.Add with a name creates an empty table without columns. Callers then find
            ' zero rows instead of a missing table.
            dsSet.Tables.Add(sTableName)
        End Try
        Return dsSet
    End Function

    Private Function fcnSalInteger(ByVal oValue As Object) As Integer
        ' fcnValue gets 0 as its fallback, and the result is turned into an Integer. This serves
        ' COUNT(*) results and looked-up IDs alike.
        Return CInt(fcnValue(oValue, 0))
    End Function

    ''' <summary>Sets the customer (piCustomerID) and, unless iPaymentID is -1, the payment (piPaymentID) of a document read.</summary>
    Private Sub sbrSalReadParty(ByVal iCustomerID As Integer, ByVal iPaymentID As Short)
        ' piCustomerID is a shared field outside this area, so every document read overwrites it
        ' with that document's customer, or 0 when none was found.
        piCustomerID = iCustomerID
        ' -1 means "leave piPaymentID as it is". The delivery read passes it, so the payment from
        ' an earlier read stays in place, while the other reads pass 0 or the row's PaymentID.
        If iPaymentID <> -1 Then piPaymentID = iPaymentID
    End Sub

    ''' <summary>The ID a number names (0 when none), or the highest ID of the organization.</summary>
    Private Function fcnSalID(ByVal sTitle As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As Integer
        ' Errors are reported in BIN mode and yield 0. A caller gets 0 both when no row matches
        ' and when the query fails, and cannot tell the two apart.
        Try
            Return fcnSalInteger(fcnScalar(sSQL, aParameter))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' SQL of an order line's amount: quantity times price with its charge, plus the fee
    ''' (e.g. 10 at 5.00 with 10 % charge and 2.00 fee is 57.00); sQuantity names the quantity counted.
    ''' </summary>
    Private Function fcnSalOrderExtended(ByVal sQuantity As String) As String
        ' The fee is spread in proportion to the quantity counted. With 10 ordered at 5.00, charge
        ' 0.10 and fee 2.00, counting 4 delivered gives 4 × 5 × 1.1 + 2 × 4 / 10 = 22.00 + 0.80 =
        ' 22.80. The CASE keeps an order quantity of 0 from dividing by zero and gives it no fee
        ' share.
        Return "(" & sQuantity & " * CustomerOrder.OrderPrice * (1 + CustomerOrder.OrderCharge) + CASE WHEN CustomerOrder.OrderQuantity = 0 " & _
               "THEN 0 ELSE CustomerOrder.OrderFee * " & sQuantity & " / CustomerOrder.OrderQuantity END)"
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Product offers and their prices (OfferID 0: the standard prices)
    '-----------------------------------------------------------------------------------------------------
#Region "Product offer"

    ''' <summary>Opens an offer; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新產品出價(ByVal iCustomerID As Integer, ByVal iOfferPerID As Integer, ByVal iPaymentID As Short, ByVal iShipID As Short, _
                          ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sOfferNo As String, ByVal yOfferDate As Date, _
                          ByVal iOfferValid As Short, ByVal sOfferAttention As String, ByVal cOfferTax As Decimal, ByVal cOfferGST As Decimal, _
                          ByVal tOfferRemark As String, ByVal ePopMessage As ePOP)
        ' Both flags are reset at entry, so a value left by an earlier call cannot be mistaken for
        ' this call's outcome.
        pbSuccess = True
        pbExist = False
        Try
            ' Offer numbers are unique only within an organization, so the same OfferNo may
            ' already exist under another OrganizationID.
            If fcnExists("SELECT COUNT(*) FROM Offer WHERE OfferNo = @OfferNo AND OrganizationID = @OrganizationID", _
                            "@OfferNo", sOfferNo, "@OrganizationID", iOrganizationID) Then
                pbExist = True
                ' Throwing sends a duplicate through the same catch and sbrPOP as a database
                ' error, with no row inserted. pbExist is what lets the caller tell the two cases
                ' apart.
                Throw New Exception("Offer No '" & sOfferNo & "' already exists.")
            End If
            ' A new offer starts with OfferExpired and OldOffer at 0, and the date is stored
            ' without its time part. piOfferID receives what fcnInsert returns.
            piOfferID = fcnInsert("INSERT INTO Offer (CustomerID, OfferPerID, PaymentID, ShipID, EmployeeID, OrganizationID, OfferNo, OfferDate, " & _
                "OfferValid, OfferAttention, OfferTax, OfferGST, OfferRemark, OfferExpired, OldOffer) VALUES (@CustomerID, @OfferPerID, @PaymentID, " & _
                "@ShipID, @EmployeeID, @OrganizationID, @OfferNo, @OfferDate, @OfferValid, @OfferAttention, @Tax, @GST, @Remark, 0, 0)", _
                "@CustomerID", iCustomerID, "@OfferPerID", iOfferPerID, "@PaymentID", iPaymentID, "@ShipID", iShipID, "@EmployeeID", iEmployeeID, _
                "@OrganizationID", iOrganizationID, "@OfferNo", sOfferNo, "@OfferDate", yOfferDate.Date, "@OfferValid", iOfferValid, _
                "@OfferAttention", sOfferAttention, "@Tax", cOfferTax, "@GST", cOfferGST, "@Remark", tOfferRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新產品出價")
        End Try
    End Sub

    ''' <summary>
    ''' The customer, organization and offer number are fixed once the offer is opened. This update
    ''' leaves OfferExpired as it is, even when date or validity change, until 標過期產品出價 runs again.
    ''' </summary>
    Public Sub 更產品出價(ByVal iOfferID As Integer, ByVal iOfferPerID As Integer, ByVal iPaymentID As Short, ByVal iShipID As Short, _
                          ByVal iEmployeeID As Integer, ByVal yOfferDate As Date, ByVal iOfferValid As Short, ByVal sOfferAttention As String, _
                          ByVal cOfferTax As Decimal, ByVal cOfferGST As Decimal, ByVal tOfferRemark As String, ByVal ePopMessage As ePOP)
        ' sbrExecute handles any error itself, using ePopMessage and the title, so there is no Try
        ' here.
        sbrExecute(ePopMessage, "更產品出價", "UPDATE Offer SET OfferPerID = @OfferPerID, PaymentID = @PaymentID, ShipID = @ShipID, " & _
            "EmployeeID = @EmployeeID, OfferDate = @OfferDate, OfferValid = @OfferValid, OfferAttention = @OfferAttention, OfferTax = @Tax, " & _
            "OfferGST = @GST, OfferRemark = @Remark WHERE OfferID = @OfferID", _
            "@OfferPerID", iOfferPerID, "@PaymentID", iPaymentID, "@ShipID", iShipID, "@EmployeeID", iEmployeeID, "@OfferDate", yOfferDate.Date, _
            "@OfferValid", iOfferValid, "@OfferAttention", sOfferAttention, "@Tax", cOfferTax, "@GST", cOfferGST, "@Remark", tOfferRemark, _
            "@OfferID", iOfferID)
    End Sub

    ''' <summary>Removes an offer with its prices.</summary>
    Public Sub 除產品出價(ByVal iOfferID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Prices are deleted before the offer they belong to. Both deletes run inside one Try,
            ' so a failure in the second leaves the prices already removed. The customer-order
            ' lines that point at these prices are not touched; 查產品出價已使用 lets a caller check for
            ' them first.
            fcnExecute("DELETE FROM UnitPrice WHERE OfferID = @OfferID", "@OfferID", iOfferID)
            fcnExecute("DELETE FROM Offer WHERE OfferID = @OfferID", "@OfferID", iOfferID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除產品出價")
        End Try
    End Sub

    ''' <summary>Reads an offer into the p* fields; with no such offer they are cleared and pbDataRead is False.</summary>
    Public Sub 讀產品出價(ByVal iOfferID As Integer)
        ' Starting from Nothing makes a failed query take the same branch as an offer that does
        ' not exist.
        Dim rwOffer As DataRow = Nothing
        Try
            rwOffer = fcnRow("SELECT * FROM Offer WHERE OfferID = @OfferID", "@OfferID", iOfferID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀產品出價")
        End Try
        ' pbDataRead tells the caller whether the fields now hold an offer or the cleared
        ' defaults.
        pbDataRead = Not rwOffer Is Nothing
        If rwOffer Is Nothing Then
            ' On a miss the date falls back to Today rather than an empty date. The shared
            ' piShipID is cleared along with the offer's own fields.
            piOfferID = 0 : piOfferPerID = 0 : piOfferValid = 0 : piShipID = 0 : pyOfferDate = Today
            pcOfferTax = 0 : pcOfferGST = 0 : psOfferAttention = "" : ptOfferRemark = "" : pbOfferExpired = False : pbOldOffer = False
            ' Passing 0 for both clears piCustomerID and sets piPaymentID to 0, because 0 is not
            ' the -1 marker.
            sbrSalReadParty(0, 0)
        Else
            ' Only the query sits inside the Try. The conversions below run after it, so a failing
            ' conversion reaches the caller instead of sbrPOP.
            piOfferID = CInt(rwOffer("OfferID"))
            piOfferPerID = CInt(rwOffer("OfferPerID"))
            piShipID = CShort(rwOffer("ShipID"))
            piOfferValid = CShort(rwOffer("OfferValid"))
            ' Dates, decimals and text go through the fcnDate, fcnDecimal and fcnText helpers,
            ' while IDs and flags use CInt, CShort and CBool directly.
            pyOfferDate = fcnDate(rwOffer("OfferDate"))
            pcOfferTax = fcnDecimal(rwOffer("OfferTax"))
            pcOfferGST = fcnDecimal(rwOffer("OfferGST"))
            psOfferAttention = fcnText(rwOffer("OfferAttention"))
            ptOfferRemark = fcnText(rwOffer("OfferRemark"))
            pbOfferExpired = CBool(rwOffer("OfferExpired"))
            pbOldOffer = CBool(rwOffer("OldOffer"))
            ' The customer and payment of the offer go to the shared party fields through
            ' sbrSalReadParty.
            sbrSalReadParty(CInt(rwOffer("CustomerID")), CShort(rwOffer("PaymentID")))
        End If
    End Sub

    ''' <summary>
    ''' The lookup is by exact number within the organization. It returns 0 when no offer has that
    ''' number, and also when the query fails.
    ''' </summary>
    Public Function 取產品出價證(ByVal iOrganizationID As Short, ByVal sOfferNo As String) As Integer
        Return fcnSalID("取產品出價證", "SELECT OfferID FROM Offer WHERE OrganizationID = @OrganizationID AND OfferNo = @OfferNo", _
                        "@OrganizationID", iOrganizationID, "@OfferNo", sOfferNo)
    End Function

    ''' <summary>
    ''' This is the highest OfferID in the organization, which is not necessarily the offer with the
    ''' latest date. It returns 0 on failure.
    ''' </summary>
    Public Function 取最後產品出價證(ByVal iOrganizationID As Short) As Integer
        Return fcnSalID("取最後產品出價證", "SELECT MAX(OfferID) FROM Offer WHERE OrganizationID = @OrganizationID", "@OrganizationID", iOrganizationID)
    End Function

    ''' <summary>True when the customer has an offer.</summary>
    Public Function 查客戶已出價(ByVal iCustomerID As Integer) As Boolean
        ' Any offer at all counts, whether expired or old.
        Return fcnCheck("查客戶已出價", "SELECT COUNT(*) FROM Offer WHERE CustomerID = @CustomerID", "@CustomerID", iCustomerID)
    End Function

    ''' <summary>True when a price of the offer is on a customer order.</summary>
    Public Function 查產品出價已使用(ByVal iOfferID As Integer) As Boolean
        ' Offers reach orders only through their prices: an order line refers to a PriceID, and
        ' that price carries the OfferID.
        Return fcnCheck("查產品出價已使用", "SELECT COUNT(*) FROM CustomerOrder INNER JOIN UnitPrice ON CustomerOrder.PriceID = UnitPrice.PriceID " & _
                           "WHERE UnitPrice.OfferID = @OfferID", "@OfferID", iOfferID)
    End Function

    ''' <summary>True when the price is on a customer order.</summary>
    Public Function 查產品價格已使用(ByVal iPriceID As Integer) As Boolean
        ' This counts customer-order lines that reference the price, whatever their state.
        Return fcnCheck("查產品價格已使用", "SELECT COUNT(*) FROM CustomerOrder WHERE PriceID = @PriceID", "@PriceID", iPriceID)
    End Function

    ''' <summary>True when an offer's validity (OfferValid days from its date) has run out.</summary>
    Private Function fcnSalOfferExpired(ByVal yOfferDate As Date, ByVal iOfferValid As Integer) As Boolean
        ' The offer date counts as day one. Dated 1 March with 30 days, the last valid day is 30
        ' March, so the offer is expired from 31 March on. AndAlso makes a validity of 0 or less
        ' never expire, and the time of day is dropped.
        Return iOfferValid > 0 AndAlso yOfferDate.Date.AddDays(iOfferValid - 1) < Today
    End Function

    ''' <summary>The last day of an offer's validity, 12/31/2078 when it has none.</summary>
    Private Function fcnSalOfferValidTill(ByVal iOfferID As Integer) As Date
        ' This query is not wrapped in a Try. An error rises to the caller, 驗客戶產品出價已舊, whose catch
        ' reports it.
        Dim rwOffer As DataRow = fcnRow("SELECT OfferDate, OfferValid FROM Offer WHERE OfferID = @OfferID", "@OfferID", iOfferID)
        ' 12/31/2078 stands for "no end". It is used both when the offer row is missing and when
        ' its validity is 0 or less.
        If rwOffer Is Nothing OrElse CInt(rwOffer("OfferValid")) <= 0 Then Return #12/31/2078#
        ' This uses the same day arithmetic as fcnSalOfferExpired, so a date of 1 March with 30
        ' days gives 30 March.
        Return fcnDate(rwOffer("OfferDate")).Date.AddDays(CInt(rwOffer("OfferValid")) - 1)
    End Function

    ''' <summary>Marks every offer whose validity has run out as expired, and the others as not.</summary>
    Public Sub 標過期產品出價()
        Try
            ' Every offer of every organization is scanned. Expiry is relative to Today, so the
            ' flags are right only as of the last run.
            For Each rwOffer As DataRow In fcnDataTable("SELECT OfferID, OfferDate, OfferValid, OfferExpired FROM Offer").Rows
                ' The flag is recomputed from date and validity, so an offer whose validity was
                ' lengthened is marked not expired again.
                Dim bExpired As Boolean = fcnSalOfferExpired(fcnDate(rwOffer("OfferDate")), CInt(rwOffer("OfferValid")))
                ' Only offers whose flag actually changes are written, which keeps repeated runs
                ' cheap.
                If bExpired <> CBool(rwOffer("OfferExpired")) Then
                    fcnExecute("UPDATE Offer SET OfferExpired = @Expired WHERE OfferID = @OfferID", "@Expired", bExpired, "@OfferID", rwOffer("OfferID"))
                End If
            Next
        Catch ex As Exception
            ' Errors always use BIN mode here. An error ends the loop, and offers already updated
            ' keep their new flag.
            sbrPOP(ex, ePOP.BIN, "標過期產品出價")
        End Try
    End Sub

    ''' <summary>Marks an offer old once it has prices and every one of them is an old price.</summary>
    Public Sub 驗產品出價已舊(ByVal iOfferID As Integer)
        Try
            ' Two counts are taken: all prices of the offer, and those still current (OldPrice 0).
            Dim iPrices As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM UnitPrice WHERE OfferID = @OfferID", "@OfferID", iOfferID))
            Dim iCurrent As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM UnitPrice WHERE OfferID = @OfferID AND OldPrice = 0", _
                                                              "@OfferID", iOfferID))
            ' An offer is old only with at least one price and none current. With 3 prices and 0
            ' current it is old. An offer with no prices stays not old, because iPrices > 0 is
            ' False.
            fcnExecute("UPDATE Offer SET OldOffer = @Old WHERE OfferID = @OfferID", "@Old", iPrices > 0 And iCurrent = 0, "@OfferID", iOfferID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "驗產品出價已舊")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps one current price per product and customer: the one effective last. The others become old prices.
    ''' After an add (bDeleted False) the price it replaces ends the day before the new one takes effect; after a
    ''' delete the price that is current again runs to the end of its offer's validity.
    ''' </summary>
    Public Sub 驗客戶產品出價已舊(ByVal iProductID As Integer, ByVal iCustomerID As Integer, ByVal iOrganizationID As Short, ByVal bDeleted As Boolean)
        Try
            ' This takes the prices of one product for one customer in one organization, across
            ' every offer. Ordering by effective-from date, then PriceID, makes the later-inserted
            ' price win a tie on date.
            Dim dtPrice As DataTable = fcnDataTable("SELECT PriceID, OfferID, PriceWEFrom, PriceWETill FROM UnitPrice WHERE ProductID = @ProductID " & _
                "AND CustomerID = @CustomerID AND OrganizationID = @OrganizationID ORDER BY PriceWEFrom, PriceID", _
                "@ProductID", iProductID, "@CustomerID", iCustomerID, "@OrganizationID", iOrganizationID)
            Dim iLast As Integer = dtPrice.Rows.Count - 1
            ' With no rows left, for instance after the customer's last price for the product was
            ' deleted, there is nothing to rank.
            If iLast < 0 Then Exit Sub
            ' Every row is rewritten, not only the ones that change. With 3 rows, rows 0 and 1
            ' become old and row 2 becomes current, whichever was current before.
            For i As Integer = 0 To iLast
                fcnExecute("UPDATE UnitPrice SET OldPrice = @Old WHERE PriceID = @PriceID", "@Old", i < iLast, "@PriceID", dtPrice.Rows(i)("PriceID"))
            Next
            ' The last row in date order is the one that stays current.
            Dim rwCurrent As DataRow = dtPrice.Rows(iLast)
            ' After an add with an earlier price, the replaced price ends the day before the new
            ' one starts. If it ran from 1 Jan to 31 Dec and the new one starts 1 May, it now ends
            ' 30 April. A replaced price that already ended earlier is left alone.
            If Not bDeleted And iLast > 0 Then
                Dim rwReplaced As DataRow = dtPrice.Rows(iLast - 1)
                Dim yEnd As Date = fcnDate(rwCurrent("PriceWEFrom")).Date.AddDays(-1)
                If fcnDate(rwReplaced("PriceWETill")) > yEnd Then
                    fcnExecute("UPDATE UnitPrice SET PriceWETill = @Till WHERE PriceID = @PriceID", "@Till", yEnd, "@PriceID", rwReplaced("PriceID"))
                End If
            ElseIf bDeleted Then
                fcnExecute("UPDATE UnitPrice SET PriceWETill = @Till WHERE PriceID = @PriceID", _
                           "@Till", fcnSalOfferValidTill(CInt(rwCurrent("OfferID"))), "@PriceID", rwCurrent("PriceID"))
            End If
            ' The old flag of each offer involved is re-evaluated, because a price becoming old or
            ' current can change whether its offer counts as old. OfferID 0 is skipped. An offer
            ' with several of these rows is checked once per row.
            For Each rwPrice As DataRow In dtPrice.Rows
                If CInt(rwPrice("OfferID")) > 0 Then 驗產品出價已舊(CInt(rwPrice("OfferID")))
            Next
        Catch ex As Exception
            ' Errors here always use ALL mode, whatever mode the calling member was given.
            sbrPOP(ex, ePOP.ALL, "驗客戶產品出價已舊")
        End Try
    End Sub

    ''' <summary>Adds a product's price to an offer (OfferID 0: a standard price).</summary>
    Public Sub 增產品價格(ByVal iOfferID As Integer, ByVal iProductID As Integer, ByVal iCustomerID As Integer, ByVal iOrganizationID As Short, _
                          ByVal iCurrencyID As Short, ByVal mPrice As Decimal, ByVal mProductFee As Decimal, ByVal cProductCharge As Decimal, _
                          ByVal dProductMOQ As Decimal, ByVal cProductTolerance As Decimal, ByVal iDeliveryIn As Short, ByVal yPriceWEFrom As Date, _
                          ByVal yPriceWETill As Date, ByVal tPriceNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Adding a price does not re-rank the customer's other prices. 入產品價格 calls 驗客戶產品出價已舊
            ' after each insert, but this entry point leaves that step to its caller.
            sbrSalInsertPrice(iOfferID, iProductID, iCustomerID, iOrganizationID, iCurrencyID, mPrice, mProductFee, cProductCharge, dProductMOQ, _
                              cProductTolerance, iDeliveryIn, yPriceWEFrom, yPriceWETill, tPriceNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增產品價格")
        End Try
    End Sub

    Private Sub sbrSalInsertPrice(ByVal iOfferID As Integer, ByVal iProductID As Integer, ByVal iCustomerID As Integer, ByVal iOrganizationID As Short, _
                                  ByVal iCurrencyID As Short, ByVal mPrice As Decimal, ByVal mProductFee As Decimal, ByVal cProductCharge As Decimal, _
                                  ByVal dProductMOQ As Decimal, ByVal cProductTolerance As Decimal, ByVal iDeliveryIn As Short, ByVal yPriceWEFrom As Date, _
                                  ByVal yPriceWETill As Date, ByVal tPriceNote As String)
        ' A new price always starts current (OldPrice 0), and both effective dates are stored
        ' without their time part.
        fcnInsert("INSERT INTO UnitPrice (OfferID, ProductID, CustomerID, OrganizationID, CurrencyID, Price, ProductFee, ProductCharge, ProductMOQ, " & _
                  "ProductTolerance, DeliveryIn, PriceWEFrom, PriceWETill, PriceNote, OldPrice) VALUES (@OfferID, @ProductID, @CustomerID, " & _
                  "@OrganizationID, @CurrencyID, @Price, @Fee, @Charge, @MOQ, @Tolerance, @DeliveryIn, @WEFrom, @WETill, @Note, 0)", _
                  "@OfferID", iOfferID, "@ProductID", iProductID, "@CustomerID", iCustomerID, "@OrganizationID", iOrganizationID, _
                  "@CurrencyID", iCurrencyID, "@Price", mPrice, "@Fee", mProductFee, "@Charge", cProductCharge, "@MOQ", dProductMOQ, _
                  "@Tolerance", cProductTolerance, "@DeliveryIn", iDeliveryIn, "@WEFrom", yPriceWEFrom.Date, "@WETill", yPriceWETill.Date, _
                  "@Note", tPriceNote)
    End Sub

    ''' <summary>
    ''' This update can move a price to another product, customer or organization, but OfferID and
    ''' CurrencyID stay as they were. Old flags and end dates are not re-ranked here.
    ''' </summary>
    Public Sub 改產品價格(ByVal iPriceID As Integer, ByVal iProductID As Integer, ByVal iCustomerID As Integer, ByVal iOrganizationID As Short, _
                          ByVal mPrice As Decimal, ByVal mProductFee As Decimal, ByVal cProductCharge As Decimal, ByVal dProductMOQ As Decimal, _
                          ByVal cProductTolerance As Decimal, ByVal iDeliveryIn As Short, ByVal yPriceWEFrom As Date, ByVal yPriceWETill As Date, _
                          ByVal tPriceNote As String, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "改產品價格", "UPDATE UnitPrice SET ProductID = @ProductID, CustomerID = @CustomerID, OrganizationID = @OrganizationID, " & _
            "Price = @Price, ProductFee = @Fee, ProductCharge = @Charge, ProductMOQ = @MOQ, ProductTolerance = @Tolerance, DeliveryIn = @DeliveryIn, " & _
            "PriceWEFrom = @WEFrom, PriceWETill = @WETill, PriceNote = @Note WHERE PriceID = @PriceID", _
            "@ProductID", iProductID, "@CustomerID", iCustomerID, "@OrganizationID", iOrganizationID, "@Price", mPrice, "@Fee", mProductFee, _
            "@Charge", cProductCharge, "@MOQ", dProductMOQ, "@Tolerance", cProductTolerance, "@DeliveryIn", iDeliveryIn, _
            "@WEFrom", yPriceWEFrom.Date, "@WETill", yPriceWETill.Date, "@Note", tPriceNote, "@PriceID", iPriceID)
    End Sub

    Public Sub 刪產品價格(ByVal iPriceID As Integer, ByVal iProductID As Integer, ByVal iCustomerID As Integer, ByVal iOrganizationID As Short, _
                          ByVal ePopMessage As ePOP)
        ' The extra conditions mean nothing is deleted unless the PriceID belongs to the given
        ' product, customer and organization. These are the same values 驗客戶產品出價已舊 takes to re-rank
        ' what remains.
        sbrExecute(ePopMessage, "刪產品價格", "DELETE FROM UnitPrice WHERE PriceID = @PriceID AND ProductID = @ProductID AND CustomerID = @CustomerID " & _
                      "AND OrganizationID = @OrganizationID", "@PriceID", iPriceID, "@ProductID", iProductID, "@CustomerID", iCustomerID, _
                      "@OrganizationID", iOrganizationID)
    End Sub

    ''' <summary>Sets the last effective day of a current price (never before its first day).</summary>
    Public Sub 改產品價格失效日(ByVal iPriceID As Integer, ByVal yPriceWEFrom As Date, ByVal yPriceWETill As Date, ByVal ePopMessage As ePOP)
        ' An end date before the start is raised to the start, giving a one-day price. From 10 May
        ' with an end of 5 May, the price ends 10 May.
        If yPriceWETill.Date < yPriceWEFrom.Date Then yPriceWETill = yPriceWEFrom
        ' OldPrice = 0 in the WHERE means an old price is left unchanged, with no error raised.
        sbrExecute(ePopMessage, "改產品價格失效日", "UPDATE UnitPrice SET PriceWETill = @WETill WHERE PriceID = @PriceID AND OldPrice = 0", _
                      "@WETill", yPriceWETill.Date, "@PriceID", iPriceID)
    End Sub

    ''' <summary>The offer's current (not old) prices, as table "dtUnitPrice".</summary>
    Public Function 選產品價格_非舊價格(ByVal iOfferID As Integer, ByVal ePopMessage As ePOP) As DataSet
        ' Only prices not marked old are returned. OfferID 0 selects the standard prices.
        Return fcnSalDataSet("dtUnitPrice", "選產品價格_非舊價格", ePopMessage, "SELECT * FROM UnitPrice WHERE OfferID = @OfferID AND OldPrice = 0", _
                             "@OfferID", iOfferID)
    End Function

    ''' <summary>
    ''' Copies the prices of another offer into this one, converted at the exchange rate, with new effective
    ''' dates; products the offer already holds are skipped.
    ''' </summary>
    Public Sub 入產品價格(ByVal iFromOfferID As Integer, ByVal iToOfferID As Integer, ByVal iCustomerID As Integer, ByVal iCurrencyID As Short, _
                          ByVal iOrganizationID As Short, ByVal yPriceWEFrom As Date, ByVal yPriceWETill As Date, ByVal mExchangeRate As Decimal)
        pbSuccess = True
        Try
            ' Source prices are taken in PriceID order. Price and fee are multiplied by the rate,
            ' so 10.00 at 7.8 becomes 78.00. Charge, MOQ and tolerance are ratios or quantities
            ' and are copied as they are. Customer, organization and currency come from the
            ' parameters, not from the source row.
            For Each rwPrice As DataRow In fcnDataTable("SELECT * FROM UnitPrice WHERE OfferID = @OfferID ORDER BY PriceID", "@OfferID", iFromOfferID).Rows
                Dim iProductID As Integer = CInt(rwPrice("ProductID"))
                ' A product already on the target offer is skipped, so running the import twice
                ' adds nothing the second time.
                If Not fcnExists("SELECT COUNT(*) FROM UnitPrice WHERE OfferID = @OfferID AND ProductID = @ProductID", _
                                    "@OfferID", iToOfferID, "@ProductID", iProductID) Then
                    ' Every inserted price is followed at once by a re-rank, so the customer's
                    ' earlier price for the product becomes old and ends the day before
                    ' yPriceWEFrom.
                    sbrSalInsertPrice(iToOfferID, iProductID, iCustomerID, iOrganizationID, iCurrencyID, fcnDecimal(rwPrice("Price")) * mExchangeRate, _
                                      fcnDecimal(rwPrice("ProductFee")) * mExchangeRate, fcnDecimal(rwPrice("ProductCharge")), _
                                      fcnDecimal(rwPrice("ProductMOQ")), fcnDecimal(rwPrice("ProductTolerance")), CShort(rwPrice("DeliveryIn")), _
                                      yPriceWEFrom, yPriceWETill, fcnText(rwPrice("PriceNote")))
                    驗客戶產品出價已舊(iProductID, iCustomerID, iOrganizationID, False)
                End If
            Next
        Catch ex As Exception
            ' Any error ends the copying. Prices inserted before it stay, and so do their
            ' re-ranks.
            sbrPOP(ex, ePOP.ALL, "入產品價格")
        End Try
    End Sub

    ''' <summary>The prices of a product in a currency in effect on a date (CurrencyID 0: any currency).</summary>
    Private Function fcnSalPricesInEffect(ByVal sAggregate As String, ByVal iProductID As Integer, ByVal iCurrencyID As Short, _
                                          ByVal iOrganizationID As Short, ByVal yAsAt As Date) As Object
        ' sAggregate is pasted into the SQL text; the three callers pass fixed aggregates. A
        ' currency of 0 or less matches every currency. The date range includes both ends, and no
        ' customer filter is applied, so every customer's price counts.
        Return fcnScalar("SELECT " & sAggregate & " FROM UnitPrice WHERE ProductID = @ProductID AND OrganizationID = @OrganizationID AND " & _
                         "(CurrencyID = @CurrencyID OR @CurrencyID <= 0) AND PriceWEFrom <= @AsAt AND PriceWETill >= @AsAt", _
                         "@ProductID", iProductID, "@OrganizationID", iOrganizationID, "@CurrencyID", iCurrencyID, "@AsAt", yAsAt.Date)
    End Function

    ''' <summary>The average of a product's prices in the currency that are in effect on the date, 0 with none.</summary>
    Public Function 算平均價格(ByVal iProductID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal yAsAt As Date) As Decimal
        Try
            ' The average covers the prices of all customers and offers that are in effect on the
            ' date in the organization.
            Return fcnDecimal(fcnSalPricesInEffect("AVG(Price)", iProductID, iCurrencyID, iOrganizationID, yAsAt))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算平均價格")
            Return 0
        End Try
    End Function

    ''' <summary>"lowest - highest" of the product's prices in effect on the date, in the given format; "" with none.</summary>
    Public Function 取價格範圍(ByVal iProductID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, _
                               ByVal sUnitPriceFormat As String, ByVal yAsAt As Date) As String
        Try
            ' Only the lowest price is checked for Nothing. When there is one, the highest is
            ' queried on the same terms.
            Dim oLowest As Object = fcnSalPricesInEffect("MIN(Price)", iProductID, iCurrencyID, iOrganizationID, yAsAt)
            If oLowest Is Nothing Then Return ""
            Dim oHighest As Object = fcnSalPricesInEffect("MAX(Price)", iProductID, iCurrencyID, iOrganizationID, yAsAt)
            ' Both ends use the same VB format string. With "0.00", 4.5 and 6 give "4.50 - 6.00".
            Return Format(CDec(oLowest), sUnitPriceFormat) & " - " & Format(CDec(oHighest), sUnitPriceFormat)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取價格範圍")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The day after which a new price of the product for the customer may take effect: the first day of its
    ''' current price (1/1/1990 with none).
    ''' </summary>
    Public Function 取價格生效日(ByVal iOrganizationID As Short, ByVal iCustomerID As Integer, ByVal iProductID As Integer) As Date
        ' This reads the latest start date among the current prices (OldPrice False). A caller
        ' uses it as the bound a new price must start after.
        Return fcnSalPriceWEFrom("取價格生效日", iOrganizationID, iCustomerID, iProductID, False)
    End Function

    ''' <summary>
    ''' The day after which the current price of the product for the customer may take effect when corrected:
    ''' the first day of the price it replaced (1/1/1990 with none).
    ''' </summary>
    Public Function 取上價格生效日(ByVal iOrganizationID As Short, ByVal iCustomerID As Integer, ByVal iProductID As Integer) As Date
        ' This reads the latest start date among old prices, which is the price the current one
        ' replaced. It bounds how far back a corrected current price may start.
        Return fcnSalPriceWEFrom("取上價格生效日", iOrganizationID, iCustomerID, iProductID, True)
    End Function

    Private Function fcnSalPriceWEFrom(ByVal sTitle As String, ByVal iOrganizationID As Short, ByVal iCustomerID As Integer, _
                                       ByVal iProductID As Integer, ByVal bOldPrice As Boolean) As Date
        Try
            ' This is the latest PriceWEFrom with the given old flag. fcnValue falls back to
            ' 1/1/1990 when the scalar gives no date, and .Date drops the time.
            Return CDate(fcnValue(fcnScalar("SELECT MAX(PriceWEFrom) FROM UnitPrice WHERE OrganizationID = @OrganizationID AND CustomerID = @CustomerID " & _
                                            "AND ProductID = @ProductID AND OldPrice = @Old", "@OrganizationID", iOrganizationID, _
                                            "@CustomerID", iCustomerID, "@ProductID", iProductID, "@Old", bOldPrice), #1/1/1990#)).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
            Return #1/1/1990#
        End Try
    End Function

    ''' <summary>The minimum order quantity of the customer's price of the product in effect on the date, 0 with none.</summary>
    Public Function 取產品最少售賣數(ByVal iCustomerID As Integer, ByVal iProductID As Integer, ByVal yAsAt As Date) As Decimal
        Try
            ' No organization filter applies here. When several prices overlap the date, MAX keeps
            ' the largest MOQ: prices with 50 and 100 give 100.
            Return fcnDecimal(fcnScalar("SELECT MAX(ProductMOQ) FROM UnitPrice WHERE CustomerID = @CustomerID AND ProductID = @ProductID " & _
                                           "AND PriceWEFrom <= @AsAt AND PriceWETill >= @AsAt", "@CustomerID", iCustomerID, _
                                           "@ProductID", iProductID, "@AsAt", yAsAt.Date))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取產品最少售賣數")
            Return 0
        End Try
    End Function

    ''' <summary>The product's stock in the organization: the balance of its latest store movement, 0 with none.</summary>
    Public Function 取產品存貨(ByVal iProductID As Integer, ByVal iOrganizationID As Short) As Decimal
        Try
            ' The store row with OldRecord 0 is the one read. The balance is taken as stored, not
            ' summed from movements.
            Return fcnDecimal(fcnScalar("SELECT ProductBalance FROM ProductStore WHERE ProductID = @ProductID AND OrganizationID = @OrganizationID " & _
                                           "AND OldRecord = 0", "@ProductID", iProductID, "@OrganizationID", iOrganizationID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取產品存貨")
            Return 0
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Customer orders
    '-----------------------------------------------------------------------------------------------------
#Region "Customer order"

    ''' <summary>Opens a customer order; pbExist tells that the number is taken.</summary>
    Public Sub 新客戶訂單指示(ByVal iCustomerID As Integer, ByVal iOrderPerID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sOrderNo As String, ByVal yOrderDate As Date, _
                              ByVal mOrderSurcharge As Decimal, ByVal cOrderDiscount As Decimal, ByVal sOrderAttention As String, _
                              ByVal iDeliveryCusID As Integer, ByVal iDeliveryPerID As Integer, ByVal sDeliveryAttention As String, _
                              ByVal sDeliveryTo As String, ByVal tDeliveryAddress As String, ByVal iInvoiceCusID As Integer, _
                              ByVal iInvoicePerID As Integer, ByVal sInvoiceAttention As String, ByVal sInvoiceTo As String, _
                              ByVal tInvoiceAddress As String, ByVal tOrderRemark As String, ByVal bInvoiceAfterInstClear As Boolean, _
                              ByVal ePopMessage As ePOP)
        ' Both flags are reset first, as in the other open methods.
        pbSuccess = True
        pbExist = False
        Try
            ' This number check is not limited to one organization, unlike the checks for offers,
            ' deliveries, invoices and sales, so an OrderNo must be unique across every
            ' organization.
            If fcnExists("SELECT COUNT(*) FROM CustomerOrderInstruction WHERE OrderNo = @OrderNo", "@OrderNo", sOrderNo) Then
                pbExist = True
                Throw New Exception("Order No '" & sOrderNo & "' already exists.")
            End If
            ' The insert sets the parties, terms and addresses. Amount, deposit and the print and
            ' clear flags are not part of it and are written later by their own members.
            piOrderInstID = fcnInsert("INSERT INTO CustomerOrderInstruction (CustomerID, OrderPerID, ShipID, PaymentID, EmployeeID, OrganizationID, " & _
                "OrderNo, OrderDate, OrderSurcharge, OrderDiscount, OrderAttention, DeliveryCusID, DeliveryPerID, DeliveryAttention, DeliveryTo, " & _
                "DeliveryAddress, InvoiceCusID, InvoicePerID, InvoiceAttention, InvoiceTo, InvoiceAddress, OrderRemark, InvoiceAfterInstClear) VALUES " & _
                "(@CustomerID, @OrderPerID, @ShipID, @PaymentID, @EmployeeID, @OrganizationID, @OrderNo, @OrderDate, @Surcharge, @Discount, " & _
                "@OrderAttention, @DeliveryCusID, @DeliveryPerID, @DeliveryAttention, @DeliveryTo, @DeliveryAddress, @InvoiceCusID, @InvoicePerID, " & _
                "@InvoiceAttention, @InvoiceTo, @InvoiceAddress, @Remark, @InvoiceAfterInstClear)", _
                "@CustomerID", iCustomerID, "@OrderPerID", iOrderPerID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, _
                "@OrganizationID", iOrganizationID, "@OrderNo", sOrderNo, "@OrderDate", yOrderDate.Date, "@Surcharge", mOrderSurcharge, _
                "@Discount", cOrderDiscount, "@OrderAttention", sOrderAttention, "@DeliveryCusID", iDeliveryCusID, "@DeliveryPerID", iDeliveryPerID, _
                "@DeliveryAttention", sDeliveryAttention, "@DeliveryTo", sDeliveryTo, "@DeliveryAddress", tDeliveryAddress, _
                "@InvoiceCusID", iInvoiceCusID, "@InvoicePerID", iInvoicePerID, "@InvoiceAttention", sInvoiceAttention, "@InvoiceTo", sInvoiceTo, _
                "@InvoiceAddress", tInvoiceAddress, "@Remark", tOrderRemark, "@InvoiceAfterInstClear", bInvoiceAfterInstClear)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新客戶訂單指示")
        End Try
    End Sub

    ''' <summary>
    ''' Customer, organization and order number are fixed once the order is opened. The discount and
    ''' surcharge written here feed 算客戶訂單指示稅後總額 at its next call.
    ''' </summary>
    Public Sub 更客戶訂單指示(ByVal iOrderInstID As Integer, ByVal iOrderPerID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal yOrderDate As Date, ByVal mOrderSurcharge As Decimal, ByVal cOrderDiscount As Decimal, _
                              ByVal sOrderAttention As String, ByVal iDeliveryCusID As Integer, ByVal iDeliveryPerID As Integer, _
                              ByVal sDeliveryAttention As String, ByVal sDeliveryTo As String, ByVal tDeliveryAddress As String, _
                              ByVal iInvoiceCusID As Integer, ByVal iInvoicePerID As Integer, ByVal sInvoiceAttention As String, _
                              ByVal sInvoiceTo As String, ByVal tInvoiceAddress As String, ByVal tOrderRemark As String, _
                              ByVal bInvoiceAfterInstClear As Boolean, ByVal ePopMessage As ePOP)
        sbrExecute(ePopMessage, "更客戶訂單指示", "UPDATE CustomerOrderInstruction SET OrderPerID = @OrderPerID, ShipID = @ShipID, " & _
            "PaymentID = @PaymentID, EmployeeID = @EmployeeID, OrderDate = @OrderDate, OrderSurcharge = @Surcharge, OrderDiscount = @Discount, " & _
            "OrderAttention = @OrderAttention, DeliveryCusID = @DeliveryCusID, DeliveryPerID = @DeliveryPerID, DeliveryAttention = @DeliveryAttention, " & _
            "DeliveryTo = @DeliveryTo, DeliveryAddress = @DeliveryAddress, InvoiceCusID = @InvoiceCusID, InvoicePerID = @InvoicePerID, " & _
            "InvoiceAttention = @InvoiceAttention, InvoiceTo = @InvoiceTo, InvoiceAddress = @InvoiceAddress, OrderRemark = @Remark, " & _
            "InvoiceAfterInstClear = @InvoiceAfterInstClear WHERE OrderInstID = @OrderInstID", _
            "@OrderPerID", iOrderPerID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@OrderDate", yOrderDate.Date, _
            "@Surcharge", mOrderSurcharge, "@Discount", cOrderDiscount, "@OrderAttention", sOrderAttention, "@DeliveryCusID", iDeliveryCusID, _
            "@DeliveryPerID", iDeliveryPerID, "@DeliveryAttention", sDeliveryAttention, "@DeliveryTo", sDeliveryTo, _
            "@DeliveryAddress", tDeliveryAddress, "@InvoiceCusID", iInvoiceCusID, "@InvoicePerID", iInvoicePerID, _
            "@InvoiceAttention", sInvoiceAttention, "@InvoiceTo", sInvoiceTo, "@InvoiceAddress", tInvoiceAddress, "@Remark", tOrderRemark, _
            "@InvoiceAfterInstClear", bInvoiceAfterInstClear, "@OrderInstID", iOrderInstID)
    End Sub

    ''' <summary>Removes a customer order with its lines.</summary>
    Public Sub 除客戶訂單指示(ByVal iOrderInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Lines go before the header. Delivery lines that point at these order lines are not
            ' touched; 查客戶訂單指示已開始交貨 lets a caller check for them first.
            fcnExecute("DELETE FROM CustomerOrder WHERE OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID)
            fcnExecute("DELETE FROM CustomerOrderInstruction WHERE OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除客戶訂單指示")
        End Try
    End Sub

    Public Sub 更客戶訂單指示總額(ByVal iOrderInstID As Integer, ByVal mOrderInstAmount As Decimal, ByVal ePopMessage As ePOP)
        ' This stores whatever amount the caller passes. 算客戶訂單指示稅後總額 computes a figure but does
        ' not write it.
        sbrExecute(ePopMessage, "更客戶訂單指示總額", "UPDATE CustomerOrderInstruction SET OrderInstAmount = @Amount WHERE OrderInstID = @OrderInstID", _
                      "@Amount", mOrderInstAmount, "@OrderInstID", iOrderInstID)
    End Sub

    Public Sub 更客戶訂單指示訂金(ByVal iOrderInstID As Integer, ByVal mOrderInstDeposit As Decimal, ByVal ePopMessage As ePOP)
        ' The deposit is stored as given and is not checked against the total.
        sbrExecute(ePopMessage, "更客戶訂單指示訂金", "UPDATE CustomerOrderInstruction SET OrderInstDeposit = @Deposit WHERE OrderInstID = @OrderInstID", _
                      "@Deposit", mOrderInstDeposit, "@OrderInstID", iOrderInstID)
    End Sub

    ''' <summary>
    ''' The order's total: each line's amount less the order discount, with the tax and GST of the offer its price
    ''' came from, plus the surcharge (a 100.00 line, 10 % discount, 5 % tax: 94.50).
    ''' </summary>
    Public Function 算客戶訂單指示稅後總額(ByVal iOrderInstID As Integer) As Decimal
        Try
            ' Each line counts at its full ordered quantity, less the order discount, times (1 +
            ' tax + GST) of the offer behind its price. The LEFT JOINs with COALESCE give lines
            ' without an offer no tax. Tax and GST are added, not compounded: 100.00 with discount
            ' 0.10, tax 0.05 and GST 0.07 gives 100 × 0.9 × 1.12 = 100.80.
            Dim mTotal As Decimal = fcnDecimal(fcnScalar("SELECT SUM(" & fcnSalOrderExtended("CustomerOrder.OrderQuantity") & _
                " * (1 - CustomerOrderInstruction.OrderDiscount) * (1 + COALESCE(Offer.OfferTax, 0) + COALESCE(Offer.OfferGST, 0))) " & _
                "FROM CustomerOrder INNER JOIN CustomerOrderInstruction ON CustomerOrder.OrderInstID = CustomerOrderInstruction.OrderInstID " & _
                "LEFT JOIN UnitPrice ON CustomerOrder.PriceID = UnitPrice.PriceID LEFT JOIN Offer ON UnitPrice.OfferID = Offer.OfferID " & _
                "WHERE CustomerOrder.OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID))
            ' The surcharge is added once, after tax and discount, so it is neither taxed nor
            ' discounted. A taxed line total of 94.50 with a 5.00 surcharge gives 99.50.
            Return mTotal + fcnDecimal(fcnScalar("SELECT OrderSurcharge FROM CustomerOrderInstruction WHERE OrderInstID = @OrderInstID", _
                                                    "@OrderInstID", iOrderInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶訂單指示稅後總額")
            Return 0
        End Try
    End Function

    ''' <summary>Reads a customer order into the p* fields; with no such order they are cleared and pbDataRead is False.</summary>
    Public Sub 讀客戶訂單指示(ByVal iOrderInstID As Integer)
        ' This follows the same pattern as 讀產品出價: only the query is inside the Try, and a failure
        ' counts as no row.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM CustomerOrderInstruction WHERE OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀客戶訂單指示")
        End Try
        ' pbDataRead is False both when the order does not exist and when the query fails.
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' The order's own fields and the shared delivery and invoice party fields are all
            ' cleared, so leftovers from an earlier delivery or invoice read go too.
            piOrderInstID = 0 : piOrderPerID = 0 : piShipID = 0 : pyOrderDate = Today : pmOrderSurcharge = 0 : pcOrderDiscount = 0
            psOrderAttention = "" : piDeliveryCusID = 0 : piDeliveryPerID = 0 : psDeliveryAttention = "" : psDeliveryTo = "" : ptDeliveryAddress = ""
            piInvoiceCusID = 0 : piInvoicePerID = 0 : psInvoiceAttention = "" : psInvoiceTo = "" : ptInvoiceAddress = "" : ptOrderRemark = ""
            pbInvoiceAfterInstClear = False : pmOrderInstAmount = 0 : pmOrderInstDeposit = 0 : pbOrderInstPrint = False : pbOrderInstClear = False
            ' Passing 0 clears both the customer and the payment.
            sbrSalReadParty(0, 0)
        Else
            piOrderInstID = CInt(rwInst("OrderInstID"))
            piOrderPerID = CInt(rwInst("OrderPerID"))
            piShipID = CShort(rwInst("ShipID"))
            pyOrderDate = fcnDate(rwInst("OrderDate"))
            pmOrderSurcharge = fcnDecimal(rwInst("OrderSurcharge"))
            pcOrderDiscount = fcnDecimal(rwInst("OrderDiscount"))
            psOrderAttention = fcnText(rwInst("OrderAttention"))
            piDeliveryCusID = CInt(rwInst("DeliveryCusID"))
            piDeliveryPerID = CInt(rwInst("DeliveryPerID"))
            psDeliveryAttention = fcnText(rwInst("DeliveryAttention"))
            psDeliveryTo = fcnText(rwInst("DeliveryTo"))
            ptDeliveryAddress = fcnText(rwInst("DeliveryAddress"))
            piInvoiceCusID = CInt(rwInst("InvoiceCusID"))
            piInvoicePerID = CInt(rwInst("InvoicePerID"))
            psInvoiceAttention = fcnText(rwInst("InvoiceAttention"))
            psInvoiceTo = fcnText(rwInst("InvoiceTo"))
            ptInvoiceAddress = fcnText(rwInst("InvoiceAddress"))
            ptOrderRemark = fcnText(rwInst("OrderRemark"))
            pbInvoiceAfterInstClear = CBool(rwInst("InvoiceAfterInstClear"))
            ' The amount and deposit come from the stored columns, so they reflect the last
            ' 更客戶訂單指示總額 and 更客戶訂單指示訂金 calls.
            pmOrderInstAmount = fcnDecimal(rwInst("OrderInstAmount"))
            pmOrderInstDeposit = fcnDecimal(rwInst("OrderInstDeposit"))
            pbOrderInstPrint = CBool(rwInst("OrderInstPrint"))
            pbOrderInstClear = CBool(rwInst("OrderInstClear"))
            ' The customer and payment of the order go to the shared party fields.
            sbrSalReadParty(CInt(rwInst("CustomerID")), CShort(rwInst("PaymentID")))
        End If
    End Sub

    Public Sub 標客戶訂單指示已列印(ByVal iOrderInstID As Integer, ByVal bOrderInstPrint As Boolean)
        ' Errors always use ALL mode. Passing False marks the order as not printed again.
        sbrExecute(ePOP.ALL, "標客戶訂單指示已列印", "UPDATE CustomerOrderInstruction SET OrderInstPrint = @Print WHERE OrderInstID = @OrderInstID", _
                      "@Print", bOrderInstPrint, "@OrderInstID", iOrderInstID)
    End Sub

    ''' <summary>True when any line of the order is on a delivery.</summary>
    Public Function 查客戶訂單指示已開始交貨(ByVal iOrderInstID As Integer) As Boolean
        ' Any delivery line counts, whether signed off or invoiced or not.
        Return fcnCheck("查客戶訂單指示已開始交貨", "SELECT COUNT(*) FROM DeliveryOrder INNER JOIN CustomerOrder ON DeliveryOrder.OrderID = " & _
                           "CustomerOrder.OrderID WHERE CustomerOrder.OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID)
    End Function

    ''' <summary>Adds a line for an offered price; the product is the price's.</summary>
    Public Sub 增客戶訂單(ByVal iOrderInstID As Integer, ByVal iPriceID As Integer, ByVal dOrderQuantity As Decimal, ByVal mOrderPrice As Decimal, _
                          ByVal mOrderFee As Decimal, ByVal cOrderCharge As Decimal, ByVal yOrderETA As Date, ByVal tOrderNote As String, _
                          ByVal bForecast As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The product is taken from the price row, so the line's ProductID matches its
            ' PriceID.
            Dim iProductID As Integer = fcnSalInteger(fcnScalar("SELECT ProductID FROM UnitPrice WHERE PriceID = @PriceID", "@PriceID", iPriceID))
            ' Quantity, price, fee and charge come from the caller, not from the UnitPrice row, so
            ' a line may differ from the offered terms. A new line starts with nothing delivered
            ' and not cleared.
            fcnInsert("INSERT INTO CustomerOrder (OrderInstID, PriceID, ProductID, OrderQuantity, OrderPrice, OrderFee, OrderCharge, OrderETA, OrderNote, " & _
                      "Forecast, ClearQuantity, OrderClear) VALUES (@OrderInstID, @PriceID, @ProductID, @Quantity, @Price, @Fee, @Charge, @ETA, @Note, " & _
                      "@Forecast, 0, 0)", "@OrderInstID", iOrderInstID, "@PriceID", iPriceID, "@ProductID", iProductID, "@Quantity", dOrderQuantity, _
                      "@Price", mOrderPrice, "@Fee", mOrderFee, "@Charge", cOrderCharge, "@ETA", yOrderETA.Date, "@Note", tOrderNote, "@Forecast", bForecast)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增客戶訂單")
        End Try
    End Sub

    Public Sub 改客戶訂單(ByVal iOrderID As Integer, ByVal dOrderQuantity As Decimal, ByVal mOrderPrice As Decimal, ByVal mOrderFee As Decimal, _
                          ByVal cOrderCharge As Decimal, ByVal yOrderETA As Date, ByVal tOrderNote As String, ByVal bForecast As Boolean, _
                          ByVal ePopMessage As ePOP)
        ' PriceID and ProductID are not changed here. ClearQuantity and OrderClear keep their old
        ' values until 驗客戶訂單已清完 runs for the line, even when the quantity changes.
        sbrExecute(ePopMessage, "改客戶訂單", "UPDATE CustomerOrder SET OrderQuantity = @Quantity, OrderPrice = @Price, OrderFee = @Fee, " & _
            "OrderCharge = @Charge, OrderETA = @ETA, OrderNote = @Note, Forecast = @Forecast WHERE OrderID = @OrderID", _
            "@Quantity", dOrderQuantity, "@Price", mOrderPrice, "@Fee", mOrderFee, "@Charge", cOrderCharge, "@ETA", yOrderETA.Date, _
            "@Note", tOrderNote, "@Forecast", bForecast, "@OrderID", iOrderID)
    End Sub

    Public Sub 刪客戶訂單(ByVal iOrderID As Integer, ByVal ePopMessage As ePOP)
        ' Delivery lines that refer to this order line are left as they are.
        sbrExecute(ePopMessage, "刪客戶訂單", "DELETE FROM CustomerOrder WHERE OrderID = @OrderID", "@OrderID", iOrderID)
    End Sub

    ''' <summary>The order's lines that are on no delivery yet, as table "dtOrderID".</summary>
    Public Function 選客戶訂單_沒開始交貨(ByVal iOrderInstID As Integer) As DataSet
        ' The LEFT JOIN with DeliveryID IS NULL keeps only lines that no delivery line refers to.
        ' A line on any delivery is left out entirely.
        Return fcnSalDataSet("dtOrderID", "選客戶訂單_沒開始交貨", ePOP.ALL, "SELECT CustomerOrder.OrderID FROM CustomerOrder LEFT JOIN DeliveryOrder ON " & _
                             "CustomerOrder.OrderID = DeliveryOrder.OrderID WHERE CustomerOrder.OrderInstID = @OrderInstID AND DeliveryOrder.DeliveryID IS NULL", _
                             "@OrderInstID", iOrderInstID)
    End Function

    ''' <summary>
    ''' Counts what a line has delivered and marks it cleared once the delivered quantity reaches the ordered
    ''' quantity less the tolerance (e.g. 100 ordered with 5 % tolerance is cleared at 95).
    ''' </summary>
    Public Sub 驗客戶訂單已清完(ByVal iOrderID As Integer, ByVal cProductTolerance As Decimal)
        Try
            ' The sum covers every delivery line of the order line, whether signed off or invoiced
            ' or not.
            Dim dDelivered As Decimal = fcnDecimal(fcnScalar("SELECT SUM(DeliveryQuantity) FROM DeliveryOrder WHERE OrderID = @OrderID", "@OrderID", iOrderID))
            ' ClearQuantity is written before the ordered quantity is read, so it is stored even
            ' when the later step stops.
            fcnExecute("UPDATE CustomerOrder SET ClearQuantity = @Clear WHERE OrderID = @OrderID", "@Clear", dDelivered, "@OrderID", iOrderID)
            Dim oQuantity As Object = fcnScalar("SELECT OrderQuantity FROM CustomerOrder WHERE OrderID = @OrderID", "@OrderID", iOrderID)
            ' When the order line no longer exists, the clear flag is not written.
            If oQuantity Is Nothing Then Exit Sub
            ' Tolerance is a fraction. With 100 ordered and 0.05, the threshold is 95: 94
            ' delivered stays open, and 95, 96 or an over-delivery of 110 clears it.
            fcnExecute("UPDATE CustomerOrder SET OrderClear = @Clear WHERE OrderID = @OrderID", _
                       "@Clear", dDelivered >= CDec(oQuantity) * (1 - cProductTolerance), "@OrderID", iOrderID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗客戶訂單已清完")
        End Try
    End Sub

    ''' <summary>Marks the order cleared when it has lines and every line is cleared.</summary>
    Public Sub 驗客戶訂單指示已清完(ByVal iOrderInstID As Integer)
        Try
            ' Counting all lines and the open ones separately lets an order without lines stay not
            ' cleared.
            Dim iLines As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM CustomerOrder WHERE OrderInstID = @ID", "@ID", iOrderInstID))
            Dim iOpen As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM CustomerOrder WHERE OrderInstID = @ID AND OrderClear = 0", "@ID", iOrderInstID))
            ' Cleared means at least one line and no open one. With 3 lines, 1 of them open, the
            ' flag is False; with 0 lines it is False as well.
            fcnExecute("UPDATE CustomerOrderInstruction SET OrderInstClear = @Clear WHERE OrderInstID = @ID", "@Clear", iLines > 0 And iOpen = 0, _
                       "@ID", iOrderInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗客戶訂單指示已清完")
        End Try
    End Sub

    ''' <summary>SQL of the order's open lines with their balance and the product's stock in the organization.</summary>
    Private Function fcnSalOpenOrderLines() As String
        ' The view joins each order line with its price and store data. Only lines not cleared and
        ' with a positive balance qualify. The store row must belong to the organization, or carry
        ' no store organization at all, which keeps lines without a store row.
        Return "SELECT OrderID, ProductID, OrderBalance, IntangibleItem, ProductTolerance, ProductBalance FROM vCustomerOrder_Price_Store " & _
               "WHERE OrderInstID = @OrderInstID AND OrderClear = 0 AND OrderBalance > 0 AND (ProductStoreOrgID = @OrganizationID OR ProductStoreOrgID IS NULL)"
    End Function

    ''' <summary>True when every open line of the order is an intangible item or has stock for its whole balance.</summary>
    Public Function 查客戶訂單指示全有存貨(ByVal iOrderInstID As Integer, ByVal iOrganizationID As Short) As Boolean
        Try
            ' pbExist doubles as the result, so this call overwrites whatever an open method left
            ' there. It starts True, so an order with no open lines counts as fully in stock.
            pbExist = True
            For Each rwLine As DataRow In fcnDataTable(fcnSalOpenOrderLines(), "@OrderInstID", iOrderInstID, "@OrganizationID", iOrganizationID).Rows
                ' An IntangibleItem that fcnValue cannot read falls back to False. A tangible line
                ' whose stock is below its balance, such as balance 40 and stock 30, makes the
                ' result False. The loop keeps going but cannot turn it back to True.
                If Not CBool(fcnValue(rwLine("IntangibleItem"), False)) AndAlso _
                   fcnDecimal(rwLine("ProductBalance")) < fcnDecimal(rwLine("OrderBalance")) Then pbExist = False
            Next
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查客戶訂單指示全有存貨")
            ' A failure counts as not in stock.
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>
    ''' The order's open lines with their balance, as table "dtOrderProductIDBalance"; shipped from stock, only
    ''' intangible items and lines whose whole balance is in stock.
    ''' </summary>
    Public Function 選客戶訂單全有存貨_沒清完(ByVal iOrderInstID As Integer, ByVal iOrganizationID As Short, ByVal bShipFromStock As Boolean) As DataSet
        Dim sSQL As String = fcnSalOpenOrderLines()
        ' This is the same test as 查客戶訂單指示全有存貨, done in SQL. When not shipping from stock, every
        ' open line is returned regardless of stock.
        If bShipFromStock Then sSQL &= " AND (IntangibleItem = 1 OR ProductBalance >= OrderBalance)"
        ' ORDER BY is appended after the optional filter, so it stays last in the statement.
        Return fcnSalDataSet("dtOrderProductIDBalance", "選客戶訂單全有存貨_沒清完", ePOP.ALL, sSQL & " ORDER BY OrderID", _
                             "@OrderInstID", iOrderInstID, "@OrganizationID", iOrganizationID)
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Product deliveries (delivery orders) and their sign-off
    '-----------------------------------------------------------------------------------------------------
#Region "Product delivery"

    ''' <summary>Opens a delivery order; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新產品交貨指示(ByVal iCustomerID As Integer, ByVal iShipID As Short, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                              ByVal sDeliveryNo As String, ByVal yDeliveryDate As Date, ByVal iDeliveryPerID As Integer, _
                              ByVal sDeliveryAttention As String, ByVal sDeliveryTo As String, ByVal tDeliveryAddress As String, _
                              ByVal tDeliveryRemark As String, ByVal ePopMessage As ePOP)
        ' Both flags are reset first.
        pbSuccess = True
        pbExist = False
        Try
            ' Delivery numbers are unique within an organization.
            If fcnExists("SELECT COUNT(*) FROM DeliveryOrderInstruction WHERE DeliveryNo = @DeliveryNo AND OrganizationID = @OrganizationID", _
                            "@DeliveryNo", sDeliveryNo, "@OrganizationID", iOrganizationID) Then
                pbExist = True
                Throw New Exception("Delivery No '" & sDeliveryNo & "' already exists.")
            End If
            ' Sign-off and invoiced state live on the lines and on flags that the check members
            ' set later. They are not part of this insert.
            piDeliveryInstID = fcnInsert("INSERT INTO DeliveryOrderInstruction (CustomerID, ShipID, EmployeeID, OrganizationID, DeliveryNo, DeliveryDate, " & _
                "DeliveryPerID, DeliveryAttention, DeliveryTo, DeliveryAddress, DeliveryRemark) VALUES (@CustomerID, @ShipID, @EmployeeID, " & _
                "@OrganizationID, @DeliveryNo, @DeliveryDate, @DeliveryPerID, @DeliveryAttention, @DeliveryTo, @DeliveryAddress, @Remark)", _
                "@CustomerID", iCustomerID, "@ShipID", iShipID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, _
                "@DeliveryNo", sDeliveryNo, "@DeliveryDate", yDeliveryDate.Date, "@DeliveryPerID", iDeliveryPerID, _
                "@DeliveryAttention", sDeliveryAttention, "@DeliveryTo", sDeliveryTo, "@DeliveryAddress", tDeliveryAddress, "@Remark", tDeliveryRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新產品交貨指示")
        End Try
    End Sub

    Public Sub 更產品交貨指示(ByVal iDeliveryInstID As Integer, ByVal iShipID As Short, ByVal iEmployeeID As Integer, ByVal yDeliveryDate As Date, _
                              ByVal iDeliveryPerID As Integer, ByVal sDeliveryAttention As String, ByVal sDeliveryTo As String, _
                              ByVal tDeliveryAddress As String, ByVal tDeliveryRemark As String, ByVal ePopMessage As ePOP)
        ' Customer, organization and number are fixed once the delivery is opened.
        sbrExecute(ePopMessage, "更產品交貨指示", "UPDATE DeliveryOrderInstruction SET ShipID = @ShipID, EmployeeID = @EmployeeID, " & _
            "DeliveryDate = @DeliveryDate, DeliveryPerID = @DeliveryPerID, DeliveryAttention = @DeliveryAttention, DeliveryTo = @DeliveryTo, " & _
            "DeliveryAddress = @DeliveryAddress, DeliveryRemark = @Remark WHERE DeliveryInstID = @DeliveryInstID", _
            "@ShipID", iShipID, "@EmployeeID", iEmployeeID, "@DeliveryDate", yDeliveryDate.Date, "@DeliveryPerID", iDeliveryPerID, _
            "@DeliveryAttention", sDeliveryAttention, "@DeliveryTo", sDeliveryTo, "@DeliveryAddress", tDeliveryAddress, _
            "@Remark", tDeliveryRemark, "@DeliveryInstID", iDeliveryInstID)
    End Sub

    ''' <summary>Removes a delivery order with its lines.</summary>
    Public Sub 除產品交貨指示(ByVal iDeliveryInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Lines go before the header. Invoice lines that refer to these delivery lines are not
            ' touched; 查產品交貨指示_已開發票 lets a caller check first. The order lines' cleared state is
            ' not recomputed.
            fcnExecute("DELETE FROM DeliveryOrder WHERE DeliveryInstID = @DeliveryInstID", "@DeliveryInstID", iDeliveryInstID)
            fcnExecute("DELETE FROM DeliveryOrderInstruction WHERE DeliveryInstID = @DeliveryInstID", "@DeliveryInstID", iDeliveryInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除產品交貨指示")
        End Try
    End Sub

    ''' <summary>Reads a delivery order into the p* fields; with no such delivery they are cleared and pbDataRead is False.</summary>
    Public Sub 讀產品交貨指示(ByVal iDeliveryInstID As Integer)
        ' This follows the same pattern as the other reads: only the query is inside the Try.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM DeliveryOrderInstruction WHERE DeliveryInstID = @DeliveryInstID", "@DeliveryInstID", iDeliveryInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀產品交貨指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            piDeliveryInstID = 0 : piShipID = 0 : pyDeliveryDate = Today : piDeliveryPerID = 0 : psDeliveryAttention = "" : psDeliveryTo = ""
            ptDeliveryAddress = "" : ptDeliveryRemark = "" : pbDeliveryInstPrint = False : pbInstInvoiceDone = False
            ' -1 leaves piPaymentID as an earlier read set it, while the customer is cleared to 0.
            sbrSalReadParty(0, -1)
        Else
            piDeliveryInstID = CInt(rwInst("DeliveryInstID"))
            piShipID = CShort(rwInst("ShipID"))
            pyDeliveryDate = fcnDate(rwInst("DeliveryDate"))
            piDeliveryPerID = CInt(rwInst("DeliveryPerID"))
            psDeliveryAttention = fcnText(rwInst("DeliveryAttention"))
            psDeliveryTo = fcnText(rwInst("DeliveryTo"))
            ptDeliveryAddress = fcnText(rwInst("DeliveryAddress"))
            ptDeliveryRemark = fcnText(rwInst("DeliveryRemark"))
            pbDeliveryInstPrint = CBool(rwInst("DeliveryInstPrint"))
            ' InvoiceDone is the header flag kept by 驗產品交貨指示_已發票, not a live count of the lines.
            pbInstInvoiceDone = CBool(rwInst("InvoiceDone"))
            ' Only the customer is set. The -1 keeps the shared payment field unchanged.
            sbrSalReadParty(CInt(rwInst("CustomerID")), -1)
        End If
    End Sub

    Public Function 取產品交貨指示證(ByVal sDeliveryNo As String) As Integer
        ' The number alone selects the delivery here, with no organization filter, although a
        ' number only has to be unique within one organization.
        Return fcnSalID("取產品交貨指示證", "SELECT DeliveryInstID FROM DeliveryOrderInstruction WHERE DeliveryNo = @DeliveryNo", "@DeliveryNo", sDeliveryNo)
    End Function

    Public Function 取最後產品交貨指示證(ByVal iOrganizationID As Short) As Integer
        ' This is the highest DeliveryInstID in the organization, or 0 when there is none or the
        ' query fails.
        Return fcnSalID("取最後產品交貨指示證", "SELECT MAX(DeliveryInstID) FROM DeliveryOrderInstruction WHERE OrganizationID = @OrganizationID", _
                        "@OrganizationID", iOrganizationID)
    End Function

    Public Sub 標產品交貨指示已列印(ByVal iDeliveryInstID As Integer, ByVal bDeliveryInstPrint As Boolean)
        ' Errors always use ALL mode. False marks the delivery as not printed.
        sbrExecute(ePOP.ALL, "標產品交貨指示已列印", "UPDATE DeliveryOrderInstruction SET DeliveryInstPrint = @Print WHERE DeliveryInstID = @DeliveryInstID", _
                      "@Print", bDeliveryInstPrint, "@DeliveryInstID", iDeliveryInstID)
    End Sub

    ''' <summary>Adds a delivery line for a customer order line; the delivery is invoiced to the customer the order names.</summary>
    Public Sub 增產品交貨(ByVal iDeliveryInstID As Integer, ByVal iOrderID As Integer, ByVal iProductID As Integer, ByVal iOrganizationID As Short, _
                          ByVal dDeliveryQuantity As Decimal, ByVal tDeliveryNote As String, ByVal bShipFromStock As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' A new delivery line starts neither signed off nor invoiced. The order line's
            ' delivered quantity is not updated here; 驗客戶訂單已清完 does that.
            fcnInsert("INSERT INTO DeliveryOrder (DeliveryInstID, OrderID, ProductID, OrganizationID, DeliveryQuantity, DeliveryNote, ShipFromStock, " & _
                      "DeliveryClear, InvoiceDone) VALUES (@DeliveryInstID, @OrderID, @ProductID, @OrganizationID, @Quantity, @Note, @ShipFromStock, 0, 0)", _
                      "@DeliveryInstID", iDeliveryInstID, "@OrderID", iOrderID, "@ProductID", iProductID, "@OrganizationID", iOrganizationID, _
                      "@Quantity", dDeliveryQuantity, "@Note", tDeliveryNote, "@ShipFromStock", bShipFromStock)
            ' Every added line overwrites the header's InvoiceCusID with the invoice customer of
            ' its order, so a delivery that mixes orders ends up with the customer of the line
            ' added last. An OrderID without an order line makes the subquery empty, which sets
            ' NULL.
            fcnExecute("UPDATE DeliveryOrderInstruction SET InvoiceCusID = (SELECT CustomerOrderInstruction.InvoiceCusID FROM CustomerOrder INNER JOIN " & _
                       "CustomerOrderInstruction ON CustomerOrder.OrderInstID = CustomerOrderInstruction.OrderInstID WHERE CustomerOrder.OrderID = @OrderID) " & _
                       "WHERE DeliveryInstID = @DeliveryInstID", "@OrderID", iOrderID, "@DeliveryInstID", iDeliveryInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增產品交貨")
        End Try
    End Sub

    Public Sub 改產品交貨(ByVal iDeliveryID As Integer, ByVal iOrderID As Integer, ByVal iProductID As Integer, ByVal iOrganizationID As Short, _
                          ByVal dDeliveryQuantity As Decimal, ByVal tDeliveryNote As String, ByVal bShipFromStock As Boolean, ByVal ePopMessage As ePOP)
        ' The line can be moved to another order line or product. The header's InvoiceCusID is not
        ' refreshed, and neither is any order line's cleared state.
        sbrExecute(ePopMessage, "改產品交貨", "UPDATE DeliveryOrder SET OrderID = @OrderID, ProductID = @ProductID, OrganizationID = @OrganizationID, " & _
            "DeliveryQuantity = @Quantity, DeliveryNote = @Note, ShipFromStock = @ShipFromStock WHERE DeliveryID = @DeliveryID", _
            "@OrderID", iOrderID, "@ProductID", iProductID, "@OrganizationID", iOrganizationID, "@Quantity", dDeliveryQuantity, _
            "@Note", tDeliveryNote, "@ShipFromStock", bShipFromStock, "@DeliveryID", iDeliveryID)
    End Sub

    Public Sub 刪產品交貨(ByVal iDeliveryID As Integer, ByVal ePopMessage As ePOP)
        ' Deleting a line does not re-check the header's sign-off or invoiced flags.
        sbrExecute(ePopMessage, "刪產品交貨", "DELETE FROM DeliveryOrder WHERE DeliveryID = @DeliveryID", "@DeliveryID", iDeliveryID)
    End Sub

    ''' <summary>
    ''' The delivery's lines not invoiced, with their order line and tolerance, as table "dtDeliveryOrder_Value".
    ''' </summary>
    Public Function 選產品交貨_未發票(ByVal iDeliveryInstID As Integer) As DataSet
        ' The INNER JOIN drops delivery lines whose order line is gone. The LEFT JOIN with
        ' COALESCE gives lines without a price a tolerance of 0, which 驗客戶訂單已清完 can take as its
        ' tolerance.
        Return fcnSalDataSet("dtDeliveryOrder_Value", "選產品交貨_未發票", ePOP.ALL, "SELECT DeliveryOrder.DeliveryID, DeliveryOrder.DeliveryInstID, " & _
            "DeliveryOrder.OrderID, CustomerOrder.OrderInstID, DeliveryOrder.ProductID, DeliveryOrder.DeliveryQuantity, DeliveryOrder.ShipFromStock, " & _
            "COALESCE(UnitPrice.ProductTolerance, 0) AS ProductTolerance FROM DeliveryOrder INNER JOIN CustomerOrder ON DeliveryOrder.OrderID = " & _
            "CustomerOrder.OrderID LEFT JOIN UnitPrice ON CustomerOrder.PriceID = UnitPrice.PriceID WHERE DeliveryOrder.DeliveryInstID = @DeliveryInstID " & _
            "AND DeliveryOrder.InvoiceDone = 0 ORDER BY DeliveryOrder.DeliveryID", "@DeliveryInstID", iDeliveryInstID)
    End Function

    ''' <summary>True when the delivery holds a line of the customer order.</summary>
    Public Function 查產品交貨指示有客戶訂單指示(ByVal iDeliveryInstID As Integer, ByVal iOrderInstID As Integer) As Boolean
        ' This is True when at least one line of the delivery belongs to the given order.
        Return fcnCheck("查產品交貨指示有客戶訂單指示", "SELECT COUNT(*) FROM DeliveryOrder INNER JOIN CustomerOrder ON DeliveryOrder.OrderID = " & _
                           "CustomerOrder.OrderID WHERE DeliveryOrder.DeliveryInstID = @DeliveryInstID AND CustomerOrder.OrderInstID = @OrderInstID", _
                           "@DeliveryInstID", iDeliveryInstID, "@OrderInstID", iOrderInstID)
    End Function

    ''' <summary>True when the delivery's line of the order line is signed off or invoiced, so it no longer matches what was sent.</summary>
    Public Function 查產品交貨含交貨不符(ByVal iDeliveryInstID As Integer, ByVal iOrderID As Integer) As Boolean
        ' Either flag makes the line count, so a caller can refuse to change a line that is
        ' already signed off or invoiced.
        Return fcnCheck("查產品交貨含交貨不符", "SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @DeliveryInstID AND OrderID = @OrderID " & _
                           "AND (DeliveryClear = 1 OR InvoiceDone = 1)", "@DeliveryInstID", iDeliveryInstID, "@OrderID", iOrderID)
    End Function

    ''' <summary>True when any line of the delivery is signed off.</summary>
    Public Function 查產品交貨指示_已開始簽收(ByVal iDeliveryInstID As Integer) As Boolean
        ' A single signed-off line is enough.
        Return fcnCheck("查產品交貨指示_已開始簽收", "SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @DeliveryInstID AND DeliveryClear = 1", _
                           "@DeliveryInstID", iDeliveryInstID)
    End Function

    ''' <summary>True when any line of the delivery is invoiced.</summary>
    Public Function 查產品交貨指示_已開發票(ByVal iDeliveryInstID As Integer) As Boolean
        ' A single invoiced line is enough.
        Return fcnCheck("查產品交貨指示_已開發票", "SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @DeliveryInstID AND InvoiceDone = 1", _
                           "@DeliveryInstID", iDeliveryInstID)
    End Function

    ''' <summary>Signs off (or reopens) one delivery line, or with DeliveryID 0 every line of the delivery.</summary>
    Public Sub 標產品交貨已簽收(ByVal iDeliveryID As Integer, ByVal iDeliveryInstID As Integer, ByVal bDeliveryClear As Boolean)
        ' A DeliveryID of 0 or less switches to the whole delivery. In both branches the header's
        ' DeliveryInstClear is left to 驗產品交貨指示已簽收.
        If iDeliveryID > 0 Then
            sbrExecute(ePOP.ALL, "標產品交貨已簽收", "UPDATE DeliveryOrder SET DeliveryClear = @Clear WHERE DeliveryID = @DeliveryID", _
                          "@Clear", bDeliveryClear, "@DeliveryID", iDeliveryID)
        Else
            sbrExecute(ePOP.ALL, "標產品交貨已簽收", "UPDATE DeliveryOrder SET DeliveryClear = @Clear WHERE DeliveryInstID = @DeliveryInstID", _
                          "@Clear", bDeliveryClear, "@DeliveryInstID", iDeliveryInstID)
        End If
    End Sub

    ''' <summary>Marks the delivery signed off when it has lines and every line is signed off.</summary>
    Public Sub 驗產品交貨指示已簽收(ByVal iDeliveryInstID As Integer)
        Try
            ' All lines and the open ones are counted, so a delivery without lines is not marked
            ' signed off.
            Dim iLines As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @ID", "@ID", iDeliveryInstID))
            Dim iOpen As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @ID AND DeliveryClear = 0", _
                                                           "@ID", iDeliveryInstID))
            ' With 4 lines, all signed off, the flag is True. One unsigned line, or no lines at
            ' all, gives False.
            fcnExecute("UPDATE DeliveryOrderInstruction SET DeliveryInstClear = @Clear WHERE DeliveryInstID = @ID", "@Clear", iLines > 0 And iOpen = 0, _
                       "@ID", iDeliveryInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗產品交貨指示已簽收")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Customer invoices: one invoice line per delivery line; an invoiced delivery line is marked InvoiceDone
    '-----------------------------------------------------------------------------------------------------
#Region "Customer invoice"

    ''' <summary>Opens a customer invoice; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新客戶發票指示(ByVal iCustomerID As Integer, ByVal iPaymentID As Short, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                              ByVal sInvoiceNo As String, ByVal yInvoiceDate As Date, ByVal yCollectionDate As Date, ByVal iInvoicePerID As Integer, _
                              ByVal sInvoiceAttention As String, ByVal sInvoiceTo As String, ByVal tInvoiceAddress As String, _
                              ByVal tInvoiceRemark As String, ByVal ePopMessage As ePOP)
        ' Both flags are reset first.
        pbSuccess = True
        pbExist = False
        Try
            ' Invoice numbers are unique within an organization.
            If fcnExists("SELECT COUNT(*) FROM CustomerInvoiceInstruction WHERE InvoiceNo = @InvoiceNo AND OrganizationID = @OrganizationID", _
                            "@InvoiceNo", sInvoiceNo, "@OrganizationID", iOrganizationID) Then
                pbExist = True
                Throw New Exception("Invoice No '" & sInvoiceNo & "' already exists.")
            End If
            ' The amount and received fields are not part of this insert.
            piInvoiceInstID = fcnInsert("INSERT INTO CustomerInvoiceInstruction (CustomerID, PaymentID, EmployeeID, OrganizationID, InvoiceNo, InvoiceDate, " & _
                "CollectionDate, InvoicePerID, InvoiceAttention, InvoiceTo, InvoiceAddress, InvoiceRemark) VALUES (@CustomerID, @PaymentID, @EmployeeID, " & _
                "@OrganizationID, @InvoiceNo, @InvoiceDate, @CollectionDate, @InvoicePerID, @InvoiceAttention, @InvoiceTo, @InvoiceAddress, @Remark)", _
                "@CustomerID", iCustomerID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, _
                "@InvoiceNo", sInvoiceNo, "@InvoiceDate", yInvoiceDate.Date, "@CollectionDate", yCollectionDate.Date, "@InvoicePerID", iInvoicePerID, _
                "@InvoiceAttention", sInvoiceAttention, "@InvoiceTo", sInvoiceTo, "@InvoiceAddress", tInvoiceAddress, "@Remark", tInvoiceRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新客戶發票指示")
        End Try
    End Sub

    Public Sub 更客戶發票指示(ByVal iInvoiceInstID As Integer, ByVal iPaymentID As Short, ByVal iEmployeeID As Integer, ByVal yInvoiceDate As Date, _
                              ByVal yCollectionDate As Date, ByVal iInvoicePerID As Integer, ByVal sInvoiceAttention As String, _
                              ByVal sInvoiceTo As String, ByVal tInvoiceAddress As String, ByVal tInvoiceRemark As String, ByVal ePopMessage As ePOP)
        ' Customer, organization and number are fixed once the invoice is opened. Its lines and
        ' their discount sums are not touched.
        sbrExecute(ePopMessage, "更客戶發票指示", "UPDATE CustomerInvoiceInstruction SET PaymentID = @PaymentID, EmployeeID = @EmployeeID, " & _
            "InvoiceDate = @InvoiceDate, CollectionDate = @CollectionDate, InvoicePerID = @InvoicePerID, InvoiceAttention = @InvoiceAttention, " & _
            "InvoiceTo = @InvoiceTo, InvoiceAddress = @InvoiceAddress, InvoiceRemark = @Remark WHERE InvoiceInstID = @InvoiceInstID", _
            "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@InvoiceDate", yInvoiceDate.Date, "@CollectionDate", yCollectionDate.Date, _
            "@InvoicePerID", iInvoicePerID, "@InvoiceAttention", sInvoiceAttention, "@InvoiceTo", sInvoiceTo, "@InvoiceAddress", tInvoiceAddress, _
            "@Remark", tInvoiceRemark, "@InvoiceInstID", iInvoiceInstID)
    End Sub

    ''' <summary>Removes an invoice; any lines it still holds are deleted and their delivery lines marked not invoiced.</summary>
    Public Sub 除客戶發票指示(ByVal iInvoiceInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The lines are removed first through sbrSalUninvoice, which also marks their delivery
            ' lines not invoiced. The delivery headers' InvoiceDone flags are not re-checked here,
            ' unlike in the 刪去…驗… members.
            sbrSalUninvoice(fcnDataTable("SELECT InvoiceID, DeliveryID FROM CustomerInvoice WHERE InvoiceInstID = @InvoiceInstID", "@InvoiceInstID", iInvoiceInstID))
            fcnExecute("DELETE FROM CustomerInvoiceInstruction WHERE InvoiceInstID = @InvoiceInstID", "@InvoiceInstID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除客戶發票指示")
        End Try
    End Sub

    ''' <summary>Reads a customer invoice into the p* fields; with no such invoice they are cleared and pbDataRead is False.</summary>
    Public Sub 讀客戶發票指示(ByVal iInvoiceInstID As Integer)
        ' This follows the same pattern as the other reads.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM CustomerInvoiceInstruction WHERE InvoiceInstID = @InvoiceInstID", "@InvoiceInstID", iInvoiceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀客戶發票指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' On a miss the shared invoice party fields and the collection and received fields are
            ' cleared along with the invoice's own.
            piInvoiceInstID = 0 : pyInvoiceDate = Today : pyCollectionDate = Today : piInvoicePerID = 0 : psInvoiceAttention = "" : psInvoiceTo = ""
            ptInvoiceAddress = "" : ptInvoiceRemark = "" : pmInvoiceInstAmount = 0 : pmInvoiceInstReceived = 0 : pbInvoiceInstPrint = False
            sbrSalReadParty(0, 0)
        Else
            piInvoiceInstID = CInt(rwInst("InvoiceInstID"))
            pyInvoiceDate = fcnDate(rwInst("InvoiceDate"))
            pyCollectionDate = fcnDate(rwInst("CollectionDate"))
            piInvoicePerID = CInt(rwInst("InvoicePerID"))
            psInvoiceAttention = fcnText(rwInst("InvoiceAttention"))
            psInvoiceTo = fcnText(rwInst("InvoiceTo"))
            ptInvoiceAddress = fcnText(rwInst("InvoiceAddress"))
            ptInvoiceRemark = fcnText(rwInst("InvoiceRemark"))
            ' The amount and received figures are the stored columns, not computed from the lines.
            pmInvoiceInstAmount = fcnDecimal(rwInst("InvoiceInstAmount"))
            pmInvoiceInstReceived = fcnDecimal(rwInst("InvoiceInstReceived"))
            pbInvoiceInstPrint = CBool(rwInst("InvoiceInstPrint"))
            ' The customer and payment go to the shared party fields.
            sbrSalReadParty(CInt(rwInst("CustomerID")), CShort(rwInst("PaymentID")))
        End If
    End Sub

    Public Function 取客戶發票指示證(ByVal sInvoiceNo As String) As Integer
        ' The number alone selects the invoice, with no organization filter.
        Return fcnSalID("取客戶發票指示證", "SELECT InvoiceInstID FROM CustomerInvoiceInstruction WHERE InvoiceNo = @InvoiceNo", "@InvoiceNo", sInvoiceNo)
    End Function

    Public Function 取最後客戶發票指示證(ByVal iOrganizationID As Short) As Integer
        ' This is the highest InvoiceInstID in the organization, or 0 when there is none or the
        ' query fails.
        Return fcnSalID("取最後客戶發票指示證", "SELECT MAX(InvoiceInstID) FROM CustomerInvoiceInstruction WHERE OrganizationID = @OrganizationID", _
                        "@OrganizationID", iOrganizationID)
    End Function

    Public Sub 標客戶發票指示已列印(ByVal iInvoiceInstID As Integer, ByVal bInvoiceInstPrint As Boolean)
        ' Errors always use ALL mode.
        sbrExecute(ePOP.ALL, "標客戶發票指示已列印", "UPDATE CustomerInvoiceInstruction SET InvoiceInstPrint = @Print WHERE InvoiceInstID = @InvoiceInstID", _
                      "@Print", bInvoiceInstPrint, "@InvoiceInstID", iInvoiceInstID)
    End Sub

    ''' <summary>The invoice's total: each line's discount sum with the tax and GST of the offer its order price came from.</summary>
    Public Function 算客戶發票指示_稅後小總額(ByVal iInvoiceInstID As Integer) As Decimal
        Try
            ' Each line uses the InvoiceDiscountSum stored when it was invoiced, times (1 + tax +
            ' GST) of the offer behind its order price, with 0 when there is none. A discount sum
            ' of 90.00 at 0.05 tax and 0.07 GST gives 100.80. No surcharge is added.
            Return fcnDecimal(fcnScalar("SELECT SUM(CustomerInvoice.InvoiceDiscountSum * (1 + COALESCE(Offer.OfferTax, 0) + COALESCE(Offer.OfferGST, 0))) " & _
                "FROM CustomerInvoice INNER JOIN DeliveryOrder ON CustomerInvoice.DeliveryID = DeliveryOrder.DeliveryID INNER JOIN CustomerOrder ON " & _
                "DeliveryOrder.OrderID = CustomerOrder.OrderID LEFT JOIN UnitPrice ON CustomerOrder.PriceID = UnitPrice.PriceID LEFT JOIN Offer ON " & _
                "UnitPrice.OfferID = Offer.OfferID WHERE CustomerInvoice.InvoiceInstID = @InvoiceInstID", "@InvoiceInstID", iInvoiceInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算客戶發票指示_稅後小總額")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' SQL of the delivery lines not invoiced with their discount sum: the delivered share of the order line's
    ''' amount less the order discount.
    ''' </summary>
    Private Function fcnSalUninvoicedDeliveries(ByVal sWhere As String) As String
        ' sWhere is pasted into the SQL text; both callers pass a fixed condition on @ID.
        ' Delivering 4 of 10 at 5.00 with charge 0.10 and fee 2.00 gives 22.80, and a 0.10 order
        ' discount makes it 20.52.
        Return "SELECT DeliveryOrder.DeliveryID, " & fcnSalOrderExtended("DeliveryOrder.DeliveryQuantity") & _
               " * (1 - CustomerOrderInstruction.OrderDiscount) AS DeliveryDiscountSum FROM DeliveryOrder INNER JOIN CustomerOrder ON " & _
               "DeliveryOrder.OrderID = CustomerOrder.OrderID INNER JOIN CustomerOrderInstruction ON CustomerOrder.OrderInstID = " & _
               "CustomerOrderInstruction.OrderInstID WHERE DeliveryOrder.InvoiceDone = 0 AND " & sWhere & " ORDER BY DeliveryOrder.DeliveryID"
    End Function

    ''' <summary>Adds a delivery line to the invoice and marks it invoiced.</summary>
    Public Sub 增客戶發票_標產品交貨_已發票及解決(ByVal iInvoiceInstID As Integer, ByVal iDeliveryID As Integer, ByVal mInvoiceDiscountSum As Decimal, _
                                                  ByVal tInvoiceNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The discount sum is taken as the caller passes it. This entry point does not check
            ' InvoiceDone first, while the bulk ones select only lines with InvoiceDone 0.
            sbrSalInvoiceDelivery(iInvoiceInstID, iDeliveryID, mInvoiceDiscountSum, tInvoiceNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增客戶發票_標產品交貨_已發票及解決")
        End Try
    End Sub

    ''' <summary>Adds every line of a delivery not yet invoiced to the invoice, at its discount sum, and marks them invoiced.</summary>
    Public Sub 增加客戶發票_依產品交貨指示_標產品交貨_已發票及解決(ByVal iInvoiceInstID As Integer, ByVal iDeliveryInstID As Integer, _
                                                                ByVal tInvoiceNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Every line of the delivery not yet invoiced is added at its computed discount sum.
            ' The delivery header's InvoiceDone is not re-checked here.
            For Each rwDelivery As DataRow In fcnDataTable(fcnSalUninvoicedDeliveries("DeliveryOrder.DeliveryInstID = @ID"), "@ID", iDeliveryInstID).Rows
                sbrSalInvoiceDelivery(iInvoiceInstID, CInt(rwDelivery("DeliveryID")), fcnDecimal(rwDelivery("DeliveryDiscountSum")), tInvoiceNote)
            Next
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增加客戶發票_依產品交貨指示_標產品交貨_已發票及解決")
        End Try
    End Sub

    ''' <summary>Adds every delivery line of a customer order not yet invoiced to the invoice, at its discount sum, and marks them invoiced.</summary>
    Public Sub 增加客戶發票_依客戶訂單指示_標產品交貨_已發票及解決(ByVal iInvoiceInstID As Integer, ByVal iOrderInstID As Integer, _
                                                                ByVal tInvoiceNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The same applies here, across every delivery that holds lines of the order. An error
            ' stops the loop, and lines already added stay invoiced.
            For Each rwDelivery As DataRow In fcnDataTable(fcnSalUninvoicedDeliveries("CustomerOrder.OrderInstID = @ID"), "@ID", iOrderInstID).Rows
                sbrSalInvoiceDelivery(iInvoiceInstID, CInt(rwDelivery("DeliveryID")), fcnDecimal(rwDelivery("DeliveryDiscountSum")), tInvoiceNote)
            Next
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增加客戶發票_依客戶訂單指示_標產品交貨_已發票及解決")
        End Try
    End Sub

    ''' <summary>Deletes an invoice line and marks its delivery line not invoiced.</summary>
    Public Sub 刪客戶發票_標產品交貨_已發票及解決(ByVal iInvoiceID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' When no invoice line has that ID, the table is empty and nothing changes.
            sbrSalUninvoice(fcnDataTable("SELECT InvoiceID, DeliveryID FROM CustomerInvoice WHERE InvoiceID = @InvoiceID", "@InvoiceID", iInvoiceID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪客戶發票_標產品交貨_已發票及解決")
        End Try
    End Sub

    ''' <summary>Deletes the invoice's lines of a delivery and marks them not invoiced.</summary>
    Public Sub 刪去客戶發票_依產品交貨指示_標產品交貨_已發票及解決(ByVal iInvoiceInstID As Integer, ByVal iDeliveryInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only this invoice's lines whose delivery line belongs to the given delivery are
            ' undone. The delivery header's InvoiceDone is not re-checked.
            sbrSalUninvoice(fcnDataTable("SELECT CustomerInvoice.InvoiceID, CustomerInvoice.DeliveryID FROM CustomerInvoice INNER JOIN DeliveryOrder ON " & _
                "CustomerInvoice.DeliveryID = DeliveryOrder.DeliveryID WHERE CustomerInvoice.InvoiceInstID = @InvoiceInstID AND " & _
                "DeliveryOrder.DeliveryInstID = @DeliveryInstID", "@InvoiceInstID", iInvoiceInstID, "@DeliveryInstID", iDeliveryInstID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去客戶發票_依產品交貨指示_標產品交貨_已發票及解決")
        End Try
    End Sub

    ''' <summary>Deletes the invoice's lines of a customer order, marks them not invoiced and checks their deliveries' invoiced state again.</summary>
    Public Sub 刪去客戶發票_依客戶訂單指示_標產品交貨_已發票及解決_驗產品交貨指示_已發票(ByVal iInvoiceInstID As Integer, ByVal iOrderInstID As Integer, _
                                                                                      ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' DeliveryInstID is selected so that sbrSalCheckDeliveriesInvoiced can re-check each
            ' delivery concerned.
            Dim dtLines As DataTable = fcnDataTable("SELECT CustomerInvoice.InvoiceID, CustomerInvoice.DeliveryID, DeliveryOrder.DeliveryInstID FROM " & _
                "CustomerInvoice INNER JOIN DeliveryOrder ON CustomerInvoice.DeliveryID = DeliveryOrder.DeliveryID INNER JOIN CustomerOrder ON " & _
                "DeliveryOrder.OrderID = CustomerOrder.OrderID WHERE CustomerInvoice.InvoiceInstID = @InvoiceInstID AND CustomerOrder.OrderInstID = @OrderInstID", _
                "@InvoiceInstID", iInvoiceInstID, "@OrderInstID", iOrderInstID)
            ' Undoing has to come before the check, so the counts see InvoiceDone 0. If a delivery
            ' had 3 lines all invoiced and one is undone, its header goes back to not invoiced.
            sbrSalUninvoice(dtLines)
            sbrSalCheckDeliveriesInvoiced(dtLines)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去客戶發票_依客戶訂單指示_標產品交貨_已發票及解決_驗產品交貨指示_已發票")
        End Try
    End Sub

    ''' <summary>Deletes every line of the invoice, marks them not invoiced and checks their deliveries' invoiced state again.</summary>
    Public Sub 刪去客戶發票_依客戶發票指示_標產品交貨_已發票_驗產品交貨指示_已發票及解決(ByVal iInvoiceInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The selection covers every line of the invoice, with the delivery each belongs to.
            ' The invoice header itself stays.
            Dim dtLines As DataTable = fcnDataTable("SELECT CustomerInvoice.InvoiceID, CustomerInvoice.DeliveryID, DeliveryOrder.DeliveryInstID FROM " & _
                "CustomerInvoice INNER JOIN DeliveryOrder ON CustomerInvoice.DeliveryID = DeliveryOrder.DeliveryID WHERE CustomerInvoice.InvoiceInstID = @ID", _
                "@ID", iInvoiceInstID)
            ' The same order of steps applies: undo the lines first, then re-check the deliveries.
            sbrSalUninvoice(dtLines)
            sbrSalCheckDeliveriesInvoiced(dtLines)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去客戶發票_依客戶發票指示_標產品交貨_已發票_驗產品交貨指示_已發票及解決")
        End Try
    End Sub

    ''' <summary>Marks a delivery invoiced when it has lines and all of them are invoiced.</summary>
    Public Sub 驗產品交貨指示_已發票(ByVal iDeliveryInstID As Integer)
        Try
            ' All lines and the not-invoiced ones are counted, so a delivery without lines is not
            ' marked invoiced.
            Dim iLines As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @ID", "@ID", iDeliveryInstID))
            Dim iOpen As Integer = fcnSalInteger(fcnScalar("SELECT COUNT(*) FROM DeliveryOrder WHERE DeliveryInstID = @ID AND InvoiceDone = 0", _
                                                           "@ID", iDeliveryInstID))
            ' With 3 lines all invoiced the flag is True. A single open line, or no lines, gives
            ' False.
            fcnExecute("UPDATE DeliveryOrderInstruction SET InvoiceDone = @Done WHERE DeliveryInstID = @ID", "@Done", iLines > 0 And iOpen = 0, _
                       "@ID", iDeliveryInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗產品交貨指示_已發票")
        End Try
    End Sub

    ''' <summary>Checks the invoiced state of every delivery that holds lines of the customer order.</summary>
    Public Sub 驗產品交貨指示_已發票_依客戶訂單指示(ByVal iOrderInstID As Integer)
        Try
            ' DISTINCT returns each delivery once; the helper would also skip repeats.
            sbrSalCheckDeliveriesInvoiced(fcnDataTable("SELECT DISTINCT DeliveryOrder.DeliveryInstID FROM DeliveryOrder INNER JOIN CustomerOrder ON " & _
                "DeliveryOrder.OrderID = CustomerOrder.OrderID WHERE CustomerOrder.OrderInstID = @OrderInstID", "@OrderInstID", iOrderInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗產品交貨指示_已發票_依客戶訂單指示")
        End Try
    End Sub

    Private Sub sbrSalInvoiceDelivery(ByVal iInvoiceInstID As Integer, ByVal iDeliveryID As Integer, ByVal mInvoiceDiscountSum As Decimal, _
                                      ByVal tInvoiceNote As String)
        ' The discount sum is frozen in the invoice line. Later changes to the order's price,
        ' quantity or discount do not alter it.
        fcnInsert("INSERT INTO CustomerInvoice (InvoiceInstID, DeliveryID, InvoiceDiscountSum, InvoiceNote) VALUES (@InvoiceInstID, @DeliveryID, " & _
                  "@DiscountSum, @Note)", "@InvoiceInstID", iInvoiceInstID, "@DeliveryID", iDeliveryID, "@DiscountSum", mInvoiceDiscountSum, _
                  "@Note", tInvoiceNote)
        ' Only the delivery line is flagged. Its header's InvoiceDone waits for 驗產品交貨指示_已發票.
        fcnExecute("UPDATE DeliveryOrder SET InvoiceDone = 1 WHERE DeliveryID = @DeliveryID", "@DeliveryID", iDeliveryID)
    End Sub

    ''' <summary>Deletes the invoice lines (InvoiceID, DeliveryID) and marks their delivery lines not invoiced.</summary>
    Private Sub sbrSalUninvoice(ByVal dtLines As DataTable)
        ' The table must carry InvoiceID and DeliveryID columns. Each row deletes its invoice line
        ' and then frees its delivery line. An error part way through leaves the earlier rows
        ' undone.
        For Each rwLine As DataRow In dtLines.Rows
            fcnExecute("DELETE FROM CustomerInvoice WHERE InvoiceID = @InvoiceID", "@InvoiceID", rwLine("InvoiceID"))
            fcnExecute("UPDATE DeliveryOrder SET InvoiceDone = 0 WHERE DeliveryID = @DeliveryID", "@DeliveryID", rwLine("DeliveryID"))
        Next
    End Sub

    Private Sub sbrSalCheckDeliveriesInvoiced(ByVal dtLines As DataTable)
        ' The ArrayList holds boxed Integers. Contains compares them with Equals, so a repeated
        ' DeliveryInstID is recognized even though it is a new box.
        Dim alChecked As New ArrayList
        For Each rwLine As DataRow In dtLines.Rows
            Dim iDeliveryInstID As Integer = CInt(rwLine("DeliveryInstID"))
            ' Each delivery is checked once, however many of the given lines belong to it. The
            ' table must carry a DeliveryInstID column.
            If Not alChecked.Contains(iDeliveryInstID) Then
                alChecked.Add(iDeliveryInstID)
                驗產品交貨指示_已發票(iDeliveryInstID)
            End If
        Next
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Direct product sales
    '-----------------------------------------------------------------------------------------------------
#Region "Product sale"

    ''' <summary>Opens a product sale; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新產品銷售指示(ByVal iCustomerID As Integer, ByVal iCurrencyID As Short, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sSaleNo As String, ByVal ySaleDate As Date, _
                              ByVal cSaleTax As Decimal, ByVal cSaleGST As Decimal, ByVal mSaleSurcharge As Decimal, ByVal cSaleDiscount As Decimal, _
                              ByVal iSalePerID As Integer, ByVal sSaleAttention As String, ByVal sSaleTo As String, ByVal tSaleAddress As String, _
                              ByVal iSendCusID As Integer, ByVal iSendPerID As Integer, ByVal sSendAttention As String, ByVal sSendTo As String, _
                              ByVal tSendAddress As String, ByVal sCollectionNo As String, ByVal tSaleRemark As String, ByVal bUseOfferPrice As Boolean, _
                              ByVal ePopMessage As ePOP)
        ' Both flags are reset first.
        pbSuccess = True
        pbExist = False
        Try
            ' Sale numbers are unique within an organization.
            If fcnExists("SELECT COUNT(*) FROM ProductSaleInstruction WHERE SaleNo = @SaleNo AND OrganizationID = @OrganizationID", _
                            "@SaleNo", sSaleNo, "@OrganizationID", iOrganizationID) Then
                pbExist = True
                Throw New Exception("Sale No '" & sSaleNo & "' already exists.")
            End If
            ' The collection number can be set when the sale is opened. The amount, received and
            ' collection-done fields are not part of this insert and are set by the 驗已收錢 members.
            piSaleInstID = fcnInsert("INSERT INTO ProductSaleInstruction (CustomerID, CurrencyID, ShipID, PaymentID, EmployeeID, OrganizationID, SaleNo, " & _
                "SaleDate, SaleTax, SaleGST, SaleSurcharge, SaleDiscount, SalePerID, SaleAttention, SaleTo, SaleAddress, SendCusID, SendPerID, " & _
                "SendAttention, SendTo, SendAddress, CollectionNo, SaleRemark, UseOfferPrice) VALUES (@CustomerID, @CurrencyID, @ShipID, @PaymentID, " & _
                "@EmployeeID, @OrganizationID, @SaleNo, @SaleDate, @Tax, @GST, @Surcharge, @Discount, @SalePerID, @SaleAttention, @SaleTo, " & _
                "@SaleAddress, @SendCusID, @SendPerID, @SendAttention, @SendTo, @SendAddress, @CollectionNo, @Remark, @UseOfferPrice)", _
                "@CustomerID", iCustomerID, "@CurrencyID", iCurrencyID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, _
                "@OrganizationID", iOrganizationID, "@SaleNo", sSaleNo, "@SaleDate", ySaleDate.Date, "@Tax", cSaleTax, "@GST", cSaleGST, _
                "@Surcharge", mSaleSurcharge, "@Discount", cSaleDiscount, "@SalePerID", iSalePerID, "@SaleAttention", sSaleAttention, _
                "@SaleTo", sSaleTo, "@SaleAddress", tSaleAddress, "@SendCusID", iSendCusID, "@SendPerID", iSendPerID, _
                "@SendAttention", sSendAttention, "@SendTo", sSendTo, "@SendAddress", tSendAddress, "@CollectionNo", sCollectionNo, _
                "@Remark", tSaleRemark, "@UseOfferPrice", bUseOfferPrice)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新產品銷售指示")
        End Try
    End Sub

    Public Sub 更產品銷售指示(ByVal iSaleInstID As Integer, ByVal iCustomerID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal ySaleDate As Date, ByVal cSaleTax As Decimal, ByVal cSaleGST As Decimal, _
                              ByVal mSaleSurcharge As Decimal, ByVal cSaleDiscount As Decimal, ByVal iSalePerID As Integer, _
                              ByVal sSaleAttention As String, ByVal sSaleTo As String, ByVal tSaleAddress As String, ByVal iSendCusID As Integer, _
                              ByVal iSendPerID As Integer, ByVal sSendAttention As String, ByVal sSendTo As String, ByVal tSendAddress As String, _
                              ByVal sCollectionNo As String, ByVal tSaleRemark As String, ByVal bUseOfferPrice As Boolean, ByVal ePopMessage As ePOP)
        ' Unlike the order update, this one can change the customer. Currency, organization and
        ' number stay fixed. The stored total is not recomputed after tax, discount or surcharge
        ' change.
        sbrExecute(ePopMessage, "更產品銷售指示", "UPDATE ProductSaleInstruction SET CustomerID = @CustomerID, ShipID = @ShipID, PaymentID = @PaymentID, " & _
            "EmployeeID = @EmployeeID, SaleDate = @SaleDate, SaleTax = @Tax, SaleGST = @GST, SaleSurcharge = @Surcharge, SaleDiscount = @Discount, " & _
            "SalePerID = @SalePerID, SaleAttention = @SaleAttention, SaleTo = @SaleTo, SaleAddress = @SaleAddress, SendCusID = @SendCusID, " & _
            "SendPerID = @SendPerID, SendAttention = @SendAttention, SendTo = @SendTo, SendAddress = @SendAddress, CollectionNo = @CollectionNo, " & _
            "SaleRemark = @Remark, UseOfferPrice = @UseOfferPrice WHERE SaleInstID = @SaleInstID", _
            "@CustomerID", iCustomerID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@SaleDate", ySaleDate.Date, _
            "@Tax", cSaleTax, "@GST", cSaleGST, "@Surcharge", mSaleSurcharge, "@Discount", cSaleDiscount, "@SalePerID", iSalePerID, _
            "@SaleAttention", sSaleAttention, "@SaleTo", sSaleTo, "@SaleAddress", tSaleAddress, "@SendCusID", iSendCusID, "@SendPerID", iSendPerID, _
            "@SendAttention", sSendAttention, "@SendTo", sSendTo, "@SendAddress", tSendAddress, "@CollectionNo", sCollectionNo, _
            "@Remark", tSaleRemark, "@UseOfferPrice", bUseOfferPrice, "@SaleInstID", iSaleInstID)
    End Sub

    ''' <summary>Removes a product sale with its lines.</summary>
    Public Sub 除產品銷售指示(ByVal iSaleInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Lines go before the header.
            fcnExecute("DELETE FROM ProductSale WHERE SaleInstID = @SaleInstID", "@SaleInstID", iSaleInstID)
            fcnExecute("DELETE FROM ProductSaleInstruction WHERE SaleInstID = @SaleInstID", "@SaleInstID", iSaleInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除產品銷售指示")
        End Try
    End Sub

    ''' <summary>Reads a product sale into the p* fields; with no such sale they are cleared and pbDataRead is False.</summary>
    Public Sub 讀產品銷售指示(ByVal iSaleInstID As Integer)
        ' This follows the same pattern as the other reads.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM ProductSaleInstruction WHERE SaleInstID = @SaleInstID", "@SaleInstID", iSaleInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀產品銷售指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' On a miss the shared currency and ship fields and the shared collection fields are
            ' cleared as well.
            piSaleInstID = 0 : piCurrencyID = 0 : piShipID = 0 : pySaleDate = Today : pcSaleTax = 0 : pcSaleGST = 0 : pmSaleSurcharge = 0
            pcSaleDiscount = 0 : piSalePerID = 0 : psSaleAttention = "" : psSaleTo = "" : ptSaleAddress = "" : piSendCusID = 0 : piSendPerID = 0
            psSendAttention = "" : psSendTo = "" : ptSendAddress = "" : psCollectionNo = "" : ptSaleRemark = "" : pbUseOfferPrice = False
            pmSaleInstAmount = 0 : pmSaleInstReceived = 0 : pbSaleCollectionDone = False : pbSaleInstPrint = False
            sbrSalReadParty(0, 0)
        Else
            piSaleInstID = CInt(rwInst("SaleInstID"))
            ' The sale's currency goes to the shared piCurrencyID.
            piCurrencyID = CShort(rwInst("CurrencyID"))
            piShipID = CShort(rwInst("ShipID"))
            pySaleDate = fcnDate(rwInst("SaleDate"))
            pcSaleTax = fcnDecimal(rwInst("SaleTax"))
            pcSaleGST = fcnDecimal(rwInst("SaleGST"))
            pmSaleSurcharge = fcnDecimal(rwInst("SaleSurcharge"))
            pcSaleDiscount = fcnDecimal(rwInst("SaleDiscount"))
            piSalePerID = CInt(rwInst("SalePerID"))
            psSaleAttention = fcnText(rwInst("SaleAttention"))
            psSaleTo = fcnText(rwInst("SaleTo"))
            ptSaleAddress = fcnText(rwInst("SaleAddress"))
            piSendCusID = CInt(rwInst("SendCusID"))
            piSendPerID = CInt(rwInst("SendPerID"))
            psSendAttention = fcnText(rwInst("SendAttention"))
            psSendTo = fcnText(rwInst("SendTo"))
            ptSendAddress = fcnText(rwInst("SendAddress"))
            psCollectionNo = fcnText(rwInst("CollectionNo"))
            ptSaleRemark = fcnText(rwInst("SaleRemark"))
            pbUseOfferPrice = CBool(rwInst("UseOfferPrice"))
            ' The amount, received and collection-done values come from the stored columns that
            ' the 驗已收錢 members maintain.
            pmSaleInstAmount = fcnDecimal(rwInst("SaleInstAmount"))
            pmSaleInstReceived = fcnDecimal(rwInst("SaleInstReceived"))
            pbSaleCollectionDone = CBool(rwInst("SaleCollectionDone"))
            pbSaleInstPrint = CBool(rwInst("SaleInstPrint"))
            ' The customer and payment go to the shared party fields.
            sbrSalReadParty(CInt(rwInst("CustomerID")), CShort(rwInst("PaymentID")))
        End If
    End Sub

    Public Function 取產品銷售指示證(ByVal sSaleNo As String) As Integer
        ' The number alone selects the sale, with no organization filter.
        Return fcnSalID("取產品銷售指示證", "SELECT SaleInstID FROM ProductSaleInstruction WHERE SaleNo = @SaleNo", "@SaleNo", sSaleNo)
    End Function

    Public Function 取最後產品銷售指示證(ByVal iOrganizationID As Short) As Integer
        ' This is the highest SaleInstID in the organization, or 0 when there is none or the query
        ' fails.
        Return fcnSalID("取最後產品銷售指示證", "SELECT MAX(SaleInstID) FROM ProductSaleInstruction WHERE OrganizationID = @OrganizationID", _
                        "@OrganizationID", iOrganizationID)
    End Function

    Public Sub 標產品銷售指示已列印(ByVal iSaleInstID As Integer, ByVal bSaleInstPrint As Boolean)
        ' Errors always use ALL mode.
        sbrExecute(ePOP.ALL, "標產品銷售指示已列印", "UPDATE ProductSaleInstruction SET SaleInstPrint = @Print WHERE SaleInstID = @SaleInstID", _
                      "@Print", bSaleInstPrint, "@SaleInstID", iSaleInstID)
    End Sub

    Public Sub 增產品銷售(ByVal iSaleInstID As Integer, ByVal iProductID As Integer, ByVal dSaleQuantity As Decimal, ByVal mSalePrice As Decimal, _
                          ByVal mSaleFee As Decimal, ByVal cSaleCharge As Decimal, ByVal tSaleNote As String, ByVal bShipFromStock As Boolean, _
                          ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Price, fee and charge come from the caller, with no lookup in UnitPrice. Stock is
            ' not moved here, and the stored total is not updated.
            fcnInsert("INSERT INTO ProductSale (SaleInstID, ProductID, SaleQuantity, SalePrice, SaleFee, SaleCharge, SaleNote, ShipFromStock) VALUES " & _
                      "(@SaleInstID, @ProductID, @Quantity, @Price, @Fee, @Charge, @Note, @ShipFromStock)", _
                      "@SaleInstID", iSaleInstID, "@ProductID", iProductID, "@Quantity", dSaleQuantity, "@Price", mSalePrice, "@Fee", mSaleFee, _
                      "@Charge", cSaleCharge, "@Note", tSaleNote, "@ShipFromStock", bShipFromStock)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增產品銷售")
        End Try
    End Sub

    Public Sub 改產品銷售(ByVal iSaleID As Integer, ByVal dSaleQuantity As Decimal, ByVal mSalePrice As Decimal, ByVal mSaleFee As Decimal, _
                          ByVal cSaleCharge As Decimal, ByVal tSaleNote As String, ByVal bShipFromStock As Boolean, ByVal ePopMessage As ePOP)
        ' The stored total and collection flag are left until 更產品銷售指示總額_驗已收錢 runs again.
        sbrExecute(ePopMessage, "改產品銷售", "UPDATE ProductSale SET SaleQuantity = @Quantity, SalePrice = @Price, SaleFee = @Fee, SaleCharge = @Charge, " & _
            "SaleNote = @Note, ShipFromStock = @ShipFromStock WHERE SaleID = @SaleID", "@Quantity", dSaleQuantity, "@Price", mSalePrice, _
            "@Fee", mSaleFee, "@Charge", cSaleCharge, "@Note", tSaleNote, "@ShipFromStock", bShipFromStock, "@SaleID", iSaleID)
    End Sub

    Public Sub 刪產品銷售(ByVal iSaleID As Integer, ByVal ePopMessage As ePOP)
        ' Deleting a line does not update the stored total.
        sbrExecute(ePopMessage, "刪產品銷售", "DELETE FROM ProductSale WHERE SaleID = @SaleID", "@SaleID", iSaleID)
    End Sub

    ''' <summary>The sale's lines, as table "dtSaleDetail".</summary>
    Public Function 選產品銷售(ByVal iSaleInstID As Integer) As DataSet
        ' All lines of the sale are returned in SaleID order, with every column.
        Return fcnSalDataSet("dtSaleDetail", "選產品銷售", ePOP.ALL, "SELECT * FROM ProductSale WHERE SaleInstID = @SaleInstID ORDER BY SaleID", _
                             "@SaleInstID", iSaleInstID)
    End Function

    ''' <summary>
    ''' The sale's lines with their charge and fee, less the sale discount, with the sale's tax and GST
    ''' (2 at 50.00, 10 % discount, 5 % tax: 94.50).
    ''' </summary>
    Public Function 算產品銷售指示稅後小計(ByVal iSaleInstID As Integer) As Decimal
        Try
            ' Unlike the order line amount, the fee is added whole to each line rather than spread
            ' by quantity, and tax comes from the sale header rather than an offer. 2 at 50.00
            ' with discount 0.10 and tax 0.05 gives 94.50; adding a 3.00 fee gives 103 × 0.9 ×
            ' 1.05 = 97.335.
            Return fcnDecimal(fcnScalar("SELECT SUM((ProductSale.SaleQuantity * ProductSale.SalePrice * (1 + ProductSale.SaleCharge) + ProductSale.SaleFee) " & _
                "* (1 - ProductSaleInstruction.SaleDiscount) * (1 + ProductSaleInstruction.SaleTax + ProductSaleInstruction.SaleGST)) FROM ProductSale " & _
                "INNER JOIN ProductSaleInstruction ON ProductSale.SaleInstID = ProductSaleInstruction.SaleInstID WHERE ProductSale.SaleInstID = @SaleInstID", _
                "@SaleInstID", iSaleInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算產品銷售指示稅後小計")
            Return 0
        End Try
    End Function

    ''' <summary>The sale's total: its subtotal after tax plus the surcharge.</summary>
    Public Function 算產品銷售指示稅後總額(ByVal iSaleInstID As Integer) As Decimal
        Try
            ' The subtotal member catches its own errors and returns 0. The surcharge is still
            ' added after a failed subtotal, and only a failing surcharge query reaches this
            ' catch.
            Return 算產品銷售指示稅後小計(iSaleInstID) + fcnDecimal(fcnScalar("SELECT SaleSurcharge FROM ProductSaleInstruction WHERE SaleInstID = @SaleInstID", _
                                                                              "@SaleInstID", iSaleInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算產品銷售指示稅後總額")
            Return 0
        End Try
    End Function

    ''' <summary>Stores the sale's total and marks it collected when what is received covers it.</summary>
    Public Sub 更產品銷售指示總額_驗已收錢(ByVal iSaleInstID As Integer, ByVal mSaleInstAmount As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The stored received figure is read first, so the collection flag is judged against
            ' the new amount. If 94.50 has been received and the amount is 94.50, the sale counts
            ' as collected.
            Dim mReceived As Decimal = fcnDecimal(fcnScalar("SELECT SaleInstReceived FROM ProductSaleInstruction WHERE SaleInstID = @SaleInstID", _
                                                               "@SaleInstID", iSaleInstID))
            ' An amount of 0 or less never counts as collected, even when money has been received.
            fcnExecute("UPDATE ProductSaleInstruction SET SaleInstAmount = @Amount, SaleCollectionDone = @Done WHERE SaleInstID = @SaleInstID", _
                       "@Amount", mSaleInstAmount, "@Done", mReceived >= mSaleInstAmount And mSaleInstAmount > 0, "@SaleInstID", iSaleInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更產品銷售指示總額_驗已收錢")
        End Try
    End Sub

    ''' <summary>Stores what the sale has received (and its collection number) and marks it collected when that covers the total.</summary>
    Public Sub 更產品銷售指示收錢_驗已收錢(ByVal iSaleInstID As Integer, ByVal sCollectionNo As String, ByVal mSaleInstReceived As Decimal, _
                                           ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' This is the counterpart of the total update: the new received figure is judged
            ' against the stored amount. With 99.50 due, 50.00 received leaves it open and 100.00
            ' closes it. Both members recompute the flag, so the order in which they are called
            ' does not matter.
            Dim mAmount As Decimal = fcnDecimal(fcnScalar("SELECT SaleInstAmount FROM ProductSaleInstruction WHERE SaleInstID = @SaleInstID", _
                                                             "@SaleInstID", iSaleInstID))
            ' The collection number is overwritten along with the received figure on every call.
            fcnExecute("UPDATE ProductSaleInstruction SET CollectionNo = @CollectionNo, SaleInstReceived = @Received, SaleCollectionDone = @Done " & _
                       "WHERE SaleInstID = @SaleInstID", "@CollectionNo", sCollectionNo, "@Received", mSaleInstReceived, _
                       "@Done", mSaleInstReceived >= mAmount And mAmount > 0, "@SaleInstID", iSaleInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更產品銷售指示收錢_驗已收錢")
        End Try
    End Sub

#End Region

End Class
