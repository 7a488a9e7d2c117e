''' <summary>
''' The "Sales Type Period" screen (main menu item TSSalesTypePeriod), opened from the main menu.
''' </summary>
Public Class TSSalesTypePeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "TSSalesTypePeriod"
        Me.Text = "Sales Type Period"
    End Sub
End Class
