' Decides which actions a job-order invoice (FrmValue 30) still allows, deletes one, and labels
' how locked it is. GetReturnNo locks delete, edit and SMS when a return invoice (FrmValue 31)
' points at this invoice or nothing is left after returns and bookings, and it blocks delete alone
' once booked quantity exists. PostDone locks edit and delete once the posting window has passed
' or the document is posted, then sets the security label from whichever buttons are still
' enabled. DeleteRecord removes the invoice and its journal entry in one transaction, then does
' follow-up work outside it.
Imports System.Data.SqlClient

Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form


    Function GetReturnNo()
        Try
            GetReturnNo = ""
            ' A result of "0" means no return invoice references this invoice number; any other
            ' value locks delete, edit and SMS.
            LblReturnInNo.Text = Clsmain.MaxAccount("Select InvoiceID from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=31 and ReturnInvoiceID='" & TxtInvoiceNo.Text.Replace("'", "''") & "'")
            If LblReturnInNo.Text = "0" Then
                BtnSendSMS.Enabled = True
            Else
                BtnDelete.Enabled = False
                BtnEdit.Enabled = False
                BtnSendSMS.Enabled = False
            End If

            Dim DsAdd As New DataSet

            Dim QuantityRe As String
            ' Correlated subquery: total quantity plus bonus of FrmValue 9 rows whose BookingID is
            ' this invoice, matched on item, warehouse, branch, unit, product flag and financial
            ' year.
            QuantityRe = "(Select isnull(sum(Quantity+QuantityBouns),0) from ViewAllInvoice_InvoiceDetails as ViewAllInvoice_InvoiceDetailsR where ViewAllInvoice_InvoiceDetailsR.ItemID =ViewAllInvoice_InvoiceDetails.ItemID and ViewAllInvoice_InvoiceDetailsR.WarehouseID =ViewAllInvoice_InvoiceDetails.WarehouseID and ViewAllInvoice_InvoiceDetailsR.BranchID=ViewAllInvoice_InvoiceDetails.BranchID and ViewAllInvoice_InvoiceDetailsR.UnitID=ViewAllInvoice_InvoiceDetails.UnitID and ViewAllInvoice_InvoiceDetailsR.ProductItem=ViewAllInvoice_InvoiceDetails.ProductItem and ViewAllInvoice_InvoiceDetailsR.FinancialID =ViewAllInvoice_InvoiceDetails.FinancialID and ViewAllInvoice_InvoiceDetailsR.BookingID=ViewAllInvoice_InvoiceDetails.InvoiceID and ViewAllInvoice_InvoiceDetailsR.FrmValue=9)"
            Dim QuantityD As String
            ' Same matching as QuantityRe, but summing FrmValue 31 return rows whose
            ' ReturnInvoiceID is this invoice.
            QuantityD = "(Select isnull(sum(Quantity+QuantityBouns),0) from ViewAllInvoice_InvoiceDetails as ViewAllInvoice_InvoiceDetailsD where ViewAllInvoice_InvoiceDetailsD.ItemID =ViewAllInvoice_InvoiceDetails.ItemID and ViewAllInvoice_InvoiceDetailsD.WarehouseID =ViewAllInvoice_InvoiceDetails.WarehouseID and ViewAllInvoice_InvoiceDetailsD.BranchID=ViewAllInvoice_InvoiceDetails.BranchID and ViewAllInvoice_InvoiceDetailsD.UnitID=ViewAllInvoice_InvoiceDetails.UnitID and ViewAllInvoice_InvoiceDetailsD.ProductItem=ViewAllInvoice_InvoiceDetails.ProductItem and ViewAllInvoice_InvoiceDetailsD.FinancialID =ViewAllInvoice_InvoiceDetails.FinancialID and ViewAllInvoice_InvoiceDetailsD.ReturnInvoiceID=ViewAllInvoice_InvoiceDetails.InvoiceID and ViewAllInvoice_InvoiceDetailsD.FrmValue=31)"
            ' Per item, QuantityT is invoiced (Quantity-OtherPrice) minus returned, and
            ' NetQuantity also subtracts booked. Example: 10 invoiced, OtherPrice 0, 3 returned, 4
            ' booked gives QuantityT 7, QuantityR 4, NetQuantity 3.
            Dim DaAdd As New SqlClient.SqlDataAdapter("Select InvoiceCode,InvoiceID,DateGr, ItemID,Round(Sum(Quantity-OtherPrice)-" & QuantityD & ",2) as QuantityT,Round(" & QuantityRe & ",2) as QuantityR,Round(sum(Quantity-OtherPrice)-" & QuantityD & "-" & QuantityRe & ",2) as NetQuantity from ViewAllInvoice_InvoiceDetails  GROUP BY InvoiceCode, InvoiceID, DateGr, ItemID,PayType,BranchID,FinancialID,WarehouseID,UnitID,FrmValue,EmployeeID,SalesManCode,CostCenterID,PrCuID,MDCodeGroup1,ProductItem HAVING  FrmValue =30 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " And InvoiceID= @InvoiceID and ProductItem='0'  Order By InvoiceID ", SqlConstring)
            ' A non-numeric invoice number makes CInt throw; the empty Catch then leaves the
            ' buttons as already set.
            DaAdd.SelectCommand.Parameters.Add("@InvoiceID", SqlDbType.Int).Value = CInt(TxtInvoiceNo.Text)
            Dim ComAdd As New SqlClient.SqlCommandBuilder(DaAdd)
            DsAdd.Clear()
            DaAdd.Fill(DsAdd, "T")

            ' With no rows, Compute returns DBNull, whose text Val reads as 0, so an invoice with
            ' no matching items is fully locked too.
            If Math.Round(Val(DsAdd.Tables("T").Compute("Sum(NetQuantity)", String.Empty).ToString), 3) <= 0 Then
                BtnTransfer.Enabled = False

                BtnDelete.Enabled = False
                BtnEdit.Enabled = False
                BtnSendSMS.Enabled = False
            ElseIf Math.Round(Val(DsAdd.Tables("T").Compute("Sum(QuantityR)", String.Empty).ToString), 3) > 0 Then
                BtnDelete.Enabled = False
            End If


        Catch ex As Exception
        End Try


    End Function


    Private Sub DeleteRecord()
        ' The journal entry ID for this document number under type 30; an empty string means no
        ' entry, so only the invoice row is deleted.
        Dim MoveID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 30).ToString
        ' "0" selects deleting the whole entry; any other value deletes only the detail rows for
        ' this document number and type 30.
        Dim GaneralType As String = Clsmain.GetCountGaid(MoveID, BranchID, FinancialID, TxtInvoiceNo.Text, 30)
        Dim check As Integer
        Using newCon As New SqlConnection(SqlConstring)
            If newCon.State = ConnectionState.Closed Then newCon.Open()
            Dim SqlComm As New SqlCommand
            SqlComm.Connection = newCon
            Dim objTrans As SqlTransaction = newCon.BeginTransaction
            Dim Committed As Boolean = False
            SqlComm.Transaction = objTrans
            SqlComm.CommandType = CommandType.StoredProcedure
            Try
                'Delete Invoice
                SqlComm.Parameters.Clear()
                ' The invoice is deleted by the code in TxtID, not by the number in TxtInvoiceNo.
                SqlComm.CommandText = "Delete_AllInvioces"
                SqlComm.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                SqlComm.Parameters(0).Value = CInt(TxtID.Text)
                check = SqlComm.ExecuteNonQuery

                'Delete RecordGaid
                If MoveID <> "" Then
                    If GaneralType = "0" Then
                        SqlComm.Parameters.Clear()
                        SqlComm.CommandText = "Delete_MoveGaid"
                        SqlComm.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        SqlComm.Parameters(0).Value = CInt(MoveID)
                        check = SqlComm.ExecuteNonQuery
                    Else
                        SqlComm.Parameters.Clear()
                        SqlComm.CommandText = "Delete_MoveGaidDetail"
                        SqlComm.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        SqlComm.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                        SqlComm.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                        SqlComm.Parameters(0).Value = CInt(MoveID)
                        SqlComm.Parameters(1).Value = TxtInvoiceNo.Text
                        SqlComm.Parameters(2).Value = 30
                        check = SqlComm.ExecuteNonQuery
                    End If
                End If

                ' Committed is set right after commit so that an exception from the follow-up
                ' steps below skips Rollback, which would throw on a completed transaction.
                objTrans.Commit()
                Committed = True

                ' Runs only after a detail-level delete, outside the transaction, so its failure
                ' leaves the deletion in place.
                If MoveID <> "" Then If GaneralType <> "0" Then ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MoveID, BranchID)
                ' Logs the deletion with the amount totals + tax + loan and the grid's row count.
                Clsmain.SaveAllTransferDoc("حذف أمر عمل", 204, 2, TxtInvoiceNo.Text, BranchID, Val(Clsmain.GetDisNo(TxtTotals.Text)) + Val(Clsmain.GetDisNo(TxtTaxTotal.Text)) + Val(Clsmain.GetDisNo(TxtLoan.Text)), 0, DGVINVOICE.Rows.Count, 0, DTInvoice.Text, "")
                ' Reloads the list of type-30 invoice codes, then moves to the last record so the
                ' form no longer shows the deleted one.
                Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "30", LisNo, "", PermissionString)
                BTNLASTRECORD()
                Beep()
            Catch ex As Exception
                If Not Committed Then objTrans.Rollback()
                MsgBox(ex.Message)
            End Try
            SqlComm.Dispose()
        End Using
    End Sub

    Sub PostDone()
        Dim CurDate As String
        Dim ValidateDate As String
        CurDate = Format(Now, "yyyy/MM/dd")
        ' Both dates are compared as text; the year-first, zero-padded layout makes text order
        ' match date order. Example: an invoice dated day 10 with PostDayNo 5 locks from day 16
        ' onward.
        ValidateDate = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CDate(DTInvoice.Text)), "yyy/MM/dd")
        If CurDate > ValidateDate Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If

        ' Permission 342 skips the posted-document check, so only the date window can lock edit
        ' and delete.
        If ClsPer.HasPermission(PermissionString, 342) Then
        Else
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 30) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' Delete still enabled reads as the lowest security level, edit only as middle, and
        ' neither as highest.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If
    End Sub

End Class
