''' <summary>
''' The fixed assets of the branch removed in the period (FxiedAssets, AssetStats 1, by DateRemove): the asset,
''' its purchase price, the date and the amount of the removal and its notes, and the totals. Opened from the
''' main menu.
''' </summary>
Public Class FrmReportOfDeprationFexidAssetsRemove
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfDeprationFexidAssetsRemove"
        Me.Text = "Removed fixed assets"
        TotalColumns = {"PurchasePrice", "AmountRemove"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select AssetCode as AssetNo, PurchasePrice, DateRemove, AmountRemove, NotesRemove as Notes " &
               "from View_FexidAsstes where AssetStats = 1 and BranchID = @BranchID and DateRemove >= @From and DateRemove <= @To Order By DateRemove, AssetCode"
    End Function
End Class
