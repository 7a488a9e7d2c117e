''' <summary>
''' The salesmen's commissions on the items they sold, item by item, between two dates: from the menu (all salesmen)
''' or from the commissions report (FrmCommissaryItemSales), which hands over its dates (DF, DT) and the salesman
''' double-clicked (SalesmanID). Returns (FrmValue 10) count against the sales (9), as in that report.
''' </summary>
Public Class FrmCommissaryItemSalesDetails
    Inherits FrmReportBase

    Public DF As String = ""
    Public DT As String = ""
    Public SalesmanID As String = ""
    Private ReadOnly CmbSalesman As ComboBox

    Public Sub New()
        Name = "FrmCommissaryItemSalesDetails"
        Text = "Salesmen commission details"
        CmbSalesman = AddList("Salesman", "Salesman", "SELECT SalesManCode,SalName FROM SalesManInfo Where BranchID=@p0", Val(BranchID))
        TotalColumns = {"Qty", "TotalSales", "ComTotalSales", "ComTotalQty", "CommisAmount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select SalesManCode,SalName,ItemID,Sum(Case When FrmValue=9 then TotalQty else -1*TotalQty End) as Qty," &
            "Sum(Case When FrmValue=9 then TotalSales else -1*TotalSales End) as TotalSales," &
            "Sum(Case When FrmValue=9 then ComTotalSales else -1*ComTotalSales End) as ComTotalSales," &
            "Sum(Case When FrmValue=9 then ComTotalQty else -1*ComTotalQty End) as ComTotalQty," &
            "Sum(Case When FrmValue=9 then ComTotalSales+ComTotalQty else -1*(ComTotalSales+ComTotalQty) End) as CommisAmount" &
            " from View_ReportSalesComissionItems where BranchID=@BranchID and DateGr>=@From and DateGr<=@To and FrmValue in (9,10)" &
            " and (@Salesman=0 or SalesManCode=@Salesman) Group By SalesManCode,SalName,ItemID Order by SalesManCode,ItemID"
    End Function

    ''' <summary>The caller's dates and salesman, then the rows.</summary>
    Private Sub FrmCommissaryItemSalesDetails_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IsDate(DF) Then DTFrom.Value = CDate(DF)
        If IsDate(DT) Then DTTo.Value = CDate(DT)
        If SalesmanID <> "" Then CmbSalesman.SelectedValue = CInt(Val(SalesmanID))
        ' A salesman bound to the point of sale sees only his own commissions, as in the commissions report.
        If SalesmanPosID <> "0" Then CmbSalesman.SelectedValue = CInt(Val(SalesmanPosID)) : CmbSalesman.Enabled = False
        ShowReport()
    End Sub
End Class
