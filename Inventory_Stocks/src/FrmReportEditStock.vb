''' <summary>
''' The stock adjustments of the period (main menu Reports → Report Edit Stock): the lines of this branch's
''' adjustments adding to stock (AllInvoices.FrmValue 1) and taking from it (FrmValue 2), with the quantities and
''' amounts; the kind narrows the list.
''' </summary>
Public Class FrmReportEditStock
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportEditStock"
        Me.Text = "Stock adjustments"
        AddList("Kind", "Kind", "Select MDDValueNo, MDDName From MainDataDefault Where MDDFrmValue=4 And MDDValueNo In (1,2)")
        TotalColumns = {"Quantity", "NetDetails"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select v.InvoiceID, v.DateGr, k.MDDName As Kind, v.ItemID, v.ItemName, v.Unit, v.Warehouse, v.Quantity, v.Price, v.NetDetails, v.Note " &
               "From ViewAllInvoice_InvoiceDetails v Left Join MainDataDefault k On k.MDDFrmValue=4 And k.MDDValueNo=v.FrmValue " &
               "Where v.FrmValue In (1,2) And v.BranchID=@BranchID And v.DateGr Between @From And @To And (@Kind=0 Or v.FrmValue=@Kind) Order By v.DateGr, v.InvoiceID"
    End Function
End Class
