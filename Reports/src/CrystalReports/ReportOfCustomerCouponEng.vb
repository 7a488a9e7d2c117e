' The typed report ReportOfCustomerCouponEng (created by CachedReportOfCustomerCouponEng). It carries no layout: the Crystal Reports
' stand-in (stubs/CrystalReports) renders the data and parameter values it is given.
Public Class ReportOfCustomerCouponEng
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "ReportOfCustomerCouponEng.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reports.ReportOfCustomerCouponEng.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
