' Recalculates a quotation's totals from the invoice grid and controls how the quotation is saved
' and deleted. SUMTotal goes through every grid row and adds each one into the form's text boxes,
' reading them with Val and writing the sums back as text. It then rounds and formats those boxes
' and fills the shared fields T0, T1 and ProfitAllItems. Saving compares the discount percentage
' that SUMTotal produced with an allowed limit before calling SaveRecord. Deleting asks for
' confirmation and may ask for a PIN, then runs a stored procedure, logs the action, refreshes the
' code list and moves to the last record.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Classes

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    Private Sub SUMTotal()

        LblCountNo.Text = DGVINVOICE.Rows.Count
        ' Each total is reset to "0" first because the loop adds every row onto the box's current
        ' value, so without this a repeated call would count the rows twice.
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtBefNet.Text = "0"
        TxtNet.Text = "0"
        LblProfit.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"
        LbLItemQty.Text = "0"
        ProfitAllItems = ""
        T0 = "0"
        T1 = "0"


        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            ' The running sums live only as text, so each row parses the current value with Val,
            ' adds to it and writes the result back.
            TxtTotals.Text = Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(Row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(Row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            'NetDetails
            TxtNet.Text = Val(Row.Cells("NetDetails").Value) + Val(TxtNet.Text)

            LblProfit.Text = Val(Row.Cells("CostPrice").Value) * Val(Row.Cells("Quantity").Value) + Val(LblProfit.Text)
            ' Rows whose TaxPerItem is zero go to the zero-rated sums T0 and TxtVat0, and all
            ' other rows go to T1 and TxtVat1. T0 and T1 subtract the row discount, while the
            ' TxtVat boxes keep the gross amount.
            If Val(Row.Cells("TaxPerItem").Value) = 0 Then

                T0 = Val(T0) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value)
                TxtVat0.Text = Val(TxtVat0.Text) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value)
            Else
                T1 = Val(T1) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value)
            End If

            LbLItemQty.Text = Val(Row.Cells("Quantity").Value) + Val(LbLItemQty.Text)
            ' The row's profit is net minus tax minus cost, with cost counting bonus units too.
            ' For example, net 115, tax 15, cost 20, quantity 4 and bonus 1 give 115 - 15 - 100 =
            ' 0.
            Dim Ppur As String = Val(Row.Cells("NetDetails").Value) - Val(Row.Cells("TaxDetails").Value) - Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value))
            ' If the cost base is zero, the percentage is written as "0" so the division below
            ' never divides by zero.
            If Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value)) = 0 Then
                ProfitAllItems = ProfitAllItems & vbNewLine & "أسم الصنف : " & Row.Cells("ItemID").Value & "|" & Row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(Ppur), 2) & " , نسبة الربح : % " & "0"
            Else
                ' The percentage is profit over cost base. For example, a profit of 20 on a cost
                ' base of 80 gives 25.
                ProfitAllItems = ProfitAllItems & vbNewLine & "أسم الصنف : " & Row.Cells("ItemID").Value & "|" & Row.Cells("CmbItemNameD").Value & " , ربح الصنف : " & Math.Round(Val(Ppur), 2) & " , نسبة الربح : % " & Math.Round(Val(Ppur) * 100 / (Val(Row.Cells("CostPrice").Value) * (Val(Row.Cells("Quantity").Value) + Val(Row.Cells("QuantityBouns").Value))), 2) & ""
            End If

        Next

        ' This guard avoids dividing by zero. For example, a discount of 10 on a total of 200
        ' gives 5.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(((Val(TxtDiscountAmount.Text) * 100) / Val(TxtTotals.Text)), 2)
        End If

        ' The tax rate uses T1, the discounted amount of taxed rows, as its base and rounds to one
        ' decimal. For example, tax 15 on a T1 of 100 gives 15.
        If Val(T1) = 0 Then
            TxtTaxPer.Text = 0
        Else
            TxtTaxPer.Text = Math.Round(((Val(TxtTaxTotal.Text) * 100) / Val(T1)), 1)
        End If
        LbLItemQty.Text = Clsmain.GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        ' Until this point LblProfit held the summed cost without bonus units. Here it becomes net
        ' minus tax minus that cost.
        LblProfit.Text = Clsmain.GetDis(Math.Round((Val(TxtNet.Text) - Val(TxtTaxTotal.Text) - Val(LblProfit.Text)), 2))

        ' TxtBefNet is worked out while TxtTotals and TxtDiscountAmount still hold their plain
        ' summed numbers, before they are rounded and formatted below.
        TxtBefNet.Text = Clsmain.GetDis(Math.Round((Val(TxtTotals.Text) - Val(TxtDiscountAmount.Text)), 2))
        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))

        ' Users who lack permission 337 see asterisks in place of the profit.
        If ClsPer.HasPermission(PermissionString, 337) = False Then
            LblProfit.Text = "****"
        End If

    End Sub

#Region "Save And Update Record"
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    Private Sub BTNSAVEANDUPDATERECORD()

        Dim PerSaDiscount = ""
        ' The allowed discount is the customer's percentage when it is nonzero, otherwise the
        ' user's limit for the invoice type, and 100 when the discount box is read-only.
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                If TxtDiscountAmount.ReadOnly = False Then
                    If Val(TxtPerCu.Text) <> 0 Then
                        PerSaDiscount = TxtPerCu.Text
                    Else
                        PerSaDiscount = Val(GETPERCENTINVOICEUSER())
                    End If
                Else
                    PerSaDiscount = 100
                End If

                ' TxtDiscountPer comes from SUMTotal, so it has to be current before saving.
                If Val(TxtDiscountPer.Text) > Val(PerSaDiscount) Then
                    MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " (" & PerSaDiscount & ")%", Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the user's cash or credit discount limit from the selected invoice type.
    ''' </summary>
    Function GETPERCENTINVOICEUSER()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            Return Clsmain.DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            Return Clsmain.DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If
    End Function
#End Region

#Region "Delete "

    'Delete
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                ' Without permission 581, a PIN dialog must return a nonzero P before the delete
                ' goes ahead.
                If ClsPer.HasPermission(PermissionString, 581) = False Then
                    Dim ObjConfirmationPassword As New FrmConfimPasswordPIN
                    ObjConfirmationPassword.ShowDialog()
                    If ObjConfirmationPassword.P = 0 Then Exit Sub
                End If
                DeleteRecord()
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()

    End Sub
    Private Sub DeleteRecord()
        Dim RowsAffected As Integer
        Using dta As New SqlConnection(SqlConstring)
            dta.Open()
            Dim cmda As New SqlCommand()
            cmda.Connection = dta
            cmda.CommandType = CommandType.StoredProcedure
            Try
                cmda.Parameters.Clear()
                cmda.CommandText = "Delete_AllInvioces"
                cmda.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' A non-numeric TxtID throws inside the Try, and the message box shows the error.
                cmda.Parameters(0).Value = CInt(TxtID.Text)
                RowsAffected = cmda.ExecuteNonQuery()
                ' The log entry uses TxtNet and the grid row count, which still describe the
                ' deleted quotation at this point.
                Clsmain.SaveAllTransferDoc("حذف عرض سعر", 40, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")

                Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "8", LisNo, "", PermissionString)

                ' After the delete, the form moves to the last remaining record.
                BTNLASTRECORD()
                Beep()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

            End Try
            ' The command is disposed here, and the Using block closes the connection.
            cmda.Dispose()
        End Using
    End Sub


#End Region

End Class
