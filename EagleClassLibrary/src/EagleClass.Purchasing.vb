''' <summary>
''' Purchasing and warehousing: supplier quotations and material costs, purchase orders, material
''' receipts, supplier bills, direct material buying, discrepancy notes, and the material warehouse and
''' product store movements.
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Result fields filled by the 讀… members of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    ''' <summary>
    ''' piShipID is filled by 讀採購訂單指示, 讀材料報價 and 讀材料購買指示 alike, so it holds the ship ID of whichever
    ''' of them ran last. Read it straight after the call it belongs to. None of the reads in this
    ''' area sets pcShipCharge or pmShipFee.
    ''' </summary>
    Public piShipID As Short, pcShipCharge As Decimal, pmShipFee As Decimal

    ''' <summary>
    ''' piQuoteID is set in two ways. 新材料報價 stores the ID that fcnInsert returns for the new
    ''' quotation, and 讀材料報價 stores the ID read, or 0 when none is found. piQuoteValid is a count of
    ''' days counted from the quote date; fcnPurQuoteExpired treats 0 or less as no limit.
    ''' </summary>
    Public piQuoteID As Integer, piQuoteValid As Short
    ''' <summary>
    ''' When 讀材料報價 finds no quotation it sets pyQuoteDate to Today, so check pbDataRead before
    ''' trusting the date.
    ''' </summary>
    Public pyQuoteDate As Date
    Public pcQuoteTax As Decimal, pcQuoteGST As Decimal
    Public ptQuoteRemark As String = ""
    ''' <summary>
    ''' pbQuoteExpired is the stored QuoteExpired column. Only 新材料報價 (at insert) and 驗材料報價過期 keep
    ''' that column up to date, so it can lag behind a quotation whose date or validity was changed
    ''' by 更材料報價. pbOldQuote is the stored OldQuote column, which only 驗材料報價已舊 writes.
    ''' </summary>
    Public pbQuoteExpired As Boolean, pbOldQuote As Boolean

    ''' <summary>
    ''' piPurchaseInstID takes the new ID from 新採購訂單指示, or the ID read by 讀採購訂單指示, which is 0 when
    ''' the order is not found.
    ''' </summary>
    Public piPurchaseInstID As Integer, piPurchasePerID As Integer
    Public piShipOrgID As Short, piShipPerID As Integer, piBillOrgID As Short, piBillPerID As Integer
    Public pyPurchaseDate As Date
    ''' <summary>
    ''' pmPurchaseInstDeposit is not read from a column. 讀採購訂單指示 works it out on each read through
    ''' fcnPurPurchaseDeposit, in the supplier's currency. pmPurchaseInstAmount is the stored total,
    ''' which only changes when 更採購訂單指示總額 or 更採購訂單指示 writes it.
    ''' </summary>
    Public pmPurchaseInstAmount As Decimal, pmPurchaseInstDeposit As Decimal, pcPurchaseDiscount As Decimal
    Public psPurchaseAttention As String = "", psShipAttention As String = "", psShipTo As String = ""
    Public psBillAttention As String = "", psBillTo As String = ""
    Public ptShipAddress As String = "", ptBillAddress As String = "", ptPurchaseRemark As String = ""
    ''' <summary>
    ''' pbPurchaseInstClear is the stored PurchaseInstClear flag. Only 驗採購訂單指示已收清 writes it, so it
    ''' reflects the receipts as of the last time that check ran.
    ''' </summary>
    Public pbBillAfterInstClear As Boolean, pbPurchaseInstPrint As Boolean, pbPurchaseInstClear As Boolean

    ''' <summary>
    ''' piReceiveInstID is set by 新材料接收指示 to the new receipt's ID and by 讀材料接收指示 to the ID read, or
    ''' 0 when none is found.
    ''' </summary>
    Public piReceiveInstID As Integer
    Public pyReceiveDate As Date
    Public ptReceiveRemark As String = ""

    ''' <summary>
    ''' piBillInstID is set by 新供應商帳單指示 and 讀供應商帳單指示. Debit notes live in the same
    ''' SupplierBillInstruction table, so a debit note's ID lands here too.
    ''' </summary>
    Public piBillInstID As Integer
    Public pyBillDate As Date
    ''' <summary>
    ''' pmBillInstAmount is the stored BillInstAmount, written by 更供應商帳單指示總額_驗已付款. It is not the
    ''' live sum of the bill lines; 算供應商帳單指示_稅後小總額 gives that sum.
    ''' </summary>
    Public pmBillInstAmount As Decimal
    Public pbDebitInstPrint As Boolean

    ''' <summary>
    ''' piBuyInstID is set by 新材料購買指示 to the new buying's ID and by 讀材料購買指示 to the ID read, or 0
    ''' when none is found.
    ''' </summary>
    Public piBuyInstID As Integer, piReceptionOrgID As Short, piReceptionPerID As Integer
    Public pyBuyDate As Date
    Public pcBuyTax As Decimal, pcBuyGST As Decimal, pcBuyDiscount As Decimal
    ''' <summary>
    ''' pmBuyInstAmount is the stored BuyInstAmount. The figure worked out from the lines plus the
    ''' surcharge comes from 算材料購買指示稅後總額 and only reaches the column through 更材料購買指示總額_驗已付錢.
    ''' </summary>
    Public pmBuySurcharge As Decimal, pmBuyInstAmount As Decimal
    Public psBuyFrom As String = "", psReceptionAttention As String = "", psReceptionOrganization As String = ""
    Public ptReceptionAddress As String = "", ptBuyRemark As String = ""
    ''' <summary>
    ''' pbBuyPaymentDone is the stored BuyPaymentDone flag. It is recomputed only when either the
    ''' total or the paid amount is written through the two _驗已付錢 methods.
    ''' </summary>
    Public pbUseQuoteCost As Boolean, pbBuyPaymentDone As Boolean

    ''' <summary>
    ''' pbReturnInstPrint is the only return-specific field; 讀材料退還指示 fills it along with
    ''' piSupplierID.
    ''' </summary>
    Public pbReturnInstPrint As Boolean

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Private helpers of this area
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    ''' <summary>A DataSet holding one table of the given name.</summary>
    Private Function fcnPurDataSet(ByVal sTableName As String, ByVal sSQL As String, ByVal ParamArray aParameter() As Object) As DataSet
        ' The DataSet holds exactly one table, built from the query's result.
        Dim dsSet As New DataSet
        Dim dtTable As DataTable = fcnDataTable(sSQL, aParameter)
        ' The table is renamed before it is added because callers look it up by name. The error
        ' paths of the 選… functions build an empty DataSet under the same name, so the name must
        ' match between the two paths.
        dtTable.TableName = sTableName
        dsSet.Tables.Add(dtTable)
        Return dsSet
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Material warehouse and product store: one running balance per item and organization
    '-----------------------------------------------------------------------------------------------------
#Region "Warehouse and product store"

    ''' <summary>Table and column names of the material warehouse (False) or the product store (True).</summary>
    Private Sub sbrPurStockNames(ByVal bProduct As Boolean, ByRef sTable As String, ByRef sKey As String, ByRef sItem As String, _
                                 ByRef sDate As String, ByRef sIn As String, ByRef sOut As String, ByRef sBalance As String, _
                                 ByRef sReference As String, ByRef sNote As String)
        ' Both stock tables have the same shape, so one set of SQL builders serves both. The names
        ' are fixed literals and are concatenated into the SQL text; only values travel as
        ' parameters.
        If bProduct Then
            sTable = "ProductStore" : sKey = "ProductStoreID" : sItem = "ProductID" : sDate = "ProductStoreDate"
            sIn = "ProductIn" : sOut = "ProductOut" : sBalance = "ProductBalance"
            sReference = "ProductStoreReference" : sNote = "ProductStoreNote"
        Else
            sTable = "Warehouse" : sKey = "WarehouseID" : sItem = "MaterialID" : sDate = "WarehouseDate"
            sIn = "MaterialIn" : sOut = "MaterialOut" : sBalance = "MaterialBalance"
            sReference = "WarehouseReference" : sNote = "WarehouseNote"
        End If
    End Sub

    ''' <summary>
    ''' Adds a movement after the latest one: its balance is the latest balance plus in minus out, and the
    ''' latest row becomes an old record. When dates must be in sequence, a date before the latest is refused.
    ''' </summary>
    Private Sub sbrPurStockAdd(ByVal bProduct As Boolean, ByVal iItemID As Integer, ByVal iEmployeeID As Integer, _
                               ByVal iOrganizationID As Short, ByVal yDate As Date, ByVal dIn As Decimal, ByVal dOut As Decimal, _
                               ByVal sReferenceNo As String, ByVal tNote As String, ByVal bDateMustSequent As Boolean)
        ' The nine names start empty only because they are passed ByRef; sbrPurStockNames
        ' overwrites every one of them before any SQL is built.
        Dim sTable As String = "", sKey As String = "", sItem As String = "", sDate As String = "", sIn As String = ""
        Dim sOut As String = "", sBalance As String = "", sReference As String = "", sNote As String = ""
        sbrPurStockNames(bProduct, sTable, sKey, sItem, sDate, sIn, sOut, sBalance, sReference, sNote)

        ' The running balance starts at 0, so the first movement of an item in an organization
        ' gets a balance of simply in minus out. For example, with no earlier rows, in 50 and out
        ' 0 gives a balance of 50.
        Dim dLastBalance As Decimal = 0
        ' This finds the current row of the chain, the one with OldRecord 0, for this item and
        ' organization only. Each organization keeps its own separate chain for the same item.
        Dim rwLast As DataRow = fcnRow("SELECT " & sKey & ", " & sDate & ", " & sBalance & " FROM " & sTable & _
                                          " WHERE " & sItem & " = @ItemID AND OrganizationID = @OrganizationID AND OldRecord = 0", _
                                          "@ItemID", iItemID, "@OrganizationID", iOrganizationID)
        If Not rwLast Is Nothing Then
            ' Only the dates are compared, so a movement on the same day as the latest is accepted
            ' and only an earlier day is refused. The exception is thrown before any row is
            ' changed, and it reaches sbrPOP through the public caller's Catch.
            If bDateMustSequent And yDate.Date < fcnDate(rwLast(sDate)).Date Then
                Throw New Exception("The stock date may not be earlier than the last stock date " & fcnDate(rwLast(sDate)).ToShortDateString & ".")
            End If
            ' The latest balance is taken before the row is demoted, so the new row continues from
            ' it.
            dLastBalance = fcnDecimal(rwLast(sBalance))
            ' Demoting the previous latest row keeps a single OldRecord 0 row per item and
            ' organization. fcnPurStockRow, 取材料庫存 and the date functions all read that one row.
            fcnExecute("UPDATE " & sTable & " SET OldRecord = 1 WHERE " & sKey & " = @ID", "@ID", rwLast(sKey))
        End If
        ' The new balance is the last balance plus in minus out. For example, last 120, in 30 and
        ' out 45 gives 105. Nothing checks that out stays within the balance: last 10 with out 25
        ' stores -15. The date is stored without its time part.
        fcnInsert("INSERT INTO " & sTable & " (" & sItem & ", EmployeeID, OrganizationID, " & sDate & ", " & sIn & ", " & sOut & ", " & _
                  sBalance & ", " & sReference & ", " & sNote & ", OldRecord) VALUES (@ItemID, @EmployeeID, @OrganizationID, @Date, " & _
                  "@In, @Out, @Balance, @Reference, @Note, 0)", _
                  "@ItemID", iItemID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, "@Date", yDate.Date, _
                  "@In", dIn, "@Out", dOut, "@Balance", dLastBalance + dIn - dOut, "@Reference", sReferenceNo, "@Note", tNote)
    End Sub

    ''' <summary>The latest (OldRecord 0) or the one before the latest row of an item's movements, or Nothing.</summary>
    Private Function fcnPurStockRow(ByVal bProduct As Boolean, ByVal iItemID As Integer, ByVal iOrganizationID As Short, ByVal bPrevious As Boolean) As DataRow
        ' The same name lookup as in sbrPurStockAdd, so one query text serves both the warehouse
        ' and the product store.
        Dim sTable As String = "", sKey As String = "", sItem As String = "", sDate As String = "", sIn As String = ""
        Dim sOut As String = "", sBalance As String = "", sReference As String = "", sNote As String = ""
        sbrPurStockNames(bProduct, sTable, sKey, sItem, sDate, sIn, sOut, sBalance, sReference, sNote)
        ' With bPrevious False, the current row is returned: the one with OldRecord 0.
        If Not bPrevious Then
            Return fcnRow("SELECT * FROM " & sTable & " WHERE " & sItem & " = @ItemID AND OrganizationID = @OrganizationID AND OldRecord = 0", _
                             "@ItemID", iItemID, "@OrganizationID", iOrganizationID)
        End If
        ' The previous movement is taken to be the old record with the highest key for this item
        ' and organization. Only the key decides this, not the movement date.
        Dim oPreviousID As Object = fcnScalar("SELECT MAX(" & sKey & ") FROM " & sTable & " WHERE " & sItem & " = @ItemID AND " & _
                                              "OrganizationID = @OrganizationID AND OldRecord = 1", "@ItemID", iItemID, "@OrganizationID", iOrganizationID)
        ' When the scalar comes back as Nothing, the function returns Nothing, and the date
        ' functions map that to their fixed default date.
        If oPreviousID Is Nothing Then Return Nothing
        Return fcnRow("SELECT * FROM " & sTable & " WHERE " & sKey & " = @ID", "@ID", oPreviousID)
    End Function

    ''' <summary>Books a material movement (in or out) and carries the stock balance on.</summary>
    Public Sub 增材料倉庫(ByVal iMaterialID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                          ByVal yWarehouseDate As Date, ByVal dMaterialIn As Decimal, ByVal dMaterialOut As Decimal, _
                          ByVal sWarehouseReference As String, ByVal tWarehouseNote As String, ByVal bDateMustSequent As Boolean, _
                          ByVal ePopMessage As ePOP)
        ' pbSuccess is set True before the work, and this method never sets it False itself. Any
        ' failure signal beyond the exception handling comes from sbrPOP.
        pbSuccess = True
        Try
            ' Passing False selects the Warehouse table and its Material… columns in
            ' sbrPurStockNames.
            sbrPurStockAdd(False, iMaterialID, iEmployeeID, iOrganizationID, yWarehouseDate, dMaterialIn, dMaterialOut, _
                           sWarehouseReference, tWarehouseNote, bDateMustSequent)
        Catch ex As Exception
            ' Errors, including the refusal of an out-of-sequence date, are handed to sbrPOP with
            ' the caller's ePopMessage and this method's name.
            sbrPOP(ex, ePopMessage, "增材料倉庫")
        End Try
    End Sub

    ''' <summary>Corrects a movement; its balance is worked out again from the movement before it.</summary>
    Public Sub 改材料倉庫(ByVal iWarehouseID As Integer, ByVal iMaterialID As Integer, ByVal iEmployeeID As Integer, _
                          ByVal iOrganizationID As Short, ByVal yWarehouseDate As Date, ByVal dMaterialIn As Decimal, _
                          ByVal dMaterialOut As Decimal, ByVal sWarehouseReference As String, ByVal tWarehouseNote As String, _
                          ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The base balance is that of the row with the highest WarehouseID below this one, for
            ' the same material and organization, whether or not it is an old record. For example,
            ' if that row holds 80, then in 0 and out 30 gives a corrected balance of 50.
            Dim dLastBalance As Decimal = fcnDecimal(fcnScalar("SELECT MaterialBalance FROM Warehouse WHERE WarehouseID = " & _
                "(SELECT MAX(WarehouseID) FROM Warehouse WHERE MaterialID = @MaterialID AND OrganizationID = @OrganizationID AND WarehouseID < @WarehouseID)", _
                "@MaterialID", iMaterialID, "@OrganizationID", iOrganizationID, "@WarehouseID", iWarehouseID))
            ' Only this row's balance is worked out again; rows after it keep the balances they
            ' were given, so this suits the latest movement. The new date is not checked against
            ' its neighbours here; 取材料倉庫_上最後庫存日 gives the date of the movement before the latest.
            ' OldRecord is not touched.
            fcnExecute("UPDATE Warehouse SET EmployeeID = @EmployeeID, WarehouseDate = @Date, MaterialIn = @In, MaterialOut = @Out, " & _
                       "MaterialBalance = @Balance, WarehouseReference = @Reference, WarehouseNote = @Note WHERE WarehouseID = @WarehouseID", _
                       "@EmployeeID", iEmployeeID, "@Date", yWarehouseDate.Date, "@In", dMaterialIn, "@Out", dMaterialOut, _
                       "@Balance", dLastBalance + dMaterialIn - dMaterialOut, "@Reference", sWarehouseReference, _
                       "@Note", tWarehouseNote, "@WarehouseID", iWarehouseID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料倉庫")
        End Try
    End Sub

    ''' <summary>Deletes a movement; the movement before it becomes the latest again.</summary>
    Public Sub 刪材料倉庫(ByVal iWarehouseID As Integer, ByVal iMaterialID As Integer, ByVal iOrganizationID As Short, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The row is deleted first. The highest WarehouseID that remains for the material and
            ' organization is then made current again, with the balance it already had. For
            ' example, deleting the latest movement C (balance 110) leaves B current with its
            ' stored 120.
            fcnExecute("DELETE FROM Warehouse WHERE WarehouseID = @WarehouseID", "@WarehouseID", iWarehouseID)
            Dim oLastID As Object = fcnScalar("SELECT MAX(WarehouseID) FROM Warehouse WHERE MaterialID = @MaterialID AND OrganizationID = @OrganizationID", _
                                              "@MaterialID", iMaterialID, "@OrganizationID", iOrganizationID)
            ' If a movement that was not the latest is deleted, the highest remaining row is
            ' already current, and setting OldRecord to 0 again changes nothing. Balances of the
            ' rows left are not recomputed.
            If Not oLastID Is Nothing Then fcnExecute("UPDATE Warehouse SET OldRecord = 0 WHERE WarehouseID = @ID", "@ID", oLastID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料倉庫")
        End Try
    End Sub

    ''' <summary>The material's stock: the balance of its latest movement, 0 with none.</summary>
    Public Function 取材料庫存(ByVal iMaterialID As Integer, ByVal iOrganizationID As Short) As Decimal
        Try
            ' The stock figure is the stored balance of the current row; movements are not summed.
            Dim rwLast As DataRow = fcnPurStockRow(False, iMaterialID, iOrganizationID, False)
            If rwLast Is Nothing Then Return 0
            Return fcnDecimal(rwLast("MaterialBalance"))
        Catch ex As Exception
            ' After an error the stock reads as 0. fcnPurAllHaveStock will then treat any positive
            ' quantity of that material as not covered.
            sbrPOP(ex, ePOP.BIN, "取材料庫存")
            Return 0
        End Try
    End Function

    ''' <summary>The date of the material's latest movement, 1/1/2000 with none.</summary>
    Public Function 取材料倉庫_最後庫存日(ByVal iMaterialID As Integer, ByVal iOrganizationID As Short) As Date
        Try
            Dim rwLast As DataRow = fcnPurStockRow(False, iMaterialID, iOrganizationID, False)
            ' With no movement, a fixed default date is returned instead of a real one.
            If rwLast Is Nothing Then Return #1/1/2000#
            Return fcnDate(rwLast("WarehouseDate")).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料倉庫_最後庫存日")
            Return #1/1/2000#
        End Try
    End Function

    ''' <summary>The date of the movement before the latest (the bound for correcting the latest), 1/1/2000 with none.</summary>
    Public Function 取材料倉庫_上最後庫存日(ByVal iMaterialID As Integer, ByVal iOrganizationID As Short) As Date
        Try
            ' bPrevious True makes fcnPurStockRow return the old record with the highest key, or
            ' Nothing.
            Dim rwPrevious As DataRow = fcnPurStockRow(False, iMaterialID, iOrganizationID, True)
            ' The same fixed default date as 取材料倉庫_最後庫存日 is returned when the item has no old
            ' record.
            If rwPrevious Is Nothing Then Return #1/1/2000#
            Return fcnDate(rwPrevious("WarehouseDate")).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料倉庫_上最後庫存日")
            Return #1/1/2000#
        End Try
    End Function

    ''' <summary>
    ''' This looks across every organization and every row, old or current. The answer is also left
    ''' in the shared pbExist field, overwriting what an earlier call put there.
    ''' </summary>
    Public Function 查材料倉庫有紀錄(ByVal iMaterialID As Integer) As Boolean
        Try
            pbExist = fcnExists("SELECT COUNT(*) FROM Warehouse WHERE MaterialID = @MaterialID", "@MaterialID", iMaterialID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料倉庫有紀錄")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>Books a product movement (in or out) and carries the store balance on.</summary>
    Public Sub 增產品貨倉(ByVal iProductID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                          ByVal yProductStoreDate As Date, ByVal dProductIn As Decimal, ByVal dProductOut As Decimal, _
                          ByVal sProductStoreReference As String, ByVal tProductStoreNote As String, ByVal bDateMustSequent As Boolean, _
                          ByVal ePopMessage As ePOP)
        ' Passing True selects the ProductStore table and its Product… columns.
        pbSuccess = True
        Try
            ' The same chain rules as for materials apply: a date earlier than the latest is
            ' refused when bDateMustSequent is set, and the previous latest row becomes an old
            ' record.
            sbrPurStockAdd(True, iProductID, iEmployeeID, iOrganizationID, yProductStoreDate, dProductIn, dProductOut, _
                           sProductStoreReference, tProductStoreNote, bDateMustSequent)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增產品貨倉")
        End Try
    End Sub

    ''' <summary>The date of the product's latest movement, 1/1/2000 with none.</summary>
    Public Function 取產品貨倉_最後存貨日(ByVal iProductID As Integer, ByVal iOrganizationID As Short) As Date
        Try
            ' The current product row is the one with OldRecord 0 for this product and
            ' organization.
            Dim rwLast As DataRow = fcnPurStockRow(True, iProductID, iOrganizationID, False)
            If rwLast Is Nothing Then Return #1/1/2000#
            Return fcnDate(rwLast("ProductStoreDate")).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取產品貨倉_最後存貨日")
            Return #1/1/2000#
        End Try
    End Function

    ''' <summary>Corrects a product movement; its balance is worked out again from the movement before it.</summary>
    Public Sub 改產品貨倉(ByVal iProductStoreID As Integer, ByVal iProductID As Integer, ByVal iEmployeeID As Integer, _
                          ByVal iOrganizationID As Short, ByVal yProductStoreDate As Date, ByVal dProductIn As Decimal, _
                          ByVal dProductOut As Decimal, ByVal sProductStoreReference As String, ByVal tProductStoreNote As String, _
                          ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The base balance is that of the row with the highest ProductStoreID below this one
            ' for the same product and organization. For example, a base of 40 with in 10 and out
            ' 0 gives 50.
            Dim dLastBalance As Decimal = fcnDecimal(fcnScalar("SELECT ProductBalance FROM ProductStore WHERE ProductStoreID = " & _
                "(SELECT MAX(ProductStoreID) FROM ProductStore WHERE ProductID = @ProductID AND OrganizationID = @OrganizationID AND ProductStoreID < @ProductStoreID)", _
                "@ProductID", iProductID, "@OrganizationID", iOrganizationID, "@ProductStoreID", iProductStoreID))
            ' Only this row is rewritten. Product movements after it keep their balances, and
            ' OldRecord is unchanged.
            fcnExecute("UPDATE ProductStore SET EmployeeID = @EmployeeID, ProductStoreDate = @Date, ProductIn = @In, ProductOut = @Out, " & _
                       "ProductBalance = @Balance, ProductStoreReference = @Reference, ProductStoreNote = @Note WHERE ProductStoreID = @ProductStoreID", _
                       "@EmployeeID", iEmployeeID, "@Date", yProductStoreDate.Date, "@In", dProductIn, "@Out", dProductOut, _
                       "@Balance", dLastBalance + dProductIn - dProductOut, "@Reference", sProductStoreReference, _
                       "@Note", tProductStoreNote, "@ProductStoreID", iProductStoreID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改產品貨倉")
        End Try
    End Sub

    ''' <summary>Deletes a product movement; the movement before it becomes the latest again.</summary>
    Public Sub 刪產品貨倉(ByVal iProductStoreID As Integer, ByVal iProductID As Integer, ByVal iOrganizationID As Short, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' As for materials, the row is deleted and the highest ProductStoreID that remains
            ' becomes current, with its stored balance.
            fcnExecute("DELETE FROM ProductStore WHERE ProductStoreID = @ProductStoreID", "@ProductStoreID", iProductStoreID)
            Dim oLastID As Object = fcnScalar("SELECT MAX(ProductStoreID) FROM ProductStore WHERE ProductID = @ProductID AND OrganizationID = @OrganizationID", _
                                              "@ProductID", iProductID, "@OrganizationID", iOrganizationID)
            ' No balance is recomputed; the product's stock after the delete is whatever the newly
            ' current row already holds.
            If Not oLastID Is Nothing Then fcnExecute("UPDATE ProductStore SET OldRecord = 0 WHERE ProductStoreID = @ID", "@ID", oLastID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪產品貨倉")
        End Try
    End Sub

    ''' <summary>The date of the product movement before the latest (the bound for correcting the latest), 1/1/2000 with none.</summary>
    Public Function 取產品貨倉_上最後存貨日(ByVal iProductID As Integer, ByVal iOrganizationID As Short) As Date
        Try
            ' bPrevious True selects the product row just before the current one by key.
            Dim rwPrevious As DataRow = fcnPurStockRow(True, iProductID, iOrganizationID, True)
            If rwPrevious Is Nothing Then Return #1/1/2000#
            Return fcnDate(rwPrevious("ProductStoreDate")).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取產品貨倉_上最後存貨日")
            Return #1/1/2000#
        End Try
    End Function

    ''' <summary>
    ''' This covers every organization and every row, and it overwrites pbExist as a side effect.
    ''' </summary>
    Public Function 查產品貨倉有紀錄(ByVal iProductID As Integer) As Boolean
        Try
            pbExist = fcnExists("SELECT COUNT(*) FROM ProductStore WHERE ProductID = @ProductID", "@ProductID", iProductID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查產品貨倉有紀錄")
            pbExist = False
        End Try
        Return pbExist
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Purchase orders
    '-----------------------------------------------------------------------------------------------------
#Region "Purchase order"

    ''' <summary>Opens a purchase order; pbExist tells that the number is taken.</summary>
    Public Sub 新採購訂單指示(ByVal iSupplierID As Integer, ByVal iPurchasePerID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sPurchaseNo As String, ByVal yPurchaseDate As Date, _
                              ByVal mPurchaseInstAmount As Decimal, ByVal cPurchaseDiscount As Decimal, ByVal sPurchaseAttention As String, _
                              ByVal iShipOrgID As Short, ByVal iShipPerID As Integer, ByVal sShipAttention As String, ByVal sShipTo As String, _
                              ByVal tShipAddress As String, ByVal iBillOrgID As Short, ByVal iBillPerID As Integer, ByVal sBillAttention As String, _
                              ByVal sBillTo As String, ByVal tBillAddress As String, ByVal tPurchaseRemark As String, ByVal bBillAfterInstClear As Boolean, _
                              ByVal ePopMessage As ePOP)
        ' pbSuccess is reset to True before the work, as in every writing method here.
        pbSuccess = True
        ' pbExist is cleared first so that a True left by an earlier call is not mistaken for a
        ' duplicate. Only the duplicate check below sets it True.
        pbExist = False
        Try
            ' Order numbers are checked across all organizations, unlike receipt, quotation, bill
            ' and buying numbers, which are checked within one organization. The exception skips
            ' the insert, and pbExist lets the caller tell a taken number apart from other
            ' failures.
            If fcnExists("SELECT COUNT(*) FROM PurchaseOrderInstruction WHERE PurchaseNo = @PurchaseNo", "@PurchaseNo", sPurchaseNo) Then
                pbExist = True
                Throw New Exception("Purchase Order No '" & sPurchaseNo & "' already exists.")
            End If
            ' The ID that fcnInsert returns is kept in piPurchaseInstID for the caller.
            ' PurchaseInstPrint and PurchaseInstClear are not in the column list, so they are not
            ' set here.
            piPurchaseInstID = fcnInsert("INSERT INTO PurchaseOrderInstruction (SupplierID, PurchasePerID, ShipID, PaymentID, EmployeeID, OrganizationID, " & _
                "PurchaseNo, PurchaseDate, PurchaseInstAmount, PurchaseDiscount, PurchaseAttention, ShipOrgID, ShipPerID, ShipAttention, ShipTo, " & _
                "ShipAddress, BillOrgID, BillPerID, BillAttention, BillTo, BillAddress, PurchaseRemark, BillAfterInstClear) VALUES (@SupplierID, " & _
                "@PurchasePerID, @ShipID, @PaymentID, @EmployeeID, @OrganizationID, @PurchaseNo, @PurchaseDate, @Amount, @Discount, @PurchaseAttention, " & _
                "@ShipOrgID, @ShipPerID, @ShipAttention, @ShipTo, @ShipAddress, @BillOrgID, @BillPerID, @BillAttention, @BillTo, @BillAddress, " & _
                "@Remark, @BillAfterInstClear)", _
                "@SupplierID", iSupplierID, "@PurchasePerID", iPurchasePerID, "@ShipID", iShipID, "@PaymentID", iPaymentID, _
                "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, "@PurchaseNo", sPurchaseNo, "@PurchaseDate", yPurchaseDate.Date, _
                "@Amount", mPurchaseInstAmount, "@Discount", cPurchaseDiscount, "@PurchaseAttention", sPurchaseAttention, _
                "@ShipOrgID", iShipOrgID, "@ShipPerID", iShipPerID, "@ShipAttention", sShipAttention, "@ShipTo", sShipTo, _
                "@ShipAddress", tShipAddress, "@BillOrgID", iBillOrgID, "@BillPerID", iBillPerID, "@BillAttention", sBillAttention, _
                "@BillTo", sBillTo, "@BillAddress", tBillAddress, "@Remark", tPurchaseRemark, "@BillAfterInstClear", bBillAfterInstClear)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新採購訂單指示")
        End Try
    End Sub

    Public Sub 更採購訂單指示(ByVal iPurchaseInstID As Integer, ByVal iPurchasePerID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal yPurchaseDate As Date, ByVal mPurchaseInstAmount As Decimal, _
                              ByVal cPurchaseDiscount As Decimal, ByVal sPurchaseAttention As String, ByVal iShipOrgID As Short, _
                              ByVal iShipPerID As Integer, ByVal sShipAttention As String, ByVal sShipTo As String, ByVal tShipAddress As String, _
                              ByVal iBillOrgID As Short, ByVal iBillPerID As Integer, ByVal sBillAttention As String, ByVal sBillTo As String, _
                              ByVal tBillAddress As String, ByVal tPurchaseRemark As String, ByVal bBillAfterInstClear As Boolean, _
                              ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' SupplierID, OrganizationID and PurchaseNo are not in the SET list, so an order keeps
            ' its supplier, organization and number once it is created. The print and clear flags
            ' are also left as they are.
            fcnExecute("UPDATE PurchaseOrderInstruction SET PurchasePerID = @PurchasePerID, ShipID = @ShipID, PaymentID = @PaymentID, " & _
                "EmployeeID = @EmployeeID, PurchaseDate = @PurchaseDate, PurchaseInstAmount = @Amount, PurchaseDiscount = @Discount, " & _
                "PurchaseAttention = @PurchaseAttention, ShipOrgID = @ShipOrgID, ShipPerID = @ShipPerID, ShipAttention = @ShipAttention, " & _
                "ShipTo = @ShipTo, ShipAddress = @ShipAddress, BillOrgID = @BillOrgID, BillPerID = @BillPerID, BillAttention = @BillAttention, " & _
                "BillTo = @BillTo, BillAddress = @BillAddress, PurchaseRemark = @Remark, BillAfterInstClear = @BillAfterInstClear " & _
                "WHERE PurchaseInstID = @PurchaseInstID", _
                "@PurchasePerID", iPurchasePerID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, _
                "@PurchaseDate", yPurchaseDate.Date, "@Amount", mPurchaseInstAmount, "@Discount", cPurchaseDiscount, _
                "@PurchaseAttention", sPurchaseAttention, "@ShipOrgID", iShipOrgID, "@ShipPerID", iShipPerID, _
                "@ShipAttention", sShipAttention, "@ShipTo", sShipTo, "@ShipAddress", tShipAddress, "@BillOrgID", iBillOrgID, _
                "@BillPerID", iBillPerID, "@BillAttention", sBillAttention, "@BillTo", sBillTo, "@BillAddress", tBillAddress, _
                "@Remark", tPurchaseRemark, "@BillAfterInstClear", bBillAfterInstClear, "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更採購訂單指示")
        End Try
    End Sub

    ''' <summary>Removes a purchase order header (the form removes it only once it has no lines).</summary>
    Public Sub 除採購訂單指示(ByVal iPurchaseInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the header row is deleted. PurchaseOrder lines, receipts and instalments that
            ' point at it are not touched by this statement.
            fcnExecute("DELETE FROM PurchaseOrderInstruction WHERE PurchaseInstID = @PurchaseInstID", "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除採購訂單指示")
        End Try
    End Sub

    ''' <summary>Stores the order's after-tax total.</summary>
    Public Sub 更採購訂單指示總額(ByVal iPurchaseInstID As Integer, ByVal mPurchaseInstAmount As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The amount is stored as given and not recomputed here; 算採購訂單指示稅後總額 gives the sum of
            ' the lines to store.
            fcnExecute("UPDATE PurchaseOrderInstruction SET PurchaseInstAmount = @Amount WHERE PurchaseInstID = @PurchaseInstID", _
                       "@Amount", mPurchaseInstAmount, "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更採購訂單指示總額")
        End Try
    End Sub

    ''' <summary>The order's total after discount and tax: the sum of its lines' discount sums.</summary>
    Public Function 算採購訂單指示稅後總額(ByVal iPurchaseInstID As Integer) As Decimal
        Try
            ' Each line's after-discount, after-tax figure comes from the PurchaseDiscountSum
            ' column of the vPurchaseOrder_Cost_Warehouse view, and the lines are added up here.
            Return fcnDecimal(fcnScalar("SELECT SUM(PurchaseDiscountSum) FROM vPurchaseOrder_Cost_Warehouse WHERE PurchaseInstID = @PurchaseInstID", _
                                           "@PurchaseInstID", iPurchaseInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算採購訂單指示稅後總額")
            Return 0
        End Try
    End Function

    ''' <summary>Fills the p* fields of a purchase order; pbDataRead False and empty fields when it is not found.</summary>
    Public Sub 讀採購訂單指示(ByVal iPurchaseInstID As Integer)
        ' rwInst starts as Nothing, so a failed query falls into the same branch as an order that
        ' does not exist.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM PurchaseOrderInstruction WHERE PurchaseInstID = @PurchaseInstID", "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀採購訂單指示")
        End Try
        ' pbDataRead reports whether a row was found, and callers should test it before using the
        ' fields.
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' Every field is reset so that no value from an earlier read survives a miss. The date
            ' falls back to Today.
            piPurchaseInstID = 0 : piSupplierID = 0 : piPurchasePerID = 0 : piShipID = 0 : piPaymentID = 0
            pyPurchaseDate = Today : pmPurchaseInstAmount = 0 : pmPurchaseInstDeposit = 0 : pcPurchaseDiscount = 0
            psPurchaseAttention = "" : piShipOrgID = 0 : piShipPerID = 0 : psShipAttention = "" : psShipTo = "" : ptShipAddress = ""
            piBillOrgID = 0 : piBillPerID = 0 : psBillAttention = "" : psBillTo = "" : ptBillAddress = "" : ptPurchaseRemark = ""
            pbBillAfterInstClear = False : pbPurchaseInstPrint = False : pbPurchaseInstClear = False
            Exit Sub
        End If
        ' ID and flag columns are converted with CInt, CShort and CBool outside the Try, so these
        ' columns must hold values. Text and money columns go through fcnText and fcnDecimal
        ' instead.
        piPurchaseInstID = CInt(rwInst("PurchaseInstID"))
        piSupplierID = CInt(rwInst("SupplierID"))
        piPurchasePerID = CInt(rwInst("PurchasePerID"))
        piShipID = CShort(rwInst("ShipID"))
        piPaymentID = CShort(rwInst("PaymentID"))
        pyPurchaseDate = fcnDate(rwInst("PurchaseDate"))
        pmPurchaseInstAmount = fcnDecimal(rwInst("PurchaseInstAmount"))
        ' The deposit is worked out only after piPurchaseInstID and piSupplierID are set, because
        ' it needs both of them.
        pmPurchaseInstDeposit = fcnPurPurchaseDeposit(piPurchaseInstID, piSupplierID)
        pcPurchaseDiscount = fcnDecimal(rwInst("PurchaseDiscount"))
        psPurchaseAttention = fcnText(rwInst("PurchaseAttention"))
        piShipOrgID = CShort(rwInst("ShipOrgID"))
        piShipPerID = CInt(rwInst("ShipPerID"))
        psShipAttention = fcnText(rwInst("ShipAttention"))
        psShipTo = fcnText(rwInst("ShipTo"))
        ptShipAddress = fcnText(rwInst("ShipAddress"))
        piBillOrgID = CShort(rwInst("BillOrgID"))
        piBillPerID = CInt(rwInst("BillPerID"))
        psBillAttention = fcnText(rwInst("BillAttention"))
        psBillTo = fcnText(rwInst("BillTo"))
        ptBillAddress = fcnText(rwInst("BillAddress"))
        ptPurchaseRemark = fcnText(rwInst("PurchaseRemark"))
        pbBillAfterInstClear = CBool(rwInst("BillAfterInstClear"))
        pbPurchaseInstPrint = CBool(rwInst("PurchaseInstPrint"))
        pbPurchaseInstClear = CBool(rwInst("PurchaseInstClear"))
    End Sub

    ''' <summary>
    ''' The deposits paid for a purchase order (its instalments not used on a bill: the paying transactions' debits),
    ''' converted into the supplier's currency on their transaction dates.
    ''' </summary>
    Private Function fcnPurPurchaseDeposit(ByVal iPurchaseInstID As Integer, ByVal iSupplierID As Integer) As Decimal
        ' mDeposit is declared outside the Try, so after an error the function returns whatever
        ' had been added up to that point.
        Dim mDeposit As Decimal = 0
        Try
            ' The supplier's currency is the target of the conversion, with 0 passed to fcnValue
            ' as its fallback.
            Dim iCurrencyID As Short = CShort(fcnValue(fcnScalar("SELECT CurrencyID FROM Supplier WHERE SupplierID = @SupplierID", "@SupplierID", iSupplierID), 0))
            ' Instalments whose BillInstID is 0 have not been used on a bill, so they count as
            ' deposits. The LEFT JOIN keeps transactions that have no account, and COALESCE gives
            ' them CurrencyID 0.
            For Each rwPaid As DataRow In fcnDataTable("SELECT t.TransactDebit, t.TransactDate, COALESCE(a.CurrencyID, 0) AS CurrencyID FROM Instalment i " & _
                    "INNER JOIN Transact t ON i.FromTransactID = t.TransactID LEFT JOIN Account a ON t.AccountID = a.AccountID " & _
                    "WHERE i.PurchaseInstID = @PurchaseInstID AND i.BillInstID = 0", "@PurchaseInstID", iPurchaseInstID).Rows
                ' Each debit is passed to 算日期之貨幣兌換 with its account currency, the supplier
                ' currency and its own transaction date. Deposits paid on different days are
                ' therefore converted separately before they are added.
                mDeposit += CDec(算日期之貨幣兌換(CShort(rwPaid("CurrencyID")), fcnDecimal(rwPaid("TransactDebit")), iCurrencyID, fcnDate(rwPaid("TransactDate"))))
            Next
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀採購訂單指示")
        End Try
        Return mDeposit
    End Function

    ''' <summary>The ID of a purchase order number, 0 when there is none.</summary>
    Public Function 取採購訂單指示證(ByVal sPurchaseNo As String) As Integer
        Try
            ' The number is trimmed before the lookup. MIN returns the lowest ID if several rows
            ' share the number, and 0 is passed to fcnValue as the fallback.
            Return CInt(fcnValue(fcnScalar("SELECT MIN(PurchaseInstID) FROM PurchaseOrderInstruction WHERE PurchaseNo = @PurchaseNo", _
                                           "@PurchaseNo", Trim(sPurchaseNo)), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取採購訂單指示證")
            Return 0
        End Try
    End Function

    ''' <summary>The organization's latest purchase order ID, 0 when there is none.</summary>
    Public Function 取最後採購訂單指示證(ByVal iOrganizationID As Short) As Integer
        Try
            ' "Latest" means the highest PurchaseInstID for the organization, not the latest
            ' PurchaseDate.
            Return CInt(fcnValue(fcnScalar("SELECT MAX(PurchaseInstID) FROM PurchaseOrderInstruction WHERE OrganizationID = @OrganizationID", _
                                           "@OrganizationID", iOrganizationID), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取最後採購訂單指示證")
            Return 0
        End Try
    End Function

    ''' <summary>True when any line of the order has been received.</summary>
    Public Function 查採購訂單指示已開始接收(ByVal iPurchaseInstID As Integer) As Boolean
        Try
            ' A single receipt row for any line of the order is enough. Callers can use this to
            ' tell whether the order can still be changed freely.
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive INNER JOIN PurchaseOrder ON MaterialReceive.PurchaseID = PurchaseOrder.PurchaseID " & _
                                   "WHERE PurchaseOrder.PurchaseInstID = @PurchaseInstID", "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查採購訂單指示已開始接收")
            pbExist = False
        End Try
        Return pbExist
    End Function

    Public Sub 標採購訂單指示已列印(ByVal iPurchaseInstID As Integer, ByVal bPurchaseInstPrint As Boolean)
        ' Unlike most writers here, this one takes no ePopMessage; its errors always go to sbrPOP
        ' with ePOP.ALL.
        pbSuccess = True
        Try
            fcnExecute("UPDATE PurchaseOrderInstruction SET PurchaseInstPrint = @Print WHERE PurchaseInstID = @PurchaseInstID", _
                       "@Print", bPurchaseInstPrint, "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "標採購訂單指示已列印")
        End Try
    End Sub

    ''' <summary>Adds a line for a quoted cost; the material is the cost's.</summary>
    Public Sub 增採購訂單(ByVal iPurchaseInstID As Integer, ByVal iCostID As Integer, ByVal dPurchaseQuantity As Decimal, _
                          ByVal mPurchaseCost As Decimal, ByVal mPurchaseFee As Decimal, ByVal cPurchaseCharge As Decimal, _
                          ByVal yPurchaseETA As Date, ByVal tPurchaseNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The material is taken from the cost row, so a line always carries its cost's
            ' material. For an unknown CostID, 0 is passed to fcnValue as the fallback.
            Dim iMaterialID As Integer = CInt(fcnValue(fcnScalar("SELECT MaterialID FROM UnitCost WHERE CostID = @CostID", "@CostID", iCostID), 0))
            ' ClearQuantity and PurchaseClear are not written here; sbrPurCountClearQuantity and
            ' 驗採購訂單已收清 set them.
            fcnInsert("INSERT INTO PurchaseOrder (PurchaseInstID, CostID, MaterialID, PurchaseQuantity, PurchaseCost, PurchaseFee, PurchaseCharge, " & _
                      "PurchaseETA, PurchaseNote) VALUES (@PurchaseInstID, @CostID, @MaterialID, @Quantity, @Cost, @Fee, @Charge, @ETA, @Note)", _
                      "@PurchaseInstID", iPurchaseInstID, "@CostID", iCostID, "@MaterialID", iMaterialID, "@Quantity", dPurchaseQuantity, _
                      "@Cost", mPurchaseCost, "@Fee", mPurchaseFee, "@Charge", cPurchaseCharge, "@ETA", yPurchaseETA.Date, "@Note", tPurchaseNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增採購訂單")
        End Try
    End Sub

    Public Sub 改採購訂單(ByVal iPurchaseID As Integer, ByVal dPurchaseQuantity As Decimal, ByVal mPurchaseCost As Decimal, _
                          ByVal mPurchaseFee As Decimal, ByVal cPurchaseCharge As Decimal, ByVal yPurchaseETA As Date, _
                          ByVal tPurchaseNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' CostID and MaterialID stay fixed. Neither ClearQuantity nor PurchaseClear is
            ' recomputed here, so after a quantity change the clear flag reflects the old quantity
            ' until 驗採購訂單已收清 runs again.
            fcnExecute("UPDATE PurchaseOrder SET PurchaseQuantity = @Quantity, PurchaseCost = @Cost, PurchaseFee = @Fee, PurchaseCharge = @Charge, " & _
                       "PurchaseETA = @ETA, PurchaseNote = @Note WHERE PurchaseID = @PurchaseID", _
                       "@Quantity", dPurchaseQuantity, "@Cost", mPurchaseCost, "@Fee", mPurchaseFee, "@Charge", cPurchaseCharge, _
                       "@ETA", yPurchaseETA.Date, "@Note", tPurchaseNote, "@PurchaseID", iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改採購訂單")
        End Try
    End Sub

    ''' <summary>Deletes an order line; a line that has been received is refused.</summary>
    Public Sub 刪採購訂單(ByVal iPurchaseID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Refusing a line that has receipts keeps every MaterialReceive row pointing at an
            ' existing order line.
            If fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE PurchaseID = @PurchaseID", "@PurchaseID", iPurchaseID) Then
                Throw New Exception("The purchase item has been received and cannot be deleted.")
            End If
            fcnExecute("DELETE FROM PurchaseOrder WHERE PurchaseID = @PurchaseID", "@PurchaseID", iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪採購訂單")
        End Try
    End Sub

    ''' <summary>The order's lines that have not started receiving, as table "dtPurchaseID".</summary>
    Public Function 選採購訂單_沒開始接收(ByVal iPurchaseInstID As Integer) As DataSet
        Try
            ' The LEFT JOIN with ReceiveID IS NULL keeps only lines that have no receipt row at
            ' all; a line received even partly is left out.
            Return fcnPurDataSet("dtPurchaseID", "SELECT PurchaseOrder.PurchaseID FROM PurchaseOrder LEFT JOIN MaterialReceive ON " & _
                                 "PurchaseOrder.PurchaseID = MaterialReceive.PurchaseID WHERE PurchaseOrder.PurchaseInstID = @PurchaseInstID " & _
                                 "AND MaterialReceive.ReceiveID IS NULL", "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "選採購訂單_沒開始接收")
            ' On error an empty DataSet holding a table of the same name is returned, so callers
            ' can still index the table by name.
            Dim dsEmpty As New DataSet
            dsEmpty.Tables.Add("dtPurchaseID")
            Return dsEmpty
        End Try
    End Function

    ''' <summary>The order's lines not yet received in full, with their balance, as table "dtPurchaseMaterialIDBalance".</summary>
    Public Function 選採購訂單_沒收清(ByVal iPurchaseInstID As Integer) As DataSet
        Try
            ' Both conditions must hold. A line cleared by tolerance is left out even though it
            ' has a balance: 100 ordered, 96 received and 5 % tolerance leaves a balance of 4 but
            ' PurchaseClear is 1.
            Return fcnPurDataSet("dtPurchaseMaterialIDBalance", "SELECT PurchaseID, PurchaseInstID, MaterialID, PurchaseBalance, MaterialTolerance, " & _
                                 "IntangibleItem FROM vPurchaseOrder_Cost_Warehouse WHERE PurchaseInstID = @PurchaseInstID AND PurchaseClear = 0 " & _
                                 "AND PurchaseBalance > 0", "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "選採購訂單_沒收清")
            ' The fallback table keeps the expected name but has no columns.
            Dim dsEmpty As New DataSet
            dsEmpty.Tables.Add("dtPurchaseMaterialIDBalance")
            Return dsEmpty
        End Try
    End Function

    ''' <summary>
    ''' Counts what a line has received and marks it cleared once the received quantity reaches the ordered
    ''' quantity less the tolerance (e.g. 100 ordered with 5 % tolerance is cleared at 95).
    ''' </summary>
    Public Sub 驗採購訂單已收清(ByVal iPurchaseID As Integer, ByVal cMaterialTolerance As Decimal)
        Try
            ' The received quantity is counted again first, so the comparison uses the current
            ' receipts rather than an earlier ClearQuantity.
            sbrPurCountClearQuantity(iPurchaseID)
            Dim rwPurchase As DataRow = fcnRow("SELECT PurchaseQuantity, ClearQuantity FROM PurchaseOrder WHERE PurchaseID = @PurchaseID", _
                                                  "@PurchaseID", iPurchaseID)
            ' An unknown order line ends the check quietly, without an error.
            If rwPurchase Is Nothing Then Exit Sub
            ' The tolerance is a fraction: 5 % is passed as 0.05. With 100 ordered the threshold
            ' is 95, so 94 received leaves the line open and 95 or more clears it. Receiving more
            ' than ordered also clears it. With tolerance 0 the full quantity is needed.
            Dim bClear As Boolean = fcnDecimal(rwPurchase("ClearQuantity")) >= fcnDecimal(rwPurchase("PurchaseQuantity")) * (1 - cMaterialTolerance)
            ' The flag is written both ways, so a line can go back to open if its receipts are
            ' reduced.
            fcnExecute("UPDATE PurchaseOrder SET PurchaseClear = @Clear WHERE PurchaseID = @PurchaseID", "@Clear", bClear, "@PurchaseID", iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗採購訂單已收清")
        End Try
    End Sub

    ''' <summary>Marks the order cleared when it has lines and every line is cleared.</summary>
    Public Sub 驗採購訂單指示已收清(ByVal iPurchaseInstID As Integer)
        Try
            ' Counting all lines and the open lines separately lets an order with no lines stay
            ' open.
            Dim iLines As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM PurchaseOrder WHERE PurchaseInstID = @ID", "@ID", iPurchaseInstID), 0))
            Dim iOpen As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM PurchaseOrder WHERE PurchaseInstID = @ID AND PurchaseClear = 0", _
                                                           "@ID", iPurchaseInstID), 0))
            ' For example, 3 lines with 1 open stores False, and 3 lines with 0 open stores True.
            ' The flag is written on every call, so it can also return to False.
            fcnExecute("UPDATE PurchaseOrderInstruction SET PurchaseInstClear = @Clear WHERE PurchaseInstID = @ID", _
                       "@Clear", iLines > 0 And iOpen = 0, "@ID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗採購訂單指示已收清")
        End Try
    End Sub

    ''' <summary>Stores on an order line the quantity its receipt lines hold.</summary>
    Private Sub sbrPurCountClearQuantity(ByVal iPurchaseID As Integer)
        ' Every receipt row of the line is summed, whatever its DiscrepancyInstID.
        Dim dReceived As Decimal = fcnDecimal(fcnScalar("SELECT SUM(ReceiveQuantity) FROM MaterialReceive WHERE PurchaseID = @PurchaseID", _
                                                           "@PurchaseID", iPurchaseID))
        ' Only the quantity is stored here; turning it into PurchaseClear is left to 驗採購訂單已收清.
        fcnExecute("UPDATE PurchaseOrder SET ClearQuantity = @Clear WHERE PurchaseID = @PurchaseID", "@Clear", dReceived, "@PurchaseID", iPurchaseID)
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Material receipts (supplier delivery orders)
    '-----------------------------------------------------------------------------------------------------
#Region "Material receive"

    ''' <summary>Opens a receipt; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新材料接收指示(ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sReceiveNo As String, _
                              ByVal yReceiveDate As Date, ByVal tReceiveRemark As String, ByVal bBillDone As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        ' pbExist is cleared so that only a taken number in this organization reports True.
        pbExist = False
        Try
            ' Receipt numbers only need to be unique within an organization, so two organizations
            ' can hold the same supplier delivery order number.
            If fcnExists("SELECT COUNT(*) FROM MaterialReceiveInstruction WHERE OrganizationID = @OrganizationID AND ReceiveNo = @ReceiveNo", _
                            "@OrganizationID", iOrganizationID, "@ReceiveNo", sReceiveNo) Then
                pbExist = True
                Throw New Exception("Supplier DO No '" & sReceiveNo & "' already exists.")
            End If
            ' BillDone is taken from the caller at creation; afterwards 驗材料接收指示_已帳單 keeps it in
            ' step with the lines.
            piReceiveInstID = fcnInsert("INSERT INTO MaterialReceiveInstruction (SupplierID, EmployeeID, OrganizationID, ReceiveNo, ReceiveDate, " & _
                "ReceiveRemark, BillDone) VALUES (@SupplierID, @EmployeeID, @OrganizationID, @ReceiveNo, @ReceiveDate, @Remark, @BillDone)", _
                "@SupplierID", iSupplierID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, "@ReceiveNo", sReceiveNo, _
                "@ReceiveDate", yReceiveDate.Date, "@Remark", tReceiveRemark, "@BillDone", bBillDone)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料接收指示")
        End Try
    End Sub

    Public Sub 更材料接收指示(ByVal iReceiveInstID As Integer, ByVal iEmployeeID As Integer, ByVal yReceiveDate As Date, _
                              ByVal tReceiveRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Supplier, organization, number and BillDone are not changed by this update.
            fcnExecute("UPDATE MaterialReceiveInstruction SET EmployeeID = @EmployeeID, ReceiveDate = @ReceiveDate, ReceiveRemark = @Remark " & _
                       "WHERE ReceiveInstID = @ReceiveInstID", "@EmployeeID", iEmployeeID, "@ReceiveDate", yReceiveDate.Date, _
                       "@Remark", tReceiveRemark, "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料接收指示")
        End Try
    End Sub

    Public Sub 除材料接收指示(ByVal iReceiveInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the header row is deleted; MaterialReceive lines that point at it are not
            ' touched here.
            fcnExecute("DELETE FROM MaterialReceiveInstruction WHERE ReceiveInstID = @ReceiveInstID", "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料接收指示")
        End Try
    End Sub

    Public Sub 讀材料接收指示(ByVal iReceiveInstID As Integer)
        ' rwInst starts as Nothing, so a query error is handled like a missing receipt.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM MaterialReceiveInstruction WHERE ReceiveInstID = @ReceiveInstID", "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀材料接收指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' On a miss the fields are reset and the date falls back to Today.
            piReceiveInstID = 0 : piSupplierID = 0 : pyReceiveDate = Today : ptReceiveRemark = ""
        Else
            piReceiveInstID = CInt(rwInst("ReceiveInstID"))
            piSupplierID = CInt(rwInst("SupplierID"))
            pyReceiveDate = fcnDate(rwInst("ReceiveDate"))
            ptReceiveRemark = fcnText(rwInst("ReceiveRemark"))
        End If
    End Sub

    ''' <summary>Receives a quantity of an order line and counts it on the line.</summary>
    Public Sub 增材料接收(ByVal iReceiveInstID As Integer, ByVal iPurchaseID As Integer, ByVal dReceiveQuantity As Decimal, _
                          ByVal tReceiveNote As String, ByVal bShipToStock As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' This writes no warehouse movement; ShipToStock is only stored on the receipt row.
            fcnInsert("INSERT INTO MaterialReceive (ReceiveInstID, PurchaseID, ReceiveQuantity, ReceiveNote, ShipToStock) VALUES " & _
                      "(@ReceiveInstID, @PurchaseID, @Quantity, @Note, @ShipToStock)", "@ReceiveInstID", iReceiveInstID, _
                      "@PurchaseID", iPurchaseID, "@Quantity", dReceiveQuantity, "@Note", tReceiveNote, "@ShipToStock", bShipToStock)
            ' The line's ClearQuantity is recounted so it includes the new quantity. PurchaseClear
            ' still waits for 驗採購訂單已收清.
            sbrPurCountClearQuantity(iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料接收")
        End Try
    End Sub

    Public Sub 改材料接收(ByVal iReceiveID As Integer, ByVal iPurchaseID As Integer, ByVal dReceiveQuantity As Decimal, _
                          ByVal tReceiveNote As String, ByVal bShipToStock As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The row can be moved to another order line, because PurchaseID is in the SET list.
            fcnExecute("UPDATE MaterialReceive SET PurchaseID = @PurchaseID, ReceiveQuantity = @Quantity, ReceiveNote = @Note, " & _
                       "ShipToStock = @ShipToStock WHERE ReceiveID = @ReceiveID", "@PurchaseID", iPurchaseID, "@Quantity", dReceiveQuantity, _
                       "@Note", tReceiveNote, "@ShipToStock", bShipToStock, "@ReceiveID", iReceiveID)
            ' Only the line given as iPurchaseID is recounted.
            sbrPurCountClearQuantity(iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料接收")
        End Try
    End Sub

    Public Sub 刪材料接收(ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The order line is read before the delete, because afterwards the receipt row, and
            ' with it the link to the line, is gone.
            Dim oPurchaseID As Object = fcnScalar("SELECT PurchaseID FROM MaterialReceive WHERE ReceiveID = @ReceiveID", "@ReceiveID", iReceiveID)
            fcnExecute("DELETE FROM MaterialReceive WHERE ReceiveID = @ReceiveID", "@ReceiveID", iReceiveID)
            ' The line's ClearQuantity is recounted without the deleted row. When the receipt was
            ' not found, no recount happens.
            If Not oPurchaseID Is Nothing Then sbrPurCountClearQuantity(CInt(oPurchaseID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料接收")
        End Try
    End Sub

    ''' <summary>The receipt's lines that are no discrepancy and not billed, as table "dtMaterialReceive_Value".</summary>
    Public Function 選材料接收_非差異未帳單(ByVal iReceiveInstID As Integer, ByVal ePopMessage As ePOP) As DataSet
        Try
            ' DiscrepancyInstID 0 marks an ordinary receipt line, and BillDone 0 a line not yet on
            ' a bill. Both filters run on the vMaterialReceive_PurchaseOrder view, which also
            ' supplies PurchaseInstID and MaterialTolerance.
            Return fcnPurDataSet("dtMaterialReceive_Value", "SELECT ReceiveID, ReceiveInstID, PurchaseID, PurchaseInstID, MaterialID, ReceiveQuantity, " & _
                                 "ShipToStock, MaterialTolerance FROM vMaterialReceive_PurchaseOrder WHERE ReceiveInstID = @ReceiveInstID AND " & _
                                 "DiscrepancyInstID = 0 AND BillDone = 0", "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "選材料接收_非差異未帳單")
            Dim dsEmpty As New DataSet
            dsEmpty.Tables.Add("dtMaterialReceive_Value")
            Return dsEmpty
        End Try
    End Function

    ''' <summary>True when the receipt holds any line of the purchase order.</summary>
    Public Function 查材料接收指示有採購訂單指示(ByVal iReceiveInstID As Integer, ByVal iPurchaseInstID As Integer) As Boolean
        Try
            ' The join through PurchaseOrder ties a receipt row to the order header. The answer is
            ' also left in pbExist.
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive INNER JOIN PurchaseOrder ON MaterialReceive.PurchaseID = PurchaseOrder.PurchaseID " & _
                                   "WHERE MaterialReceive.ReceiveInstID = @ReceiveInstID AND PurchaseOrder.PurchaseInstID = @PurchaseInstID", _
                                   "@ReceiveInstID", iReceiveInstID, "@PurchaseInstID", iPurchaseInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收指示有採購訂單指示")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when the receipt holds a discrepancy line for the order line.</summary>
    Public Function 查材料接收含接收差異(ByVal iReceiveInstID As Integer, ByVal iPurchaseID As Integer) As Boolean
        Try
            ' A DiscrepancyInstID above 0 is what marks a receipt row as a discrepancy line.
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ReceiveInstID AND PurchaseID = @PurchaseID " & _
                                   "AND DiscrepancyInstID > 0", "@ReceiveInstID", iReceiveInstID, "@PurchaseID", iPurchaseID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收含接收差異")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when the receipt holds any discrepancy line.</summary>
    Public Function 查材料接收指示含接收差異(ByVal iReceiveInstID As Integer) As Boolean
        Try
            ' This is the same test for the whole receipt, without narrowing to one order line.
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ReceiveInstID AND DiscrepancyInstID > 0", _
                                   "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收指示含接收差異")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when any line of the receipt is on a supplier bill.</summary>
    Public Function 查材料接收指示_已開始帳單(ByVal iReceiveInstID As Integer) As Boolean
        Try
            ' A single billed line is enough for the receipt to count as having started billing.
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ReceiveInstID AND BillDone = 1", _
                                   "@ReceiveInstID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收指示_已開始帳單")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when the stock of every material the receipt shipped to stock still covers what it shipped.</summary>
    Public Function 查材料接收指示_全有庫存(ByVal iReceiveInstID As Integer, ByVal iOrganizationID As Short) As Boolean
        Try
            ' Quantities are summed per material, so several lines of one material are checked as
            ' one total. For example, lines of 40 and 60 need a stock of at least 100. Only lines
            ' with ShipToStock 1 count.
            Dim dtStocked As DataTable = fcnDataTable("SELECT PurchaseOrder.MaterialID, SUM(MaterialReceive.ReceiveQuantity) AS Quantity FROM MaterialReceive " & _
                "INNER JOIN PurchaseOrder ON MaterialReceive.PurchaseID = PurchaseOrder.PurchaseID WHERE MaterialReceive.ReceiveInstID = @ReceiveInstID " & _
                "AND MaterialReceive.ShipToStock = 1 GROUP BY PurchaseOrder.MaterialID", "@ReceiveInstID", iReceiveInstID)
            ' The stock checked is the given organization's, even though the receipt's own
            ' organization is not read here.
            pbExist = fcnPurAllHaveStock(dtStocked, iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收指示_全有庫存")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when each row's material (MaterialID, Quantity) has at least that quantity in stock.</summary>
    Private Function fcnPurAllHaveStock(ByVal dtStocked As DataTable, ByVal iOrganizationID As Short) As Boolean
        ' The loop stops at the first material whose stock falls short. An empty table means
        ' nothing was shipped to stock, and the function returns True.
        For Each rwStocked As DataRow In dtStocked.Rows
            If 取材料庫存(CInt(rwStocked("MaterialID")), iOrganizationID) < fcnDecimal(rwStocked("Quantity")) Then Return False
        Next
        Return True
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Supplier quotations and material costs
    '-----------------------------------------------------------------------------------------------------
#Region "Quotation and cost"

    ''' <summary>Opens a quotation; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新材料報價(ByVal iSupplierID As Integer, ByVal iPaymentID As Short, ByVal iShipID As Short, ByVal iEmployeeID As Integer, _
                          ByVal iOrganizationID As Short, ByVal sQuoteNo As String, ByVal yQuoteDate As Date, ByVal iQuoteValid As Short, _
                          ByVal cQuoteTax As Decimal, ByVal cQuoteGST As Decimal, ByVal tQuoteRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        ' pbExist is cleared so only a taken number within the organization reports True.
        pbExist = False
        Try
            If fcnExists("SELECT COUNT(*) FROM Quotation WHERE OrganizationID = @OrganizationID AND QuoteNo = @QuoteNo", _
                            "@OrganizationID", iOrganizationID, "@QuoteNo", sQuoteNo) Then
                pbExist = True
                Throw New Exception("Quotation No '" & sQuoteNo & "' already exists.")
            End If
            ' QuoteExpired is worked out from the date and validity at the moment of insert.
            ' OldQuote is not in the column list; 驗材料報價已舊 sets it later.
            piQuoteID = fcnInsert("INSERT INTO Quotation (SupplierID, PaymentID, ShipID, EmployeeID, OrganizationID, QuoteNo, QuoteDate, QuoteValid, " & _
                "QuoteTax, QuoteGST, QuoteRemark, QuoteExpired) VALUES (@SupplierID, @PaymentID, @ShipID, @EmployeeID, @OrganizationID, @QuoteNo, " & _
                "@QuoteDate, @QuoteValid, @QuoteTax, @QuoteGST, @Remark, @Expired)", _
                "@SupplierID", iSupplierID, "@PaymentID", iPaymentID, "@ShipID", iShipID, "@EmployeeID", iEmployeeID, _
                "@OrganizationID", iOrganizationID, "@QuoteNo", sQuoteNo, "@QuoteDate", yQuoteDate.Date, "@QuoteValid", iQuoteValid, _
                "@QuoteTax", cQuoteTax, "@QuoteGST", cQuoteGST, "@Remark", tQuoteRemark, "@Expired", fcnPurQuoteExpired(yQuoteDate, iQuoteValid))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料報價")
        End Try
    End Sub

    Public Sub 更材料報價(ByVal iQuoteID As Integer, ByVal iPaymentID As Short, ByVal iShipID As Short, ByVal iEmployeeID As Integer, _
                          ByVal yQuoteDate As Date, ByVal iQuoteValid As Short, ByVal cQuoteTax As Decimal, ByVal cQuoteGST As Decimal, _
                          ByVal tQuoteRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The date and validity can change here, but QuoteExpired is not recomputed; it stays
            ' as stored until 驗材料報價過期 runs.
            fcnExecute("UPDATE Quotation SET PaymentID = @PaymentID, ShipID = @ShipID, EmployeeID = @EmployeeID, QuoteDate = @QuoteDate, " & _
                       "QuoteValid = @QuoteValid, QuoteTax = @QuoteTax, QuoteGST = @QuoteGST, QuoteRemark = @Remark WHERE QuoteID = @QuoteID", _
                       "@PaymentID", iPaymentID, "@ShipID", iShipID, "@EmployeeID", iEmployeeID, "@QuoteDate", yQuoteDate.Date, _
                       "@QuoteValid", iQuoteValid, "@QuoteTax", cQuoteTax, "@QuoteGST", cQuoteGST, "@Remark", tQuoteRemark, "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料報價")
        End Try
    End Sub

    Public Sub 除材料報價(ByVal iQuoteID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the quotation row is deleted; UnitCost rows carrying its QuoteID are not
            ' touched here.
            fcnExecute("DELETE FROM Quotation WHERE QuoteID = @QuoteID", "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料報價")
        End Try
    End Sub

    ''' <summary>Fills the p* fields of a quotation; with no quotation (e.g. 0, the standard costs) they are emptied.</summary>
    Public Sub 讀材料報價(ByVal iQuoteID As Integer)
        ' rwQuote starts as Nothing, so a query error leaves the fields emptied like a missing
        ' quotation.
        Dim rwQuote As DataRow = Nothing
        Try
            rwQuote = fcnRow("SELECT * FROM Quotation WHERE QuoteID = @QuoteID", "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀材料報價")
        End Try
        pbDataRead = Not rwQuote Is Nothing
        If rwQuote Is Nothing Then
            ' The fields are reset on a miss, so pbQuoteExpired and pbOldQuote read False and the
            ' date reads Today.
            piQuoteID = 0 : piSupplierID = 0 : piPaymentID = 0 : piShipID = 0 : pyQuoteDate = Today : piQuoteValid = 0
            pcQuoteTax = 0 : pcQuoteGST = 0 : ptQuoteRemark = "" : pbQuoteExpired = False : pbOldQuote = False
        Else
            piQuoteID = CInt(rwQuote("QuoteID"))
            piSupplierID = CInt(rwQuote("SupplierID"))
            piPaymentID = CShort(rwQuote("PaymentID"))
            piShipID = CShort(rwQuote("ShipID"))
            pyQuoteDate = fcnDate(rwQuote("QuoteDate"))
            piQuoteValid = CShort(rwQuote("QuoteValid"))
            pcQuoteTax = fcnDecimal(rwQuote("QuoteTax"))
            pcQuoteGST = fcnDecimal(rwQuote("QuoteGST"))
            ptQuoteRemark = fcnText(rwQuote("QuoteRemark"))
            pbQuoteExpired = CBool(rwQuote("QuoteExpired"))
            pbOldQuote = CBool(rwQuote("OldQuote"))
        End If
    End Sub

    ''' <summary>The ID of a supplier's quotation number, 0 when there is none.</summary>
    Public Function 取材料報價證(ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, ByVal sQuoteNo As String) As Integer
        Try
            ' The lookup is narrowed to supplier and organization, and the number is not trimmed
            ' here, unlike 取採購訂單指示證.
            Return CInt(fcnValue(fcnScalar("SELECT MIN(QuoteID) FROM Quotation WHERE SupplierID = @SupplierID AND OrganizationID = @OrganizationID " & _
                                           "AND QuoteNo = @QuoteNo", "@SupplierID", iSupplierID, "@OrganizationID", iOrganizationID, "@QuoteNo", sQuoteNo), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料報價證")
            Return 0
        End Try
    End Function

    ''' <summary>True when a cost of the quotation is on a purchase order.</summary>
    Public Function 查材料報價已使用(ByVal iQuoteID As Integer) As Boolean
        Try
            ' A quotation counts as used when any of its costs appears on a purchase order line.
            ' The answer is also left in pbExist.
            pbExist = fcnExists("SELECT COUNT(*) FROM PurchaseOrder INNER JOIN UnitCost ON PurchaseOrder.CostID = UnitCost.CostID " & _
                                   "WHERE UnitCost.QuoteID = @QuoteID", "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料報價已使用")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when the cost is on a purchase order.</summary>
    Public Function 查材料成本已使用(ByVal iCostID As Integer) As Boolean
        Try
            ' This is a direct test on the line's CostID. 刪材料成本 relies on it to refuse deletes.
            pbExist = fcnExists("SELECT COUNT(*) FROM PurchaseOrder WHERE CostID = @CostID", "@CostID", iCostID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料成本已使用")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>True when a quotation with a validity (days, the quote date counting as day one) has run out before today.</summary>
    Private Function fcnPurQuoteExpired(ByVal yQuoteDate As Date, ByVal iQuoteValid As Integer) As Boolean
        ' The quote date counts as the first valid day. With a validity of 30, the last valid day
        ' is the quote date plus 29 days, and the quotation expires once Today is past that. A
        ' validity of 0 or less never expires.
        Return iQuoteValid > 0 AndAlso yQuoteDate.Date.AddDays(iQuoteValid - 1) < Today
    End Function

    ''' <summary>The last day of a quotation's validity, 12/31/2078 when it has none.</summary>
    Private Function fcnPurQuoteValidTill(ByVal iQuoteID As Integer) As Date
        ' A quotation that is not found, or that has no positive validity, gets the fixed far
        ' default date as its end.
        Dim rwQuote As DataRow = fcnRow("SELECT QuoteDate, QuoteValid FROM Quotation WHERE QuoteID = @QuoteID", "@QuoteID", iQuoteID)
        If rwQuote Is Nothing OrElse CInt(rwQuote("QuoteValid")) <= 0 Then Return #12/31/2078#
        ' This gives the same last day that fcnPurQuoteExpired still treats as valid. For example,
        ' a validity of 10 ends at the quote date plus 9 days.
        Return fcnDate(rwQuote("QuoteDate")).Date.AddDays(CInt(rwQuote("QuoteValid")) - 1)
    End Function

    ''' <summary>Marks every quotation whose validity has run out as expired, and the others as not.</summary>
    Public Sub 驗材料報價過期()
        Try
            ' Every quotation of every organization is checked against Today.
            For Each rwQuote As DataRow In fcnDataTable("SELECT QuoteID, QuoteDate, QuoteValid, QuoteExpired FROM Quotation").Rows
                Dim bExpired As Boolean = fcnPurQuoteExpired(fcnDate(rwQuote("QuoteDate")), CInt(rwQuote("QuoteValid")))
                ' Only rows whose stored flag differs are updated, so a run with nothing to change
                ' writes nothing.
                If bExpired <> CBool(rwQuote("QuoteExpired")) Then
                    fcnExecute("UPDATE Quotation SET QuoteExpired = @Expired WHERE QuoteID = @QuoteID", "@Expired", bExpired, "@QuoteID", rwQuote("QuoteID"))
                End If
            Next
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "驗材料報價過期")
        End Try
    End Sub

    ''' <summary>Marks a quotation old once it has costs and every one of them is an old cost.</summary>
    Public Sub 驗材料報價已舊(ByVal iQuoteID As Integer)
        Try
            ' The two counts separate a quotation with no costs, which stays not old, from one
            ' whose costs have all been replaced.
            Dim iCosts As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM UnitCost WHERE QuoteID = @QuoteID", "@QuoteID", iQuoteID), 0))
            Dim iCurrent As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM UnitCost WHERE QuoteID = @QuoteID AND OldCost = 0", _
                                                              "@QuoteID", iQuoteID), 0))
            ' For example, 3 costs with 0 current stores True, and 3 costs with 1 current stores
            ' False. The flag is written both ways.
            fcnExecute("UPDATE Quotation SET OldQuote = @Old WHERE QuoteID = @QuoteID", "@Old", iCosts > 0 And iCurrent = 0, "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "驗材料報價已舊")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps one current cost per material and supplier: the one effective last. The others become old costs.
    ''' After an add (bDeleted False) the cost it replaces ends the day before the new one takes effect; after a
    ''' delete the cost that is current again runs to the end of its quotation's validity.
    ''' </summary>
    Public Sub 驗供應商材料報價已舊(ByVal iMaterialID As Integer, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, ByVal bDeleted As Boolean)
        Try
            ' The rows are sorted by start date, so the cost that takes effect last ends up as the
            ' last row. Ties on the start date go to the higher CostID. Standard costs (QuoteID 0)
            ' are in the same list as quoted ones.
            Dim dtCost As DataTable = fcnDataTable("SELECT CostID, QuoteID, CostWEFrom, CostWETill, OldCost FROM UnitCost WHERE MaterialID = @MaterialID " & _
                "AND SupplierID = @SupplierID AND OrganizationID = @OrganizationID ORDER BY CostWEFrom, CostID", _
                "@MaterialID", iMaterialID, "@SupplierID", iSupplierID, "@OrganizationID", iOrganizationID)
            Dim iLast As Integer = dtCost.Rows.Count - 1
            ' With no costs for the material and supplier, nothing is changed.
            If iLast < 0 Then Exit Sub
            For i As Integer = 0 To iLast
                Dim rwCost As DataRow = dtCost.Rows(i)
                ' Every row is written: all but the last become old costs and the last becomes
                ' current, so the flags are rebuilt from scratch each time.
                fcnExecute("UPDATE UnitCost SET OldCost = @Old WHERE CostID = @CostID", "@Old", i < iLast, "@CostID", rwCost("CostID"))
            Next
            Dim rwCurrent As DataRow = dtCost.Rows(iLast)
            ' After an add with at least two costs, the row before the current one is taken as the
            ' one it replaced.
            If Not bDeleted And iLast > 0 Then
                Dim rwReplaced As DataRow = dtCost.Rows(iLast - 1)
                Dim yEnd As Date = fcnDate(rwCurrent("CostWEFrom")).Date.AddDays(-1)
                ' The replaced cost is only ever shortened. For example, if it ran to a far date
                ' and the new cost starts on day 15, it now ends on day 14; if it already ended on
                ' day 10, it is left alone.
                If fcnDate(rwReplaced("CostWETill")) > yEnd Then
                    fcnExecute("UPDATE UnitCost SET CostWETill = @Till WHERE CostID = @CostID", "@Till", yEnd, "@CostID", rwReplaced("CostID"))
                End If
            ElseIf bDeleted Then
                ' After a delete, the cost that is current again gets its quotation's last valid
                ' day. A QuoteID with no quotation row, such as a standard cost, gets the fixed
                ' far default.
                fcnExecute("UPDATE UnitCost SET CostWETill = @Till WHERE CostID = @CostID", _
                           "@Till", fcnPurQuoteValidTill(CInt(rwCurrent("QuoteID"))), "@CostID", rwCurrent("CostID"))
            End If
            ' Each quotation that owns one of these costs has its OldQuote flag checked again.
            ' Standard costs are skipped, and a quotation holding several of the rows is checked
            ' more than once, with the same result each time.
            For Each rwCost As DataRow In dtCost.Rows
                If CInt(rwCost("QuoteID")) > 0 Then 驗材料報價已舊(CInt(rwCost("QuoteID")))
            Next
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗供應商材料報價已舊")
        End Try
    End Sub

    ''' <summary>Adds a material's cost to a quotation (QuoteID 0: a standard cost).</summary>
    Public Sub 增材料成本(ByVal iQuoteID As Integer, ByVal iMaterialID As Integer, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, _
                          ByVal iCurrencyID As Short, ByVal mCost As Decimal, ByVal mMaterialFee As Decimal, ByVal cMaterialCharge As Decimal, _
                          ByVal dMaterialMOQ As Decimal, ByVal cMaterialTolerance As Decimal, ByVal iShipIn As Short, ByVal yCostWEFrom As Date, _
                          ByVal yCostWETill As Date, ByVal tCostNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The new row starts as a current cost. Until 驗供應商材料報價已舊 runs for its material and
            ' supplier, the cost it replaces also stays current, and the dates are stored without
            ' their time part.
            fcnInsert("INSERT INTO UnitCost (QuoteID, MaterialID, SupplierID, OrganizationID, CurrencyID, Cost, MaterialFee, MaterialCharge, MaterialMOQ, " & _
                      "MaterialTolerance, ShipIn, CostWEFrom, CostWETill, CostNote, OldCost) VALUES (@QuoteID, @MaterialID, @SupplierID, @OrganizationID, " & _
                      "@CurrencyID, @Cost, @Fee, @Charge, @MOQ, @Tolerance, @ShipIn, @WEFrom, @WETill, @Note, 0)", _
                      "@QuoteID", iQuoteID, "@MaterialID", iMaterialID, "@SupplierID", iSupplierID, "@OrganizationID", iOrganizationID, _
                      "@CurrencyID", iCurrencyID, "@Cost", mCost, "@Fee", mMaterialFee, "@Charge", cMaterialCharge, "@MOQ", dMaterialMOQ, _
                      "@Tolerance", cMaterialTolerance, "@ShipIn", iShipIn, "@WEFrom", yCostWEFrom.Date, "@WETill", yCostWETill.Date, "@Note", tCostNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料成本")
        End Try
    End Sub

    Public Sub 改材料成本(ByVal iCostID As Integer, ByVal iMaterialID As Integer, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, _
                          ByVal mCost As Decimal, ByVal mMaterialFee As Decimal, ByVal cMaterialCharge As Decimal, ByVal dMaterialMOQ As Decimal, _
                          ByVal cMaterialTolerance As Decimal, ByVal iShipIn As Short, ByVal yCostWEFrom As Date, ByVal yCostWETill As Date, _
                          ByVal tCostNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Material, supplier and organization can all be changed here, but OldCost cannot. Run
            ' 驗供應商材料報價已舊 for the affected pairs to set the flags again.
            fcnExecute("UPDATE UnitCost SET MaterialID = @MaterialID, SupplierID = @SupplierID, OrganizationID = @OrganizationID, Cost = @Cost, " & _
                       "MaterialFee = @Fee, MaterialCharge = @Charge, MaterialMOQ = @MOQ, MaterialTolerance = @Tolerance, ShipIn = @ShipIn, " & _
                       "CostWEFrom = @WEFrom, CostWETill = @WETill, CostNote = @Note WHERE CostID = @CostID", _
                       "@MaterialID", iMaterialID, "@SupplierID", iSupplierID, "@OrganizationID", iOrganizationID, "@Cost", mCost, _
                       "@Fee", mMaterialFee, "@Charge", cMaterialCharge, "@MOQ", dMaterialMOQ, "@Tolerance", cMaterialTolerance, _
                       "@ShipIn", iShipIn, "@WEFrom", yCostWEFrom.Date, "@WETill", yCostWETill.Date, "@Note", tCostNote, "@CostID", iCostID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料成本")
        End Try
    End Sub

    ''' <summary>Deletes a cost; a cost already on a purchase order is refused.</summary>
    Public Sub 刪材料成本(ByVal iCostID As Integer, ByVal iMaterialID As Integer, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, _
                          ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The check also leaves its answer in pbExist. The thrown message reaches the user
            ' through sbrPOP.
            If 查材料成本已使用(iCostID) Then Throw New Exception("The material cost is used in a purchase order and cannot be deleted.")
            ' The delete must match all four keys, so a CostID paired with the wrong material,
            ' supplier or organization deletes nothing and raises no error.
            fcnExecute("DELETE FROM UnitCost WHERE CostID = @CostID AND MaterialID = @MaterialID AND SupplierID = @SupplierID AND " & _
                       "OrganizationID = @OrganizationID", "@CostID", iCostID, "@MaterialID", iMaterialID, "@SupplierID", iSupplierID, _
                       "@OrganizationID", iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料成本")
        End Try
    End Sub

    ''' <summary>Sets the last effective day of a current cost (never before its first day).</summary>
    Public Sub 改材料成本失效日(ByVal iCostID As Integer, ByVal yCostWEFrom As Date, ByVal yCostWETill As Date, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' An end before the start is raised to the start. For example, from day 10 and till
            ' day 8 stores day 10, a cost effective for that one day.
            If yCostWETill.Date < yCostWEFrom.Date Then yCostWETill = yCostWEFrom
            ' Only a current cost (OldCost 0) is changed; for an old cost the update matches no
            ' row and nothing happens.
            fcnExecute("UPDATE UnitCost SET CostWETill = @WETill WHERE CostID = @CostID AND OldCost = 0", "@WETill", yCostWETill.Date, "@CostID", iCostID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料成本失效日")
        End Try
    End Sub

    ''' <summary>The quotation's current (not old) costs, as table "dtUnitCost".</summary>
    Public Function 選材料成本_非舊成本(ByVal iQuoteID As Integer, ByVal ePopMessage As ePOP) As DataSet
        Try
            ' Old costs are left out, so the list shows only the costs still in force for their
            ' material and supplier.
            Return fcnPurDataSet("dtUnitCost", "SELECT * FROM UnitCost WHERE QuoteID = @QuoteID AND OldCost = 0", "@QuoteID", iQuoteID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "選材料成本_非舊成本")
            Dim dsEmpty As New DataSet
            dsEmpty.Tables.Add("dtUnitCost")
            Return dsEmpty
        End Try
    End Function

    ''' <summary>
    ''' Copies the costs of another quotation into this one, converted at the exchange rate, with new effective
    ''' dates; materials the quotation already holds are skipped.
    ''' </summary>
    Public Sub 入材料成本(ByVal iFromQuoteID As Integer, ByVal iToQuoteID As Integer, ByVal iSupplierID As Integer, ByVal iCurrencyID As Short, _
                          ByVal iOrganizationID As Short, ByVal yCostWEFrom As Date, ByVal yCostWETill As Date, ByVal mExchangeRate As Decimal)
        pbSuccess = True
        Try
            ' Source costs are copied in CostID order.
            Dim dtFrom As DataTable = fcnDataTable("SELECT * FROM UnitCost WHERE QuoteID = @QuoteID ORDER BY CostID", "@QuoteID", iFromQuoteID)
            For Each rwCost As DataRow In dtFrom.Rows
                Dim iMaterialID As Integer = CInt(rwCost("MaterialID"))
                ' Skipping materials the target quotation already holds keeps a repeated import
                ' from adding duplicates.
                If Not fcnExists("SELECT COUNT(*) FROM UnitCost WHERE QuoteID = @QuoteID AND MaterialID = @MaterialID", _
                                    "@QuoteID", iToQuoteID, "@MaterialID", iMaterialID) Then
                    sbrPurCopyCost(iToQuoteID, iMaterialID, iSupplierID, iOrganizationID, iCurrencyID, rwCost, yCostWEFrom, yCostWETill, mExchangeRate)
                    驗供應商材料報價已舊(iMaterialID, iSupplierID, iOrganizationID, False)
                End If
            Next
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "入材料成本")
        End Try
    End Sub

    ''' <summary>
    ''' The copy takes the target's supplier, organization and currency from the parameters, not
    ''' from the source row.
    ''' </summary>
    Private Sub sbrPurCopyCost(ByVal iQuoteID As Integer, ByVal iMaterialID As Integer, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, _
                              ByVal iCurrencyID As Short, ByVal rwCost As DataRow, ByVal yCostWEFrom As Date, ByVal yCostWETill As Date, _
                              ByVal mExchangeRate As Decimal)
        ' Cost and fee are multiplied by the exchange rate, for example a cost of 2.50 at a rate
        ' of 4 becomes 10.00. Charge, MOQ, tolerance and ShipIn are copied unconverted, and the
        ' effective dates are replaced by those given.
        fcnInsert("INSERT INTO UnitCost (QuoteID, MaterialID, SupplierID, OrganizationID, CurrencyID, Cost, MaterialFee, MaterialCharge, MaterialMOQ, " & _
                  "MaterialTolerance, ShipIn, CostWEFrom, CostWETill, CostNote, OldCost) VALUES (@QuoteID, @MaterialID, @SupplierID, @OrganizationID, " & _
                  "@CurrencyID, @Cost, @Fee, @Charge, @MOQ, @Tolerance, @ShipIn, @WEFrom, @WETill, @Note, 0)", _
                  "@QuoteID", iQuoteID, "@MaterialID", iMaterialID, "@SupplierID", iSupplierID, "@OrganizationID", iOrganizationID, _
                  "@CurrencyID", iCurrencyID, "@Cost", fcnDecimal(rwCost("Cost")) * mExchangeRate, _
                  "@Fee", fcnDecimal(rwCost("MaterialFee")) * mExchangeRate, "@Charge", rwCost("MaterialCharge"), "@MOQ", rwCost("MaterialMOQ"), _
                  "@Tolerance", rwCost("MaterialTolerance"), "@ShipIn", rwCost("ShipIn"), "@WEFrom", yCostWEFrom.Date, "@WETill", yCostWETill.Date, _
                  "@Note", fcnText(rwCost("CostNote")))
    End Sub

    ''' <summary>The costs of a material in a currency in effect on a date (CurrencyID 0: any currency).</summary>
    Private Function fcnPurCostsInEffect(ByVal sAggregate As String, ByVal iMaterialID As Integer, ByVal iCurrencyID As Short, _
                                         ByVal iOrganizationID As Short, ByVal yAsAt As Date) As Object
        ' A CurrencyID of 0 or less matches every currency. Both ends of the effective range
        ' include the date. Old costs count too, as long as their range covers the date.
        ' sAggregate is concatenated into the SQL and receives only fixed strings from this file.
        Return fcnScalar("SELECT " & sAggregate & " FROM UnitCost WHERE MaterialID = @MaterialID AND OrganizationID = @OrganizationID AND " & _
                         "(CurrencyID = @CurrencyID OR @CurrencyID <= 0) AND CostWEFrom <= @AsAt AND CostWETill >= @AsAt", _
                         "@MaterialID", iMaterialID, "@OrganizationID", iOrganizationID, "@CurrencyID", iCurrencyID, "@AsAt", yAsAt.Date)
    End Function

    ''' <summary>The average of a material's costs in the currency that are in effect on the date, 0 with none.</summary>
    Public Function 算平均成本(ByVal iMaterialID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, ByVal yAsAt As Date) As Decimal
        Try
            ' For example, costs of 4 and 6 in effect on the date give 5. With CurrencyID 0, costs
            ' in different currencies are averaged together as plain numbers.
            Return fcnDecimal(fcnPurCostsInEffect("AVG(Cost)", iMaterialID, iCurrencyID, iOrganizationID, yAsAt))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算平均成本")
            Return 0
        End Try
    End Function

    ''' <summary>"lowest - highest" of the material's costs in effect on the date, in the given format; "" with none.</summary>
    Public Function 取成本範圍(ByVal iMaterialID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short, _
                               ByVal sUnitCostFormat As String, ByVal yAsAt As Date) As String
        Try
            ' The highest cost is queried only after the lowest is known to exist.
            Dim oLowest As Object = fcnPurCostsInEffect("MIN(Cost)", iMaterialID, iCurrencyID, iOrganizationID, yAsAt)
            If oLowest Is Nothing Then Return ""
            Dim oHighest As Object = fcnPurCostsInEffect("MAX(Cost)", iMaterialID, iCurrencyID, iOrganizationID, yAsAt)
            ' Both ends use the caller's format; for example, 4 and 6 with "0.00" give "4.00 -
            ' 6.00".
            Return Format(CDec(oLowest), sUnitCostFormat) & " - " & Format(CDec(oHighest), sUnitCostFormat)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取成本範圍")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The day after which a new cost of the material from the supplier may take effect: the first day of its
    ''' current cost (1/1/1990 with none).
    ''' </summary>
    Public Function 取成本生效日(ByVal iOrganizationID As Short, ByVal iSupplierID As Integer, ByVal iMaterialID As Integer) As Date
        Try
            ' The latest start among current costs is taken, with the time part removed. The fixed
            ' early default is passed to fcnValue for the case with none.
            Return CDate(fcnValue(fcnScalar("SELECT MAX(CostWEFrom) FROM UnitCost WHERE OrganizationID = @OrganizationID AND SupplierID = @SupplierID " & _
                                            "AND MaterialID = @MaterialID AND OldCost = 0", "@OrganizationID", iOrganizationID, _
                                            "@SupplierID", iSupplierID, "@MaterialID", iMaterialID), #1/1/1990#)).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取成本生效日")
            Return #1/1/1990#
        End Try
    End Function

    ''' <summary>
    ''' The day after which the current cost of the material from the supplier may take effect when corrected:
    ''' the first day of the cost it replaced (1/1/1990 with none).
    ''' </summary>
    Public Function 取上成本生效日(ByVal iOrganizationID As Short, ByVal iSupplierID As Integer, ByVal iMaterialID As Integer) As Date
        Try
            ' Old costs (OldCost 1) are searched here, so the result is the latest start among the
            ' costs already replaced.
            Return CDate(fcnValue(fcnScalar("SELECT MAX(CostWEFrom) FROM UnitCost WHERE OrganizationID = @OrganizationID AND SupplierID = @SupplierID " & _
                                            "AND MaterialID = @MaterialID AND OldCost = 1", "@OrganizationID", iOrganizationID, _
                                            "@SupplierID", iSupplierID, "@MaterialID", iMaterialID), #1/1/1990#)).Date
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取上成本生效日")
            Return #1/1/1990#
        End Try
    End Function

    ''' <summary>The minimum order quantity of the supplier's cost of the material in effect on the date, 0 with none.</summary>
    Public Function 取材料最少購買數(ByVal iSupplierID As Integer, ByVal iMaterialID As Integer, ByVal yAsAt As Date) As Decimal
        Try
            ' This is not narrowed to an organization. When several costs are in effect, the
            ' largest minimum order quantity wins.
            Return fcnDecimal(fcnScalar("SELECT MAX(MaterialMOQ) FROM UnitCost WHERE SupplierID = @SupplierID AND MaterialID = @MaterialID " & _
                                           "AND CostWEFrom <= @AsAt AND CostWETill >= @AsAt", "@SupplierID", iSupplierID, _
                                           "@MaterialID", iMaterialID, "@AsAt", yAsAt.Date))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料最少購買數")
            Return 0
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Supplier bills: one bill line per receipt line; a billed receipt line is marked BillDone
    '-----------------------------------------------------------------------------------------------------
#Region "Supplier bill"

    ''' <summary>Opens a supplier bill; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新供應商帳單指示(ByVal iSupplierID As Integer, ByVal iPaymentID As Short, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                                ByVal sBillNo As String, ByVal yBillDate As Date, ByVal yPaymentDate As Date, ByVal tBillRemark As String, _
                                ByVal ePopMessage As ePOP)
        pbSuccess = True
        ' pbExist is cleared first so only a taken number in this organization reports True.
        pbExist = False
        Try
            ' Bill numbers are unique only within an organization.
            If fcnExists("SELECT COUNT(*) FROM SupplierBillInstruction WHERE OrganizationID = @OrganizationID AND BillNo = @BillNo", _
                            "@OrganizationID", iOrganizationID, "@BillNo", sBillNo) Then
                pbExist = True
                Throw New Exception("Supplier Bill No '" & sBillNo & "' already exists.")
            End If
            ' An ordinary bill has no debit number: '', the value the bill list keeps while debit notes are left out.
            piBillInstID = fcnInsert("INSERT INTO SupplierBillInstruction (SupplierID, PaymentID, EmployeeID, OrganizationID, BillNo, DebitNo, BillDate, " & _
                "PaymentDate, BillRemark) VALUES (@SupplierID, @PaymentID, @EmployeeID, @OrganizationID, @BillNo, @DebitNo, @BillDate, @PaymentDate, @Remark)", _
                "@SupplierID", iSupplierID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, _
                "@BillNo", sBillNo, "@DebitNo", "", "@BillDate", yBillDate.Date, "@PaymentDate", yPaymentDate.Date, "@Remark", tBillRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新供應商帳單指示")
        End Try
    End Sub

    Public Sub 更供應商帳單指示(ByVal iBillInstID As Integer, ByVal iPaymentID As Short, ByVal iEmployeeID As Integer, ByVal yBillDate As Date, _
                                ByVal yPaymentDate As Date, ByVal tBillRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Supplier, organization and number stay fixed once the bill is created.
            fcnExecute("UPDATE SupplierBillInstruction SET PaymentID = @PaymentID, EmployeeID = @EmployeeID, BillDate = @BillDate, " & _
                       "PaymentDate = @PaymentDate, BillRemark = @Remark WHERE BillInstID = @BillInstID", "@PaymentID", iPaymentID, _
                       "@EmployeeID", iEmployeeID, "@BillDate", yBillDate.Date, "@PaymentDate", yPaymentDate.Date, "@Remark", tBillRemark, _
                       "@BillInstID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更供應商帳單指示")
        End Try
    End Sub

    Public Sub 除供應商帳單指示(ByVal iBillInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the header is removed. Its SupplierBill lines, and the BillDone marks they set
            ' on receipt lines, are left as they are; 刪去供應商帳單_依供應商帳單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單
            ' clears both.
            fcnExecute("DELETE FROM SupplierBillInstruction WHERE BillInstID = @BillInstID", "@BillInstID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除供應商帳單指示")
        End Try
    End Sub

    ''' <summary>Fills the p* fields of a supplier bill (or discrepancy debit note).</summary>
    Public Sub 讀供應商帳單指示(ByVal iBillInstID As Integer)
        ' A query error leaves rwInst as Nothing, so the fields are reset as for a missing bill.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM SupplierBillInstruction WHERE BillInstID = @BillInstID", "@BillInstID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀供應商帳單指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' Both dates fall back to Today on a miss.
            piBillInstID = 0 : piSupplierID = 0 : piPaymentID = 0 : pyBillDate = Today : pyPaymentDate = Today
            pmBillInstAmount = 0 : pmBillInstPaid = 0 : pbDebitInstPrint = False
        Else
            piBillInstID = CInt(rwInst("BillInstID"))
            piSupplierID = CInt(rwInst("SupplierID"))
            piPaymentID = CShort(rwInst("PaymentID"))
            pyBillDate = fcnDate(rwInst("BillDate"))
            pyPaymentDate = fcnDate(rwInst("PaymentDate"))
            pmBillInstAmount = fcnDecimal(rwInst("BillInstAmount"))
            ' The paid figure is the stored column and is not recomputed here; 算供應商帳單指示_指示貨幣_已付款額
            ' works it out from the instalments.
            pmBillInstPaid = fcnDecimal(rwInst("BillInstPaid"))
            pbDebitInstPrint = CBool(rwInst("DebitInstPrint"))
        End If
    End Sub

    ''' <summary>Stores the bill's total and marks it paid when what is paid covers it.</summary>
    Public Sub 更供應商帳單指示總額_驗已付款(ByVal iBillInstID As Integer, ByVal mBillInstAmount As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The paid amount is read from the stored column, so it must already be up to date
            ' when the total changes.
            Dim mPaid As Decimal = fcnDecimal(fcnScalar("SELECT BillInstPaid FROM SupplierBillInstruction WHERE BillInstID = @BillInstID", _
                                                           "@BillInstID", iBillInstID))
            ' The bill is marked paid only when its total is above 0 and covered by the paid
            ' amount. For example, paid 500 against 500 is done, paid 499 is not, and a total of 0
            ' is never done.
            fcnExecute("UPDATE SupplierBillInstruction SET BillInstAmount = @Amount, BillPaymentDone = @Done WHERE BillInstID = @BillInstID", _
                       "@Amount", mBillInstAmount, "@Done", mPaid >= mBillInstAmount And mBillInstAmount > 0, "@BillInstID", iBillInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更供應商帳單指示總額_驗已付款")
        End Try
    End Sub

    ''' <summary>The bill's total after discount and tax: the sum of its lines.</summary>
    Public Function 算供應商帳單指示_稅後小總額(ByVal iBillInstID As Integer) As Decimal
        Try
            ' The stored BillDiscountSum of each line is added up; the lines are not recomputed
            ' from the receipts.
            Return fcnDecimal(fcnScalar("SELECT SUM(BillDiscountSum) FROM SupplierBill WHERE BillInstID = @BillInstID", "@BillInstID", iBillInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算供應商帳單指示_稅後小總額")
            Return 0
        End Try
    End Function

    ''' <summary>Adds a receipt line to the bill and marks it billed.</summary>
    Public Sub 增供應商帳單_標材料接收_已帳單及處理(ByVal iBillInstID As Integer, ByVal iReceiveID As Integer, ByVal mBillDiscountSum As Decimal, _
                                                    ByVal tBillNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The discount sum is taken as given, with no lookup of the receipt line's own figure.
            sbrPurBillReceive(iBillInstID, iReceiveID, mBillDiscountSum, tBillNote)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增供應商帳單_標材料接收_已帳單及處理")
        End Try
    End Sub

    ''' <summary>Adds every unbilled line of a receipt to the bill, at its discount sum, and marks them billed.</summary>
    Public Sub 增加供應商帳單_依材料接收指示_標材料接收_已帳單及處理(ByVal iBillInstID As Integer, ByVal iReceiveInstID As Integer, _
                                                                  ByVal tBillNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Lines already billed and discrepancy lines are left out, so rerunning for the same
            ' receipt adds nothing twice. Each bill line takes the view's ReceiveDiscountSum. The
            ' receipt header's BillDone is not updated here.
            For Each rwReceive As DataRow In fcnDataTable("SELECT ReceiveID, ReceiveDiscountSum FROM vMaterialReceive_PurchaseOrder WHERE " & _
                    "ReceiveInstID = @ReceiveInstID AND BillDone = 0 AND DiscrepancyInstID = 0 ORDER BY ReceiveID", "@ReceiveInstID", iReceiveInstID).Rows
                sbrPurBillReceive(iBillInstID, CInt(rwReceive("ReceiveID")), fcnDecimal(rwReceive("ReceiveDiscountSum")), tBillNote)
            Next
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增加供應商帳單_依材料接收指示_標材料接收_已帳單及處理")
        End Try
    End Sub

    ''' <summary>Adds every unbilled receipt line of a purchase order to the bill, at its discount sum, and marks them billed.</summary>
    Public Sub 增加供應商帳單_依採購訂單指示_標材料接收_已帳單及處理(ByVal iBillInstID As Integer, ByVal iPurchaseInstID As Integer, _
                                                                  ByVal tBillNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The same selection is made by purchase order, so the lines can come from several
            ' receipts.
            For Each rwReceive As DataRow In fcnDataTable("SELECT ReceiveID, ReceiveDiscountSum FROM vMaterialReceive_PurchaseOrder WHERE " & _
                    "PurchaseInstID = @PurchaseInstID AND BillDone = 0 AND DiscrepancyInstID = 0 ORDER BY ReceiveID", "@PurchaseInstID", iPurchaseInstID).Rows
                sbrPurBillReceive(iBillInstID, CInt(rwReceive("ReceiveID")), fcnDecimal(rwReceive("ReceiveDiscountSum")), tBillNote)
            Next
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增加供應商帳單_依採購訂單指示_標材料接收_已帳單及處理")
        End Try
    End Sub

    ''' <summary>Deletes a bill line and marks its receipt line unbilled.</summary>
    Public Sub 刪供應商帳單_標材料接收_已帳單及處理(ByVal iBillID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The bill line is read first to get its ReceiveID. An unknown BillID gives an empty
            ' table, and then nothing is changed.
            sbrPurUnbill(fcnDataTable("SELECT BillID, ReceiveID FROM SupplierBill WHERE BillID = @BillID", "@BillID", iBillID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪供應商帳單_標材料接收_已帳單及處理")
        End Try
    End Sub

    ''' <summary>Deletes the bill's lines of a receipt and marks them unbilled.</summary>
    Public Sub 刪去供應商帳單_依材料接收指示_標材料接收_已帳單及處理(ByVal iBillInstID As Integer, ByVal iReceiveInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only this bill's lines from the given receipt are picked. Unlike the two methods
            ' below, the receipt's BillDone is not checked again here.
            sbrPurUnbill(fcnDataTable("SELECT SupplierBill.BillID, SupplierBill.ReceiveID FROM SupplierBill INNER JOIN MaterialReceive ON " & _
                "SupplierBill.ReceiveID = MaterialReceive.ReceiveID WHERE SupplierBill.BillInstID = @BillInstID AND MaterialReceive.ReceiveInstID = @ReceiveInstID", _
                "@BillInstID", iBillInstID, "@ReceiveInstID", iReceiveInstID))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去供應商帳單_依材料接收指示_標材料接收_已帳單及處理")
        End Try
    End Sub

    ''' <summary>Deletes the bill's lines of a purchase order, marks them unbilled and checks their receipts' billed state again.</summary>
    Public Sub 刪去供應商帳單_依採購訂單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單(ByVal iBillInstID As Integer, ByVal iPurchaseInstID As Integer, _
                                                                                        ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' ReceiveInstID is selected with the line so that sbrPurCheckReceiptsBilled knows
            ' which receipts to check again.
            Dim dtLines As DataTable = fcnDataTable("SELECT SupplierBill.BillID, SupplierBill.ReceiveID, MaterialReceive.ReceiveInstID FROM SupplierBill " & _
                "INNER JOIN MaterialReceive ON SupplierBill.ReceiveID = MaterialReceive.ReceiveID INNER JOIN PurchaseOrder ON " & _
                "MaterialReceive.PurchaseID = PurchaseOrder.PurchaseID WHERE SupplierBill.BillInstID = @BillInstID AND " & _
                "PurchaseOrder.PurchaseInstID = @PurchaseInstID", "@BillInstID", iBillInstID, "@PurchaseInstID", iPurchaseInstID)
            ' The lines are unbilled before the check, so the check sees their BillDone back at 0.
            sbrPurUnbill(dtLines)
            sbrPurCheckReceiptsBilled(dtLines)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去供應商帳單_依採購訂單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單")
        End Try
    End Sub

    ''' <summary>Deletes every line of the bill, marks them unbilled and checks their receipts' billed state again.</summary>
    Public Sub 刪去供應商帳單_依供應商帳單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單(ByVal iBillInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' All of the bill's lines are selected, together with their receipts, for the same
            ' unbill-then-check sequence.
            Dim dtLines As DataTable = fcnDataTable("SELECT SupplierBill.BillID, SupplierBill.ReceiveID, MaterialReceive.ReceiveInstID FROM SupplierBill " & _
                "INNER JOIN MaterialReceive ON SupplierBill.ReceiveID = MaterialReceive.ReceiveID WHERE SupplierBill.BillInstID = @BillInstID", _
                "@BillInstID", iBillInstID)
            sbrPurUnbill(dtLines)
            sbrPurCheckReceiptsBilled(dtLines)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪去供應商帳單_依供應商帳單指示_標材料接收_已帳單及處理_驗材料接收指示_已帳單")
        End Try
    End Sub

    ''' <summary>Marks a receipt billed when it has lines besides discrepancies and all of them are billed.</summary>
    Public Sub 驗材料接收指示_已帳單(ByVal iReceiveInstID As Integer)
        Try
            ' Discrepancy lines are left out of both counts. For example, a receipt with 4 lines,
            ' 1 of them a discrepancy and the other 3 billed, is marked billed.
            Dim iLines As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ID AND DiscrepancyInstID = 0", _
                                                            "@ID", iReceiveInstID), 0))
            Dim iUnbilled As Integer = CInt(fcnValue(fcnScalar("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ID AND DiscrepancyInstID = 0 " & _
                                                               "AND BillDone = 0", "@ID", iReceiveInstID), 0))
            ' A receipt holding only discrepancy lines is never marked billed. The flag is written
            ' both ways.
            fcnExecute("UPDATE MaterialReceiveInstruction SET BillDone = @Done WHERE ReceiveInstID = @ID", "@Done", iLines > 0 And iUnbilled = 0, _
                       "@ID", iReceiveInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗材料接收指示_已帳單")
        End Try
    End Sub

    ''' <summary>Checks the billed state of every receipt that holds lines of the purchase order.</summary>
    Public Sub 驗材料接收指示_已帳單_依採購訂單指示(ByVal iPurchaseInstID As Integer)
        Try
            ' DISTINCT gives one row per receipt, and ReceiveInstID is the only column
            ' sbrPurCheckReceiptsBilled reads.
            sbrPurCheckReceiptsBilled(fcnDataTable("SELECT DISTINCT MaterialReceive.ReceiveInstID FROM MaterialReceive INNER JOIN PurchaseOrder ON " & _
                "MaterialReceive.PurchaseID = PurchaseOrder.PurchaseID WHERE PurchaseOrder.PurchaseInstID = @PurchaseInstID", "@PurchaseInstID", iPurchaseInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗材料接收指示_已帳單_依採購訂單指示")
        End Try
    End Sub

    ''' <summary>
    ''' What the bill's instalments have paid (the paying transactions' debits), each converted from its account's
    ''' currency into the bill's on its transaction date.
    ''' </summary>
    Public Function 算供應商帳單指示_指示貨幣_已付款額(ByVal iBillInstID As Integer, ByVal iInstCurrencyID As Short) As Decimal
        Try
            Dim mPaid As Decimal = 0
            ' Every instalment of the bill counts, each joined to the transaction that paid it. An
            ' account-less transaction gets CurrencyID 0 from COALESCE.
            For Each rwPaid As DataRow In fcnDataTable("SELECT t.TransactDebit, t.TransactDate, COALESCE(a.CurrencyID, 0) AS CurrencyID FROM Instalment i " & _
                    "INNER JOIN Transact t ON i.FromTransactID = t.TransactID LEFT JOIN Account a ON t.AccountID = a.AccountID " & _
                    "WHERE i.BillInstID = @BillInstID", "@BillInstID", iBillInstID).Rows
                ' Each debit is passed to 算日期之貨幣兌換 with the caller's bill currency and its own
                ' transaction date before it is added.
                mPaid += CDec(算日期之貨幣兌換(CShort(rwPaid("CurrencyID")), fcnDecimal(rwPaid("TransactDebit")), iInstCurrencyID, _
                                               fcnDate(rwPaid("TransactDate"))))
            Next
            Return mPaid
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算供應商帳單指示_指示貨幣_已付款額")
            ' On error 0 is returned, so a failed sum reads as nothing paid.
            Return 0
        End Try
    End Function

    Private Sub sbrPurBillReceive(ByVal iBillInstID As Integer, ByVal iReceiveID As Integer, ByVal mBillDiscountSum As Decimal, ByVal tBillNote As String)
        ' The bill line is inserted first and then its receipt line is marked BillDone 1. The
        ' receipt header's BillDone is left to 驗材料接收指示_已帳單.
        fcnInsert("INSERT INTO SupplierBill (BillInstID, ReceiveID, BillDiscountSum, BillNote) VALUES (@BillInstID, @ReceiveID, @DiscountSum, @Note)", _
                  "@BillInstID", iBillInstID, "@ReceiveID", iReceiveID, "@DiscountSum", mBillDiscountSum, "@Note", tBillNote)
        fcnExecute("UPDATE MaterialReceive SET BillDone = 1 WHERE ReceiveID = @ReceiveID", "@ReceiveID", iReceiveID)
    End Sub

    ''' <summary>Deletes the bill lines (BillID, ReceiveID) and marks their receipt lines unbilled.</summary>
    Private Sub sbrPurUnbill(ByVal dtLines As DataTable)
        ' Each bill line is deleted and then its receipt line is set back to BillDone 0, one row
        ' at a time. The table must hold BillID and ReceiveID columns.
        For Each rwLine As DataRow In dtLines.Rows
            fcnExecute("DELETE FROM SupplierBill WHERE BillID = @BillID", "@BillID", rwLine("BillID"))
            fcnExecute("UPDATE MaterialReceive SET BillDone = 0 WHERE ReceiveID = @ReceiveID", "@ReceiveID", rwLine("ReceiveID"))
        Next
    End Sub

    Private Sub sbrPurCheckReceiptsBilled(ByVal dtLines As DataTable)
        ' The list remembers the receipts already checked, so a receipt with several bill lines is
        ' checked once.
        Dim alChecked As New ArrayList
        For Each rwLine As DataRow In dtLines.Rows
            Dim iReceiveInstID As Integer = CInt(rwLine("ReceiveInstID"))
            If Not alChecked.Contains(iReceiveInstID) Then
                alChecked.Add(iReceiveInstID)
                驗材料接收指示_已帳單(iReceiveInstID)
            End If
        Next
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Direct material buying
    '-----------------------------------------------------------------------------------------------------
#Region "Material buy"

    ''' <summary>Opens a material buying; pbExist tells that the number is taken in the organization.</summary>
    Public Sub 新材料購買指示(ByVal iSupplierID As Integer, ByVal iCurrencyID As Short, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sBuyFrom As String, ByVal sBuyNo As String, _
                              ByVal yBuyDate As Date, ByVal cBuyTax As Decimal, ByVal cBuyGST As Decimal, ByVal mBuySurcharge As Decimal, _
                              ByVal cBuyDiscount As Decimal, ByVal iReceptionOrgID As Short, ByVal iReceptionPerID As Integer, _
                              ByVal sReceptionAttention As String, ByVal sReceptionOrganization As String, ByVal tReceptionAddress As String, _
                              ByVal sPaymentNo As String, ByVal tBuyRemark As String, ByVal bUseQuoteCost As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        ' pbExist is cleared so only a buying number taken in the organization reports True.
        pbExist = False
        Try
            ' Buying numbers are unique within an organization.
            If fcnExists("SELECT COUNT(*) FROM MaterialBuyInstruction WHERE OrganizationID = @OrganizationID AND BuyNo = @BuyNo", _
                            "@OrganizationID", iOrganizationID, "@BuyNo", sBuyNo) Then
                pbExist = True
                Throw New Exception("Material Buying No '" & sBuyNo & "' already exists.")
            End If
            ' CurrencyID is set only here; 更材料購買指示 does not change it. BuyInstAmount, BuyInstPaid
            ' and BuyPaymentDone are not in the column list.
            piBuyInstID = fcnInsert("INSERT INTO MaterialBuyInstruction (SupplierID, CurrencyID, ShipID, PaymentID, EmployeeID, OrganizationID, BuyFrom, " & _
                "BuyNo, BuyDate, BuyTax, BuyGST, BuySurcharge, BuyDiscount, ReceptionOrgID, ReceptionPerID, ReceptionAttention, ReceptionOrganization, " & _
                "ReceptionAddress, PaymentNo, BuyRemark, UseQuoteCost) VALUES (@SupplierID, @CurrencyID, @ShipID, @PaymentID, @EmployeeID, " & _
                "@OrganizationID, @BuyFrom, @BuyNo, @BuyDate, @Tax, @GST, @Surcharge, @Discount, @ReceptionOrgID, @ReceptionPerID, " & _
                "@ReceptionAttention, @ReceptionOrganization, @ReceptionAddress, @PaymentNo, @Remark, @UseQuoteCost)", _
                "@SupplierID", iSupplierID, "@CurrencyID", iCurrencyID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, _
                "@OrganizationID", iOrganizationID, "@BuyFrom", sBuyFrom, "@BuyNo", sBuyNo, "@BuyDate", yBuyDate.Date, "@Tax", cBuyTax, "@GST", cBuyGST, _
                "@Surcharge", mBuySurcharge, "@Discount", cBuyDiscount, "@ReceptionOrgID", iReceptionOrgID, "@ReceptionPerID", iReceptionPerID, _
                "@ReceptionAttention", sReceptionAttention, "@ReceptionOrganization", sReceptionOrganization, "@ReceptionAddress", tReceptionAddress, _
                "@PaymentNo", sPaymentNo, "@Remark", tBuyRemark, "@UseQuoteCost", bUseQuoteCost)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料購買指示")
        End Try
    End Sub

    Public Sub 更材料購買指示(ByVal iBuyInstID As Integer, ByVal iSupplierID As Integer, ByVal iShipID As Short, ByVal iPaymentID As Short, _
                              ByVal iEmployeeID As Integer, ByVal sBuyFrom As String, ByVal yBuyDate As Date, ByVal cBuyTax As Decimal, _
                              ByVal cBuyGST As Decimal, ByVal mBuySurcharge As Decimal, ByVal cBuyDiscount As Decimal, ByVal iReceptionOrgID As Short, _
                              ByVal iReceptionPerID As Integer, ByVal sReceptionAttention As String, ByVal sReceptionOrganization As String, _
                              ByVal tReceptionAddress As String, ByVal sPaymentNo As String, ByVal tBuyRemark As String, ByVal bUseQuoteCost As Boolean, _
                              ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Unlike a purchase order, the supplier can be changed here. Currency, organization
            ' and number cannot.
            fcnExecute("UPDATE MaterialBuyInstruction SET SupplierID = @SupplierID, ShipID = @ShipID, PaymentID = @PaymentID, EmployeeID = @EmployeeID, " & _
                "BuyFrom = @BuyFrom, BuyDate = @BuyDate, BuyTax = @Tax, BuyGST = @GST, BuySurcharge = @Surcharge, BuyDiscount = @Discount, " & _
                "ReceptionOrgID = @ReceptionOrgID, ReceptionPerID = @ReceptionPerID, ReceptionAttention = @ReceptionAttention, " & _
                "ReceptionOrganization = @ReceptionOrganization, ReceptionAddress = @ReceptionAddress, PaymentNo = @PaymentNo, BuyRemark = @Remark, " & _
                "UseQuoteCost = @UseQuoteCost WHERE BuyInstID = @BuyInstID", _
                "@SupplierID", iSupplierID, "@ShipID", iShipID, "@PaymentID", iPaymentID, "@EmployeeID", iEmployeeID, "@BuyFrom", sBuyFrom, _
                "@BuyDate", yBuyDate.Date, "@Tax", cBuyTax, "@GST", cBuyGST, "@Surcharge", mBuySurcharge, "@Discount", cBuyDiscount, _
                "@ReceptionOrgID", iReceptionOrgID, "@ReceptionPerID", iReceptionPerID, "@ReceptionAttention", sReceptionAttention, _
                "@ReceptionOrganization", sReceptionOrganization, "@ReceptionAddress", tReceptionAddress, "@PaymentNo", sPaymentNo, _
                "@Remark", tBuyRemark, "@UseQuoteCost", bUseQuoteCost, "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料購買指示")
        End Try
    End Sub

    Public Sub 除材料購買指示(ByVal iBuyInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the header row is deleted; MaterialBuy lines with this BuyInstID are not
            ' touched here.
            fcnExecute("DELETE FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料購買指示")
        End Try
    End Sub

    Public Sub 讀材料購買指示(ByVal iBuyInstID As Integer)
        ' A query error leaves rwInst as Nothing, which is handled like a missing buying.
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT * FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀材料購買指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' Every field is reset on a miss, including the stored totals and the payment number.
            piBuyInstID = 0 : piSupplierID = 0 : piCurrencyID = 0 : piShipID = 0 : piPaymentID = 0 : pyBuyDate = Today : psPaymentNo = ""
            pcBuyTax = 0 : pcBuyGST = 0 : pmBuySurcharge = 0 : pcBuyDiscount = 0 : psBuyFrom = "" : pbUseQuoteCost = False
            piReceptionOrgID = 0 : psReceptionOrganization = "" : piReceptionPerID = 0 : psReceptionAttention = "" : ptReceptionAddress = ""
            pmBuyInstAmount = 0 : pmBuyInstPaid = 0 : ptBuyRemark = "" : pbBuyPaymentDone = False
            Exit Sub
        End If
        piBuyInstID = CInt(rwInst("BuyInstID"))
        piSupplierID = CInt(rwInst("SupplierID"))
        piCurrencyID = CShort(rwInst("CurrencyID"))
        piShipID = CShort(rwInst("ShipID"))
        piPaymentID = CShort(rwInst("PaymentID"))
        pyBuyDate = fcnDate(rwInst("BuyDate"))
        psPaymentNo = fcnText(rwInst("PaymentNo"))
        pcBuyTax = fcnDecimal(rwInst("BuyTax"))
        pcBuyGST = fcnDecimal(rwInst("BuyGST"))
        pmBuySurcharge = fcnDecimal(rwInst("BuySurcharge"))
        pcBuyDiscount = fcnDecimal(rwInst("BuyDiscount"))
        psBuyFrom = fcnText(rwInst("BuyFrom"))
        pbUseQuoteCost = CBool(rwInst("UseQuoteCost"))
        piReceptionOrgID = CShort(rwInst("ReceptionOrgID"))
        psReceptionOrganization = fcnText(rwInst("ReceptionOrganization"))
        piReceptionPerID = CInt(rwInst("ReceptionPerID"))
        psReceptionAttention = fcnText(rwInst("ReceptionAttention"))
        ptReceptionAddress = fcnText(rwInst("ReceptionAddress"))
        ' Both money fields are the stored columns, written by the _驗已付錢 methods, and are not
        ' worked out from the lines.
        pmBuyInstAmount = fcnDecimal(rwInst("BuyInstAmount"))
        pmBuyInstPaid = fcnDecimal(rwInst("BuyInstPaid"))
        ptBuyRemark = fcnText(rwInst("BuyRemark"))
        pbBuyPaymentDone = CBool(rwInst("BuyPaymentDone"))
    End Sub

    Public Sub 增材料購買(ByVal iBuyInstID As Integer, ByVal iMaterialID As Integer, ByVal dBuyQuantity As Decimal, ByVal mBuyCost As Decimal, _
                          ByVal mBuyFee As Decimal, ByVal cBuyCharge As Decimal, ByVal tBuyNote As String, ByVal bShipToStock As Boolean, _
                          ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' No warehouse movement is booked and the stored totals are not refreshed; ShipToStock
            ' is only stored on the line.
            fcnInsert("INSERT INTO MaterialBuy (BuyInstID, MaterialID, BuyQuantity, BuyCost, BuyFee, BuyCharge, BuyNote, ShipToStock) VALUES " & _
                      "(@BuyInstID, @MaterialID, @Quantity, @Cost, @Fee, @Charge, @Note, @ShipToStock)", "@BuyInstID", iBuyInstID, _
                      "@MaterialID", iMaterialID, "@Quantity", dBuyQuantity, "@Cost", mBuyCost, "@Fee", mBuyFee, "@Charge", cBuyCharge, _
                      "@Note", tBuyNote, "@ShipToStock", bShipToStock)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料購買")
        End Try
    End Sub

    Public Sub 改材料購買(ByVal iBuyID As Integer, ByVal dBuyQuantity As Decimal, ByVal mBuyCost As Decimal, ByVal mBuyFee As Decimal, _
                          ByVal cBuyCharge As Decimal, ByVal tBuyNote As String, ByVal bShipToStock As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The material cannot be changed here, only the quantity, prices, note and
            ' ShipToStock.
            fcnExecute("UPDATE MaterialBuy SET BuyQuantity = @Quantity, BuyCost = @Cost, BuyFee = @Fee, BuyCharge = @Charge, BuyNote = @Note, " & _
                       "ShipToStock = @ShipToStock WHERE BuyID = @BuyID", "@Quantity", dBuyQuantity, "@Cost", mBuyCost, "@Fee", mBuyFee, _
                       "@Charge", cBuyCharge, "@Note", tBuyNote, "@ShipToStock", bShipToStock, "@BuyID", iBuyID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料購買")
        End Try
    End Sub

    Public Sub 刪材料購買(ByVal iBuyID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' Only the line is deleted; the buying's stored total is left until 更材料購買指示總額_驗已付錢
            ' writes it again.
            fcnExecute("DELETE FROM MaterialBuy WHERE BuyID = @BuyID", "@BuyID", iBuyID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料購買")
        End Try
    End Sub

    ''' <summary>The buying's lines, as table "dtBuyDetail".</summary>
    Public Function 選材料購買(ByVal iBuyInstID As Integer) As DataSet
        Try
            ' Lines come in BuyID order.
            Return fcnPurDataSet("dtBuyDetail", "SELECT * FROM MaterialBuy WHERE BuyInstID = @BuyInstID ORDER BY BuyID", "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "選材料購買")
            Dim dsEmpty As New DataSet
            dsEmpty.Tables.Add("dtBuyDetail")
            Return dsEmpty
        End Try
    End Function

    ''' <summary>The sum of the lines after the buying's discount, duty and VAT.</summary>
    Public Function 算材料購買指示稅後小計(ByVal iBuyInstID As Integer) As Decimal
        Try
            ' The discount, tax and GST are read once from the header and applied to every line. A
            ' missing header gives 0.
            Dim rwInst As DataRow = fcnRow("SELECT BuyTax, BuyGST, BuyDiscount FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", _
                                              "@BuyInstID", iBuyInstID)
            If rwInst Is Nothing Then Return 0
            Dim mSubtotal As Decimal = 0
            For Each rwBuy As DataRow In fcnDataTable("SELECT * FROM MaterialBuy WHERE BuyInstID = @BuyInstID", "@BuyInstID", iBuyInstID).Rows
                ' Each line's cost, fee, charge and quantity go to 算稅後項目折扣小計 together with the
                ' header's discount, tax and GST, and a final 0; the results are added up.
                mSubtotal += CDec(算稅後項目折扣小計(fcnDecimal(rwBuy("BuyCost")), fcnDecimal(rwBuy("BuyFee")), fcnDecimal(rwBuy("BuyCharge")), _
                                                    fcnDecimal(rwBuy("BuyQuantity")), fcnDecimal(rwInst("BuyDiscount")), _
                                                    fcnDecimal(rwInst("BuyTax")), fcnDecimal(rwInst("BuyGST")), 0))
            Next
            Return mSubtotal
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算材料購買指示稅後小計")
            Return 0
        End Try
    End Function

    ''' <summary>The buying's grand total: its after-tax subtotal plus the surcharge.</summary>
    Public Function 算材料購買指示稅後總額(ByVal iBuyInstID As Integer) As Decimal
        Try
            ' The surcharge is added once for the whole buying, not per line. For example, a
            ' subtotal of 980 and a surcharge of 20 give 1000.
            Return 算材料購買指示稅後小計(iBuyInstID) + fcnDecimal(fcnScalar("SELECT BuySurcharge FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", _
                                                                               "@BuyInstID", iBuyInstID))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算材料購買指示稅後總額")
            Return 0
        End Try
    End Function

    ''' <summary>Stores the buying's total and marks it paid when what is paid covers it.</summary>
    Public Sub 更材料購買指示總額_驗已付錢(ByVal iBuyInstID As Integer, ByVal mBuyInstAmount As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' The paid amount is read from the stored column; the new total is then tested against
            ' it.
            Dim mPaid As Decimal = fcnDecimal(fcnScalar("SELECT BuyInstPaid FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", _
                                                           "@BuyInstID", iBuyInstID))
            ' Paid 1000 against a total of 1000 marks the buying done, paid 999 does not, and a
            ' total of 0 is never done.
            fcnExecute("UPDATE MaterialBuyInstruction SET BuyInstAmount = @Amount, BuyPaymentDone = @Done WHERE BuyInstID = @BuyInstID", _
                       "@Amount", mBuyInstAmount, "@Done", mPaid >= mBuyInstAmount And mBuyInstAmount > 0, "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料購買指示總額_驗已付錢")
        End Try
    End Sub

    ''' <summary>Stores what has been paid (and the payment number) and marks the buying paid when it covers the total.</summary>
    Public Sub 更材料購買指示付錢_驗已付錢(ByVal iBuyInstID As Integer, ByVal sPaymentNo As String, ByVal mBuyInstPaid As Decimal, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            ' This mirrors the method above: the stored total is read and the new paid amount is
            ' tested against it.
            Dim mAmount As Decimal = fcnDecimal(fcnScalar("SELECT BuyInstAmount FROM MaterialBuyInstruction WHERE BuyInstID = @BuyInstID", _
                                                             "@BuyInstID", iBuyInstID))
            ' For example, a total of 1000 with 600 paid stores False, and with 1000 paid stores
            ' True. The payment number is replaced on every call.
            fcnExecute("UPDATE MaterialBuyInstruction SET PaymentNo = @PaymentNo, BuyInstPaid = @Paid, BuyPaymentDone = @Done WHERE BuyInstID = @BuyInstID", _
                       "@PaymentNo", sPaymentNo, "@Paid", mBuyInstPaid, "@Done", mBuyInstPaid >= mAmount And mAmount > 0, "@BuyInstID", iBuyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料購買指示付錢_驗已付錢")
        End Try
    End Sub

    ''' <summary>True when the stock of every material the buying shipped to stock still covers what it shipped.</summary>
    Public Function 查材料購買指示_全有庫存(ByVal iBuyInstID As Integer, ByVal iOrganizationID As Short) As Boolean
        Try
            ' Quantities are summed per material over the lines shipped to stock, so two lines of
            ' 30 of one material need a stock of at least 60.
            pbExist = fcnPurAllHaveStock(fcnDataTable("SELECT MaterialID, SUM(BuyQuantity) AS Quantity FROM MaterialBuy WHERE BuyInstID = @BuyInstID " & _
                                                      "AND ShipToStock = 1 GROUP BY MaterialID", "@BuyInstID", iBuyInstID), iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料購買指示_全有庫存")
            pbExist = False
        End Try
        Return pbExist
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Discrepancy debit notes and returns (reprint)
    '-----------------------------------------------------------------------------------------------------
#Region "Discrepancy"

    ''' <summary>The ID of the debit note (a supplier bill instruction) with the number, 0 when there is none.</summary>
    Public Function 取材料差異索款指示證(ByVal sDebitNo As String) As Integer
        Try
            ' Debit notes are rows of SupplierBillInstruction found by DebitNo. The number is
            ' trimmed, and MIN picks the lowest ID if several share it.
            Return CInt(fcnValue(fcnScalar("SELECT MIN(BillInstID) FROM SupplierBillInstruction WHERE DebitNo = @DebitNo", "@DebitNo", Trim(sDebitNo)), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料差異索款指示證")
            Return 0
        End Try
    End Function

    Public Sub 標材料差異索款指示已列印(ByVal iDebitInstID As Integer, ByVal bDebitInstPrint As Boolean)
        pbSuccess = True
        Try
            ' The print flag sits on the SupplierBillInstruction row, addressed by its BillInstID.
            fcnExecute("UPDATE SupplierBillInstruction SET DebitInstPrint = @Print WHERE BillInstID = @ID", "@Print", bDebitInstPrint, "@ID", iDebitInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "標材料差異索款指示已列印")
        End Try
    End Sub

    Public Function 取材料差異退還指示證(ByVal sReturnNo As String) As Integer
        Try
            ' The number is trimmed, and MIN picks the lowest ID when several returns share it; 0
            ' is passed to fcnValue as the fallback.
            Return CInt(fcnValue(fcnScalar("SELECT MIN(ReturnInstID) FROM MaterialReturnInstruction WHERE ReturnNo = @ReturnNo", _
                                           "@ReturnNo", Trim(sReturnNo)), 0))
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "取材料差異退還指示證")
            Return 0
        End Try
    End Function

    Public Sub 讀材料退還指示(ByVal iReturnInstID As Integer)
        Dim rwInst As DataRow = Nothing
        Try
            ' A query error leaves rwInst as Nothing, so the fields are reset as for a missing
            ' return.
            rwInst = fcnRow("SELECT * FROM MaterialReturnInstruction WHERE ReturnInstID = @ReturnInstID", "@ReturnInstID", iReturnInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀材料退還指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            ' Only piSupplierID and pbReturnInstPrint are touched, so the other p* fields keep
            ' whatever earlier reads left in them.
            piSupplierID = 0 : pbReturnInstPrint = False
        Else
            piSupplierID = CInt(rwInst("SupplierID"))
            pbReturnInstPrint = CBool(rwInst("ReturnInstPrint"))
        End If
    End Sub

    Public Sub 標材料差異退還指示已列印(ByVal iReturnInstID As Integer, ByVal bReturnInstPrint As Boolean)
        pbSuccess = True
        Try
            ' Errors always go to sbrPOP with ePOP.ALL; the caller cannot choose how they are
            ' reported.
            fcnExecute("UPDATE MaterialReturnInstruction SET ReturnInstPrint = @Print WHERE ReturnInstID = @ID", "@Print", bReturnInstPrint, "@ID", iReturnInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "標材料差異退還指示已列印")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Product cost from its bill of material
    '-----------------------------------------------------------------------------------------------------
#Region "Product cost"

    ''' <summary>Today's cost of a product: each material of its bill of material at today's average cost, times its volume.</summary>
    Public Function 算今日產品成本(ByVal iProductID As Integer, ByVal iCurrencyID As Short, ByVal iOrganizationID As Short) As Decimal
        Try
            Dim mCost As Decimal = 0
            ' Every material row of the product's content is priced, each at its own average.
            For Each rwContent As DataRow In fcnDataTable("SELECT MaterialID, MaterialVolume FROM ProductContent WHERE ProductID = @ProductID", _
                                                          "@ProductID", iProductID).Rows
                ' Each volume is multiplied by the average cost in effect today. For example, 2
                ' units at 3.5 plus 0.5 units at 10 give 7 + 5 = 12. Each 算平均成本 call catches its
                ' own errors.
                mCost += fcnDecimal(rwContent("MaterialVolume")) * 算平均成本(CInt(rwContent("MaterialID")), iCurrencyID, iOrganizationID, Today)
            Next
            Return mCost
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "算今日產品成本")
            Return 0
        End Try
    End Function

#End Region

End Class
