' Deletes the sorting-order document shown on the form inside one SQL transaction. It removes the
' invoice through a stored procedure, then removes either the whole linked accounting movement or
' only this document's detail, depending on the count returned by GetCountGaid. After the commit
' it updates the kept movement, logs the deletion, refreshes the record list and moves to the last
' record. Two label click handlers open the related entry screen or user-transaction report when
' the label is nonzero and the permission check passes.
Imports Accounting
Imports BasicData
Imports Classes
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    'DataBase Declarations

#Region "Delete Record"
    Private Sub DeleteRecord()
        ' Both lookups run before the transaction opens, so they see the data as it was before
        ' deletion; an empty GaidDebitor is treated as having no linked movement.
        Dim GaidDebitor As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 28).ToString
        ' A count of "0" selects deletion of the whole movement below; any other value keeps the
        ' movement and removes only this document's detail.
        Dim NoFromGaid As String = Clsmain.GetCountGaid(GaidDebitor, BranchID, FinancialID, TxtInvoiceNo.Text, 28)

        Dim Result As Integer
        Dim Trans As SqlTransaction
        Dim Cnn As New SqlClient.SqlConnection
        Cnn.ConnectionString = SqlConstring
        Cnn.Open()
        Dim Cmd As New SqlClient.SqlCommand
        Cmd.Connection = Cnn
        ' Every command reuses Cmd and this transaction, so Parameters.Clear is needed before each
        ' call because values are assigned by index.
        Trans = Cnn.BeginTransaction
        Cmd.Transaction = Trans
        Cmd.CommandType = CommandType.StoredProcedure
        Try
            Cmd.Parameters.Clear()
            Cmd.CommandText = "Delete_AllInvioces"
            Cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A non-numeric TxtID throws into the Catch, which shows the message and skips the
            ' commit.
            Cmd.Parameters(0).Value = CType(TxtID.Text, Integer)
            Result = Cmd.ExecuteNonQuery
            DeleteExpress()
            If GaidDebitor <> "" Then
                If NoFromGaid = "0" Then
                    Cmd.Parameters.Clear()
                    Cmd.CommandText = "Delete_MoveGaid"
                    Cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters(0).Value = CType(GaidDebitor, Integer)
                    Result = Cmd.ExecuteNonQuery
                Else
                    Cmd.Parameters.Clear()
                    Cmd.CommandText = "Delete_MoveGaidDetail"
                    Cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                    Cmd.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The detail procedure receives the MoveID, the invoice number and type 28,
                    ' the same values the lookups filtered on.
                    Cmd.Parameters(0).Value = CType(GaidDebitor, Integer)
                    Cmd.Parameters(1).Value = CType(TxtInvoiceNo.Text, String)
                    Cmd.Parameters(2).Value = CType(28, Integer)
                    Result = Cmd.ExecuteNonQuery
                End If
            End If
            Trans.Commit()
            If GaidDebitor <> "" Then
                If NoFromGaid <> "0" Then
                    ' Runs only after the commit and only when the movement was kept, so it works
                    ' on the movement without this document's detail.
                    ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(GaidDebitor, BranchID)
                End If
            End If
            ' Logs the deletion with the grid's row count taken before the form is refreshed.
            Clsmain.SaveAllTransferDoc("حذف أمر فرز اصناف", 201, 2, TxtInvoiceNo.Text, BranchID, 0, 0, Me.DGVINVOICE.Rows.Count, 0, Me.DTInvoice.Text, "")
            Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "28", Me.LisNo, "", PermissionString)
            ' Reloads the form on the last record, since the shown record no longer exists.
            BTNLASTRECORD()
            Beep()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Reached after both success and failure, because the Catch does not rethrow.
        Cmd.Dispose()
        Cnn.Close()
    End Sub
#End Region

#Region "شاشة الحسابات مباشرة"
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        ' "0" means there is no linked entry, so nothing opens.
        If LblGaidNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 44) = True Then
                Dim frm As New FrmMovementsEntry
                frm.DocNoR = LblGaidNo.Text
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        End If
    End Sub
#End Region

#Region "شاشة حركات المستخدم مباشرة"
    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        If LblUserNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 477) = True Then
                Dim frm As New FrmReportOfAllTransUser
                ' Passes form type 201 and the invoice number, the same values used when logging
                ' the deletion.
                frm.FrmTypeID = 201
                frm.FrmInINo = TxtInvoiceNo.Text
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        End If
    End Sub
#End Region

End Class
