''' <summary>
''' Fixed asset depreciation report, opened from the main menu.
''' </summary>
Public Class FrmReportOfDeprationFexidAssets
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfDeprationFexidAssets"
    End Sub
End Class
