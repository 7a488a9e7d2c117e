' Turns what the user types into the item-number, item-name and special-offer item boxes into a
' known item, and keeps the rest of the line-entry fields in step with it. A typed code is tried
' first as an ItemID, then as a unit barcode, then as a batch number, and last through the
' FrmSearchItemsAll dialog; a found item then fills the unit and warehouse combos. Price, quantity
' and discount boxes are rounded when left, and the discount is capped by the user's allowed
' percentage. Enter-key handlers set the field order, which depends on the invoice type. The
' search button merges rows picked in FrmItemsSpecialOffers or loads a chosen invoice.
Imports System.Data.SqlClient
Imports Classes
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ty "0" matches CmbItemNo.Text against UnitBarcode and any other value matches it against
    ''' BatchNo, both within the current branch. Only the first row is read. Returns True once a row
    ''' is applied, and False when no row matches or anything throws, because every exception is
    ''' swallowed.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Dim Query$
                If Ty = "0" Then
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using cmd As New SqlCommand(Query, con)
                    cmd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using dr As SqlDataReader = cmd.ExecuteReader
                        If dr.Read() Then
                            ' This must come before the fills below: they filter on
                            ' CmbItemNo.Text, and a barcode or batch number left in the box would
                            ' match no item.
                            Me.CmbItemNo.Text = dr("ItemID").ToString
                            ' Only "ar-Sa" and "en-Us" are handled. With any other language the
                            ' name and combos stay as they were, but the unit is still selected
                            ' and True is still returned.
                            If currentLanguage = "ar-Sa" Then
                                Me.CmbItemName.Text = dr("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                Me.CmbItemName.Text = dr("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                            End If
                            ' Set after the unit fill so that the row's UnitID can be found in the
                            ' new list. This is how a unit barcode selects the exact unit it
                            ' belongs to.
                            Me.CmbUnitName.SelectedValue = dr("UnitID").ToString
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as GetBarcodeUnitItems, but for the special-offer item boxes. It leaves the
    ''' warehouse combo alone and also loads and selects the batch taken from the matched row.
    ''' </summary>
    Function GetBarcodeUnitItemSp(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItemSp = False
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Dim Query$
                If Ty = "0" Then
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using cmd As New SqlCommand(Query, con)
                    cmd.Parameters.AddWithValue("@Code", CmbItemSpNo.Text)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using dr As SqlDataReader = cmd.ExecuteReader
                        If dr.Read() Then
                            Me.CmbItemSpNo.Text = dr("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                Me.CmbItemSpName.Text = dr("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemSpNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitSpName)
                            ElseIf currentLanguage = "en-Us" Then
                                Me.CmbItemSpName.Text = dr("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemSpNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitSpName)
                            End If
                            Me.CmbUnitSpName.SelectedValue = dr("UnitID").ToString
                            ' Batches are filtered by the warehouse already selected for the main
                            ' item, so the main item and warehouse should be chosen before this
                            ' runs. If no warehouse is selected, the value passed is Nothing.
                            Clsmain.GetBatchNo(Me.CmbItemSpNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNoSp)
                            ' Selecting the row's batch only works because the batch list was
                            ' loaded on the line above.
                            Me.CmbBatchNoSp.SelectedValue = dr("BatchNo").ToString
                            GetBarcodeUnitItemSp = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' One handler serves both item-number combos, switching the keyboard layout to English on
    ''' focus.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus, CmbItemSpNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the special-offer batch list for the new warehouse, so the batches always belong to
    ''' the warehouse currently shown.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemSpNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNoSp)
    End Sub
    ''' <summary>
    ''' Resolution order: the text is first looked up as an ItemID in Items, using the name column
    ''' for the current language. An empty name means it is not an ItemID, and the next tries are a
    ''' unit barcode, then a batch number, then the search dialog. Example: a scanned unit barcode
    ''' finds no name, GetUnitBarcode returns 1, and GetBarcodeUnitItems("0") swaps in the real
    ''' ItemID.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim ItemName$ = ""
                If currentLanguage = "ar-Sa" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If

                If ItemName = "" Then
                    ' On the barcode path the lookup result is ignored and the unit handler runs
                    ' either way. Batch numbers reach the dialog only when their lookup fails.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            ' An empty ItemSearchNo means the dialog was closed without a pick.
                            ' Otherwise the number, name and the dialog's warehouse are copied;
                            ' WareID keeps the warehouse until a later resolution applies it.
                            Using f1 As New FrmSearchItemsAll
                            f1.GETITEMSNO("", Me.CmbItemNo.Text)
                            f1.ShowDialog()
                            If f1.ItemSearchNo.Trim = "" Then
                                CmbItemNo.Focus()
                            Else
                                Me.CmbItemNo.Text = f1.ItemSearchNo
                                Me.CmbItemName.Text = f1.ItemSearchName
                                CmbItemNo.Focus()
                                WareID = f1.WareSearchNo
                                CmbUnitName.Focus()
                            End If
                            End Using
                        End If
                    End If
                Else
                    Me.CmbItemName.Text = ItemName
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    ' A WarehousePosID other than "0" locks the combo to that warehouse. Otherwise
                    ' a warehouse remembered from the search dialog is applied once and cleared,
                    ' so it cannot carry over to the next item.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        Me.CmbWarehoseName.SelectedValue = WarehousePosID
                    Else
                        If WareID <> "" Then
                            Me.CmbWarehoseName.SelectedValue = WareID
                            WareID = ""
                        End If
                    End If
                    ' Runs the unit-change logic for whatever unit the fill left selected; the
                    ' quantity then defaults to 1.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    TxtQty.Text = 1
                End If
            End If
            ' Runs on every leave, including blank text and failed lookups.
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors CmbItemNo_Leave in the other direction: the name is looked up exactly in the current
    ''' language's name column. There is no barcode or batch fallback, so an unknown name goes
    ''' straight to the search dialog.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim ItemID$ = ""
                If currentLanguage = "ar-Sa" Then
                    ItemID = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemID = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If ItemID = "" Then
                    Dim f1 As New FrmSearchItemsAll
                    f1.GETITEMSNO(Me.CmbItemName.Text, "")
                    f1.ShowDialog()
                    If f1.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else
                        Me.CmbItemNo.Text = f1.ItemSearchNo
                        Me.CmbItemName.Text = f1.ItemSearchName
                        ' Focusing CmbItemNo and then CmbUnitName makes focus leave the number
                        ' box, so CmbItemNo_Leave runs with the chosen ItemID. That fills the
                        ' combos and uses up WareID.
                        CmbItemNo.Focus()
                        WareID = f1.WareSearchNo
                        CmbUnitName.Focus()
                    End If
                Else
                    Me.CmbItemNo.Text = ItemID
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    ' Same warehouse rule as in CmbItemNo_Leave: a fixed POS warehouse wins;
                    ' otherwise a remembered search warehouse is used once.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        Me.CmbWarehoseName.SelectedValue = WarehousePosID
                    Else
                        If WareID <> "" Then
                            Me.CmbWarehoseName.SelectedValue = WareID
                            WareID = ""
                        End If
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    TxtQty.Text = 1
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtQtyBouns_Leave(sender As Object, e As EventArgs) Handles TxtQtyBouns.Leave
        ' Val reads only the leading number, so "2.5x" becomes 2.5 and non-numeric text becomes 0.
        ' Quantities keep 6 decimals.
        Me.TxtQtyBouns.Text = Math.Round(Val(Me.TxtQtyBouns.Text), 6)
    End Sub
    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        Me.TxtQty.Text = Math.Round(Val(Me.TxtQty.Text), 6)
    End Sub
    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        ' Prices keep 4 decimals, the same precision used for discounts and the net amount.
        Me.TxtPrice.Text = Math.Round(Val(Me.TxtPrice.Text), 4)
    End Sub
    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        Try
            PriceCustomer()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' First turns a percent discount into an amount, then caps it. The maximum is qty × price ×
    ''' the user's discount percent / 100. Example: qty 3, price 10 and a 5 percent allowance give
    ''' 1.5; entering 2 shows the message, resets the box to 1.5 and keeps focus there.
    ''' </summary>
    Public Sub PriceCustomer()
        ShowAmountPercent(TxtDiscountItems.Text)
        ' The returned value is treated as a percentage by the 0.01 factor below.
        Dim Discount$ = Clsmain.DiscountUser(UserLoginID, BranchID, 0)
        Dim DiscountMaxLoss$ = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Discount) * 0.01, 4)
        If Val(TxtDiscountItems.Text) > Val(DiscountMaxLoss) Then
            MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & DiscountMaxLoss & "")
            TxtDiscountItems.Text = Val(DiscountMaxLoss)
            TxtDiscountItems.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' A "%" in S turns the discount into an amount of the unit price only, without quantity: price
    ''' 50 with "10%" becomes 5. Without "%", the box's own text is rounded to 4 places. S is used
    ''' only for the "%" test.
    ''' </summary>
    Public Sub ShowAmountPercent(ByVal S As String)
        Try
            Dim Containspercent As Boolean = S.Contains("%")
            If Containspercent = True Then
                Dim T1 As String = S.Replace("%", "").Trim
                ' Writing the box here raises TxtQty_TextChanged again, so the net is recalculated
                ' from the amount rather than the percentage.
                TxtDiscountItems.Text = Math.Round(Val(TxtPrice.Text) * (Val(T1) * 0.01), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtDiscountItems.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' Shared by quantity, price and discount, so any change recomputes the net as price minus
    ''' discount. Quantity only triggers the recompute and is not part of it. A percent is accepted
    ''' while typing: price 40 with "25%" gives a discount of 10 and a net of 30.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged
        Try
            ' Price holds Val's result as text, which is why it is passed through Val again below.
            Dim Price$ = Val(TxtPrice.Text)
            Dim Discount$ = TxtDiscountItems.Text
            Dim Containspercent As Boolean = Discount.Contains("%")
            If Containspercent = True Then
                Dim T1 As String = Discount.Replace("%", "").Trim
                Discount = Val(Price) * (Val(T1) * 0.01)
            End If
            TxtNetItems.Text = Math.Round(Val(Price) - Val(Discount), 4)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' These KeyUp handlers chain Enter presses into the entry order. On Error Resume Next makes
    ''' any failure during a focus move a no-op.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNameSp.Focus()
        End Select
    End Sub
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub
    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Invoice type index 2 jumps to the price-list combo; every other index goes to the invoice
    ''' date.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTypeInvoice.SelectedIndex = 2 Then
                    CmbPrice.Focus()
                Else
                    DTInvoice.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtDiscountItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.BtnAddItem.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter on a blank name stays in the box. Ctrl opens the search dialog with the name as the
    ''' filter, and a pick also remembers the dialog's warehouse in WareID.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.CmbItemName.Text.Trim = "" Then
                    Me.CmbItemName.Focus()
                    Exit Sub
                Else
                    Me.CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If Me.CmbItemName.Text.Trim <> "" Then
                    Dim f1 As New FrmSearchItemsAll
                    f1.GETITEMSNO(Me.CmbItemName.Text, "")
                    f1.ShowDialog()
                    If f1.ItemSearchNo.Trim = "" Then
                        Me.CmbItemName.Focus()
                        Exit Sub
                    Else
                        Me.CmbItemNo.Text = f1.ItemSearchNo
                        Me.CmbItemName.Text = f1.ItemSearchName
                        WareID = f1.WareSearchNo
                        CmbUnitName.Focus()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The quantity must be above zero before Enter moves on. A zero or non-numeric value keeps the
    ''' cursor in the box.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                    Exit Sub
                Else
                    TxtQtyBouns.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtQtyBouns_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQtyBouns.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A bonus quantity of zero also blocks moving on. After it, invoice type 0 skips
                ' the price and goes to the discount.
                If Val(TxtQtyBouns.Text) <= 0 Then
                    TxtQtyBouns.Focus()
                    Exit Sub
                Else
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        TxtDiscountItems.Focus()
                    Else
                        TxtPrice.Focus()
                    End If
                End If
        End Select
    End Sub
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A recognised unit barcode jumps straight to the unit combo, even before the
                ' blank check below.
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                    Exit Sub
                End If
                If CmbItemNo.Text.Trim = "" Then
                    CmbItemNo.Focus()
                    Exit Sub
                Else
                    ' When the special-offer item box is enabled, it is the next stop after the
                    ' item number.
                    If CmbItemSpNo.Enabled Then
                        CmbItemSpNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            ' Ctrl opens the search dialog filtered by the typed number instead of the name.
            Case Keys.ControlKey
                If Me.CmbItemNo.Text.Trim <> "" Then
                    Dim f1 As New FrmSearchItemsAll
                    f1.GETITEMSNO("", Me.CmbItemNo.Text)
                    f1.ShowDialog()
                    If f1.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                        Exit Sub
                    Else
                        Me.CmbItemNo.Text = f1.ItemSearchNo
                        Me.CmbItemName.Text = f1.ItemSearchName
                        WareID = f1.WareSearchNo
                        CmbUnitName.Focus()
                    End If
                End If
        End Select
    End Sub
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter from the unit combo leads to the discount for type 0, quantity for type 1
                ' and the add button for type 2. Any other index, such as -1 when nothing is
                ' selected, leaves focus where it is.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    TxtDiscountItems.Focus()
                Else
                    If CmbTypeInvoice.SelectedIndex = 1 Then
                        TxtQty.Focus()
                    Else
                        If CmbTypeInvoice.SelectedIndex = 2 Then
                            BtnAddItem.Focus()
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Opens FrmItemsSpecialOffers with the invoice type and the incoming price and quantity. Price
    ''' editing is allowed only for price list 0.
    ''' </summary>
    Private Sub BtnCashier_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            Dim f As New FrmItemsSpecialOffers
            f.Ty = CmbTypeInvoice.SelectedIndex
            f.TxtPrice.Text = Val(TxtPriceIn.Text)
            f.TxtQty.Text = Val(TxtQtyIn.Text)

            If CmbPrice.SelectedIndex = 0 Then
                f.TxtPrice.Enabled = True
            Else
                f.TxtPrice.Enabled = False
            End If
            f.ShowDialog()
            ' Rows left in TbAddItems by the dialog take priority. When the grid already has
            ' lines, the user is asked first: any answer other than Yes clears TbD, and Yes
            ' appends the new rows to the existing lines. TbAddItems is emptied afterwards so the
            ' same rows are not added twice.
            If TbAddItems.Rows.Count > 0 Then
                If TbD.Rows.Count > 0 Then
                    If MessageBox.Show(Clsmain.GetMsg("FoundItems"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> DialogResult.Yes Then
                        TbD.Clear()
                    End If
                End If
                AddItemsSerach()
                TbAddItems.Clear()
            Else
                ' With no picked rows, a returned invoice ID replaces the grid with that invoice's
                ' lines from branch BrID. An empty ID leaves everything unchanged.
                If f.InID <> "" Then
                    TbD.Clear()
                    LoadDispayInvoicesBranch(f.InID, f.BrID)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
