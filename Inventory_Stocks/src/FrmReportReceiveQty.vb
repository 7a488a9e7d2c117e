''' <summary>
''' The stock received from other branches in the period (main menu Reports → Report Receive Qty): the lines of
''' this branch's receipts (AllInvoices.FrmValue 6), with the quantities and amounts.
''' </summary>
Public Class FrmReportReceiveQty
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportReceiveQty"
        Me.Text = "Quantities received"
        TotalColumns = {"Quantity", "NetDetails"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID, DateGr, ItemID, ItemName, Unit, Warehouse, Quantity, Price, NetDetails, Note From ViewAllInvoice_InvoiceDetails " &
               "Where FrmValue=6 And BranchID=@BranchID And DateGr Between @From And @To Order By DateGr, InvoiceID"
    End Function
End Class
