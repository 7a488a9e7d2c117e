Imports System.Data.SqlClient
''' <summary>
''' FrmItems members that the rest of its code calls: the Save button, the record's
''' checks before saving, the barcode preview, the expiry date read from the mask, and the stock
''' rows written with the item.
''' </summary>
Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' The item needs a number and a name; a new item's number must not be taken already.
    ''' </summary>
    Function Validations() As Boolean
        If TxtItemNo.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("ItemNo"), Clsmain.GetMsg("HeaderRepN"))
            TxtItemNo.Focus()
            Return False
        End If
        If TxtItemNameArb.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtItemNameArb.Focus()
            Return False
        End If
        If X = False Then
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select count(*) from Items where ItemID=@ItemID", Con)
                Cmd.Parameters.AddWithValue("@ItemID", TxtItemNo.Text.Trim)
                Con.Open()
                If CInt(Cmd.ExecuteScalar()) > 0 Then
                    MessageBox.Show(Clsmain.GetMsg("ItemRepetN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtItemNo.Focus()
                    Return False
                End If
            End Using
        End If
        Return True
    End Function

    ''' <summary>Draws the item number as a barcode in the preview box; an empty number clears it.</summary>
    Sub ShowBarCode()
        If TxtItemNo.Text.Trim = "" Then
            barcode.Image = Nothing
        Else
            b.IncludeLabel = True
            barcode.Image = b.Encode(TxtItemNo.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' The expiry date typed in the mask as yyyy/MM/dd, or "" when the mask is not complete or is
    ''' not a real date.
    ''' </summary>
    Function GETEXPIRDATE(ByVal DateText As String) As String
        Dim D As Date
        If Not DtExpireData.MaskCompleted Then Return ""
        If Date.TryParseExact(DateText, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, D) Then
            Return D.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The item's stock rows in this branch are replaced by the rows of the warehouse grid
    ''' (opening and available quantity, reorder point, batch, expiry, colour and size).
    ''' </summary>
    Sub InsertItemWareQuantity()
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("DELETE FROM Quantity WHERE ItemID=@ItemID and BranchID=@BranchID", Con)
                Cmd.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Cmd.ExecuteNonQuery()
            End Using
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then Continue For
                Using Cmd As New SqlCommand("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityIn,QuantityAv,RequestPoint,RequestQuantity,BatchNo,ExpireDate,ExpireDayNo,ColorID,SizeID,StatusItem) " &
                                            "VALUES (@WareHouseID,@ItemID,@BranchID,@QuantityIn,@QuantityAv,@RequestPoint,@RequestQuantity,@BatchNo,@ExpireDate,@ExpireDayNo,@ColorID,@SizeID,@StatusItem)", Con)
                    Cmd.Parameters.AddWithValue("@WareHouseID", Val(row.Cells("WareHouseID").Value & ""))
                    Cmd.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                    Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                    Cmd.Parameters.AddWithValue("@QuantityIn", Val(row.Cells("QuantityInW").Value & ""))
                    Cmd.Parameters.AddWithValue("@QuantityAv", Val(row.Cells("QuantityAvW").Value & ""))
                    Cmd.Parameters.AddWithValue("@RequestPoint", Val(row.Cells("RequestPoint").Value & ""))
                    Cmd.Parameters.AddWithValue("@RequestQuantity", Val(row.Cells("RequestQuantity").Value & ""))
                    Cmd.Parameters.AddWithValue("@BatchNo", row.Cells("BatchNo").Value & "")
                    Cmd.Parameters.AddWithValue("@ExpireDate", row.Cells("ExpireDate").Value & "")
                    Cmd.Parameters.AddWithValue("@ExpireDayNo", Val(row.Cells("ExpireDayNo").Value & ""))
                    Cmd.Parameters.AddWithValue("@ColorID", Val(row.Cells("ColorID").Value & ""))
                    Cmd.Parameters.AddWithValue("@SizeID", Val(row.Cells("SizeID").Value & ""))
                    Cmd.Parameters.AddWithValue("@StatusItem", (row.Cells("StatusItem").Value & "") = "True")
                    Cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The other branches that InsertUnitInBracnhes gave the item's units (TbBR) get an empty stock
    ''' row in each of their warehouses where the item has none yet.
    ''' </summary>
    Sub InsertItemWareQuantityBranches()
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            For Each Br As DataRow In TbBR.Rows
                If Br("BWCode").ToString = BranchID Then Continue For
                Using Cmd As New SqlCommand("Insert into Quantity (WareHouseID,ItemID,BranchID,QuantityIn,QuantityAv,BatchNo) " &
                                            "Select WarehouseID,@ItemID,@BranchID,0,0,'' from ViewWarwHouseRelted where BranchID=@BranchID " &
                                            "and WarehouseID not in (Select WareHouseID from Quantity where ItemID=@ItemID and BranchID=@BranchID)", Con)
                    Cmd.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                    Cmd.Parameters.AddWithValue("@BranchID", Val(Br("BWCode").ToString))
                    Cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub
End Class
