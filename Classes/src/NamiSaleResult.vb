''' <summary>
''' A data holder with an approval flag plus scheme, response code and detail, all three empty by
''' default.
''' </summary>
Public Class NamiSaleResult
    Public Property Approved As Boolean
    Public Property Scheme As String = ""
    Public Property ResponseCode As String = ""
    Public Property Detail As String = ""
End Class
