''' <summary>
''' The "Company" screen (main menu item FrmCompany), opened from the main menu.
''' </summary>
Public Class FrmCompany
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCompany"
        Me.Text = "Company"
    End Sub
End Class
