''' <summary>
''' Print options of a sales invoice, asked before printing when SettingSystem.ExpressInvoicePrint is
''' set: the kind of copy (original, copy, or the contract form "C") and whether the express amount
''' (the invoice's extra expenses) is printed. TypePrint stays "" when the dialog is cancelled.
''' </summary>
Public Class FrmOptionsPrint
    Inherits System.Windows.Forms.Form

    Public TypePrint As String = ""
    Public TypeExpress As String = "0"
    Friend WithEvents CmbType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
    Friend WithEvents ChkExpress As New CheckBox With {.Width = 220}
    Friend WithEvents BtnPrint As New Button With {.Width = 100}
    Friend WithEvents BtnUndo As New Button With {.Width = 100}

    Public Sub New()
        Text = GetMsg("HeaderRepN")
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(260, 140)
        KeyPreview = True
        CmbType.Items.AddRange(New Object() {"( سند أصل )", "( سند نسخة )", "C"})
        ChkExpress.Text = GetMsg("ExpSalesInvoice")
        BtnPrint.Text = GetMsg("Print")
        BtnUndo.Text = GetMsg("Undo")
        CmbType.Location = New Point(20, 15) : ChkExpress.Location = New Point(20, 50)
        BtnPrint.Location = New Point(20, 95) : BtnUndo.Location = New Point(140, 95)
        Controls.AddRange(New Control() {CmbType, ChkExpress, BtnPrint, BtnUndo})
    End Sub

    Private Sub FrmOptionsPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbType.SelectedIndex = 0
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        TypePrint = CmbType.Text
        TypeExpress = If(ChkExpress.Checked, "1", "0")
        Close()
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        TypePrint = ""
        Close()
    End Sub
End Class
