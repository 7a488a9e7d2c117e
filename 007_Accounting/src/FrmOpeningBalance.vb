''' <summary>
''' The opening balances of the sub accounts in the branch for the financial year (AccountBalance.StartDebit
''' and StartCredit): Show lists the accounts, of one account or all, the balances are typed in the grid and
''' Save writes the changed ones, carrying the change to the account's main accounts as the posting code carries
''' the posted amounts. Opened from the main menu and from the customer card, which hands over the customer's
''' account.
''' </summary>
Public Class FrmOpeningBalance
    Inherits FrmReportBase

    Dim Clsmain As New ClsClasses
    ''' <summary>The account whose opening balance is shown.</summary>
    Public AccRID As String = ""
    Private ReadOnly TxtAccountNo As TextBox
    Private ReadOnly PanelSave As New Panel
    Private WithEvents BtnSave As New Button

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOpeningBalance"
        Me.Text = "Opening balances"
        ShowPeriod = False
        TxtAccountNo = AddFilter("AccID", "Account", New TextBox)
        TotalColumns = {"StartDebit", "StartCredit"}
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
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select AccID, AccName, MainAccountNo, StartDebit, StartCredit from ViewChartOfAccount " &
               "where MainOrSub = 1 and BranchID = @BranchID and FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) " &
               "and (@AccID = '' or AccID = @AccID) Order By AccID"
    End Function

    ''' <summary>Only the balances are typed in.</summary>
    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = Col.Name <> "StartDebit" AndAlso Col.Name <> "StartCredit"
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
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("", con)
                con.Open()
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    If R.RowState <> DataRowState.Modified Then Continue For
                    Dim Debit As Decimal = Val(R("StartDebit").ToString) - Val(R("StartDebit", DataRowVersion.Original).ToString)
                    Dim Credit As Decimal = Val(R("StartCredit").ToString) - Val(R("StartCredit", DataRowVersion.Original).ToString)
                    ' The account, then each main account above it, up to the root (main account "0").
                    Dim AccID As String = R("AccID").ToString
                    While AccID <> "" AndAlso AccID <> "0"
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Update AccountBalance set StartDebit = StartDebit + @Debit, StartCredit = StartCredit + @Credit where AccID = @AccID and BranchID = @BranchID and FinancialID = @FinancialID"
                        cmd.Parameters.AddWithValue("@Debit", Debit)
                        cmd.Parameters.AddWithValue("@Credit", Credit)
                        cmd.Parameters.AddWithValue("@AccID", AccID)
                        cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                        cmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "Select isnull(Max(MainAccountNo), '') from TreeAccount where AccID = @AccID"
                        AccID = cmd.ExecuteScalar().ToString
                    End While
                Next
            End Using
            MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            ShowReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub FrmOpeningBalance_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a customer card: that account's opening balance is shown to be edited.
        If AccRID <> "" Then
            TxtAccountNo.Text = AccRID
            ShowReport()
        End If
    End Sub
End Class
