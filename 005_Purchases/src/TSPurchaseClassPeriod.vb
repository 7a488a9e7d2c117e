''' <summary>
''' The "Purchase Class Period" screen (main menu item TSPurchaseClassPeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseClassPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseClassPeriod"
        Me.Text = "Purchase Class Period"
    End Sub
End Class
