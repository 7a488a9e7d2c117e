''' <summary>
''' The sales prices of the items of a purchase invoice (InvoiceNo = its InvoiceCode), to review
''' after buying: each line's item, unit, purchase price and the unit's prices in UnitsItems.
''' </summary>
Public Class FrmEditPriceItems
    Inherits System.Windows.Forms.Form

    Public InvoiceNo As String = ""
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Size = New Size(900, 450)
        Name = "FrmEditPriceItems"
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmEditPriceItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter("Select d.ItemID,i.ItemName,d.UnitID,d.Price,u.* from AllInvoicesDetails d left join Items i on i.ItemID=d.ItemID " &
                                           "left join UnitsItems u on u.ItemID=d.ItemID and u.UnitID=d.UnitID where d.InvoiceCode=@Code order by d.ID", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@Code", Val(InvoiceNo))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
    End Sub
End Class
