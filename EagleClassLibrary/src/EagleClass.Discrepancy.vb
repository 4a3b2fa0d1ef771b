''' <summary>
''' Receiving discrepancies and what follows them: the discrepancy note (its lines are receipt lines with a
''' negative quantity and a DiscrepancyInstID), the return and dispose notes, the replacement receipt, the debit
''' note (a supplier bill carrying a DebitNo) and the list of supplier bills to pay.
''' A discrepancy line stays "to return / to replace / to dispose" until a note takes it; the note's ID is then
''' kept on the line and the flag cleared. "To debit" stays set; the line is debited once it is billed (BillDone).
''' </summary>
Partial Public Class EagleClass

    '-----------------------------------------------------------------------------------------------------
    ' Result fields filled by the 讀… and 新… members of this file
    '-----------------------------------------------------------------------------------------------------
#Region "Result fields"

    Public piDiscrepancyInstID As Integer
    Public pyDiscrepancyDate As Date
    Public ptDiscrepancyRemark As String = ""

    Public piReturnInstID As Integer
    Public pyReturnDate As Date
    Public ptReturnRemark As String = ""

    Public piDisposeInstID As Integer
    Public pyDisposeDate As Date
    Public ptDisposeRemark As String = ""

    Public ptDebitRemark As String = ""

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Helpers: the discrepancy, return and dispose notes share one shape (ID, supplier, employee,
    ' organization, number, date, remark)
    '-----------------------------------------------------------------------------------------------------
#Region "Helpers"

    Private Enum eDisNote
        Discrepancy
        [Return]
        Dispose
    End Enum

    ''' <summary>Table, ID column and column stem (XxxNo, XxxDate, XxxRemark) of a note.</summary>
    Private Sub sbrDisNames(ByVal eNote As eDisNote, ByRef sTable As String, ByRef sID As String, ByRef sStem As String)
        Select Case eNote
            Case eDisNote.Discrepancy
                sTable = "MaterialDiscrepancyInstruction" : sID = "DiscrepancyInstID" : sStem = "Discrepancy"
            Case eDisNote.Return
                sTable = "MaterialReturnInstruction" : sID = "ReturnInstID" : sStem = "Return"
            Case Else
                sTable = "MaterialDisposeInstruction" : sID = "DisposeInstID" : sStem = "Dispose"
        End Select
    End Sub

    ''' <summary>Opens a note; pbExist tells that the number is taken in the organization. Returns the new ID.</summary>
    Private Function fcnDisNew(ByVal eNote As eDisNote, ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, _
                               ByVal sNo As String, ByVal yDate As Date, ByVal tRemark As String) As Integer
        Dim sTable As String = "", sID As String = "", sStem As String = ""
        sbrDisNames(eNote, sTable, sID, sStem)
        If fcnExists("SELECT COUNT(*) FROM " & sTable & " WHERE OrganizationID = @OrganizationID AND " & sStem & "No = @No", _
                        "@OrganizationID", iOrganizationID, "@No", sNo) Then
            pbExist = True
            Throw New Exception(sStem & " No '" & sNo & "' already exists.")
        End If
        Return fcnInsert("INSERT INTO " & sTable & " (SupplierID, EmployeeID, OrganizationID, " & sStem & "No, " & sStem & "Date, " & sStem & _
                         "Remark) VALUES (@SupplierID, @EmployeeID, @OrganizationID, @No, @Date, @Remark)", _
                         "@SupplierID", iSupplierID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, "@No", sNo, _
                         "@Date", yDate.Date, "@Remark", tRemark)
    End Function

    Private Sub sbrDisUpdate(ByVal eNote As eDisNote, ByVal iInstID As Integer, ByVal iEmployeeID As Integer, ByVal yDate As Date, ByVal tRemark As String)
        Dim sTable As String = "", sID As String = "", sStem As String = ""
        sbrDisNames(eNote, sTable, sID, sStem)
        fcnExecute("UPDATE " & sTable & " SET EmployeeID = @EmployeeID, " & sStem & "Date = @Date, " & sStem & "Remark = @Remark WHERE " & _
                   sID & " = @ID", "@EmployeeID", iEmployeeID, "@Date", yDate.Date, "@Remark", tRemark, "@ID", iInstID)
    End Sub

    ''' <summary>Removes a note that holds no line any more.</summary>
    Private Sub sbrDisRemove(ByVal eNote As eDisNote, ByVal iInstID As Integer)
        Dim sTable As String = "", sID As String = "", sStem As String = ""
        sbrDisNames(eNote, sTable, sID, sStem)
        If fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE " & sID & " = @ID", "@ID", iInstID) Then
            Throw New Exception("The " & sStem.ToLower & " note still holds items; delete them first.")
        End If
        fcnExecute("DELETE FROM " & sTable & " WHERE " & sID & " = @ID", "@ID", iInstID)
    End Sub

    ''' <summary>The note's row, or Nothing; pbDataRead tells which. Also sets piSupplierID.</summary>
    Private Function fcnDisRead(ByVal eNote As eDisNote, ByVal iInstID As Integer, ByVal sTitle As String) As DataRow
        Dim sTable As String = "", sID As String = "", sStem As String = ""
        Dim rwInst As DataRow = Nothing
        sbrDisNames(eNote, sTable, sID, sStem)
        Try
            rwInst = fcnRow("SELECT * FROM " & sTable & " WHERE " & sID & " = @ID", "@ID", iInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, sTitle)
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then piSupplierID = 0 Else piSupplierID = CInt(rwInst("SupplierID"))
        Return rwInst
    End Function

    ''' <summary>The notes of a supplier in the organization, by number.</summary>
    Private Function fcnDisList(ByVal eNote As eDisNote, ByVal iSupplierID As Integer, ByVal iOrganizationID As Short) As DataSet
        Dim sTable As String = "", sID As String = "", sStem As String = ""
        sbrDisNames(eNote, sTable, sID, sStem)
        Return fcnPurDataSet("dt" & sTable, "SELECT " & sID & ", " & sStem & "No, " & sStem & "Date, SupplierID FROM " & sTable & _
                             " WHERE OrganizationID = @OrganizationID AND SupplierID = @SupplierID ORDER BY " & sStem & "No", _
                             "@OrganizationID", iOrganizationID, "@SupplierID", iSupplierID)
    End Function

    ''' <summary>The discrepancy lines a note took (vMaterialReceive_PurchaseOrder rows).</summary>
    Private Function fcnDisLines(ByVal sInstColumn As String, ByVal iInstID As Integer) As DataSet
        Return fcnPurDataSet("dtMaterialReceive_PurchaseOrder", "SELECT * FROM vMaterialReceive_PurchaseOrder WHERE DiscrepancyInstID > 0 AND " & _
                             sInstColumn & " = @ID ORDER BY ReceiveID", "@ID", iInstID)
    End Function

    ''' <summary>
    ''' Marks a discrepancy line taken by a note (flag cleared, the note's ID kept), or, with iInstID 0, gives it
    ''' back (flag set again, ID 0). A line already taken, or not to be handled so, is refused.
    ''' </summary>
    Private Sub sbrDisTake(ByVal sFlag As String, ByVal sInstColumn As String, ByVal iReceiveID As Integer, ByVal iInstID As Integer)
        Dim iChanged As Integer
        If iInstID > 0 Then
            iChanged = fcnExecute("UPDATE MaterialReceive SET " & sFlag & " = 0, " & sInstColumn & " = @InstID WHERE ReceiveID = @ReceiveID AND " & _
                                  "DiscrepancyInstID > 0 AND " & sFlag & " = 1 AND " & sInstColumn & " = 0", "@InstID", iInstID, "@ReceiveID", iReceiveID)
            If iChanged = 0 Then Throw New Exception("The discrepancy item is not marked " & sFlag & " or is already handled.")
        Else
            fcnExecute("UPDATE MaterialReceive SET " & sFlag & " = 1, " & sInstColumn & " = 0 WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0 AND " & _
                       sInstColumn & " > 0", "@ReceiveID", iReceiveID)
        End If
        驗材料接收差異已處理(iReceiveID)
    End Sub

    ''' <summary>
    ''' The discrepancy quantity (as a positive number) the other discrepancy lines of the same receipt line hold,
    ''' and that receipt line's quantity; refuses a total above what was received.
    ''' </summary>
    Private Sub sbrDisCheckQuantity(ByVal iReceiveInstID As Integer, ByVal iPurchaseID As Integer, ByVal iExceptReceiveID As Integer, _
                                    ByVal dDiscrepancyQuantity As Decimal)
        Dim dReceived As Decimal = fcnDecimal(fcnScalar("SELECT SUM(ReceiveQuantity) FROM MaterialReceive WHERE ReceiveInstID = @ReceiveInstID AND " & _
                                   "PurchaseID = @PurchaseID AND DiscrepancyInstID = 0", "@ReceiveInstID", iReceiveInstID, "@PurchaseID", iPurchaseID))
        Dim dOther As Decimal = -fcnDecimal(fcnScalar("SELECT SUM(ReceiveQuantity) FROM MaterialReceive WHERE ReceiveInstID = @ReceiveInstID AND " & _
                                "PurchaseID = @PurchaseID AND DiscrepancyInstID > 0 AND ReceiveID <> @ReceiveID", "@ReceiveInstID", iReceiveInstID, _
                                "@PurchaseID", iPurchaseID, "@ReceiveID", iExceptReceiveID))
        If dDiscrepancyQuantity <= 0 Then Throw New Exception("The discrepancy quantity must be above zero.")
        If dOther + dDiscrepancyQuantity > dReceived Then
            Throw New Exception("The discrepancy quantity exceeds the quantity received (" & (dReceived - dOther).ToString & " left).")
        End If
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Receiving discrepancy notes and their lines
    '-----------------------------------------------------------------------------------------------------
#Region "Discrepancy"

    ''' <summary>Opens a discrepancy note; pbExist tells that the number is taken.</summary>
    Public Sub 新材料差異指示(ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sDiscrepancyNo As String, _
                              ByVal yDiscrepancyDate As Date, ByVal tDiscrepancyRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            piDiscrepancyInstID = fcnDisNew(eDisNote.Discrepancy, iSupplierID, iEmployeeID, iOrganizationID, sDiscrepancyNo, yDiscrepancyDate, tDiscrepancyRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料差異指示")
        End Try
    End Sub

    Public Sub 更材料差異指示(ByVal iDiscrepancyInstID As Integer, ByVal iEmployeeID As Integer, ByVal yDiscrepancyDate As Date, _
                              ByVal tDiscrepancyRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisUpdate(eDisNote.Discrepancy, iDiscrepancyInstID, iEmployeeID, yDiscrepancyDate, tDiscrepancyRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料差異指示")
        End Try
    End Sub

    ''' <summary>Removes a discrepancy note that holds no line.</summary>
    Public Sub 除材料差異指示(ByVal iDiscrepancyInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisRemove(eDisNote.Discrepancy, iDiscrepancyInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料差異指示")
        End Try
    End Sub

    Public Sub 讀材料差異指示(ByVal iDiscrepancyInstID As Integer)
        Dim rwInst As DataRow = fcnDisRead(eDisNote.Discrepancy, iDiscrepancyInstID, "讀材料差異指示")
        If rwInst Is Nothing Then
            piDiscrepancyInstID = 0 : pyDiscrepancyDate = Today : ptDiscrepancyRemark = ""
        Else
            piDiscrepancyInstID = iDiscrepancyInstID
            pyDiscrepancyDate = fcnDate(rwInst("DiscrepancyDate"))
            ptDiscrepancyRemark = fcnText(rwInst("DiscrepancyRemark"))
        End If
    End Sub

    ''' <summary>The discrepancy notes of a supplier (table dtMaterialDiscrepancyInstruction).</summary>
    Public Function 選材料差異指示(ByVal iSupplierID As Integer, ByVal iOrganizationID As Short) As DataSet
        Try
            Return fcnDisList(eDisNote.Discrepancy, iSupplierID, iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料差異指示")
            Return New DataSet
        End Try
    End Function

    ''' <summary>
    ''' Records a discrepancy against a receipt line (iReceiveID): a line of the same receipt and order line with
    ''' the quantity negative, the receipt line's ship-to-stock, and what is to be done with the goods.
    ''' </summary>
    Public Sub 增材料接收差異(ByVal iDiscrepancyInstID As Integer, ByVal iReceiveID As Integer, ByVal dDiscrepancyQuantity As Decimal, _
                              ByVal tReceiveNote As String, ByVal bToDebit As Boolean, ByVal bToReturn As Boolean, ByVal bToReplace As Boolean, _
                              ByVal bToDispose As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim rwReceive As DataRow = fcnRow("SELECT ReceiveInstID, PurchaseID, ShipToStock FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND " & _
                                                 "DiscrepancyInstID = 0", "@ReceiveID", iReceiveID)
            If rwReceive Is Nothing Then Throw New Exception("The received item is not found.")
            sbrDisCheckQuantity(CInt(rwReceive("ReceiveInstID")), CInt(rwReceive("PurchaseID")), 0, dDiscrepancyQuantity)
            Dim iNewID As Integer = fcnInsert("INSERT INTO MaterialReceive (ReceiveInstID, PurchaseID, ReceiveQuantity, ReceiveNote, ShipToStock, " & _
                "DiscrepancyInstID, ToDebit, ToReturn, ToReplace, ToDispose) VALUES (@ReceiveInstID, @PurchaseID, @Quantity, @Note, @ShipToStock, " & _
                "@DiscrepancyInstID, @ToDebit, @ToReturn, @ToReplace, @ToDispose)", "@ReceiveInstID", rwReceive("ReceiveInstID"), _
                "@PurchaseID", rwReceive("PurchaseID"), "@Quantity", -dDiscrepancyQuantity, "@Note", tReceiveNote, "@ShipToStock", rwReceive("ShipToStock"), _
                "@DiscrepancyInstID", iDiscrepancyInstID, "@ToDebit", bToDebit, "@ToReturn", bToReturn, "@ToReplace", bToReplace, "@ToDispose", bToDispose)
            驗材料接收差異已處理(iNewID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料接收差異")
        End Try
    End Sub

    ''' <summary>Corrects a discrepancy line that no note has taken yet.</summary>
    Public Sub 改材料接收差異(ByVal iReceiveID As Integer, ByVal dDiscrepancyQuantity As Decimal, ByVal tReceiveNote As String, ByVal bToDebit As Boolean, _
                              ByVal bToReturn As Boolean, ByVal bToReplace As Boolean, ByVal bToDispose As Boolean, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            If 查材料接收差異已處理(iReceiveID) Then Throw New Exception("The discrepancy item is already debited, returned, replaced or disposed.")
            Dim rwLine As DataRow = fcnRow("SELECT ReceiveInstID, PurchaseID FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0", _
                                              "@ReceiveID", iReceiveID)
            If rwLine Is Nothing Then Throw New Exception("The discrepancy item is not found.")
            sbrDisCheckQuantity(CInt(rwLine("ReceiveInstID")), CInt(rwLine("PurchaseID")), iReceiveID, dDiscrepancyQuantity)
            fcnExecute("UPDATE MaterialReceive SET ReceiveQuantity = @Quantity, ReceiveNote = @Note, ToDebit = @ToDebit, ToReturn = @ToReturn, " & _
                       "ToReplace = @ToReplace, ToDispose = @ToDispose WHERE ReceiveID = @ReceiveID", "@Quantity", -dDiscrepancyQuantity, _
                       "@Note", tReceiveNote, "@ToDebit", bToDebit, "@ToReturn", bToReturn, "@ToReplace", bToReplace, "@ToDispose", bToDispose, _
                       "@ReceiveID", iReceiveID)
            驗材料接收差異已處理(iReceiveID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "改材料接收差異")
        End Try
    End Sub

    ''' <summary>Deletes a discrepancy line that no note has taken yet.</summary>
    Public Sub 刪材料接收差異(ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            If 查材料接收差異已處理(iReceiveID) Then Throw New Exception("The discrepancy item is already debited, returned, replaced or disposed.")
            fcnExecute("DELETE FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0", "@ReceiveID", iReceiveID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料接收差異")
        End Try
    End Sub

    ''' <summary>True when a debit, return, replacement or dispose note has taken the discrepancy line.</summary>
    Public Function 查材料接收差異已處理(ByVal iReceiveID As Integer) As Boolean
        Try
            pbExist = fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND (BillDone = 1 OR ReturnInstID > 0 OR " & _
                                   "ReplaceInstID > 0 OR DisposeInstID > 0)", "@ReceiveID", iReceiveID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "查材料接收差異已處理")
            pbExist = False
        End Try
        Return pbExist
    End Function

    ''' <summary>Marks the discrepancy line clear when nothing is left to do: not to debit or debited, and nothing to return, replace or dispose.</summary>
    Public Sub 驗材料接收差異已處理(ByVal iReceiveID As Integer)
        Try
            fcnExecute("UPDATE MaterialReceive SET DiscrepancyClear = CASE WHEN (ToDebit = 0 OR BillDone = 1) AND ToReturn = 0 AND ToReplace = 0 " & _
                       "AND ToDispose = 0 THEN 1 ELSE 0 END WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0", "@ReceiveID", iReceiveID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.ALL, "驗材料接收差異已處理")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Return notes: discrepant goods sent back to the supplier
    '-----------------------------------------------------------------------------------------------------
#Region "Return"

    Public Sub 新材料退還指示(ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sReturnNo As String, _
                              ByVal yReturnDate As Date, ByVal tReturnRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            piReturnInstID = fcnDisNew(eDisNote.Return, iSupplierID, iEmployeeID, iOrganizationID, sReturnNo, yReturnDate, tReturnRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料退還指示")
        End Try
    End Sub

    Public Sub 更材料退還指示(ByVal iReturnInstID As Integer, ByVal iEmployeeID As Integer, ByVal yReturnDate As Date, ByVal tReturnRemark As String, _
                              ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisUpdate(eDisNote.Return, iReturnInstID, iEmployeeID, yReturnDate, tReturnRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料退還指示")
        End Try
    End Sub

    Public Sub 除材料退還指示(ByVal iReturnInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisRemove(eDisNote.Return, iReturnInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料退還指示")
        End Try
    End Sub

    ''' <summary>Date and remark of a return note (讀材料退還指示 gives its supplier and print flag).</summary>
    Public Sub 讀材料退還指示_日期及備註(ByVal iReturnInstID As Integer)
        Dim rwInst As DataRow = fcnDisRead(eDisNote.Return, iReturnInstID, "讀材料退還指示_日期及備註")
        If rwInst Is Nothing Then
            piReturnInstID = 0 : pyReturnDate = Today : ptReturnRemark = ""
        Else
            piReturnInstID = iReturnInstID
            pyReturnDate = fcnDate(rwInst("ReturnDate"))
            ptReturnRemark = fcnText(rwInst("ReturnRemark"))
        End If
    End Sub

    ''' <summary>The return notes of a supplier (table dtMaterialReturnInstruction).</summary>
    Public Function 選材料退還指示(ByVal iSupplierID As Integer, ByVal iOrganizationID As Short) As DataSet
        Try
            Return fcnDisList(eDisNote.Return, iSupplierID, iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料退還指示")
            Return New DataSet
        End Try
    End Function

    ''' <summary>Puts a discrepancy line marked "to return" on the return note.</summary>
    Public Sub 增材料差異退還(ByVal iReturnInstID As Integer, ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisTake("ToReturn", "ReturnInstID", iReceiveID, iReturnInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料差異退還")
        End Try
    End Sub

    ''' <summary>Takes a discrepancy line off its return note; it is "to return" again.</summary>
    Public Sub 刪材料差異退還(ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisTake("ToReturn", "ReturnInstID", iReceiveID, 0)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料差異退還")
        End Try
    End Sub

    ''' <summary>The lines of a return note (table dtMaterialReceive_PurchaseOrder).</summary>
    Public Function 選材料接收_依退還指示(ByVal iReturnInstID As Integer) As DataSet
        Try
            Return fcnDisLines("ReturnInstID", iReturnInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料接收_依退還指示")
            Return New DataSet
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Dispose notes: discrepant goods written off
    '-----------------------------------------------------------------------------------------------------
#Region "Dispose"

    Public Sub 新材料破棄指示(ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sDisposeNo As String, _
                              ByVal yDisposeDate As Date, ByVal tDisposeRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            piDisposeInstID = fcnDisNew(eDisNote.Dispose, iSupplierID, iEmployeeID, iOrganizationID, sDisposeNo, yDisposeDate, tDisposeRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料破棄指示")
        End Try
    End Sub

    Public Sub 更材料破棄指示(ByVal iDisposeInstID As Integer, ByVal iEmployeeID As Integer, ByVal yDisposeDate As Date, ByVal tDisposeRemark As String, _
                              ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisUpdate(eDisNote.Dispose, iDisposeInstID, iEmployeeID, yDisposeDate, tDisposeRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "更材料破棄指示")
        End Try
    End Sub

    Public Sub 除材料破棄指示(ByVal iDisposeInstID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisRemove(eDisNote.Dispose, iDisposeInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "除材料破棄指示")
        End Try
    End Sub

    Public Sub 讀材料破棄指示(ByVal iDisposeInstID As Integer)
        Dim rwInst As DataRow = fcnDisRead(eDisNote.Dispose, iDisposeInstID, "讀材料破棄指示")
        If rwInst Is Nothing Then
            piDisposeInstID = 0 : pyDisposeDate = Today : ptDisposeRemark = ""
        Else
            piDisposeInstID = iDisposeInstID
            pyDisposeDate = fcnDate(rwInst("DisposeDate"))
            ptDisposeRemark = fcnText(rwInst("DisposeRemark"))
        End If
    End Sub

    ''' <summary>The dispose notes of a supplier (table dtMaterialDisposeInstruction).</summary>
    Public Function 選材料破棄指示(ByVal iSupplierID As Integer, ByVal iOrganizationID As Short) As DataSet
        Try
            Return fcnDisList(eDisNote.Dispose, iSupplierID, iOrganizationID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料破棄指示")
            Return New DataSet
        End Try
    End Function

    ''' <summary>Puts a discrepancy line marked "to dispose" on the dispose note.</summary>
    Public Sub 增材料差異破棄(ByVal iDisposeInstID As Integer, ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisTake("ToDispose", "DisposeInstID", iReceiveID, iDisposeInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料差異破棄")
        End Try
    End Sub

    Public Sub 刪材料差異破棄(ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            sbrDisTake("ToDispose", "DisposeInstID", iReceiveID, 0)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料差異破棄")
        End Try
    End Sub

    Public Function 選材料接收_依破棄指示(ByVal iDisposeInstID As Integer) As DataSet
        Try
            Return fcnDisLines("DisposeInstID", iDisposeInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料接收_依破棄指示")
            Return New DataSet
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Replacement: the supplier's replacement goods arrive on a receipt of their own
    '-----------------------------------------------------------------------------------------------------
#Region "Replace"

    ''' <summary>
    ''' Receives the replacement of a discrepancy line marked "to replace" on the receipt iReplaceInstID: a line of
    ''' the same order line with the discrepant quantity, already billed (the original line carries the bill), and
    ''' the discrepancy line keeps the receipt as its replacement.
    ''' </summary>
    Public Sub 增材料差異更換(ByVal iReplaceInstID As Integer, ByVal iReceiveID As Integer, ByVal bShipToStock As Boolean, ByVal tReceiveNote As String, _
                              ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim rwLine As DataRow = fcnRow("SELECT PurchaseID, ReceiveQuantity FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0 " & _
                                              "AND ToReplace = 1 AND ReplaceInstID = 0", "@ReceiveID", iReceiveID)
            If rwLine Is Nothing Then Throw New Exception("The discrepancy item is not marked ToReplace or is already handled.")
            If fcnExists("SELECT COUNT(*) FROM MaterialReceive WHERE ReceiveInstID = @ReplaceInstID AND PurchaseID = @PurchaseID", _
                            "@ReplaceInstID", iReplaceInstID, "@PurchaseID", rwLine("PurchaseID")) Then
                Throw New Exception("The receipt already holds this purchase item.")
            End If
            fcnInsert("INSERT INTO MaterialReceive (ReceiveInstID, PurchaseID, ReceiveQuantity, ReceiveNote, ShipToStock, BillDone) VALUES " & _
                      "(@ReplaceInstID, @PurchaseID, @Quantity, @Note, @ShipToStock, 1)", "@ReplaceInstID", iReplaceInstID, _
                      "@PurchaseID", rwLine("PurchaseID"), "@Quantity", -fcnDecimal(rwLine("ReceiveQuantity")), "@Note", tReceiveNote, _
                      "@ShipToStock", bShipToStock)
            sbrDisTake("ToReplace", "ReplaceInstID", iReceiveID, iReplaceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料差異更換")
        End Try
    End Sub

    ''' <summary>Takes the replacement back: deletes its receipt line and the discrepancy line is "to replace" again.</summary>
    Public Sub 刪材料差異更換(ByVal iReceiveID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim rwLine As DataRow = fcnRow("SELECT PurchaseID, ReplaceInstID FROM MaterialReceive WHERE ReceiveID = @ReceiveID AND DiscrepancyInstID > 0 " & _
                                              "AND ReplaceInstID > 0", "@ReceiveID", iReceiveID)
            If rwLine Is Nothing Then Throw New Exception("The discrepancy item has no replacement.")
            fcnExecute("DELETE FROM MaterialReceive WHERE ReceiveInstID = @ReplaceInstID AND PurchaseID = @PurchaseID AND DiscrepancyInstID = 0", _
                       "@ReplaceInstID", rwLine("ReplaceInstID"), "@PurchaseID", rwLine("PurchaseID"))
            sbrDisTake("ToReplace", "ReplaceInstID", iReceiveID, 0)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料差異更換")
        End Try
    End Sub

    ''' <summary>The discrepancy lines the receipt replaced (table dtMaterialReceive_PurchaseOrder).</summary>
    Public Function 選材料接收_依更換指示(ByVal iReplaceInstID As Integer) As DataSet
        Try
            Return fcnDisLines("ReplaceInstID", iReplaceInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選材料接收_依更換指示")
            Return New DataSet
        End Try
    End Function

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Debit notes: a supplier bill with a DebitNo whose lines are the discrepancy lines to debit
    '-----------------------------------------------------------------------------------------------------
#Region "Debit note"

    ''' <summary>Opens a debit note; pbExist tells that the number is taken in the organization. Sets piBillInstID.</summary>
    Public Sub 新材料差異索款指示(ByVal iSupplierID As Integer, ByVal iEmployeeID As Integer, ByVal iOrganizationID As Short, ByVal sDebitNo As String, _
                                  ByVal yBillDate As Date, ByVal tBillRemark As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        pbExist = False
        Try
            If fcnExists("SELECT COUNT(*) FROM SupplierBillInstruction WHERE OrganizationID = @OrganizationID AND DebitNo = @DebitNo", _
                            "@OrganizationID", iOrganizationID, "@DebitNo", sDebitNo) Then
                pbExist = True
                Throw New Exception("Debit No '" & sDebitNo & "' already exists.")
            End If
            piBillInstID = fcnInsert("INSERT INTO SupplierBillInstruction (SupplierID, EmployeeID, OrganizationID, DebitNo, BillDate, PaymentDate, " & _
                "BillRemark) VALUES (@SupplierID, @EmployeeID, @OrganizationID, @DebitNo, @BillDate, @BillDate, @Remark)", _
                "@SupplierID", iSupplierID, "@EmployeeID", iEmployeeID, "@OrganizationID", iOrganizationID, "@DebitNo", sDebitNo, _
                "@BillDate", yBillDate.Date, "@Remark", tBillRemark)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "新材料差異索款指示")
        End Try
    End Sub

    ''' <summary>Supplier, date and remark of a debit note (piSupplierID, pyBillDate, ptDebitRemark).</summary>
    Public Sub 讀材料差異索款指示(ByVal iDebitInstID As Integer)
        Dim rwInst As DataRow = Nothing
        Try
            rwInst = fcnRow("SELECT SupplierID, BillDate, BillRemark FROM SupplierBillInstruction WHERE BillInstID = @ID", "@ID", iDebitInstID)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "讀材料差異索款指示")
        End Try
        pbDataRead = Not rwInst Is Nothing
        If rwInst Is Nothing Then
            piSupplierID = 0 : pyBillDate = Today : ptDebitRemark = ""
        Else
            piSupplierID = CInt(rwInst("SupplierID"))
            pyBillDate = fcnDate(rwInst("BillDate"))
            ptDebitRemark = fcnText(rwInst("BillRemark"))
        End If
    End Sub

    ''' <summary>Puts a discrepancy line marked "to debit" on the debit note at its value (as a positive sum) and marks it debited.</summary>
    Public Sub 增材料差異索款(ByVal iDebitInstID As Integer, ByVal iReceiveID As Integer, ByVal tBillNote As String, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim rwLine As DataRow = fcnRow("SELECT ReceiveDiscountSum FROM vMaterialReceive_PurchaseOrder WHERE ReceiveID = @ReceiveID AND " & _
                                              "DiscrepancyInstID > 0 AND ToDebit = 1 AND BillDone = 0", "@ReceiveID", iReceiveID)
            If rwLine Is Nothing Then Throw New Exception("The discrepancy item is not marked ToDebit or is already debited.")
            增供應商帳單_標材料接收_已帳單及處理(iDebitInstID, iReceiveID, Math.Abs(fcnDecimal(rwLine("ReceiveDiscountSum"))), tBillNote, ePOP.THROW_EX)
            更供應商帳單指示總額_驗已付款(iDebitInstID, 算供應商帳單指示_稅後小總額(iDebitInstID), ePOP.THROW_EX)
            驗材料接收差異已處理(iReceiveID)
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "增材料差異索款")
        End Try
    End Sub

    ''' <summary>Takes a line (BillID) off the debit note; its discrepancy line is to debit again.</summary>
    Public Sub 刪材料差異索款(ByVal iBillID As Integer, ByVal ePopMessage As ePOP)
        pbSuccess = True
        Try
            Dim rwBill As DataRow = fcnRow("SELECT BillInstID, ReceiveID FROM SupplierBill WHERE BillID = @BillID", "@BillID", iBillID)
            If rwBill Is Nothing Then Throw New Exception("The debit note item is not found.")
            刪供應商帳單_標材料接收_已帳單及處理(iBillID, ePOP.THROW_EX)
            更供應商帳單指示總額_驗已付款(CInt(rwBill("BillInstID")), 算供應商帳單指示_稅後小總額(CInt(rwBill("BillInstID"))), ePOP.THROW_EX)
            驗材料接收差異已處理(CInt(rwBill("ReceiveID")))
        Catch ex As Exception
            sbrPOP(ex, ePopMessage, "刪材料差異索款")
        End Try
    End Sub

#End Region

    '-----------------------------------------------------------------------------------------------------
    ' Bill payment: the supplier bills (not debit notes) and what they still owe
    '-----------------------------------------------------------------------------------------------------
#Region "Bill payment"

    ''' <summary>
    ''' The bills of a supplier in the organization, paid or not as bBillPaymentDone asks, with their balance
    ''' (table dtSupplierBillInstruction).
    ''' </summary>
    Public Function 選供應商帳單指示_付款(ByVal iSupplierID As Integer, ByVal iOrganizationID As Short, ByVal bBillPaymentDone As Boolean) As DataSet
        Try
            Return fcnPurDataSet("dtSupplierBillInstruction", "SELECT BillInstID, SupplierID, BillNo, BillDate, PaymentDate, BillInstAmount, " & _
                "BillInstPaid, BillInstAmount - BillInstPaid AS BillInstBalance, BillPaymentDone FROM SupplierBillInstruction WHERE " & _
                "OrganizationID = @OrganizationID AND SupplierID = @SupplierID AND (DebitNo IS NULL OR DebitNo = '') AND BillPaymentDone = @Done " & _
                "ORDER BY PaymentDate, BillNo", "@OrganizationID", iOrganizationID, "@SupplierID", iSupplierID, "@Done", bBillPaymentDone)
        Catch ex As Exception
            sbrPOP(ex, ePOP.BIN, "選供應商帳單指示_付款")
            Return New DataSet
        End Try
    End Function

#End Region

End Class
