' Imports chart-of-accounts rows under a given main account as customer records, and toggles the
' identity-number field when the type selection changes. FillDataAccounts queries TreeAccount,
' asks the user to confirm, then for each qualifying row fills the form and runs its own
' new-record and save routines before calling Clsmain.UpdateBalance with zero values. The adapter
' and command builder fields are replaced on every call. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class FrmCustomers
    Inherits System.Windows.Forms.Form

    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim Tb As New DataSet
    Dim ClsSys As New Classes.ClsSettingSystem

    Private Sub FillDataAccounts(MainAccNo As String)
        Try
            Dim dt As New DataSet
            Dim SearchStr As String = ""

            ' The NOT IN subquery skips accounts already listed in ProviderCustomers for the
            ' current BranchID with FrmValueCust equal to 0.
            Ad = New SqlDataAdapter("SELECT * FROM TreeAccount where MainAccountNo=@MainAccNo and AccID Not in (Select AccID from ProviderCustomers where BranchID=@BranchID and FrmValueCust=0) ", SqlConstring)
            ' A Nothing main account number is sent as an empty string instead of a null
            ' parameter.
            Ad.SelectCommand.Parameters.AddWithValue("@MainAccNo", If(MainAccNo, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            cmd = New SqlCommandBuilder(Ad)
            dt.Clear()
            Ad.Fill(dt, "TreeAcc")
            If dt.Tables("TreeAcc").Rows.Count > 0 Then
                Dim CheckIfOk As String = MessageBox.Show(Clsmain.GetMsg("AddAccCustomer") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                If CheckIfOk = vbYes Then
                    For f = 0 To dt.Tables("TreeAcc").Rows.Count - 1
                        ' Only rows whose MainOrSub value is 1 are imported; Val gives 0 for empty
                        ' or non-numeric text, so those rows are skipped.
                        If Val(dt.Tables("TreeAcc").Rows(f)("MainOrSub").ToString) = 1 Then

                            ' Each row follows the same order: start a new record, fill the text
                            ' boxes, load related data with ShowDataReady, then save.
                            BTNADDRECORD()
                            TxtAccountNo.Text = dt.Tables("TreeAcc").Rows(f)("AccID").ToString
                            TxtCustomerNameArb.Text = dt.Tables("TreeAcc").Rows(f)("AccName").ToString
                            TxtCustomerNameEng.Text = dt.Tables("TreeAcc").Rows(f)("AccNameEng").ToString

                            TxtTaxNo.Text = dt.Tables("TreeAcc").Rows(f)("TaxNo").ToString

                            ShowDataReady(TxtAccountNo.Text)
                            SAVERECORD()
                            Clsmain.UpdateBalance("0", "0", "0", dt.Tables("TreeAcc").Rows(f)("AccID").ToString, BranchID, FinancialID)

                        End If

                    Next
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("NotFoundAccCustomer") & vbNewLine, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            End If

        Catch ex As Exception
            ' An exception stops the loop, so rows saved before the failure stay saved and later
            ' rows are not imported.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)

        End Try
    End Sub

    Private Sub TxtTaxNo_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxNo.TextChanged

    End Sub

    Private Sub CmbTypeDif_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeDif.SelectedIndexChanged
        ' Runs only while BtnSave is enabled; a selected value of 0 disables and clears the
        ' identity number, and any other value enables it and moves focus there.
        If BtnSave.Enabled Then
            If CmbTypeDif.SelectedValue = 0 Then
                TxtIdnitityNo.Enabled = False
                TxtIdnitityNo.Text = ""
            Else
                TxtIdnitityNo.Enabled = True
                TxtIdnitityNo.Focus()
            End If
        End If
    End Sub
End Class
