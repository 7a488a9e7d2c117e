''' <summary>
''' What to print of a leave order (TypeFrm "FrmLeav"): 1 this order, 2 all orders, 3 all orders of
''' the employee EmpID. PrintOpID hands back the choice ("" when closed without one); SqlTypefrm is
''' an extra condition the caller adds to its query (none is offered here, so it stays "").
''' </summary>
Public Class FrmOptionsPrintSearch
    Inherits System.Windows.Forms.Form

    Public EmpID As String = ""
    Public TypeFrm As String = ""
    Public PrintOpID As String = ""
    Public SqlTypefrm As String = ""
    Friend WithEvents RdThis As New RadioButton
    Friend WithEvents RdAll As New RadioButton
    Friend WithEvents RdEmp As New RadioButton
    Friend WithEvents BtnOk As New Button

    Public Sub New()
        Me.Text = "Print"
        Me.Size = New Size(300, 200)
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        RdThis.Text = "This order" : RdThis.Checked = True : RdAll.Text = "All orders" : RdEmp.Text = "Orders of the employee"
        RdEmp.AutoSize = True : BtnOk.Text = "OK"
        Pnl.Controls.AddRange(New Control() {RdThis, RdAll, RdEmp, BtnOk})
        Me.Controls.Add(Pnl)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        PrintOpID = If(RdThis.Checked, "1", If(RdAll.Checked, "2", "3"))
        Me.Close()
    End Sub
End Class
