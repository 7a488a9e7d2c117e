''' <summary>
''' The "Purchase Items Period" screen (main menu item TSPurchaseItemsPeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseItemsPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseItemsPeriod"
        Me.Text = "Purchase Items Period"
    End Sub
End Class
