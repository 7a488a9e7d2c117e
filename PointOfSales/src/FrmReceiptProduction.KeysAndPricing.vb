' Drives a form that records received production against an earlier invoice, and updates item
' prices from that receipt. The invoice number the user types is looked up, and its detail lines
' are loaded into the shared table TbD with only the quantity not yet taken by other receipts, so
' DGVINVOICE shows what is left. KeyUp handlers move focus through the entry fields on Enter, and
' Ctrl opens the item search or shows the batch list. On request, UpdatePriceItems reprices every
' unit of every grid item from the grid's net amounts, then marks the receipt as priced and logs
' each item; the steps share PriceUpdateFailed, the unit table TbU and the grid rows.
Imports System.Data.SqlClient
Imports BasicData
Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cleared by UpdatePriceItems before the three price updates and set by any of them that
    ''' throws. All three still run, but a set flag stops the invoice being marked and the items
    ''' being logged.
    ''' </summary>
    Private PriceUpdateFailed As Boolean
    ''' <summary>
    ''' Loads the header of the invoice with FrmValue 23 whose number is in TxtInvoiceSalesNo,
    ''' within the current financial and branch IDs, then loads its remaining lines. If nothing
    ''' matches, the grid and the number box are cleared. SUMTotal and FillData run in both cases so
    ''' the totals match the grid.
    ''' </summary>
    Private Sub LoadDispayInvoicesReturn()
        Dim ConSales As New SqlConnection
        Try
            ConSales.ConnectionString = SqlConstring
            Dim Com As New SqlCommand
            Com.Connection = ConSales
            ConSales.Open()
            Com.CommandText = "Select * from ViewAllInvoice where InvoiceID=@InvoiceID And FinancialID=" & FinancialID & " And BranchID=" & BranchID & " and FrmValue=23"
            Com.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
            Dim Reader As SqlDataReader = Com.ExecuteReader
            If Reader.Read Then
                ' A nonzero PrCuID links to a saved customer, whose name is read from the column
                ' for the current language. Otherwise the selection is cleared and the free-text
                ' CustomerName is shown.
                If Reader("PrCuID").ToString <> 0 Then
                    If currentLanguage = "ar-Sa" Then
                        CmbNameCustomers.Text = GetEnter4("ProviderCustomers", "PCName", "ProviderCustomerID", Reader("PrCuID").ToString)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbNameCustomers.Text = GetEnter4("ProviderCustomers", "PCNameEng", "ProviderCustomerID", Reader("PrCuID").ToString)
                    End If
                Else
                    CmbNameCustomers.SelectedValue = 0
                    CmbNameCustomers.Text = Reader("CustomerName").ToString
                End If
                CmbTypeInvoice.SelectedIndex = Reader("PayType").ToString
                ' The source invoice's UpdatePrice value picks the status entry, which also sets
                ' the colour of LblCo through CmbStats_SelectedIndexChanged.
                CmbStats.SelectedValue = Reader("UpdatePrice").ToString
                CmbCostCenter.SelectedValue = Reader("CostCenterID").ToString
                TxtPatch.Text = Reader("ProvInvNo").ToString
                TxtTimeProd.Text = Val(Reader("BonusPercent").ToString)
                ' The lines are found by InvoiceCode, the internal key read from this row, not by
                ' the number the user typed.
                FillGridAdjuReturn(Reader("InvoiceCode").ToString)
            Else
                MessageBox.Show(GetMsg("ReturnInveNotFN") & TxtInvoiceSalesNo.Text, GetMsg("HeaderRepN"))
                TbD.Clear()
                TxtInvoiceSalesNo.Text = ""
                TxtInvoiceSalesNo.Focus()
            End If
            SUMTotal()
            FillData()
            Reader.Close()
            ConSales.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            ConSales.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills TbD with the lines of invoice ID that have ProductItem '0', each reduced to the
    ''' quantity not yet taken by other receipts. The price and totals are rebuilt for that
    ''' quantity, and any line with nothing left is dropped.
    ''' </summary>
    Private Sub FillGridAdjuReturn(ByVal ID As String)
        Dim CnV As String = ""
        If currentLanguage = "ar-Sa" Then
            CnV = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            CnV = "ItemNameEng"
        End If
        ' Subquery that adds up Quantity+OtherPrice over FrmValue 24 rows pointing back to this
        ' invoice through ReturnInvoiceID, with the same item, unit, warehouse, batch, financial
        ' and branch. Rows of the receipt in TxtID (@ProdID) are left out, so reopening a saved
        ' receipt does not count its own lines against itself.
        Dim ReQuantity As String = "isnull((select sum(Quantity+OtherPrice) from  ViewAllInvoice_InvoiceDetails as ViewAllInvoice_InvoiceDetails1 " & _
            "where ViewAllInvoice_InvoiceDetails.ItemID=ViewAllInvoice_InvoiceDetails1.ItemID and ViewAllInvoice_InvoiceDetails.UnitID=ViewAllInvoice_InvoiceDetails1.UnitID and " & _
            "ViewAllInvoice_InvoiceDetails.WarehouseID=ViewAllInvoice_InvoiceDetails1.WarehouseID and ViewAllInvoice_InvoiceDetails.BatchNo=ViewAllInvoice_InvoiceDetails1.BatchNo and " & _
            "ViewAllInvoice_InvoiceDetails.FinancialID=ViewAllInvoice_InvoiceDetails1.FinancialID and ViewAllInvoice_InvoiceDetails.BranchID=ViewAllInvoice_InvoiceDetails1.BranchID and " & _
            "ViewAllInvoice_InvoiceDetails.InvoiceID=ViewAllInvoice_InvoiceDetails1.ReturnInvoiceID and ViewAllInvoice_InvoiceDetails1.FrmValue=24  and ViewAllInvoice_InvoiceDetails1.InvoiceCode<>@ProdID),0)"
        ' Example: an original line of 10 units with NetDetails 120 gives Price 12. If earlier
        ' receipts took 4, Quantity becomes 6 and TotalDetails and NetDetails both become 72, with
        ' the discount reset to 0. The batch number is added to the item name when it is not
        ' empty.
        Ad = New SqlDataAdapter("Select ID, InvoiceCode, ItemID,Case When  BatchNo ='' then " & CnV & " else " & CnV & " +' # '+ BatchNo end as CmbItemNameD, UnitID, WarehouseID,BatchNo, (Quantity-" & ReQuantity & ")" & _
                                " as Quantity, QuantityBouns, QuantityFull, Round((NetDetails/Quantity),4) as Price, " & _
                                " Round((Quantity-" & ReQuantity & ")*(NetDetails/Quantity),4) as TotalDetails, 0 as DiscountDetails, Round((Quantity-" & ReQuantity & ")*(NetDetails/Quantity),4)" & _
                                " as NetDetails, " & _
                                " CostPrice, 0.00 as OtherPrice,SerialNo,ProductItem from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@ProdID", TxtID.Text)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", ID)
        ' Ad and cmd stay on the form, so later Update calls on Ad can have their commands built
        ' from this select.
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        ' Delete on a freshly filled, unchanged row only marks it Deleted, so indexes stay valid
        ' inside the loop. AcceptChanges then takes the marked rows out of the table.
        For D = 0 To TbD.Rows.Count - 1
            If Not TbD.Rows(D)("Quantity") > 0 Then
                TbD.Rows(D).BeginEdit()
                TbD.Rows(D).Delete()
            End If
        Next
        TbD.AcceptChanges()
        DGVINVOICE.DataSource = TbD
        ' An empty table means every line has already been fully received, so the invoice number
        ' is cleared for a new entry.
        If TbD.Rows.Count = 0 Then
            MessageBox.Show(GetMsg("ReturnAllItemsProdaction"), GetMsg("HeaderRepN"))
            TxtInvoiceSalesNo.Text = ""
            TxtInvoiceSalesNo.Focus()
        End If
        FillData()
    End Sub
    ''' <summary>
    ''' When the date picker is disabled, Enter skips it and moves to the source invoice number.
    ''' Errors while moving focus are ignored.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    TxtInvoiceSalesNo.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select
        End If
    End Sub
    Private Sub CmbBatchNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' With a single batch entry there is nothing to choose, so the batch controls are hidden and
    ''' focus goes to quantity. Ctrl shows or hides the batch controls by hand.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub
    Private Sub BtnNew_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves on only when an item name is typed. Ctrl opens the item search, filtered by that
    ''' name, as a dialog. A blank ItemSearchNo means nothing was chosen. Otherwise the item number,
    ''' name, warehouse (WareID) and batch are copied back.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim frm As New FrmSearchItemsAll
                    frm.GETITEMSNO(CmbItemName.Text, "")
                    frm.ShowDialog()
                    If frm.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else
                        CmbItemNo.Text = frm.ItemSearchNo
                        CmbItemName.Text = frm.ItemSearchName
                        WareID = frm.WareSearchNo
                        CmbUnitName.Focus()
                        ' The batch is set after focus has moved to the unit box, using the batch
                        ' returned by the search.
                        CmbBatchNo.SelectedValue = frm.BacthSearchNo
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' A quantity of zero or less, or text that is not a number, keeps focus on the quantity box.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtQtyLoss.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Whatever GetUnitBarcode returns, a non-empty item number moves focus to the unit box. Only
    ''' an empty number with a result other than 1 keeps focus here. Ctrl runs the same search as
    ''' the name box, but filtered by number.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim frm As New FrmSearchItemsAll
                    frm.GETITEMSNO("", CmbItemNo.Text)
                    frm.ShowDialog()
                    If frm.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = frm.ItemSearchNo
                        CmbItemName.Text = frm.ItemSearchName
                        WareID = frm.WareSearchNo
                        CmbUnitName.Focus()
                        CmbBatchNo.SelectedValue = frm.BacthSearchNo
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The warehouse box is skipped when it is disabled.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseName.Enabled = True Then
                    CmbWarehoseName.Focus()
                Else
                    TxtQty.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Suppressing the Enter key press stops the text box from handling it, while KeyUp still fires
    ''' and moves the focus.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub
    Private Sub BtnRepetInvoice_Click(sender As System.Object, e As System.EventArgs) Handles SalesInvoice.Click
        TrasferToInvoice()
    End Sub
    ''' <summary>
    ''' Copies the current receipt code into ProdNo, then opens the sales invoice form as a child of
    ''' the same MDI parent. It does nothing while TxtID is empty. A width saved under "Sales" is
    ''' applied unless it is "0". Any error is ignored without a message.
    ''' </summary>
    Public Function TrasferToInvoice()
        Try
            If TxtID.Text <> "" Then
                ProdNo = TxtID.Text
                Dim frm As New FrmSalesInvoices
                If GetSizeWForm("Sales") <> "0" Then frm.Width = GetSizeWForm("Sales")
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Function
    Private Sub TSEditItems_Click(sender As System.Object, e As System.EventArgs) Handles TSEditItems.Click
        UpdatePriceItems()
    End Sub
    ''' <summary>
    ''' Runs only while CmbUpdatePrice is at index 0 and the user confirms. AmPrice stays 0 here, so
    ''' the PriceOneNew*AmPrice term in each update adds nothing.
    ''' </summary>
    Public Sub UpdatePriceItems()
        If CmbUpdatePrice.SelectedIndex = 0 Then
            Dim triOk As String = MessageBox.Show(GetMsg("UpdatePriceItems"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, MessageBoxOptions.RightAlign)
            If triOk = vbYes Then
                Dim AmPrice As Double = 0
                PriceUpdateFailed = False
                UpdateAllPrice(AmPrice)
                ' The order matters: UpdatePriceAverAge reads the stored unit cost before
                ' UpdatePriceCostOnly overwrites it with the new cost.
                UpdatePriceAverAge(AmPrice)
                UpdatePriceCostOnly(AmPrice)
                If PriceUpdateFailed Then Exit Sub
                UpdatePriceInvoice()
                ' After success the button is disabled and the combo is moved to index 1, so the
                ' same receipt cannot be repriced twice from this form.
                TSEditItems.Enabled = False
                CmbUpdatePrice.SelectedIndex = 1
                ' One log entry is written for each grid row, passing the row's item and the
                ' current branch.
                For Each rowView As DataGridViewRow In DGVINVOICE.Rows
                    If Not rowView.IsNewRow Then
                        SaveAllTransfer("تحديث أسعار المنتجات / إستلام إنتاج", 64, 1, rowView.Cells("ItemID").Value.ToString, BranchID)
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets a new weighted average cost for each unit of each grid item. The new stock is valued at
    ''' the receipt price. Any extra stock on hand is valued at the unit's current stored cost
    ''' (PricsItems code 2).
    ''' </summary>
    Public Sub UpdatePriceAverAge(ByVal AmPrice As Double)
        Dim Com As New SqlConnection
        Com.ConnectionString = SqlConstring
        If Com.State = ConnectionState.Closed Then Com.Open()
        Dim Cmd As New SqlCommand
        Cmd.Connection = Com
        Cmd.CommandType = CommandType.Text
        Try
            Dim s As Integer
            Cmd.Parameters.Clear()

            Dim UnitPriceCost As Double = 0
            Dim UnitPriceAverage As Double = 0
            Dim UnitPriceStores As Double = 0
            Dim QuantityStore As Double = 0
            Dim PriceTrans As Double = 0
            Dim PriceOneNew As Double = 0
            For Each rowView As DataGridViewRow In DGVINVOICE.Rows
                If Not rowView.IsNewRow Then
                    FillGridUnit(rowView.Cells("ItemID").Value.ToString)
                    For Un = 0 To TbU.Rows.Count - 1
                        PriceOneNew = Val(rowView.Cells("NetDetails").Value.ToString) / Val(rowView.Cells("Quantity").Value)

                        ' Prices and quantities are scaled from the receipt's unit to each stored
                        ' unit through QuantityFull and the unit's Qty. Example: price 12,
                        ' QuantityFull 12: a unit with Qty 1 gets 1 and a unit with Qty 12 gets
                        ' 12.
                        UnitPriceStores = (PriceOneNew + (PriceOneNew * AmPrice)) / Val(rowView.Cells("QuantityFull").Value) * Val(TbU.Rows(Un).Item("Qty"))
                        QuantityStore = (Val(rowView.Cells("Quantity").Value.ToString) * Val(rowView.Cells("QuantityFull").Value)) / Val(TbU.Rows(Un).Item("Qty"))
                        UnitPriceCost = Val(PricsItems(rowView.Cells("ItemID").Value.ToString, TbU.Rows(Un).Item("UnitID"), BranchID, 2))
                        ' PriceTrans holds a quantity, not a price: total stock from GetQuantity
                        ' expressed in this unit.
                        PriceTrans = Val(GetQuantity(rowView.Cells("ItemID").Value.ToString)) / Val(TbU.Rows(Un).Item("Qty"))
                        ' When stock does not exceed the received quantity, the expression reduces
                        ' to UnitPriceStores. Example: received 10 at 12, stock 30, old cost 9
                        ' gives (10*12 + 20*9) / 30 = 10.
                        If (PriceTrans - QuantityStore) <= 0 Then
                            UnitPriceAverage = (Val(UnitPriceStores) * Val(QuantityStore)) / Val(QuantityStore)
                        Else
                            UnitPriceAverage = ((Val(UnitPriceStores) * Val(QuantityStore)) + (Val(UnitPriceCost) * Val(PriceTrans - QuantityStore))) / Val(PriceTrans)
                        End If
                        Cmd.CommandText = "Update UnitsItems Set UnitPriceAverage=" & Math.Round(Val(UnitPriceAverage), 4) & " where ItemID=@ItemID and UnitID=" & TbU.Rows(Un).Item("UnitID") & " and BranchID=" & BranchID & ""
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddWithValue("@ItemID", rowView.Cells("ItemID").Value.ToString)
                        s = Cmd.ExecuteNonQuery
                    Next
                End If
            Next
            If s > 0 Then
            End If
        Catch ex As Exception
            PriceUpdateFailed = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            Com.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the sales price of each unit of each grid item to the new cost plus a markup. The
    ''' markup is the value PricsItems returns with code 5, read as a percent through the 0.01
    ''' factor. Items where that value is 0 are skipped.
    ''' </summary>
    Public Sub UpdateAllPrice(ByVal AmPrice As Double)
        Dim Com As New SqlConnection
        Com.ConnectionString = SqlConstring
        If Com.State = ConnectionState.Closed Then Com.Open()
        Dim Cmd As New SqlCommand
        Cmd.Connection = Com
        Cmd.CommandType = CommandType.Text
        Try
            Dim s As Integer
            Cmd.Parameters.Clear()
            Dim OLDPrice As Double = 0
            Dim UnitPriceCost As Double = 0
            Dim PriceOneNew As Double = 0
            For Each rowView As DataGridViewRow In DGVINVOICE.Rows
                If Not rowView.IsNewRow Then
                    OLDPrice = Val(PricsItems(rowView.Cells("ItemID").Value.ToString, rowView.Cells("UnitID").Value.ToString, BranchID, 5))
                    PriceOneNew = Val(rowView.Cells("NetDetails").Value.ToString) / Val(rowView.Cells("Quantity").Value)
                    UnitPriceCost = Val(PriceOneNew + (PriceOneNew * AmPrice))
                    If OLDPrice <> 0 Then
                        FillGridUnit(rowView.Cells("ItemID").Value.ToString)
                        For Un = 0 To TbU.Rows.Count - 1
                            ' Example: cost 12 and a markup of 25 give 15 for the receipt's unit.
                            ' It is then divided by QuantityFull and multiplied by the unit's Qty,
                            ' as in the other updates.
                            Cmd.CommandText = "Update UnitsItems Set UnitSalesPrice=" & Math.Round(Val(UnitPriceCost + (UnitPriceCost * OLDPrice * 0.01)) / Val(rowView.Cells("QuantityFull").Value) * Val(TbU.Rows(Un).Item("Qty")), 4) & " where ItemID=@ItemID and UnitID=" & TbU.Rows(Un).Item("UnitID") & " and BranchID=" & BranchID & ""
                            Cmd.Parameters.Clear()
                            Cmd.Parameters.AddWithValue("@ItemID", rowView.Cells("ItemID").Value.ToString)
                            s = Cmd.ExecuteNonQuery
                        Next
                    End If
                End If
            Next
            If s > 0 Then
            End If
        Catch ex As Exception
            PriceUpdateFailed = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            Com.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the new cost, the line's net amount divided by its quantity, into UnitPriceCost for
    ''' each unit of each grid item, scaled by QuantityFull and the unit's Qty.
    ''' </summary>
    Public Sub UpdatePriceCostOnly(ByVal AmPrice As Double)
        Dim Com As New SqlConnection
        Com.ConnectionString = SqlConstring
        If Com.State = ConnectionState.Closed Then Com.Open()
        Dim Cmd As New SqlCommand
        Cmd.Connection = Com
        Cmd.CommandType = CommandType.Text
        Try
            Dim s As Integer
            Cmd.Parameters.Clear()
            Dim PriceOneNew As Double = 0
            For Each rowView As DataGridViewRow In DGVINVOICE.Rows
                If Not rowView.IsNewRow Then
                    PriceOneNew = Val(rowView.Cells("NetDetails").Value.ToString) / Val(rowView.Cells("Quantity").Value)
                    FillGridUnit(rowView.Cells("ItemID").Value.ToString)
                    For Un = 0 To TbU.Rows.Count - 1
                        Cmd.CommandText = "Update UnitsItems Set UnitPriceCost=" & Math.Round(Val(PriceOneNew + (PriceOneNew * AmPrice)) / Val(rowView.Cells("QuantityFull").Value) * Val(TbU.Rows(Un).Item("Qty")), 4) & " where ItemID=@ItemID and UnitID=" & TbU.Rows(Un).Item("UnitID") & " and BranchID=" & BranchID & ""
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddWithValue("@ItemID", rowView.Cells("ItemID").Value.ToString)
                        s = Cmd.ExecuteNonQuery
                    Next
                End If
            Next
            If s > 0 Then
            End If
        Catch ex As Exception
            PriceUpdateFailed = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            Com.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the shared table TbU with the units of one item in the current branch. Callers loop
    ''' over TbU right away, because the next call for another item overwrites it.
    ''' </summary>
    Public Function FillGridUnit(ByVal ItemID As String)
        AdU = New SqlDataAdapter("Select * from UnitsItems where ItemID =@ItemID and BranchID=" & BranchID & "", SqlConstring)
        AdU.SelectCommand.Parameters.AddWithValue("@ItemID", ItemID)
        cmdU = New SqlCommandBuilder(AdU)
        TbU.Clear()
        AdU.Fill(TbU)
    End Function
    ''' <summary>
    ''' Marks the current receipt's row in AllInvoices (FrmValue 24) with UpdatePrice=1. Errors are
    ''' ignored, so a failed mark is not reported.
    ''' </summary>
    Public Sub UpdatePriceInvoice()
        Dim Com As New SqlConnection
        Try
            Com.ConnectionString = SqlConstring
            If Com.State = ConnectionState.Closed Then Com.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Com
            Cmd.CommandType = CommandType.Text
            Cmd.Parameters.Clear()
            Cmd.CommandText = "Update AllInvoices set UpdatePrice=1 where InvoiceCode=@InvoiceCode and FrmValue=24"
            Cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim s As Integer = Cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            Com.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns total available stock (the sum of QuantityAv) for the item in the current branch, as
    ''' a string. No rows, a null sum or any error leaves the result at "0".
    ''' </summary>
    Public Function GetQuantity(ByVal ItemR As String) As String
        Try
            GetQuantity = "0"
            Dim ConStock As New SqlConnection
            ConStock.ConnectionString = SqlConstring
            Dim ComStock As New SqlCommand
            ComStock.Connection = ConStock
            ConStock.Open()
            ComStock.CommandText = "SELECT sum(QuantityAv) As Quantity  FROM Quantity Where " & _
                " ItemID=@ItemID and BranchID=" & BranchID & " "
            ComStock.Parameters.AddWithValue("@ItemID", ItemR)
            Dim Reader As SqlDataReader = ComStock.ExecuteReader
            If Reader.Read Then
                GetQuantity = Val(Reader("Quantity").ToString)
            End If
            Reader.Close()
            ConStock.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' The selected status code is looked up in MainData, and its MNotes text is used as a colour
    ''' name for LblCo. An empty value or one that cannot be converted falls back to white.
    ''' </summary>
    Private Sub CmbStats_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbStats.SelectedIndexChanged
        Try
            Dim converter As New ColorConverter
            Dim ConterColor As String = GetEnter4("MainData", "MNotes", "MDCode", CmbStats.SelectedValue)
            If ConterColor <> "" Then
                LblCo.BackColor = converter.ConvertFromString(ConterColor)
            Else
                LblCo.BackColor = Color.White
            End If
        Catch ex As Exception
            LblCo.BackColor = Color.White
        End Try
    End Sub
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
    End Sub
    Private Sub TxtInvoiceNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtInvoiceNo.TextChanged
    End Sub
End Class
