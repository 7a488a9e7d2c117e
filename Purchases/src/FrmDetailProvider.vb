''' <summary>
''' The details of a provider that is not registered (a cash purchase): name, card, mobile, tax
''' number and address, typed on the invoice. The caller fills the boxes and reads them back;
''' TSave True shows them read-only (the invoice is not being edited).
''' </summary>
Public Class FrmDetailProvider
    Inherits System.Windows.Forms.Form

    Public TSave As Boolean = False
    Public TxtCustomerName As New TextBox, TxtCardNo As New TextBox, TxtMobileNo As New TextBox, TxtTaxNo As New TextBox, TxtAddressCus As New TextBox
    Friend WithEvents BtnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}

    Public Sub New()
        Dim Y As Integer = 10
        For Each Box As TextBox In {TxtCustomerName, TxtCardNo, TxtMobileNo, TxtTaxNo, TxtAddressCus}
            Box.SetBounds(10, Y, 360, 23) : Controls.Add(Box) : Y += 30
        Next
        BtnOk.SetBounds(10, Y, 100, 28) : Controls.Add(BtnOk)
        ClientSize = New Size(380, Y + 40)
        Name = "FrmDetailProvider"
        StartPosition = FormStartPosition.CenterParent
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmDetailProvider_Load(sender As Object, e As EventArgs) Handles Me.Load
        For Each Box As TextBox In {TxtCustomerName, TxtCardNo, TxtMobileNo, TxtTaxNo, TxtAddressCus}
            Box.ReadOnly = TSave
        Next
    End Sub
End Class
