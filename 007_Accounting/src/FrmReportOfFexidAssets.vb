''' <summary>
''' Fixed assets report, opened from the main menu and from the search of FrmFxiedAssetRemove.
''' </summary>
Public Class FrmReportOfFexidAssets
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfFexidAssets"
    End Sub
End Class
