' Stand-in for the remote-support program (RemoteSupport.exe beside the program) that MainMDI's menu item Sup_Tm
' starts so that the support team can reach this computer: a window that shows the computer's name as the ID to
' give them, and Close. It opens no connection.
Public Class RemoteSupport
    Inherits Form

    Private ReadOnly LblId As New Label With {.Name = "LblId", .Location = New Point(12, 12), .Size = New Size(300, 24)}
    Private WithEvents BtnClose As New Button With {.Name = "BtnClose", .Text = "Close", .Location = New Point(12, 44)}

    Public Sub New()
        Text = "Remote support"
        ClientSize = New Size(324, 80)
        LblId.Text = "Your ID: " & Environment.MachineName
        Controls.AddRange(New Control() {LblId, BtnClose})
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Close()
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New RemoteSupport)
    End Sub
End Class
