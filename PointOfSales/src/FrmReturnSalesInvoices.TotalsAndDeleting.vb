' Recomputes a sales-return invoice's totals, VAT buckets and per-item profit text from the grid
' rows, and handles saving and deleting that invoice. SUMTotal walks every DGVINVOICE row, keeps
' running sums in the form's text boxes and in T0, T1 and ProfitAllItems, then derives percentages
' and formats the results. Saving runs Validations and calls SaveRecord only when the grid has
' rows. Deleting refuses a cleared and uploaded invoice, asks for confirmation and, when needed, a
' PIN, then removes the invoice and its accounting movement in one SQL transaction before
' refreshing the invoice list.
Imports System.Data.SqlClient
Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        ' The text boxes double as accumulators, so they are reset here to keep repeated calls
        ' from adding onto earlier totals.
        TxtTotals.Text = 0 : TxtDiscountAmount.Text = 0 : TxtTaxTotal.Text = 0 : TxtBefNet.Text = 0 : TxtNet.Text = 0
        LblProfit.Text = 0 : LbLItemQty.Text = 0 : TxtVat0.Text = 0 : TxtVat1.Text = 0 : ProfitAllItems = "" : T0 = "0" : T1 = "0"
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            ' Each pass adds Quantity times Price to the value read back through Val, so the
            ' running sum goes through the box's text on every row.
            TxtTotals.Text = (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(R.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(R.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(R.Cells("NetDetails").Value) + Val(TxtNet.Text)
            ' LblProfit holds total cost here: CostPrice times quantity plus bonus quantity. It
            ' becomes the real profit only further down.
            LblProfit.Text = (Val(R.Cells("CostPrice").Value) * (Val(R.Cells("Quantity").Value) + Val(R.Cells("QuantityBouns").Value))) + Val(LblProfit.Text)
            LbLItemQty.Text = (Val(R.Cells("Quantity").Value) + Val(R.Cells("QuantityBouns").Value)) + Val(LbLItemQty.Text)
            ' Rows whose TaxPerItem is zero go to the zero-rate bucket. T0 and T1 hold amounts
            ' after the row discount, while TxtVat0 and TxtVat1 hold them before it.
            If Val(R.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value)) - Val(R.Cells("DiscountDetails").Value)
                TxtVat0.Text = Val(TxtVat0.Text) + (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value))
            Else
                T1 = Val(T1) + (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value)) - Val(R.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value))
            End If
            ' Item profit is net minus tax minus cost of all units, bonus included. For example,
            ' net 115, tax 15 and cost 80 give a profit of 20 and a rate of 25%.
            Dim ProfIt As String = Val(R.Cells("NetDetails").Value) - Val(R.Cells("TaxDetails").Value) - (Val(R.Cells("CostPrice").Value) * (Val(R.Cells("Quantity").Value) + Val(R.Cells("QuantityBouns").Value)))
            ' A zero cost reports a 0% rate, which avoids dividing by zero.
            If (Val(R.Cells("CostPrice").Value) * (Val(R.Cells("Quantity").Value) + Val(R.Cells("QuantityBouns").Value))) = 0 Then
                ProfitAllItems = ProfitAllItems & vbNewLine & "أسم الصنف : " & R.Cells("ItemID").Value & "|" & R.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(ProfIt), 2) & " , نسبة الربح : % " & 0
            Else
                ProfitAllItems = ProfitAllItems & vbNewLine & "أسم الصنف : " & R.Cells("ItemID").Value & "|" & R.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(ProfIt), 2) & " , نسبة الربح : % " & Math.Round(Val(ProfIt) * 100 / (Val(R.Cells("CostPrice").Value) * (Val(R.Cells("Quantity").Value) + Val(R.Cells("QuantityBouns").Value))), 2) & ""
            End If
        Next

        ' For example, a discount of 10 on totals of 200 gives 5. Empty totals give 0.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(((Val(TxtDiscountAmount.Text) * 100) / Val(TxtTotals.Text)), 2)
        End If


        ' The tax rate is measured against the discounted taxable base T1 and rounded to one
        ' decimal. For example, tax 15 on a T1 of 100 gives 15.
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            TxtTaxPer.Text = Math.Round(((Val(TxtTaxTotal.Text) * 100) / Val(T1)), 1)
        End If


        ' This runs while TxtTotals and TxtDiscountAmount still hold raw numbers, before the lines
        ' below rewrite them with GetDis.
        TxtBefNet.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text) - Val(TxtDiscountAmount.Text), 2))

        LbLItemQty.Text = Clsmain.GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        ' Profit is net minus tax minus the cost gathered in LblProfit. It is computed before
        ' TxtNet and TxtTaxTotal are reformatted.
        LblProfit.Text = Clsmain.GetDis(Math.Round((Val(TxtNet.Text) - Val(TxtTaxTotal.Text)) - Val(LblProfit.Text), 2))

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))

        ' The discount amount is rounded but, unlike its neighbours, not passed through GetDis.
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)

        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))

        ' Users without permission 337 see the profit masked.
        If ClsPer.HasPermission(PermissionString, 337) = False Then
            LblProfit.Text = "****"
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            ' An empty grid shows a message and saves nothing.
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()

            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub

            End If
        End If
    End Sub
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            ' An invoice with FrmValue 10 in this branch that has both ClearanceStatus and
            ' UploadGAZT set is blocked from deletion.
            If Clsmain.MaxAccount("Select Count(*) from AllInvoices Where FrmValue=10 and BranchID=" & BranchID & " and InvoiceID=" & Val(TxtInvoiceNo.Text) & " and ClearanceStatus='True' and UploadGAZT='True'") > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
            Else
                If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                   MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                    ' Users lacking permission 581 must pass the PIN dialog. A P of 0 cancels the
                    ' delete.
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Using frm As New Classes.FrmConfimPasswordPIN()
                            frm.ShowDialog()
                            If frm.P = 0 Then Exit Sub
                        End Using
                    End If
                    Call DeleteRecord()
                Else
                    Exit Sub
                End If

            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If

    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

    Private Sub DeleteRecord()

        ' An empty MoveID means the invoice has no accounting movement, so only the invoice itself
        ' is deleted.
        Dim MoveID = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 10).ToString
        ' A CountAcc of "0" leads to deleting the whole movement. Any other value removes only
        ' this document's detail lines and then recalculates debit and credit after the commit.
        Dim CountAcc As String = Clsmain.GetCountGaid(MoveID, BranchID, FinancialID, TxtInvoiceNo.Text, 10)
        Dim Rin As Integer
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Dim sqlTran As SqlTransaction = conn.BeginTransaction
            Using cmd As New SqlCommand
                With cmd
                    .Connection = conn
                    .Transaction = sqlTran
                    .CommandType = CommandType.StoredProcedure
                    Try
                        .Parameters.Clear()
                        .CommandText = "Delete_AllInvioces"
                        .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' A non-numeric TxtID throws here and lands in the Catch, which rolls
                        ' back.
                        .Parameters(0).Value = CType(TxtID.Text, Integer)
                        Rin = .ExecuteNonQuery()

                        If MoveID <> "" Then
                            If CountAcc = "0" Then
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaid"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters(0).Value = CType(MoveID, Integer)
                                Rin = .ExecuteNonQuery()
                            Else
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaidDetail"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters(0).Value = CType(MoveID, Integer)
                                .Parameters(1).Value = TxtInvoiceNo.Text
                                .Parameters(2).Value = 10
                                Rin = .ExecuteNonQuery()
                            End If
                        End If

                        ' The commit comes only after every delete has succeeded. After it,
                        ' Connection on the transaction returns Nothing, so a later exception
                        ' skips the rollback and only shows the message.
                        sqlTran.Commit()
                        If MoveID <> "" Then
                            If CountAcc <> "0" Then ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MoveID, BranchID)
                        End If

                        ' Logs the deletion with the net total, row count and invoice date.
                        Clsmain.SaveAllTransferDoc("حذف فاتوره مردود المبيعات", 17, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
                        ' Reloads the invoice-number list for this branch so the deleted number no
                        ' longer appears.
                        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "10", LisNo, "", PermissionString)
                        BTNLASTRECORD()

                        Beep()
                    Catch ex As Exception
                        ' The check keeps Rollback from being called on a transaction that is
                        ' already finished.
                        If sqlTran.Connection IsNot Nothing Then sqlTran.Rollback()
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try
                End With
            End Using
        End Using
    End Sub


End Class
