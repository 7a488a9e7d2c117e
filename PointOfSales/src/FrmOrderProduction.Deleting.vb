' Deletes the displayed production order and its linked accounting movement inside one
' transaction, so the invoice and movement deletions either all take effect or none do. The
' balance update, audit log, list refill and navigation run only after the commit.
Imports Classes
Imports System.Data.SqlClient
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    Private Sub DeleteRecord()
        ' The movement ID is looked up before anything is deleted. An empty result means there is
        ' no movement, and the movement steps are skipped.
        Dim ID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 23).ToString
        Dim Count As String = Clsmain.GetCountGaid(ID, BranchID, FinancialID, TxtInvoiceNo.Text, 23)
        Dim i As Integer
        Dim myTrans As SqlTransaction
        Dim mycon As New SqlConnection
        mycon.ConnectionString = SqlConstring
        mycon.Open()
        Dim cmdUpdate As New SqlCommand
        cmdUpdate.Connection = mycon
        myTrans = mycon.BeginTransaction
        cmdUpdate.Transaction = myTrans
        cmdUpdate.CommandType = CommandType.StoredProcedure
        Try
            cmdUpdate.Parameters.Clear()
            cmdUpdate.CommandText = "Delete_AllInvioces"
            cmdUpdate.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmdUpdate.Parameters(0).Value = CInt(Me.TxtID.Text)
            i = cmdUpdate.ExecuteNonQuery
            ' If this call or any later step throws, control goes to the Catch. Before the commit,
            ' that rolls back the invoice deletion.
            DeleteExpress()
            If ID <> "" Then
                ' When the count is "0", the whole movement is removed by ID. Otherwise only this
                ' document's detail rows of type 23 are removed.
                If Count = "0" Then
                    cmdUpdate.Parameters.Clear()
                    cmdUpdate.CommandText = "Delete_MoveGaid"
                    cmdUpdate.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmdUpdate.Parameters(0).Value = CInt(ID)
                    i = cmdUpdate.ExecuteNonQuery
                Else
                    cmdUpdate.Parameters.Clear()
                    cmdUpdate.CommandText = "Delete_MoveGaidDetail"
                    cmdUpdate.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmdUpdate.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmdUpdate.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmdUpdate.Parameters(0).Value = CInt(ID)
                    cmdUpdate.Parameters(1).Value = Me.TxtInvoiceNo.Text
                    cmdUpdate.Parameters(2).Value = 23
                    i = cmdUpdate.ExecuteNonQuery
                End If
            End If
            myTrans.Commit()
            ' Debit and credit figures are updated only when the movement survives with some
            ' details removed.
            If ID <> "" Then
                If Count <> "0" Then
                    ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(ID, BranchID)
                End If
            End If
            Clsmain.SaveAllTransferDoc("حذف أمر أنتاج", 92, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
            Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "23", LisNo, "", PermissionString)
            BTNLASTRECORD()
            Beep()
        Catch ex As Exception
            ' After Commit, the transaction's Connection is Nothing. A post-commit failure
            ' therefore only shows the message and keeps the deletion.
            If myTrans.Connection IsNot Nothing Then myTrans.Rollback()
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        cmdUpdate.Dispose()
        mycon.Close()
    End Sub
End Class
