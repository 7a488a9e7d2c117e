''' <summary>
''' Takes the count file exported by the stock-taking device. objRe(0) is the path of the chosen
''' file, "" when none was chosen; the caller reads the lines of that file.
''' </summary>
Public Class FrmDeviceInventory
    Inherits System.Windows.Forms.Form

    Public objRe() As String = {""}
    Friend WithEvents TxtPath As New TextBox
    Friend WithEvents BtnBrowse As New Button
    Friend WithEvents BtnOk As New Button
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog

    Public Sub New()
        Me.Text = "Inventory device"
        Me.Size = New Size(480, 110)
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        TxtPath.Width = 300
        BtnBrowse.Text = "..." : BtnOk.Text = "OK"
        Pnl.Controls.AddRange(New Control() {TxtPath, BtnBrowse, BtnOk})
        Me.Controls.Add(Pnl)
        OpenFileDialog1.Filter = "Text files|*.txt;*.csv|All files|*.*"
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then TxtPath.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        objRe(0) = If(IO.File.Exists(TxtPath.Text.Trim), TxtPath.Text.Trim, "")
        Me.Close()
    End Sub
End Class
