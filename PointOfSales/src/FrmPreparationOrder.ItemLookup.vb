' Resolves what the user types into the item-number or item-name box on the preparation-order form
' into an item, then fills the unit, warehouse and batch combos for the current branch and UI
' language. An item number is tried first as an ItemID, then as a unit barcode or a batch number
' through GetBarcodeUnitItems, and last through the FrmSearchItemsAll dialog, whose multi-row
' result is added to the grid line by line through BtnAddItem_Click. The selected salesman and
' WarehousePosID decide which warehouse can be chosen. TaxTypeAmount recomputes each grid row's
' tax and net from ProTax and BranchProTax and then refreshes the totals.
Imports System.Data.SqlClient
Imports DGVPrinterHelper
Imports Classes
Imports BasicData
Imports Purchases
Imports System.Drawing.Printing
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the invoice-number and salesman-number boxes. It lets through Enter (13), the null
    ''' character (0), Backspace (8) and characters IsNumeric accepts, which for a single character
    ''' means digits, and swallows every other key by setting Handled.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtSalesmanNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ty "0" matches CmbItemNo.Text against UnitBarcode and any other value matches it against
    ''' BatchNo, both within the current BranchID. The result is True only when a row was read and
    ''' every control was filled. It is set to False first, so an exception or an empty read leaves
    ''' it False.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using Connection As New SqlConnection(SqlConstring)
                Dim Command As New SqlCommand
                Command.Connection = Connection
                Connection.Open()
                ' The SQL text is the only part that changes; both queries return the same
                ' columns, so the reader code below serves either lookup.
                If Ty = "0" Then
                    Command.CommandText = ("SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID")
                Else
                    Command.CommandText = ("SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID")
                End If
                Command.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                Command.Parameters.AddWithValue("@BranchID", BranchID)
                Dim Reader As SqlDataReader = Command.ExecuteReader()
                If Reader.Read Then
                    ' From here on CmbItemNo holds the ItemID instead of the scanned code, so
                    ' every later fill call and the caller's unit handler work with the real item.
                    CmbItemNo.Text = Reader("ItemID").ToString
                    If currentLanguage = "ar-Sa" Then
                        CmbItemName.Text = Reader("ItemName").ToString
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbItemName.Text = Reader("ItemNameEng").ToString
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' Val turns missing or non-numeric values into 0, so the per-item tax shows 0
                    ' unless AmountVan and both tax flags are non-zero. For example, AmountVan 15
                    ' with ProTax 1 and BranchProTax 1 gives 15.
                    TxtTaxPerItem.Text = Val(Reader("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)
                    ' The unit list must be filled first, because the unit from the matched
                    ' barcode or batch row can only be selected once it is in the list.
                    CmbUnitName.SelectedValue = Reader("UnitID").ToString
                    ' Or and And do not short-circuit, so GetSalesmanHisGoods is called even when
                    ' no salesman ("0") is selected. The warehouse list is open only when there is
                    ' no salesman or that call returns 0. Otherwise the salesman's own stock is
                    ' used and the combo is locked.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        CmbWarehoseName.Enabled = True
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                        ' A point-of-sale warehouse other than "0" overrides the user's choice:
                        ' the combo is disabled and fixed to that warehouse.
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        ' Simple style lets the combo show the message text instead of a list
                        ' entry. A SelectedValue of 0 is what GetBatchNo then receives as the
                        ' warehouse.
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' Batches are loaded for the warehouse chosen just above, so this call has to
                    ' come after the warehouse block. The batch from the matched row is then
                    ' preselected.
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = Reader("BatchNo").ToString
                    GetBarcodeUnitItems = True
                End If
                Reader.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function
    Private Sub CmbItemNo_GotFocus(sender As Object, e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers and barcodes are typed in English, so the keyboard layout is switched
            ' on entry whatever the UI language.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Copies the customer percentage into the line discount box as text with a percent sign, so 5
    ''' becomes "5%" and 0 or a non-numeric value becomes "0".
    ''' </summary>
    Sub GetPerCus()
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Lookup order for a typed code: an ItemID via GetEnter4, then a unit barcode if
    ''' GetUnitBarcode returns 1, otherwise a batch number, and finally the search dialog. If
    ''' nothing is found, the user is offered the chance to create a new item. SearchAutoItem runs
    ''' after every path, including an empty box.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                ' The customer discount is applied before any lookup, so each line that is
                ' resolved or added from the dialog starts with it.
                GetPerCus()
                Dim A$ = ""
                If currentLanguage = "ar-Sa" Then
                    A$ = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    A$ = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                ' An empty name from GetEnter4 means the text is not a known ItemID, so the
                ' barcode and batch routes are tried.
                If A$ = "" Then
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        ' The result is not checked here: GetUnitBarcode has already reported the
                        ' barcode, so the unit handler runs directly.
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            Dim Frm As New FrmSearchItemsAll
                            Frm.GETITEMSNO("", CmbItemNo.Text)
                            Frm.ShowDialog()
                            ' Rows in table T are several picks from the dialog. Each one is
                            ' loaded and added as its own invoice line.
                            If Frm.TbI.Tables("T").Rows.Count > 0 Then
                                For RowI As Integer = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = Frm.TbI.Tables("T").Rows(RowI)("ItemIDI").ToString
                                    ' This re-enters this handler with the picked ItemID so that
                                    ' its name, units and warehouses load through the normal path.
                                    ' The row's unit, warehouse, batch and quantity are applied
                                    ' afterwards, so the row's values replace the defaults.
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(RowI)("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(RowI)("WarehouseIDI").ToString
                                    CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(RowI)("BatchNoI").ToString
                                    TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(RowI)("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next
                            Else
                                ' If the dialog returns no rows and no single item, the user is
                                ' sent back to the number box. Otherwise the single selection
                                ' fills the number, name, warehouse and batch.
                                If Frm.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = Frm.ItemSearchNo
                                    CmbItemName.Text = Frm.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                                    CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                                End If
                            End If
                            ' If the search gave no item and no rows, permission 125 decides whether
                            ' the user may create one under this code.
                            If Frm.ItemSearchNo = "" AndAlso Frm.TbI.Tables("T").Rows.Count = 0 Then
                                If ClsPer.HasPermission(PermissionString, 125) = True Then
                                    If MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN") & vbCrLf & Clsmain.GetMsg("AddItemsNewN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                                        ' The typed code is passed to FrmNewItems as the number
                                        ' for the new item. The dialog's ItemAddNo is read back
                                        ' afterwards to see what was actually saved.
                                        ItemsNo = CmbItemNo.Text
                                        Dim F As New FrmNewItems
                                        F.ItemAddNo = ItemsNo
                                        F.ShowDialog()
                                        If F.ItemAddNo <> "" Then
                                            ' The item combos are reloaded only when an item was
                                            ' saved, so the new item can appear in both the name
                                            ' and number lists.
                                            Clsmain.FillDataSetItems(CmbItemName, Nothing, "0")
                                            Clsmain.FillDataSetItems(CmbItemNo, Nothing, "1")
                                        End If
                                        ' If the user cancelled FrmNewItems, ItemAddNo may be
                                        ' empty, and the lookups below then run on that empty
                                        ' number.
                                        CmbItemNo.Text = F.ItemAddNo
                                        If currentLanguage = "ar-Sa" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        ElseIf currentLanguage = "en-Us" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        End If
                                        ' This is the same salesman and point-of-sale warehouse
                                        ' rule as in GetBarcodeUnitItems, applied here to the
                                        ' newly created item.
                                        If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                                            If currentLanguage = "ar-Sa" Then
                                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                            ElseIf currentLanguage = "en-Us" Then
                                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                            End If

                                            If WarehousePosID <> "0" Then
                                                CmbWarehoseName.Enabled = False
                                                CmbWarehoseName.SelectedValue = WarehousePosID
                                            End If
                                        Else
                                            CmbWarehoseName.Enabled = False
                                            CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                                            CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                                            CmbWarehoseName.SelectedValue = 0
                                        End If

                                        CmbUnitName_SelectionChangeCommitted(sender, e)
                                        CmbWarehoseName_SelectionChangeCommitted(sender, e)
                                    Else
                                        ' If item creation is declined, both boxes are cleared and
                                        ' focus returns so that no unresolved code is left on the
                                        ' form.
                                        CmbItemNo.Text = ""
                                        CmbItemName.Text = ""
                                        CmbItemNo.Focus()
                                    End If
                                Else
                                    ' Without permission 125 the user is only told the item is not
                                    ' found, and the entry is cleared.
                                    MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                                    CmbItemNo.Text = ""
                                    CmbItemName.Text = ""
                                    CmbItemNo.Focus()
                                End If
                            End If
                            ' The search form is disposed only in this branch, after its TbI table
                            ' and search fields have been read.
                            Frm.Dispose()
                        End If
                    End If
                Else
                    ' Here the typed number is a known ItemID: GetEnter4 returned its name for the
                    ' current language, and the dependent combos are filled directly.
                    CmbItemName.Text = A$
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' The unit handler runs before the warehouse handler, so the unit is already
                    ' set when warehouse-dependent values are loaded.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Free-text boxes (item name, note, customer name) switch the keyboard to the UI language,
    ''' unlike the number box, which is always English.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As System.EventArgs) Handles CmbItemName.GotFocus, TxtNote.GotFocus, CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' This is the reverse of CmbItemNo_Leave: it looks up the ItemID by the typed name, and if
    ''' none matches it opens the search dialog seeded with the name. There is no barcode, batch or
    ''' new-item step here. Exceptions end the handler without a message.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                GetPerCus()
                Dim A$ = ""
                If currentLanguage = "ar-Sa" Then
                    A$ = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    A$ = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If A$ = "" Then
                    Dim Frm As New FrmSearchItemsAll
                    Frm.GETITEMSNO(CmbItemName.Text, "")
                    Frm.ShowDialog()
                    If Frm.TbI.Tables("T").Rows.Count > 0 Then
                        For RowI As Integer = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frm.TbI.Tables("T").Rows(RowI)("ItemIDI").ToString
                            ' Each picked row goes through CmbItemNo_Leave using its ItemID, so
                            ' the number-path loading is reused for items chosen by name.
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(RowI)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(RowI)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(RowI)("BatchNoI").ToString
                            TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(RowI)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If Frm.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Frm.ItemSearchNo
                            CmbItemName.Text = Frm.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                            CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                        End If
                    End If
                Else
                    ' An exact name match supplies the ItemID, and units and warehouses are then
                    ' filled the same way as for a known number.
                    CmbItemNo.Text = A$
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub CmbPrice_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbPrice.SelectedIndexChanged
        PriceType()
    End Sub
    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        GetDateTypeIn()
    End Sub
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        ' Customer data is loaded before the rows are recalculated, so TaxTypeAmount works with
        ' the state that the customer change leaves behind.
        GetCustomerData()
        TaxTypeAmount()
    End Sub

    ''' <summary>
    ''' Rows are changed only while BtnSave is enabled, which leaves a saved, read-only invoice
    ''' untouched. SUMTotal still runs in both cases.
    ''' </summary>
    Public Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' If either tax flag is 0, every row is zero-rated: tax 0 and code "Z", whatever
                ' tax the item itself has.
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    row.Cells("TaxDetails").Value = 0
                    row.Cells("TaxPerItem").Value = 0
                    row.Cells("TaxCode").Value = "Z"
                Else
                    row.Cells("TaxCode").Value = row.Cells("ItemTaxCode").Value
                    row.Cells("TaxPerItem").Value = row.Cells("AmountVan").Value
                    ' Tax is charged on the discounted amount. For example, quantity 2 at price 50
                    ' with discount 10 and a TaxPerItem of 15 gives (100 − 10) × 15 × 0.01 = 13.5,
                    ' rounded to 4 places.
                    row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value) * 0.01, 4)
                End If
                ' Net is the row total less the discount plus the tax. With a total of 100 in the
                ' example above, this gives 100 − 10 + 13.5 = 103.5.
                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
            Next
        End If
        ' The invoice totals are refreshed from the grid after the rows are updated. They are also
        ' refreshed when nothing was recalculated.
        SUMTotal()
    End Sub
End Class
