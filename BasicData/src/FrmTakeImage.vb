''' <summary>
''' Takes a picture for the item. There is no camera here, so the picture is taken from a file;
''' its path is handed back in FileNameImage ("" when none was taken).
''' </summary>
Public Class FrmTakeImage
    Inherits System.Windows.Forms.Form

    Friend WithEvents PBImage As New PictureBox
    Friend WithEvents BtnTake As New Button
    Friend WithEvents BtnOk As New Button
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog
    Dim FileName As String = ""

    Public Sub New()
        Me.Text = "Take image"
        Me.Size = New Size(480, 420)
        PBImage.Dock = DockStyle.Fill : PBImage.SizeMode = PictureBoxSizeMode.Zoom
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        BtnTake.Text = "Take" : BtnOk.Text = "OK"
        Pnl.Controls.AddRange(New Control() {BtnTake, BtnOk})
        Me.Controls.Add(PBImage) : Me.Controls.Add(Pnl)
        OpenFileDialog1.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
    End Sub

    Private Sub FrmTakeImage_Load(sender As Object, e As EventArgs) Handles Me.Load
        FileNameImage = ""
    End Sub

    Private Sub BtnTake_Click(sender As Object, e As EventArgs) Handles BtnTake.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        FileName = OpenFileDialog1.FileName
        PBImage.Image = Image.FromFile(FileName)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        FileNameImage = FileName
        Me.Close()
    End Sub
End Class
