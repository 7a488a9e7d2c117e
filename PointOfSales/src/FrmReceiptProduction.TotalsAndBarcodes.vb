' Drives keyboard navigation between the production receipt's entry fields, summarises grid
' quantities per unit, and prints barcode labels for grid rows. Pressing Enter moves focus from
' TxtPatch to CmbCostCenter, then TxtTimeProd, then TxtQty, and from TxtQtyLoss to BtnAddItem.
' FillGridUnit reads unit codes from MainData and asks SumUnit for each unit's total grid
' quantity. PrintBarcode_Click checks the barcode printer setting before BTNPRINTEDBARCODE walks
' the grid. For each row, it asks for a label count, queries that row's item and unit, and sends
' the form's Report to the printer once per label.
Imports System.Data.SqlClient
Imports Classes
Imports EInvoiceZatca
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form

    Private Sub TxtPatch_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtPatch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCostCenter.Focus()
        End Select
    End Sub

    Private Sub TxtPatch_TextChanged(sender As Object, e As System.EventArgs) Handles TxtPatch.TextChanged

    End Sub

    Private Sub CmbCostCenter_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTimeProd.Focus()
            ' The Control key opens a search dialog with Frm set to "1". If NOR comes back as
            ' anything other than "0", that value is selected in the cost-center combo.
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "1"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = Frm.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub

    Private Sub CmbCostCenter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbCostCenter.SelectedIndexChanged

    End Sub

    Private Sub TxtTimeProd_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtTimeProd.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub TxtQtyLoss_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtQtyLoss.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A negative loss keeps focus on the loss field. Blank or non-numeric text
                ' evaluates to 0 through Val, so it passes on to BtnAddItem.
                If Val(TxtQtyLoss.Text) < 0 Then TxtQtyLoss.Focus() : Exit Sub
                BtnAddItem.Focus()
        End Select
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' The item card opens only while BtnSave is disabled and the user has the DataIngItem
        ' permission. It is shown under this form's MDI parent for the double-clicked row's
        ' ItemID.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, ModuleItem.DataIngItem) = True Then
                Dim frm As New BasicData.FrmItems
                frm.MdiParent = Me.MdiParent
                frm.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                frm.Show()
            End If
        End If
    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbItemNo.SelectedIndexChanged

    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbItemName.SelectedIndexChanged

    End Sub

    Private Sub BtnBrowseGaid_Click(sender As System.Object, e As System.EventArgs) Handles BtnBrowseGaid.Click
        ' Reuses the LblGaidNo click handler, passing the same sender and arguments.
        LblGaidNo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Adds the Val of Quantity over every grid row whose UnitID equals ID. For example, rows for
    ''' unit "3" with quantities 2 and 1.5 give 3.5. Errors are swallowed, so the sum reached before
    ''' a failure is what gets returned.
    ''' </summary>
    Function SumUnit(ByVal ID As String)
        Try
            SumUnit = 0
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.Cells("UnitID").Value = ID Then
                    SumUnit = Val(r.Cells("Quantity").Value) + Val(SumUnit)
                End If

            Next
        Catch ex As Exception

        End Try
    End Function

    Private Sub FillGridUnit()
        Try
            Dim dt As New DataTable
            Dim adp As SqlDataAdapter
            Dim bldr As SqlCommandBuilder
            Dim txtNor As String = ""
            Dim numberOfUnit As String = ""
            ' MainData rows with MFrmValue 1 supply the unit codes and names to total.
            adp = New SqlDataAdapter("Select MDCode,MName from MainData where MFrmValue= 1", SqlConstring)
            bldr = New SqlCommandBuilder(adp)
            dt.Clear()
            adp.Fill(dt)
            For i As Integer = 0 To dt.Rows.Count - 1
                numberOfUnit = SumUnit(dt.Rows(i)("MDCode").ToString())
                ' Only units with a positive total are listed. Each new entry is placed above the
                ' earlier ones, so with A=2 and B=5 (in table order) the label reads "5 B", then
                ' "2 A" on the next line.
                If Val(numberOfUnit) > 0 Then
                    If txtNor = "" Then
                        txtNor = numberOfUnit & " " & dt.Rows(i)("MName").ToString()
                    Else
                        txtNor = numberOfUnit & " " & dt.Rows(i)("MName").ToString() & vbNewLine & txtNor
                    End If
                End If
            Next
            LblQtyUnit.Text = txtNor
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrintBarcode_Click(sender As Object, e As EventArgs) Handles PrintBarcode.Click
        If DGVINVOICE.Rows.Count > 0 Then
            ' An empty printbarcode registry setting stops printing with a bilingual message.
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode") = "" Then
                MessageBox.Show("الرجاء تحديد طابعة الباركود في خيارات النظام - please select print barcode", "")
                Exit Sub
            End If
            BTNPRINTEDBARCODE()
        End If
    End Sub

    Function BTNPRINTEDBARCODE()
        Try
            Dim txt As String = ""
            Dim txtFileReport As String = ""

            Dim odr As Integer
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                ' Cancel or empty input gives 0, so the row is skipped. The default count is the
                ' row's quantity rounded half-to-even: 3.6 gives 4, 2.5 gives 2.
                odr = Val(InputBox("أدخل عدد طباعة ملصق الباركود لصنف" & vbNewLine _
                & r.Cells("ItemID").Value.ToString() & " : " & r.Cells("CmbItemNameD").Value.ToString(), "Print Barcode \ طباعة الباركود", Val(Math.Round(Val(r.Cells("Quantity").Value.ToString()), 0))))
                If odr > 0 Then
                    ' Returns the row's item and unit from ViewUnits only if that item and unit
                    ' appear in the FrmValue 24 invoice given by TxtInvoiceNo. FactoryNo is taken
                    ' from TxtPatch, and the production and expiry dates come from the FrmValue 23
                    ' invoice given by TxtInvoiceSalesNo. SalePrice adds AmountVan percent to the
                    ' unit price, rounded to 2 places: 100 with 15 gives 115.
                    txt = "Select ItemID,ItemName,ItemNameEng,OtherData,@FactoryNo as FactoryNo" & ",(Select  'PRO.Date : '+  ProvInvDate + ' -|- EXP.Date : ' + DateEnd from AllInvoices Where BranchID =@BranchID and FrmValue=23 and InvoiceID=@InvoiceSalesNo ) as ExpiredData" _
                    & ",UnitID,MName,MNameEng,IteWeight,Location" _
                    & ",Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2) as SalePrice from ViewUnits " _
                    & "  Where ItemID in (Select ItemID from ViewAllInvoice_InvoiceDetails Where" _
                    & " BranchID=@BranchID and InvoiceID=@InvoiceNo and FrmValue=24 and UnitID=ViewUnits.UnitID) and BranchID=@BranchID" _
                    & " and ItemID=@ItemID and UnitID=@UnitID"
                    Dim cn As New SqlConnection(SqlConstring)
                    Dim dt As New DataSet
                    Dim ad As New SqlDataAdapter(txt, cn)
                    ad.SelectCommand.Parameters.AddWithValue("@FactoryNo", TxtPatch.Text)
                    ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    ad.SelectCommand.Parameters.AddWithValue("@InvoiceSalesNo", TxtInvoiceSalesNo.Text)
                    ad.SelectCommand.Parameters.AddWithValue("@InvoiceNo", TxtInvoiceNo.Text)
                    ad.SelectCommand.Parameters.AddWithValue("@ItemID", r.Cells("ItemID").Value.ToString())
                    ad.SelectCommand.Parameters.AddWithValue("@UnitID", r.Cells("UnitID").Value.ToString())

                    dt.Clear()
                    ' The result is filled into a table named ItemsBarcode, and that data set
                    ' becomes the report's source.
                    ad.Fill(dt, "ItemsBarcode")
                    ' The report file is read from the application's startup folder and reloaded
                    ' for every row that has a positive label count.
                    txtFileReport = Application.StartupPath & "\BarocdeJobOrder.rpt"
                    Report.Load(txtFileReport)
                    Report.SetDataSource(dt)
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode")

                    ' Each call prints one collated copy of all pages (0, 0), so entering 3 sends
                    ' three separate print jobs.
                    For i As Integer = 1 To odr
                        Report.PrintToPrinter(1, True, 0, 0)
                    Next
                    cn.Close()
                End If
            Next
        Catch ex As Exception
            ' Because the Try wraps the whole loop, the first error ends it and rows after the
            ' failing one get no labels.
            MessageBox.Show(ex.Message, "Print Barcode \ طباعة الباركود")
        End Try
    End Function

    Private Sub TxtInvoiceSalesNo_TextChanged(sender As Object, e As System.EventArgs) Handles TxtInvoiceSalesNo.TextChanged

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As System.EventArgs) Handles TxtQty.Leave
        ' Rounds the quantity to 6 decimals when focus leaves: "2.12345678" becomes 2.123457, and
        ' non-numeric text becomes 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtQtyLoss_Leave(sender As Object, e As System.EventArgs) Handles TxtQtyLoss.Leave
        ' The loss quantity gets the same 6-decimal rounding, with non-numeric text becoming 0.
        TxtQtyLoss.Text = Math.Round(Val(TxtQtyLoss.Text), 6)
    End Sub

End Class
