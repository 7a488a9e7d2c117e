' Resolves what the user types in the item number or item name box of the return form into a
' stocked item and fills its unit, warehouse and batch choices. An item ID or name is tried first,
' then a unit barcode or batch number through GetBarcodeUnitItems, and failing that the shared
' item search dialog, whose picked rows are each pushed through the same lookup and added with
' BtnAddItem_Click. After each lookup, SearchAutoItem moves the invoice grid to a line that
' already holds the item. The KeyUp handlers chain focus with Enter from invoice number to item,
' unit, warehouse, batch, quantity and the add button, and a RowsAdded handler keeps the SR column
' of DGVINVOICER numbered.
Imports Classes
Imports BasicData
Imports System.Data.SqlClient

Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks the typed text up in ViewIndexOfItems for the current branch, as a unit barcode when
    ''' Ty is "0" and as a batch number otherwise. On a match it fills the item, unit, warehouse and
    ''' batch boxes and returns True. No match, or an exception before the match, leaves the result
    ''' False.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try

            GetBarcodeUnitItems = False
            Dim CONN As New SqlConnection
            CONN.ConnectionString = SqlConstring
            Dim CMD As New SqlCommand
            CMD.Connection = CONN
            CONN.Open()
            If Ty = "0" Then
                CMD.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE " &
               " UnitBarcode=@Code" & " and BranchID=@BranchID"
            Else
                CMD.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE " &
         " BatchNo=@Code" & " and BranchID=@BranchID"
            End If
            ' The same @Code parameter serves both queries, so only the compared column changes
            ' with Ty.
            CMD.Parameters.AddWithValue("@Code", CmbItemNo.Text)
            CMD.Parameters.AddWithValue("@BranchID", BranchID)

            Dim DR As SqlDataReader
            DR = CMD.ExecuteReader
            ' Only the first matching row is used, even when several items share the barcode or
            ' batch number.
            If DR.Read Then
                ' Replaces the barcode or batch text with the ItemID, so the fills below and later
                ' lookups work on the ID.
                CmbItemNo.Text = DR("ItemID").ToString
                ' Only "ar-Sa" and "en-Us" fill the unit and warehouse lists; with any other
                ' language value they are not refilled.
                If currentLanguage = "ar-Sa" Then

                    CmbItemName.Text = DR("ItemName").ToString
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)

                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    CmbItemName.Text = DR("ItemNameEng").ToString
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                ' The unit can be selected only after its list has been refilled for this item.
                CmbUnitName.SelectedValue = DR("UnitID").ToString
                ' A WarehousePosID other than "0" locks the warehouse box to that warehouse.
                If Not WarehousePosID = "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If

                ' The warehouse must be chosen first, because the batch list is built from the
                ' selected warehouse.
                Clsmain.GetBatchNo(Me.CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                CmbBatchNo.SelectedValue = DR("BatchNo").ToString
                GetBarcodeUnitItems = True
            End If
            DR.Close()
            CONN.Close()
        Catch ex As Exception

        End Try
    End Function


    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers and barcodes are typed with an English keyboard layout.
            Clsmain.SetKeyboardLanguage("EN")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty box does nothing but the grid search. Otherwise the text is tried as an item ID,
    ''' then as a unit barcode or batch number, then in the search dialog.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        Try
            If Not (CmbItemNo.Text.Trim = "") Then
                Dim Str As String = ""

                If currentLanguage = "ar-Sa" Then
                    ' An empty Str is taken to mean that no item has this ID, which sends the text
                    ' on to the barcode and batch lookups.
                    Str = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    Str = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If Str = "" Then
                    ' A GetUnitBarcode result of 1 sends the text to the unit barcode lookup. The
                    ' unit commit handler then runs even if that lookup found nothing.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else


                        If GetBarcodeUnitItems("1") Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            ' Batch lookup failed too. The dialog opens with the typed text as its
                            ' number filter and ItemType 6.
                            Dim Add As New BasicData.FrmSearchItemsAll
                            Add.GETITEMSNO("", CmbItemNo.Text)
                            Add.ItemType = 6
                            Add.ShowDialog()
                            If Add.TbI.Tables("T").Rows.Count > 0 Then
                                ' Each picked row becomes its own invoice line. Re-entering this
                                ' handler with the row's ItemID refills the unit and warehouse
                                ' lists, so the unit, warehouse, batch and quantity must be set
                                ' after it and before BtnAddItem_Click. Val turns a QtyI of "2.50"
                                ' into 2.5.
                                For i = 0 To Add.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = Add.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                                    CmbUnitName_SelectionChangeCommitted(sender, e)

                                    CmbWarehoseName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                                    CmbBatchNo.Text = Add.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                                    TxtQty.Text = Val(Add.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)

                                Next
                            Else

                                ' With no rows picked, an empty ItemSearchNo only returns focus.
                                ' Otherwise the dialog's single choice fills number, name,
                                ' warehouse and batch without adding a line.
                                If Add.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = Add.ItemSearchNo
                                    CmbItemName.Text = Add.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = Add.WareSearchNo
                                    CmbBatchNo.SelectedValue = Add.BacthSearchNo
                                End If

                            End If

                        End If
                    End If
                Else

                    ' Str is the item's name here, because the lookup went from ID to name.
                    CmbItemName.Text = Str
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If Not WarehousePosID = "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    Else

                        If Not WarehousePosID = "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If

                    End If
                    ' Runs the unit and warehouse commit handlers as though the user had picked
                    ' them, so whatever they derive follows the new item.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If
            ' Runs on every path, including when the item was not resolved.
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves the current cell of DGVINVOICE to a row holding the typed item, but only while
    ''' DeleteROW is empty and the grid has rows.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then

                    If DGVINVOICE.Rows.Count > 0 Then

                        ' When no row matches, IsValis returns "" and CInt throws, so the catch
                        ' leaves the current cell where it was.
                        Me.DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns, as a string, the index of the first grid row whose ItemID cell equals It, or ""
    ''' when none does. For example, a match in the third row gives "2".
    ''' </summary>
    Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""
            For Each R As DataGridViewRow In DGVINVOICE.Rows

                If R.Cells("ItemID").Value = It Then
                    IsValis = R.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' The name and note boxes switch the keyboard to the layout of the interface language.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus, TxtNote.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CmbItemNo_Leave in the other direction: the typed name is looked up to get its
    ''' ItemID. If no item has that name, the search dialog opens straight away, with no barcode or
    ''' batch step.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try
            If Not (CmbItemName.Text.Trim = "") Then
                Dim Str As String = ""

                If currentLanguage = "ar-Sa" Then
                    Str = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    Str = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If Str = "" Then
                    Dim Add As New BasicData.FrmSearchItemsAll
                    ' The typed name goes in as the dialog's first filter and the number filter
                    ' stays empty.
                    Add.GETITEMSNO(CmbItemName.Text, "")
                    Add.ItemType = 6
                    Add.ShowDialog()
                    If Add.TbI.Tables("T").Rows.Count > 0 Then
                        For i = 0 To Add.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Add.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)

                            CmbWarehoseName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = Add.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(Add.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)

                        Next
                    Else

                        If Add.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Add.ItemSearchNo
                            CmbItemName.Text = Add.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Add.WareSearchNo
                            CmbBatchNo.SelectedValue = Add.BacthSearchNo
                        End If

                    End If

                Else
                    ' Str is the ItemID found for the typed name.
                    CmbItemNo.Text = Str
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If Not WarehousePosID = "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the invoice date, or skips it and goes to the invoice type when the date
    ''' picker is disabled.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If Not Me.DTInvoice.Enabled Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbTypeInvoice.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    Me.DTInvoice.Focus()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' On Enter, a batch list with exactly one entry is hidden and focus goes straight to the
    ''' quantity; otherwise the batch box is shown and focused. The Control key toggles the batch
    ''' box by hand.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    Me.LblBatchNo.Visible = False
                    Me.CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    Me.LblBatchNo.Visible = True
                    Me.CmbBatchNo.Visible = True
                    Me.CmbBatchNo.Focus()
                End If

            Case Keys.ControlKey
                If Me.LblBatchNo.Visible Then
                    Me.LblBatchNo.Visible = False
                    Me.CmbBatchNo.Visible = False
                Else
                    Me.LblBatchNo.Visible = True
                    Me.CmbBatchNo.Visible = True
                    Me.CmbBatchNo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from the batch to the quantity.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                TxtQty.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Enter on the New button starts a new entry at the invoice number.
    ''' </summary>
    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                TxtInvoiceNo.Focus()


        End Select
    End Sub

    ''' <summary>
    ''' Enter moves on to the unit only when a name is typed. The Control key opens the search
    ''' dialog for the typed name even if that name is already a known item.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If Not (CmbItemName.Text.Trim = "") Then
                    Dim Add As New BasicData.FrmSearchItemsAll
                    Add.GETITEMSNO(CmbItemName.Text, "")
                    Add.ItemType = 6
                    Add.ShowDialog()
                    If Add.TbI.Tables("T").Rows.Count > 0 Then
                        For i = 0 To Add.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Add.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)

                            CmbUnitName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)

                            CmbWarehoseName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = Add.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(Add.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)

                        Next
                    Else

                        If Add.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Add.ItemSearchNo
                            CmbItemName.Text = Add.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Add.WareSearchNo
                            CmbBatchNo.SelectedValue = Add.BacthSearchNo
                        End If

                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Val reads text such as "abc", "0" or "-1" as 0 or less, so focus stays on the quantity until
    ''' it is positive; "2.5" moves to the add button.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter

                If Val(Me.TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    BtnAddItem.Focus()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' On Enter, a unit barcode or any non-empty text moves to the unit and empty text stays. The
    ''' actual lookup happens in CmbItemNo_Leave when focus leaves.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else

                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()

                    Else
                        CmbUnitName.Focus()
                    End If

                End If

            ' The Control key opens the search dialog with the typed number, even when the number
            ' is already a known item.
            Case Keys.ControlKey

                If Not (CmbItemNo.Text.Trim = "") Then

                    Dim Add As New BasicData.FrmSearchItemsAll
                    Add.GETITEMSNO("", CmbItemNo.Text)
                    Add.ItemType = 6
                    Add.ShowDialog()
                    If Add.TbI.Tables("T").Rows.Count > 0 Then
                        For i = 0 To Add.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Add.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbUnitName_SelectionChangeCommitted(sender, e)

                            CmbWarehoseName.SelectedValue = Add.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = Add.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(Add.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)

                        Next
                    Else

                        If Add.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = Add.ItemSearchNo
                            CmbItemName.Text = Add.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Add.WareSearchNo
                            CmbBatchNo.SelectedValue = Add.BacthSearchNo
                        End If

                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The warehouse box is skipped when it is locked to WarehousePosID.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter


                If Me.CmbWarehoseName.Enabled Then
                    CmbWarehoseName.Focus()
                Else
                    TxtQty.Focus()
                End If

        End Select
    End Sub








    ''' <summary>
    ''' Enter after the note starts the item entry.
    ''' </summary>
    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                CmbItemNo.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Renumbers SR from 1 in row order after every addition, skipping the new row. It stops at the
    ''' first row whose ItemName is the "================" separator, so that row and the rows below
    ''' it keep their SR. For example, rows A, B, separator, C get 1 and 2, and the separator and C
    ''' are untouched.
    ''' </summary>
    Private Sub DGVINVOICER_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICER.RowsAdded
        Try
            Dim SR As Integer = 1
            For Each r As DataGridViewRow In DGVINVOICER.Rows
                If Not r.IsNewRow Then
                    If r.Cells("ItemName").Value = "================" Then
                        Exit For
                    End If
                    r.Cells("SR").Value = SR

                    SR += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Enter after choosing the invoice type starts the item entry.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter

                CmbItemNo.Focus()


        End Select
    End Sub

    ''' <summary>
    ''' Printing is done entirely by BTNPRINTEDWORK.
    ''' </summary>
    Private Sub BtnPrintDe_Click(sender As Object, e As EventArgs) Handles BtnPrintDe.Click
        BTNPRINTEDWORK()

    End Sub


    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub



End Class
