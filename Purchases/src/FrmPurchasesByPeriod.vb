''' <summary>
''' The purchases of the period (the lines of the purchase invoices, AllInvoices.FrmValue 12, of this branch) summed by
''' one key: the number of invoices, the quantity and the net amount for each code of the key. The TSPurchase*Period
''' screens each give their key: the column of the lines (d), invoices (a) or items (i) it is, the name shown for it
''' and the join that brings that name (n).
''' </summary>
Public Class FrmPurchasesByPeriod
    Inherits FrmReportBase

    Private ReadOnly KeyColumn As String, NameColumn As String, NameJoin As String

    Public Sub New(ByVal FormName As String, ByVal Title As String, ByVal Key As String, ByVal KeyName As String, ByVal Join As String)
        Me.Name = FormName
        Me.Text = Title
        KeyColumn = Key
        NameColumn = KeyName
        NameJoin = Join
        TotalColumns = {"Quantity", "Amount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select " & KeyColumn & " As Code, " & NameColumn & " As Name, Count(Distinct a.InvoiceCode) As Invoices, Sum(d.Quantity) As Quantity, Sum(d.NetDetails) As Amount " &
               "From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode Left Join Items i On i.ItemID=d.ItemID " & NameJoin &
               " Where a.FrmValue=12 And a.BranchID=@BranchID And a.DateGr Between @From And @To " &
               "Group By " & KeyColumn & ", " & NameColumn & " Order By " & KeyColumn
    End Function
End Class
