' Handles adding quotation lines and their bundled components. The add button validates the item,
' can fill the quantity from a serial-number dialog, and then does one of three things: it appends
' a row to the detail table TbD, it asks before appending a repeat of a listed item, or it passes
' an existing row to EditInvoice. When the item has joined components, loadDispalyItemJoin reads
' them from View_ItemsJoin and either appends them or rescales their rows in the grid. The button
' reads form state such as DeleteROW, SerialNoR, NotesItemR and TaxPerOld, and it clears DeleteROW
' once it finishes. The remaining handlers renumber the S column, open the report form and print.
Imports System.Data.SqlClient

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        Dim JoinItem As String
        ' JoinItem is read before the empty-item check. A value above zero later offers to add the
        ' item's joined components under the new line.
        JoinItem = Clsmain.GetItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue)
        ' A blank item number only moves focus back to the item box and leaves every other field
        ' and the table untouched.
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try
            ShowAmountPercent(TxtDiscountItems.Text)

            ' When the item's StatusSerialNo column reads "True", the serial dialog supplies the
            ' quantity. The dialog's TotalQty is divided by TxtQtyFill when that is positive, so
            ' 12 with a fill of 6 gives 2; otherwise TotalQty is used as is. A TotalQty of zero
            ' keeps the typed quantity.
            If Clsmain.GetEnter4("Items", "StatusSerialNo", "ItemID", CmbItemNo.Text) = "True" Then
                Dim F As New FrmInvoiceSerialNo
                F.IID = CmbItemNo.Text
                F.ShowDialog()
                If Val(F.TotalQty) > 0 Then
                    If Val(TxtQtyFill.Text) > 0 Then
                        TxtQty.Text = Math.Round((Val(F.TotalQty) / Val(TxtQtyFill.Text)), 2)
                    Else
                        TxtQty.Text = Math.Round((Val(F.TotalQty)), 2)
                    End If

                End If

            End If
            ' When ValidationsData fails, nothing is added or edited and the controls keep their
            ' values.
            If ValidationsData() = True Then
                ' An empty DeleteROW means no grid row was picked for editing; a non-empty value
                ' sends the entry to the edit branch below.
                If DeleteROW = "" Then
                    ' IsValis returns "" when it finds no match for this item, unit, warehouse,
                    ' batch and price. Any other result is handed to EditInvoice as the row to
                    ' update.
                    If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)) = "" Then
                        Dim NewR As DataRow = TbD.NewRow
                        GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                        NewR("ItemID") = CmbItemNo.Text
                        ' A batch number is appended to the shown name, so item "Soap" with batch
                        ' "B12" displays as "Soap # B12".
                        If CmbBatchNo.SelectedValue = "" Then
                            NewR("CmbItemNameD") = CmbItemName.Text
                        Else
                            NewR("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If

                        NewR("UnitID") = CmbUnitName.SelectedValue
                        NewR("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                        NewR("QuantityBouns") = Val(TxtBounsQty.Text)
                        NewR("Quantity") = Val(TxtQty.Text)
                        NewR("Price") = Math.Round((Val(TxtPrice.Text)), 4)
                        ' TotalDetails is quantity times price before discount and tax, for
                        ' example 3 × 2.5 = 7.5. NetDetails is taken from TxtNetItems rather than
                        ' worked out here.
                        NewR("TotalDetails") = Math.Round((Val(TxtQty.Text) * Val(TxtPrice.Text)), 4)
                        NewR("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                        NewR("NetDetails") = Math.Round((Val(TxtNetItems.Text)), 4)
                        NewR("QuantityFull") = Val(TxtQtyFill.Text)
                        NewR("CostPrice") = Math.Round((Val(TxtCostPrice.Text)), 4)
                        ' Zeros in OtherPrice, OfferItem and ProductItem mark a line the user
                        ' typed. Component rows put their parent's item id in ProductItem, and
                        ' IsValisProPrint tests that column.
                        NewR("OtherPrice") = 0
                        NewR("OfferItem") = 0
                        NewR("ProductItem") = 0

                        NewR("SerialNo") = SerialNoR
                        NewR("NotesItem") = NotesItemR
                        NewR("TaxDetails") = Math.Round((Val(TxtTaxItem.Text)), 4)
                        NewR("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)
                        NewR("EmployeeID") = EmpID
                        NewR("BatchNo") = CmbBatchNo.SelectedValue
                        ' Typed lines leave the bundle link columns empty. Component rows fill
                        ' them with the parent's batch, unit and per-parent quantity.
                        NewR("ItemSpID") = ""
                        NewR("UnitSpID") = 0
                        NewR("SpeciaQty") = 0
                        NewR("TaxCode") = TxtTaxCode.Text
                        NewR("AmountVan") = Val(TaxPerOld)
                        NewR("ItemTaxCode") = TxtTaxCode.Text
                        TbD.Rows.Add(NewR)
                        ' The grid is rebound after each Add so it shows the new row before
                        ' FillData runs.
                        DGVINVOICE.DataSource = TbD
                        FillData()
                        If Val(JoinItem) > 0 Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' The "0" argument tells loadDispalyItemJoin to append component
                                ' rows scaled by the quantity just entered.
                                loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                            Else
                            End If
                        End If

                        ClearText()
                        MoveRow()


                    Else
                        ' When IsValisJoinItem is true, the user chooses between adding the repeat
                        ' as a separate line (Yes) and merging it into the matched row through
                        ' EditInvoice (No).
                        If IsValisJoinItem(CmbItemNo.Text, CmbUnitName.SelectedValue) = True Then
                            If MessageBox.Show(Clsmain.GetMsg("ItemRepetN") & vbNewLine & Clsmain.GetMsg("AddItemsN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                Dim NewR As DataRow = TbD.NewRow
                                GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                                NewR("ItemID") = CmbItemNo.Text
                                If CmbBatchNo.SelectedValue = "" Then
                                    NewR("CmbItemNameD") = CmbItemName.Text
                                Else
                                    NewR("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                                End If

                                NewR("UnitID") = CmbUnitName.SelectedValue
                                NewR("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                NewR("QuantityBouns") = Val(TxtBounsQty.Text)
                                NewR("Quantity") = Val(TxtQty.Text)
                                NewR("Price") = Math.Round((Val(TxtPrice.Text)), 4)
                                NewR("TotalDetails") = Math.Round((Val(TxtQty.Text) * Val(TxtPrice.Text)), 4)
                                NewR("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                                NewR("NetDetails") = Math.Round((Val(TxtNetItems.Text)), 4)
                                NewR("QuantityFull") = Val(TxtQtyFill.Text)
                                NewR("CostPrice") = Math.Round((Val(TxtCostPrice.Text)), 4)
                                NewR("OtherPrice") = 0
                                NewR("OfferItem") = 0
                                NewR("ProductItem") = 0

                                NewR("SerialNo") = SerialNoR
                                NewR("NotesItem") = NotesItemR
                                NewR("TaxDetails") = Math.Round((Val(TxtTaxItem.Text)), 4)
                                NewR("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 2)
                                NewR("EmployeeID") = EmpID
                                NewR("BatchNo") = CmbBatchNo.SelectedValue
                                NewR("ItemSpID") = ""
                                NewR("UnitSpID") = 0
                                NewR("SpeciaQty") = 0
                                NewR("TaxCode") = TxtTaxCode.Text
                                NewR("AmountVan") = Val(TaxPerOld)
                                NewR("ItemTaxCode") = TxtTaxCode.Text
                                TbD.Rows.Add(NewR)
                                DGVINVOICE.DataSource = TbD
                                FillData()
                                If Val(JoinItem) > 0 Then
                                    If MessageBox.Show(Clsmain.GetMsg("ItemJoinAdd"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(TxtQty.Text), CmbWarehoseName.SelectedValue, "0", CmbBatchNo.SelectedValue)
                                    Else
                                    End If
                                End If

                                ClearText()
                                MoveRow()
                            Else
                                GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                                EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))
                                ClearText()
                            End If
                        Else
                            ' Without the prompt, a repeated item is always merged into the row
                            ' that IsValis found.
                            GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                            EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue, Val(TxtPrice.Text)))
                            ClearText()
                        End If
                    End If
                Else
                    ' Edit mode replaces the row chosen earlier, whose key is held in DeleteROW,
                    ' with the current field values.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbBatchNo.SelectedValue)
                    EditInvoice(DeleteROW)
                    ClearText()

                End If
                ' Totals and unit sums are recomputed on every path. DeleteROW is then cleared so
                ' that the next click adds a line instead of editing.
                SUMTotal()
                FillData()
                SumUnitItems()
                DeleteROW = ""
                CmbItemNo.Focus()

                ' Optional controls such as per-item tax, bonus quantity and batch are hidden
                ' again after each entry.
                TxtTaxPerItem.Visible = False
                LblPerTax.Visible = False
                LblQtyBouns.Visible = False
                TxtBounsQty.Visible = False

                LblBatchNo.Visible = False
                CmbBatchNo.Visible = False
            End If
        Catch ex As Exception
            ' An error is reported in a message box, but any row added before the failure stays in
            ' TbD.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TxtBounsQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBounsQty.KeyUp
        ' Enter moves from the bonus quantity to the price field; any error in the handler is
        ' ignored.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPrice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Qty scales each component's per-parent quantity. NewR "0" appends component rows; any other
    ''' value overwrites the matching grid rows located by IsValisJoin.
    ''' </summary>
    Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, NewR As String, BatchNo As String)
        Try
            Dim ItemName As String = ""
            Dim Price As String
            ' Only ar-Sa and en-Us select a name column; the chosen column name is pasted into the
            ' query text.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
            End If

            ' The price column comes from the selected price list and, like the name column, is
            ' joined into the SQL. Values such as the warehouse and quantity go in as parameters.
            Price = Clsmain.GetPrice(CmbPrice.SelectedIndex)

            Using CON As New SqlClient.SqlConnection(SqlConstring)
                CON.Open()

                Dim CMD As New SqlCommand
                CMD.Connection = CON

                ' QuantityJ multiplies the component's quantity per parent by the parent quantity,
                ' so 2 per bundle × 3 bundles gives 6. Parents whose TypeItems is 5 return no
                ' rows.
                CMD.CommandText = "SELECT ItemID  As ItemIDJ," & ItemName & " as ItemName,UnitID as UnitIDJ,@WarID as WareHouseIDJ,(Quantity*@Qty) as QuantityJ,Quantity, Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID," & Price & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode  FROM View_ItemsJoin  where BranchID= @BranchID And JoinItem=@ItemID And JoinUnitID=@UnitID and JoinItem in (Select ItemID from items where TypeItems<>5) "
                CMD.Parameters.AddWithValue("@WarID", WarID)
                CMD.Parameters.AddWithValue("@Qty", Val(Qty))
                CMD.Parameters.AddWithValue("@BranchID", BranchID)
                CMD.Parameters.AddWithValue("@ItemID", ItemID)
                CMD.Parameters.AddWithValue("@UnitID", UnitID)
                Dim READER As SqlDataReader = CMD.ExecuteReader

                While READER.Read
                    If NewR = "0" Then
                        Dim NewROW As DataRow = TbD.NewRow
                        NewROW("ItemID") = READER("ItemIDJ").ToString
                        If READER("BatchNo").ToString = "" Then
                            NewROW("CmbItemNameD") = READER("ItemName").ToString
                        Else
                            NewROW("CmbItemNameD") = READER("ItemName").ToString & " # " & READER("BatchNo").ToString
                        End If
                        NewROW("UnitID") = READER("UnitIDJ").ToString
                        NewROW("WarehouseID") = READER("WareHouseIDJ").ToString
                        NewROW("Quantity") = READER("QuantityJ").ToString
                        NewROW("QuantityBouns") = 0
                        ' Components flagged HidePriceJoin get a price of zero, and their total
                        ' and tax come out as zero too.
                        If READER("HidePriceJoin").ToString = False Then
                            NewROW("Price") = Math.Round(Val(READER("PriceJ").ToString), 4)
                        Else
                            NewROW("Price") = 0
                        End If

                        NewROW("TotalDetails") = Math.Round(Val(NewROW("Quantity")) * Val(NewROW("Price")), 4)
                        NewROW("DiscountDetails") = 0
                        ' Tax is the total times AmountVan percent, rounded, then multiplied by
                        ' ProTax and BranchProTax, so either flag at zero removes the tax. With a
                        ' total of 100, an AmountVan of 15 and both flags at 1, the tax is 15.
                        NewROW("TaxDetails") = Math.Round(Val(NewROW("TotalDetails") * Val(READER("AmountVan").ToString) * 0.01), 4) * Val(ProTax) * Val(BranchProTax)
                        NewROW("TaxPerItem") = Math.Round((Val(READER("AmountVan").ToString)), 2) * Val(ProTax) * Val(BranchProTax)
                        ' Component rows carry no discount, so net is total plus tax.
                        NewROW("NetDetails") = Math.Round(Val(NewROW("TotalDetails")) + Val(NewROW("TaxDetails")), 4)

                        NewROW("QuantityFull") = Val(READER("QuantityFullJ").ToString)
                        NewROW("CostPrice") = Math.Round(Val(READER("CostPriceJ").ToString), 4)
                        NewROW("OtherPrice") = 0
                        NewROW("OfferItem") = 0
                        NewROW("ProductItem") = READER("JoinItemID").ToString
                        NewROW("SerialNo") = ""
                        NewROW("NotesItem") = ""

                        NewROW("EmployeeID") = EmpID
                        NewROW("BatchNo") = READER("BatchNo").ToString
                        ' ItemSpID stores the parent's batch, UnitSpID the parent unit and
                        ' SpeciaQty the per-parent quantity. IsValisJoin uses the parent keys to
                        ' find these rows again.
                        NewROW("ItemSpID") = BatchNo
                        NewROW("UnitSpID") = READER("JoinUnitID").ToString
                        NewROW("SpeciaQty") = Val(READER("Quantity").ToString)
                        ' With tax switched off at either level the line is coded "Z", while
                        ' ItemTaxCode still keeps the item's own tax code.
                        If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                            NewROW("TaxCode") = "Z"
                        Else
                            NewROW("TaxCode") = READER("TaxCode").ToString
                        End If

                        NewROW("AmountVan") = Math.Round(Val(READER("AmountVan").ToString), 2)
                        NewROW("ItemTaxCode") = READER("TaxCode").ToString
                        TbD.Rows.Add(NewROW)
                        DGVINVOICE.DataSource = TbD

                    Else
                        ' On the update path the component's quantity is replaced, not added to.
                        ' Total, tax and net are then recomputed. Here the tax base subtracts the
                        ' row's discount, whereas the append path has no discount.
                        Dim RowIndx As Integer = IsValisJoin(READER("ItemIDJ").ToString, READER("UnitIDJ").ToString, READER("WareHouseIDJ").ToString, READER("BatchNo").ToString, BatchNo, ItemID, UnitID)
                        DGVINVOICE.Rows(RowIndx).Cells("Quantity").Value = Val(READER("QuantityJ").ToString)
                        DGVINVOICE.Rows(RowIndx).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(RowIndx).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(RowIndx).Cells("Price").Value), 4)
                        DGVINVOICE.Rows(RowIndx).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(RowIndx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(RowIndx).Cells("DiscountDetails").Value)) * Val(READER("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                        DGVINVOICE.Rows(RowIndx).Cells("NetDetails").Value = Math.Round((Val(DGVINVOICE.Rows(RowIndx).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(RowIndx).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(RowIndx).Cells("TaxDetails").Value)), 4)
                    End If
                End While
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    ''' <summary>
    ''' Returns "1" as soon as any grid row has a ProductItem other than "0", meaning it holds a
    ''' bundle component. Otherwise it returns "". Errors are swallowed.
    ''' </summary>
    Function IsValisProPrint() As String
        Try
            IsValisProPrint = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ProductItem").Value <> "0" Then
                    IsValisProPrint = "1"
                    Exit For
                End If
            Next row
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Every time rows are added, all real rows are renumbered from 1. A zero TaxPerItem gets a "!"
    ''' prefix and any other value a "/" prefix, so a taxed third row reads "/3"; the blank new-row
    ''' placeholder is skipped.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Ser As Integer = 1

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow = False Then
                    If Val(row.Cells("TaxPerItem").Value) = 0 Then
                        row.Cells("S").Value = "!" & Ser
                    Else
                        row.Cells("S").Value = "/" & Ser
                    End If
                    Ser += 1
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The report form takes this form's MDI parent before this form closes, so it opens inside the
    ''' same container.
    ''' </summary>
    Sub BTNFINDRECORD()
        Dim F As New FrmReportOfQuotation
        F.MdiParent = MdiParent
        Me.Close()
        F.Show()

    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()

    End Sub

    ''' <summary>
    ''' Printing is delegated entirely to BTNPRINTED.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub


End Class
