' Drives keyboard entry and lookup dialogs for the item-entry controls of the production sort
' form, saves and deletes its production expense lines, and recalculates per-row cost figures in
' the invoice grids. Enter moves focus along a fixed chain of controls, and Ctrl opens a search
' dialog whose chosen rows are replayed one at a time through CmbItemNo_Leave and
' BtnAddItem_Click. Expense lines are stored by deleting every ExpensesProduction row for the
' current TxtID and BranchID and then inserting each grid line with a positive amount, all in one
' transaction. Cost recalculation runs through FillQuantityDetail, which grid edits trigger only
' while BtnSave is enabled, and it depends on SumQtyP, SumQtyM and SUMTotalPrice.
Imports System.Data.SqlClient
Imports Classes.Clsmain
Imports System.Data
Imports BasicData
Imports SpanapiWrapper
Imports System.Security.Cryptography

#Disable Warning BC42016 ' Type conversion from 'Object' to 'String' is implied by late binding.
Partial Public Class FrmOrderProductionSort
    Inherits Form

    ''' <summary>
    ''' Enter moves on to the unit only when a name has been typed. Ctrl opens FrmSearchItemsAll
    ''' filtered by the typed name, and does nothing when the name is blank.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If

            Case Keys.ControlKey
                If CmbItemName.Text.Trim = "" Then
                    Exit Sub
                End If
                Dim FRMS As New FrmSearchItemsAll
                FRMS.GETITEMSNO(CmbItemName.Text, "")
                FRMS.ItemType = 5
                FRMS.ShowDialog()
                ' Each row the dialog returns in TbI table "T" is replayed as if typed. The item
                ' number is set, CmbItemNo_Leave runs for it, unit, warehouse, batch and quantity
                ' are assigned, and BtnAddItem_Click adds the line. Picking three rows therefore
                ' adds three lines.
                If FRMS.TbI.Tables("T").Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To FRMS.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = FRMS.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString

                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FRMS.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = FRMS.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                        CmbBatchNo.Text = FRMS.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString()
                        ' Val turns non-numeric quantity text into 0 rather than failing.
                        TxtQty.Text = Val(FRMS.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                        BtnAddItem_Click(sender, e)


                    Next


                Else
                    ' With no rows returned, the dialog's single-item fields are used instead. A
                    ' blank ItemSearchNo sends focus back to the name box.
                    If FRMS.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else
                        CmbItemNo.Text = FRMS.ItemSearchNo
                        CmbItemName.Text = FRMS.ItemSearchName
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FRMS.WareSearchNo
                        CmbBatchNo.SelectedValue = FRMS.BacthSearchNo
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' The quantity must be positive before focus moves to price. For example, "0" or "abc" (which
    ''' Val reads as 0) keeps focus here.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When GetUnitBarcode returns 1, focus goes straight to the unit. Otherwise a blank number
    ''' keeps focus and any other text also moves on to the unit.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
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

                If CmbItemNo.Text.Trim = "" Then
                    Exit Sub
                End If
                Dim FRMS As New FrmSearchItemsAll
                ' This is the same flow as the name search, but the typed text goes into the
                ' second GETITEMSNO argument, so the search filters by item number.
                FRMS.GETITEMSNO("", CmbItemNo.Text)
                FRMS.ItemType = 5
                FRMS.ShowDialog()
                If FRMS.TbI.Tables("T").Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To FRMS.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = FRMS.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FRMS.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = FRMS.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                        CmbBatchNo.Text = FRMS.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString()
                        TxtQty.Text = Val(FRMS.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                        BtnAddItem_Click(sender, e)

                    Next


                Else
                    If FRMS.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = FRMS.ItemSearchNo
                        CmbItemName.Text = FRMS.ItemSearchName
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FRMS.WareSearchNo
                        CmbBatchNo.SelectedValue = FRMS.BacthSearchNo
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The warehouse step is skipped when that combo is disabled.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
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
    ''' Enter in the note returns to the first tab and the item number box, ready for the next line.
    ''' </summary>
    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TabControl1.SelectedIndex = 0

                CmbItemNo.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Removes every expense line of the invoice in TxtID for the current BranchID. TxtID text goes
    ''' into an Int parameter, so non-numeric text fails when the command executes.
    ''' </summary>
    Sub DeleteExpress()
        Dim ir As Integer
        Dim Mysqlconnect As New SqlConnection
        Mysqlconnect.ConnectionString = SqlConstring
        If Mysqlconnect.State = ConnectionState.Closed Then
            Mysqlconnect.Open()
        End If
        Dim cmd As New SqlCommand
        cmd.Connection = Mysqlconnect
        cmd.CommandType = CommandType.Text

        ' This delete runs without a transaction, and any error it raises is passed on. Opening
        ' the connection is outside the Try, so a connection failure still propagates.
        Try
            cmd.CommandText = "Delete From ExpensesProduction where InvoiceCode=@InvoiceCode and BranchID=@BranchID"
            cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = TxtID.Text
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID

            ir = cmd.ExecuteNonQuery()

            If ir > 0 Then
            End If

        Catch ex As Exception
            ' The command and connection are released before Throw re-raises the same exception to
            ' the caller.
            cmd.Dispose()
            Mysqlconnect.Close()
            Throw
        End Try
        cmd.Dispose()
        Mysqlconnect.Close()
    End Sub

    ''' <summary>
    ''' Replaces the invoice's expense lines with what DGVINVOICEE now holds. The delete and all
    ''' inserts share one transaction, so the table ends up with either the full new set or the old
    ''' set.
    ''' </summary>
    Sub SaveRecordExpress()

        Dim ir As Integer
        Dim Mysqlconnect As New SqlConnection
        Mysqlconnect.ConnectionString = SqlConstring
        If Mysqlconnect.State = ConnectionState.Closed Then
            Mysqlconnect.Open()
        End If

        Dim cmd As New SqlCommand
        Dim myTrans As SqlTransaction
        cmd.Connection = Mysqlconnect
        myTrans = Mysqlconnect.BeginTransaction
        cmd.Transaction = myTrans
        cmd.CommandType = CommandType.Text

        Try
            cmd.CommandText = "Delete From ExpensesProduction where InvoiceCode=@InvoiceCode and BranchID=@BranchID"
            cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = TxtID.Text
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID

            ir = cmd.ExecuteNonQuery()

            ' The insert reuses the command and adds @InvoiceCode and @BranchID again, so the
            ' delete's parameters must be cleared first to avoid duplicate names.
            cmd.Parameters.Clear()
            cmd.CommandText = "Insert Into ExpensesProduction ([CostNo],[CostPerValue],[CostAmount],[CostNotes],[InvoiceCode],[BranchID]) Values (@CostNo,@CostPerValue,@CostAmount,@CostNotes,@InvoiceCode,@BranchID)"

            ' Parameters are added once in a fixed order and the loop fills them by index 0 to 5,
            ' so this order must match the index assignments below.
            cmd.Parameters.Add("@CostNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CostPerValue", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CostAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CostNotes", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input

            For Each ROW As DataGridViewRow In Me.DGVINVOICEE.Rows
                If ROW.IsNewRow Then Continue For
                ' Lines whose Amount is zero, negative or non-numeric are not inserted. Because
                ' the delete has already run, such lines disappear from the table when saved.
                If Val(ROW.Cells("Amount").Value.ToString) > 0 Then
                    cmd.Parameters(0).Value = ROW.Cells("CostNo").Value.ToString
                    cmd.Parameters(1).Value = Val(ROW.Cells("CostPercent").Value.ToString)
                    cmd.Parameters(2).Value = Val(ROW.Cells("Amount").Value.ToString)
                    cmd.Parameters(3).Value = ROW.Cells("Notes").Value.ToString
                    cmd.Parameters(4).Value = TxtID.Text
                    cmd.Parameters(5).Value = BranchID

                    ir = cmd.ExecuteNonQuery()

                End If
            Next

            ' Commit happens only after every insert has succeeded.
            myTrans.Commit()

            If ir > 0 Then
            End If

        Catch ex As Exception
            ' Rollback restores the lines that existed before the delete. The error is shown in a
            ' message box and not re-raised.
            myTrans.Rollback()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmd.Dispose()
        Mysqlconnect.Close()

    End Sub

    ''' <summary>
    ''' A click in the DelE column deletes the bound row behind that grid row. A header click gives
    ''' RowIndex -1, and the exception from Rows(-1) is swallowed. DeleteROW holds the index as text
    ''' and is converted back when used.
    ''' </summary>
    Private Sub DGVINVOICEE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEE.CellClick
        Try
            If (e.ColumnIndex = DGVINVOICEE.Columns("DelE").Index) Then
                DeleteROW = e.RowIndex.ToString

                ' The grid is bound to TbE: the line goes from TbE (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICEE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()

                DeleteROW = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICEE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEE.CellContentClick

    End Sub

    ''' <summary>
    ''' Any value edit in the expenses grid recalculates the DGVINVOICER costs, but only while
    ''' BtnSave is enabled.
    ''' </summary>
    Private Sub DGVINVOICEE_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEE.CellValueChanged
        Try
            If BtnSave.Enabled = True Then

                FillQuantityDetail()

            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Handling DataError suppresses the grid's default error dialog for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICEE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICEE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub


    ''' <summary>
    ''' SE is renumbered from 1 on every add, stopping at the first row whose CostName is the marker
    ''' string. For rows A, B, marker, C, rows A and B get 1 and 2, and the marker row and C keep
    ''' their old SE values.
    ''' </summary>
    Private Sub DGVINVOICEE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEE.RowsAdded

        Try
            Dim i As Integer = 1
            For Each Row As DataGridViewRow In DGVINVOICEE.Rows

                If Row.IsNewRow Then Continue For
                If Row.Cells("CostName").Value = "================" Then Exit For
                Row.Cells("SE").Value = i
                i = i + 1
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For DGVINVOICE rows whose ProductItem is "0", the row's total quantity is re-split and its
    ''' cost figures are rebuilt from DGVINVOICER sums. For example, Quantity 8 plus QuantityBouns 2
    ''' gives a total of 10. With SumQtyM 7, QuantityBouns becomes 3 and Quantity becomes 7.
    ''' </summary>
    Public Function FillQuantityAcual()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows

            If Row.Cells("ProductItem").Value = "0" Then
                Dim QTtt As String = Math.Round(Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value), 2)

                Row.Cells("QuantityBouns").Value = Math.Round(Val(QTtt) - Val(SumQtyM(Row.Cells("ItemID").Value)), 2)

                Row.Cells("Quantity").Value = Math.Round(Val(QTtt) - Val(Row.Cells("QuantityBouns").Value), 2)
                ' Discount, other price, total and notes are sums of the matching R columns for
                ' this ItemID, so FillQuantityDetail should have filled those columns first.
                Row.Cells("DiscountDetails").Value = Math.Round(SUMTotalPrice(Row.Cells("ItemID").Value, "DiscountDetailsR"), 4)
                Row.Cells("OtherPrice").Value = Math.Round(SUMTotalPrice(Row.Cells("ItemID").Value, "OtherPriceR"), 4)
                Row.Cells("TotalDetails").Value = Math.Round(SUMTotalPrice(Row.Cells("ItemID").Value, "TotalDetailsR"), 4)
                Row.Cells("NetDetails").Value = Math.Round(Val(Row.Cells("TotalDetails").Value) + Val(Row.Cells("DiscountDetails").Value) + Val(Row.Cells("OtherPrice").Value), 4)
                Row.Cells("NotesItem").Value = Math.Round(SUMTotalPrice(Row.Cells("ItemID").Value, "NotesItemR"), 2)
                ' Price is (TotalDetails + OtherPrice) divided by the full quantity. For example,
                ' 90 plus 10 over 10 gives 10, and a zero quantity gives a price of 0 to avoid
                ' dividing by zero.
                If Val(QTtt) = 0 Then
                    Row.Cells("Price").Value = 0
                Else
                    Row.Cells("Price").Value = Math.Round((Val(Row.Cells("TotalDetails").Value) + Val(Row.Cells("OtherPrice").Value)) / QTtt, 4)
                End If

            End If
        Next
    End Function

    ''' <summary>
    ''' Recomputes each DGVINVOICER line from the quantities that SumQtyP and SumQtyM report for its
    ''' ProductItemR. For example, with QTA 12, QTM 10, PriceR 5 and QuantityR 4, QTACT is 2,
    ''' OtherPriceR is (2×5/10)×4 = 4, TotalDetailsR is 20, and NotesItemR is 4/12×100 = 33.33.
    ''' </summary>
    Public Function FillQuantityDetail()

        For Each Row As DataGridViewRow In DGVINVOICER.Rows
            ' Rows without an ItemIDR are left untouched.
            If IsDBNull(Row.Cells("ItemIDR").Value) Then
                Continue For
            End If

            Dim QTA As String = SumQtyP(Row.Cells("ProductItemR").Value)
            Dim QTM As String = SumQtyM(Row.Cells("ProductItemR").Value)
            Dim QTACT As String = Math.Round(Val(QTA) - Val(QTM), 4)
            ' A zero QTM or QTA sets the dependent figure to 0 instead of dividing by zero.
            If Val(QTM) = 0 Then
                Row.Cells("OtherPriceR").Value = 0
            Else
                Row.Cells("OtherPriceR").Value = Math.Round(((Val(QTACT) * Val(Row.Cells("PriceR").Value)) / Val(QTM)) * Val(Row.Cells("QuantityR").Value), 4)
            End If
            Row.Cells("TotalDetailsR").Value = Math.Round(Val(Row.Cells("QuantityR").Value) * Val(Row.Cells("PriceR").Value), 4)
            Row.Cells("NetDetailsR").Value = Math.Round(Val(Row.Cells("TotalDetailsR").Value) + Val(Row.Cells("DiscountDetailsR").Value) + Val(Row.Cells("OtherPriceR").Value), 4)
            If Val(QTA) = 0 Then
                Row.Cells("NotesItemR").Value = 0
            Else
                Row.Cells("NotesItemR").Value = Math.Round((Val(Row.Cells("QuantityR").Value) / Val(QTA)) * 100, 2)
            End If
        Next

    End Function

    ''' <summary>
    ''' When TxtPrice uses "*" as its password character, the price, total and other-price cells are
    ''' displayed as asterisks of the same length. Only the displayed text changes, not the cell
    ''' value.
    ''' </summary>
    Private Sub DGVINVOICER_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICER.CellFormatting

        Try
            If TxtPrice.PasswordChar = "*" Then
                If DGVINVOICER.Columns(e.ColumnIndex).Name.Equals("PriceR") Or
                DGVINVOICER.Columns(e.ColumnIndex).Name.Equals("TotalDetailsR") Or
                DGVINVOICER.Columns(e.ColumnIndex).Name.Equals("OtherPriceR") Then
                    If e.Value IsNot Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' A recalculation runs only for edits in the quantity or price columns, with BtnSave enabled
    ''' and a current row present.
    ''' </summary>
    Private Sub DGVINVOICER_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICER.CellValueChanged

        Try
            If BtnSave.Enabled = True Then
                If DGVINVOICER Is Nothing Then Exit Sub
                If DGVINVOICER.CurrentRow Is Nothing Then Exit Sub
                If e.ColumnIndex = DGVINVOICER.Columns("QuantityR").Index Or
                    e.ColumnIndex = DGVINVOICER.Columns("PriceR").Index Then

                    FillQuantityDetail()
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub DGVINVOICER_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICER.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' SR numbering works like SE in the expenses grid, stopping at the first row whose ItemName is
    ''' the marker string.
    ''' </summary>
    Private Sub DGVINVOICER_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICER.RowsAdded

        Try
            Dim i As Integer = 1
            For Each Row As DataGridViewRow In DGVINVOICER.Rows

                If Row.IsNewRow Then Continue For
                If Row.Cells("ItemName").Value = "================" Then Exit For
                Row.Cells("SR").Value = i
                i = i + 1
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICEC_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICEC.CellContentClick

    End Sub

    ''' <summary>
    ''' Masks the total, other-price and net columns under the same "*" rule as DGVINVOICER. It also
    ''' paints the SC cell of every formatted row, and any failure, such as a header index, is
    ''' swallowed.
    ''' </summary>
    Private Sub DGVINVOICEC_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICEC.CellFormatting
        Try
            If TxtPrice.PasswordChar = "*" Then
                If DGVINVOICEC.Columns(e.ColumnIndex).Name.Equals("TotalDetailsC") Or
                DGVINVOICEC.Columns(e.ColumnIndex).Name.Equals("OtherPriceC") Or
                DGVINVOICEC.Columns(e.ColumnIndex).Name.Equals("NetDetailsC") Then

                    If e.Value IsNot Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If

            DGVINVOICEC(DGVINVOICEC.Columns("SC").Index, DGVINVOICEC.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICEC(DGVINVOICEC.Columns("SC").Index, DGVINVOICEC.Rows(e.RowIndex).Index).Style.ForeColor = Color.White

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each row gets one background colour when ProductItemC is "0" and another otherwise. Unlike
    ''' the other grids, SC numbering runs over all rows, with no marker stop.
    ''' </summary>
    Private Sub DGVINVOICEC_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEC.RowsAdded
        Try
            Dim i As Integer = 1
            For Each Row As DataGridViewRow In DGVINVOICEC.Rows
                If Row.IsNewRow Then Continue For
                If Row.Cells("ProductItemC").Value = "0" Then
                    Row.DefaultCellStyle.BackColor = Color.FromArgb(255, 129, 129)
                Else
                    Row.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                End If
                Row.Cells("SC").Value = i
                i = i + 1
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' FillQuantityDetail runs last, so it works on whatever FillGridEx("N") and FillPriceExpress
    ''' have left in the grids.
    ''' </summary>
    Private Sub BtnAddCostPrice_Click(sender As Object, e As EventArgs) Handles BtnAddCostPrice.Click
        FillGridEx("N")
        FillPriceExpress()
        FillQuantityDetail()
    End Sub

    Private Sub BtnPrintDe_Click(sender As Object, e As EventArgs) Handles BtnPrintDe.Click
        BTNPRINTEDWORK()
    End Sub


    Private Sub CmbCostCenter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbCostCenter.KeyPress
    End Sub

    ''' <summary>
    ''' Ctrl opens FrmSearchData in mode "1". A returned NOR of "0" leaves the current cost center
    ''' unchanged, and any other value selects it.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FRMSM As New FrmSearchData
                FRMSM.Frm = "1"
                FRMSM.ShowDialog()
                If FRMSM.NOR = "0" Then
                Else
                    CmbCostCenter.SelectedValue = FRMSM.NOR
                End If
                CmbCostCenter.Focus()

            Case Keys.Enter
                TxtTimeProd.Focus()

        End Select
    End Sub

    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged

    End Sub

    Private Sub TxtTimeProd_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTimeProd.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameProvider.Focus()

        End Select
    End Sub

    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the UI language on focus. Any other language value
    ''' leaves the layout as it is.
    ''' </summary>
    Private Sub CmbNameProvider_GotFocus(sender As Object, e As EventArgs) Handles CmbNameProvider.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub


    ''' <summary>
    ''' Ctrl opens the provider search with TypeCus 0. A blank result returns focus here, and
    ''' otherwise both the selected value and the text are set from the result.
    ''' </summary>
    Private Sub CmbNameProvider_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameProvider.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNote.Focus()
            Case Keys.ControlKey
                Dim FRMS As New Purchases.FrmSearchProviderAll
                FRMS.TypeCus = 0
                FRMS.ShowDialog()
                If FRMS.CustSearchNo.Trim = "" Then
                    CmbNameProvider.Focus()
                Else
                    CmbNameProvider.SelectedValue = FRMS.CustSearchNo
                    CmbNameProvider.Text = FRMS.CustSearchName
                End If
        End Select
    End Sub
End Class
