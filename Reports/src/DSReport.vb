''' <summary>
''' The data set the printed reports are bound to. The callers fill its tables by name (the adapter adds the
''' columns of the query); the invoice details table also holds the QR image bytes that the callers write into
''' each row before the report is bound.
''' </summary>
Public Class DSReport
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        DataSetName = "DSReport"
        Dim Details As New DataTable("ViewAllInvoice_InvoiceDetails")
        Details.Columns.Add("QrCode", GetType(Byte()))
        Tables.Add(Details)
    End Sub
End Class
