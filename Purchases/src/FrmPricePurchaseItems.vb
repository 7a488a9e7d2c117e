''' <summary>
''' The purchase prices an item was bought at (purchase invoices, AllInvoices.FrmValue 12), the
''' newest first. GetItem opens it on an item (the item card); GetItems on an item of an invoice
''' being entered, and then only that provider's invoices when the invoice names one (ProID).
''' </summary>
Public Class FrmPricePurchaseItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the purchase invoice lines of one item in this branch, newest invoice first. GetItem
    ''' or GetItems must run before the form is shown. The Shown handler then builds the query from
    ''' ItemNo and ProviderNo, fills the read-only grid, and puts the item's number and name above
    ''' it.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Dim ItemNo As String = "", ProviderNo As String = ""

    Friend WithEvents TxtItem As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Top}
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Controls.Add(TxtItem)
        Size = New Size(800, 450)
        Name = "FrmPricePurchaseItems"
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Public Function GetItem(ByVal ItemID As String)
        ItemNo = ItemID
        ProviderNo = ""
    End Function

    Public Function GetItems(ByVal ItemID As String)
        ItemNo = ItemID
        ' A Nothing ProID becomes "". ProID is emptied after it is read, so a later opening does
        ' not inherit the provider.
        ProviderNo = If(ProID, "")
        ProID = ""
    End Function

    Private Sub FrmPricePurchaseItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Tb As New DataTable
        ' The provider join matches only FrmValueCust 1 rows of the invoice's branch. Because it
        ' is a left join, a line without a match still shows, with an empty PCName.
        Dim Sql As String = "Select h.InvoiceID,h.DateGr,h.PrCuID,p.PCName,d.ItemID,i.ItemName,d.UnitID,d.Quantity,d.Price,d.DiscountDetails,d.NetDetails " &
                            "from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode left join Items i on i.ItemID=d.ItemID " &
                            "left join ProviderCustomers p on p.ProviderCustomerID=h.PrCuID and p.BranchID=h.BranchID and p.FrmValueCust=1 " &
                            "where h.FrmValue=12 and h.BranchID=@BranchID and d.ItemID=@ItemID"
        ' The filter is added only for a nonzero number. For example, ProviderNo "" gives Val 0,
        ' so every provider's invoices are listed. @PrCuID is still added below, and SQL Server
        ' ignores it when the text doesn't use it.
        If Val(ProviderNo) <> 0 Then Sql &= " and h.PrCuID=@PrCuID"
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter(Sql & " order by h.InvoiceCode desc", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.SelectCommand.Parameters.AddWithValue("@ItemID", ItemNo)
                Da.SelectCommand.Parameters.AddWithValue("@PrCuID", Val(ProviderNo))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
        ' A Nothing name leaves the item number alone in TxtItem.
        TxtItem.Text = ItemNo & "  " & If(Clsmain.GetEnter4("Items", "ItemName", "ItemID", ItemNo), "").ToString
    End Sub

    ''' <summary>
    ''' Escape closes the form, and the key still goes on to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
