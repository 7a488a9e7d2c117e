''' <summary>
''' Lists the items of a preparation order whose quantity issued from stock differs from the
''' quantity ordered (serial, item, name, unit, required, received, remaining) and asks whether to
''' go on: Yes continues the sale, No stops it.
''' </summary>
Public Class FrmGetOutStockDisbursementMismatchItems
    Inherits Form
    Dim Clsmain As New Classes.ClsClasses
    Friend WithEvents DGVItems As DataGridView
    Friend WithEvents BtnYes As Button
    Friend WithEvents BtnNo As Button

    Public Sub New()
        Name = "FrmGetOutStockDisbursementMismatchItems"
        DGVItems = New DataGridView With {.Name = "DGVItems", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersVisible = False}
        Dim PanelButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        BtnNo = New Button With {.Name = "BtnNo", .Text = "No", .DialogResult = DialogResult.No, .Width = 90}
        BtnYes = New Button With {.Name = "BtnYes", .Text = "Yes", .DialogResult = DialogResult.Yes, .Width = 90}
        PanelButtons.Controls.AddRange(New Control() {BtnNo, BtnYes})
        Controls.Add(DGVItems)
        Controls.Add(PanelButtons)
        AcceptButton = BtnYes : CancelButton = BtnNo
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(720, 360)
    End Sub

    Public Sub LoadMismatchItems(ByVal Items As DataTable)
        DGVItems.DataSource = Items
    End Sub

    Private Sub FrmGetOutStockDisbursementMismatchItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Clsmain.GetMsg("HeaderRepN")
    End Sub
End Class
