''' <summary>
''' The "Purchase Companis Period" screen (main menu item TSPurchaseCompanisPeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseCompanisPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseCompanisPeriod"
        Me.Text = "Purchase Companis Period"
    End Sub
End Class
