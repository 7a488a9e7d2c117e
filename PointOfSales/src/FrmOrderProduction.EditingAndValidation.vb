' Handles editing and validation for the production order form, which has a finished-goods grid
' (DGVINVOICE), a raw-material grid (DGVINVOICER) and an account grid (DGVINVOICEE). BTNEDITRECORD
' puts the form into edit mode and stores the pre-edit date, net amount and row count in
' PointOfSales. Validations checks the document header before saving, and ValidationsDataMr checks
' a raw-material entry before it is added. EditInvoice and EditInvoiceMr copy the entry controls
' into a grid row and then call ClearText. The lookup helpers IsValis, IsValisWare, IsValisAcc and
' SumQty scan grid rows by key.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.ApplicationServices

Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports BasicData
Imports Purchases.FrmPurchaseInvoices
Imports Classes
Imports System.Math
Imports Accounting
Imports Purchases
Imports Inventory_Stocks

Partial Public Class FrmOrderProduction
    Inherits Form

    ''' <summary>
    ''' Opens the movements entry form for the linked document number, but only when the label holds
    ''' a real number (not "0") and permission 44 is granted. The new form shares this form's MDI
    ''' parent.
    ''' </summary>
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        If Not LblGaidNo.Text = "0" Then
            If ClsPer.HasPermission(PointOfSales.PermissionString, 44) Then
                Dim FrmMove As New FrmMovementsEntry
                FrmMove.DocNoR = LblGaidNo.Text
                FrmMove.MdiParent = Me.MdiParent
                FrmMove.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the per-user transactions report, filtered to form type 92 and the current invoice
    ''' number. It needs permission 477 and a label value other than "0".
    ''' </summary>
    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        If Not LblUserNo.Text = "0" Then
            If ClsPer.HasPermission(PointOfSales.PermissionString, 477) Then
                Dim FrmMove As New FrmReportOfAllTransUser
                FrmMove.FrmTypeID = 92
                FrmMove.FrmInINo = TxtInvoiceNo.Text
                FrmMove.MdiParent = Me.MdiParent
                FrmMove.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the invoice list first, so that RecordCount counts the refreshed data.
    ''' </summary>
    Public Sub ListNoShow()

        LoadDispayInvoices()
        RecordCount()
    End Sub
    ''' <summary>
    ''' Edit mode needs a loaded document. Without permission 581, the user must pass the PIN
    ''' dialog, and a P of 0 cancels. The date, net and row count are saved after the grid is
    ''' refilled, so they reflect the record as it was before any change.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If Me.TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        Else
            If ClsPer.HasPermission(PointOfSales.PermissionString, 581) = False Then
                Dim Frm As New FrmConfimPasswordPIN
                Frm.ShowDialog()
                If Frm.P = 0 Then
                    Exit Sub
                End If
            End If
            ClearText()
            ' X flags edit mode. BTNUNDORECORD clears it again.
            X = True
            BtnEnableFalse()
            FillGridEx("S")
            CmbItemNo.Focus()
            PointOfSales.DateBefer = DTInvoice.Text
            PointOfSales.AmountBefer = TxtNet.Text
            PointOfSales.RecordBefer = DGVINVOICE.Rows.Count
        End If
    End Sub
    ''' <summary>
    ''' Returns True unless a check fails. Each failure shows a message, focuses the offending
    ''' control and returns False at once, so only the first problem is reported.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If
        If IsDate(Me.DTInvoice.Text) = False Then
            Me.DTInvoice.Focus()
            Return False
        End If
        ' An empty start or end date becomes the default date through GetValueOrDefault, so only
        ' two set dates can normally trip this check.
        If DTStart.Value.GetValueOrDefault().Date > DtEnd.Value.GetValueOrDefault().Date Then
            MessageBox.Show(Clsmain.GetMsg("DateMaxProduction"), Clsmain.GetMsg("HeaderRepN"))
            DtEnd.Focus()
            Return False
        End If

        ' The invoice date must lie between the beginning and ending dates of the financial year
        ' selected by FinancialID.
        If Me.DTInvoice.Text > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID) Or Me.DTInvoice.Text < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            Me.DTInvoice.Focus()
            Return False
        End If
        If Not CBool(ValtionItemFound()) Then
            MessageBox.Show(Clsmain.GetMsg("NotFoundItemWarehouse"), Clsmain.GetMsg("HeaderRepN"))
            TabControl1.SelectedIndex = 1
            CmbWarehoseNameMr.Focus()
            Return False
        End If
        ' An editable invoice number means a new document. Its number must not already exist in
        ' AllInvoices for form value 23 in this branch and financial year, so any count other than
        ' "0" is rejected.
        If Me.TxtInvoiceNo.ReadOnly = False Then
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 23, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                Me.TxtInvoiceNo.Focus()
                Return False
            End If
        End If
        ' A cost center is required only when the SelectCostCenterID setting is "True". A selected
        ' value of "0" counts as none chosen.
        If SelectCostCenterID = "True" And Me.CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
            CmbCostCenter.Focus()
            Return False
        End If
    End Function

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    ''' <summary>
    ''' On Yes, the form leaves edit mode, re-enables the buttons and reloads the last record, which
    ''' discards the unsaved changes shown on screen. Button2 (No) is the default button.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        Dim Result As String
        Result = MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If Result = vbYes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Overwrites raw-material row ROW with the entry controls. Total and net are both quantity
    ''' times price, rounded to 4 places. For example, quantity 3 at price 2.5 gives 7.5 in both
    ''' cells. Any exception is swallowed, and ClearText then does not run, so the entries stay in
    ''' the controls.
    ''' </summary>
    Function EditInvoiceMr(ByVal ROW As Integer)
        Try
            DGVINVOICER.Rows(ROW).Cells("ItemIDR").Value = CmbItemNoMr.Text
            ' With a batch selected, the batch is appended to the name after " # ", for example
            ' "Flour # B12".
            If CmbBatchNoR.SelectedValue = "" Then
                DGVINVOICER.Rows(ROW).Cells("ItemName").Value = CmbItemNameMr.Text
            Else
                DGVINVOICER.Rows(ROW).Cells("ItemName").Value = CmbItemNameMr.Text & " # " & CmbBatchNoR.SelectedValue
            End If

            DGVINVOICER.Rows(ROW).Cells("UnitIDR").Value = CmbUnitNameMr.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("WarehouseIDR").Value = CmbWarehoseNameMr.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("Warehouse").Value = CmbWarehoseNameMr.Text
            DGVINVOICER.Rows(ROW).Cells("BatchNoR").Value = CmbBatchNoR.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("PriceR").Value = Round(Val(TxtPriceMr.Text), 4)
            DGVINVOICER.Rows(ROW).Cells("QuantityR").Value = Val(TxtQtymr.Text)
            DGVINVOICER.Rows(ROW).Cells("TotalDetailsR").Value = Round(Val(DGVINVOICER.Rows(ROW).Cells("QuantityR").Value) * Val(DGVINVOICER.Rows(ROW).Cells("PriceR").Value), 4)
            DGVINVOICER.Rows(ROW).Cells("NetDetailsR").Value = Round(Val(DGVINVOICER.Rows(ROW).Cells("QuantityR").Value) * Val(DGVINVOICER.Rows(ROW).Cells("PriceR").Value), 4)
            DGVINVOICER.Rows(ROW).Cells("QuantityFullR").Value = Val(TxtQtyFillMr.Text)
            ClearText()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Updates finished-goods row ROW from the entry controls. Price and discount stay as they
    ''' already are in the row. A snapshot of every cell is taken first, so a failure mid-update
    ''' restores the row as it was and shows the error.
    ''' </summary>
    Function EditInvoice(ByVal ROW As Integer)
        Dim SavedCells() As Object = Nothing
        Try
            ReDim SavedCells(DGVINVOICE.Rows(ROW).Cells.Count - 1)
            For i As Integer = 0 To SavedCells.Length - 1
                SavedCells(i) = DGVINVOICE.Rows(ROW).Cells(i).Value
            Next
            ' A non-empty DeleteROW replaces the row's quantity and OtherPrice with TxtQty.
            ' Otherwise TxtQty is added to both, which merges a repeated entry into the existing
            ' row.
            If Not DeleteROW = "" Then
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = (CmbItemName.Text)
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = (CmbItemName.Text & " # " & CmbBatchNo.SelectedValue)
                End If

                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                ' Net is quantity times price minus the row discount, rounded to 4 places. For
                ' example, quantity 4 at price 10 with discount 5 gives total 40 and net 35.
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Round(Val(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(Me.TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Round(Val(TxtPriceCost.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = (Val(TxtQty.Text))
            Else
                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = (CmbItemName.Text)
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = (CmbItemName.Text & " # " & CmbBatchNo.SelectedValue)
                End If
                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                ' This is the merge case. An existing quantity of 2 plus TxtQty 3 becomes 5, and
                ' the totals below are recomputed from the new quantity.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = (DGVINVOICE.Rows(ROW).Cells("Quantity").Value + (Val(TxtQty.Text)))
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Round(Val(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)), 4)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(Me.TxtQtyFill.Text)
                DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Round(Val(TxtPriceCost.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value + (Val(TxtQty.Text))
            End If

            ClearText()
        Catch ex As Exception
            If SavedCells IsNot Nothing Then
                For i As Integer = 0 To SavedCells.Length - 1
                    DGVINVOICE.Rows(ROW).Cells(i).Value = SavedCells(i)
                Next
            End If
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Empties the entry controls for both grids and the account entry. It also resets the shared
    ''' SerialNoR and NotesItemR values and sets both account combos to 0. It ends with the
    ''' raw-material entry controls disabled.
    ''' </summary>
    Sub ClearText()
        Me.TxtQty.Text = ""
        Me.TxtQtymr.Text = ""
        Me.TxtQtyAct.Text = ""
        Me.TxtPriceCost.Text = ""
        Me.CmbItemNo.Text = ""
        Me.CmbItemName.Text = ""
        Me.CmbItemNoMr.Text = ""
        Me.CmbItemNameMr.Text = ""
        ModPointOfSales.SerialNoR = ""
        ModPointOfSales.NotesItemR = ""
        Me.CmbMainAcc.SelectedValue = 0
        Me.CmbSubAcc.SelectedValue = 0
        Me.TxtDetails.Text = ""
        Me.TxtPer.Text = ""
        Me.TxtAmount.Text = ""
        Me.TxtCode.Text = ""

        Me.CmbItemNoMr.Focus()
        Me.CmbItemNoMr.Enabled = False
        Me.CmbItemNameMr.Enabled = False
        Me.CmbUnitNameMr.Enabled = False
        Me.CmbWarehoseNameMr.Enabled = False
        Me.TxtQtymr.Enabled = False
        Me.TxtQtyAct.Enabled = False
    End Sub
    ''' <summary>
    ''' Copies the stored unit and warehouse IDs into the display combo columns, so each row shows
    ''' names for its IDs. The uncommitted new row is skipped.
    ''' </summary>
    Private Sub FillData()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Row.IsNewRow = False Then
                Row.Cells("CmbUnitD").Value = Row.Cells("UnitID").Value
                Row.Cells("CmbWare").Value = Row.Cells("WarehouseID").Value


            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True if any finished-goods row has this item number, whatever its warehouse or
    ''' batch. It returns False when there is no match or when a comparison throws.
    ''' </summary>
    Function IsValisWare(ByVal ItemNoR As String) As Boolean
        Try
            IsValisWare = False
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("ItemID").Value = ItemNoR Then
                    IsValisWare = True
                    Exit For
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns the row index, as text, of the first finished-goods row matching item, warehouse and
    ''' batch. It returns "" when there is none, so callers can tell whether to merge into an
    ''' existing row.
    ''' </summary>
    Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String) As String
        Try
            IsValis = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("ItemID").Value = i And Row.Cells("WareHouseID").Value = i1 And Row.Cells("BatchNo").Value = i2 Then
                    IsValis = Row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns the index, as text, of the first account-grid row whose CostNo equals i, or "" when
    ''' none matches.
    ''' </summary>
    Function IsValisAcc(ByVal i As String) As String
        Try
            IsValisAcc = ""
            For Each Row As DataGridViewRow In DGVINVOICEE.Rows
                If Row.Cells("CostNo").Value = i Then
                    IsValisAcc = Row.Cells("CostNo").RowIndex.ToString
                    Exit For
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Sums quantity times fill quantity over all rows matching item, warehouse and batch. For
    ''' example, rows of 2×12 and 1×6 give 30. It returns 0 when nothing matches.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String)
        Try
            SumQty = 0
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("ItemID").Value = i And Row.Cells("WareHouseID").Value = i1 And Row.Cells("BatchNo").Value = i2 Then
                    SumQty = Val(Row.Cells("Quantity").Value) * Val(Row.Cells("QuantityFull").Value) + Val(SumQty)
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Checks a raw-material entry before it is added. The first failure shows a message and
    ''' returns False, and passing every check leaves the initial True.
    ''' </summary>
    Function ValidationsDataMr() As Boolean
        ValidationsDataMr = True
        If Clsmain.GetEnter4("Items", "ItemID", "ItemID", CmbItemNoMr.Text) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            Return False
        End If
        ' A StatsItems value of "1" marks the item as inactive, so it cannot be used.
        If Clsmain.GetEnter4("Items", "StatsItems", "ItemID", CmbItemNoMr.Text) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNoMr.Focus()
            Return False
        End If
        If Len(Me.CmbItemNameMr.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNameMr.Focus()
            Return False
        End If

        If Len(Me.CmbUnitNameMr.Text) = 0 Then

            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitNameMr.Focus()

            Return False
        End If
        If CmbWarehoseNameMr.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseNameMr.Focus()
            Return False
        End If
        If Val(Me.TxtQtymr.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtymr.Focus()
            Return False
        End If
        ' A fill quantity of 0 is rejected. If it were allowed, quantity-times-fill totals such as
        ' SumQty would come out as zero.
        If Val(Me.TxtQtyFillMr.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFillMr.Focus()
            Return False
        End If
        ' A raw-material item is rejected if the same item number already appears in the
        ' finished-goods grid, since IsValisWare scans DGVINVOICE.
        If IsValisWare(CmbItemNoMr.SelectedValue) = True Then
            MessageBox.Show(Clsmain.GetMsg("NoteAddSameItem"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNoMr.Focus()
            Return False
        End If
        Exit Function

    End Function
End Class
