' Lets the operator pick items through the shared item search dialog and feeds the results into
' this order form. When saving is enabled, each row the dialog returns is entered through the same
' handlers a user would trigger by hand. When saving is disabled, the chosen item number is used
' only for a lookup.
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports BasicData.ClsMainBasic
Imports ECRLIB.CLS
Partial Public Class FrmComplexOrder
    Inherits System.Windows.Forms.Form

    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Using F = New Global.BasicData.FrmSearchItemsAll
            F.GETITEMSNO("", CmbItemNo.Text)
            ' Add-only selection in the dialog is offered only while this order can be saved.
            F.BInAddOnly.Enabled = BtnSave.Enabled
            F.ItemType = 6
            F.ShowDialog()
            If BtnSave.Enabled = True Then
                If F.TbI.Tables("T").Rows.Count > 0 Then
                    ' Each row replays the manual entry order: item, unit commit, warehouse,
                    ' batch, quantity, then add. This way each handler sees the fields that were
                    ' set before it.
                    For Y As Integer = 0 To F.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = F.TbI.Tables("T").Rows(Y).Item("ItemIDI").ToString
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = F.TbI.Tables("T").Rows(Y).Item("UnitIDI").ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = F.TbI.Tables("T").Rows(Y).Item("WarehouseIDI").ToString
                        CmbBatchNo.Text = F.TbI.Tables("T").Rows(Y).Item("BatchNoI").ToString
                        TxtQty.Text = Val(F.TbI.Tables("T").Rows(Y).Item("QtyI").ToString)
                        BtnAddItem_Click(sender, e)
                    Next
                Else
                    If F.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = F.ItemSearchNo
                        CmbItemName.Text = F.ItemSearchName
                        CmbItemNo.Focus()
                        ' Moving focus from CmbItemNo to CmbUnitName raises the item box's Leave
                        ' event before warehouse and batch are set.
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = F.WareSearchNo
                        CmbBatchNo.SelectedValue = F.BacthSearchNo
                    End If
                End If
            Else
                ' The number is cleared after the lookup, so the item box ends up empty.
                CmbItemNo.Text = F.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemName.SelectedIndexChanged

    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Val reads only the leading numeric part, so "2.1234567x" becomes 2.123457 and text with
        ' no leading digits becomes 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)


    End Sub


End Class
