' Drives keyboard navigation, lookup dialogs and bulk item entry for a stock form: Enter moves
' focus to the next field, and the Ctrl key opens a search dialog or toggles the batch box. Lines
' imported from a device file and rows picked in the item search dialog are each replayed through
' the same path a user takes by hand: set the item number, call CmbItemNo_Leave, set warehouse and
' quantity, then call BtnAddItem_Click. FillGridUnit totals the grid quantities per unit, and
' SearchAutoItem with IsValis moves the grid's current cell to a given item's row. Most handlers
' swallow errors, so a failed step is skipped silently.
Imports Classes
Imports BasicData
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter jumps to the preparation number when GetPayType returns 2, otherwise to the item
    ''' number. Ctrl opens the search dialog in mode "2"; a NOR of "0" means nothing was picked, and
    ''' the balance is refreshed either way.
    ''' </summary>
    Private Sub CmbAccountName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbAccountName.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                If GetPayType() = 2 Then
                    TxtPreparationNo.Focus()
                Else
                    CmbItemNo.Focus()
                End If
            Case Keys.ControlKey
                Dim search As New FrmSearchData
                search.Frm = "2"
                search.ShowDialog()
                If search.NOR <> "0" Then
                    CmbAccountName.SelectedValue = search.NOR
                End If
                BalanceAccount()
                Return

        End Select
    End Sub

    Private Sub CmbAccountName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAccountName.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' The next field depends on IsSalesmanOutStock: the salesman box for salesman stock, otherwise
    ''' the account box.
    ''' </summary>
    Private Sub CmbTypeOutStock_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeOutStock.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                If IsSalesmanOutStock() Then
                    CmbNameSalesman.Focus()
                Else
                    CmbAccountName.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter loads the order and then moves focus to TxtNote. Leaving this box raises Leave, so
    ''' LoadPreparationOrder then runs a second time.
    ''' </summary>
    Private Sub TxtPreparationNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPreparationNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                LoadPreparationOrder()
                TxtNote.Focus()
        End Select
    End Sub

    Private Sub TxtPreparationNo_Leave(sender As Object, e As EventArgs) Handles TxtPreparationNo.Leave
        LoadPreparationOrder()
    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemName.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Mode "1" of the shared search dialog picks a cost center; "0" leaves the current value
    ''' unchanged.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Dim search As New FrmSearchData
        search.Frm = "1"
        search.ShowDialog()
        If search.NOR <> "0" Then
            CmbCostCenter.SelectedValue = search.NOR
        End If
        CmbCostCenter.Focus()
    End Sub

    ''' <summary>
    ''' Both the salesman and account selections refresh the balance through BalanceAccount.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectionChangeCommitted
        BalanceAccount()
    End Sub

    Private Sub CmbAccountName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbAccountName.SelectionChangeCommitted
        BalanceAccount()
    End Sub

    ''' <summary>
    ''' The batch box is hidden when the batch list holds exactly one entry, and focus goes straight
    ''' to the quantity. Ctrl toggles the box by hand.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the batch list for the current item, branch and warehouse. The Enter handler above
    ''' then counts that fresh list.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    Private Sub CmbWarehoseName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectedIndexChanged

    End Sub

    Private Sub CmbBatchNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBatchNo.SelectedIndexChanged

    End Sub

    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        LblGaidNo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' objRe(0) is the file path, objRe(1) the warehouse id and objRe(2) the field separator. For
    ''' each line, one field sets the note, two fields give item and quantity, and three add a
    ''' price. For example, with separator ";", the line "A100;5.12345;2.5" adds item A100 with
    ''' quantity 5.123 and price 2.5.
    ''' </summary>
    Private Sub BtnInventoryDevice_Click(sender As Object, e As EventArgs) Handles BtnInventoryDevice.Click
        Dim device As New FrmDeviceInventory
        device.ShowDialog()
        If device.objRe(0) <> "" Then
            Dim parts() As String
            Dim reader As StreamReader = File.OpenText(device.objRe(0))
            Dim line As String
            ' ReadLine returns Nothing at the end of the file. The IsNothing check skips that last
            ' pass, and the loop condition then stops.
            Do
                line = reader.ReadLine()
                ' The Try sits inside the loop, so a bad line is shown in a warning with its text,
                ' and the import goes on with the next line.
                Try
                    If Not IsNothing(line) Then
                        parts = line.Split("" & device.objRe(2) & "")
                        If parts.Length = 1 Then
                            TxtNote.Text = parts(0)
                        Else
                            CmbItemNo.Text = parts(0)
                            CmbItemNo_Leave(sender, e)
                            CmbWarehoseName.SelectedValue = device.objRe(1)
                            ' Quantity is rounded to 3 decimals and price to 4. Val turns
                            ' non-numeric text into 0.
                            TxtQty.Text = Math.Round(Val(parts(1)), 3)
                            If parts.Length = 3 Then TxtPrice.Text = Math.Round(Val(parts(2)), 4)
                            BtnAddItem_Click(sender, e)
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(line & vbNewLine & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End Try
            Loop While line IsNot Nothing
            reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds one text line per unit used in the grid, in the form "total unitname". For example,
    ''' rows (unit 3, qty 2), (unit 3, qty 1.5) and (unit 5, qty 4) give "3.5 name3" and "4 name5"
    ''' on separate lines. If anything fails, the label keeps its previous text.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Dim units As New DataTable
            Dim adapter As New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
            adapter.Fill(units)
            Dim result As String = ""
            ' "en-Us" selects the English unit-name column; any other language uses MName.
            Dim nameColumn As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim totals As New Dictionary(Of Integer, Decimal)
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For
                ' Val makes blank cells 0, so rows without a unit are totalled under unit 0.
                Dim unit As Integer = CInt(Val(row.Cells("UnitID").Value))
                Dim qty As Decimal = CDec(Val(row.Cells("Quantity").Value))
                If totals.ContainsKey(unit) Then
                    totals(unit) += qty
                Else
                    totals.Add(unit, qty)
                End If
            Next
            For Each key As Integer In totals.Keys
                Dim unitName As String = ""
                ' Min over the MDCode filter yields that unit's name. An unknown code gives an
                ' empty name.
                If units.Rows.Count > 0 Then unitName = units.Compute("Min(" & nameColumn & ")", "MDCode='" & key & "'").ToString
                Dim entry As String = Math.Round(totals(key), 2) & " " & unitName
                If result = "" Then
                    result = entry
                Else
                    result = result & vbCrLf & entry
                End If
            Next
            LblQtyUnit.Text = result
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The dialog's add-only button is enabled only when saving is allowed. With saving allowed,
    ''' each row in table "T" is added as a grid line; with no rows, the single chosen item fills
    ''' the entry fields instead. With saving disabled, the dialog only locates the item in the
    ''' grid, and the item box is then cleared.
    ''' </summary>
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Dim search As New FrmSearchItemsAll
            search.GETITEMSNO("", CmbItemNo.Text)
            search.BInAddOnly.Enabled = BtnSave.Enabled
            search.ShowDialog()
            If BtnSave.Enabled Then
                If search.TbI.Tables("T").Rows.Count > 0 Then
                    For n = 0 To search.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = search.TbI.Tables("T").Rows(n)("ItemIDI").ToString
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = search.TbI.Tables("T").Rows(n)("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = search.TbI.Tables("T").Rows(n)("WarehouseIDI").ToString
                        CmbBatchNo.Text = search.TbI.Tables("T").Rows(n)("BatchNoI").ToString
                        TxtQty.Text = Val(search.TbI.Tables("T").Rows(n)("QtyI").ToString)
                        BtnAddItem_Click(sender, e)
                    Next
                Else
                    If search.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = search.ItemSearchNo
                        CmbItemName.Text = search.ItemSearchName
                        ' Focusing the item box and then the unit box makes the item box lose
                        ' focus, raising its Leave event before the warehouse and batch are set.
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = search.WareSearchNo
                        CmbBatchNo.SelectedValue = search.BacthSearchNo
                    End If
                End If
            Else
                CmbItemNo.Text = search.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only when DeleteROW is empty and an item number is typed. It moves the current cell to
    ''' column 1 of the item's row. If IsValis finds no row and returns "", CInt throws, the error
    ''' is swallowed, and the selection stays where it was.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns, as a string, the index of the first grid row whose ItemID cell equals It, or ""
    ''' when no row matches.
    ''' </summary>
    Function IsValis(It As String) As String
        Try
            IsValis = ""
            For Each row As System.Windows.Forms.DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = It Then
                    IsValis = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Private Sub CmbNameSalesman_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
    End Sub

    Private Sub TxtPreparationNo_TextChanged(sender As Object, e As EventArgs) Handles TxtPreparationNo.TextChanged

    End Sub
End Class
