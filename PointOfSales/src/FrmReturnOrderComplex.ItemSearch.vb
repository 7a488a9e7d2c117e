' Handles item lookup for the return order: opening an item's details from the invoice grid,
' reloading batch numbers when the warehouse changes, and a search dialog that fills the entry
' fields. Search results are fed through the same handlers used for manual entry, so the dialog's
' rows go through the normal add path. Whether BtnSave is enabled decides whether the search adds
' lines or only looks items up.
Imports Classes
Imports BasicData

Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If BtnSave.Enabled = False Then
            ' Opens the item card only while saving is disabled and the user holds permission 22;
            ' otherwise the double-click does nothing.
            If ClsPer.HasPermission(PermissionString, 22) = True Then
                With New BasicData.FrmItems
                    .MdiParent = Me.MdiParent
                    .GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                    .Show()
                End With
            End If
        End If
    End Sub

    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Reloads CmbBatchNo for the current item, branch and chosen warehouse.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Using FrmS As New BasicData.FrmSearchItemsAll
            With FrmS
                .GETITEMSNO("", CmbItemNo.Text)
                ' The dialog's add-only button is usable only when this form can add lines.
                .BInAddOnly.Enabled = Me.BtnSave.Enabled
                .ItemType = 6
                .ShowDialog()
                If BtnSave.Enabled = True Then
                    If .TbI.Tables("T").Rows.Count > 0 Then
                        ' Each picked row is replayed in manual-entry order, ending with
                        ' BtnAddItem_Click, so earlier handlers run before later fields are set.
                        For R As Integer = 0 To .TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = .TbI.Tables("T").Rows(R).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = .TbI.Tables("T").Rows(R).Item("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                            CmbWarehoseName.SelectedValue = .TbI.Tables("T").Rows(R).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = .TbI.Tables("T").Rows(R).Item("BatchNoI").ToString
                            ' Val turns a non-numeric quantity into 0.
                            TxtQty.Text = Val(.TbI.Tables("T").Rows(R).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' With no rows and a blank choice, the search was left empty, so only
                        ' focus is restored.
                        If .ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                            Exit Sub
                        End If
                        CmbItemNo.Text = .ItemSearchNo
                        CmbItemName.Text = .ItemSearchName
                        CmbItemNo.Focus()
                        ' Moving focus from CmbItemNo to CmbUnitName raises the item box's Leave
                        ' event.
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = .WareSearchNo
                        CmbBatchNo.SelectedValue = .BacthSearchNo
                    End If
                Else
                    ' In lookup mode the item number is set only for SearchAutoItem, then cleared.
                    CmbItemNo.Text = .ItemSearchNo
                    SearchAutoItem()
                    CmbItemNo.Text = ""
                End If
            End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbItemNo.SelectedIndexChanged
    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbItemName.SelectedIndexChanged
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Rounds to six decimals, for example "2.1234567" becomes 2.123457; non-numeric text
        ' becomes 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

End Class
