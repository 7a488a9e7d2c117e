''' <summary>
''' What the item movement screens share: GetItem names the item, and when the screen is shown its
''' document lines (ViewAllInvoice_InvoiceDetails, each with its document kind FrmValue) are listed
''' in DGVINVOICE by date. The screens differ in the query (ItemSql), which takes @ItemID and
''' @BranchID. Where no item was handed over (from the main menu), the user names it in TxtItemNo:
''' Enter lists its movement, Ctrl or BtnSearch opens the item search.
''' </summary>
Public Class FrmItemMovement
    Inherits System.Windows.Forms.Form

    Protected ItemID As String = ""
    Protected ItemSql As String = ""
    Friend PanelItem As New FlowLayoutPanel With {.Name = "PanelItem", .Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(4)}
    Friend LblItemNo As New Label With {.Name = "LblItemNo", .Text = "Item no", .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
    Friend WithEvents TxtItemNo As New TextBox With {.Name = "TxtItemNo", .Width = 140}
    Friend WithEvents BtnSearch As New Button With {.Name = "BtnSearch", .Text = "Search", .Width = 80}
    Friend WithEvents LblItem As New Label With {.Name = "LblItem", .Text = "Item", .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
    Friend WithEvents DGVINVOICE As New DataGridView With {.Name = "DGVINVOICE", .ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Name = "FrmItemMovement"
        Text = "Item Movement"
        PanelItem.Controls.AddRange(New Control() {LblItemNo, TxtItemNo, BtnSearch, LblItem})
        Controls.Add(DGVINVOICE)
        Controls.Add(PanelItem)
        Size = New Size(800, 500)
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Public Function GetItem(ByVal ItemNo As String)
        ItemID = ItemNo
    End Function

    Private Sub FrmItemMovement_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtItemNo.Text = ItemID
        ShowMovement()
    End Sub

    ''' <summary>Lists the movement of the item in TxtItemNo (an unknown item lists nothing).</summary>
    Public Sub ShowMovement()
        ItemID = TxtItemNo.Text.Trim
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

    Private Sub TxtItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then ShowMovement()
        If e.KeyCode = Keys.ControlKey Then SearchItem()
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        SearchItem()
    End Sub

    ''' <summary>The part's item search, from the typed number; the chosen item's movement is listed.</summary>
    Private Sub SearchItem()
        Dim Frm As New BasicData.FrmSearchItemsAll
        Frm.GETITEMSNO("", TxtItemNo.Text)
        Frm.BInAddOnly.Enabled = False
        Frm.ShowDialog()
        If Frm.ItemSearchNo <> "" Then
            TxtItemNo.Text = Frm.ItemSearchNo
            ShowMovement()
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
