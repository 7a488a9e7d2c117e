' Handles the provider, item-entry and grid events of the production sort form, and recalculates
' stored unit prices from the sorted output rows. The price update starts in UpdatePriceItems. It
' runs UpdateAllPrice, UpdatePriceAverAge and UpdatePriceCostOnly in that order, then flags the
' invoice and logs each item. Each of the three updaters walks the DGVINVOICEC rows and calls
' FillGridUnit to load that item's units into the shared TbU table. It then writes one UnitsItems
' row per unit, scaling a per-piece price by each unit's Qty. BranchID and SqlConstring scope
' every query to the current branch and database.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes

Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On leaving the provider box, validation runs only when something was typed.
    ''' </summary>
    Private Sub CmbNameProvider_Leave(sender As Object, e As EventArgs) Handles CmbNameProvider.Leave
        If Me.CmbNameProvider.Text.Trim <> "" Then
            ' Typed text that matches no list entry leaves SelectedValue empty, so the balance
            ' shows 0.
            If CmbNameProvider.SelectedValue Is Nothing Then
                Me.LblProviderBalance.Text = 0
            Else
                ' The status is read from ClsCust, which the selection-change handler loads
                ' through GetAccountsTree. An inactive provider shows a message and keeps focus in
                ' the box.
                If ClsCust.CustomerStats = False Then
                    MessageBox.Show(Clsmain.GetMsg("ProviderNotActive"), Clsmain.GetMsg("HeaderRepN"))
                    CmbNameProvider.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub CmbNameProvider_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameProvider.SelectedIndexChanged
        ' Any error in the lookup is swallowed, so the balance label keeps whatever it showed
        ' before.
        Try
            If Me.CmbNameProvider.SelectedValue Is Nothing Then
                Me.LblProviderBalance.Text = 0
            Else
                ClsCust.GetAccountsTree(Me.CmbNameProvider.SelectedValue, "1", BranchID)
                Me.LblProviderBalance.Text = Val(ClsCust.CustomerBal)
                ' GetBalanceAcc decides the balance colour, white when it returns True and navy
                ' otherwise.
                If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) Then
                    LblProviderBalance.ForeColor = Color.White
                Else
                    LblProviderBalance.ForeColor = Color.Navy
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub TxtBounQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBounQty.KeyUp
        ' Errors are ignored here, so a failed focus change does nothing. Enter moves from the
        ' bonus quantity to the price.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TxtPrice.Focus()
        End Select
    End Sub
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' When the price box is masked with "*", the Price and NetDetails columns are masked
            ' too. Only the displayed text changes, not the cell value.
            If (TxtPrice.PasswordChar = "*") Then
                If (DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("Price") _
                Or DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("NetDetails")) Then
                    If Not e.Value Is Nothing Then
                        ' The mask has the same length as the value, so 125.5 shows as five
                        ' asterisks.
                        e.Value = New String("*", e.Value.ToString().Length)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Opening the item card is allowed only while saving is disabled and permission 22 is
        ' held. The card opens as a child of the same MDI parent, positioned on the current row's
        ' ItemID.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) Then
                Dim FrmItems As New BasicData.FrmItems()
                FrmItems.MdiParent = Me.MdiParent
                FrmItems.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                FrmItems.Show()
            End If
        End If
    End Sub
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Committing a warehouse reloads the batch list for the current item, branch and warehouse
        ' into CmbBatchNo.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' With exactly one batch entry there is nothing to choose, so the batch controls
                ' are hidden and entry jumps to quantity. Otherwise the batch list is shown and
                ' focused.
                If CmbBatchNo.Items.Count = 1 Then
                    Me.LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    Me.TxtQty.Focus()
                Else
                    Me.LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            ' Ctrl toggles the batch label and list. Focus goes to the list only when it becomes
            ' visible.
            Case Keys.ControlKey
                If Me.LblBatchNo.Visible = True Then
                    Me.LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    Me.LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.TxtQty.Focus()
        End Select
    End Sub
    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        ' Clicking the button does the same as clicking the journal number label.
        Me.LblGaidNo_Click(sender, e)
    End Sub
    Private Sub BtnEditPrice_Click(sender As Object, e As EventArgs) Handles BtnEditPrice.Click
        UpdatePriceItems()
    End Sub
    ''' <summary>
    ''' Runs only while CmbUpdatePrice is at index 0 and the user answers Yes. On success it
    ''' disables the button and moves the combo to index 1, so the update cannot be started again
    ''' from this screen without resetting both.
    ''' </summary>
    Sub UpdatePriceItems()
        Dim res As String
        Dim AmPrice As Double
        If CmbUpdatePrice.SelectedIndex = 0 Then
            res = MessageBox.Show(Clsmain.GetMsg("UpdatePriceItems"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                                 MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, MessageBoxOptions.RightAlign)
            If res = vbYes Then
                ' With AmPrice at 0, each "price + price * AmPrice" term in the updaters reduces
                ' to the base price. For example, 25 stays 25.
                AmPrice = 0
                Try
                    UpdateAllPrice(AmPrice)
                    UpdatePriceAverAge(AmPrice)
                    UpdatePriceCostOnly(AmPrice)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End Try
                ' The invoice is flagged only after the three price updates finish; an error in
                ' any of them is shown and stops the run before the flag is set.
                UpdatePriceInvoice()
                BtnEditPrice.Enabled = False
                CmbUpdatePrice.SelectedIndex = 1
                ' One transfer log entry is saved per item line of DGVINVOICE, skipping the empty
                ' new-row placeholder. These are the invoice rows, not the DGVINVOICEC rows the
                ' updaters used.
                For Each myrow As DataGridViewRow In DGVINVOICE.Rows
                    If Not myrow.IsNewRow Then
                        Clsmain.SaveAllTransfer("تحديث أسعار المنتجات المفروزه", 64, 1, myrow.Cells("ItemID").Value.ToString, BranchID)
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes a weighted average price per unit, blending the new production with existing stock.
    ''' Example: NetDetailsC 100 and QuantityC 4 give PriceOne 25. QuantityFullC 10 and unit Qty 5
    ''' give PriceOneUnit 25/10*5 = 12.5, and AmUnit = 4*10/5 = 8. Stock 60 gives Quntit 60/5 = 12.
    ''' With QuntAv 10, the result is (12.5*8 + 10*4)/12 = 11.6667.
    ''' </summary>
    Sub UpdatePriceAverAge(ByVal AmPrice As Double)
        Dim sqlConnection = New SqlConnection()
        sqlConnection.ConnectionString = SqlConstring
        If sqlConnection.State = ConnectionState.Closed Then
            ' The connection is opened before the Try, so an open failure still reaches the caller
            ' without the Finally running.
            sqlConnection.Open()
        End If
        Dim sqlCmd = New SqlCommand With {
            .Connection = sqlConnection,
            .CommandType = CommandType.Text
            }
        Dim affectedRows As Integer
        Try
            sqlCmd.Parameters.Clear()
            Dim PriceU As Double = 0
            Dim AmUnit As Double = 0
            Dim Quntit As Double = 0
            Dim PriceOneUnit As Double = 0
            Dim QuntAv As Double = 0
            Dim PriceOne As Double = 0
            For Each myrow As DataGridViewRow In DGVINVOICEC.Rows
                If Not myrow.IsNewRow Then
                    ' Only rows whose ProductItemC value is non-zero are priced. Other output rows
                    ' are skipped.
                    If Val(myrow.Cells("ProductItemC").Value.ToString) <> "0" Then
                        ' TbU is overwritten on every call, so the inner loop must finish with
                        ' this item's units before the next row reloads it.
                        FillGridUnit(myrow.Cells("ItemIDC").Value.ToString)
                        For i = 0 To TbU.Rows.Count - 1
                            PriceOne = Val(myrow.Cells("NetDetailsC").Value.ToString) / Val(myrow.Cells("QuantityC").Value)
                            PriceOneUnit = ((PriceOne + (PriceOne * AmPrice)) / Val(myrow.Cells("QuantityFullC").Value)) * Val(TbU.Rows(i)("Qty"))
                            AmUnit = (Val(myrow.Cells("QuantityC").Value.ToString) * Val(myrow.Cells("QuantityFullC").Value)) / Val(TbU.Rows(i)("Qty"))
                            ' QuntAv is the existing price for this unit, obtained from PricsItems
                            ' with selector 2.
                            QuntAv = Val(Clsmain.PricsItems(myrow.Cells("ItemIDC").Value.ToString, TbU.Rows(i)("UnitID"), BranchID, 2))
                            ' GetQuantity returns stock in base pieces. Dividing by the unit's Qty
                            ' converts it to this unit, so 60 pieces with Qty 5 gives 12.
                            Quntit = Val(GetQuantity(myrow.Cells("ItemIDC").Value.ToString)) / Val(TbU.Rows(i)("Qty"))
                            ' When stock in this unit does not exceed the new quantity, there is
                            ' no older stock to blend. The price becomes PriceOneUnit, which is
                            ' 12.5 in the example when stock is 30 (Quntit 6).
                            If Quntit - AmUnit <= 0 Then
                                PriceU = Val(PriceOneUnit) * Val(AmUnit) / Val(AmUnit)
                            Else
                                PriceU = (Val(PriceOneUnit) * Val(AmUnit) + Val(QuntAv) * Val(Quntit - AmUnit)) / Val(Quntit)
                            End If
                            sqlCmd.Parameters.Clear()
                            sqlCmd.CommandText = "Update UnitsItems Set UnitPriceAverage=@Price where ItemID=@ItemID and UnitID=@UnitID and BranchID=@BranchID"
                            ' Prices are stored rounded to 4 decimals, so 140/12 is saved as
                            ' 11.6667.
                            sqlCmd.Parameters.AddWithValue("@Price", Math.Round(Val(PriceU), 4))
                            sqlCmd.Parameters.AddWithValue("@ItemID", myrow.Cells("ItemIDC").Value.ToString)
                            sqlCmd.Parameters.AddWithValue("@UnitID", TbU.Rows(i)("UnitID"))
                            sqlCmd.Parameters.AddWithValue("@BranchID", BranchID)
                            affectedRows = sqlCmd.ExecuteNonQuery()
                        Next
                    End If
                End If
            Next
            If affectedRows > 0 Then
            End If
        Catch ex As Exception
            ' Errors are rethrown so UpdatePriceItems can show them and stop before the invoice is
            ' flagged.
            Throw
        Finally
            ' The Finally closes the connection whether the loop finishes or fails.
            sqlConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the sales price per unit: the per-piece cost plus a percentage taken from PricsItems
    ''' with selector 5. Example: NetDetailsC 100 over QuantityC 4 gives 25. A percentage of 20 adds
    ''' 25*20*0.01, giving 30. Dividing by QuantityFullC 10 and multiplying by unit Qty 5 gives 15.
    ''' </summary>
    Sub UpdateAllPrice(ByVal AmPrice As Double)
        Dim sqlConnection = New SqlConnection()
        sqlConnection.ConnectionString = SqlConstring
        If sqlConnection.State = ConnectionState.Closed Then
            sqlConnection.Open()
        End If
        Dim sqlCmd = New SqlCommand With {
            .Connection = sqlConnection,
            .CommandType = CommandType.Text
            }
        Dim affectedRows As Integer
        Try
            sqlCmd.Parameters.Clear()
            Dim UnitSalesPrice As Double = 0
            Dim PriceAver As Double = 0
            Dim UnitPrice As Double = 0
            For Each myrow As DataGridViewRow In DGVINVOICEC.Rows
                If Not myrow.IsNewRow Then
                    If Val(myrow.Cells("ProductItemC").Value.ToString) <> "0" Then
                        PriceAver = Val(Clsmain.PricsItems(myrow.Cells("ItemIDC").Value.ToString, myrow.Cells("UnitIDC").Value.ToString, BranchID, 5))
                        UnitPrice = Val(myrow.Cells("NetDetailsC").Value.ToString) / Val(myrow.Cells("QuantityC").Value)
                        UnitSalesPrice = Val(UnitPrice + (UnitPrice * AmPrice))
                        ' An item whose percentage is 0 keeps its current sales price, because no
                        ' UnitsItems row is updated for it.
                        If PriceAver <> 0 Then
                            FillGridUnit(myrow.Cells("ItemIDC").Value.ToString)
                            For i = 0 To TbU.Rows.Count - 1
                                sqlCmd.Parameters.Clear()
                                sqlCmd.CommandText = "Update UnitsItems Set UnitSalesPrice=@Price where ItemID=@ItemID and UnitID=@UnitID and BranchID=@BranchID"
                                ' The percentage is applied to the whole item price before it is
                                ' split per piece by QuantityFullC and scaled up by each unit's
                                ' Qty.
                                sqlCmd.Parameters.AddWithValue("@Price", Math.Round((Val(UnitSalesPrice + (UnitSalesPrice * PriceAver * 0.01)) / Val(myrow.Cells("QuantityFullC").Value)) * Val(TbU.Rows(i)("Qty")), 4))
                                sqlCmd.Parameters.AddWithValue("@ItemID", myrow.Cells("ItemIDC").Value.ToString)
                                sqlCmd.Parameters.AddWithValue("@UnitID", TbU.Rows(i)("UnitID"))
                                sqlCmd.Parameters.AddWithValue("@BranchID", BranchID)
                                affectedRows = sqlCmd.ExecuteNonQuery()
                            Next
                        End If
                    End If
                End If
            Next
            If affectedRows > 0 Then
            End If
        Catch ex As Exception
            Throw
        Finally
            sqlConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the cost price per unit with no markup or blending. Example: 100 over 4 pieces gives
    ''' 25. Divided by QuantityFullC 10 and times unit Qty 5, that gives 12.5.
    ''' </summary>
    Sub UpdatePriceCostOnly(ByVal AmPrice As Double)
        Dim sqlConnection = New SqlConnection()
        sqlConnection.ConnectionString = SqlConstring
        If sqlConnection.State = ConnectionState.Closed Then
            sqlConnection.Open()
        End If
        Dim sqlCmd = New SqlCommand With {
            .Connection = sqlConnection,
            .CommandType = CommandType.Text
            }
        Dim affectedRows As Integer
        Try
            sqlCmd.Parameters.Clear()
            Dim UnitPriceCost As Double = 0
            For Each myrow As DataGridViewRow In DGVINVOICEC.Rows
                If Not myrow.IsNewRow Then
                    If Val(myrow.Cells("ProductItemC").Value.ToString) <> "0" Then
                        UnitPriceCost = Val(myrow.Cells("NetDetailsC").Value.ToString) / Val(myrow.Cells("QuantityC").Value)
                        FillGridUnit(myrow.Cells("ItemIDC").Value.ToString)
                        For i = 0 To TbU.Rows.Count - 1
                            sqlCmd.Parameters.Clear()
                            sqlCmd.CommandText = "Update UnitsItems Set UnitPriceCost=@Price where ItemID=@ItemID and UnitID=@UnitID and BranchID=@BranchID"
                            sqlCmd.Parameters.AddWithValue("@Price", Math.Round(Val(UnitPriceCost + (UnitPriceCost * AmPrice)) /
                                Val(myrow.Cells("QuantityFullC").Value) * Val(TbU.Rows(i)("Qty")), 4))
                            sqlCmd.Parameters.AddWithValue("@ItemID", myrow.Cells("ItemIDC").Value.ToString)
                            sqlCmd.Parameters.AddWithValue("@UnitID", TbU.Rows(i)("UnitID"))
                            sqlCmd.Parameters.AddWithValue("@BranchID", BranchID)
                            affectedRows = sqlCmd.ExecuteNonQuery()
                        Next

                    End If
                End If
            Next
            If affectedRows > 0 Then
            End If
        Catch ex As Exception
            Throw
        Finally
            sqlConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads all UnitsItems rows for the item in the current branch into the shared TbU table. The
    ''' updaters read Qty and UnitID from it. AdU and cmdU are replaced on each call. The function
    ''' returns no value.
    ''' </summary>
    Function FillGridUnit(ByVal ItemID As String)
        AdU = New SqlDataAdapter("Select * from UnitsItems where ItemID =@ItemID and BranchID=@BranchID", SqlConstring)
        AdU.SelectCommand.Parameters.AddWithValue("@ItemID", ItemID)
        AdU.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmdU = New SqlCommandBuilder(AdU)
        ' Clearing first keeps TbU holding only this item's units instead of adding to the
        ' previous item's rows.
        TbU.Clear()
        AdU.Fill(TbU)

    End Function
    ''' <summary>
    ''' Marks the invoice in TxtID as price-updated. Errors are swallowed, so a failed flag is not
    ''' reported, and the Using block disposes the connection either way.
    ''' </summary>
    Sub UpdatePriceInvoice()
        Try
            Using sqlConnection As New SqlConnection()
            sqlConnection.ConnectionString = SqlConstring
            If sqlConnection.State = ConnectionState.Closed Then
                sqlConnection.Open()
            End If
            Dim sqlCmd = New SqlCommand With {
            .Connection = sqlConnection,
            .CommandType = CommandType.Text
            }
            Dim affectedRows As Integer
            sqlCmd.Parameters.Clear()
            ' Only the AllInvoices row with this code and FrmValue 28 is flagged.
            sqlCmd.CommandText = "Update AllInvoices set UpdatePrice=1 where InvoiceCode=@InvoiceCode and FrmValue=28"
            sqlCmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            affectedRows = sqlCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the branch's total QuantityAv for the item as a string. It gives "0" when there are
    ''' no rows, when the sum is NULL (Val of an empty string is 0), or when the query fails.
    ''' </summary>
    Function GetQuantity(ByVal ItemR As String) As String
        Try
            GetQuantity = "0"
            Dim sqlCon As New SqlConnection
            sqlCon.ConnectionString = SqlConstring
            Dim sqlCmd1 As New SqlCommand
            sqlCmd1.Connection = sqlCon
            sqlCon.Open()
            sqlCmd1.CommandText = "SELECT sum(QuantityAv) As Quantity  FROM Quantity Where  ItemID=@ItemID and BranchID=@BranchID "
            sqlCmd1.Parameters.AddWithValue("@ItemID", ItemR)
            sqlCmd1.Parameters.AddWithValue("@BranchID", BranchID)
            Dim dr1 As SqlDataReader = sqlCmd1.ExecuteReader
            If dr1.Read Then
                ' The first statement already set "0", so a failure before this point still
                ' returns "0".
                GetQuantity = Val(dr1("Quantity").ToString)
            End If
            dr1.Close()
            sqlCon.Close()
        Catch ex As Exception

        End Try
    End Function
    Private Sub DGVINVOICER_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICER.CellContentClick

    End Sub
    ''' <summary>
    ''' Opens the item search dialog limited to item type 5. Its add-only button follows BtnSave, so
    ''' multi-adding is possible only while editing.
    ''' </summary>
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Dim FrmSearchItemsAll = New BasicData.FrmSearchItemsAll()
            FrmSearchItemsAll.GETITEMSNO("", (CmbItemNo.Text))
            FrmSearchItemsAll.BInAddOnly.Enabled = BtnSave.Enabled
            FrmSearchItemsAll.ItemType = 5
            FrmSearchItemsAll.ShowDialog()
            If BtnSave.Enabled Then
                ' Each row chosen in the dialog's "T" table goes through the normal entry controls
                ' and BtnAddItem_Click, adding one invoice line per row.
                If FrmSearchItemsAll.TbI.Tables.Item("T").Rows.Count > 0 Then
                    For X As Integer = 0 To FrmSearchItemsAll.TbI.Tables.Item("T").Rows.Count - 1
                        CmbItemNo.Text = FrmSearchItemsAll.TbI.Tables.Item("T").Rows(X)("ItemIDI").ToString
                        ' CmbItemNo_Leave runs before the unit, warehouse and batch are assigned,
                        ' so the item's own leave handling sees the new number first.
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FrmSearchItemsAll.TbI.Tables.Item("T").Rows(X)("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = FrmSearchItemsAll.TbI.Tables.Item("T").Rows(X)("WarehouseIDI").ToString
                        CmbBatchNo.Text = FrmSearchItemsAll.TbI.Tables.Item("T").Rows(X)("BatchNoI").ToString
                        TxtQty.Text = Val(FrmSearchItemsAll.TbI.Tables.Item("T").Rows(X)("QtyI").ToString)
                        BtnAddItem_Click(sender, e)
                    Next
                Else
                    ' With no multi-selection, a blank search number returns focus to the item
                    ' box. Otherwise the single found item, warehouse and batch are copied into
                    ' the entry controls.
                    If (FrmSearchItemsAll.ItemSearchNo.Trim = "") Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = FrmSearchItemsAll.ItemSearchNo
                        CmbItemName.Text = FrmSearchItemsAll.ItemSearchName
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FrmSearchItemsAll.WareSearchNo
                        CmbBatchNo.SelectedValue = FrmSearchItemsAll.BacthSearchNo
                    End If
                End If
            Else
                ' When not editing, the found number is passed to SearchAutoItem and the box is
                ' cleared again afterwards.
                CmbItemNo.Text = FrmSearchItemsAll.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch Exp As Exception
        End Try
    End Sub
    Private Sub CmbItemNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemNo.SelectedIndexChanged
    End Sub
    Private Sub CmbItemName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemName.SelectedIndexChanged
    End Sub
    Private Sub CmbUnitName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUnitName.SelectedIndexChanged
    End Sub

End Class
