''' <summary>
''' Asks for the text of a message (SMS or WhatsApp) to send to customers. TyMSG tells which
''' kind is written ("P", "C"…); MSGL holds the text, "" when the dialog was cancelled.
''' </summary>
Public Class FrmEnterMsg
    Inherits Form
    Public TyMSG As String = ""
    Public MSGL As String = ""
    Friend WithEvents TxtMsg As New TextBox
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnCancel As New Button

    Public Sub New()
        Me.Text = "نص الرسالة"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(400, 200)
        TxtMsg.Multiline = True
        TxtMsg.SetBounds(10, 10, 380, 140)
        BtnOk.Text = "إرسال"
        BtnOk.SetBounds(10, 160, 185, 30)
        BtnCancel.Text = "إلغاء"
        BtnCancel.SetBounds(205, 160, 185, 30)
        Me.Controls.AddRange(New Control() {TxtMsg, BtnOk, BtnCancel})
        Me.CancelButton = BtnCancel
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        MSGL = TxtMsg.Text.Trim
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        MSGL = ""
        Me.Close()
    End Sub
End Class
