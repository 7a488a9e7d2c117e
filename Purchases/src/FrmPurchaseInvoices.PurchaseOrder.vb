' Handles the purchase-invoice form's work with purchase orders and document state. It loads an
' order's header and lines into the form, and it compares the ordered quantities with receipts
' already recorded against that order. When the order has such receipts, it may ask the user to
' confirm, then zeroes line warehouses and locks the item fields. PostDone, PostGaid and
' GetReturnNo set the Edit and Delete buttons and the status labels from the posting, return and
' date-limit checks. Most steps read and write shared form state: TbD,
' HasInStockReceiptPurchaseOrder, ConfirmInStockReceiptMismatch and the grid.
Imports System.Data.SqlClient
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects and scrolls to the first grid row whose ItemID text equals itemNo exactly. Later
    ''' matches are ignored. An empty itemNo or no match leaves the current selection unchanged. All
    ''' errors are swallowed.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            If String.IsNullOrEmpty(itemNo) Then Exit Sub

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' The new-row placeholder has no bound data, so it is skipped.
                If row.IsNewRow Then Continue For

                If row.Cells("ItemID").Value IsNot Nothing Then
                    If row.Cells("ItemID").Value.ToString() = itemNo Then
                        DGVINVOICE.ClearSelection()
                        row.Selected = True

                        If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                            DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                            ' Setting CurrentCell can throw for a cell that cannot become current.
                            ' The selection and scroll already applied stay in place when that
                            ' happens.
                            Try
                                DGVINVOICE.CurrentCell = row.Cells(0)
                            Catch ex As Exception

                            End Try
                        End If

                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Can only disable Edit and Delete, never re-enable them, so their state on entry matters. The
    ''' security label then reflects the final state. Delete enabled gives the pink message. Only
    ''' Edit enabled gives khaki. Neither gives green-yellow.
    ''' </summary>
    Public Sub PostDone()
        Dim dateee As String = Format(Now, "yyyy/MM/dd")
        Dim DataPost As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CDate(DTInvoice.Text)), "yyy/MM/dd")
        ' Both dates are zero-padded year/month/day strings, so an ordinal string comparison
        ' orders them by date. Example: an invoice dated 10 days ago with PostDayNo 7 gives a
        ' cutoff 3 days ago. Today is greater than the cutoff, so editing and deleting are
        ' disabled.
        If dateee > DataPost Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If

        ' Users without permission 342 also lose Edit and Delete once DocmentPost reports a
        ' nonzero value for this invoice.
        If Not ClsPer.HasPermission(PermissionString, 342) Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, CStr(12)) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If

        If BtnDelete.Enabled Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Puts the posting result into the window title, LblGaidNo and LblUserNo, and allows browsing
    ''' only when the result is nonzero. The user name is looked up from UsersData by UserIDR.
    ''' Nothing changes when the invoice number is empty, and errors are swallowed.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtInvoiceNo.Text <> "" Then
                Dim PostBalance As String
                PostBalance = CStr(Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, CStr(12)))
                ' The string result is converted back to a number for this test, so a text value
                ' of "0" counts as not posted.
                If PostBalance <> 0 Then
                    Me.Text = Clsmain.GetMsg("PurchaseInvoice") & " | " & Clsmain.GetMsg("PostInvoice") & " : " & PostBalance & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Me.Text = Clsmain.GetMsg("PurchaseInvoice") & " | " & Clsmain.GetMsg("NotPostInvoice") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = PostBalance
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks up the highest InvoiceID of AllInvoices rows with FrmValue 13 whose ReturnInvoiceID
    ''' equals this invoice number, within the current branch and financial year. Any such row makes
    ''' the invoice read-only. The returned string is always empty; the result goes to
    ''' LblReturnInNo.
    ''' </summary>
    Public Function GetReturnNo()
        Dim FillRe As String = ""
        Dim ReturnNo As Object = Nothing
        Using connection As New SqlConnection(SqlConstring)
            connection.Open()
            Using command As New SqlCommand("Select Max(InvoiceID) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=13 and ReturnInvoiceID=@ReturnInvoiceID", connection)
                command.Parameters.AddWithValue("@ReturnInvoiceID", TxtInvoiceNo.Text)
                ReturnNo = command.ExecuteScalar()
            End Using
        End Using
        ' Max over no rows yields DBNull, which is mapped to 0 so the label shows "0" and the
        ' buttons stay as they were.
        If ReturnNo Is Nothing OrElse IsDBNull(ReturnNo) Then ReturnNo = 0
        LblReturnInNo.Text = CStr(ReturnNo)
        If LblReturnInNo.Text <> "0" Then
            BtnDelete.Enabled = False
            BtnEdit.Enabled = False
        End If
        Return FillRe
    End Function

    ''' <summary>
    ''' Reloads the detail lines of the invoice whose code is in TxtID into TbD, binds them to the
    ''' grid, and refreshes via FillData. The display column comes from the language: ItemName for
    ''' ar-Sa, ItemNameEng for en-Us. Batch-numbered lines show "name # batch".
    ''' </summary>
    Private Sub FillGridAdju()
        Dim NameItem As String = ""
        If currentLanguage = "ar-Sa" Then
            NameItem = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            NameItem = "ItemNameEng"
        End If
        ' A rate of zero or less is forced to 1 so the SQL division in PriceF cannot divide by
        ' zero. Example: Price 100 with rate 3.75 gives PriceF = Round(26.666…, 4) = 26.6667.
        If Val(TxtPriceTransfer.Text) <= 0 Then
            TxtPriceTransfer.Text = CInt(1)
        End If

        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & NameItem & " else " & NameItem & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,Round(Price/" & CStr(Val(TxtPriceTransfer.Text)) & ",4) as PriceF,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' SqlCommandBuilder derives insert, update and delete commands from this single-table
        ' select, so later updates through the adapter depend on this select's column list.
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing first keeps lines from an earlier load from mixing with the new ones.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
    End Sub

    ''' <summary>
    ''' Copies the purchase order identified by OrderNo into a new invoice. The header fills the
    ''' provider, payment and contract fields, and FillPurchaesOrder brings in its lines. The
    ''' in-stock conversion then runs. If the user rejects the mismatch dialog, the form closes
    ''' without its close prompt and with Save disabled.
    ''' </summary>
    Private Sub LoadDispalyPuOrder()
        Try
            Using connection As New SqlConnection(SqlConstring)
                connection.Open()
                Using command As New SqlCommand("Select * from AllInvoices where InvoiceCode=@InvoiceCode and BranchID='" & BranchID & "'", connection)
                    command.Parameters.AddWithValue("@InvoiceCode", "" & OrderNo)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.Read() Then

                            TxtOrderNo.Text = reader("InvoiceID").ToString
                            ' The note is a fixed prefix followed by the order's InvoiceID.
                            TxtNote.Text = "رقم طلب الشراء / " & reader("InvoiceID").ToString

                            CmbTypeInvoice.SelectedIndex = reader("PayType").ToString
                            CmbNameProvider.SelectedValue = reader("PrCuID").ToString
                            ' A nonzero PrCuID is a linked account, so balance, credit period,
                            ' limit, discount and tax type come from ClsCust. Otherwise the
                            ' free-text customer fields stored on the order are used, numeric
                            ' fields are zeroed, and ProTax becomes 1.
                            If reader("PrCuID").ToString <> 0 Then
                                ClsCust.GetAccountsTree(reader("PrCuID").ToString, "1", BranchID)
                                CmbNameProvider.Text = ClsCust.CustomerName
                                ProTax = ClsCust.CustomerTypeTax
                                LblProviderBalance.Text = Val(ClsCust.CustomerBal)
                                TsPeriodProvider.Text = Val(ClsCust.CustomerPeriod)
                                TsMaxCreditProvider.Text = Val(ClsCust.CustomerMaxBal)
                                TxtPerCu.Text = ClsCust.CustomerPerDis
                                If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) Then
                                    LblProviderBalance.ForeColor = System.Drawing.Color.White
                                Else
                                    LblProviderBalance.ForeColor = System.Drawing.Color.Navy
                                End If
                                TxtMobielNo.Text = ClsCust.CustomerMobileNo
                                TxtAddress.Text = ClsCust.CustomerAddress
                                TxtTaxNo.Text = ClsCust.CustomerTaxNo
                            Else
                                CmbNameProvider.Text = reader("CustomerName").ToString
                                TxtMobielNo.Text = reader("MobileCustomer").ToString
                                TxtAddress.Text = reader("AddressCustomer").ToString
                                TxtTaxNo.Text = reader("PCTaxNo").ToString
                                LblProviderBalance.Text = 0
                                TsPeriodProvider.Text = 0
                                TsMaxCreditProvider.Text = 0
                                TxtPerCu.Text = 0
                                ProTax = 1
                            End If

                            TxtCardNo.Text = reader("CardNoCustomer").ToString
                            TxtRefNo.Text = reader("ReferenceNo").ToString
                            TxtContractNo.Text = reader("ContractNo").ToString
                            TxtContractDetail.Text = reader("ContractDetails").ToString
                            DTDue.Text = reader("DueDate").ToString
                        Else
                            ' An order code with no matching row clears the form instead of
                            ' leaving stale values.
                            CLEARDATA()
                        End If
                    End Using
                End Using
            End Using
            DueDataProvider()
            ' Loads the order lines into TbD without binding. Binding and totals happen after the
            ' conversion step below, so they see the zeroed warehouses and updated prices.
            FillPurchaesOrder()
        Catch ex As Exception

        End Try
        ' Layout is suspended across the rebind. The Finally resumes it even on the early Exit Sub
        ' after Me.Close.
        DGVINVOICE.SuspendLayout()
        Try
            If Not ApplyInStockReceiptPurchaseOrderConversion() Then
                SkipClosePrompt = True
                BtnSave.Enabled = False
                Me.Close()
                Exit Sub
            End If

            DGVINVOICE.DataSource = TbD
            SUMTotal()
            FillData()
            SumUnitItems()
            SetInStockPurchaseOrderItemLock()
        Finally
            DGVINVOICE.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Same query as FillGridAdju, but filtered by OrderNo instead of TxtID. It only fills TbD,
    ''' leaving binding and FillData to the caller.
    ''' </summary>
    Private Sub FillPurchaesOrder()
        Dim NameItem As String = ""
        If currentLanguage = "ar-Sa" Then
            NameItem = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            NameItem = "ItemNameEng"
        End If
        If Val(TxtPriceTransfer.Text) <= 0 Then
            TxtPriceTransfer.Text = "1"
        End If
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & NameItem & " else " & NameItem & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,Round(Price/" & CStr(Val(TxtPriceTransfer.Text)) & ",4) as PriceF,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", "" & OrderNo)
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
    End Sub

    ''' <summary>
    ''' True when at least one AllInvoices row in the current branch and financial year has FrmValue
    ''' 3 and PayType 2 and points to this order through OrderPurchase. Ids of zero or less, and any
    ''' query error, give False.
    ''' </summary>
    Private Function HasInStockReceiptsForPurchaseOrder(ByVal orderPurchaseInvoiceId As Integer) As Boolean
        Dim HasDoneReceipt As Boolean = False
        Try
            If orderPurchaseInvoiceId > 0 Then
                Dim DoneReceiptCount As String = CStr(Clsmain.MaxAccount("Select Count(*) from AllInvoices where OrderPurchase=" & orderPurchaseInvoiceId & " and FrmValue=3 and PayType=2 and BranchID=" & BranchID & " and FinancialID=" & FinancialID))
                If Val(DoneReceiptCount) > 0 Then HasDoneReceipt = True
            End If
        Catch ex As Exception
        End Try
        Return HasDoneReceipt
    End Function

    ''' <summary>
    ''' Joins the four fields with "|". Example: item A100, unit 2, batch B7, warehouse 5 gives
    ''' "A100|2|B7|5". GetInStockReceiptMismatchItems splits this key back in the same order.
    ''' </summary>
    Private Function BuildPurchaseOrderLineKey(ByVal itemId As String, ByVal unitId As Integer, ByVal batchNo As String, ByVal warehouseId As Integer) As String
        Return itemId & "|" & unitId & "|" & batchNo & "|" & warehouseId
    End Function

    ''' <summary>
    ''' Runs the given query and sums Quantity per line key. Rows sharing a key are added together.
    ''' Non-numeric or null values count as 0 through Val. On any error, whatever was gathered so
    ''' far is returned.
    ''' </summary>
    Private Function GetInvoiceLineQuantities(ByVal sql As String) As Dictionary(Of String, Decimal)
        Dim QuantitiesByLine As New Dictionary(Of String, Decimal)()
        Try
            Using connection As New SqlConnection(SqlConstring)
                connection.Open()
                Using command As New SqlCommand(sql, connection)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim ItemId As String = reader("ItemID").ToString()
                            Dim UnitId As Integer = CInt(Val(reader("UnitID").ToString()))
                            Dim BatchNo As String = reader("BatchNo").ToString()
                            Dim WarehouseId As Integer = CInt(Val(reader("WarehouseID").ToString()))
                            Dim QuantityValue As Decimal = CDec(Val(reader("Quantity").ToString()))
                            Dim LineKey As String = BuildPurchaseOrderLineKey(ItemId, UnitId, BatchNo, WarehouseId)
                            If QuantitiesByLine.ContainsKey(LineKey) Then
                                QuantitiesByLine(LineKey) = QuantitiesByLine(LineKey) + QuantityValue
                            Else
                                QuantitiesByLine.Add(LineKey, QuantityValue)
                            End If
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return QuantitiesByLine
    End Function

    ''' <summary>
    ''' Builds one row per line key whose ordered quantity (FrmValue 11 lines of the order) differs
    ''' from the quantity received (FrmValue 3, PayType 2 lines whose OrderPurchase is the order). A
    ''' key missing on either side counts as 0 there. An empty table means quantities match or an
    ''' error occurred.
    ''' </summary>
    Private Function GetInStockReceiptMismatchItems(ByVal orderPurchaseInvoiceId As Integer) As DataTable
        Dim MismatchItems As New DataTable()
        MismatchItems.Columns.Add("SerialNo", GetType(Integer))
        MismatchItems.Columns.Add("ItemID", GetType(String))
        MismatchItems.Columns.Add("ItemName", GetType(String))
        MismatchItems.Columns.Add("UnitName", GetType(String))
        MismatchItems.Columns.Add("RequiredQuantity", GetType(Decimal))
        MismatchItems.Columns.Add("ReceivedQuantity", GetType(Decimal))
        MismatchItems.Columns.Add("RemainingQuantity", GetType(Decimal))

        Try
            If orderPurchaseInvoiceId <= 0 Then Return MismatchItems

            Dim RequiredSql As String = "Select ItemID,UnitID,isnull(BatchNo,'') as BatchNo,isnull(WarehouseID,0) as WarehouseID,Sum(Quantity) as Quantity from ViewAllInvoice_InvoiceDetails where InvoiceID=" & orderPurchaseInvoiceId & " and FrmValue=11 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " Group By ItemID,UnitID,isnull(BatchNo,''),isnull(WarehouseID,0)"
            Dim ReceivedSql As String = "Select ItemID,UnitID,isnull(BatchNo,'') as BatchNo,isnull(WarehouseID,0) as WarehouseID,Sum(Quantity) as Quantity from ViewAllInvoice_InvoiceDetails where OrderPurchase=" & orderPurchaseInvoiceId & " and FrmValue=3 and PayType=2 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " Group By ItemID,UnitID,isnull(BatchNo,''),isnull(WarehouseID,0)"
            Dim RequiredQuantities As Dictionary(Of String, Decimal) = GetInvoiceLineQuantities(RequiredSql)
            Dim ReceivedQuantities As Dictionary(Of String, Decimal) = GetInvoiceLineQuantities(ReceivedSql)
            ' A union of keys from both sides, so items received but never ordered are reported as
            ' well as shortfalls.
            Dim AllLineKeys As New List(Of String)

            For Each Key As String In RequiredQuantities.Keys
                If Not AllLineKeys.Contains(Key) Then AllLineKeys.Add(Key)
            Next
            For Each Key As String In ReceivedQuantities.Keys
                If Not AllLineKeys.Contains(Key) Then AllLineKeys.Add(Key)
            Next

            Dim SerialNo As Integer = 0
            For Each LineKey As String In AllLineKeys
                Dim RequiredQuantity As Decimal = 0
                Dim ReceivedQuantity As Decimal = 0
                If RequiredQuantities.ContainsKey(LineKey) Then RequiredQuantity = RequiredQuantities(LineKey)
                If ReceivedQuantities.ContainsKey(LineKey) Then ReceivedQuantity = ReceivedQuantities(LineKey)
                ' Differences within 0.0001 count as equal, which absorbs decimal rounding.
                If Math.Abs(RequiredQuantity - ReceivedQuantity) <= 0.0001D Then Continue For

                Dim LineKeyParts As String() = LineKey.Split("|"c)
                Dim ItemId As String = If(LineKeyParts.Length > 0, LineKeyParts(0), "")
                ' The warehouse part of the key is not shown. Lines that differ only by warehouse
                ' appear as separate rows with the same item and unit.
                Dim UnitId As Integer = If(LineKeyParts.Length > 1, CInt(Val(LineKeyParts(1))), 0)
                Dim BatchNo As String = If(LineKeyParts.Length > 2, LineKeyParts(2), "")
                Dim ItemName As String = ItemId
                Dim UnitName As String = ""

                ' In English, the English item and unit names are used, falling back to the
                ' Arabic-column names when those are empty.
                If currentLanguage = "en-Us" Then
                    ItemName = CStr(Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", ItemId))
                    If ItemName = "" Then ItemName = CStr(Clsmain.GetEnter4("Items", "ItemName", "ItemID", ItemId))
                    UnitName = CStr(Clsmain.GetEnter6("MainData", "MNameEng", "MDCode", CStr(UnitId), "MFrmValue", CStr(1)))
                    If UnitName = "" Then UnitName = CStr(Clsmain.GetEnter6("MainData", "MName", "MDCode", CStr(UnitId), "MFrmValue", CStr(1)))
                Else
                    ItemName = CStr(Clsmain.GetEnter4("Items", "ItemName", "ItemID", ItemId))
                    UnitName = CStr(Clsmain.GetEnter6("MainData", "MName", "MDCode", CStr(UnitId), "MFrmValue", CStr(1)))
                End If

                If String.IsNullOrEmpty(ItemName) Then ItemName = ItemId
                If BatchNo <> "" Then ItemName = ItemName & " # " & BatchNo

                SerialNo = SerialNo + 1
                ' Remaining is required minus received. Example: 10 ordered, 7 received gives 3;
                ' 10 ordered, 12 received gives -2.
                MismatchItems.Rows.Add(SerialNo, ItemId, ItemName, UnitName, RequiredQuantity, ReceivedQuantity, RequiredQuantity - ReceivedQuantity)
            Next
        Catch ex As Exception
        End Try

        Return MismatchItems
    End Function

    ''' <summary>
    ''' The dialog is modal over this form and is disposed when it closes. Callers treat only
    ''' DialogResult.Yes as confirmation.
    ''' </summary>
    Private Function ShowInStockReceiptMismatchDialog(ByVal items As DataTable) As DialogResult
        Using MismatchDialog As New FrmGetInStockReceiptMismatchItems()
            MismatchDialog.LoadMismatchItems(items)
            Return MismatchDialog.ShowDialog(Me)
        End Using
    End Function

    ''' <summary>
    ''' Sets WarehouseID to 0 on every live line of TbD. A zero warehouse is also what
    ''' InvoiceHasZeroWarehouse looks for when the invoice is reopened.
    ''' </summary>
    Private Sub ZeroWarehouseForInStockPurchaseOrder()
        Try
            If TbD Is Nothing Then Exit Sub
            For Each CurrentRow As DataRow In TbD.Rows
                ' Reading or writing a deleted DataRow throws, so deleted rows are skipped.
                If CurrentRow.RowState = DataRowState.Deleted Then Continue For
                CurrentRow("WarehouseID") = CInt(0)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives 0 for an in-stock-converted order, or when no warehouse is selected. Otherwise it
    ''' gives the combo's selected value.
    ''' </summary>
    Private Function GetInvoiceWarehouseId() As Object
        If HasInStockReceiptPurchaseOrder Then Return CInt(0)
        If CmbWarehoseName.SelectedValue Is Nothing Then Return CInt(0)
        Return CmbWarehoseName.SelectedValue
    End Function

    ''' <summary>
    ''' True as soon as a live TbD row or a non-new grid row has a WarehouseID that evaluates to 0.
    ''' Otherwise, or on any error, False.
    ''' </summary>
    Private Function InvoiceHasZeroWarehouse() As Boolean
        Dim HasZeroWarehouse As Boolean = False
        Try
            If TbD IsNot Nothing Then
                For Each CurrentRow As DataRow In TbD.Rows
                    If CurrentRow.RowState = DataRowState.Deleted Then Continue For
                    If Val(CurrentRow("WarehouseID").ToString()) = 0 Then Return True
                Next
            End If

            For Each CurrentGridRow As DataGridViewRow In DGVINVOICE.Rows
                If CurrentGridRow.IsNewRow Then Continue For
                If Val(CurrentGridRow.Cells("WarehouseID").Value) = 0 Then Return True
            Next
        Catch ex As Exception
        End Try
        Return HasZeroWarehouse
    End Function

    Private Sub SetInStockPurchaseOrderItemLock()
        Try
            ' Lets a reopened invoice created from an order be recognised as converted because its
            ' lines carry warehouse 0, even though the receipt check has not run.
            If Val(TxtOrderNo.Text) <> 0 AndAlso InvoiceHasZeroWarehouse() Then HasInStockReceiptPurchaseOrder = True

            ' Item, unit and warehouse selection is locked only while saving is possible, leaving
            ' quantity entry open.
            If HasInStockReceiptPurchaseOrder AndAlso BtnSave.Enabled Then
                CmbItemNo.Enabled = False
                CmbItemName.Enabled = False
                CmbUnitName.Enabled = False
                CmbWarehoseName.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Converted orders keep item selection locked, so focus goes to quantity instead of the item
    ''' combo.
    ''' </summary>
    Private Sub FocusPurchaseItemEntry()
        If HasInStockReceiptPurchaseOrder Then
            TxtQty.Focus()
        Else
            CmbItemNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets both flags, then checks the order in TxtOrderNo for recorded receipts. If receipts
    ''' exist and quantities differ, the user must answer Yes, or the result is False. Once
    ''' confirmed, it zeroes line warehouses and calls UpdatePrice with CmbUpdatePrice at index 1.
    ''' Orders with no receipts, and errors, return True with the flag left False.
    ''' </summary>
    Private Function ApplyInStockReceiptPurchaseOrderConversion() As Boolean
        Dim CanContinue As Boolean = True
        HasInStockReceiptPurchaseOrder = False
        ConfirmInStockReceiptMismatch = False
        Try
            Dim OrderPurchaseInvoiceId As Integer = CInt(Val(TxtOrderNo.Text))
            If Not (OrderPurchaseInvoiceId > 0) Then Return CanContinue
            If Not HasInStockReceiptsForPurchaseOrder(OrderPurchaseInvoiceId) Then Return CanContinue
            HasInStockReceiptPurchaseOrder = True

            Dim MismatchItems As DataTable = GetInStockReceiptMismatchItems(OrderPurchaseInvoiceId)
            If MismatchItems.Rows.Count > 0 Then
                If ShowInStockReceiptMismatchDialog(MismatchItems) <> DialogResult.Yes Then Return False
            End If

            ConfirmInStockReceiptMismatch = True
            ZeroWarehouseForInStockPurchaseOrder()
            CmbUpdatePrice.SelectedIndex = 1
            UpdatePrice()
        Catch ex As Exception
        End Try
        Return CanContinue
    End Function

    ''' <summary>
    ''' Repeats the receipt check at save time. It sets HasInStockReceiptPurchaseOrder when receipts
    ''' exist and shows the dialog only if mismatches exist and no confirmation was recorded earlier
    ''' (and X is False). Declining returns False. Otherwise, warehouses are re-zeroed and prices
    ''' updated before saving.
    ''' </summary>
    Private Function ConfirmInStockReceiptPurchaseOrderOnSave() As Boolean
        Dim CanSave As Boolean = True
        Try
            Dim OrderPurchaseInvoiceId As Integer = CInt(Val(TxtOrderNo.Text))
            If Not (OrderPurchaseInvoiceId > 0) Then Return CanSave
            If Not HasInStockReceiptsForPurchaseOrder(OrderPurchaseInvoiceId) Then Return CanSave
            HasInStockReceiptPurchaseOrder = True

            Dim MismatchItems As DataTable = GetInStockReceiptMismatchItems(OrderPurchaseInvoiceId)
            ' And evaluates all three conditions; it does not short-circuit.
            If MismatchItems.Rows.Count > 0 And ConfirmInStockReceiptMismatch = False And X = False Then
                If ShowInStockReceiptMismatchDialog(MismatchItems) <> DialogResult.Yes Then Return False
                ConfirmInStockReceiptMismatch = True
            End If

            ZeroWarehouseForInStockPurchaseOrder()
            CmbUpdatePrice.SelectedIndex = 1
            UpdatePrice()
        Catch ex As Exception
        End Try
        Return CanSave
    End Function

    ''' <summary>
    ''' Writes the total purchase expenses of the invoice in TxtID into TxtExAmount. T = "0"
    ''' includes the expense tax and T = "1" excludes it. Any other T leaves the query unset, so the
    ''' command fails, the error is swallowed and the amount stays 0.
    ''' </summary>
    Private Sub LoadDisplayExp(ByVal T As String)
        Dim query As String
        Try
            TxtExAmount.Text = CStr(0)
            Using connection As New SqlConnection(SqlConstring)
                connection.Open()
                If T = "0" Then
                    query = "Select sum(Amount+TaxAmountExp) As D from ExpensesPurchase_Sales where InvoiceID=@InvoiceID and BranchID=" & BranchID & " and TypeFrm=12"
                ElseIf T = "1" Then
                    query = "Select sum(Amount) As D from ExpensesPurchase_Sales where InvoiceID=@InvoiceID and BranchID=" & BranchID & " and TypeFrm=12"
                End If
                Using cmd As New SqlCommand(query, connection)
                    cmd.Parameters.AddWithValue("@InvoiceID", TxtID.Text)
                    Using dr As SqlDataReader = cmd.ExecuteReader()
                        If dr.Read() Then
                            ' The sum is null when no expense rows exist; Val turns that into 0.
                            ' The value is rounded to 2 decimals before GetDis formats it.
                            TxtExAmount.Text = Clsmain.GetDis(CStr(Math.Round(Val(dr("D").ToString()), 2)))
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The navigation buttons delegate directly to the record-moving routines.
    ''' </summary>
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub

End Class
