' Creates, saves and deletes documents of type 24 in the AllInvoices table for the current branch
' and financial period. NEWRECORD clears the form, asks Clsmain for the next InvoiceCode and
' InvoiceID, and stamps the current date and time. Saving goes through Validations and SaveRecord.
' Deleting needs confirmation, and a PIN dialog for users without permission 581. It then removes
' the invoice and its linked movement entry in one SQL transaction and does its bookkeeping after
' the commit.
Imports System.Data.SqlClient
Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recurses before testing the control itself, so text boxes and combo boxes nested at any
    ''' depth inside panels or group boxes are disabled too. Other control types keep their state.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each C As Control In root.Controls
            EnableFalseTextBox(C)
            If TypeOf C Is TextBox Then
                DirectCast(C, TextBox).Enabled = False

            End If
            If TypeOf C Is ComboBox Then
                DirectCast(C, ComboBox).Enabled = False

            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox: re-enables every nested text box and combo box.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each C As Control In root.Controls
            EnableTrueTextBox(C)
            If TypeOf C Is TextBox Then
                DirectCast(C, TextBox).Enabled = True

            End If
            If TypeOf C Is ComboBox Then
                DirectCast(C, ComboBox).Enabled = True

            End If
        Next
    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TbD.Clear()

            ' InvoiceCode is taken over the whole table, while InvoiceID is looked up with filters
            ' on FrmValue 24, BranchID and FinancialID.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 24, "BranchID", BranchID, "FinancialID", FinancialID)
            ' Date is written as year/month/day and time as 24-hour hours and minutes.
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            FillGridAdju()
            BtnEnableFalse()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceSalesNo.Focus()
            PostGaid(UserLoginID)

            CmbUpdatePrice.SelectedIndex = 0
  
            ' Zero is set after the text was cleared, so both combos start with no customer and,
            ' unless the point of sale forces one, no cost center.
            If CostCenterPosID = "0" Then CmbCostCenter.SelectedValue = 0
            CmbNameCustomers.SelectedValue = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub
    ''' <summary>
    ''' Only direct children of the form are cleared, so text boxes inside containers keep their
    ''' text. Assigning 0 to a label's Text relies on VB's implicit conversion to the string "0".
    ''' </summary>
    Private Sub CLEARDATA()
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                c.Text = ""
            End If
        Next
        LblCustomerBalance.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblReturnInNo.Text = 0
 LblQtyUnit.Text = ""
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Nothing is saved unless Validations passes and the grid has at least one row. An empty
        ' grid shows the enter-item message instead.
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))

            End If

        End If

    End Sub
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            ' Button2 (No) is the default button, so pressing Enter cancels the delete.
            Dim RESULT As String = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If RESULT = DialogResult.Yes Then
                ' Users lacking permission 581 must pass the PIN dialog. If the dialog leaves P at
                ' 0, the delete is abandoned before any database work.
                If ClsPer.HasPermission(PermissionString, 581) = False Then
                    Using dlg As New Classes.FrmConfimPasswordPIN
                        dlg.ShowDialog()
                        If dlg.P = 0 Then
                            Exit Sub
                        End If
                    End Using
                End If
                DeleteRecord()

            Else

                Exit Sub

            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If

    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    Private Sub DeleteRecord()
        ' Finds the movement entry linked to this invoice number, branch, period and type 24. An
        ' empty result is treated below as having no linked movement. The detail count decides
        ' whether the whole movement or only this document's lines are removed.
        Dim MOVID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 24).ToString
        Dim MoveDetailCount As String = Clsmain.GetCountGaid(MOVID, BranchID, FinancialID, TxtInvoiceNo.Text, 24)
        Dim HHH As Integer
        Dim Committed As Boolean = False
        Dim Mytransaction As SqlTransaction
        Dim SqlConn As New SqlConnection
        SqlConn.ConnectionString = SqlConstring
        Dim SqlCommand As New SqlCommand
        Try
        SqlConn.Open()
        SqlCommand.Connection = SqlConn
        ' All deletes run on this one transaction, so the invoice and its movement entries are
        ' removed together or not at all.
        Mytransaction = SqlConn.BeginTransaction
        SqlCommand.Transaction = Mytransaction
        SqlCommand.CommandType = CommandType.StoredProcedure

        Try

            SqlCommand.Parameters.Clear()
            SqlCommand.CommandText = "Delete_AllInvioces"
            SqlCommand.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            SqlCommand.Parameters(0).Value = CInt(TxtID.Text)
            HHH = SqlCommand.ExecuteNonQuery

            ' With a count of "0" the whole movement is deleted by MoveID. Otherwise only the
            ' lines matching this document number and type 24 are removed, and the movement itself
            ' stays.
            If MOVID <> "" Then
                If MoveDetailCount = "0" Then
                    SqlCommand.Parameters.Clear()
                    SqlCommand.CommandText = "Delete_MoveGaid"
                    SqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters(0).Value = CInt(MOVID)
                    HHH = SqlCommand.ExecuteNonQuery

                Else
                    SqlCommand.Parameters.Clear()
                    SqlCommand.CommandText = "Delete_MoveGaidDetail"
                    SqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                    SqlCommand.Parameters(0).Value = CInt(MOVID)
                    SqlCommand.Parameters(1).Value = TxtInvoiceNo.Text
                    SqlCommand.Parameters(2).Value = 24
                    HHH = SqlCommand.ExecuteNonQuery

                End If
            End If
            Mytransaction.Commit()
            ' Committed stops a failure in the post-commit steps from calling Rollback on a
            ' transaction that has already been committed.
            Committed = True
            If MOVID <> "" Then
                If MoveDetailCount <> "0" Then
                    ' The remaining movement is passed for debit/credit updating only when just
                    ' its detail lines were removed, and only after the commit.
                    ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MOVID, BranchID)
                End If
            End If
            ' Records the deletion in the transfer log with the net amount and the number of grid
            ' rows.
            Clsmain.SaveAllTransferDoc("حذف أستلام أمر عمل - أنتاج", 93, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")

            ' Reloads the document number list for the branch, then moves the form to the last
            ' remaining record.
            Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "24", LisNo, "", PermissionString)
            BTNLASTRECORD()

            Beep()

        Catch ex As Exception

            If Not Committed Then
                Mytransaction.Rollback()
            End If
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

        Finally
        ' Runs whether or not the delete succeeded, including when the connection failed to open.
        SqlCommand.Dispose()
        SqlConn.Close()
        End Try
    End Sub
End Class
