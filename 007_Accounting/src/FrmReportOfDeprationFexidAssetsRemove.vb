''' <summary>
''' Report of the removed fixed assets' depreciation, opened from the main menu.
''' </summary>
Public Class FrmReportOfDeprationFexidAssetsRemove
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfDeprationFexidAssetsRemove"
    End Sub
End Class
