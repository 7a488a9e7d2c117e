' Manages the item grid and entry fields of the special-offers form, with behaviour chosen by the
' selected index (0, 1 or 2) of CmbTypeInvoice. Rows from TbAddItems are copied into the detail
' table TbD, which feeds DGVINVOICE. GetTypeOffer enables the fields each type uses. The Sp code
' and name combos resolve a second item by code, name, barcode or a search dialog, and then
' refresh its units and price. For type 2, one quantity and one price typed above the grid are
' written into every grid row. Most handlers change values only while BtnSave is enabled. The
' print routine sends one barcode label report per grid row.
Imports System.Data.SqlClient
Imports Classes
Imports Classes.ClsMain
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one TbD row for each TbAddItems row. Numbers pass through Val, so blank or
    ''' non-numeric text becomes 0. Money columns are rounded to 4 places, so a Price of "12.34567"
    ''' is stored as 12.3457. TotalDetails is filled from the source NetDetails, not a total column,
    ''' so both start with the same value.
    ''' </summary>
    Sub AddItemsSerach()
        For i As Integer = 0 To TbAddItems.Rows.Count - 1
            Dim NewROW As DataRow
            NewROW = TbD.NewRow
            NewROW("ItemID") = TbAddItems.Rows(i).Item("ItemID").ToString
            NewROW("ItemName") = TbAddItems.Rows(i).Item("ItemName").ToString
            NewROW("UnitID") = TbAddItems.Rows(i).Item("UnitID").ToString
            NewROW("WarehouseID") = TbAddItems.Rows(i).Item("WarehouseID").ToString
            NewROW("Quantity") = Val(TbAddItems.Rows(i).Item("Quantity").ToString)
            NewROW("QuantityBouns") = Val(TbAddItems.Rows(i).Item("QuantityBouns").ToString)
            NewROW("Price") = Math.Round(Val(TbAddItems.Rows(i).Item("Price").ToString), 4)
            NewROW("TotalDetails") = Math.Round(Val(TbAddItems.Rows(i).Item("NetDetails").ToString), 4)
            NewROW("DiscountDetails") = Math.Round(Val(TbAddItems.Rows(i).Item("DiscountDetails").ToString), 4)
            NewROW("NetDetails") = Math.Round(Val(TbAddItems.Rows(i).Item("NetDetails").ToString), 4)
            NewROW("QuantityFull") = Val(TbAddItems.Rows(i).Item("QuantityFull").ToString)
            NewROW("CostPrice") = Math.Round(Val(TbAddItems.Rows(i).Item("CostPrice").ToString), 4)
            NewROW("OtherPrice") = Math.Round(Val(TbAddItems.Rows(i).Item("OtherPrice").ToString), 4)
            NewROW("OfferItem") = 0
            NewROW("ProductItem") = 0
            NewROW("SerialNo") = ""
            NewROW("NotesItem") = ""

            ' The Sp columns start as a copy of the row's own item ID, name, unit and full
            ' quantity, so each added row points at itself until the user picks a different item.
            NewROW("ItemSpID") = TbAddItems.Rows(i).Item("ItemID").ToString
            NewROW("ItemNameSp") = TbAddItems.Rows(i).Item("ItemName").ToString
            NewROW("UnitSpID") = TbAddItems.Rows(i).Item("UnitID").ToString
            NewROW("QuantitySpFull") = Val(TbAddItems.Rows(i).Item("QuantityFull").ToString)
            NewROW("BatchNo") = TbAddItems.Rows(i).Item("BatchNo").ToString

            TbD.Rows.Add(NewROW)
            ' The grid is re-bound to TbD on every pass, but the binding only needs to be in place
            ' before FillData runs once after the loop.
            DGVINVOICE.DataSource = TbD
        Next
        FillData()
    End Sub

    ''' <summary>
    ''' Although named for TxtNote, this handler is wired to TxtNameSp. Enter moves focus on to the
    ''' offer-type combo.
    ''' </summary>
    Private Sub TxtNote_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNameSp.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbTypeInvoice.Focus()
        End Select
    End Sub

    Private Sub CmbTypeInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        ' The enabled state of the fields is recomputed only while saving is possible. The row
        ' height is adjusted in every case.
        If BtnSave.Enabled Then GetTypeOffer()
        Call DataGridHeightRows()
    End Sub

    ''' <summary>
    ''' Type 0 leaves only discount and net editable. Type 1 also opens quantity, bonus, price and
    ''' the Sp item, unit and batch pickers. Type 2 opens only TxtQtyIn and TxtPriceIn, whose values
    ''' are later written into every row. Any other index, such as -1, leaves the enabled states as
    ''' they were.
    ''' </summary>
    Sub GetTypeOffer()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            TxtQty.Enabled = False
            TxtQtyBouns.Enabled = False
            TxtPrice.Enabled = False
            TxtDiscountItems.Enabled = True
            TxtNetItems.Enabled = True
            CmbItemSpName.Enabled = False
            CmbItemSpNo.Enabled = False
            CmbUnitSpName.Enabled = False
            CmbBatchNoSp.Enabled = False
            TxtPriceIn.Enabled = False
            TxtQtyIn.Enabled = False

        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            TxtQty.Enabled = True
            TxtQtyBouns.Enabled = True
            TxtPrice.Enabled = True
            TxtDiscountItems.Enabled = True
            TxtNetItems.Enabled = True
            CmbItemSpName.Enabled = True
            CmbItemSpNo.Enabled = True
            CmbUnitSpName.Enabled = True
            CmbBatchNoSp.Enabled = True
            TxtPriceIn.Enabled = False
            TxtQtyIn.Enabled = False
        ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
            TxtQty.Enabled = False
            TxtQtyBouns.Enabled = False
            TxtPrice.Enabled = False
            TxtPriceIn.Enabled = True
            TxtQtyIn.Enabled = True
            TxtDiscountItems.Enabled = False
            TxtNetItems.Enabled = False
            CmbItemSpName.Enabled = False
            CmbItemSpNo.Enabled = False
            CmbUnitSpName.Enabled = False
            CmbBatchNoSp.Enabled = False
        End If
        ' CmbPrice only applies to type 2. When its index is 1, TxtPriceIn is forced to 0 and
        ' locked, which overrides the enabling done in the type 2 branch above.
        If CmbTypeInvoice.SelectedIndex = 2 Then
            CmbPrice.Enabled = True
            If CmbPrice.SelectedIndex = 1 Then
                TxtPriceIn.Text = 0
                TxtPriceIn.Enabled = False
            Else
                TxtPriceIn.Enabled = True
            End If
        Else
            CmbPrice.Enabled = False
        End If
        ' Each type change while editing resets the bonus quantity to 0.
        If BtnSave.Enabled Then TxtQtyBouns.Text = 0
    End Sub

    ''' <summary>
    ''' Type 1 rows are taller (38) than types 0 and 2 (27). RowTemplate only shapes rows created
    ''' after this call. Any other index keeps the current height.
    ''' </summary>
    Sub DataGridHeightRows()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            DGVINVOICE.RowTemplate.Height = 27
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            DGVINVOICE.RowTemplate.Height = 38
        ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
            DGVINVOICE.RowTemplate.Height = 27
        End If
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' The item editor opens only when the form is not in save mode and the user holds the
        ' EditItems permission. It is positioned on the ItemID of the current row.
        If Not BtnSave.Enabled Then
            If ClsPer.HasPermission(PermissionString, ENM_Permissions.EditItems) Then
                Dim Frm As New FrmItems
                Frm.MdiParent = MdiParent
                Frm.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                Frm.Show()
            End If
        End If
    End Sub

    Private Sub CmbItemSpNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemSpNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                ' Enter goes to the unit combo for a barcode match or any non-empty text. Only
                ' empty text keeps focus here. The Ctrl key opens the search dialog seeded with
                ' the typed code. On a pick, it copies the code, name and batch back. On Error
                ' Resume Next skips any failing step.
                If Clsmain.GetUnitBarcode(CmbItemSpNo.Text) = 1 Then
                    CmbUnitSpName.Focus()
                ElseIf CmbItemSpNo.Text.Trim = "" Then
                    CmbItemSpNo.Focus()
                Else
                    CmbUnitSpName.Focus()
                End If

            Case Windows.Forms.Keys.ControlKey
                If CmbItemSpNo.Text.Trim = "" = False Then
                    Dim Frm As New FrmSearchItemsAll
                    Frm.GETITEMSNO("", CmbItemSpNo.Text)
                    Frm.ShowDialog()
                    If Frm.ItemSearchNo.Trim = "" Then
                        CmbItemSpNo.Focus()
                    Else
                        CmbItemSpNo.Text = Frm.ItemSearchNo
                        CmbItemSpName.Text = Frm.ItemSearchName
                        CmbUnitSpName.Focus()
                        CmbBatchNoSp.SelectedValue = Frm.BacthSearchNo
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When focus leaves the code box, the item name is looked up in the column for the current
    ''' language. A language other than the two handled leaves RowID empty, so it follows the
    ''' not-found path.
    ''' </summary>
    Private Sub CmbItemSpNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemSpNo.Leave

        Try
            If CmbItemSpNo.Text.Trim = "" = False Then
                Dim RowID As String = ""
                If currentLanguage = "ar-Sa" Then
                    RowID = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemSpNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    RowID = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemSpNo.Text)
                End If
                ' Not found by code: it tries the text as a unit barcode, using mode "0" when
                ' GetUnitBarcode returns 1 and otherwise mode "1". The mode "1" call must return
                ' True before the search dialog is skipped. On success, the price is refreshed.
                If RowID = "" Then
                    If Clsmain.GetUnitBarcode(CmbItemSpNo.Text) = 1 Then
                        GetBarcodeUnitItemSp("0")
                        CmbUnitSpName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItemSp("1") = True Then
                            CmbUnitSpName_SelectionChangeCommitted(sender, e)
                        Else
                            Dim Frm As New FrmSearchItemsAll
                            Frm.GETITEMSNO("", CmbItemSpNo.Text)
                            Frm.ShowDialog()
                            If Frm.ItemSearchNo.Trim = "" Then
                                CmbItemSpNo.Focus()
                            Else
                                CmbItemSpNo.Text = Frm.ItemSearchNo
                                CmbItemSpName.Text = Frm.ItemSearchName
                                CmbItemSpNo.Focus()
                                CmbBatchNoSp.SelectedValue = Frm.BacthSearchNo
                            End If
                        End If
                    End If

                Else
                    ' Found: the unit combo is refilled from ViewUnits for this item and branch.
                    ' Then the price and warehouse handlers are run directly, because no user
                    ' selection event fires here. Any exception in this handler is swallowed.
                    CmbItemSpName.Text = RowID
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemSpNo.Text, "BranchID", BranchID, "Qty", CmbUnitSpName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemSpNo.Text, "BranchID", BranchID, "Qty", CmbUnitSpName)
                    End If
                    CmbUnitSpName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same key handling as the code box, but the search dialog is seeded with the name instead of
    ''' the code.
    ''' </summary>
    Private Sub CmbItemSpName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemSpName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If CmbItemSpName.Text.Trim = "" Then
                    CmbItemSpName.Focus()
                Else

                    CmbUnitSpName.Focus()
                End If

            Case Windows.Forms.Keys.ControlKey
                If CmbItemSpName.Text.Trim = "" = False Then
                    Dim Frm As New FrmSearchItemsAll
                    Frm.GETITEMSNO(CmbItemSpName.Text, "")
                    Frm.ShowDialog()
                    If Frm.ItemSearchNo.Trim = "" Then
                        CmbItemSpName.Focus()
                    Else
                        CmbItemSpNo.Text = Frm.ItemSearchNo
                        CmbItemSpName.Text = Frm.ItemSearchName
                        CmbUnitSpName.Focus()
                        CmbBatchNoSp.SelectedValue = Frm.BacthSearchNo
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reverse lookup from name to ItemID. Unlike the code box there is no barcode step: an unknown
    ''' name goes straight to the search dialog.
    ''' </summary>
    Private Sub CmbItemSpName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemSpName.Leave

        Try
            If CmbItemSpName.Text.Trim = "" = False Then
                Dim RowID As String = ""
                If currentLanguage = "ar-Sa" Then
                    RowID = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemSpName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    RowID = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemSpName.Text)
                End If
                If RowID = "" Then
                    Dim Frm As New FrmSearchItemsAll
                    Frm.GETITEMSNO(CmbItemSpName.Text, "")
                    Frm.ShowDialog()
                    If Frm.ItemSearchNo.Trim = "" Then
                        CmbItemSpName.Focus()
                    Else
                        CmbItemSpNo.Text = Frm.ItemSearchNo
                        CmbItemSpName.Text = Frm.ItemSearchName
                        CmbItemSpNo.Focus()
                        CmbUnitSpName.Focus()
                        CmbBatchNoSp.SelectedValue = Frm.BacthSearchNo
                    End If
                Else

                    ' A matched name writes its ID into the code box before the units are loaded,
                    ' because the unit query filters on CmbItemSpNo.Text.
                    CmbItemSpNo.Text = RowID
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemSpNo.Text, "BranchID", BranchID, "Qty", CmbUnitSpName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemSpNo.Text, "BranchID", BranchID, "Qty", CmbUnitSpName)
                    End If
                    CmbUnitSpName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbUnitSpName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitSpName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                ' Type 0 skips to the discount field. For other types, focus goes to the batch
                ' combo only when a batch value is selected; otherwise it jumps to quantity.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    TxtDiscountItems.Focus()
                Else
                    If CmbBatchNoSp.SelectedValue = "" Then
                        TxtQty.Focus()

                    Else
                        CmbBatchNoSp.Focus()
                    End If
                End If
        End Select
    End Sub

    Private Sub CmbUnitSpName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitSpName.SelectionChangeCommitted
        ' For type 0 the price comes from the main item and unit (CmbItemNo, CmbUnitName), and for
        ' other types from the Sp item and unit, for the current branch. The result goes through
        ' Val and is rounded to 4 places, so 5.123456 shows as 5.1235, and non-numeric text gives
        ' 0.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            TxtPrice.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
        Else
            TxtPrice.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemSpNo.Text, CmbUnitSpName.SelectedValue, BranchID, 0)), 4)
        End If
    End Sub

    Private Sub CmbBatchNoSp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNoSp.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub TxtQtyIn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtyIn.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                ' Val turns blank or non-numeric text into 0, so Enter on "abc" or "0" keeps focus
                ' until a real quantity is typed.
                If Val(TxtQtyIn.Text) = 0 Then
                    TxtQtyIn.Focus()
                    Exit Sub
                Else
                    TxtPriceIn.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' In type 2, every grid row shares one quantity. Leaving the box with "3" sets Quantity to 3
    ''' on each row.
    ''' </summary>
    Private Sub TxtQtyIn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQtyIn.Leave
        If CmbTypeInvoice.SelectedIndex = 2 Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                row.Cells("Quantity").Value = Val(TxtQtyIn.Text)
            Next
        End If
    End Sub

    ''' <summary>
    ''' While editing type 2, both the price and the quantity are mirrored into TxtPrice and TxtQty,
    ''' but only when the quantity text changes. Editing TxtPriceIn alone does not update TxtPrice.
    ''' </summary>
    Private Sub TxtQtyIn_TextChanged(sender As Object, e As EventArgs) Handles TxtQtyIn.TextChanged
        If BtnSave.Enabled Then
            If CmbTypeInvoice.SelectedIndex = 2 Then
                TxtPrice.Text = TxtPriceIn.Text
                TxtQty.Text = TxtQtyIn.Text
            End If
        End If
    End Sub

    Private Sub TxtPriceIn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPriceIn.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                ' A zero or non-numeric price keeps focus here; otherwise Enter moves on to the
                ' invoice date.
                If Val(TxtPriceIn.Text) = 0 Then
                    TxtPriceIn.Focus()
                    Exit Sub
                Else
                    DTInvoice.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Price and NetDetails are both set to the same value on every row, with no discount applied.
    ''' Leaving with 7.5 sets both cells to 7.5 on each row.
    ''' </summary>
    Private Sub TxtPriceIn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPriceIn.Leave
        If CmbTypeInvoice.SelectedIndex = 2 Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                row.Cells("Price").Value = Val(TxtPriceIn.Text)
                row.Cells("NetDetails").Value = Val(TxtPriceIn.Text)
            Next
        End If

    End Sub

    Private Sub CmbPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtQtyIn.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' When index 1 is chosen while editing, the price is zeroed and locked. It then calls the
    ''' leave handler directly so every grid row gets 0 right away instead of waiting for a focus
    ''' change.
    ''' </summary>
    Private Sub CmbPrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPrice.SelectedIndexChanged
        If BtnSave.Enabled Then
            If CmbPrice.SelectedIndex = 1 Then
                TxtPriceIn.Text = 0
                TxtPriceIn.Enabled = False
                TxtPriceIn_Leave(sender, e)
            Else
                TxtPriceIn.Enabled = True
            End If

        End If
    End Sub

    Private Sub CmbBatchNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBatchNo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Returns the index of the first grid row whose ItemIDA equals It, as text: a match on the
    ''' third row gives "2". It returns "" when no row matches or a cell read fails.
    ''' </summary>
    Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemIDA").Value = It Then
                    IsValis = row.Cells("ItemIDA").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Only runs when DeleteROW is empty, an item code is entered and the grid has rows. It then
    ''' moves the current cell to column 2 of the matching row. With no match, CInt("") throws and
    ''' the Catch leaves the current cell where it was.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim = "" = False Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        DGVINVOICE.CurrentCell = DGVINVOICE(2, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub BtnPrintBarcodeOffer_Click(sender As Object, e As EventArgs) Handles BtnPrintBarcodeOffer.Click
        BtnPrintBarcodeOffers()
    End Sub

    Sub BtnPrintBarcodeOffers()
        If DGVINVOICE.Rows.Count > 0 Then
            ' A registry value naming the barcode printer is required. Without it a bilingual
            ' message is shown and nothing prints. An empty grid also prints nothing.
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode") = "" Then
                MessageBox.Show("الرجاء تحديد طابعة الباركود في خيارات النظام - please select print barcode", "")
                Exit Sub
            Else
                Call BTNPRINTEDBARCODE()
            End If
        End If
    End Sub
    Sub BTNPRINTEDBARCODE()
        ' Any failure ends the loop at that row and shows the error. Labels already sent to the
        ' printer stay printed.
        Try

            Dim SelectCmd As String = ""
            Dim rptPath As String = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' Builds one query per grid row. Barcode is wrapped in '!' and uses UnitBarcode
                ' when it is non-empty, otherwise ItemID. SalePriceOffer applies the AmountVan
                ' percentage to the row's NetDetails, which is placed in the text as a number:
                ' NetDetails 10 with AmountVan 15 gives 10 + 10*15*0.01 = 11.5. The subquery
                ' limits results to units of this item saved on the current invoice with FrmValue
                ' 21 and ProductItem '0'.
                SelectCmd = "Select ItemID,ItemName,ItemNameEng,OtherData,FactoryNo,Case when UnitBarcode<>'' then '!'+UnitBarcode+'!' else '!'+ItemID+'!' end as Barcode,@ExpiredData as ExpiredData,UnitID,MName,MNameEng,IteWeight,Location,Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2) as SalePrice," _
                & "Round(" & Val(row.Cells("NetDetails").Value.ToString) & "+(" & Val(row.Cells("NetDetails").Value.ToString) & "*AmountVan*0.01),2) as SalePriceOffer  from ViewUnits " _
                & "  Where ItemID in (Select ItemID from ViewAllInvoice_InvoiceDetails Where BranchID=@BranchID and InvoiceID=@InvoiceID and FrmValue=21 and UnitID=ViewUnits.UnitID and ProductItem='0') and BranchID=@BranchID and ItemID=@ItemID and UnitID=@UnitID "
                Using conn As New SqlConnection(SqlConstring)
                    Dim dsData As New DataSet
                    Dim SDA As New SqlDataAdapter(SelectCmd, conn)
                    ' ExpiredData is not read from a table. The DTTo date text is passed in and
                    ' returned as a constant column for the label.
                    SDA.SelectCommand.Parameters.AddWithValue("@ExpiredData", DTTo.Text)
                    SDA.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    SDA.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                    SDA.SelectCommand.Parameters.AddWithValue("@ItemID", row.Cells("ItemID").Value.ToString)
                    SDA.SelectCommand.Parameters.AddWithValue("@UnitID", row.Cells("UnitID").Value.ToString)
                    dsData.Clear()
                    SDA.Fill(dsData, "ItemsBarcode")
                    ' The report is reloaded and given only this row's data set on every pass, so
                    ' each print job carries labels for one grid row. PrintToPrinter(1, True, 0,
                    ' 0) prints one collated copy of all pages.
                    rptPath = Application.StartupPath & "\BarocdeOffers.rpt"
                    Report.Load(rptPath)
                    Report.SetDataSource(dsData)
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printbarcode")
                    Report.PrintToPrinter(1, True, 0, 0)
                End Using
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "")
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
