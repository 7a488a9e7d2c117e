''' <summary>
''' The item profit analysis over the branches (main menu Profit items → Profit Item Anlysis): for each item and
''' branch, the period's sales (AllInvoices.FrmValue 9) less sales returns (FrmValue 10): quantity, net, cost
''' (quantity times cost price) and profit, counted as FrmProfitItems counts one item's.
''' </summary>
Public Class FrmProfitItemsSumBranches
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmProfitItemsSumBranches"
        Me.Text = "Item profit by branch"
        TotalColumns = {"Quantity", "Net", "Cost", "Profit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select t.ItemID, i.ItemName, b.BWBrWaName As Branch, t.Quantity, t.Net, t.Cost, t.Net-t.Cost As Profit From " &
               "(Select ItemID, BranchID, Sum(Quantity*s) As Quantity, Sum(NetDetails*s) As Net, Sum(Quantity*CostPrice*s) As Cost From " &
               "(Select ItemID, BranchID, Quantity, NetDetails, CostPrice, Case When FrmValue=10 Then -1 Else 1 End As s From ViewProfitItems " &
               "Where FrmValue In (9,10) And DateGr Between @From And @To) p Group By ItemID, BranchID) t " &
               "Left Join Items i On i.ItemID=t.ItemID Left Join BranchsAndWarehouse b On b.BWCode=t.BranchID And b.BWType=0 Order By t.ItemID, t.BranchID"
    End Function
End Class
