''' <summary>
''' The contract text of an invoice: the caller hands it in ContAll and, when TypeSave is True
''' (the invoice is being edited), takes the edited text back from ContAll after ShowDialog.
''' With TypeSave False the text is shown read-only.
''' </summary>
Public Class FrmInvoiceContract
    Inherits System.Windows.Forms.Form

    Public ContAll As String = ""
    Public TypeSave As Boolean = False

    Friend WithEvents TxtContract As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .AcceptsReturn = True}
    Friend WithEvents BtnOk As New Button With {.Dock = DockStyle.Bottom, .Text = "OK", .DialogResult = DialogResult.OK}

    Public Sub New()
        Controls.Add(TxtContract)
        Controls.Add(BtnOk)
        Size = New Size(600, 400)
        Name = "FrmInvoiceContract"
        StartPosition = FormStartPosition.CenterParent
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmInvoiceContract_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtContract.Text = ContAll
        TxtContract.ReadOnly = Not TypeSave
    End Sub

    Private Sub FrmInvoiceContract_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If TypeSave Then ContAll = TxtContract.Text
    End Sub
End Class
