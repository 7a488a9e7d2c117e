' Computes the invoice totals from the item grid and checks whether a sales invoice may be saved
' or deleted. SUMTotal rebuilds the totals, discount and tax percentages, quantity and profit from
' the grid rows. The save path reads TxtDiscountPer, TxtNet and the customer balance, so the
' totals must be current before BTNSAVEANDUPDATERECORD runs its discount, credit-limit and
' credit-period checks and calls SaveRecord. The delete path checks approval status, confirmation,
' linked expenses and permission in that order. DeleteRecord then removes the invoice and its
' journal entry in one transaction and refreshes the form after commit.
Imports System.Data.SqlClient
Imports Classes

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

#Region "PART11"


    ''' <summary>
    ''' Each total text box serves as its own running sum: every row adds to Val of the current
    ''' text. The resets below are needed, or a second call would add onto the previous totals.
    ''' </summary>
    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtBefNet.Text = "0"
        TxtNet.Text = "0"
        LblProfit.Text = "0"
        LbLItemQty.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"


        ' ProfitAllItems is rebuilt here as one line per row; T0 and T1 hold the discounted
        ' amounts of untaxed and taxed rows.
        ProfitAllItems = ""
        T0 = "0"
        T1 = "0"

        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(Row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(Row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(Row.Cells("NetDetails").Value) + Val(TxtNet.Text)
            ' This holds total cost (CostPrice times quantity plus bonus) until after the loop,
            ' where it becomes profit. Bonus units count toward cost even though they carry no
            ' price.
            LblProfit.Text = Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value)) + Val(LblProfit.Text)
            LbLItemQty.Text = Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value) + Val(LbLItemQty.Text)

            ' A row with a zero TaxPerItem goes to the untaxed buckets and any other row to the
            ' taxed ones. T0/T1 subtract the row discount, but TxtVat0/TxtVat1 keep the gross
            ' quantity times price.
            If Val(Row.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value)

                TxtVat0.Text = Val(TxtVat0.Text) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value)

            Else
                T1 = Val(T1) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value)

            End If
            ' Row profit is net minus tax minus full cost. For example, qty 2, bonus 1, price 10,
            ' discount 2, tax 2.7, net 20.7 and cost 5 give 20.7 - 2.7 - 15 = 3.
            Dim T As String = Val(Row.Cells("NetDetails").Value) - Val(Row.Cells("TaxDetails").Value) - Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value))

            ' When cost is zero, the percentage is written as 0 rather than dividing by zero.
            ' Otherwise the example row gives 3 * 100 / 15 = 20 %.
            If Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value)) = 0 Then

                ProfitAllItems = ProfitAllItems + vbNewLine + "أسم الصنف : " & Row.Cells("ItemID").Value & "|" & Row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(T), 2) & " , نسبة الربح : % " & "0"

            Else

                ProfitAllItems = ProfitAllItems + vbNewLine + "أسم الصنف : " & Row.Cells("ItemID").Value & "|" & Row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(T), 2) & " , نسبة الربح : % " & Math.Round(Val(T) * 100 / (Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value))), 2) & ""

            End If
        Next
        ' The discount percentage is measured against the gross total; the example gives 2 * 100 /
        ' 20 = 10. An empty grid or zero total gives 0.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        End If
        ' The tax percentage is taken over the taxed net T1 only, rounded to one decimal. The
        ' example gives 2.7 * 100 / 18 = 15.0. With no taxed rows it is 0.
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            TxtTaxPer.Text = Math.Round(Val(TxtTaxTotal.Text) * 100 / Val(T1), 1)
        End If

        ' Formatting through Clsmain.GetDis happens only after the loop, so the running sums stay
        ' plain numbers for Val. Code that later reads these boxes calls Clsmain.GetDisNo before
        ' Val.
        TxtBefNet.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text) - Val(TxtDiscountAmount.Text), 2))
        LbLItemQty.Text = Clsmain.GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        ' Profit is net minus tax minus the accumulated cost, matching the per-row formula summed
        ' over all rows.
        LblProfit.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text) - Val(TxtTaxTotal.Text) - Val(LblProfit.Text), 2))

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))

        ' Without permission 337 the profit is masked. This runs after all arithmetic, so nothing
        ' reads the masked text.
        If Not ClsPer.HasPermission(PermissionString, 337) Then
            LblProfit.Text = "****"
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Returns the earliest due date (DateGr) among this customer's invoices that still have an
    ''' open balance. It returns "0" for a non-credit invoice or when nothing is open (Min gives NULL,
    ''' which is not a date), and an empty string when the query throws.
    ''' </summary>
    Public Function GetMinDateCustomers() As String
        Try
            ' The correlated subquery sums the voucher amounts recorded against each due-date
            ' row's invoice, branch and financial year. Isnull makes an invoice with no vouchers
            ' count at its full NetTotal.
            Dim SqlSorce = "isnull((Select Sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
            GetMinDateCustomers = "0"
            If CmbTypeInvoice.SelectedIndex = 1 Then
                Using conn As New SqlConnection(SqlConstring)
                    conn.Open()
                    ' Rounding the remaining balance to two decimals keeps sub-cent leftovers from
                    ' marking an invoice as still open.
                    Using Command As New SqlCommand("Select Min(DateGr) As Date from ViewDueDate where BranchID = @BranchID and FinancialID=@FinancialID And Round((NetTotal-" & SqlSorce & "),2)>0 and PrCuID=@PrCuID", conn)
                        Command.Parameters.AddWithValue("@BranchID", BranchID)
                        Command.Parameters.AddWithValue("@FinancialID", FinancialID)
                        Command.Parameters.AddWithValue("@PrCuID", Convert.ToString(CmbNameCustomers.SelectedValue))
                        Using dr As SqlDataReader = Command.ExecuteReader()
                            If dr.Read() Then
                                GetMinDateCustomers = dr("Date").ToString
                            End If
                        End Using
                    End Using
                End Using
                ' A NULL Min reads back as an empty string, which is not a date, so it is
                ' normalised to "0". The caller treats "0" as no open invoices.
                If Not IsDate(GetMinDateCustomers) Then
                    GetMinDateCustomers = "0"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            GetMinDateCustomers = ""
        End Try
    End Function

#End Region

#Region "PART17"
    ''' <summary>
    ''' Checks run in this order and each failure returns without saving: validation, non-empty
    ''' grid, discount ceiling, then, for credit invoices only, credit limit and credit period.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        Dim MinDate As String = "0"
        Dim Per1 As String = "0"
        Dim Per2 As String = "0"
        Dim FindAll As String = ""
        If Validations() Then
            If DGVINVOICE.Rows.Count() > 0 Then
                ' An editable discount is capped by the customer's own percentage when nonzero,
                ' otherwise by the user's limit for the invoice type. A read-only discount gets
                ' 100, so the ceiling check cannot fail. For example, customer 0, user limit 5 and
                ' TxtDiscountPer 10 blocks the save.
                If Not TxtDiscountAmount.ReadOnly Then
                    If Val(TxtPerCu.Text) <> 0 Then
                        FindAll = TxtPerCu.Text
                    Else
                        FindAll = Val(GETPERCENTINVOICEUSER())

                    End If
                Else
                    FindAll = 100

                End If
                If Val(TxtDiscountPer.Text) > Val(FindAll) Then
                    MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " (" & FindAll & ")%", Clsmain.GetMsg("HeaderRepN"))
                Else
                    If CmbTypeInvoice.SelectedIndex = 1 Then
                        MinDate = GetMinDateCustomers()
                        Per1 = Val(TsPeriodCustomer.Text)
                        Per2 = Val(TsMaxCreditCustomers.Text)


                        If Val(Per2) <> 0 Then
                            ' The new invoice net plus the existing balance must not exceed a
                            ' nonzero limit. For example, net 300, balance 800 and limit 1000
                            ' shows an excess of 100. A limit of 0 disables the check.
                            If Val(Clsmain.GetDisNo(TxtNet.Text)) + Val(Clsmain.GetDisNo(LblCustomerBalance.Text)) > Val(Per2) Then
                                MessageBox.Show(Clsmain.GetMsg("CreditDebit") & vbNewLine & Clsmain.GetMsg("CreditDebitAmount") & " = " & Val(Clsmain.GetDisNo(TxtNet.Text)) + Val(Clsmain.GetDisNo(LblCustomerBalance.Text)) - Val(Per2), Clsmain.GetMsg("HeaderRepN"))
                                Return
                            End If
                        End If

                        If Val(Per1) <> 0 Then
                            ' An empty MinDate means the query already failed and showed its
                            ' error, so the save stops silently. "0" means no open invoice, and
                            ' the period check is skipped.
                            If MinDate = "" Then Return
                            If MinDate <> "0" Then
                                ' The invoice is blocked when its date falls later than the oldest
                                ' open due date plus Per1 days.
                                If Me.DTInvoice.Text > DateAdd("d", CDbl(Per1), MinDate) Then
                                    MessageBox.Show(Clsmain.GetMsg("CreditPeriodLimit") & vbNewLine & Clsmain.GetMsg("CreditPeriod") & "=" & DateAdd("d", CDbl(Per1), MinDate), Clsmain.GetMsg("CreditPeriod"))
                                    Return
                                End If

                            End If
                        End If

                    End If
                    SaveRecord()
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Index 0 reads the user's cash discount limit and index 1 the credit limit. For any other
    ''' index the untyped result stays at its default.
    ''' </summary>
    Public Function GETPERCENTINVOICEUSER()


        If (CmbTypeInvoice.SelectedIndex = 0) Then
            GETPERCENTINVOICEUSER = Clsmain.DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf (CmbTypeInvoice.SelectedIndex = 1) Then
            GETPERCENTINVOICEUSER = Clsmain.DiscountUser(UserLoginID, "DiscountCredit", 1)

        End If
    End Function
#End Region

#Region "PART18"
    ''' <summary>
    ''' Deletion stops at the first failing gate: approved and uploaded status, user confirmation,
    ''' linked expenses, then permission 581 or a PIN dialog whose P of 0 cancels.
    ''' </summary>
    Private Sub DELETERECORDMESSGE()
        Dim M = GetReturnNo()
        Dim R = GetReceiNo()
        If BtnDelete.Enabled Then
            If TxtID.Text <> "" Then
                ' This count uses TxtInvoiceNo as @DocID and requires both ClearanceStatus and
                ' UploadGAZT to be true. The expense check below passes TxtID instead.
                If GetDocAmount("Select Count(*) from AllInvoices Where FrmValue=9 and BranchID=@BranchID and InvoiceID=@DocID and ClearanceStatus='True' and UploadGAZT='True'", TxtInvoiceNo.Text) > 0 Then
                    MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
                If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                    ' Any nonzero sum of linked expense amounts and their tax blocks deletion.
                    ' GetDocAmount maps an empty sum to 0.
                    If GetDocAmount("Select sum(Amount+TaxAmountExp) As D from ExpensesPurchase_Sales where InvoiceID=@DocID and BranchID=@BranchID and TypeFrm=9", TxtID.Text) = 0 Then
                        If Not ClsPer.HasPermission(PermissionString, 581) Then
                            Dim D As New FrmConfimPasswordPIN

                            D.ShowDialog()
                            If D.P = 0 Then
                                Return

                            End If
                        End If
                        DeleteRecord()

                    Else
                        MessageBox.Show(Clsmain.GetMsg("SelectExpee"), Clsmain.GetMsg("HeaderRepN"))
                        Exit Sub
                    End If
                Else
                    Exit Sub

                End If

            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If

        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDMESSGE()

    End Sub

    ''' <summary>
    ''' ExecuteScalar gives Nothing when there are no rows and DBNull for a SUM over none; both
    ''' become 0. Connection or SQL errors are not caught here and reach the calling click handler.
    ''' </summary>
    Private Function GetDocAmount(ByVal SqlText As String, ByVal DocID As String) As Double
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Using Command As New SqlCommand(SqlText, conn)
                Command.Parameters.AddWithValue("@BranchID", BranchID)
                Command.Parameters.AddWithValue("@DocID", DocID)
                Dim Result As Object = Command.ExecuteScalar()
                If Result Is Nothing OrElse IsDBNull(Result) Then
                    Return 0
                End If
                Return Convert.ToDouble(Result)
            End Using
        End Using
    End Function


    Private Sub DeleteRecord()
        ' The journal move for this document is looked up before the transaction opens, by
        ' document number, branch, financial year and type 9. An empty result skips all journal
        ' deletion below.
        Dim M = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 9).ToString
        Dim Lids As String = Clsmain.GetCountGaid(M, BranchID, FinancialID, TxtInvoiceNo.Text, 9)
        Dim AffectedRows As Integer
        Dim Tr As SqlTransaction
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            ' The invoice and its journal rows are deleted on one transaction, so a failure in any
            ' procedure rolls all of them back. Each step clears the parameters first because
            ' values are set by position.
            Tr = conn.BeginTransaction
            Using SqlCom As New SqlCommand
                SqlCom.Connection = conn
                SqlCom.Transaction = Tr
                SqlCom.CommandType = CommandType.StoredProcedure
                Try
                    SqlCom.Parameters.Clear()
                    SqlCom.CommandText = "Delete_AllInvioces"
                    SqlCom.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCom.Parameters(0).Value = CInt(Me.TxtID.Text)
                    AffectedRows = SqlCom.ExecuteNonQuery
                    If M <> "" Then
                        ' When GetCountGaid returns "0", the whole move is deleted. Otherwise only
                        ' this document's detail lines for type 9 are removed, and the move's
                        ' debit/credit totals are recomputed after commit.
                        If Lids = "0" Then
                            SqlCom.Parameters.Clear()
                            SqlCom.CommandText = "Delete_MoveGaid"
                            SqlCom.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            SqlCom.Parameters(0).Value = CInt(M)
                            AffectedRows = SqlCom.ExecuteNonQuery
                        Else
                            SqlCom.Parameters.Clear()
                            SqlCom.CommandText = "Delete_MoveGaidDetail"
                            SqlCom.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                            SqlCom.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                            SqlCom.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                            SqlCom.Parameters(0).Value = CInt(M)
                            SqlCom.Parameters(1).Value = Me.TxtInvoiceNo.Text
                            SqlCom.Parameters(2).Value = 9
                            AffectedRows = SqlCom.ExecuteNonQuery
                        End If
                    End If

                    Tr.Commit()

                    ' The recompute, transfer log, combo refill and navigation run after commit,
                    ' outside the transaction.
                    If M <> "" Then
                        If Lids <> "0" Then
                            ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(M, BranchID)
                        End If
                    End If
                    Clsmain.SaveAllTransferDoc("حذف فاتورة مبيعات", 16, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count(), 0, DTInvoice.Text, "")
                    Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "9", LisNo, "", PermissionString)
                    BTNLASTRECORD()

                    Beep()
                Catch ex As Exception
                    ' After Commit the transaction's Connection is Nothing. An exception raised by
                    ' the post-commit steps therefore skips Rollback and only shows the message,
                    ' while the deletion stays committed.
                    If Tr.Connection IsNot Nothing Then Tr.Rollback()
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub

#End Region

End Class
