''' <summary>
''' The "Branch" screen (main menu item FrmBranch), opened from the main menu.
''' </summary>
Public Class FrmBranch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBranch"
        Me.Text = "Branch"
    End Sub
End Class
