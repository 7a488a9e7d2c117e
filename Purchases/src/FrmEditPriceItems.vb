''' <summary>
''' The sales prices of the items' units in this branch (UnitsItems: sale, minimum and wholesale price), typed in the
''' grid and saved (main menu Basic Data → Price Item). Show lists the units of the item typed (its number or a part
''' of its name) or of every item, narrowed to the items on the lines of the purchase invoice chosen. The purchase
''' invoice's Edit price hands its key over (InvoiceNo = its InvoiceCode) and the screen opens on its lines.
''' </summary>
Public Class FrmEditPriceItems
    Inherits FrmGridEditBase

    Public InvoiceNo As String = ""
    Private ReadOnly CmbInvoice As ComboBox

    Public Sub New()
        Me.Name = "FrmEditPriceItems"
        Me.Text = "Sales prices of the items"
        EditColumns = {"UnitSalesPrice", "UnitMinSalesPrice", "UnitWholePrice"}
        EmptyMsg = "ENTREITEMN"
        AddFilter("ItemID", "Item", New TextBox)
        CmbInvoice = AddList("InvoiceCode", "Purchase invoice", "Select InvoiceCode, Cast(InvoiceID as nvarchar(20)) As InvoiceNo From AllInvoices " &
                             "Where FrmValue=12 And BranchID=@p0 And FinancialID=@p1 Order By InvoiceID", Val(BranchID), Val(FinancialID))
        AddHandler DGV.DataBindingComplete, Sub() DGV.Columns("ID").Visible = False
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select u.ID, u.ItemID, i.ItemName, (Select Top 1 MName From MainData Where MDCode=u.UnitID And MFrmValue=1) As Unit, u.UnitPriceCost, " &
               "u.UnitSalesPrice, u.UnitMinSalesPrice, u.UnitWholePrice From UnitsItems u Inner Join Items i On i.ItemID=u.ItemID " &
               "Where u.BranchID=@BranchID And (@ItemID='' Or u.ItemID=@ItemID Or i.ItemName Like N'%'+@ItemID+N'%') " &
               "And (@InvoiceCode=0 Or u.ItemID In (Select ItemID From AllInvoicesDetails Where InvoiceCode=@InvoiceCode)) Order By u.ItemID, u.Qty"
    End Function

    Protected Overrides Sub SaveRow(ByVal Cmd As SqlCommand, ByVal R As DataRow)
        Cmd.Parameters.Clear()
        Cmd.CommandText = "Update UnitsItems Set UnitSalesPrice=@Sales, UnitMinSalesPrice=@Min, UnitWholePrice=@Whole Where ID=@ID"
        Cmd.Parameters.AddWithValue("@Sales", Val(R("UnitSalesPrice").ToString))
        Cmd.Parameters.AddWithValue("@Min", Val(R("UnitMinSalesPrice").ToString))
        Cmd.Parameters.AddWithValue("@Whole", Val(R("UnitWholePrice").ToString))
        Cmd.Parameters.AddWithValue("@ID", R("ID"))
        Cmd.ExecuteNonQuery()
    End Sub

    Private Sub FrmEditPriceItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from a purchase invoice: the units of its lines are shown to be edited.
        If Val(InvoiceNo) <> 0 Then
            CmbInvoice.SelectedValue = CInt(Val(InvoiceNo))
            ShowReport()
        End If
    End Sub
End Class
