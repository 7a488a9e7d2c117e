' Recomputes the invoice footer totals from the grid rows, checks a supplier's credit limit and
' credit period before saving, deletes an invoice together with its journal entry inside one SQL
' transaction, and rewrites per-unit average cost and sales prices in UnitsItems from the grid.
' Saving runs BTNSAVEANDUPDATERECORD, which calls GetMinDateProvider and then SaveRecord. Deleting
' runs DELETERECORDmESSGE, which lets DeleteRecord run only after a confirmation, an expenses
' check and a permission or PIN check. The two price routines reload TbU through FillGridUnit for
' each row and send all their updates over one open connection.
Imports System.Data.SqlClient
Imports Accounting.ClsPoAcc
Imports BasicData.Clsbasic
Imports BasicData.ClsIsExitsCode
Imports BasicData.Clspermissions
Imports BasicData.ClsReports
Imports Classes
Imports PointOfSales.ClsPayFast
Imports Purchases.Clspomovment
Imports Reports.ClsRptAcount
Imports Purchases.ClsMovements
Imports Reports.ClsRptItems

Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every footer total from scratch by resetting the text boxes and the shared T0/T1
    ''' fields to zero and then adding each grid row into them. The text boxes act as running
    ''' accumulators and are read back with Val on every pass, so they must hold plain numbers until
    ''' the loop ends; GetDis formatting is applied only afterwards.
    ''' </summary>
    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtBefNet.Text = "0"
        TxtNet.Text = "0"
        LbLItemQty.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"
        T0 = "0"
        T1 = "0"
        For Each rowItem As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = Val(rowItem.Cells("Quantity").Value) * Val(rowItem.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(rowItem.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(rowItem.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(rowItem.Cells("NetDetails").Value) + Val(TxtNet.Text)
            LbLItemQty.Text = Val(rowItem.Cells("Quantity").Value) + Val(rowItem.Cells("QuantityBouns").Value) + Val(LbLItemQty.Text)
            ' Rows whose TaxPerItem is zero feed T0 and TxtVat0, and any other rate feeds T1 and
            ' TxtVat1. T0/T1 hold gross minus row discount, while the Vat boxes hold gross only.
            ' For example, quantity 3, price 10 and discount 5 add 25 to T0 and 30 to TxtVat0.
            If Val(rowItem.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + Val(rowItem.Cells("Quantity").Value) * Val(rowItem.Cells("Price").Value) - Val(rowItem.Cells("DiscountDetails").Value)
                TxtVat0.Text = Val(TxtVat0.Text) + Val(rowItem.Cells("Quantity").Value) * Val(rowItem.Cells("Price").Value)
            Else
                T1 = Val(T1) + Val(rowItem.Cells("Quantity").Value) * Val(rowItem.Cells("Price").Value) - Val(rowItem.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + Val(rowItem.Cells("Quantity").Value) * Val(rowItem.Cells("Price").Value)
            End If
        Next
        ' The discount percent is taken against the gross total, with a zero gross giving 0
        ' instead of a division by zero; discount 15 on a gross of 300 gives 5.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round((Val(TxtDiscountAmount.Text) * 100) / Val(TxtTotals.Text), 2)
        End If
        ' The tax percent is measured against the discounted taxable base T1, not the gross, so an
        ' invoice with only zero-rated rows shows 0. Tax 15 on a T1 of 100 gives 15, rounded to
        ' one decimal.
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            TxtTaxPer.Text = Math.Round((Val(TxtTaxTotal.Text)) * 100 / Val(T1), 1)
        End If
        ' Net-before-tax is computed from the still-unformatted totals, so it must run before
        ' TxtTotals is overwritten with its formatted value on the line after it.
        LbLItemQty.Text = GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        TxtBefNet.Text = GetDis(Math.Round(Val(TxtTotals.Text) - Val(TxtDiscountAmount.Text), 2))
        TxtTotals.Text = GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = GetDis(Math.Round(Val(TxtNet.Text), 2))

    End Sub
    ''' <summary>
    ''' Returns the sum of the Quantity cells only, without bonus quantity, rounded to two decimals.
    ''' Because the function has no declared type it returns an Object. If an exception occurs, the
    ''' value accumulated so far is returned.
    ''' </summary>
    Function SumQtyNet()
        Try
            SumQtyNet = 0
            For Each rowItem As DataGridViewRow In DGVINVOICE.Rows
                SumQtyNet = Val(rowItem.Cells("Quantity").Value) + Val(SumQtyNet)
            Next
            SumQtyNet = Math.Round(Val(SumQtyNet), 2)
        Catch ex As Exception

        End Try
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Returns, as a string, the earliest DateGr among the selected supplier's FrmValue 12
    ''' documents in this branch and financial year whose NetTotal still exceeds the vouchers posted
    ''' against them. It returns "0" when the invoice type index is not 1, when the result is not a
    ''' date, or when the query throws.
    ''' </summary>
    Function GetMinDateProvider() As String
        Try
            ' A correlated subquery that sums the voucher amounts linked to each ViewDueDate row
            ' by invoice, branch and financial year. isnull turns "no vouchers" into 0, so the
            ' outstanding balance is then simply NetTotal.
            Dim DecVash As String = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=2),0)"
            GetMinDateProvider = "0"
            If CmbTypeInvoice.SelectedIndex = 1 Then
                Using conn As New SqlConnection(SqlConstring)
                    conn.Open()
                    ' Min over no matching rows still returns one row holding NULL, which ToString
                    ' turns into an empty string; the IsDate check below maps that back to "0".
                    Using com As SqlCommand = New SqlCommand("Select Min(DateGr) As Date from ViewDueDate where BranchID = " & BranchID & " and FinancialID=" & FinancialID & " And Round((NetTotal-" & DecVash & "),2)>0 and PrCuID=@PrCuID and FrmValue=12", conn)
                        com.Parameters.AddWithValue("@PrCuID", Convert.ToString(CmbNameProvider.SelectedValue))
                        Using reader As SqlDataReader = com.ExecuteReader()
                            If reader.Read Then
                                GetMinDateProvider = reader("Date").ToString()
                            End If
                        End Using
                    End Using
                End Using
                If IsDate(GetMinDateProvider) = False Then
                    GetMinDateProvider = "0"
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Save flow: Validations must pass and the grid must have rows. For invoice type index 1, the
    ''' supplier's credit limit and credit period are checked first, and either check can abort
    ''' before SaveRecord is reached.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        Dim DatePayMinAcount As String = "0"
        Dim PeriodAcount As String = "0"
        Dim AmountAcount As String = "0"
        Dim AcountMsg As String = ""
        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    DatePayMinAcount = GetMinDateProvider()
                    PeriodAcount = Val(TsPeriodProvider.Text)
                    AmountAcount = Val(GetDisNo(TsMaxCreditProvider.Text))
                    ' A credit limit of 0 turns the limit check off. Exposure is the invoice net
                    ' minus the supplier balance label. With net 5000, balance 1000 and limit
                    ' 3000, the exposure is 4000, which exceeds the limit, and the message reports
                    ' the excess of 1000.
                    If Not Val(AmountAcount) = 0 Then
                        If Val(GetDisNo(TxtNet.Text)) - Val(GetDisNo(LblProviderBalance.Text)) > Val(AmountAcount) Then
                            MessageBox.Show(GetMsg("DebitCredit") & vbNewLine & GetMsg("CreditDebitAmount") & " = " & (Val(GetDisNo(TxtNet.Text)) - Val(GetDisNo(LblProviderBalance.Text))) - Val(AmountAcount), GetMsg("HeaderRepN"))
                            Exit Sub
                        End If
                    End If
                    ' The period check runs only when a period is set and GetMinDateProvider found
                    ' an outstanding document. The limit is the oldest outstanding date plus the
                    ' period in days, so with a period of 30, an invoice dated later than day D
                    ' plus 30 is refused.
                    If Not Val(PeriodAcount) = 0 Then
                        If Not DatePayMinAcount = "0" Then
                            If DTInvoice.Text > DateAdd("d", Val(PeriodAcount), DatePayMinAcount) Then
                                MessageBox.Show(GetMsg("DebitPeriodLimit") & vbNewLine & GetMsg("CreditPeriod") & "=" & DateAdd("d", Val(PeriodAcount), DatePayMinAcount), GetMsg("CreditPeriod"))
                                Exit Sub
                            End If
                        End If
                    End If

                End If
                SaveRecord()
            Else
                MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' GetReturnNo is called before BtnDelete.Enabled is read, and a disabled button ends the flow
    ''' silently. Deletion also needs an invoice ID, a Yes answer, no linked expenses, and either
    ''' permission 581 or a PIN dialog whose P is not 0.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        GetReturnNo()
        If BtnDelete.Enabled = True Then
            If Not TxtID.Text = "" Then
                If MessageBox.Show(GetMsg("DeleteDocN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                    ' Any non-zero sum of Amount plus TaxAmountExp in ExpensesPurchase_Sales for
                    ' this invoice blocks deletion and shows a message instead.
                    If MaxAccount("Select sum(Amount+TaxAmountExp) As D from ExpensesPurchase_Sales where InvoiceID=" & Val(TxtID.Text) & " and BranchID=" & BranchID & " and TypeFrm=12") = 0 Then
                        If ClsPer.HasPermission(PermissionString, 581) = False Then
                            Dim PassFrm As New FrmConfimPasswordPIN
                            PassFrm.ShowDialog()
                            If PassFrm.P = 0 Then Exit Sub
                        End If
                        DeleteRecord()
                    Else
                        MessageBox.Show(GetMsg("SelectExpee"), GetMsg("HeaderRepN"))
                    End If
                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(GetMsg("SelectDeleteDocN"), GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    ''' <summary>
    ''' Looks up the journal MoveID for this invoice number and the GetCountGaid result before the
    ''' transaction opens. It then deletes the invoice and, inside the same transaction, either the
    ''' whole journal entry (count "0", Delete_MoveGaid) or only this document's detail lines
    ''' (Delete_MoveGaidDetail).
    ''' </summary>
    Private Sub DeleteRecord()
        Dim GaidID As String = GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 12).ToString
        Dim CountGaid As String = GetCountGaid(GaidID, BranchID, FinancialID, TxtInvoiceNo.Text, 12)
        Dim StrSql As Integer
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Dim Trans As SqlTransaction = conn.BeginTransaction()
            Dim Committed As Boolean = False
            Using cmd As SqlCommand = New SqlCommand()
                cmd.Connection = conn
                cmd.Transaction = Trans
                cmd.CommandType = CommandType.StoredProcedure
                Try
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Delete_AllInvioces"
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(0).Value = CInt(TxtID.Text)
                    StrSql = cmd.ExecuteNonQuery
                    ' An empty GaidID means no journal entry was found, so only the invoice is
                    ' deleted.
                    If Not GaidID = "" Then
                        If CountGaid = "0" Then
                            cmd.Parameters.Clear()
                            cmd.CommandText = "Delete_MoveGaid"
                            cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters(0).Value = CInt(GaidID)
                            StrSql = cmd.ExecuteNonQuery
                        Else
                            cmd.Parameters.Clear()
                            cmd.CommandText = "Delete_MoveGaidDetail"
                            cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                            cmd.Parameters(0).Value = CInt(GaidID)
                            cmd.Parameters(1).Value = TxtInvoiceNo.Text
                            cmd.Parameters(2).Value = 12
                            StrSql = cmd.ExecuteNonQuery
                        End If
                    End If
                    ' Committed is set right after Commit, so that a failure in the follow-up
                    ' steps below does not call Rollback on a transaction that has already been
                    ' committed.
                    Trans.Commit()
                    Committed = True
                    ' Rebalancing with UPDATERECORDGAIDDEBITORCREDIT runs after the commit,
                    ' outside the transaction, and only when detail lines were removed rather than
                    ' the whole entry.
                    If Not GaidID = "" Then
                        If Not CountGaid = "0" Then
                            ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(GaidID, BranchID)
                        End If
                    End If
                    ' Logs the deletion, refreshes the invoice list and moves the form to the last
                    ' record. An error here is still reported, but the delete stays committed.
                    SaveAllTransferDoc("حذف فاتوره مشتريات", 18, 2, TxtInvoiceNo.Text, BranchID, GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
                    FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "12", LisNo, "", PermissionString)
                    BTNLASTRECORD()
                    Beep()
                Catch ex As Exception
                    If Not Committed Then Trans.Rollback()
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' For each grid row and each unit of its item in TbU, blends the new purchase cost with the
    ''' existing unit price from PricsItems, weighted by stock, and writes the result to
    ''' UnitPriceAverage. AmPrice is added as a fraction of the cost.
    ''' </summary>
    Sub UpdatePriceAverAge(ByVal AmPrice As Double)
        Dim StrSql As Integer
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Using cmd As SqlCommand = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                Try
                    cmd.Parameters.Clear()
                    Dim A, B, C, D, F, E As Double
                    A = 0 : B = 0 : C = 0 : D = 0 : F = 0 : E = 0
                    For Each rowItem As DataGridViewRow In DGVINVOICE.Rows
                        If rowItem.IsNewRow = False Then
                            FillGridUnit(rowItem.Cells("ItemID").Value.ToString)
                            For I = 0 To TbU.Rows.Count - 1
                                F = (Val(rowItem.Cells("NetDetails").Value.ToString) - Val(rowItem.Cells("TaxDetails").Value.ToString)) / (Val(rowItem.Cells("Quantity").Value) + Val(rowItem.Cells("QuantityBouns").Value))
                                B = (F + (F * AmPrice)) / Val(rowItem.Cells("QuantityFull").Value) * Val(TbU.Rows(I)("Qty"))
                                C = Val(Val(rowItem.Cells("Quantity").Value) + Val(rowItem.Cells("QuantityBouns").Value)) * Val(rowItem.Cells("QuantityFull").Value) / Val(TbU.Rows(I)("Qty"))
                                D = Val(PricsItems(rowItem.Cells("ItemID").Value.ToString, TbU.Rows(I)("UnitID"), BranchID, 2))
                                ' E is the stock in unit I: GetQuantity for the item, minus
                                ' SumQtyRepet for the item at this row index, divided by the
                                ' unit's Qty.
                                E = (Val(GetQuantity(rowItem.Cells("ItemID").Value.ToString)) - Val(SumQtyRepet(rowItem.Cells("ItemID").Value.ToString, CInt(rowItem.Index.ToString)))) / Val(TbU.Rows(I)("Qty"))
                                ' When stock does not exceed the purchased quantity, the average
                                ' is just B. Otherwise B weighted by C is blended with D weighted
                                ' by the remaining E-C, over E. For example, B 12, C 10, D 9 and E
                                ' 30 give (120+180)/30 = 10.
                                If E - C <= 0 Then
                                    A = Val(B) * Val(C) / Val(C)
                                Else
                                    A = ((Val(B) * Val(C)) + (Val(D) * Val((E - C)))) / Val(E)
                                End If
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@ItemID", rowItem.Cells("ItemID").Value.ToString)
                                ' Only ItemID is passed as a parameter; the average rounded to
                                ' four decimals, the unit and the branch are concatenated into the
                                ' SQL text.
                                cmd.CommandText = "Update UnitsItems Set UnitPriceAverage=" & Math.Round(Val(A), 4) & " where ItemID=@ItemID and UnitID=" & TbU.Rows(I)("UnitID") & " and BranchID=" & BranchID & ""
                                StrSql = cmd.ExecuteNonQuery()
                            Next
                        End If
                    Next
                    If StrSql > 0 Then
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Sets UnitSalesPrice for every unit of each row's item from the row's pre-tax net per paid
    ''' quantity, without bonus quantity. The price is marked up first by the fraction AmPrice and
    ''' then by the percentage E from PricsItems. Rows whose E is 0 leave prices unchanged.
    ''' </summary>
    Sub UpdateAllPrice(ByVal AmPrice As Double)
        Dim StrSql As Integer
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Using cmd As SqlCommand = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                Try
                    cmd.Parameters.Clear()
                    Dim B, F, E As Double
                    B = 0 : E = 0 : F = 0
                    For Each rowItem As DataGridViewRow In DGVINVOICE.Rows
                        If rowItem.IsNewRow = False Then
                            E = Val(PricsItems(rowItem.Cells("ItemID").Value.ToString, rowItem.Cells("UnitID").Value.ToString, BranchID, 5))
                            B = (Val(rowItem.Cells("NetDetails").Value.ToString) - Val(rowItem.Cells("TaxDetails").Value.ToString)) / Val(rowItem.Cells("Quantity").Value)
                            F = Val(B + B * AmPrice)
                            If E = 0 Then
                            Else
                                FillGridUnit(rowItem.Cells("ItemID").Value.ToString)
                                For I = 0 To TbU.Rows.Count - 1
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@ItemID", rowItem.Cells("ItemID").Value.ToString)
                                    ' Example: net 110, tax 10 and quantity 10 give B = 10;
                                    ' AmPrice 0.1 gives F = 11; E = 20 gives 13.2 per row unit.
                                    ' With QuantityFull 1, a unit whose Qty is 12 is priced at
                                    ' 158.4.
                                    cmd.CommandText = "Update UnitsItems Set UnitSalesPrice=" & Math.Round(Val(F + F * E * 0.01) / Val(rowItem.Cells("QuantityFull").Value) * Val(TbU.Rows(I)("Qty")), 4) & " where ItemID=@ItemID and UnitID=" & TbU.Rows(I)("UnitID") & " and BranchID=" & BranchID & ""
                                    StrSql = cmd.ExecuteNonQuery()
                                Next

                            End If
                        End If
                    Next
                    If StrSql > 0 Then
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
End Class
