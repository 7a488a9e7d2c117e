' Handles the editing side of a production-sorting order form: entering edit mode, validating the
' document header and each item line, and adding or merging item lines into the grid. An item line
' either overwrites the row named by DeleteROW or, when DeleteROW is empty, merges into an
' existing row with the same item, warehouse and batch, or else becomes a new row of the TbD table
' bound to DGVINVOICE. After each add, FillData copies IDs into the display columns and the totals
' and detail helpers are refreshed. The shared flag X is set when editing begins and cleared on
' undo.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Security
Imports ECRLIB
Imports Classes

Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the invoice list before recounting, so the count reflects the freshly loaded data.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    ''' <summary>
    ''' Enters edit mode for the loaded document. It refuses when no document number is shown, and
    ''' asks for a PIN when permission 581 is missing.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Return
        End If
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Using C As New FrmConfimPasswordPIN
                C.ShowDialog()
                ' A P of 0 from the PIN dialog means it was not confirmed, so edit mode is never
                ' entered.
                If C.P = 0 Then Return
            End Using
        End If
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        X = True
        BtnEnableFalse()
        FillGridEx("S")
        CmbItemNo.Focus()
        ' Keeps the document date and grid row count as they were when editing began.
        DateBefer = DTInvoice.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' Checks the document header before saving. Each failing check shows its message and focuses
    ''' the offending control.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If

        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Return False
        End If

        ' The document date must lie between the beginning and ending dates of the current
        ' financial year, both looked up through GetEnter4.
        If DTInvoice.Text > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID) Or DTInvoice.Text < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If

        ' Rows with a DBNull ItemIDR are skipped. For the rest, the quantity summed by SumQtyM
        ' must not exceed the one from SumQtyP for the same product item.
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(row.Cells("ItemIDR").Value) Then
            Else
                Dim NoP As String = SumQtyP(row.Cells("ProductItemR").Value)
                Dim Nom As String = SumQtyM(row.Cells("ProductItemR").Value)
                If Val(Nom) > Val(NoP) Then
                    MessageBox.Show(Clsmain.GetMsg("QtySorted") & vbCrLf & Clsmain.GetMsg("ItemNo") & row.Cells("ProductItemR").Value, Clsmain.GetMsg("HeaderRepN"))
                    ' Setting the result to False instead of returning means the checks below
                    ' still run and may show their own messages. The result stays False either
                    ' way.
                    Validations = False
                    Exit For
                End If
            End If
        Next
        ' The duplicate-number check runs only while the number box is editable. GetCount9 must
        ' report "0" invoices with FrmValue 28 and this branch, financial year and number.
        If TxtInvoiceNo.ReadOnly <> True Then
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 28, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                Return False
            End If
        End If
        ' A cost center is required only when the SelectCostCenterID setting is "True" and none
        ' has been picked (selected value "0").
        If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
            CmbCostCenter.Focus()
            Return False
        End If
    End Function
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BTNUNDORECORD()

        Dim Msgresulat As String
        ' MessageBox.Show returns a DialogResult, and 6 is DialogResult.Yes. Button2 (No) is the
        ' default, so pressing Enter does not undo.
        Msgresulat = MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If Msgresulat = 6 Then

            ' Leaving edit mode re-enables the buttons and reloads the last record, which discards
            ' the unsaved changes in the grid.
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
            Return
        End If

    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the entry controls into grid row ROW. When DeleteROW is set, the row is replaced with
    ''' the entered values. Otherwise the entered quantities are added to the row's existing ones.
    ''' Any exception is swallowed and skips ClearText. Nothing is assigned to the return value.
    ''' </summary>
    Public Function EditInvoice(ROW As Integer) As Object
        Try

            If DeleteROW <> "" Then
                DGVINVOICE.Item("ItemID", ROW).Value = CmbItemNo.Text
                ' With a batch selected, the display name gets the batch appended. For example,
                ' name "Bolt" and batch "B7" give "Bolt # B7".
                If Me.CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Item("CmbItemNameD", ROW).Value = CmbItemName.Text
                Else
                    DGVINVOICE.Item("CmbItemNameD", ROW).Value = CmbItemName.Text + " # " & Me.CmbBatchNo.SelectedValue
                End If
                DGVINVOICE.Item("UnitID", ROW).Value = Me.CmbUnitName.SelectedValue
                DGVINVOICE.Item("WarehouseID", ROW).Value = Me.CmbWarehoseName.SelectedValue
                DGVINVOICE.Item("BatchNo", ROW).Value = Me.CmbBatchNo.SelectedValue
                DGVINVOICE.Item("Quantity", ROW).Value = Val(TxtQty.Text)
                DGVINVOICE.Item("QuantityBouns", ROW).Value = Val(TxtBounQty.Text)

                DGVINVOICE.Item("Price", ROW).Value = Math.Round(Val(Me.TxtPrice.Text), 4)
                DGVINVOICE.Item("TotalDetails", ROW).Value = Math.Round(Val(DGVINVOICE.Item("Quantity", ROW).Value) * Val(DGVINVOICE.Item("Price", ROW).Value), 4)
                ' Net is quantity times price minus the row's discount, rounded to 4 places. For
                ' example, 8 × 2.5 − 1 gives 19.
                DGVINVOICE.Item("NetDetails", ROW).Value = Math.Round(Val(Val(DGVINVOICE.Item("Quantity", ROW).Value) * Val(DGVINVOICE.Item("Price", ROW).Value) - Val(DGVINVOICE.Item("DiscountDetails", ROW).Value)), 4)
                DGVINVOICE.Item("QuantityFull", ROW).Value = Val(Me.TxtQtyFill.Text)
                DGVINVOICE.Item("CostPrice", ROW).Value = Math.Round(Val(Me.TxtPriceCost.Text), 4)
                ' In replace mode OtherPrice mirrors the entered quantity. In merge mode it
                ' accumulates it.
                DGVINVOICE.Item("OtherPrice", ROW).Value = Val(TxtQty.Text)
            Else
                DGVINVOICE.Item("ItemID", ROW).Value = CmbItemNo.Text
                If Me.CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Item("CmbItemNameD", ROW).Value = CmbItemName.Text
                Else
                    DGVINVOICE.Item("CmbItemNameD", ROW).Value = CmbItemName.Text + " # " & Me.CmbBatchNo.SelectedValue
                End If

                DGVINVOICE.Item("UnitID", ROW).Value = Me.CmbUnitName.SelectedValue
                DGVINVOICE.Item("WarehouseID", ROW).Value = Me.CmbWarehoseName.SelectedValue
                DGVINVOICE.Item("BatchNo", ROW).Value = Me.CmbBatchNo.SelectedValue
                ' Merge mode: an existing quantity of 5 plus an entered 3 gives 8. The totals
                ' below then use the new quantity with the newly entered price.
                DGVINVOICE.Item("Quantity", ROW).Value = DGVINVOICE.Item("Quantity", ROW).Value + Val(TxtQty.Text)
                DGVINVOICE.Item("QuantityBouns", ROW).Value = DGVINVOICE.Item("QuantityBouns", ROW).Value + Val(TxtBounQty.Text)
                DGVINVOICE.Item("Price", ROW).Value = Math.Round(Val(Me.TxtPrice.Text), 4)
                DGVINVOICE.Item("TotalDetails", ROW).Value = Math.Round(Val(DGVINVOICE.Item("Quantity", ROW).Value) * Val(DGVINVOICE.Item("Price", ROW).Value), 4)
                DGVINVOICE.Item("NetDetails", ROW).Value = Math.Round(Val(Val(DGVINVOICE.Item("Quantity", ROW).Value) * Val(DGVINVOICE.Item("Price", ROW).Value) - Val(DGVINVOICE.Item("DiscountDetails", ROW).Value)), 4)
                DGVINVOICE.Item("QuantityFull", ROW).Value = Val(Me.TxtQtyFill.Text)
                DGVINVOICE.Item("CostPrice", ROW).Value = Math.Round(Val(Me.TxtPriceCost.Text), 4)
                DGVINVOICE.Item("OtherPrice", ROW).Value = DGVINVOICE.Item("OtherPrice", ROW).Value + Val(TxtQty.Text)
            End If
            ClearText()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Empties the entry fields and the serial number. The unit, warehouse and batch selections are
    ''' left as they are.
    ''' </summary>
    Public Sub ClearText()
        Me.TxtQty.Text = ""
        Me.TxtBounQty.Text = ""
        Me.TxtPrice.Text = ""
        Me.TxtPriceCost.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        SerialNoR = ""
    End Sub

    ''' <summary>
    ''' Copies the stored unit and warehouse IDs into the combo-box columns so each row shows its
    ''' names. The placeholder new row is skipped.
    ''' </summary>
    Private Sub FillData()

        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.IsNewRow Then

            Else
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
                row.Cells("CmbWare").Value = row.Cells("WarehouseID").Value
            End If

        Next
    End Sub

    ''' <summary>
    ''' Finds the first grid row matching item i, warehouse i2 and batch i3, and returns its index
    ''' as a string. It returns "" when no row matches or when a comparison throws.
    ''' </summary>
    Public Function IsValis(ByVal i As String, ByVal i2 As String, ByVal i3 As String) As String
        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = i And row.Cells("WareHouseID").Value = i2 And row.Cells("BatchNo").Value = i3 Then
                    Return row.Cells("ItemID").RowIndex.ToString
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Validates the single item line before it is added. The checks run in order, and the first
    ''' failure shows its message and returns False.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If Clsmain.GetEnter4("Items", "ItemID", "ItemID", CmbItemNo.Text) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            Return False
        End If
        If Clsmain.GetEnter4("Items", "StatsItems", "ItemID", CmbItemNo.Text) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If
        ' Len also returns 0 for an empty or Nothing name, so both are rejected.
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            Return False
        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            Return False
        End If
        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Return False
        End If
        ' GetActiveItemsW returning "1" marks the item as stopped for this warehouse, branch and
        ' batch.
        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, Me.CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If
        ' Val returns 0 for empty or non-numeric text, so those inputs are rejected as well as a
        ' literal zero.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Return False
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            Return False
        End If
        ' Only items whose TypeItems value is 4 may be added.
        If Clsmain.GetEnter4("Items", "TypeItems", "ItemID", CmbItemNo.Text) <> 4 Then
            MessageBox.Show(Clsmain.GetMsg("AddOnlyProduation"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Masks the price box with asterisks unless permission 344 is granted.
    ''' </summary>
    Public Sub PerPrice()
        If ClsPer.HasPermission(PermissionString, 344) Then
        Else
            TxtPrice.PasswordChar = "*"
        End If
    End Sub
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        ' This local X hides the form-level X inside this handler.
        Dim X As Integer = 0
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try
            If ValidationsData() Then
                ' A set DeleteROW means a specific row was chosen for editing. Because DeleteROW
                ' is still set afterwards, the merge-or-add block below is skipped.
                If DeleteROW <> "" Then
                    EditInvoice(CInt(DeleteROW))
                End If

                If DeleteROW = "" Then
                    ' With no matching row, a new TbD row is built. Its totals, discount and cost
                    ' start at 0, and OfferItem repeats the item ID.
                    If IsValis(CmbItemNo.Text, Me.CmbWarehoseName.SelectedValue, Me.CmbBatchNo.SelectedValue) = "" Then
                        Dim Dr As DataRow = TbD.NewRow
                        Dr("ItemID") = CmbItemNo.Text
                        If Me.CmbBatchNo.SelectedValue = "" Then
                            Dr("CmbItemNameD") = CmbItemName.Text
                        Else
                            Dr("CmbItemNameD") = CmbItemName.Text + " # " & Me.CmbBatchNo.SelectedValue
                        End If

                        Dr("UnitID") = Me.CmbUnitName.SelectedValue
                        Dr("WarehouseID") = Val(Me.CmbWarehoseName.SelectedValue)
                        Dr("Quantity") = Val(TxtQty.Text)
                        Dr("QuantityBouns") = Val(TxtBounQty.Text)
                        Dr("Price") = Math.Round(Val(TxtPrice.Text), 4)
                        Dr("DiscountDetails") = 0
                        Dr("TotalDetails") = 0
                        Dr("NetDetails") = 0
                        Dr("QuantityFull") = Val(Me.TxtQtyFill.Text)
                        Dr("CostPrice") = 0
                        Dr("OtherPrice") = 0
                        Dr("OfferItem") = CmbItemNo.Text
                        Dr("ProductItem") = 0
                        Dr("SerialNo") = ""
                        Dr("NotesItem") = ""
                        Dr("BatchNo") = Me.CmbBatchNo.SelectedValue
                        TbD.Rows.Add(Dr)
                        DGVINVOICE.DataSource = TbD
                        ClearText()
                        Me.CmbItemNo.Text = ""
                        Me.CmbItemName.Text = ""
                        MoveRow()
                    Else
                        ' A row with the same item, warehouse and batch already exists, so the
                        ' entry is merged into it instead of adding a duplicate.
                        EditInvoice(CInt(IsValis(CmbItemNo.Text, Me.CmbWarehoseName.SelectedValue, Me.CmbBatchNo.SelectedValue)))
                    End If
                End If
                FillData()
                ' DeleteROW is cleared so the next add goes through the merge-or-add path again.
                DeleteROW = ""
                CmbItemNo.Focus()
                TabControl1.SelectedIndex = 1
            End If

            ' These run even when validation fails, but an exception anywhere above skips them
            ' and is reported.
            SUMTotal()
            FillPriceMatrila()
            FillQuantityDetail()
            Me.LblBatchNo.Visible = False
            Me.CmbBatchNo.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Makes the first cell of the last grid row current, so the newly added line is selected.
    ''' Failures are ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim nRowIndex As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, nRowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers the S column from 1 over every data row whenever rows are added. Three rows become
    ''' 1, 2, 3, and the placeholder new row is skipped.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Then
                Else
                    r.Cells("S").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub BTNFINDRECORD()
        ' The report form takes this form's MDI parent before this form closes, so it opens in the
        ' same container.
        Dim F As New FrmReportOfOrderProductionSorted
        F.MdiParent = MdiParent
        Me.Close()
        F.Show()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

End Class
