Imports System.Data.SqlClient
''' <summary>
''' Quick creation of an item typed on an invoice that does not exist yet: ItemAddNo comes in as the
''' typed number and goes back as the number saved ("" when cancelled). The item gets one unit
''' (the first unit of MainData) with its sales price, in the current branch.
''' </summary>
Public Class FrmNewItems
    Inherits System.Windows.Forms.Form

    Public ItemAddNo As String = ""
    Friend WithEvents TxtItemNo As New TextBox With {.Width = 220}
    Friend WithEvents TxtItemName As New TextBox With {.Width = 220}
    Friend WithEvents TxtPrice As New TextBox With {.Width = 220, .Text = "0"}
    Friend WithEvents BtnSave As New Button With {.Width = 100}
    Friend WithEvents BtnUndo As New Button With {.Width = 100}

    Public Sub New()
        Text = GetMsg("AddItemsNewN")
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(260, 170)
        BtnSave.Text = GetMsg("Save")
        BtnUndo.Text = GetMsg("Undo")
        TxtItemNo.Location = New Point(20, 15) : TxtItemName.Location = New Point(20, 50) : TxtPrice.Location = New Point(20, 85)
        BtnSave.Location = New Point(20, 125) : BtnUndo.Location = New Point(140, 125)
        Controls.AddRange(New Control() {TxtItemNo, TxtItemName, TxtPrice, BtnSave, BtnUndo})
    End Sub

    Private Sub FrmNewItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Moves the typed number into the box and clears ItemAddNo, so closing the dialog any way
        ' other than a successful Save (for example its title-bar close) hands back an empty
        ' number.
        TxtItemNo.Text = ItemAddNo
        ItemAddNo = ""
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Number and name are both required; the price may stay empty, since Val of an empty
        ' string gives 0.
        If TxtItemNo.Text.Trim = "" Or TxtItemName.Text.Trim = "" Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' A non-zero result means the number is already taken, so nothing is written and the
        ' dialog stays open for another number.
        If Val(GetCount5("Items", "ItemID", TxtItemNo.Text.Trim, "ItemID", TxtItemNo.Text.Trim)) <> 0 Then
            MessageBox.Show(GetMsg("NoFoundDocN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Using CN As New SqlConnection(SqlConstring)
            CN.Open()
            ' Both inserts run in one transaction: if either throws, the Using disposes the
            ' uncommitted transaction, which rolls back the item row, so no item is left without
            ' its unit.
            Using Tran = CN.BeginTransaction, CMD As New SqlCommand("Insert Into Items (ItemID,ItemName,ItemNameEng,TypeItems,StatsItems) Values (@ItemID,@Name,@Name,0,0)", CN, Tran)
                CMD.Parameters.AddWithValue("@ItemID", TxtItemNo.Text.Trim)
                CMD.Parameters.AddWithValue("@Name", TxtItemName.Text.Trim)
                CMD.ExecuteNonQuery()
                ' The same command is reused, so @ItemID and @Name stay bound; the unit row gets
                ' quantity 1, is marked the default unit and takes the smallest MDCode of MainData
                ' with MFrmValue 1.
                CMD.CommandText = "Insert Into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut,UnitSalesPrice) Values (@ItemID,(Select Min(MDCode) from MainData where MFrmValue=1),1,@BranchID,'True',@Price)"
                CMD.Parameters.AddWithValue("@BranchID", BranchID)
                ' Val reads only leading digits: "12.5" gives 12.5, "12abc" gives 12, and text
                ' with no leading number gives 0.
                CMD.Parameters.AddWithValue("@Price", Val(TxtPrice.Text))
                CMD.ExecuteNonQuery()
                Tran.Commit()
            End Using
        End Using
        ' Set only after the commit, so the caller gets a number back only when both rows exist.
        ItemAddNo = TxtItemNo.Text.Trim
        Close()
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        ItemAddNo = ""
        Close()
    End Sub
End Class
