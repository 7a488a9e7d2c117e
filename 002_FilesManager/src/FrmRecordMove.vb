''' <summary>
''' The "Record Move" screen (main menu item FrmRecordMove), opened from the main menu.
''' </summary>
Public Class FrmRecordMove
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmRecordMove"
        Me.Text = "Record Move"
    End Sub
End Class
