' Deletes the special offer currently shown on the form. The delete button calls
' DELETERECORDmESSGE, which requires a loaded ID and a Yes answer, and asks for a password when
' the user lacks permission 581. It then calls DeleteRecord, which runs the delete procedure, logs
' the deletion, refills the invoice list and calls BTNLASTRECORD.
Imports System.Data.SqlClient
Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    Private Sub DELETERECORDmESSGE()
        ' An empty ID means no record is loaded, so the user is told to pick one before any
        ' confirmation is shown.
        If TxtID.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            ' The permission check runs only after the user answers Yes. If the password dialog
            ' leaves P at zero, nothing is deleted.
            If (ClsPer.HasPermission(PermissionString, 581) = False) Then
                Dim frmPassword = New Classes.FrmConfimPasswordPIN()
                frmPassword.ShowDialog()
                If (frmPassword.P = 0) Then
                    Exit Sub
                End If
            End If
            Call DeleteRecord()

        Else
            Exit Sub
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub


    Private Sub DeleteRecord()
        Dim I As Integer
        Using cn As New SqlConnection(SqlConstring)
            cn.Open()
            Using cmd As New SqlCommand
                cmd.Connection = cn
                cmd.CommandType = CommandType.StoredProcedure
                Try
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Delete_AllInvioces"
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A non-numeric ID throws here. The Catch shows its message, and nothing is
                    ' deleted, logged or refreshed.
                    cmd.Parameters(0).Value = CInt(TxtID.Text)
                    I = cmd.ExecuteNonQuery()
                    ' Logging runs only when the procedure call did not throw, so a failed delete
                    ' leaves no log entry.
                    Clsmain.SaveAllTransferDoc("حذف عرض خاص", 88, 2, TxtInvoiceNo.Text, BranchID, 0, 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
                    Call Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "21", LisNo, "", PermissionString)
                    Call BTNLASTRECORD()
                    Beep()
                Catch ex As Exception
                    ' Any step that fails skips the steps after it.
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub

End Class
