''' <summary>
''' General budget of the accounts, opened from the main menu.
''' </summary>
Public Class FrmBedgetGeneralAccountNew
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBedgetGeneralAccountNew"
    End Sub
End Class
