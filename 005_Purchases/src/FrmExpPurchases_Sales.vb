''' <summary>
''' The expenses of a purchase invoice (ExpensesPurchase_Sales, TypeFrm 12, InvoiceID = the
''' invoice's InvoiceCode). InExp names the invoice, by its number or its key; the expenses and
''' their total are listed when the screen is shown.
''' </summary>
Public Class FrmExpPurchases_Sales
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public InExp As String = ""

    Friend WithEvents TxtInvoice As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Top}
    Friend WithEvents TxtTotal As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Bottom}
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Controls.Add(TxtInvoice)
        Controls.Add(TxtTotal)
        Size = New Size(700, 400)
        Name = "FrmExpPurchases_Sales"
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmExpPurchases_Sales_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If InExp.Trim = "" Then Exit Sub
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            ' The invoice's key: InExp as a key of a purchase invoice, else as its number.
            Using Da As New SqlDataAdapter("Select AccIDExp,AccID,DateGr,Amount,PerTaxExp,TaxAmountExp,Amount+TaxAmountExp as Total,TaxNo,Notes,CostCenterID from ExpensesPurchase_Sales " &
                                           "where TypeFrm=12 and BranchID=@BranchID and InvoiceID=isnull((Select Top 1 InvoiceCode from AllInvoices where FrmValue=12 and BranchID=@BranchID and InvoiceCode=@No)," &
                                           "isnull((Select Top 1 InvoiceCode from AllInvoices where FrmValue=12 and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID=@No),@No))", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@No", Val(InExp))
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.SelectCommand.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
        TxtInvoice.Text = InExp
        Dim Total As Double = 0
        For Each row As DataRow In Tb.Rows
            Total += Val(row("Total").ToString)
        Next
        TxtTotal.Text = Math.Round(Total, 2).ToString
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
