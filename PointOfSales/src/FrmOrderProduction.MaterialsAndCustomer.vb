' Handles the grids and entry fields of the production order form: the materials grid
' (DGVINVOICER), the costs grid (DGVINVOICEC), the DGVINVOICEE grid, and customer selection. When
' a material quantity is edited, the row's totals are recomputed. FillPriceExpress and then
' FillQuantity then roll the material totals, grouped by ProductItemR through SUMTotalPrice, up
' into the product rows of DGVINVOICE. Most editing handlers act only while BtnSave is enabled.
' Pressing Enter moves focus along a fixed chain of fields, and the Ctrl key opens FrmSearchData
' lookups. LoadDispayInvoicesReturn pulls a booking invoice by number and fills the customer and
' grid from it.
Imports BasicData
Imports System.Data.SqlClient
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each formatted cell repaints its row's SE cell in dark blue with white text, so the column
    ''' stays highlighted however the grid is refreshed. Any error, such as a missing SE column, is
    ''' swallowed by the empty Catch.
    ''' </summary>
    Private Sub DGVINVOICEE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICEE.CellFormatting
        Try
            DGVINVOICEE.Item(DGVINVOICEE.Columns("SE").Index, DGVINVOICEE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
            DGVINVOICEE.Item(DGVINVOICEE.Columns("SE").Index, DGVINVOICEE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Takes the warehouse from the first real material row only. If the grid holds just the
    ''' new-row placeholder, the combo keeps its current value.
    ''' </summary>
    Sub ShowWarehouseFrom()
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If Not row.IsNewRow Then
                CmbWarehoseNameMr.SelectedValue = row.Cells("WarehouseIDR").Value
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works only while saving is enabled and the current row has an item. DeleteROW holds the
    ''' clicked row index as text. A click in the DeleteMr column asks to delete the line; a click
    ''' anywhere else loads that line back into the entry controls for editing.
    ''' </summary>
    Private Sub DGVINVOICER_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICER.CellClick
        Try
            If BtnSave.Enabled = True Then
                If DGVINVOICER.CurrentRow.Cells("ItemIDR").Value.ToString <> "" Then
                    DeleteROW = ""
                    DeleteROW = e.RowIndex.ToString
                    If e.ColumnIndex = DGVINVOICER.Columns("DeleteMr").Index Then
                        Dim ASD As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                        ' DialogResult.Yes has the value 6, so this test passes only when the user
                        ' confirms.
                        If ASD = 6 Then
                            ' The grid is bound to TbR: the line goes from TbR (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICER.Rows(CInt(DeleteROW)).DataBoundItem, DataRowView).Delete()
                            FillData()
                            ' After the delete, the stored row index and the entry fields are
                            ' reset so the next entry does not act on a stale row.
                            DeleteROW = ""
                            ClearText()
                            CmbItemNoMr.Focus()
                        End If
                    Else
                        CmbItemNoMr.Text = DGVINVOICER.CurrentRow.Cells("ItemIDR").Value.ToString
                        ' The Leave handler is called directly so the item lookup runs as if the
                        ' user had tabbed out. It has to run before the unit is set, because the
                        ' unit belongs to the loaded item.
                        CmbItemNoMr_Leave(sender, e)
                        CmbUnitNameMr.SelectedValue = DGVINVOICER.CurrentRow.Cells("UnitIDR").Value.ToString
                        ' Setting SelectedValue in code does not raise SelectionChangeCommitted,
                        ' so the handler is invoked by hand to apply the unit's effects.
                        CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                        CmbWarehoseNameMr.SelectedValue = DGVINVOICER.CurrentRow.Cells("WarehouseIDR").Value.ToString
                        ' The batch list is rebuilt for this item, branch and warehouse before the
                        ' row's batch is selected, so that the value exists among the combo's
                        ' items.
                        Clsmain.GetBatchNo(CmbItemNoMr.Text, BranchID, CStr(CmbWarehoseNameMr.SelectedValue), CmbBatchNoR)
                        CmbBatchNoR.SelectedValue = DGVINVOICER.CurrentRow.Cells("BatchNoR").Value.ToString
                        TxtQtymr.Text = DGVINVOICER.CurrentRow.Cells("QuantityR").Value.ToString
                        TxtQtyAct.Text = DGVINVOICER.CurrentRow.Cells("QtyAv").Value.ToString
                        ' Val reads the leading number and the result is rounded to four places.
                        ' For example, 12.345678 is shown as 12.3457.
                        TxtPriceMr.Text = CStr(Math.Round(Val(DGVINVOICER.CurrentRow.Cells("PriceR").Value.ToString), 4))
                        CmbItemNoMr.Enabled = True
                        CmbItemNameMr.Enabled = True
                        CmbUnitNameMr.Enabled = True
                        CmbWarehoseNameMr.Enabled = True
                        TxtQtymr.Enabled = True
                        TxtQtyAct.Enabled = True
                        CmbItemNoMr.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICER_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICER.CellContentClick
    End Sub

    ''' <summary>
    ''' Colors the available-quantity cell: light red when the requested QuantityR exceeds QtyAv (10
    ''' against 8), and light green otherwise, including when they are equal. Without permission
    ''' 344, the TotalDetailsR text is replaced by asterisks of the same length. For example, 125.5
    ''' displays as *****. Only the displayed text changes, not the stored value.
    ''' </summary>
    Private Sub DGVINVOICER_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICER.CellFormatting
        Try
            If Val(DGVINVOICER.Rows(e.RowIndex).Cells("QuantityR").Value) > Val(DGVINVOICER.Rows(e.RowIndex).Cells("QtyAv").Value) Then
                DGVINVOICER.Item(DGVINVOICER.Columns("QtyAv").Index, DGVINVOICER.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
            Else
                DGVINVOICER.Item(DGVINVOICER.Columns("QtyAv").Index, DGVINVOICER.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
            End If
            If ClsPer.HasPermission(PermissionString, 344) = False Then
                If DGVINVOICER.Columns(e.ColumnIndex).Name.Equals("TotalDetailsR") Then
                    If e.Value IsNot Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When QuantityR changes while saving is enabled, TotalDetailsR and NetDetailsR are both set
    ''' to quantity × price, rounded to four places. For example, 3 × 2.5 gives 7.5. The values are
    ''' written to CurrentRow rather than e.RowIndex. FillPriceExpress runs before FillQuantity,
    ''' matching the order used by BtnAddCostPrice.
    ''' </summary>
    Private Sub DGVINVOICER_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICER.CellValueChanged
        Try
            If BtnSave.Enabled = True Then
                If DGVINVOICER IsNot Nothing Then
                    If DGVINVOICER.CurrentRow IsNot Nothing Then
                        If e.ColumnIndex = DGVINVOICER.Columns("QuantityR").Index Then
                            DGVINVOICER.CurrentRow.Cells("TotalDetailsR").Value = Math.Round(Val(DGVINVOICER.CurrentRow.Cells("QuantityR").Value * DGVINVOICER.CurrentRow.Cells("PriceR").Value), 4)
                            DGVINVOICER.CurrentRow.Cells("NetDetailsR").Value = Math.Round(Val(DGVINVOICER.CurrentRow.Cells("QuantityR").Value * DGVINVOICER.CurrentRow.Cells("PriceR").Value), 4)
                            FillPriceExpress()
                            FillQuantity()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Having a handler for this event keeps the grid from showing its default error dialog for bad
    ''' cell values. The body does nothing else.
    ''' </summary>
    Private Sub DGVINVOICER_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICER.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers SR from 1 down the grid each time rows are added. Numbering stops at the first row
    ''' whose ItemName is the line of equals signs. For example, rows A, B, separator, C get 1, 2,
    ''' and then C keeps whatever SR it had.
    ''' </summary>
    Private Sub DGVINVOICER_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICER.RowsAdded
        Try
            Dim R As Integer = 1
            For Each R1 As DataGridViewRow In DGVINVOICER.Rows
                If Not R1.IsNewRow Then
                    If R1.Cells("ItemName").Value = "================" Then
                        Exit For
                    End If
                    R1.Cells("SR").Value = R
                    R = R + 1
                End If
            Next R1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICEC_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEC.CellContentClick
    End Sub
    ''' <summary>
    ''' Sums column TF over the material rows whose ProductItemR equals ItemNoR, skipping rows whose
    ''' ItemIDR is DBNull. For example, matching rows with 7.5 and 2.5 return 10. With no match, it
    ''' returns 0. The return type is undeclared, so the result comes back as Object.
    ''' </summary>
    Function SUMTotalPrice(ItemNoR As String, TF As String)

        Dim totalPrice As Object = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(row.Cells("ItemIDR").Value) Then
            Else
                If ItemNoR = row.Cells("ProductItemR").Value Then
                    totalPrice = Val(row.Cells(CStr(TF)).Value) + Val(totalPrice)

                End If
            End If
        Next


        totalPrice = totalPrice


        Return totalPrice

    End Function
    ''' <summary>
    ''' Only DGVINVOICE rows whose ProductItem is "0" are recalculated. Their TotalDetails and
    ''' DiscountDetails become the sums of the matching material rows, and NetDetails is their sum.
    ''' Price is TotalDetails divided by Quantity. For example, a total of 10 with a quantity of 4
    ''' gives 2.5.
    ''' </summary>
    Function FillQuantity()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.Cells("ProductItem").Value = "0" Then
                row.Cells("TotalDetails").Value = Math.Round(SUMTotalPrice(row.Cells("ItemID").Value, "TotalDetailsR"), 4)
                row.Cells("DiscountDetails").Value = Math.Round(SUMTotalPrice(row.Cells("ItemID").Value, "DiscountDetailsR"), 4)
                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value + row.Cells("DiscountDetails").Value), 4)
                ' Appending "" lets an empty or Nothing quantity pass through Val as 0. Such rows
                ' get a price of 0 instead of dividing by zero.
                If Val(row.Cells("Quantity").Value & "") <> 0 Then
                    row.Cells("Price").Value = Math.Round(Val(row.Cells("TotalDetails").Value / row.Cells("Quantity").Value), 4)
                Else
                    row.Cells("Price").Value = 0
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Without permission 344, the TotalDetailsC and NetDetailsC text is masked with asterisks. The
    ''' SC cell of each formatted row is then painted dark blue with white text, like SE in the
    ''' other grid.
    ''' </summary>
    Private Sub DGVINVOICEC_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICEC.CellFormatting
        Try
            If ClsPer.HasPermission(PermissionString, 344) = False Then
                If DGVINVOICEC.Columns(e.ColumnIndex).Name.Equals("TotalDetailsC") Or DGVINVOICEC.Columns(e.ColumnIndex).Name.Equals("NetDetailsC") Then
                    If e.Value IsNot Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If
            DGVINVOICEC.Item(DGVINVOICEC.Columns("SC").Index, DGVINVOICEC.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
            DGVINVOICEC.Item(DGVINVOICEC.Columns("SC").Index, DGVINVOICEC.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tints each cost row: light red when ProductItemC is "0", light green otherwise. SC numbers
    ''' every real row from 1 in grid order, with no separator check.
    ''' </summary>
    Private Sub DGVINVOICEC_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEC.RowsAdded
        Try
            Dim R As Integer = 1
            For Each R1 As DataGridViewRow In DGVINVOICEC.Rows
                If Not R1.IsNewRow Then
                    If R1.Cells("ProductItemC").Value = "0" Then
                        R1.DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(129, Byte), Integer))
                    Else
                        R1.DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                    End If
                    R1.Cells("SC").Value = R
                    R = R + 1
                End If
            Next R1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the extra-cost rows through FillGridEx("A") and then reruns the same two roll-ups
    ''' as a quantity edit, in the same order.
    ''' </summary>
    Private Sub BtnAddCostPrice_Click(sender As Object, e As EventArgs) Handles BtnAddCostPrice.Click
        FillGridEx("A")
        FillPriceExpress()
        FillQuantity()
    End Sub

    ''' <summary>
    ''' With type index 0, Enter skips the customer combo, which TypeProduction disables for that
    ''' type, and goes straight to CmbStats.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CmbStats.Focus()
                Else
                    CmbNameCustomers.Focus()
                End If
        End Select
    End Sub
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        TypeProduction()
    End Sub

    ''' <summary>
    ''' Enables the customer combo only for types other than index 0, and only while saving is
    ''' enabled. Loaded, non-editable records are therefore left as they are.
    ''' </summary>
    Sub TypeProduction()
        Try
            If BtnSave.Enabled = True Then
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    CmbNameCustomers.Enabled = False
                Else
                    CmbNameCustomers.Enabled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub TxtInvoiceNo_TextChanged(sender As Object, e As EventArgs) Handles TxtInvoiceNo.TextChanged
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the UI language. Any language other than these two
    ''' leaves the layout unchanged.
    ''' </summary>
    Private Sub CmbNameCustomers_GotFocus(sender As Object, e As EventArgs) Handles CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to CmbStats. The Ctrl key opens the search form in mode "20", and a returned
    ''' NOR of "0" leaves the current selection untouched.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbStats.Focus()
            Case Keys.ControlKey
                Dim FRM As New FrmSearchData
                FRM.Frm = "20" 'Forms
                FRM.ShowDialog()
                If FRM.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = FRM.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Checks only non-empty text. For type index 1, text that matches no customer is rejected,
    ''' cleared and refocused. A matched customer that is not active gets a warning and focus, but
    ''' the text is kept. For any type, an unmatched name resets the balance label to 0.
    ''' </summary>
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        If CmbNameCustomers.Text.Trim <> "" Then
            If CmbTypeInvoice.SelectedIndex = 1 Then
                If CmbNameCustomers.SelectedValue Is Nothing Then
                    MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                    CmbNameCustomers.Text = ""
                    CmbNameCustomers.Focus()
                Else
                    If ClsCust.CustomerStats = False Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                    End If
                End If
            End If
            If CmbNameCustomers.SelectedValue Is Nothing Then
                LblCustomerBalance.Text = CStr(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' For a selected customer, loads the account data for the branch and shows the balance as a
    ''' number via Val. The label turns white when GetBalanceAcc returns True and navy otherwise.
    ''' </summary>
    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged
        Try
            If CmbNameCustomers.SelectedValue Is Nothing Then
                LblCustomerBalance.Text = CStr(0)
            Else
                ClsCust.GetAccountsTree(CStr(CmbNameCustomers.SelectedValue), "0", BranchID)
                LblCustomerBalance.Text = CStr(Val(ClsCust.CustomerBal))
                If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                    LblCustomerBalance.ForeColor = Color.White
                Else
                    LblCustomerBalance.ForeColor = Color.Navy
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub BtnPrintDe_Click(sender As Object, e As EventArgs) Handles BtnPrintDe.Click
        BTNPRINTEDWORK()
    End Sub

    ''' <summary>
    ''' The Ctrl key opens the search in mode "1" and returns focus here. Enter starts the chain
    ''' TxtTimeProd → TxtPatch → CmbBranchName → TxtBooking → first tab's CmbItemNo.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FRM As New FrmSearchData
                FRM.Frm = "1" 'Forms
                FRM.ShowDialog()
                If FRM.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FRM.NOR
                End If
                CmbCostCenter.Focus()
            Case Keys.Enter
                TxtTimeProd.Focus()
        End Select
    End Sub

    Private Sub TxtTimeProd_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTimeProd.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPatch.Focus()
        End Select
    End Sub

    Private Sub TxtPatch_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPatch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbBranchName.Focus()
        End Select
    End Sub

    Private Sub CmbBranchName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBranchName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtBooking.Focus()
            Case Keys.ControlKey
                Dim FRM As New FrmSearchData
                FRM.Frm = "16" 'Forms
                FRM.ShowDialog()
                If FRM.NOR <> "0" Then
                    CmbBranchName.SelectedValue = FRM.NOR
                End If
        End Select
    End Sub

    Private Sub TxtBooking_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBooking.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TabControl1.SelectedIndex = 0
                CmbItemNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the booking number for the current financial year and the selected branch,
    ''' restricted to invoices with FrmValue 30. Only the first row read is used. Setting
    ''' CmbTypeInvoice from PayType raises SelectedIndexChanged, so TypeProduction re-evaluates the
    ''' customer combo.
    ''' </summary>
    Private Sub LoadDispayInvoicesReturn()
        Dim SQLConn As New SqlConnection
        Try
            SQLConn.ConnectionString = SqlConstring
            Dim sqlComm As New SqlCommand
            sqlComm.Connection = SQLConn
            SQLConn.Open()
            sqlComm.CommandText = "Select * from ViewAllInvoice where InvoiceID=@InvoiceID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=30"
            sqlComm.Parameters.AddWithValue("@InvoiceID", TxtBooking.Text)
            sqlComm.Parameters.AddWithValue("@FinancialID", FinancialID)
            sqlComm.Parameters.AddWithValue("@BranchID", CmbBranchName.SelectedValue)
            Dim rdr As SqlDataReader = sqlComm.ExecuteReader
            If rdr.Read Then
                CmbTypeInvoice.SelectedIndex = CInt(rdr("PayType").ToString)
                ' A nonzero PrCuID selects that customer. Otherwise the combo is set to 0 and the
                ' stored CustomerName is shown as plain text.
                If CStr(rdr("PrCuID").ToString) <> 0 Then
                    CmbNameCustomers.SelectedValue = rdr("PrCuID").ToString
                Else
                    CmbNameCustomers.SelectedValue = 0
                    CmbNameCustomers.Text = rdr("CustomerName").ToString
                End If
                FillGridAdjuReturn(rdr("InvoiceCode").ToString)
            Else
                ' When nothing is found, the grid table TbD is emptied and the booking field is
                ' cleared and refocused for a new number.
                MessageBox.Show(Clsmain.GetMsg("ReturnInveNotFNBooking") & TxtBooking.Text, Clsmain.GetMsg("HeaderRepN"))
                TbD.Clear()
                TxtBooking.Text = ""
                TxtBooking.Focus()
                TbD.Clear()
            End If
            ' FillData runs whether or not the booking was found, so the form reflects either the
            ' loaded or the cleared data.
            FillData()
            rdr.Close()
            SQLConn.Close()
        Catch ex As Exception
            ' Any database or conversion error is reported by message. Finally closes the
            ' connection on every path, and closing an already-closed SqlConnection has no effect.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        Finally
            SQLConn.Close()
        End Try
    End Sub

End Class
