''' <summary>
''' The "Sys Record" screen (main menu item FrmSysRecord), opened from the main menu.
''' </summary>
Public Class FrmSysRecord
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSysRecord"
        Me.Text = "Sys Record"
    End Sub
End Class
