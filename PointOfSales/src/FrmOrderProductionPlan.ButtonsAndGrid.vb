' Handles the buttons and detail grid of a production plan document: entering edit mode,
' validating the header, and adding or merging item lines. An added item passes ValidationsData,
' and IsValis then looks in DGVINVOICE for a row with the same item, warehouse and batch. A match
' is updated through EditInvoice; otherwise a new row goes into the bound DataTable TbD, after
' which FillData refreshes the combo columns and RowsAdded renumbers the rows. The code shares
' form state: X is the edit-mode flag, DeleteROW holds a row index as text or "" when no row is
' chosen for replacement, and DateBefer and RecordBefer hold values captured when editing starts.
' Validations also checks the raw-material grid DGVINVOICER against stock in the Quantity table.
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    Private Sub BTNEDITRECORD()
        ' Editing needs a document already loaded, so an empty document number stops here.
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Without permission 581 the user must pass the PIN dialog, and a P value of 0 from that
        ' dialog cancels editing.
        If (ClsPer.HasPermission(PermissionString, 581) = False) Then

            Dim f As New Classes.FrmConfimPasswordPIN
            f.ShowDialog()
            If f.P = 0 Then Exit Sub

        End If

        ' X is set True here and False in BTNUNDORECORD, so it marks whether the form is in edit
        ' mode.
        X = True
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
        ' Records the start date text and grid row count as they were before any change.
        DateBefer = DTStart.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub

    Function Validations() As Boolean
        ' The checks run in order and the first failure shows its message and returns False;
        ' passing all of them leaves the default True.
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        ElseIf DTStart.Value.GetValueOrDefault().Date > DtEnd.Value.GetValueOrDefault().Date Then
            MessageBox.Show(Clsmain.GetMsg("DateMaxProduction"), Clsmain.GetMsg("HeaderRepN"))
            DtEnd.Focus()
            Return False
        ElseIf ValtionItemFound() = False Then
            Validations = False
            MessageBox.Show(Clsmain.GetMsg("NotFoundItemWarehouse"), Clsmain.GetMsg("HeaderRepN"))
            ' Switches to the second tab so the source warehouse combo can take focus.
            TabControl1.SelectedIndex = 1
            CmbWarehouseFrom.Focus()
            Exit Function

        ElseIf TxtInvoiceNo.ReadOnly = False Then
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 27, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) <> "0" Then
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                Return False
            Else
            End If
        End If

    End Function
    ''' <summary>
    ''' Reads the source warehouse from the first real row of DGVINVOICER only and ignores the
    ''' remaining rows.
    ''' </summary>
    Sub ShowWarehouseFrom()
        For Each GridRow As DataGridViewRow In DGVINVOICER.Rows
            If GridRow.IsNewRow = False Then
                CmbWarehouseFrom.SelectedValue = GridRow.Cells("WarehouseIDR").Value
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' For each raw-material row with an item id, counts Quantity rows matching the item, the
    ''' source warehouse, the branch and the batch, doubling single quotes in the item and batch
    ''' text; a count of "0" or any exception returns False, and an empty grid returns True.
    ''' </summary>
    Function ValtionItemFound() As String
        Try
            ValtionItemFound = True

            For Each ROW As DataGridViewRow In DGVINVOICER.Rows
                If Convert.ToString(ROW.Cells("ItemIDR").Value) <> "" Then

                    If Clsmain.MaxAccount("Select  Count(*) from Quantity where ItemID=N'" & Convert.ToString(ROW.Cells("ItemIDR").Value).Replace("'", "''") & "' and WareHouseID=" & CmbWarehouseFrom.SelectedValue & " and BranchID=" & BranchID & " and BatchNo='" & Convert.ToString(ROW.Cells("BatchNoR").Value).Replace("'", "''") & "'") = "0" Then
                        Return False
                    End If
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub

    Private Sub BTNUNDORECORD()
        Dim Mass4 As String

        ' The No button is the default, so pressing Enter keeps the edits.
        Mass4 = (MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign))
        If Mass4 = vbYes Then
            ' Confirming leaves edit mode, re-enables the buttons and reloads the last record,
            ' dropping unsaved changes.
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()

        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Updates one DGVINVOICE row from the entry controls; when DeleteROW is set the entered
    ''' quantities replace the row's values, otherwise they are added to the row found by IsValis.
    ''' </summary>
    Function EditInvoice(ByVal ROW As Integer)
        Try

            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text

                ' An empty batch keeps the plain item name, otherwise the batch is appended as
                ' "name # batch".
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue

                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                ' Total is quantity times price rounded to 4 places, and net is that total minus
                ' the line discount.
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value)), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value)) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)

                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtPriceCost.Text), 4)

                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = Val(TxtQty.Text)
            Else

                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text

                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                ' Merging adds to the stored quantity: a row holding 5 with 3 entered and price 2
                ' becomes 8, total 16, and net 16 minus the discount.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)

                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value)), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value)) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtPriceCost.Text), 4)
                ' OtherPrice grows along with Quantity so it follows the entered quantity.
                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value + Val(TxtQty.Text)
            End If

            ' ClearText runs only on success, because an exception jumps past it and the entry
            ' fields keep their values.
            ClearText()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Clears the quantity, cost and item fields plus the per-item serial and notes holders;
    ''' TxtQtyFill and the unit, warehouse and batch combos keep their values.
    ''' </summary>
    Sub ClearText()
        TxtQty.Text = ""
        TxtPriceCost.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        SerialNoR = "" : NotesItemR = ""
    End Sub
    ''' <summary>
    ''' Copies the stored unit and warehouse ids into the combo columns so each row displays them;
    ''' the new-row placeholder is skipped.
    ''' </summary>
    Private Sub FillData()
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If ROW.IsNewRow = False Then
                ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the index, as text, of the first DGVINVOICE row matching item, warehouse and batch,
    ''' or "" when none matches or the loop throws; BtnAddItem_Click uses this to merge duplicates
    ''' instead of adding rows.
    ''' </summary>
    Public Function IsValis(i As String, i1 As String, i2 As String) As String
        Try
            IsValis = ""
            Dim ROW As DataGridViewRow
            For Each ROW In DGVINVOICE.Rows
                If ROW.Cells("ItemID").Value = i And ROW.Cells("WareHouseID").Value = i1 And ROW.Cells("BatchNo").Value = i2 Then
                    Return ROW.Cells("ItemID").RowIndex.ToString
                End If
            Next
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Works like IsValis but on the raw-material grid, matching by unit instead of warehouse.
    ''' </summary>
    Public Function IsValis1(i As String, i1 As String, i2 As String) As String
        Try
            IsValis1 = ""
            Dim ROW As DataGridViewRow
            For Each ROW In DGVINVOICER.Rows
                If ROW.Cells("ItemIDR").Value = i And ROW.Cells("UnitIDR").Value = i1 And ROW.Cells("BatchNoR").Value = i2 Then
                    Return ROW.Cells("ItemIDR").RowIndex.ToString
                End If
            Next
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Sums quantity times QuantityFull over DGVINVOICE rows matching item, warehouse and batch:
    ''' rows of 2×6 and 1×6 give 18, and no match gives 0.
    ''' </summary>
    Function SumQty(i As String, i1 As String, i2 As String)
        Try
            SumQty = 0
            Dim ROW As DataGridViewRow
            For Each ROW In DGVINVOICE.Rows
                If ROW.Cells("ItemID").Value = i And ROW.Cells("WareHouseID").Value = i1 And ROW.Cells("BatchNo").Value = i2 Then
                    SumQty = (Val(ROW.Cells("Quantity").Value) * Val(ROW.Cells("QuantityFull").Value)) + Val(SumQty)
                End If
            Next
        Catch ex As Exception
        End Try

    End Function
    Function ValidationsData() As Boolean
        ValidationsData = True
        ' Checks run in order with the first failure returning False: the item must exist, not
        ' have StatsItems "1", have a name, unit and warehouse, and not be stopped for that
        ' warehouse and batch.
        If Clsmain.GetEnter4("Items", "ItemID", "ItemID", CmbItemNo.Text) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            Return False
        ElseIf Clsmain.GetEnter4("Items", "StatsItems", "ItemID", CmbItemNo.Text) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        ElseIf Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            Return False
        ElseIf Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            Return False
        ElseIf (CmbWarehoseName.Text.Trim) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Return False
        ElseIf Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then

            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        ElseIf Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Return False
        ElseIf Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            Return False
        ElseIf Clsmain.GetEnter4("Items", "TypeItems", "ItemID", CmbItemNo.Text) <> 4 Then
            MessageBox.Show(Clsmain.GetMsg("AddOnlyProduation"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        Else

        End If
    End Function
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        Dim SaveInv As Integer = 0

        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If

        Try
            If ValidationsData() Then

                ' With a row chosen for replacement, that row is overwritten; DeleteROW is still
                ' set afterward, so the merge-or-add branch below is skipped.
                If DeleteROW <> "" Then
                    EditInvoice(DeleteROW)
                End If

                If DeleteROW = "" Then

                    ' A new row is added only when no row with the same item, warehouse and batch
                    ' exists.
                    If IsValis(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Then

                        'Case New Row 
                        Dim NewItemRow As DataRow = TbD.NewRow
                        NewItemRow("ItemID") = CmbItemNo.Text

                        If CmbBatchNo.SelectedValue = "" Then
                            NewItemRow("CmbItemNameD") = CmbItemName.Text
                        Else
                            NewItemRow("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If
                        NewItemRow("UnitID") = CmbUnitName.SelectedValue
                        NewItemRow("WarehouseID") = Val(CmbWarehoseName.SelectedValue)

                        NewItemRow("Quantity") = Val(TxtQty.Text)
                        NewItemRow("QuantityBouns") = 0
                        ' A new line starts with zero price, discount, totals and cost, OfferItem
                        ' 1 and ProductItem 0, and OtherPrice equals the quantity.
                        NewItemRow("Price") = 0
                        NewItemRow("DiscountDetails") = 0
                        NewItemRow("TotalDetails") = 0
                        NewItemRow("NetDetails") = 0

                        NewItemRow("QuantityFull") = Val(TxtQtyFill.Text)
                        NewItemRow("CostPrice") = 0
                        NewItemRow("OtherPrice") = Val(TxtQty.Text)
                        NewItemRow("OfferItem") = 1
                        NewItemRow("ProductItem") = 0
                        NewItemRow("SerialNo") = ""
                        NewItemRow("NotesItem") = ""
                        NewItemRow("BatchNo") = CmbBatchNo.SelectedValue
                        TbD.Rows.Add(NewItemRow)
                        ' Rebinding the grid to TbD shows the added row, and MoveRow then selects
                        ' the last row.
                        DGVINVOICE.DataSource = TbD

                        ClearText()
                        CmbItemNo.Text = "" : CmbItemName.Text = ""
                        MoveRow()
                    Else
                        EditInvoice(IsValis(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                    End If
                End If

                Call FillData()
                ' DeleteROW is cleared only after a successful validation, so the next add goes
                ' back to merge-or-add.
                DeleteROW = ""
                CmbItemNo.Focus()
            End If
            ' FillPriceMatrila runs and the batch controls are hidden after every attempt, even
            ' when validation failed.
            FillPriceMatrila()

            LblBatchNo.Visible = False
            CmbBatchNo.Visible = False
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Puts the current cell in the first column of the last grid row; any exception is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim NN As Integer
                NN = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, NN)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Renumbers the S column from 1 over all real rows each time rows are added, so a rebind or
    ''' merge never leaves gaps.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try

            Dim Count As Integer = 1
            For Each GridRow As DataGridViewRow In DGVINVOICE.Rows
                If GridRow.IsNewRow = False Then
                    GridRow.Cells("S").Value = Count
                    Count = Count + 1
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub
    Sub BTNFINDRECORD()

        ' The report form takes this form's MDI parent before this form closes, then is shown in
        ' its place.
        Dim FI As New FrmReportOfProductionPlan
        FI.MdiParent = Me.MdiParent
        Me.Close()
        FI.Show()

    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub


    ''' <summary>
    ''' Printing is handled by BTNPRINTED.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

End Class
