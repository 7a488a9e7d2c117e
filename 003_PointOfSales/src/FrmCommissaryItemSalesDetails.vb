''' <summary>
''' The item sales details of one salesman between two dates, opened from the commissary sales report.
''' </summary>
Public Class FrmCommissaryItemSalesDetails
    Inherits Form

    Public Sub New()
        Name = "FrmCommissaryItemSalesDetails"
    End Sub
    Public DF As String = ""
    Public DT As String = ""
    Public SalesmanID As String = ""
End Class
