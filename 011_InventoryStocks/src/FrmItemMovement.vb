''' <summary>
''' What the item movement screens share: GetItem names the item, and when the screen is shown its
''' document lines (ViewAllInvoice_InvoiceDetails, each with its document kind FrmValue) are listed
''' in DGVINVOICE by date. The screens differ in the query (ItemSql), which takes @ItemID and
''' @BranchID.
''' </summary>
Public Class FrmItemMovement
    Inherits System.Windows.Forms.Form

    Protected ItemID As String = ""
    Protected ItemSql As String = ""
    Friend WithEvents LblItem As New Label With {.Name = "LblItem", .Text = "Item", .Dock = DockStyle.Top}
    Friend WithEvents DGVINVOICE As New DataGridView With {.Name = "DGVINVOICE", .ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Name = "FrmItemMovement"
        Text = "Item Movement"
        Controls.Add(DGVINVOICE)
        Controls.Add(LblItem)
        Size = New Size(800, 500)
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Public Function GetItem(ByVal ItemNo As String)
        ItemID = ItemNo
    End Function

    Private Sub FrmItemMovement_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LblItem.Text = ItemID & "  " & GetEnter4("Items", "ItemName", "ItemID", ItemID)
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter(ItemSql, Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@ItemID", ItemID)
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
