''' <summary>
''' A data set for reports bound through ClsReport (the customer coupon report fills View_CustomerCoupon into
''' it); its tables come from the callers' queries.
''' </summary>
Public Class DsMainReport
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        DataSetName = "DsMainReport"
    End Sub
End Class
