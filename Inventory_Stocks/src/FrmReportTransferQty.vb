''' <summary>
''' The stock transferred to other branches in the period (main menu Reports → Report Transfer Qty): the lines of
''' this branch's transfers (AllInvoices.FrmValue 5), with the quantities and amounts.
''' </summary>
Public Class FrmReportTransferQty
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportTransferQty"
        Me.Text = "Quantities transferred"
        TotalColumns = {"Quantity", "NetDetails"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID, DateGr, ItemID, ItemName, Unit, Warehouse, Quantity, Price, NetDetails, Note From ViewAllInvoice_InvoiceDetails " &
               "Where FrmValue=5 And BranchID=@BranchID And DateGr Between @From And @To Order By DateGr, InvoiceID"
    End Function
End Class
