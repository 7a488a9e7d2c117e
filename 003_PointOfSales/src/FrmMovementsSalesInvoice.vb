''' <summary>
''' The sales invoice movements of one customer, opened from the customer screen after Account.
''' </summary>
Public Class FrmMovementsSalesInvoice
    Inherits Form

    Public Sub New()
        Name = "FrmMovementsSalesInvoice"
    End Sub
    Public CuIDR As String = ""

    ''' <summary>Sets the customer whose movements are shown.</summary>
    Function Account(ByVal AccR As String)
        CuIDR = AccR
        Return AccR
    End Function
End Class
