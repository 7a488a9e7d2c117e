''' <summary>
''' The debit limits of the branch's customers' and suppliers' accounts (TreeAccount.MaxBalance, 0 = no limit,
''' which the customer card shows and the invoices check): Show lists the accounts, of one account or all,
''' the limits are typed in the grid and Save writes the changed ones. Opened from the main menu and from the
''' customer card, which hands over the customer's account.
''' </summary>
Public Class FrmDebitLimit
    Inherits FrmReportBase

    Dim Clsmain As New ClsClasses
    ''' <summary>The account number the limit is set for.</summary>
    Public TypeAccNo As String = ""
    ''' <summary>The kind of account (0 = customer).</summary>
    Public TypeAccID As String = "0"
    Private ReadOnly TxtAccountNo As TextBox
    Private ReadOnly PanelSave As New Panel
    Private WithEvents BtnSave As New Button

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDebitLimit"
        Me.Text = "Debit limits"
        ShowPeriod = False
        TxtAccountNo = AddFilter("AccID", "Account", New TextBox)
        DGV.ReadOnly = False
        BtnSave.Name = "BtnSave"
        BtnSave.Text = "Save"
        BtnSave.SetBounds(4, 4, 90, 26)
        PanelSave.Dock = DockStyle.Bottom
        PanelSave.Height = 34
        PanelSave.Controls.Add(BtnSave)
        Me.Controls.Add(PanelSave)
        AddHandler DGV.DataBindingComplete, AddressOf DGV_DataBindingComplete
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select p.ProviderCustomerID as No, p.PCName as Name, Case When p.FrmValueCust = 0 Then 'Customer' Else 'Supplier' End as Kind, p.AccID, t.MaxBalance as DebitLimit " &
               "from ProviderCustomers p inner join TreeAccount t on t.AccID = p.AccID where p.BranchID = @BranchID and (@AccID = '' or p.AccID = @AccID) Order By p.FrmValueCust, p.ProviderCustomerID"
    End Function

    ''' <summary>Only the limit is typed in.</summary>
    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = Col.Name <> "DebitLimit"
        Next
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TypeOf DGV.DataSource IsNot DataTable Then
            MessageBox.Show(Clsmain.GetMsg("TxtAccountNameN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' The value typed in the current row is taken into its row of the table.
        DGV.EndEdit()
        Me.BindingContext(DGV.DataSource).EndCurrentEdit()
        Try
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("Update TreeAccount set MaxBalance = @MaxBalance where AccID = @AccID", con)
                con.Open()
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    If R.RowState <> DataRowState.Modified Then Continue For
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@MaxBalance", Val(R("DebitLimit").ToString))
                    cmd.Parameters.AddWithValue("@AccID", R("AccID").ToString)
                    cmd.ExecuteNonQuery()
                Next
            End Using
            MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            ShowReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub FrmDebitLimit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a customer card: that account's limit is shown to be edited.
        If TypeAccNo <> "" Then
            TxtAccountNo.Text = TypeAccNo
            ShowReport()
        End If
    End Sub
End Class
