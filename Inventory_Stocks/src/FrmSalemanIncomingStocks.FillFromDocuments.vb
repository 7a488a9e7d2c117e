' Builds invoice grid lines in the table Tb from three sources: the lines of a stored invoice, the
' remaining lines of a preparation order, or the rows of DB. The two database loaders read
' ViewAllInvoice_InvoiceDetails with correlated subqueries for price, average cost and stock on
' hand. Unless permission 283 is held, they cap each line to the whole units still in stock and
' collect every shortfall into one message. Each loader binds Tb to DGVINVOICE and then calls
' SUMTotal and FillData, so totals follow the rows just added. SetThisFormPermissions separately
' enables the toolbar buttons from PermissionString.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each button is enabled or disabled on every call, so calling this again after
    ''' PermissionString changes resets all five buttons.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 151)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 152)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 153)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 154)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 58)
        ' Without permission 337 the profit label is masked rather than hidden, and nothing here
        ' restores its text once the permission is granted.
        If Not ClsPer.HasPermission(PermissionString, 337) Then LblProfit.Text = "****"

    End Sub

    ''' <summary>
    ''' Loads the lines of the invoice whose code is PurchNo and appends them to Tb without clearing
    ''' it, so rows already in the grid are kept.
    ''' </summary>
    Private Sub FillPurchase()
        ' Collects one entry per line that was cut or dropped; it stays empty when every line fits
        ' in stock, and then no message is shown.
        Dim TxtNotHave As String = ""
        Try

            Dim strName = ""
            ' The price column follows the CmbPrice position: 0 sales, 1 cost, 2 average, 3
            ' minimum sales, 4 wholesale price.
            If CmbPrice.SelectedIndex = 0 Then
                strName = "UnitSalesPrice"
            ElseIf CmbPrice.SelectedIndex = 1 Then
                strName = "UnitPriceCost"
            ElseIf CmbPrice.SelectedIndex = 2 Then
                strName = "UnitPriceAverage"
            ElseIf CmbPrice.SelectedIndex = 3 Then
                strName = "UnitMinSalesPrice"
            ElseIf CmbPrice.SelectedIndex = 4 Then
                strName = "UnitWholePrice"
            End If

            ' Correlated subquery: for each detail row it looks up the chosen price of that item
            ' and unit in the current branch, rounded to four places.
            Dim strPrice As String = "(Select Round(" & strName & ",4) from UnitsItems where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BranchID=" & BranchID & ")"
            Dim strPriceAv As String = "(Select Round(UnitPriceAverage,4) from UnitsItems where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BranchID=" & BranchID & ")"
            ' Stock on hand is the sum of QuantityAv for the same item, warehouse and batch in
            ' this branch, with isnull turning "no stock rows" into 0.
            Dim StrQtyQuantity As String = "isnull((Select Sum(QuantityAv) from Quantity where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and WarehouseID=ViewAllInvoice_InvoiceDetails.WarehouseID and  BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & "),0)"
       
            Dim StrField As String = ""
            ' The display name column follows the UI language, and the query appends " # " and the
            ' batch number when the line has a batch.
            If currentLanguage = "ar-Sa" Then
                StrField = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                StrField = "ItemNameEng"
            End If
            Dim QtyQty As String = "0"
            Using sqlCon As New SqlConnection(SqlConstring)
                sqlCon.Open()
                ' Only branch and column names are concatenated; the invoice code travels as a
                ' parameter, and ordering by ID keeps the grid in the saved line order.
                Using sqlcmd As New SqlCommand("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & StrField & " else " & StrField & "+' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,0 as QuantityBouns,QuantityFull,Round(" & strPrice & ",4) as Price,0 as TotalDetails,0 as DiscountDetails,0 as TaxDetails,0 as NetDetails,Round(" & strPriceAv & ",4) as CostPrice,0 as OfferItem,0 as ProductItem,SerialNo,NotesItem,AmountVan as TaxPerItem,EmployeeID, ItemSpID," & StrQtyQuantity & " As Qty,TypeItems from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & "  Order By ID", sqlCon)
                    ' Concatenating with "" turns a Nothing PurchNo into an empty string, so the
                    ' parameter always has a value.
                    sqlcmd.Parameters.AddWithValue("@InvoiceCode", PurchNo & "")
                    Using reader As SqlDataReader = sqlcmd.ExecuteReader
                        While reader.Read
                            ' The requested quantity is the starting point; the stock check below
                            ' may only lower it.
                            QtyQty = Val(reader.Item("Quantity"))
                            ' Holders of permission 283 skip the stock check, and item types 1 and
                            ' 6 are never checked, so their full quantity is kept.
                            If Not ClsPer.HasPermission(PermissionString, 283) Then
                                If Not reader!TypeItems.ToString = 1 And Not reader!TypeItems.ToString = 6 Then
                                    Dim SumQuantity As String = SumQty(reader!ItemID.ToString(), reader!WarehouseID.ToString(), reader!BatchNo.ToString())
                                    ' Available units are (stock on hand minus SumQty) divided
                                    ' by QuantityFull. For example, (100 − 40) / 12 = 5. A cut
                                    ' goes down to whole units, so 2.5 available gives 2.
                                    If (Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull) > 0 Then
                                        ' Lines that fit in stock keep their quantity and add
                                        ' nothing to the message.
                                        If (Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull) < Val(reader!Quantity) Then
                                            QtyQty = Floor((Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull))
                                            TxtNotHave = TxtNotHave & vbCrLf & reader!ItemID & ":" & reader!CmbItemNameD & vbCrLf & GetMsg("ItemNotTransferdLoss") & "=" & Val(reader!Quantity) - Val(QtyQty)
                                        End If
                                    Else
                                        ' With nothing available the line is dropped entirely, and
                                        ' the whole requested quantity is reported.
                                        QtyQty = 0
                                        TxtNotHave = TxtNotHave & vbCrLf & reader!ItemID & ":" & reader!CmbItemNameD & vbCrLf & GetMsg("ItemNotTransferZero") & "=" & Val(reader!Quantity)
                                    End If
                                End If
                            End If
                            ' Lines cut to zero are not added; the message is the only trace of
                            ' them.
                            If Val(QtyQty) > 0 Then
                                Dim WrowItem As DataRow = Tb.NewRow
                                WrowItem("ItemID") = reader!ItemID

                                WrowItem("CmbItemNameD") = reader!CmbItemNameD
                                WrowItem("UnitID") = reader!UnitID
                                WrowItem("WarehouseID") = Val(reader!WarehouseID)
                                WrowItem("QuantityBouns") = 0
                                WrowItem("QuantityFull") = Val(reader!QuantityFull)
                                WrowItem("Quantity") = Round(Val(QtyQty), 4)
                                WrowItem("Price") = Round(Val(reader!Price), 4)

                                ' The line total is quantity times price, for example 5 × 12.5 =
                                ' 62.5. With no discount, the net value equals the total.
                                WrowItem("TotalDetails") = Round(Val(WrowItem("Quantity")) * Val(WrowItem("Price")), 4)
                                WrowItem("DiscountDetails") = 0
                                WrowItem("NetDetails") = Round(Val(WrowItem("TotalDetails")), 4)
                                WrowItem("CostPrice") = Round(Val(reader!CostPrice), 4)
                                WrowItem("OfferItem") = Val(reader!OfferItem)
                                WrowItem("ProductItem") = Val(reader!ProductItem)
                                WrowItem("SerialNo") = reader!SerialNo
                                WrowItem("NotesItem") = reader!NotesItem
                                WrowItem("BatchNo") = reader!BatchNo
                                Tb.Rows.Add(WrowItem)
                            End If
                        End While
                    End Using
                End Using
            End Using
            ' The grid is rebound on success only, but the totals below are recomputed even when
            ' the query failed.
            DGVINVOICE.DataSource = Tb
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
        ' Runs outside the Try block, so totals and form data refresh after an error as well as
        ' after a full load.
        SUMTotal()
        FillData()
        ' The shortfall list is shown only after the totals, so the user sees the reduced grid
        ' behind the message.
        If TxtNotHave <> "" Then
            MessageBox.Show(GetMsg("ItemNotTransferd") & vbCr & TxtNotHave, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with the still-unissued lines of a preparation order, capped by stock, and
    ''' remembers which order was loaded.
    ''' </summary>
    Public Sub LoadPreparationOrder()
        Try
            ' Loading only applies when GetPayType returns 2 and the form is in an editable state
            ' with BtnSave enabled.
            If GetPayType() <> 2 Then
                Exit Sub
            End If
            If Not BtnSave.Enabled Then
                Exit Sub
            End If
            If X Then Exit Sub
            ' Non-numeric text gives 0, which takes the reset path below.
            Dim PrepID As Integer = Val(TxtPreparationNo.Text)

            ' Clearing the order number also clears the customer, the remembered order and the
            ' per-line maximums, so a later entry of the same number loads again.
            If PrepID <= 0 Then
                TxtCustomerName.Text = ""
                TxtPrCuId.Text = "0"
                LastLoadedPrepNo = ""
                PrepMaxQty.Clear()
                Exit Sub
            End If
            ' The same order is not reloaded; this keeps the Tb.Clear below from wiping lines the
            ' user has already edited.
            If LastLoadedPrepNo = PrepID.ToString Then Exit Sub

            Dim HeaderFound As Boolean = False
            Using sqlCon As New SqlConnection(SqlConstring)
                sqlCon.Open()
                ' The header must be a FrmValue 38 record in the current branch and financial
                ' year, so an ID from another year is treated as not found.
                Using cmd As New SqlCommand("Select InvoiceID,PrCuID,CustomerName,AccID,PriceID from AllInvoices where InvoiceID=" & PrepID & " and FrmValue=38 and BranchID=" & BranchID & " and FinancialID=" & FinancialID, sqlCon)
                    Using dr As SqlDataReader = cmd.ExecuteReader
                        If dr.Read Then
                            HeaderFound = True
                            TxtPreparationNo.Text = dr!InvoiceID.ToString
                            TxtPrCuId.Text = Val(dr!PrCuID.ToString).ToString
                            TxtCustomerName.Text = dr!CustomerName.ToString
                            ' The note is overwritten with a fixed prefix followed by the order
                            ' ID.
                            TxtNote.Text = "رقم أمر تحضير / " & dr!InvoiceID.ToString
                        End If
                    End Using
                End Using
            End Using
            ' On a miss the customer fields and remembered state are reset, and focus returns to
            ' the order number for another try.
            If Not HeaderFound Then
                MessageBox.Show(GetMsg("NotShowInvoie"), GetMsg("HeaderRepN"))
                TxtCustomerName.Text = ""
                TxtPrCuId.Text = "0"
                LastLoadedPrepNo = ""
                PrepMaxQty.Clear()
                TxtPreparationNo.Focus()
                Exit Sub
            End If
            ' Preparation lines are priced at average cost: position 2 is UnitPriceAverage in
            ' FillPurchase's mapping, chosen only when the list has that many entries.
            If CmbPrice.Items.Count > 2 Then CmbPrice.SelectedIndex = 2
            SetPrepDefaultAccount()
            Dim TxtNotHave As String = ""
            Dim strPriceAv As String = "(Select Round(UnitPriceAverage,4) from UnitsItems where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID and BranchID=" & BranchID & ")"
            Dim StrQtyQuantity As String = "isnull((Select Sum(QuantityAv) from Quantity where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and WarehouseID=ViewAllInvoice_InvoiceDetails.WarehouseID and BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & "),0)"
            ' Quantity already issued is the sum over other FrmValue 4, PayType 2 invoices that
            ' point to this order with the same item, unit, warehouse and batch. Nulls count as 0
            ' or ''. The current invoice is excluded so editing it does not count its own lines as
            ' issued.
            Dim strPrevTaken As String = "isnull((Select Sum(d.Quantity) from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=4 and h.PayType=2 and h.PreparationID=ViewAllInvoice_InvoiceDetails.InvoiceID and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.InvoiceCode<>@CurrentCode and d.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and d.UnitID=ViewAllInvoice_InvoiceDetails.UnitID and isnull(d.WarehouseID,0)=isnull(ViewAllInvoice_InvoiceDetails.WarehouseID,0) and isnull(d.BatchNo,'')=isnull(ViewAllInvoice_InvoiceDetails.BatchNo,'')),0)"
            Dim StrField As String = "ItemName"
            If currentLanguage = "en-Us" Then
                StrField = "ItemNameEng"
            End If
            ' Unlike FillPurchase, this loader replaces the grid contents instead of appending.
            If Tb IsNot Nothing Then Tb.Clear()
            Dim QtyQty As String = "0"
            Dim hasLines As Boolean = False
            ' allIssued starts true and turns false as soon as one line still has quantity left;
            ' hasLines tells an empty order from a fully issued one.
            Dim allIssued As Boolean = True
            Using sqlCon As New SqlConnection(SqlConstring)
                sqlCon.Open()
                ' Price and cost price both come from the average price subquery, so the loaded
                ' lines start with zero margin.
                Using sqlcmd As New SqlCommand("Select ID,InvoiceCode,ItemID,Case When BatchNo ='' then " & StrField & " else " & StrField & "+' # '+ BatchNo end as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity," & strPrevTaken & " as IssuedQty,QuantityFull,Round(" & strPriceAv & ",4) as Price,Round(" & strPriceAv & ",4) as CostPrice,0 as OfferItem,0 as ProductItem,SerialNo,NotesItem," & StrQtyQuantity & " As Qty,TypeItems from ViewAllInvoice_InvoiceDetails where InvoiceID=" & PrepID & " and FrmValue=38 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " Order By ID", sqlCon)
                    sqlcmd.Parameters.AddWithValue("@CurrentCode", TxtID.Text & "")
                    Using reader As SqlDataReader = sqlcmd.ExecuteReader
                        While reader.Read
                            hasLines = True
                            ' The remaining quantity is ordered minus issued, floored at 0, for
                            ' example 10 − 7 = 3. Over-issued lines never go negative.
                            QtyQty = Val(reader.Item("Quantity")) - Val(reader.Item("IssuedQty"))
                            If QtyQty < 0 Then QtyQty = 0
                            If Val(QtyQty) > 0 Then allIssued = False
                            ' Fully issued lines are skipped before the stock check, so they never
                            ' appear in the shortage message.
                            If Val(QtyQty) <= 0 Then Continue While
                            'Check Qty
                            If Not ClsPer.HasPermission(PermissionString, 283) Then
                                If Not reader!TypeItems.ToString = 1 And Not reader!TypeItems.ToString = 6 Then
                                    Dim SumQuantity As String = SumQty(reader!ItemID.ToString(), reader!WarehouseID.ToString(), reader!BatchNo.ToString())
                                    If (Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull) > 0 Then
                                        If (Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull) < Val(QtyQty) Then
                                            QtyQty = Floor((Val(reader!Qty) - Val(SumQuantity)) / Val(reader!QuantityFull))
                                            ' The shortfall is reported against the remaining
                                            ' quantity, not the full ordered one. For example, 10
                                            ' ordered, 7 issued and 2 in stock reports 1.
                                            TxtNotHave = TxtNotHave & vbCrLf & reader!ItemID & ":" & reader!CmbItemNameD & vbCrLf & GetMsg("ItemNotTransferdLoss") & "=" & Val(reader!Quantity) - Val(reader!IssuedQty) - Val(QtyQty)
                                        End If
                                    Else
                                        ' With no stock, the whole remaining quantity is reported
                                        ' and the line is dropped.
                                        QtyQty = 0
                                        TxtNotHave = TxtNotHave & vbCrLf & reader!ItemID & ":" & reader!CmbItemNameD & vbCrLf & GetMsg("ItemNotTransferZero") & "=" & Val(reader!Quantity) - Val(reader!IssuedQty)
                                    End If
                                End If
                            End If

                            ' A second check is needed because the stock test can lower the
                            ' quantity to zero after the first one passed.
                            If Val(QtyQty) <= 0 Then Continue While
                            Dim WrowItem As DataRow = Tb.NewRow
                            WrowItem("ItemID") = reader("ItemID")
                            WrowItem("CmbItemNameD") = reader("CmbItemNameD")
                            WrowItem("UnitID") = reader!UnitID
                            WrowItem("WarehouseID") = Val(reader!WarehouseID)
                            WrowItem("QuantityBouns") = 0
                            WrowItem("QuantityFull") = Val(reader!QuantityFull)
                            WrowItem("Quantity") = Round(Val(QtyQty), 4)
                            WrowItem("Price") = Round(Val(reader!Price), 4)
                            WrowItem("TotalDetails") = Round(Val(WrowItem("Quantity")) * Val(WrowItem("Price")), 4)
                            WrowItem("DiscountDetails") = 0
                            WrowItem("NetDetails") = Round(Val(WrowItem("TotalDetails")), 4)
                            WrowItem("CostPrice") = Round(Val(reader!CostPrice), 4)
                            WrowItem("OfferItem") = Val(reader!OfferItem)
                            WrowItem("ProductItem") = Val(reader!ProductItem)
                            WrowItem("SerialNo") = reader!SerialNo
                            WrowItem("NotesItem") = reader!NotesItem
                            WrowItem("BatchNo") = reader!BatchNo
                            Tb.Rows.Add(WrowItem)
                        End While
                    End Using
                End Using
            End Using
            DGVINVOICE.DataSource = Tb
            ' Set only after a load that did not throw, so after an error the next call retries
            ' the same order.
            LastLoadedPrepNo = PrepID.ToString
            ' Runs after Tb is filled and before totals, so the limits reflect the lines just
            ' loaded.
            RefreshPrepMaxQty()
            SUMTotal()
            FillData()
            ' An empty grid gets one message: "all issued" only when the order had lines and none
            ' had quantity left; otherwise the generic one, which also covers lines removed by the
            ' stock check.
            If Tb.Rows.Count = 0 Then
                If hasLines AndAlso allIssued Then
                    MessageBox.Show(GetMsg("AllItemsIssuedPreparationOrder"), GetMsg("HeaderRepN"))
                Else
                    MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
                End If
            End If
            If TxtNotHave <> "" Then
                MessageBox.Show(GetMsg("ItemNotTransferd") & vbCr & TxtNotHave, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            ' After a failure the totals are still recomputed from whatever rows reached Tb before
            ' the error.
            SUMTotal()
            FillData()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a grid line for each DB row with a positive NetQuantity by pushing the row through
    ''' the item entry controls and reading back their values.
    ''' </summary>
    Private Sub FillCollectingItems()
        Try
            ' The last two DB rows are never read, and with fewer than three rows the loop does
            ' not run.
            For n As Integer = 0 To DB.Rows.Count - 3
                If Val(DB.Rows(n).Item("NetQuantity").ToString) > 0 Then
                    ' The item and unit are set through the controls, and focus moves between
                    ' them. The name, batch, warehouse and fill values read below come from
                    ' whatever those controls hold afterwards, not from DB.
                    CmbItemNo.Text = DB.Rows(n).Item("ItemID").ToString
                    CmbItemNo.Focus()
                    CmbUnitName.Focus()
                    CmbUnitName.SelectedValue = DB.Rows(n).Item("UnitID").ToString
                    TxtQty.Text = Val(DB.Rows(n).Item("NetQuantity").ToString)
                    TxtPrice.Text = Val(DB.Rows(n).Item("NetTotal").ToString)
                    Dim WrowItem As DataRow = Tb.NewRow
                    WrowItem("ItemID") = CmbItemNo.Text
                    ' With no batch selected the name is used alone; otherwise " # " and the batch
                    ' are appended, the same format the SQL loaders build.
                    If CmbBatchNo.SelectedValue = "" Then
                        WrowItem("CmbItemNameD") = CmbItemName.Text
                    Else
                        WrowItem("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                    End If
                    WrowItem("UnitID") = CmbUnitName.SelectedValue
                    WrowItem("WarehouseID") = CmbWarehoseName.SelectedValue
                    WrowItem("QuantityBouns") = 0
                    WrowItem("Quantity") = Val(TxtQty.Text)
                    ' The DB NetTotal value is used as the unit price, and the total is that price
                    ' times the quantity.
                    WrowItem("Price") = Round(Val(TxtPrice.Text), 4)

                    WrowItem("TotalDetails") = Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                    WrowItem("DiscountDetails") = 0
                    WrowItem("NetDetails") = Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)

                    WrowItem("QuantityFull") = Val(TxtQtyFill.Text)
                    ' Cost price is set equal to the entry price, not rounded like Price.
                    WrowItem("CostPrice") = Val(TxtPrice.Text)
                    WrowItem("OfferItem") = 0
                    WrowItem("ProductItem") = 0
                    WrowItem("SerialNo") = ""
                    WrowItem("NotesItem") = ""
                    WrowItem("BatchNo") = CmbBatchNo.SelectedValue
                    Tb.Rows.Add(WrowItem)
                End If
            Next

            ' After all rows are added the entry controls are cleared and MoveRow and the totals
            ' run once, not once per row.
            DGVINVOICE.DataSource = Tb
            ClearText()
            CmbItemNo.Focus()
            MoveRow()
            SUMTotal()
            FillData()

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            SUMTotal()
            FillData()
        End Try
    End Sub

End Class
