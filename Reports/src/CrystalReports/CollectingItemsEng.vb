' The typed report CollectingItemsEng (created by CachedCollectingItemsEng). It carries no layout: the Crystal Reports
' stand-in (stubs/CrystalReports) renders the data and parameter values it is given.
Public Class CollectingItemsEng
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CollectingItemsEng.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reports.CollectingItemsEng.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
