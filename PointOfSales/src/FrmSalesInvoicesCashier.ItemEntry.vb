' Handles item entry on the cashier sales invoice form. A typed code, barcode, batch number or
' item name becomes a selected item with its unit, warehouse, batch and a quantity of 1, and the
' Enter and Ctrl keys move the cashier between the entry fields. CmbItemNo_Leave is the central
' step: it resolves codes itself or through GetBarcodeUnitItems, and the name field and both
' Ctrl-key searches pass each picked row back through it before calling BtnAddItem_Click. The
' handlers share the form's state: currentLanguage chooses Arabic or English columns, and
' BranchID, WarehousePosID and the BarCodeAdd flag decide which rows apply and whether a resolved
' code is added at once. Whenever the warehouse changes, the batch list must be rebuilt, which
' CmbWarehoseName_SelectionChangeCommitted does.
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves whatever was typed in the code box, trying in order an item ID, a unit barcode,
    ''' then a batch number. Only if all three miss does it fall back to GetItemWeight. Any
    ''' exception is shown to the cashier.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.DroppedDown = True Then
                CmbItemNo.DroppedDown = False
            End If
            ' Blank or whitespace-only text does nothing, so tabbing through an empty code box
            ' leaves the other fields as they are.
            If CmbItemNo.Text.Trim <> "" Then
                ' The customer discount is written to the item discount before any lookup, so
                ' every resolution path below starts from it.
                GetPerCus()

                ' DNameI stays empty when currentLanguage is neither ar-Sa nor en-Us, which sends
                ' the text down the barcode and batch path even if it is a valid item ID.
                Dim DNameI As String = ""
                If currentLanguage = "ar-Sa" Then
                    DNameI = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    DNameI = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If


                ' An empty result from GetEnter4 means the text was not taken as an item ID. When
                ' GetUnitBarcode returns 1 the barcode query runs and its Boolean result is not
                ' checked; otherwise the batch query runs, and only its failure reaches
                ' GetItemWeight.
                If DNameI = "" Then
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        Call GetBarcodeUnitItems("0")
                        ' GetBarcodeUnitItems has already set the unit and built the batch list,
                        ' so only the unit handler is raised here, not the warehouse one.
                        Call CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            Call CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            Call GetItemWeight(CmbItemNo.Text)
                            SHOWPHOTOITEMS()
                            ' Returning here skips the BarCodeAdd step below, so a code resolved
                            ' only through GetItemWeight is not added by this handler.
                            Return
                        End If
                    End If

                Else
                    CmbItemName.Text = DNameI

                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If

                    ' A WarehousePosID other than "0" pins the form to one warehouse: the combo is
                    ' locked and preselected before the batch list is built from it.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    TxtQty.Text = 1


                    ' The warehouse handler rebuilds CmbBatchNo for the warehouse now selected, so
                    ' it has to come after the preselection above.
                    Call CmbUnitName_SelectionChangeCommitted(sender, e)
                    Call CmbWarehoseName_SelectionChangeCommitted(sender, e)

                    SHOWPHOTOITEMS()
                End If
                ' BarCodeAdd is a string flag, and only the exact text "True" adds the line right
                ' away. The search loops set it to "False" around their calls so that a row is not
                ' added twice.
                If BarCodeAdd = "True" Then
                    BtnAddItem_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            ' Exceptions rethrown by GetBarcodeUnitItems also end up here and are shown under the
            ' GetMsg("HeaderRepN") caption.
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when a matching row was found and loaded. It returns False when there is
    ''' no row; exceptions are passed on to the caller. Only the first matching row is used.
    ''' </summary>
    Public Function GetBarcodeUnitItems(Ty As String) As Boolean
        Try
            ' Assigning the function name sets the default result, which is returned when Read
            ' finds no row and the Using blocks close.
            GetBarcodeUnitItems = False
            Using cn As New SqlClient.SqlConnection(SqlConstring) : cn.Open()
                Dim Str As String
                ' Ty "0" matches UnitBarcode and any other value matches BatchNo. Both queries
                ' read the same columns and are limited to the current branch.
                If Ty = "0" Then
                    Str = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  " _
                          & "UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    Str = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  " _
                         & "BatchNo=@Code and BranchID=@BranchID"
                End If

                Using cmd As New SqlClient.SqlCommand(Str, cn)
                    cmd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

                        If dr.Read = True Then
                            ' CmbItemNo.Text is replaced by the resolved ItemID before the fills
                            ' below, because all of them are keyed on CmbItemNo.Text.
                            CmbItemNo.Text = dr("ItemID").ToString

                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = dr("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = dr("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If


                            ' Per-item tax is AmountVan times ProTax times BranchProTax, each read
                            ' with Val; for example 10 × 0.15 × 1 gives 1.5. A null or non-numeric
                            ' value reads as 0, which makes the tax 0.
                            TxtTaxPerItem.Text = (Val(dr("AmountVan").ToString) * Val(ProTax)) * Val(BranchProTax)
                            ' The unit is chosen only after the unit list was filled, so the
                            ' UnitID can be found among its items.
                            CmbUnitName.SelectedValue = dr("UnitID").ToString


                            ' With no salesman ("0"), or with a salesman for whom
                            ' GetSalesmanHisGoods returns 0, the normal warehouse list is used.
                            ' Otherwise the combo turns into a plain text box that shows the
                            ' SalesmanWareN message, with SelectedValue 0. Because VB's Or and And
                            ' evaluate both sides, GetSalesmanHisGoods is called even when the
                            ' selection is "0".
                            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                                If currentLanguage = "ar-Sa" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                ElseIf currentLanguage = "en-Us" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                End If
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                                If WarehousePosID <> "0" Then
                                    CmbWarehoseName.SelectedValue = WarehousePosID
                                End If
                            Else
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                                CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                                CmbWarehoseName.SelectedValue = 0
                            End If

                            ' GetBatchNo has to follow the warehouse choice above, because it
                            ' receives CmbWarehoseName.SelectedValue (0 in the salesman case). It
                            ' also has to precede selecting the row's BatchNo in the list it
                            ' builds.
                            Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = dr("BatchNo").ToString


                            TxtQty.Text = 1


                            Return True
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack trace, and
            ' CmbItemNo_Leave displays it.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The keyboard layout follows the UI language, the same setting that picks the name column
    ''' CmbItemName_Leave matches against.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' The customer's percentage goes into the item discount with a % suffix, e.g. TxtPerCu "5"
    ''' gives "5%". An empty or non-numeric TxtPerCu reads as Val 0, and the discount becomes 0.
    ''' </summary>
    Public Sub GetPerCus()
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Resolves a typed item name, the reverse of CmbItemNo_Leave: GetEnter4 gets ItemID as the
    ''' column to return and the name column to match. An unknown name opens the search dialog
    ''' instead. Any exception ends the handler without a message.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                GetPerCus()

                Dim DNameI As String = ""
                If currentLanguage = "ar-Sa" Then
                    DNameI = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    DNameI = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                If DNameI = "" Then

                    ' The dialog is seeded with the name as the first argument; the Ctrl search in
                    ' CmbItemNo_KeyUp passes the code as the second argument instead.
                    Dim FRMSRCH As New BasicData.FrmSearchItemsAll()
                    FRMSRCH.GETITEMSNO(CmbItemName.Text, "")
                    FRMSRCH.ShowDialog()

                    ' The closed dialog gives three outcomes. Rows in table "T" of TbI are added
                    ' one by one. An empty ItemSearchNo means nothing was picked, and focus
                    ' returns to the name. Otherwise a single pick is copied into the fields
                    ' without being added.
                    If FRMSRCH.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To FRMSRCH.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                            ' BarCodeAdd is switched off while CmbItemNo_Leave resolves the row,
                            ' so the line is added only once, by BtnAddItem_Click, after the row's
                            ' own unit, warehouse, batch and quantity have replaced the defaults
                            ' Leave set. CmbItemNo_Leave catches its own exceptions, so the
                            ' restore line is reached after it returns.
                            Dim SavedBarCodeAdd = BarCodeAdd
                            BarCodeAdd = "False"
                            Call CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd
                            CmbUnitName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            ' Val keeps the leading number, e.g. "3.5" gives 3.5, and an empty
                            ' QtyI gives 0.
                            TxtQty.Text = Val(FRMSRCH.TbI.Tables("T").Rows(i)("QtyI").ToString)


                            BtnAddItem_Click(sender, e)
                        Next
                    ElseIf FRMSRCH.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else

                        CmbItemNo.Text = FRMSRCH.ItemSearchNo
                        CmbItemName.Text = FRMSRCH.ItemSearchName
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FRMSRCH.WareSearchNo
                        CmbBatchNo.SelectedValue = FRMSRCH.BacthSearchNo

                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here once its results have been read.
                    FRMSRCH.Dispose()
                Else
                    ' When the name matched, DNameI holds the ItemID. The same unit, warehouse and
                    ' quantity setup as the item-ID path of CmbItemNo_Leave follows, but without
                    ' the BarCodeAdd step.
                    CmbItemNo.Text = DNameI
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If

                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    TxtQty.Text = 1

                    Call CmbUnitName_SelectionChangeCommitted(sender, e)

                    Call CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
                ' The photo refresh runs after both the matched-name path and the search path.
                SHOWPHOTOITEMS()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Digits (48–57), '.' (46), backspace (8) and '%' (37) get through; every other key is dropped
    ''' by setting Handled. The '%' lets the format GetPerCus writes also be typed by hand.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountItems.KeyPress

        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        ElseIf (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then
        ElseIf Asc(e.KeyChar) = 37 Then
        Else
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Enter goes to the date picker when it is enabled; otherwise it skips straight to the fund.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            ' On Error Resume Next ignores any error raised by the focus call.
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    Call CmbFund.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    Call DTInvoice.Focus()
            End Select
        End If
    End Sub

    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call TxtQty.Focus()
        End Select
    End Sub

    Private Sub TxtDiscountItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call TxtTaxItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter passes over a read-only discount field and goes straight to tax.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtDiscountItems.ReadOnly = False Then
                    Call TxtDiscountItems.Focus()
                Else
                    Call TxtTaxItem.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter keeps focus on an empty name box. Ctrl runs the same search flow as CmbItemName_Leave,
    ''' except that a single pick moves focus directly to the unit.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    Call CmbItemName.Focus()
                Else
                    Call CmbUnitName.Focus()

                End If

            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then

                    Dim FRMSRCH As New BasicData.FrmSearchItemsAll()
                    FRMSRCH.GETITEMSNO(CmbItemName.Text, "")
                    FRMSRCH.ShowDialog()

                    If FRMSRCH.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To FRMSRCH.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                            Dim SavedBarCodeAdd = BarCodeAdd
                            BarCodeAdd = "False"
                            Call CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd
                            CmbUnitName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            TxtQty.Text = Val(FRMSRCH.TbI.Tables("T").Rows(i)("QtyI").ToString)


                            BtnAddItem_Click(sender, e)
                        Next
                    ElseIf FRMSRCH.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else

                        CmbItemNo.Text = FRMSRCH.ItemSearchNo
                        CmbItemName.Text = FRMSRCH.ItemSearchName
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FRMSRCH.WareSearchNo
                        CmbBatchNo.SelectedValue = FRMSRCH.BacthSearchNo

                    End If
                    FRMSRCH.Dispose()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter with a quantity of 0 or less keeps focus here; non-numeric text counts as 0 through
    ''' Val. Otherwise focus goes to the first editable field of price and discount. When both are
    ''' read-only, BtnAddItems adds the line directly.
    ''' </summary>
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    Call TxtQty.Focus()
                Else
                    If TxtPrice.ReadOnly = False Then
                        Call TxtPrice.Focus()
                    Else
                        If TxtDiscountItems.ReadOnly = False Then
                            Call TxtDiscountItems.Focus()
                            Exit Sub
                        End If

                        BtnAddItems()

                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the unit combo for any non-empty text, whatever GetUnitBarcode returns; only
    ''' empty text keeps focus here. GetUnitBarcode is still called on empty text. Ctrl opens the
    ''' search seeded with the code.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemNo.DroppedDown = True Then
                    CmbItemNo.DroppedDown = False
                End If
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    Call CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        Call CmbItemNo.Focus()
                    Else
                        Call CmbUnitName.Focus()

                    End If
                End If
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then

                    Dim FRMSRCH As New BasicData.FrmSearchItemsAll()
                    FRMSRCH.GETITEMSNO("", CmbItemNo.Text)
                    FRMSRCH.ShowDialog()

                    If FRMSRCH.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To FRMSRCH.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("ItemIDI").ToString
                            Dim SavedBarCodeAdd = BarCodeAdd
                            BarCodeAdd = "False"
                            Call CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd
                            CmbUnitName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FRMSRCH.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FRMSRCH.TbI.Tables("T").Rows(i)("BatchNoI").ToString
                            TxtQty.Text = Val(FRMSRCH.TbI.Tables("T").Rows(i)("QtyI").ToString)

                            BtnAddItem_Click(sender, e)
                        Next
                    ElseIf FRMSRCH.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else

                        CmbItemNo.Text = FRMSRCH.ItemSearchNo
                        CmbItemName.Text = FRMSRCH.ItemSearchName
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FRMSRCH.WareSearchNo
                        CmbBatchNo.SelectedValue = FRMSRCH.BacthSearchNo

                    End If
                    FRMSRCH.Dispose()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter hides the batch picker and jumps to quantity when CmbBatchNo holds exactly one entry.
    ''' With zero or several entries, the picker is shown and focused. Ctrl shows or hides the
    ''' picker by hand.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    Call TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    Call CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    Call CmbBatchNo.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call TxtQty.Focus()
        End Select

    End Sub


    ''' <summary>
    ''' Rebuilds the batch list for the current item, branch and selected warehouse. Both Leave
    ''' handlers raise it directly after preselecting a warehouse.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted

        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    ''' <summary>
    ''' Enter on the invoice-level discount amount moves to Save, ending the entry chain.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call BtnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same filter as TxtDiscountItems_KeyPress, but without '%': only digits, '.' and backspace
    ''' get through.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress
        Try

            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            ElseIf (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then
            Else
                e.Handled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl reloads the fund list and keeps the current choice: the selected value is saved, the
    ''' combo is refilled, and the saved value is selected again.
    ''' </summary>
    Private Sub CmbFund_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call CmbItemNo.Focus()
            Case Keys.ControlKey
                Dim XFund As Integer = CmbFund.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "0", CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "0", CmbFund)
                End If

                CmbFund.SelectedValue = XFund
        End Select

    End Sub

    Private Sub TxtTime_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTime.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call CmbFund.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' After an item is added, Enter here or a mouse click on the button returns focus to the code
    ''' box, ready for the next item.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Call CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub BtnAddItem_MouseClick(sender As Object, e As MouseEventArgs) Handles BtnAddItem.MouseClick
        Call CmbItemNo.Focus()
    End Sub


End Class
