''' <summary>
''' The debit limits of the branch's customers' and suppliers' accounts (TreeAccount.MaxBalance, 0 = no limit,
''' which the customer card shows and the invoices check): Show lists the accounts, of one account or all,
''' the limits are typed in the grid and Save writes the changed ones. Opened from the main menu and from the
''' customer card, which hands over the customer's account.
''' </summary>
Public Class FrmDebitLimit
    Inherits FrmAccountsEditBase

    ''' <summary>The account number the limit is set for.</summary>
    Public TypeAccNo As String = ""
    ''' <summary>The kind of account (0 = customer).</summary>
    Public TypeAccID As String = "0"

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDebitLimit"
        Me.Text = "Debit limits"
        ' Only the limit is typed in.
        EditColumns = {"DebitLimit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select p.ProviderCustomerID as No, p.PCName as Name, Case When p.FrmValueCust = 0 Then 'Customer' Else 'Supplier' End as Kind, p.AccID, t.MaxBalance as DebitLimit " &
               "from ProviderCustomers p inner join TreeAccount t on t.AccID = p.AccID where p.BranchID = @BranchID and (@AccID = '' or p.AccID = @AccID) Order By p.FrmValueCust, p.ProviderCustomerID"
    End Function

    Protected Overrides Function HandedAccount() As String
        Return TypeAccNo
    End Function

    Protected Overrides Sub SaveRow(ByVal Cmd As SqlCommand, ByVal R As DataRow)
        Cmd.Parameters.Clear()
        Cmd.CommandText = "Update TreeAccount set MaxBalance = @MaxBalance where AccID = @AccID"
        Cmd.Parameters.AddWithValue("@MaxBalance", Val(R("DebitLimit").ToString))
        Cmd.Parameters.AddWithValue("@AccID", R("AccID").ToString)
        Cmd.ExecuteNonQuery()
    End Sub
End Class
