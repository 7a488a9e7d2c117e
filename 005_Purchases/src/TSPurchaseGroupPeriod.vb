''' <summary>
''' The "Purchase Group Period" screen (main menu item TSPurchaseGroupPeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseGroupPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseGroupPeriod"
        Me.Text = "Purchase Group Period"
    End Sub
End Class
