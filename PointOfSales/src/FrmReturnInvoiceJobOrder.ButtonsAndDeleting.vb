' Runs the new, save and delete actions of the job-order return invoice form. NEWRECORD clears the
' screen and seeds the next invoice code and number. SUMTotal rebuilds the footer totals from the
' grid rows. Saving needs Validations to pass and at least one grid row. Deleting asks for
' confirmation and, without permission 581, a PIN. It then removes the invoice and its posting
' entry in one SQL transaction, and afterwards logs the deletion, refreshes the list and moves to
' the last record.
Imports System.Data.SqlClient
Imports System.Resources
Imports Classes
Imports Reports
Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recurses before checking the type, so text boxes and combo boxes inside nested containers
    ''' are enabled at any depth. Other control types keep their Enabled state.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each Ctl As Control In root.Controls
            EnableTrueTextBox(Ctl)
            If TypeOf Ctl Is TextBox Then
                Dim tb As TextBox = Ctl
                tb.Enabled = True
            End If
            If TypeOf Ctl Is ComboBox Then
                Dim CMB As ComboBox = Ctl
                CMB.Enabled = True
            End If
        Next
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    Private Sub NEWRECORD()
        ' Any failure while preparing a new record is reported to the user.
        Try
            X = False
            CLEARDATA()
            TbD.Clear()
            ' TxtID gets a code computed from the InvoiceCode column alone. The invoice number
            ' below also passes FrmValue 31, BranchID and FinancialID, so it is scoped per form,
            ' branch and financial year.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 31, "BranchID", BranchID, "FinancialID", FinancialID)
            TxtTime.Text = Format(Now, "HH:mm")
            ' The date is written as text in yyyy/MM/dd form, and the same text is later passed on
            ' when a deletion is logged.
            DTInvoice.Text = Format(DateAndTime.Now, "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False
            FillGridAdju()
            CmbTypeInvoice.SelectedIndex = 0
            CmbNameCustomers.SelectedValue = 0
            BtnEnableFalse()
            ProTax = 1
            TxtOfferNo.Text = 0
            TxtInvoiceSalesNo.Focus()
            TxtInvoiceSalesNo.SelectAll()
            PostGaid(UserLoginID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Only the form's direct child controls are walked, so text boxes inside panels or group boxes
    ''' are not cleared by the loop. That is why the item combos and labels are reset explicitly
    ''' below.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each item As Control In Me.Controls
            If (TypeOf item Is TextBox) Or (TypeOf item Is ComboBox) Then
                item.Text = ""
            End If
        Next
        LblCustomerBalance.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblProfit.Text = 0
        LblReturnInNo.Text = 0
        LblQtyUnit.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
    End Sub
    ''' <summary>
    ''' Each total box doubles as a running accumulator read back with Val, so all of them are
    ''' zeroed first and formatting waits until after the loop. For example, rows of 2×5 and 1×10
    ''' give a TxtTotals of 20.
    ''' </summary>
    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        TxtTotals.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        LblProfit.Text = "0"
        LbLItemQty.Text = "0"
        For Each Gdr As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = (Val(Gdr.Cells("Quantity").Value) * Val(Gdr.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtTaxTotal.Text = Val(Gdr.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(Gdr.Cells("NetDetails").Value) + Val(TxtNet.Text)
            ' Cost counts bonus quantity as well as sold quantity. With CostPrice 10, Quantity 5
            ' and QuantityBouns 1, that row adds 60 to the cost.
            LblProfit.Text = (Val(Gdr.Cells("CostPrice").Value) * (Val(Gdr.Cells("Quantity").Value) + Val(Gdr.Cells("QuantityBouns").Value))) + Val(LblProfit.Text)

            ' The item quantity adds only Quantity and leaves bonus units out.
            LbLItemQty.Text = (Val(Gdr.Cells("Quantity").Value) + Val(LbLItemQty.Text))
        Next
        LbLItemQty.Text = Clsmain.GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        ' Profit is net minus tax minus accumulated cost. For example, net 115, tax 15 and cost 60
        ' give 40.
        LblProfit.Text = Math.Round(Val(TxtNet.Text) - Val(TxtTaxTotal.Text) - Val(LblProfit.Text), 2)

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))
        ' Users without permission 337 see a masked profit, although it is still computed.
        If Not ClsPer.HasPermission(PermissionString, 337) Then

            LblProfit.Text = "****"
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()

            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Nothing reaches the database unless an ID is loaded, the user answers Yes and, when needed,
    ''' the PIN dialog leaves P non-zero.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            Select Case MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                Case Windows.Forms.DialogResult.Yes
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Using F As New FrmConfimPasswordPIN
                            F.ShowDialog()
                            If F.P = 0 Then Exit Sub
                        End Using
                    End If
                    DeleteRecord()
            End Select
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    Private Sub DeleteRecord()
        ' The posting entry and its count are read before the transaction opens, so they reflect
        ' the state before anything is deleted. An empty PostingID means only the invoice row is
        ' removed.
        Dim PostingID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 31).ToString()
        Dim CountGaidNo As String = Clsmain.GetCountGaid(PostingID, BranchID, FinancialID, TxtInvoiceNo.Text, 31)
        Dim result As Integer
        Dim T As SqlTransaction
        Using con As New SqlConnection(SqlConstring)
            If con.State = ConnectionState.Closed Then con.Open()
            Dim command As New SqlCommand() With {.Connection = con}
            ' Keeps the invoice deletion and the posting deletion together, so either both commit
            ' or both roll back.
            T = con.BeginTransaction
            command.Transaction = T
            command.CommandType = CommandType.StoredProcedure
            Try
                command.Parameters.Clear()
                command.CommandText = "Delete_AllInvioces"
                command.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                command.Parameters(0).Value = CInt(TxtID.Text)
                result = command.ExecuteNonQuery()
                If PostingID <> "" Then
                    ' With a count of "0", the whole posting entry is deleted by MoveID. Otherwise
                    ' only its detail lines for this document number and type 31 are removed.
                    If CountGaidNo = "0" Then
                        command.Parameters.Clear()
                        command.CommandText = "Delete_MoveGaid"
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(PostingID)
                        result = command.ExecuteNonQuery()
                    Else
                        command.Parameters.Clear()
                        command.CommandText = "Delete_MoveGaidDetail"
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(PostingID)
                        command.Parameters(1).Value = TxtInvoiceNo.Text
                        command.Parameters(2).Value = 31
                        result = command.ExecuteNonQuery()
                    End If

                End If
                ' The balance update on a kept posting entry runs after the commit, outside the
                ' transaction.
                T.Commit()
                If PostingID <> "" Then
                    If CountGaidNo <> "0" Then

                        ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(PostingID, BranchID)
                    End If
                End If
                ' The grid and TxtNet still hold the deleted invoice here, so the log records its
                ' net and row count before BTNLASTRECORD replaces them.
                Clsmain.SaveAllTransferDoc("حذف مردود أمر عمل", 207, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
                Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "31", LisNo, "", PermissionString)
                BTNLASTRECORD()
                Beep()

            Catch ex As Exception
                ' After Commit the transaction's Connection is Nothing, so a failure in the
                ' post-commit steps skips the rollback and only shows the message.
                If T.Connection IsNot Nothing Then
                    T.Rollback()
                End If
                MsgBox(ex.Message)
            End Try
            command.Dispose()
        End Using
    End Sub
End Class
