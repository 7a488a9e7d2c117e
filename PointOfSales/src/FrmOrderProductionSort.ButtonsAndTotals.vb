' Drives the toolbar, keyboard shortcuts and line editing of a production-order form. It switches
' between a browse mode and an edit mode by toggling the buttons, the grid layout, and the
' editable state of text boxes, combo boxes and grid columns. Invoice lines are loaded from the
' grid into the entry controls or deleted from their bound table. The materials, expenses and
' product grids are summed column by column to build the total rows added to TbR and TbE. Save
' runs Validations and several fill steps before SaveRecord, and delete asks for confirmation and,
' where needed, a PIN.
Imports BasicDataSystem.ClsClasses
Imports PointOfSales.Classes
Imports Reports.Ds_all
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports SellaFen_EInvoice.ClsEInvoiceFatoora
Imports PointOfSales.ClsPer
Imports System.IO.Ports
Imports ECRLIB

Partial Public Class FrmOrderProductionSort
    Inherits Form

    ''' <summary>
    ''' Shows the 1-based position of the selected LisNo entry out of the total, and enables the
    ''' navigation buttons for the directions that still have records. For example, with 3 items and
    ''' index 0 the label reads position 1 of 3, First/Previous are disabled and Next/Last are
    ''' enabled. With no items, SelectedIndex is -1, so the label shows 0 of 0, both directions are
    ''' disabled and CLEARDATA blanks the form.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim Count, i As Integer
            Dim mvForward, mvBack As Boolean
            Count = LisNo.Items.Count
            i = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = GetMsg("FromN") & i.ToString & GetMsg("ToN") & Count.ToString
            mvForward = False
            mvBack = False
            If LisNo.SelectedIndex > 0 Then mvBack = True
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then mvForward = True
            BtnFirst.Enabled = mvBack
            BtnPrevious.Enabled = mvBack
            BtnNext.Enabled = mvForward
            BtnLast.Enabled = mvForward
            If Count = 0 Then CLEARDATA()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons. Used when entering edit mode so the user cannot move
    ''' to another record mid-edit.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    ''' <summary>
    ''' Re-enables all four navigation buttons together. RecordCount can later narrow them to the
    ''' directions that actually have records.
    ''' </summary>
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    ''' <summary>
    ''' Shared by the quantity, bonus, price and cost fields. It accepts digits (ASCII 48 to 57),
    ''' the period (46) and backspace (8). Any other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPriceCost.KeyPress, TxtPrice.KeyPress, TxtBounQty.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        Else
            If (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the per-unit quantity for the item, unit and branch from UnitsItems. Both the price
    ''' and the cost price boxes receive the same PricsItems result, rounded to 4 decimals.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtPrice.Text = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
        TxtPriceCost.Text = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
    End Sub

    ''' <summary>
    ''' Acts only in edit mode, which is when Save is enabled. A click on the Delete column removes
    ''' the line. A click anywhere else loads that line into the entry controls so it can be
    ''' changed.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If (BtnSave.Enabled = True) Then
                DeleteROW = ""
                ' Keeps the clicked row index as text. It is converted back when used as a Rows
                ' index below and is reset to empty once the row is gone.
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    Dim resulr As String
                    ' The second button is the default, so pressing Enter answers No and a stray
                    ' keypress does not delete the line.
                    resulr = MessageBox.Show(GetMsg("DeleteN"), (GetMsg("HeaderRepN")), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                    If resulr = vbYes Then
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' After the bound row is deleted, these calls rebuild the grid, clear the
                        ' entry fields and recompute prices and totals, so the footer reflects the
                        ' removed line.
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                        FillPriceMatrila()
                        SUMTotal()

                    End If


                Else
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString()
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString()
                    ' The item's Leave handler runs before the unit is assigned, so the controls
                    ' that depend on the item are refreshed first.
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    ' The unit handler also overwrites the price boxes with the current catalogue
                    ' price. The row's own stored price and cost are written back afterwards,
                    ' which is why those two lines come last.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString()
                    ' The batch list is filled for this item, branch and warehouse before the
                    ' row's batch is selected. Otherwise SelectedValue would have no matching
                    ' entry.
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString()
                    TxtQty.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString()), 2)
                    TxtBounQty.Text = DGVINVOICE.CurrentRow.Cells("QuantityBouns").Value.ToString
                    TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString()), 4)
                    TxtPriceCost.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString()), 4)
                    TxtQty.Focus()

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError stops the DataGridView from showing its default error dialog when a cell
    ''' value cannot be converted.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Maps F2 New, F3 Edit, F4 Print, F5 Save, F6 Undo, F7 Find, F8 Delete and Escape Close. Each
    ''' key works only while its button is enabled, so shortcuts follow the same mode and permission
    ''' state as the toolbar. The function has no Return, so it yields False and the key still goes
    ''' on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETERECORDmESSGE()
            Else

            End If
        End If

        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                NEWRECORD()
            Else

            End If

        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else

            End If

            'Find Button
        End If
        If keyData = Keys.F7 Then
            If BtnFind.Enabled = True Then
                BTNFINDRECORD()
            Else

            End If

            'EDIT Button
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNEDITRECORD()
            Else

            End If
            'print Button
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()

            Else

            End If
            'Save Button
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            Else

            End If
            'Close FORM
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            Else


            End If
        End If

    End Function

    ''' <summary>
    ''' Puts the form into browse mode. Save, Undo and add-cost are disabled, the other commands are
    ''' enabled, the invoice grid fills the form, and every text box and combo box is disabled. The
    ''' expense and material grid columns become read-only.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnPrintDe.Enabled = True
        BtnAddCostPrice.Enabled = False
        BtnEditPrice.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' Permissions are applied after the blanket enabling above, so any button the user lacks
        ' rights to ends up disabled.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        DGVINVOICEE.Columns("Amount").ReadOnly = True
        DGVINVOICEE.Columns("Notes").ReadOnly = True
        DGVINVOICER.Columns("QuantityR").ReadOnly = True
        DGVINVOICER.Columns("CmbWarehouse").ReadOnly = True
        DGVINVOICER.Columns("PriceR").ReadOnly = True
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ' Edit Price stays available only while the first update-price option is selected.
        ' CmbUpdatePrice_SelectedIndexChanged applies the same rule.
        If CmbUpdatePrice.SelectedIndex = 0 Then
            BtnEditPrice.Enabled = True
        Else
            BtnEditPrice.Enabled = False
        End If


    End Sub
    Private Sub CmbUpdatePrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUpdatePrice.SelectedIndexChanged
        If CmbUpdatePrice.SelectedIndex = 0 Then
            BtnEditPrice.Enabled = True
        Else
            BtnEditPrice.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Puts the form into edit mode, the reverse of BTNENABLEDTRUE. It enables Save and Undo,
    ''' disables navigation and the other commands, docks the grid at the bottom without headers,
    ''' and enables all inputs before narrowing some of them by permission.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnPrintDe.Enabled = False
        BtnAddCostPrice.Enabled = True
        BtnEditPrice.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' Permission 739 decides whether the invoice number can be typed. Permission 740 decides
        ' whether the date can be changed.
        If HasPermission(PermissionString, 739) = CBool("False") Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTInvoice.Enabled = HasPermission(PermissionString, 740)
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        DGVINVOICEE.Columns("Amount").ReadOnly = False
        DGVINVOICEE.Columns("Notes").ReadOnly = False
        DGVINVOICER.Columns("QuantityR").ReadOnly = False
        DGVINVOICER.Columns("CmbWarehouse").ReadOnly = False
        DGVINVOICER.Columns("PriceR").ReadOnly = False
        ' A non-"0" CostCenterPosID locks the cost center combo to that value. When X is False, as
        ' set by NEWRECORD, the value is also assigned. Otherwise the combo stays editable and a
        ' new record starts at 0.
        If CostCenterPosID <> "0" Then
            If X = False Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
        Else
            If X = False Then
                CmbCostCenter.SelectedValue = 0
            End If


        End If
        ClearText()
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False


    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, recursing into each child before checking its type. Text
    ''' boxes and combo boxes nested in panels or tabs are disabled as well.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox. It recursively enables every nested text box and combo box.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' Starts a new order. X is cleared first so that BtnEnableFalse assigns the default cost
    ''' center. The code comes from MaxRecord2 over AllInvoices. The visible invoice number comes
    ''' from MaxRecord8, scoped by FrmValue, BranchID and FinancialID. Date and time are stamped
    ''' from Now.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 28, "BranchID", BranchID, "FinancialID", FinancialID)
            FillGridAdju()
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            ' Edit mode is entered before FillGridEx and the focus calls, so the target controls
            ' are already enabled when focused.
            BtnEnableFalse()
            FillGridEx("N")
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            Call PerPrice()
            CmbUpdatePrice.SelectedIndex = 0
            CmbNameProvider.SelectedValue = 0

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the text of text boxes and combo boxes that sit directly on the form, since
    ''' Me.Controls is not walked recursively. It also resets the counter and balance labels to 0.
    ''' </summary>
    Private Sub CLEARDATA()
        Dim CTR As Control
        For Each CTR In Me.Controls
            If TypeOf CTR Is TextBox Or TypeOf CTR Is ComboBox Then CTR.Text = ""
        Next
        Me.LblProviderBalance.Text = 0
        Me.LblID.Text = 0
        Me.LblCountNo.Text = 0
        Me.LbLItemQty.Text = 0
        Me.LblCopyNo.Text = 0
        Me.LblReturnInNo.Text = 0

    End Sub
    ''' <summary>
    ''' Sums the column named by TF across material rows whose ProductItemR equals ItemNoR. A
    ''' Nothing TF is treated as an empty column name. Rows without an ItemIDR are skipped.
    ''' </summary>
    Public Function SUMTotalPrice(ItemNoR As String, TF As String) As Object
        SUMTotalPrice = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(row.Cells("ItemIDR").Value) Then

            Else
                If ItemNoR = row.Cells("ProductItemR").Value Then
                    SUMTotalPrice = Val(row.Cells(If(TF Is Nothing, "", TF) & IIf(If(TF Is Nothing, "", TF) Is Nothing, "", "")).Value) + Val(SUMTotalPrice)
                End If
            End If
        Next
        Return SUMTotalPrice
    End Function

    ''' <summary>
    ''' Returns Quantity plus QuantityBouns from the first invoice row whose ItemID matches, for
    ''' example 5 and 1 giving 6. Later duplicates of the same item are ignored because of Exit For,
    ''' and 0 is returned when nothing matches.
    ''' </summary>
    Public Function SumQtyP(i As String) As String
        Try
            SumQtyP = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = i Then
                    SumQtyP = Val(row.Cells("Quantity").Value) + Val(row.Cells("QuantityBouns").Value)
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try


        Return SumQtyP
    End Function
    ''' <summary>
    ''' Adds up QuantityR over every material row linked to product i. For example, two rows of 2
    ''' and 3 give 5. Any exception leaves whatever partial sum was reached.
    ''' </summary>
    Public Function SumQtyM(i As String) As String
        Try
            SumQtyM = 0
            For Each row As DataGridViewRow In DGVINVOICER.Rows
                If row.Cells("ProductItemR").Value = i Then
                    SumQtyM = Val(row.Cells("QuantityR").Value) + Val(SumQtyM)
                End If
            Next
        Catch ex As Exception

        End Try


        Return SumQtyM
    End Function
    ''' <summary>
    ''' Totals column T over all material rows. Rows with no ItemIDR, such as the separator and
    ''' total rows from ADDTotal, are skipped, so they are not counted again.
    ''' </summary>
    Public Function SUMTotalM(T As String) As Object
        SUMTotalM = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(row.Cells("ItemIDR").Value) Then

            Else
                SUMTotalM = Val(row.Cells(If(T Is Nothing, "", T) & IIf(If(T Is Nothing, "", T) Is Nothing, "", "")).Value) + Val(SUMTotalM)
            End If
        Next
        Return SUMTotalM
    End Function
    ''' <summary>
    ''' Totals column T over the invoice grid, skipping DBNull cells. Val turns non-numeric text
    ''' into 0.
    ''' </summary>
    Public Function SUMTotalP(T As String) As Object
        SUMTotalP = 0
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(row.Cells(If(T Is Nothing, "", T) & IIf(If(T Is Nothing, "", T) Is Nothing, "", "")).Value) Then
            Else
                SUMTotalP = Val(row.Cells(If(T Is Nothing, "", T) & IIf(If(T Is Nothing, "", T) Is Nothing, "", "")).Value) + Val(SUMTotalP)
            End If
        Next
        Return SUMTotalP
    End Function
    ''' <summary>
    ''' Totals column T over the expense grid. DBNull cells, such as the separator row, are skipped,
    ''' as is the row already labelled with the total caption, so an existing total row is not added
    ''' into itself.
    ''' </summary>
    Public Function SUMTotalNE(T As String) As Object
        SUMTotalNE = 0
        For Each row As DataGridViewRow In DGVINVOICEE.Rows
            If IsDBNull(row.Cells(If(T Is Nothing, "", T) & IIf(If(T Is Nothing, "", T) Is Nothing, "", "")).Value) Then
            Else
                If row.Cells("CostName").Value <> GetMsg("TotalN") Then
                    SUMTotalNE = Val(row.Cells(If(T Is Nothing, "", T) & IIf(If(T Is Nothing, "", T) Is Nothing, "", "")).Value) + Val(SUMTotalNE)
                End If
            End If
        Next
        Return SUMTotalNE
    End Function

    ''' <summary>
    ''' Appends a separator row and a total row to TbR. Quantities are rounded to 2 decimals and
    ''' amounts to 4, and the NotesItemR total is written as a percentage string.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim nRow As DataRow
            nRow = TbR.NewRow
            nRow("ItemName") = "================"
            nRow("Unit") = "====="
            TbR.Rows.Add(nRow)
            nRow = TbR.NewRow
            nRow("ItemName") = GetMsg("TotalN")
            nRow("QuantityR") = Math.Round(Val(SUMTotalM("QuantityR")), 2)
            nRow("TotalDetailsR") = Math.Round(Val(SUMTotalM("TotalDetailsR")), 4)
            nRow("OtherPriceR") = Math.Round(Val(SUMTotalM("OtherPriceR")), 4)
            nRow("QuantityBounsR") = Math.Round(Val(SUMTotalM("QuantityBounsR")), 2)
            nRow("NotesItemR") = Math.Round(Val(SUMTotalM("NotesItemR")), 2) & " % "
            TbR.Rows.Add(nRow)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds the expense total rows only in browse mode. While Save is enabled the expense grid is
    ''' editable, and a total row there would be mixed into the entered amounts.
    ''' </summary>
    Private Sub ADDTotalEx()
        Try
            If BtnSave.Enabled = True Then Exit Sub
            Dim nRow As DataRow
            nRow = TbE.NewRow
            nRow("CostName") = "================"
            TbE.Rows.Add(nRow)
            nRow = TbE.NewRow
            nRow("CostName") = GetMsg("TotalN")
            nRow("Amount") = Math.Round(Val(SUMTotalNE("Amount")), 2)
            TbE.Rows.Add(nRow)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Saves only when Validations passes and at least one invoice line exists. The three fill
    ''' steps always run before SaveRecord, in this order.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                FillPriceExpress()
                FillQuantityDetail()
                FillQuantityAcual()


                SaveRecord()
            Else
                MessageBox.Show((GetMsg("ENTREITEMN")), (GetMsg("HeaderRepN")))

            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletion needs a loaded record and a Yes answer, with No as the default. A user without
    ''' permission 581 must also pass the PIN dialog, whose P flag must be True, before DeleteRecord
    ''' runs.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled = True Then
            If Not TxtID.Text = "" Then
                Dim resulr As String
                resulr = MessageBox.Show(GetMsg("DeleteDocN"), (GetMsg("HeaderRepN")), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If resulr = vbYes Then

                    If Not HasPermission(PermissionString, 581) Then
                        Dim Fm As New FrmConfimPasswordPIN
                        Fm.ShowDialog()
                        If Fm.P = False Then
                            Exit Sub
                        End If

                    End If
                    Call DeleteRecord()

                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show((GetMsg("SelectDeleteDocN")), (GetMsg("HeaderRepN")))

            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

End Class
