''' <summary>
''' The depreciation of the branch's fixed assets: the depreciation lines (FxiedAssetsDetails) whose period
''' ends in the period, with the asset, the line's dates, its depreciation (AccAmount) and the book value after
''' it, and the total depreciation. Opened from the main menu.
''' </summary>
Public Class FrmReportOfDeprationFexidAssets
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfDeprationFexidAssets"
        Me.Text = "Depreciation of fixed assets"
        TotalColumns = {"Depreciation"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select AssetCode as AssetNo, PurchasePrice, FromDate, ToDate, AccAmount as Depreciation, BookAmount as BookValue " &
               "from View_FexidAssetsDepration where BranchID = @BranchID and ToDate >= @From and ToDate <= @To Order By AssetCode, FromDate"
    End Function
End Class
