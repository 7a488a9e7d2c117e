' Handles the production order form's secondary actions. It checks whether a return invoice
' already points at the current invoice, moves focus and reloads batch lists while item fields are
' filled, and totals grid quantities per unit for a summary label. It also imports items picked in
' a search dialog and prints barcode labels for each grid row through a report. Item import reuses
' the form's own entry path: it sets the entry controls, then calls the leave and add handlers, so
' the order of those assignments matters. Barcode printing needs a printer name from the stored
' settings, which the click handler checks before printing.
Imports System.Data.SqlClient

Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the highest InvoiceID among FrmValue 24 rows whose ReturnInvoiceID equals this invoice
    ''' number, within the current branch and financial year. Single quotes in the number are
    ''' doubled before it goes into the SQL text. The function's own return value is never changed
    ''' from the empty string.
    ''' </summary>
    Public Function GetReturnNo()
        GetReturnNo = ""
        LblReturnInNo.Text = Clsmain.MaxAccount("Select Max(InvoiceID) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=24 and ReturnInvoiceID='" & Replace(TxtInvoiceNo.Text, "'", "''") & "'")
        ' A result of "0" means no return invoice was found. The buttons are then left as they
        ' are, not re-enabled; any other result locks editing and deleting.
        If LblReturnInNo.Text = "0" Then
        Else
            BtnDelete.Enabled = False
            BtnEdit.Enabled = False
        End If
    End Function
    ''' <summary>
    ''' Enter (key code 13) jumps from the batch box to the quantity box. Errors are ignored.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtQty.Focus()
        End Select
    End Sub
    Private Sub CmbBatchNoR_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNoR.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtQtymr.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the batch list for the current item number, branch and newly committed warehouse, so
    ''' batches always match the chosen warehouse.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
    ''' <summary>
    ''' Same reload as the main entry row, but for the second item, warehouse and batch set.
    ''' </summary>
    Private Sub CmbWarehoseNameMr_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseNameMr.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNoMr.Text, BranchID, CmbWarehoseNameMr.SelectedValue, CmbBatchNoR)
    End Sub
    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        LblGaidNo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default data-error dialog. The empty Try
    ''' means nothing else is done.
    ''' </summary>
    Private Sub DGVINVOICEE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICEE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' The booking dialog reports "0" in BrJOBID when nothing was chosen. The branch is set before
    ''' the booking number, and only then does GetBookingNo run with both values.
    ''' </summary>
    Private Sub BtbJobOrderNo_Click(sender As Object, e As EventArgs) Handles BtbJobOrderNo.Click
        Dim frm As New FrmReportOfBookingCustomerBranchs()
        frm.ShowDialog()
        If frm.BrJOBID <> "0" Then
            CmbBranchName.SelectedValue = frm.BrJOBID
            TxtBooking.Text = frm.InJOBID
            GetBookingNo()
        End If
    End Sub
    ''' <summary>
    ''' Adds up Quantity over every DGVINVOICE row whose UnitID equals ID, with Val turning blank or
    ''' non-numeric cells into 0. For example, two rows of unit 3 with 2 and 1.5 give 3.5. On an
    ''' exception, the sum gathered so far is returned.
    ''' </summary>
    Public Function SumUnit(ByVal ID As String)
        Try
            SumUnit = 0
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                If R.Cells("UnitID").Value = ID Then
                    SumUnit = Val(R.Cells("Quantity").Value) + Val(SumUnit)
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Private Sub FillGridUnit()
        Try
            Dim dt As New DataTable
            Dim Strr As String = ""
            Dim Str As String = ""
            Dim DbDataAdapter = New SqlClient.SqlDataAdapter("Select MDCode,MName from MainData where MFrmValue= 1", SqlConstring)
            Dim DbCommandBuilder = New SqlClient.SqlCommandBuilder(DbDataAdapter)
            dt.Clear()
            DbDataAdapter.Fill(dt)
            ' Each unit from MainData (MFrmValue 1) with a positive grid total is put in front of
            ' the earlier text. Units A with 2 and B with 5 therefore show as "5 B" above "2 A".
            For i As Integer = 0 To dt.Rows.Count - 1
                Str = SumUnit(dt.Rows(i).Item("MDCode").ToString())
                If Val(Str) > 0 Then
                    If Strr = "" Then
                        Strr = Str & " " & dt.Rows(i).Item("MName").ToString()
                    Else
                        Strr = Str & " " & dt.Rows(i).Item("MName").ToString() & vbNewLine & Strr
                    End If
                End If
            Next
            LblQtyUnit.Text = Strr
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The search dialog's add button is enabled only when the form can be saved. What happens
    ''' after it closes depends on the same Save state.
    ''' </summary>
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Dim frm As New BasicData.FrmSearchItemsAll()
            frm.GETITEMSNO("", CmbItemNo.Text)
            frm.BInAddOnly.Enabled = BtnSave.Enabled
            frm.ItemType = 5
            frm.ShowDialog()
            If BtnSave.Enabled = True Then
                If frm.TbI.Tables("T").Rows.Count > 0 Then
                    ' Each returned row is fed through the entry controls. The item number is set
                    ' and its leave handler runs first; then unit, warehouse, batch and quantity
                    ' are set, and the add handler commits the line.
                    For Cnt As Integer = 0 To frm.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = frm.TbI.Tables("T").Rows(Cnt).Item("ItemIDI").ToString()
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = frm.TbI.Tables("T").Rows(Cnt).Item("UnitIDI").ToString()
                        CmbWarehoseName.SelectedValue = frm.TbI.Tables("T").Rows(Cnt).Item("WarehouseIDI").ToString()
                        CmbBatchNo.Text = frm.TbI.Tables("T").Rows(Cnt).Item("BatchNoI").ToString()
                        TxtQty.Text = Val(frm.TbI.Tables("T").Rows(Cnt).Item("QtyI").ToString())
                        BtnAddItem_Click(sender, e)
                    Next
                Else
                    If frm.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = frm.ItemSearchNo
                        CmbItemName.Text = frm.ItemSearchName
                        CmbItemNo.Focus()
                        ' Moving focus through the item box and then to the unit box lets the item
                        ' box's Leave handling run before warehouse and batch are filled.
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = frm.WareSearchNo
                        CmbBatchNo.SelectedValue = frm.BacthSearchNo
                    End If
                End If
            Else
                ' In read-only mode the picked item is only located with SearchAutoItem, and then
                ' the entry box is cleared.
                CmbItemNo.Text = frm.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub BTNPRINTEDBARCODE()
        Try
            Dim CmdTxt As String = ""
            Dim RptAddress As String = ""
            Dim BCount As Integer
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' InputBox returns text, which is converted to a number. Cancelling gives an empty
                ' string that counts as 0, so this row is skipped and later rows still get
                ' labels. The default is the row quantity rounded half-to-even, so 2.5 offers
                ' 2.
                BCount = Val(InputBox("أدخل عدد طباعة ملصق الباركود لصنف" & vbNewLine & row.Cells("ItemID").Value.ToString & " : " & row.Cells("CmbItemNameD").Value.ToString, "Print Barcode \ طباعة الباركود", Val(System.Math.Round(Val(row.Cells("Quantity").Value.ToString), 0))))
                ' A label query and report run only for rows with a positive count, so a zero or
                ' cancelled count costs no database call.
                If BCount > 0 Then
                    ' Label data is limited to an item and unit that appear as non-product lines
                    ' (ProductItem '0') of this FrmValue 23 invoice. SalePrice adds AmountVan as a
                    ' percentage, so price 10 with 15 gives 11.5, rounded to 2 decimals.
                    CmdTxt = "Select ItemID,ItemName,ItemNameEng,OtherData,@FactoryNo as FactoryNo,@ExpiredData as ExpiredData,UnitID,MName,MNameEng,IteWeight,Location,Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2) as SalePrice from ViewUnits " &
                    "  Where ItemID in (Select ItemID from ViewAllInvoice_InvoiceDetails Where BranchID=@BranchID and InvoiceID=@InvoiceID and FrmValue=23 and UnitID=ViewUnits.UnitID and ProductItem='0') and BranchID=@BranchID and ItemID=@ItemID and UnitID=@UnitID "
                    Dim conString As New SqlConnection(SqlConstring)
                    Dim DbS = New DataSet
                    Dim DbD = New SqlClient.SqlDataAdapter(CmdTxt, conString)
                    DbD.SelectCommand.Parameters.AddWithValue("@FactoryNo", TxtPatch.Text)
                    DbD.SelectCommand.Parameters.AddWithValue("@ExpiredData", "PRO.Date : " & DTStart.Text & " -|- EXP.Date : " & DtEnd.Text)
                    DbD.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    DbD.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                    DbD.SelectCommand.Parameters.AddWithValue("@ItemID", row.Cells("ItemID").Value.ToString)
                    DbD.SelectCommand.Parameters.AddWithValue("@UnitID", row.Cells("UnitID").Value.ToString)
                    DbS.Clear()
                    DbD.Fill(DbS, "ItemsBarcode")
                    RptAddress = Application.StartupPath & "\BarocdeJobOrder.rpt"
                    ' The report file is reloaded and rebound for every row. Each row then prints
                    ' BCount single copies.
                    Report.Load(RptAddress)
                    Report.SetDataSource(DbS)
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode")
                    For X As Integer = 1 To BCount
                        Report.PrintToPrinter(1, True, 0, 0)
                    Next
                    conString.Close()
                End If
            Next

        Catch ex As Exception
            ' Any exception ends the whole loop, so rows after the failing one get no labels.
            MessageBox.Show(ex.Message, "Print Barcode \ طباعة الباركود")
        End Try
    End Sub
    Private Sub PrintBarcode_Click(sender As Object, e As EventArgs) Handles PrintBarcode.Click
        ' Does nothing on an empty grid. Stops with a message when no barcode printer is stored in
        ' the settings.
        If DGVINVOICE.Rows.Count > 0 Then
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode") = "" Then
                MessageBox.Show("الرجاء تحديد طابعة الباركود في خيارات النظام - please select print barcode", "")
                Exit Sub
            End If
            BTNPRINTEDBARCODE()
        End If
    End Sub
    Private Sub FrmReciveProduction_Click(sender As Object, e As EventArgs) Handles FrmReciveProduction.Click
        ReciveProduction()
    End Sub
    Public Sub ReciveProduction()
        Try
            ' Opens only when TxtID is filled. A stored "RPro" width is applied unless it is "0",
            ' and the receipt form opens non-modally under the same MDI parent, carrying this
            ' invoice number.
            If TxtID.Text <> "" Then
                Dim frm As New FrmReceiptProduction()
                If Clsmain.GetSizeWForm("RPro") <> "0" Then
                    frm.Width = Clsmain.GetSizeWForm("RPro")
                End If
                frm.ProdDocNo = TxtInvoiceNo.Text
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Normalises the quantity to 6 decimals when leaving the box, so "1.23456789" becomes
        ' 1.234568 and non-numeric text becomes 0.
        TxtQty.Text = System.Math.Round(Val(TxtQty.Text), 6)
    End Sub
    Private Sub TxtQtymr_Leave(sender As Object, e As EventArgs) Handles TxtQtymr.Leave
        TxtQtymr.Text = System.Math.Round(Val(TxtQtymr.Text), 6)
    End Sub
End Class
