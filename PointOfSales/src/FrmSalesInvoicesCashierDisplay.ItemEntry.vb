' Turns what the cashier types or scans into an invoice line for the current branch. The line is
' found by item number, item name, unit barcode or batch number, and the form then fills the unit,
' warehouse and batch lists, sets a quantity of 1 and shows the item's picture. CmbItemNo_Leave is
' the central step, and both search-dialog handlers call it once for each chosen row before
' BtnAddItems. Shared form state drives the flow: BarCodeAdd decides whether a resolved item is
' added at once, WarehousePosID pins the warehouse when it is not "0", and bIC caches the company
' image for when no item is entered. Enter-key handlers move focus through item, unit, batch,
' quantity, price, discount and tax.
Imports System.Data.SqlClient
Imports System.IO
Imports Classes
Imports BasicData
Imports System.Net.NetworkInformation
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

#Region "Loading_Data_To_DataGridView"

#Region "Private_CmbItemNo_Leave"
    ''' <summary>
    ''' Runs when focus leaves the item-number box, including when an Enter handler moves focus
    ''' away. It tries a lookup by item first and falls back to unit barcode and then batch number.
    ''' The lookup only runs for "ar-Sa" and "en-Us". For any other language ItmID stays empty, so
    ''' the text goes straight to the barcode and batch path.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            ' Closes an open drop-down first, so the list does not stay open over the form while
            ' lists are refilled.
            If CmbItemNo.DroppedDown = True Then
                CmbItemNo.DroppedDown = False
            End If
            If CmbItemNo.Text.Trim = "" Then
                Exit Sub
            End If

            ' Resets the line discount from the customer's percentage before any item field is
            ' filled, so each new line starts with that discount.
            GetPerCus()
            Dim ItmID As String = ""
            If currentLanguage = "ar-Sa" Then
                ItmID = CStr(Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text))
            ElseIf currentLanguage = "en-Us" Then
                ItmID = CStr(Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text))
            End If

            ' An empty result means the text did not match the lookup. The text is then treated as
            ' a scanned code: a known unit barcode searches by barcode, and anything else is tried
            ' as a batch number.
            If ItmID = "" Then
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then


                    GetBarcodeUnitItems("0")
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                Else
                    ' If no batch matches either, the text is passed to GetItemWeight. Exit Sub
                    ' then skips the BarCodeAdd auto-add below.
                    If GetBarcodeUnitItems("1") Then
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        GetItemWeight(CmbItemNo.Text)
                        SHOWPHOTOITEMS()
                        Exit Sub
                    End If
                End If

            Else

                ' The value returned by the lookup is written into the item-name box, and
                ' CmbItemNo keeps the typed text as the key used for the unit and warehouse lists.
                CmbItemName.Text = ItmID
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                End If
                ' A POS warehouse other than "0" locks the warehouse box to that warehouse, so the
                ' cashier cannot sell from another one.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                TxtQty.Text = 1

                ' The unit handler runs before the warehouse handler, and the warehouse handler
                ' reloads the batch list for whichever warehouse is now selected.
                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName_SelectionChangeCommitted(sender, e)
                SHOWPHOTOITEMS()
            End If
            ' BarCodeAdd is compared as the text "True". When set, the line is added immediately
            ' and the item box is cleared and refocused, so the next scan can follow without a
            ' keystroke.
            If BarCodeAdd = "True" Then
                BtnAddItems() : CmbItemNo.Focus() : CmbItemNo.Text = ""
            End If

        Catch ex As Exception
            ' Errors from the lookups, including those rethrown by GetBarcodeUnitItems, end up
            ' here and are shown to the cashier.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Ty "0" searches by unit barcode and any other value by batch number. Only the first matching
    ''' row for the branch is used. Returns True only when a row was found, and False on no match;
    ''' errors are passed on to the caller.
    ''' </summary>
    Public Function GetBarcodeUnitItems(Ty As String) As Boolean
        ' Any path that does not reach Return True falls out with this default of False.
        GetBarcodeUnitItems = False
        Try
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Dim SQLq As String
                If Ty = "0" Then
                    SQLq = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else


                    SQLq = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"

                End If
                Using cmd As New SqlCommand(SQLq, con)
                    ' The raw text of the item box is the code matched against either UnitBarcode
                    ' or BatchNo, depending on Ty.
                    cmd.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)

                    Using Dr As SqlDataReader = cmd.ExecuteReader()
                        ' Only the first row is read. If several items share a code in the branch,
                        ' the query's row order decides which one is used.
                        If Dr.Read Then
                            ' Replaces the scanned code with the item's ID, so every later lookup
                            ' and the caller see an item number and not a barcode.
                            CmbItemNo.Text = Dr.Item("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = Dr.Item("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = Dr.Item("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                            End If
                            ' Val turns missing or non-numeric text into 0, so any blank factor
                            ' gives zero tax. For example, AmountVan 10, ProTax 0.15 and
                            ' BranchProTax 1 give 1.5.
                            TxtTaxPerItem.Text = Val(Dr.Item("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)
                            ' Selects the unit recorded for the matched barcode or batch, so
                            ' scanning a unit barcode also chooses that unit.
                            CmbUnitName.SelectedValue = Dr.Item("UnitID").ToString
                            ' With no salesman ("0"), or a salesman for whom GetSalesmanHisGoods
                            ' returns 0 for this branch, the normal warehouse list applies.
                            ' Otherwise the warehouse box becomes a plain text box showing a
                            ' message, with value 0.
                            If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, ModPointOfSales.BranchID) = 0) Then



                                If currentLanguage = "ar-Sa" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                                ElseIf currentLanguage = "en-Us" Then
                                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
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
                            ' Batches are loaded for the item, branch and the warehouse chosen
                            ' just above, which is 0 in the salesman case. The matched batch is
                            ' then selected from that list.
                            Clsmain.GetBatchNo(CmbItemNo.Text, ModPointOfSales.BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = Dr.Item("BatchNo").ToString

                            TxtQty.Text = 1
                            Return True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Rethrows so that CmbItemNo_Leave shows the message rather than this function hiding
            ' it.
            Throw
        End Try
    End Function
#Region "Private_CmbItemName_GotFocus"
    ''' <summary>
    ''' Switches the keyboard layout to match the interface language, so names are typed in the
    ''' script the lookup compares against.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Copies the customer percentage into the line discount as text. For example, TxtPerCu "7.5"
    ''' gives "7.5%", and a blank or zero value gives "0".
    ''' </summary>
    Sub GetPerCus()
        If Val(TxtPerCu.Text) <> 0 Then

            TxtDiscountItems.Text = Val(TxtPerCu.Text) & "%"
        Else
            TxtDiscountItems.Text = 0
        End If
    End Sub
#Region "Private_CmbItemName_Leave"
    ''' <summary>
    ''' Reverse of CmbItemNo_Leave: it resolves a typed name to an item number. It has no barcode
    ''' fallback and no BarCodeAdd auto-add.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim = "" Then
                Exit Sub
            End If
            GetPerCus()

            Dim ItemNo As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemNo = CStr(Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text))
            ElseIf currentLanguage = "en-Us" Then
                ItemNo = CStr(Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text))
            End If
            ' An unknown name clears both boxes and returns focus to the name box. SHOWPHOTOITEMS
            ' then runs with an empty number and shows the company image.
            If ItemNo = "" Then
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                CmbItemNo.Text = "" : CmbItemName.Text = "" : CmbItemName.Focus()
            Else
                CmbItemNo.Text = ItemNo
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", ModPointOfSales.BranchID, CmbWarehoseName)
                End If
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                TxtQty.Text = 1
                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName_SelectionChangeCommitted(sender, e)
            End If
            ' Any error in this handler is swallowed silently, unlike CmbItemNo_Leave, which shows
            ' a message.
            SHOWPHOTOITEMS()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Private_TxtDiscountItems_KeyPress"
    ''' <summary>
    ''' Shared by the item discount and item tax boxes. Digits 0–9, '.' and backspace pass through,
    ''' and '%' (37) also passes, so a discount can be typed as a percentage the way GetPerCus
    ''' writes it. Every other key is swallowed.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountItems.KeyPress, TxtTaxItem.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then

            Else
                If Asc(e.KeyChar) = 37 Then
                    Exit Sub
                End If
                e.Handled = True
            End If
        End If
    End Sub
#End Region

#Region "Private_CmbWarehoseName_KeyUp"
    ''' <summary>
    ''' Enter in the warehouse box moves straight to quantity. With On Error Resume Next, any error
    ''' is ignored.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Enter moves to the unit box unless the name is blank. The Ctrl key opens the item search
    ''' with the typed name as the filter.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim SearchItem As New FrmSearchItemsAll
                    SearchItem.GETITEMSNO(CmbItemName.Text, "")
                    SearchItem.ShowDialog()
                    ' Rows in table "T" mean the dialog returned several picks to add. With no
                    ' rows, only a single pick in ItemSearchNo is used, and an empty one is
                    ' treated as cancelled.
                    If SearchItem.TbI.Tables("T").Rows.Count > 0 Then
                        ' BarCodeAdd is forced to "False" for the loop. Otherwise CmbItemNo_Leave
                        ' would add and clear the line before the row's unit, warehouse, batch and
                        ' quantity were applied. The saved value is restored afterwards.
                        Dim AutoAdd As String = BarCodeAdd : BarCodeAdd = "False"
                        For I = 0 To SearchItem.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = SearchItem.TbI.Tables("T").Rows(I)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = SearchItem.TbI.Tables("T").Rows(I)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = SearchItem.TbI.Tables("T").Rows(I)("WarehouseIDI").ToString
                            CmbBatchNo.Text = SearchItem.TbI.Tables("T").Rows(I)("BatchNoI").ToString
                            ' Val makes a non-numeric quantity 0.
                            TxtQty.Text = Val(SearchItem.TbI.Tables("T").Rows(I)("QtyI").ToString)
                            BtnAddItems()
                        Next
                        BarCodeAdd = AutoAdd
                    Else
                        If SearchItem.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                            SearchItem.Dispose()
                            Exit Sub
                        Else
                            ' A single pick only fills the entry fields and focuses the unit box.
                            ' The cashier still confirms the line.
                            CmbItemNo.Text = SearchItem.ItemSearchNo
                            CmbItemName.Text = SearchItem.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = SearchItem.WareSearchNo
                            CmbBatchNo.SelectedValue = SearchItem.BacthSearchNo
                        End If
                    End If
                    SearchItem.Dispose()
                End If
        End Select
    End Sub

#Region "Private_TxtQty_KeyUp"
    ''' <summary>
    ''' Enter on quantity goes to the next editable field. A quantity of 0, a negative one or one
    ''' that is not a number keeps focus here. If price and discount are both read-only, the line is
    ''' added directly.
    ''' </summary>
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus() : Exit Sub
                End If
                If TxtPrice.ReadOnly = False Then
                    TxtPrice.Focus() : Exit Sub
                End If
                If TxtDiscountItems.ReadOnly = False Then
                    TxtDiscountItems.Focus() : Exit Sub
                End If
                BtnAddItems()
        End Select
    End Sub
#End Region

#Region "Private_TxtDiscountItems_KeyUp"
    Private Sub TxtDiscountItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTaxItem.Focus()
        End Select
    End Sub
#End Region
#Region "Private_TxtPrice_KeyUp"
    ''' <summary>
    ''' Enter on the price skips the discount box when it is read-only and goes to tax.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtDiscountItems.ReadOnly = False Then
                    TxtDiscountItems.Focus()
                Else
                    TxtTaxItem.Focus()
                End If
        End Select
    End Sub
#End Region
#Region "Private_CmbItemNo_KeyUp"
    ''' <summary>
    ''' Every Enter outcome except an empty box moves focus to the unit box. Leaving the item box
    ''' raises its Leave event, which performs the lookup.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemNo.DroppedDown = True Then
                    CmbItemNo.DroppedDown = False
                End If
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then

                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If

            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim SearchItem As New FrmSearchItemsAll
                    ' Same search flow as CmbItemName_KeyUp, but the typed text is passed as the
                    ' item-number filter instead of the name.
                    SearchItem.GETITEMSNO("", CmbItemNo.Text)
                    SearchItem.ShowDialog()
                    If SearchItem.TbI.Tables("T").Rows.Count > 0 Then
                        ' BarCodeAdd is suspended here for the same reason as in the name search:
                        ' each row's values must be applied before BtnAddItems.
                        Dim AutoAdd As String = BarCodeAdd : BarCodeAdd = "False"
                        For I = 0 To SearchItem.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = SearchItem.TbI.Tables("T").Rows(I)("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = SearchItem.TbI.Tables("T").Rows(I)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = SearchItem.TbI.Tables("T").Rows(I)("WarehouseIDI").ToString
                            CmbBatchNo.Text = SearchItem.TbI.Tables("T").Rows(I)("BatchNoI").ToString
                            TxtQty.Text = Val(SearchItem.TbI.Tables("T").Rows(I)("QtyI").ToString)
                            BtnAddItems()
                        Next
                        BarCodeAdd = AutoAdd
                    Else
                        If SearchItem.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                            SearchItem.Dispose()
                            Exit Sub
                        Else
                            CmbItemNo.Text = SearchItem.ItemSearchNo
                            CmbItemName.Text = SearchItem.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = SearchItem.WareSearchNo
                            CmbBatchNo.SelectedValue = SearchItem.BacthSearchNo
                        End If
                    End If
                    SearchItem.Dispose()
                End If
        End Select
    End Sub
#End Region

#Region "Private_CmbUnitName_KeyUp"
    ''' <summary>
    ''' Enter hides the batch field when the list has exactly one entry and goes to quantity. An
    ''' empty list or several entries show the batch box for a choice. The Ctrl key toggles batch
    ''' visibility manually.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False : CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True : CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False : CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True : CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If

        End Select
    End Sub
#End Region
#Region "Private_CmbBatchNo_KeyUp"
    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub
#End Region
#Region "Private_CmbWarehoseName_SelectionChangeCommitted"
    ''' <summary>
    ''' Also called directly after the warehouse list is filled, so the batch list always matches
    ''' the item, branch and selected warehouse.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, ModPointOfSales.BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
#End Region
#Region "Private_TxtDiscountAmount_KeyUp"
    ''' <summary>
    ''' Enter on the invoice-level discount amount jumps to the save button.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
#End Region
#Region "Private_TxtDiscountAmount_KeyPress"
    ''' <summary>
    ''' Invoice-level discount amount and percent accept only digits, '.' and backspace. Unlike the
    ''' line discount box, '%' is rejected here.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress, TxtDiscountPer.KeyPress
        Try
            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

            Else
                If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then

                Else
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Private_CmbFund_KeyUp"
    ''' <summary>
    ''' Enter on the fund box moves to customer selection.
    ''' </summary>
    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameCustomers.Focus()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' With an item number, the item's stored image is shown. A null or empty image leaves whatever
    ''' picture was already displayed. With no item number, the cached company image bIC is shown,
    ''' or the built-in logo when bIC is Nothing.
    ''' </summary>
    Private Sub SHOWPHOTOITEMS()

        Try
            If CmbItemNo.Text.Trim <> "" Then



                Using sqlConnection1 As New SqlConnection(SqlConstring)
                    sqlConnection1.Open()

                    ' Prepare command for selecting data
                    Using cmd As New SqlCommand("SELECT Images FROM Items WHERE ItemID = @ItemID", sqlConnection1)
                        cmd.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)

                        Dim aaaa() As Byte = Nothing
                        Dim test As Object = cmd.ExecuteScalar

                        ' ExecuteScalar returns Nothing when no item row matches and DBNull when
                        ' the column is empty. Both leave aaaa as Nothing.
                        If Not test Is Nothing AndAlso Not IsDBNull(test) Then

                            aaaa = CType(test, Byte())

                        End If
                        If Not aaaa Is Nothing AndAlso Not aaaa.Length = 0 Then
                            Using ms As New MemoryStream(aaaa, True)
                                ms.Write(aaaa, 0, aaaa.Length)

                                PictureBox2.Image = New Bitmap(ms)
                            End Using
                        End If
                    End Using
                End Using
            Else
                If bIC Is Nothing Then

                    PictureBox2.Image = My.Resources.LogoIn

                Else
                    Dim ms As New MemoryStream(bIC, True)
                    ms.Write(bIC, 0, bIC.Length)
                    PictureBox2.Image = New Bitmap(ms)
                    ms.Close()

                End If
            End If

        Catch ex As Exception
            ' Any failure, such as bytes that are not an image or a lost connection, falls back to
            ' the built-in logo.
            PictureBox2.Image = My.Resources.LogoIn
        End Try
    End Sub

    ''' <summary>
    ''' Loads the company image into bIC, which SHOWPHOTOITEMS reuses when no item is entered, and
    ''' shows it or the built-in logo. ExecuteScalar reads only the first row's CIImage.
    ''' </summary>
    Private Sub SHOWPHOTOCOMPANY()
        Try
            Using SqlConnection1 As New SqlConnection(SqlConstring)
                SqlConnection1.Open()
                Using cmd As New SqlCommand("SELECT CIImage FROM CompanyInformation", SqlConnection1)
                    ' A DBNull value makes this cast throw. The catch then shows the logo, and bIC
                    ' keeps its previous value.
                    bIC = CType(cmd.ExecuteScalar(), Byte())

                    If Not bIC Is Nothing AndAlso bIC.Length > 0 Then
                        Using ms As New MemoryStream(bIC, True)
                            ms.Write(bIC, 0, bIC.Length)
                            PictureBox2.Image = New Bitmap(ms)
                        End Using
                    Else
                        PictureBox2.Image = My.Resources.LogoIn
                    End If
                End Using

            End Using
        Catch ex As Exception
            PictureBox2.Image = My.Resources.LogoIn
        End Try

    End Sub


#Region "Private_TxtNote_KeyUp"
    ''' <summary>
    ''' Despite its name, this handles the card-number box: Enter moves to the salesman list.
    ''' </summary>
    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCardNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameSalesman.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the card-number box runs DisplayMobileDiscount, so a typed card is applied as soon
    ''' as focus moves on.
    ''' </summary>
    Private Sub TxtCardNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCardNo.Leave
        DisplayMobileDiscount()
    End Sub
#End Region


#End Region

End Class
