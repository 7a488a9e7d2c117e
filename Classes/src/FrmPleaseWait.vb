''' <summary>
''' The small "please wait" window that screens show while a long piece of work runs, and close
''' when it ends.
''' </summary>
Public Class FrmPleaseWait
    Inherits Form
    Private ReadOnly LblWait As New Label

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Size = New Size(300, 80)
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.BackColor = Color.White
        LblWait.Dock = DockStyle.Fill
        LblWait.TextAlign = ContentAlignment.MiddleCenter
        LblWait.Font = New Font("Tahoma", 12.0!, FontStyle.Bold)
        LblWait.Text = "الرجاء الانتظار ..."
        Me.Controls.Add(LblWait)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Me.Refresh()
    End Sub
End Class
