' Saves a cashier sales invoice only after a chain of limit checks passes. It stamps the current
' date and time, works out the highest discount percentage the user may give, and rejects the save
' if the entered percentage is higher. For invoices of type index 1 it also enforces the
' customer's credit ceiling and credit period before calling SaveRecord. Each failed check shows a
' message and leaves without saving.
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    Private Sub BTNSAVEANDUPDATERECORD()
        Dim Percentage As String = GETPERCENTINVOICEUSER()
        DTInvoice.Text = Format(Now(), "yyyy/MM/dd")
        TxtTime.Text = Format(Now(), "HH:mm")
        ' Type index 1 puts the customer's stored discount value into TxtPerCu, so it becomes a
        ' candidate limit below.
        If CmbTypeInvoice.SelectedIndex = 1 Then TxtPerCu.Text = Val(Clsmain.GetEnter8("ProviderCustomers", "DiscountPriceValue", "BranchID", BranchID, "ProviderCustomerID", CmbNameCustomers.SelectedValue, "FrmValueCust", 0))

        Dim strDate As String = "0"
        Dim PerDis = "0"
        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then


                ' Limit priority is the cash discount value, then the customer value, then the
                ' user's percentage. The cash value counts only when the totals reach
                ' MinInvoiceDiscount; otherwise the limit stays 0 and any discount is blocked. A
                ' read-only discount amount field allows up to 100.
                If Not TxtDiscountAmount.ReadOnly Then
                    If Val(TxtDiscountCash.Text) <> 0 Then
                        If Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                            PerDis = Val(TxtDiscountCash.Text)
                        End If

                    ElseIf Val(TxtPerCu.Text) <> 0 Then
                        PerDis = Val(TxtPerCu.Text)
                    Else
                        PerDis = Val(Percentage)
                    End If
                Else
                    PerDis = 100
                End If

                If Val(TxtDiscountPer.Text) > Val(PerDis) Then

                    MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " (" & PerDis & ")%", Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
                If CmbTypeInvoice.SelectedIndex = 1 Then


                    strDate = GetMinDateCustomers()
                    If Val(TsMaxCreditCustomers.Text) <> 0 Then
                        ' Example: a net of 500 plus a balance of 700 against a ceiling of 1000 is
                        ' rejected, and the message shows an excess of 200.
                        If (Val(Clsmain.GetDisNo(TxtNet.Text)) + Val(TxtCustomerBalance.Text)) > Val(TsMaxCreditCustomers.Text) Then
                            MessageBox.Show(Clsmain.GetMsg("CreditDebit") & vbNewLine & Clsmain.GetMsg("CreditDebitAmount") & " = " & ((Val(Clsmain.GetDisNo(TxtNet.Text)) + Val(TxtCustomerBalance.Text)) - Val(TsMaxCreditCustomers.Text)), Clsmain.GetMsg("HeaderRepN"))
                            Exit Sub
                        End If
                    End If
                    If Val(TsPeriodCustomer.Text) <> 0 Then
                        ' An empty date stops the save without a message, while "0" skips the
                        ' period check.
                        If strDate = "" Then Exit Sub

                        If strDate <> "0" Then
                            ' Rejects when the invoice date falls after the returned date plus the
                            ' period days.
                            If DTInvoice.Text > DateAdd("d", Val(TsPeriodCustomer.Text), strDate) Then

                                MessageBox.Show(Clsmain.GetMsg("CreditPeriodLimit") & vbNewLine & Clsmain.GetMsg("CreditPeriod") & "=" & DateAdd("d", Val(TsPeriodCustomer.Text), strDate), Clsmain.GetMsg("CreditPeriod"))
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                SaveRecord()

            Else
                ' Reached when the grid holds no rows.
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If

    End Sub
End Class
