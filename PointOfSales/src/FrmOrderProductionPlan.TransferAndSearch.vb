' Handles item lookup and hand-off for the production plan form. The search picture button opens
' an item search dialog. In edit mode (BtnSave enabled), each chosen row is loaded into the entry
' controls and added through BtnAddItem_Click. Otherwise, the chosen item number is used only to
' move the current cell to its grid row, via SearchAutoItem and IsValis. The transfer button opens
' a purchase order form loaded from the current plan ID, and double-clicking a grid row outside
' edit mode opens that row's item.
Imports Classes

Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the grid row index of the first row whose ItemID equals It, as a string. It returns
    ''' an empty string when no row matches or the loop throws.
    ''' </summary>
    Function IsValis(ByVal It As String) As String
        Dim vts As String
        Try
            vts = ""
            For Each rwb As DataGridViewRow In DGVINVOICE.Rows
                If rwb.Cells("ItemID").Value = It Then
                    vts = rwb.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return vts
    End Function

    Sub SearchAutoItem()
        Try
            If DeleteROW <> "" Then Exit Sub
            If CmbItemNo.Text.Trim = "" Then Exit Sub
            If DGVINVOICE.Rows.Count > 0 Then
                ' Column 1 of the matching row becomes current. When IsValis returns an empty
                ' string, CInt throws, and the catch leaves the selection unchanged.
                DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnTransfer_Click(sender As Object, e As EventArgs) Handles BtnTransfer.Click
        TrasferToOrder()
    End Sub

    ''' <summary>
    ''' Runs only when TxtID holds a plan ID and the user answers Yes. The new purchase form shares
    ''' this form's MDI parent.
    ''' </summary>
    Function TrasferToOrder()
        Try
            If TxtID.Text <> "" Then

                Dim x As String = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
                If x = MsgBoxResult.Yes Then

                Else
                    Exit Function
                End If

                Dim Kt As New Purchases.FrmOrderPurchase()
                Kt.GetPlan(TxtID.Text)
                Kt.MdiParent = Me.MdiParent
                Kt.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub CmbItemNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemNo.SelectedIndexChanged

    End Sub

    Private Sub CmbUnitName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUnitName.SelectedIndexChanged

    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' A negative row index comes from a header cell, which has no item to open.
        If e.RowIndex < 0 Then Exit Sub
        ' The item form opens only while BtnSave is disabled, so double-clicking during editing
        ' does nothing.
        If Not BtnSave.Enabled Then
            If ClsPer.HasPermission(PermissionString, 22) Then
                Dim Frm As New BasicData.FrmItems
                Frm.MdiParent = Me.MdiParent
                Frm.GetItemNo(DGVINVOICE.Rows(e.RowIndex).Cells("ItemID").Value)
                Frm.Show()
            End If
        End If

    End Sub

    Private Sub CmbWarehoseName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectedIndexChanged

    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemName.SelectedIndexChanged

    End Sub

    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Dim fy As New BasicData.FrmSearchItemsAll
            fy.GETITEMSNO("", CmbItemNo.Text)

            ' The dialog's add-only button is enabled only when this form is in edit mode.
            fy.BInAddOnly.Enabled = BtnSave.Enabled
            fy.ItemType = 5
            fy.ShowDialog()
            If BtnSave.Enabled Then
                If fy.TbI.Tables("T").Rows.Count > 0 Then
                    ' For each returned row, the item-number leave handler runs first. Then unit,
                    ' warehouse, batch and quantity are set, and the line is added.
                    For r1 As Integer = 0 To fy.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = fy.TbI.Tables("T").Rows(r1)("ItemIDI").ToString
                        Me.CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = fy.TbI.Tables("T").Rows(r1)("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = fy.TbI.Tables("T").Rows(r1)("WarehouseIDI").ToString
                        CmbBatchNo.Text = fy.TbI.Tables("T").Rows(r1)("BatchNoI").ToString
                        TxtQty.Text = Val(fy.TbI.Tables("T").Rows(r1)("QtyI").ToString)
                        Call BtnAddItem_Click(sender, e)
                    Next
                Else
                    ' With no rows returned, a non-blank single search result fills the entry
                    ' controls instead of adding a line.
                    If fy.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = fy.ItemSearchNo
                        CmbItemName.Text = fy.ItemSearchName
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = fy.WareSearchNo
                        CmbBatchNo.SelectedValue = fy.BacthSearchNo
                    End If
                End If
            Else
                ' Outside edit mode, the item number is set only long enough to select its grid
                ' row, then cleared.
                CmbItemNo.Text = fy.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
