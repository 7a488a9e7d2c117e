''' <summary>
''' The fixed assets of the branch (FxiedAssets): each asset with its purchase, the start and rate of its
''' depreciation, its place and whether it is removed, and the total of the purchase prices. Opened from the
''' main menu and from the search (Find) of FrmFxiedAssetRemove; a double click opens the asset of the row in
''' FrmFxiedAssetRemove.
''' </summary>
Public Class FrmReportOfFexidAssets
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfFexidAssets"
        Me.Text = "Fixed assets"
        ShowPeriod = False
        TotalColumns = {"PurchasePrice"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select AssetID, AssetCode as AssetNo, ProviderName, PurchaseDate, PurchasePrice, DatestrartDep as DepreciationStart, PerDep as DepreciationRate, Location, Notes, Case When AssetStats = 1 Then 'Removed' Else '' End as Removed " &
               "from View_FexidAsstes where BranchID = @BranchID Order By AssetCode"
    End Function

    ''' <summary>Opens the asset of the row in the removal screen, which opens on the asset in its TxtID.</summary>
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim Frm As New FrmFxiedAssetRemove
        Frm.TxtID.Text = DGV.Rows(e.RowIndex).Cells("AssetID").Value.ToString
        Frm.MdiParent = Me.MdiParent
        Frm.Show()
        Me.Close()
    End Sub
End Class
