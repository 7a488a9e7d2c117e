' Handles the save and delete actions of the preparation-order form. Saving validates the form,
' requires at least one grid row, works out the highest allowed discount percent and calls
' SaveRecord only if the entered percent is within it. Deleting starts from the delete button,
' asks for confirmation, checks a permission or a PIN dialog, and then runs a stored procedure
' keyed on TxtID. After the delete it logs the action, refills the invoice list and moves to the
' last record.
Imports Classes
Imports System.Data.SqlClient
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    Private Sub BTNSAVEANDUPDATERECORD()
        Dim PerTopDiscount As String = ""
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                ' A read-only discount box sets the ceiling to 100. Otherwise a nonzero TxtPerCu
                ' wins over the user's own limit.
                If TxtDiscountAmount.ReadOnly = False Then
                    If Val(TxtPerCu.Text) <> 0 Then
                        PerTopDiscount = TxtPerCu.Text
                    Else
                        PerTopDiscount = Val(GETPERCENTINVOICEUSER())
                    End If
                Else
                    PerTopDiscount = 100
                End If

                ' Example: with a ceiling of 10, entering 12 shows the message with "(10)%" and
                ' saves nothing, while entering 10 saves.
                If Val(TxtDiscountPer.Text) > Val(PerTopDiscount) Then
                    MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " " & "(" & PerTopDiscount & ")" & "%", Clsmain.GetMsg("HeaderRepN"))
                Else
                    Call SaveRecord()
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the user's limit for cash (index 0) or credit (index 1). Any other index leaves the
    ''' result as Nothing.
    ''' </summary>
    Function GETPERCENTINVOICEUSER()
        Dim PerTopDiscount
        If CmbTypeInvoice.SelectedIndex = 0 Then
            PerTopDiscount = Clsmain.DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            PerTopDiscount = Clsmain.DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If
        Return PerTopDiscount
    End Function

    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled = True Then
            If TxtID.Text <> "" Then
                If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                    Dim ConfermPass As Boolean
                    ' Users holding permission 581 delete at once. Others must pass the PIN
                    ' dialog, where P = 0 cancels.
                    ConfermPass = ClsPer.HasPermission(PermissionString, 581)
                    If ConfermPass = False Then
                        Dim ConfirmFormPass As New FrmConfimPasswordPIN
                        ConfirmFormPass.ShowDialog()
                        If ConfirmFormPass.P = 0 Then
                            Exit Sub
                        Else
                            DeleteRecord()
                        End If
                    Else
                        DeleteRecord()
                    End If
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Call DELETERECORDmESSGE()
    End Sub

    Private Sub DeleteRecord()
        Dim i As Integer
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            cmd.CommandType = CommandType.StoredProcedure
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "Delete_AllInvioces"

                cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                ' This line is inside the Try, so a non-numeric TxtID raises an error that is
                ' shown in a message box instead of crashing.
                cmd.Parameters(0).Value = CInt(TxtID.Text)

                i = cmd.ExecuteNonQuery

                ' Logs the delete using the form's current values, which are read before
                ' BTNLASTRECORD reloads the form.
                Clsmain.SaveAllTransferDoc("حذف أمر تحضير", 222, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")

                ' Refills the invoice list before moving to the last record.
                Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "38", LisNo, "", PermissionString)
                BTNLASTRECORD()
                Beep()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            End Try
            ' The command sits outside the Using block, so it is disposed here, while the
            ' connection closes when the Using block ends.
            cmd.Dispose()

        End Using
    End Sub

End Class
