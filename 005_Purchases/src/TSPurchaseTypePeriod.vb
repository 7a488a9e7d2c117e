''' <summary>
''' The "Purchase Type Period" screen (main menu item TSPurchaseTypePeriod), opened from the main menu.
''' </summary>
Public Class TSPurchaseTypePeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSPurchaseTypePeriod"
        Me.Text = "Purchase Type Period"
    End Sub
End Class
