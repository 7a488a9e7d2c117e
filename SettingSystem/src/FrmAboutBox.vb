Public Class FrmAboutBox

    Private Sub FrmAboutBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LblProduct.Text = Application.ProductName
        LblVersion.Text = "Version " & Application.ProductVersion
        LblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click
        Close()
    End Sub
End Class
