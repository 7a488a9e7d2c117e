''' <summary>
''' The base of the account screens whose figures are typed in the grid (debit limits, opening balances): Show lists
''' the accounts, of the account typed or all, whose figures are typed and saved as FrmGridEditBase does. An account
''' that a caller hands over (HandedAccount) is listed when the screen shows.
''' </summary>
Public MustInherit Class FrmAccountsEditBase
    Inherits FrmGridEditBase

    Private ReadOnly TxtAccountNo As TextBox

    Public Sub New()
        TxtAccountNo = AddFilter("AccID", "Account", New TextBox)
        EmptyMsg = "TxtAccountNameN"
    End Sub

    ''' <summary>The account a caller handed over ("" when none).</summary>
    Protected MustOverride Function HandedAccount() As String

    Private Sub FrmAccountsEditBase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a customer card: that account is shown to be edited.
        If HandedAccount() <> "" Then
            TxtAccountNo.Text = HandedAccount()
            ShowReport()
        End If
    End Sub
End Class
