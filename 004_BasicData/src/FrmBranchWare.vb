''' <summary>
''' The "Branch Ware" screen (main menu item FrmBranchWare), opened from the main menu.
''' </summary>
Public Class FrmBranchWare
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBranchWare"
        Me.Text = "Branch Ware"
    End Sub
End Class
