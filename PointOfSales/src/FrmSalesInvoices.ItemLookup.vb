' Turns what the user types in the item number or item name box into a selected item, then fills
' the unit, warehouse and batch boxes for the current branch; it also handles several smaller form
' events. Leaving the item number box first tries the text as an item ID, then as a unit barcode
' or a batch number through GetBarcodeUnitItems, and then opens FrmSearchItemsAll. When the search
' dialog returns several rows, each row is loaded by calling CmbItemNo_Leave again and is added
' with BtnAddItem_Click. The warehouse box follows one shared rule: with salesman "0", or a
' salesman for whom GetSalesmanHisGoods returns 0, it lists the item's warehouses and may be
' locked to WarehousePosID; otherwise it is disabled and shows a message. currentLanguage chooses
' the Arabic or English name columns, and any value other than "ar-Sa" or "en-Us" leaves the name,
' unit and warehouse lists unfilled.
Imports System.Data.SqlClient
Imports Classes
Imports Purchases
Imports BasicData
Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renumbers every real row each time rows are added: the row gets its position prefixed by "!"
    ''' when Val of TaxPerItem is 0 and by "/" otherwise, so taxes of 0, 5 and 0 give "!1", "/2",
    ''' "!3". Errors, such as a missing column, are ignored.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded

        Try
            Dim Sq As Integer
            Sq = 1
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                ' The grid's placeholder new row is skipped, so it takes no number and does not
                ' advance Sq.
                If Not R.IsNewRow Then
                    If Val(R.Cells("TaxPerItem").Value) = 0 Then
                        R.Cells("S").Value = "!" & Sq
                    Else
                        R.Cells("S").Value = "/" & Sq
                    End If
                    Sq = Sq + 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub BTNFINDRECORD()
        Dim FrmP As New FrmReportOfSalesInvoices

        ' The parent is read from this form before it is closed, so the report form opens inside
        ' the same MDI container.
        FrmP.MdiParent = Me.MdiParent
        Me.Close()
        FrmP.Show()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops Enter from reaching the text box, and it also keeps
            ' the KeyPress handler below from seeing it.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Lets through Enter (13), NUL (0), Backspace (8) and any character IsNumeric accepts,
        ' such as a digit. Every other character is dropped.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Ty "0" matches a unit barcode; any other value matches a batch number. Only the first
    ''' matching row is used. Returns True only when a row is found and every step completes;
    ''' exceptions are passed on to the caller.
    ''' </summary>
    Function GetBarcodeUnitItems(Ty As String) As Boolean

        Try
            ' The result starts as False, so an empty reader gives False and only a complete pass
            ' through the matched row sets True.
            GetBarcodeUnitItems = False

            Using connection As New SqlConnection(SqlConstring)
                connection.Open()
                Dim Query As String
                ' Both queries return the same columns and differ only in the column matched
                ' against the typed text.
                If Ty = "0" Then
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@ItemCode and BranchID=@BranchID"
                Else
                    Query = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@ItemCode and BranchID=@BranchID"
                End If

                Using command As New SqlCommand(Query, connection)
                    ' The typed text is passed as a parameter. After a match it is replaced by the
                    ' ItemID, so every fill that follows works on the ID and not on the barcode.
                    command.Parameters.AddWithValue("@ItemCode", CmbItemNo.Text)
                    command.Parameters.AddWithValue("@BranchID", BranchID)
                    Using DR As SqlDataReader = command.ExecuteReader
                        If DR.Read = True Then
                            CmbItemNo.Text = DR("ItemID").ToString
                            ' Each language branch fills the name and loads the units and
                            ' warehouses from its own name columns. Any other language leaves them
                            ' as they were.
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = DR("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = DR("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' The per-item tax is the product of three Val results. For example,
                            ' AmountVan "10" with ProTax "2" and BranchProTax "1" gives 20, and a
                            ' non-numeric or missing factor gives 0.
                            TxtTaxPerItem.Text = Val(DR("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)
                            ' The unit is selected only after FILLCOMBOBOXUNIT8 has reloaded the
                            ' list, so that the row's UnitID can be found in it.
                            CmbUnitName.SelectedValue = DR("UnitID").ToString
                            ' Or and And do not short-circuit, so GetSalesmanHisGoods is called
                            ' even when the salesman value is "0".
                            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                                If currentLanguage = "ar-Sa" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                ElseIf currentLanguage = "en-Us" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                                End If
                                ' Enabled and DropDownList are set again here because the salesman
                                ' branch below switches the box to a disabled Simple text box.
                                CmbWarehoseName.Enabled = True
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                                ' A WarehousePosID other than "0" fixes the warehouse and blocks
                                ' the user from changing it.
                                If WarehousePosID <> "0" Then
                                    CmbWarehoseName.Enabled = False
                                    CmbWarehoseName.SelectedValue = WarehousePosID
                                End If
                            Else
                                ' Simple style lets the box show the message text while
                                ' SelectedValue is set to 0, which marks that no warehouse is
                                ' chosen.
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                                CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                                CmbWarehoseName.SelectedValue = 0
                            End If
                            ' Batches are loaded only after the warehouse has been settled,
                            ' because the warehouse SelectedValue is passed to GetBatchNo.
                            Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            ' The row's own batch is preselected, so on a batch-number scan the
                            ' batch that was scanned is chosen.
                            CmbBatchNo.SelectedValue = DR("BatchNo").ToString
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' The exception is passed up unchanged, and the CmbItemNo_Leave catch shows its
            ' message.
            Throw
        End Try

    End Function
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        ' Failures to switch the keyboard layout are ignored, so focus handling never raises an
        ' error.
        Try
            ' تغيير لغة لوحة المفاتيح إلى الإنجليزية
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub GetPerCus()
        ' A non-zero customer percentage is shown as a discount with a percent sign, e.g.
        ' "12.5abc" gives Val 12.5 and "12.5%". Zero or non-numeric text gives "0".
        If Val(TxtPerCu.Text) <> 0 Then
            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If
    End Sub


    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave

        Try
            ' With a blank box no lookup runs, but SearchAutoItem and
            ' SetOutStockPreparationOrderItemLock at the end still run.
            If CmbItemNo.Text.Trim <> "" Then
                GetPerCus()
                Dim M As String = ""
                If currentLanguage = "ar-Sa" Then
                    M = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    M = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                ' An empty M is taken to mean the text is not a known ItemID, so the barcode,
                ' batch and search steps are tried.
                If M = "" Then
                    ' On the unit-barcode path the result of GetBarcodeUnitItems is ignored, and
                    ' the unit handler runs either way.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else


                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else

                            ' The dialog opens with the typed text as the item number filter.
                            Dim FRM As New FrmSearchItemsAll
                            FRM.GETITEMSNO("", CmbItemNo.Text)
                            FRM.ShowDialog()

                            ' Each returned row is loaded by calling this handler again with its
                            ' ItemIDI, which normally resolves through the ID path. The row's
                            ' unit, warehouse, batch and quantity then override the defaults
                            ' before the line is added.
                            If FRM.TbI.Tables("T").Rows.Count > 0 Then
                                For U As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = FRM.TbI.Tables("T").Rows(U)("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = FRM.TbI.Tables("T").Rows(U)("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = FRM.TbI.Tables("T").Rows(U)("WarehouseIDI").ToString
                                    CmbBatchNo.Text = FRM.TbI.Tables("T").Rows(U)("BatchNoI").ToString
                                    ' Val turns a missing or non-numeric quantity into 0.
                                    TxtQty.Text = Val(FRM.TbI.Tables("T").Rows(U)("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next
                            Else


                                ' With no rows returned, a non-empty ItemSearchNo means one item
                                ' was chosen. Its ID, name, warehouse and batch are copied in.
                                If FRM.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = FRM.ItemSearchNo
                                    CmbItemName.Text = FRM.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = FRM.WareSearchNo
                                    CmbBatchNo.SelectedValue = FRM.BacthSearchNo
                                End If

                            End If
                            ' An empty ItemSearchNo with no rows picked means nothing was picked in
                            ' the dialog. With FrmItems permission the user is offered to create
                            ' the item; otherwise the entry is cleared.
                            If FRM.ItemSearchNo = "" AndAlso FRM.TbI.Tables("T").Rows.Count = 0 Then
                                ' Only users with the FrmItems permission are offered to create
                                ' the item. Everyone else gets a message and a cleared entry.
                                If ClsPer.HasPermission(PermissionString, EnumFrm.FrmItems) = True Then
                                    If MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN") & vbNewLine & Clsmain.GetMsg("AddItemsNewN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                                        ' The typed code is passed to FrmNewItems. A non-empty
                                        ' ItemAddNo after the dialog means an item was saved, so
                                        ' both item lists are reloaded to include it.
                                        ItemsNo = CmbItemNo.Text
                                        Dim FrmNew As New FrmNewItems
                                        FrmNew.ItemAddNo = ItemsNo
                                        FrmNew.ShowDialog()
                                        If FrmNew.ItemAddNo <> "" Then
                                            Clsmain.FillDataSetItems(CmbItemName, Nothing, "0")
                                            Clsmain.FillDataSetItems(CmbItemNo, Nothing, "1")
                                        End If
                                        ' When no item was saved ItemAddNo is empty, and the item
                                        ' box is cleared.
                                        CmbItemNo.Text = FrmNew.ItemAddNo
                                        If currentLanguage = "ar-Sa" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        ElseIf currentLanguage = "en-Us" Then
                                            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                        End If

                                        ' The same salesman and warehouse rule as in
                                        ' GetBarcodeUnitItems is applied to the new item.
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
                                        ' Both dependent handlers run after the lists are filled,
                                        ' so unit and warehouse details follow the new item.
                                        CmbUnitName_SelectionChangeCommitted(sender, e)
                                        CmbWarehoseName_SelectionChangeCommitted(sender, e)
                                    Else
                                        ' Declining creation clears both boxes and returns focus
                                        ' for another entry.
                                        CmbItemNo.Text = ""
                                        CmbItemName.Text = ""
                                        CmbItemNo.Focus()
                                    End If


                                Else
                                    MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                                    CmbItemNo.Text = ""
                                    CmbItemName.Text = ""
                                    CmbItemNo.Focus()
                                End If

                            End If
                            ' The dialog is disposed only after its table and search fields have
                            ' been read for the last time.
                            FRM.Dispose()
                        End If
                    End If

                Else
                    ' The ID was found, so M is the item's name in the current language.
                    CmbItemName.Text = M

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
                    ' The unit and warehouse handlers run after both lists are filled, the same as
                    ' on the creation path.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If

            ' These run on every exit from the item box, including the nested calls made for each
            ' search row.
            SearchAutoItem()
            SetOutStockPreparationOrderItemLock()
        Catch ex As Exception
            ' Any error, including one passed on by GetBarcodeUnitItems, is shown to the user and
            ' not raised further.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
     ' The keyboard layout follows currentLanguage so item names can be typed directly. Other
     ' language values leave the layout unchanged.
     If currentLanguage = "ar-Sa" Then
            ' Enable the Arabic keyboard layout
            Clsmain.SetKeyboardLanguage("AR")
     ElseIf currentLanguage = "en-Us" Then
            ' Enable the English keyboard layout
            Clsmain.SetKeyboardLanguage("EN")
        End If

    End Sub
    ''' <summary>
    ''' Looks up the typed name in the reverse direction and yields the ItemID. Unlike the number
    ''' box, it does not try barcodes or batches and offers no item creation, and all errors are
    ''' dropped silently.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                GetPerCus()
                Dim M As String = ""

                If currentLanguage = "ar-Sa" Then
                    M = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    M = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                ' An unknown name opens the search dialog with the typed text as the name filter.
                If M = "" Then
                    Dim FRM As New FrmSearchItemsAll
                    FRM.GETITEMSNO(CmbItemName.Text, "")

                    FRM.ShowDialog()
                    If FRM.TbI.Tables("T").Rows.Count > 0 Then
                        For U As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FRM.TbI.Tables("T").Rows(U)("ItemIDI").ToString
                            ' Each picked row reuses the item-number handler, so its full lookup
                            ' and warehouse rule apply before the row's own values override them.
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FRM.TbI.Tables("T").Rows(U)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FRM.TbI.Tables("T").Rows(U)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FRM.TbI.Tables("T").Rows(U)("BatchNoI").ToString
                            TxtQty.Text = Val(FRM.TbI.Tables("T").Rows(U)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else


                        ' With no rows and no single pick, focus returns to the name box so it can
                        ' be edited.
                        If FRM.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = FRM.ItemSearchNo
                            CmbItemName.Text = FRM.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FRM.WareSearchNo
                            CmbBatchNo.SelectedValue = FRM.BacthSearchNo

                        End If

                    End If
                Else
                    ' M is the ItemID here, and the unit and warehouse lists are built from it.
                    CmbItemNo.Text = M

                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    End If

                    ' The shared salesman rule decides whether the warehouse box is a list or a
                    ' disabled message.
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
    Private Sub CmbPrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPrice.SelectedIndexChanged

        ' PriceType runs first. The label and due-date picker then follow the invoice type: index
        ' 0 shows the Fund label and hides the due date, and any other index shows it.
        PriceType()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            LblType.Text = Clsmain.GetMsg("Fund")
            DTDue.Visible = False
        Else
            LblType.Text = Clsmain.GetMsg("DateDue")
            DTDue.Visible = True
        End If
    End Sub

    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        ' Changing the invoice type only reloads the type-dependent dates through GetDateTypeIn.
        GetDateTypeIn()
    End Sub
    Private Sub CmbNameCustomers_Leave(sender As Object, e As EventArgs) Handles CmbNameCustomers.Leave
        ' Customer data is loaded before TaxTypeAmount runs, each time the customer box loses
        ' focus.
        GetCustomerData()
        TaxTypeAmount()
    End Sub
End Class
