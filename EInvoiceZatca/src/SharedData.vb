Namespace Global.EInvoiceKSADemo.Helpers.Zatca
    ''' <summary>
    ''' The e-invoicing gateway's address and the production CSID (token and secret) that the
    ''' clearance and reporting calls sign in with. Set before each batch is sent.
    ''' </summary>
    Public Class SharedData
        Public Shared Property APIUrl As String = ""
        Public Shared Property UserName As String = ""
        Public Shared Property Secret As String = ""
    End Class
End Namespace
