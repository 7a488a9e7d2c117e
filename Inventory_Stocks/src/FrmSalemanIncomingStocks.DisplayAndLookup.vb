' Loads a saved stock-out document into this form and drives item entry and interaction with its
' line grid. LoadDispayInvoices reads the header from AllInvoices by the code in TxtID and the
' current branch, and chooses the out-stock type from PayType. It then refills the lines through
' FillGridAdju, recomputes totals and locks editing through PostDone. Items are resolved by the
' item-number and item-name Leave handlers, which fall back to barcode or batch lookup and then to
' the FrmSearchItemsAll dialog. The shared fields DeleteROW, SerialNoR and NotesItemR carry values
' between the grid click, delete and serial-number steps.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports BasicData
Imports PointOfSales
Imports Purchases

Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the document whose code is in TxtID into the header controls, or runs CLEARDATA when
    ''' no row matches. The header must be set first because the follow-up calls depend on it:
    ''' PostDone reads DTInvoice and TxtInvoiceNo, and the party combos must hold their values
    ''' before ApplyTypeOutStock and BalanceAccount run. Any exception, including a failure in those
    ''' calls, ends in the Catch, which disables Edit and Delete.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Using Sqlcon As New SqlConnection(SqlConstring)
                Sqlcon.Open()
                Using Sqlcmd As New SqlCommand("Select * from AllInvoices where InvoiceCode=@InvoiceCode and BranchID=@BranchID", Sqlcon)
                    Sqlcmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    ' AddWithValue with Nothing leaves the parameter without a value and the query
                    ' fails, so a missing BranchID is sent as an empty string instead.
                    Sqlcmd.Parameters.AddWithValue("@BranchID", If(BranchID, ""))
                    Using reader As SqlDataReader = Sqlcmd.ExecuteReader
                        If reader.Read Then
                            LblID.Text = reader("InvoiceCode").ToString
                            TxtInvoiceNo.Text = reader("InvoiceID").ToString
                            DTInvoice.Text = reader("DateGr").ToString
                            TxtNote.Text = reader("Note").ToString
                            ' Val turns non-numeric text into 0, and the net total is rounded to
                            ' two places before GetDis, e.g. 10.456 becomes 10.46.
                            TxtTotal.Text = GetDis(Math.Round(Val(reader("NetInv").ToString), 2))
                            TxtTime.Text = reader("TimeIN").ToString
                            ' The stored PriceID text is converted implicitly to the combo index,
                            ' so text that is not a whole number throws and lands in the Catch.
                            CmbPrice.SelectedIndex = reader("PriceID").ToString
                            ' PayType selects the party. 0 means the salesman combo with out-stock
                            ' type 0. 2 means the account together with the preparation fields and
                            ' type 2. Any other value means the account with type 1. The combo
                            ' that is not used is reset to 0.
                            If Val(reader("PayType").ToString) = 0 Then
                                CmbNameSalesman.SelectedValue = reader("SalesManCode")
                                CmbAccountName.SelectedValue = 0
                                CmbTypeOutStock.SelectedIndex = 0
                            ElseIf Val(reader("PayType").ToString) = 2 Then
                                CmbTypeOutStock.SelectedIndex = 2
                                CmbNameSalesman.SelectedValue = 0
                                CmbAccountName.SelectedValue = reader("AccID").ToString
                                TxtPreparationNo.Text = Val(reader("PreparationID").ToString).ToString
                                TxtCustomerName.Text = reader("CustomerName").ToString
                                TxtPrCuId.Text = Val(reader("PrCuID").ToString).ToString
                                ' Val turns a blank preparation number into "0", and that
                                ' normalized text is what LastLoadedPrepNo keeps.
                                LastLoadedPrepNo = TxtPreparationNo.Text
                            Else
                                CmbTypeOutStock.SelectedIndex = 1
                                CmbNameSalesman.SelectedValue = 0
                                CmbAccountName.SelectedValue = reader("AccID").ToString
                            End If
                            ApplyTypeOutStock()
                            BalanceAccount()
                            CmbCostCenter.SelectedValue = reader("CostCenterID")
                            TxtDtTo.Text = reader("DateEnd").ToString
                            TxtType.Text = reader("TypeReturn").ToString
                            LblCopyNo.Text = Val(reader("CopyNo").ToString)
                            UserOldNo = reader("UserID").ToString
                            PostGaid(reader("UserID").ToString)
                        Else
                            CLEARDATA()
                        End If
                    End Using
                End Using
            End Using
            ' These calls run after the connection is closed and also after CLEARDATA. With an
            ' unknown code the detail query simply returns no lines.
            FillGridAdju()
            RefreshPrepMaxQty()
            FillData()
            SetThisFormPermissions()
            PostDone()
            SUMTotal()
            ' A loaded document keeps its price level, salesman and account, so these combos are
            ' locked.
            CmbPrice.Enabled = False
            CmbNameSalesman.Enabled = False
            CmbAccountName.Enabled = False
            ' Brings the line for ItemDocRNo into view. An empty value skips the search.
            SelectFirstRowByItemNo(ItemDocRNo)


        Catch ex As Exception
            BtnEdit.Enabled = False : BtnDelete.Enabled = False
            ' With no document shown, PostDone fails on the blank date; that is not reported.
            If TxtInvoiceNo.Text <> "" Then MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Selects the first grid row whose ItemID text equals itemNo, scrolls it to the top, makes it
    ''' current and stops. Errors are ignored, so a missing column or no match leaves the grid
    ''' unchanged.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            If String.IsNullOrEmpty(itemNo) Then Return

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For
                If row.Cells("ItemID").Value IsNot Nothing AndAlso row.Cells("ItemID").Value.ToString() = itemNo Then
                    DGVINVOICE.ClearSelection()
                    row.Selected = True
                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                        Try
                            ' Setting CurrentCell can throw, for example when the first column is
                            ' hidden. The selection and scroll made above stay in place either
                            ' way.
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex2 As Exception
                        End Try
                    End If
                    Return
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Disables Edit and Delete when the posting window has passed or the document is posted, then
    ''' shows the resulting level in LblSecurityInNo.
    ''' </summary>
    Public Sub PostDone()
        Dim Day As String = Format(Now, "yyyy/MM/dd")
        Dim DayNo As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CType(DTInvoice.Text, Date)), "yyy/MM/dd")
        ' Both dates are year/month/day text with zero-padded parts, so comparing the strings
        ' orders them by date. For an invoice on day D with PostDayNo 3, the limit is D+3: editing
        ' is still allowed on D+3 and locked from D+4.
        If Day > DayNo Then
            BtnEdit.Enabled = False : BtnDelete.Enabled = False
        End If
        ' Users holding permission 342 skip this check. For everyone else, a nonzero result from
        ' DocmentPost for type 4 locks the document.
        If ClsPer.HasPermission(PermissionString, 342) = False Then
            If DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 4) <> 0 Then
                BtnEdit.Enabled = False : BtnDelete.Enabled = False
            End If
        End If
        ' Delete still enabled gives LewSe on pink, only Edit enabled gives MidSe on khaki, and
        ' neither gives HiSe on green-yellow.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = GetMsg("LewSe") : LblSecurityInNo.BackColor = Color.Pink
        Else
            If BtnEdit.Enabled = True Then
                LblSecurityInNo.Text = GetMsg("MidSe") : LblSecurityInNo.BackColor = Color.Khaki
            Else
                LblSecurityInNo.Text = GetMsg("HiSe") : LblSecurityInNo.BackColor = Color.GreenYellow
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the detail lines of the document in TxtID into Tb, the table bound to DGVINVOICE,
    ''' ordered by line ID.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim ItemName As String = ""
        If currentLanguage = "ar-Sa" Then
            ItemName = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            ItemName = "ItemNameEng"
        End If
        ' The item-name column is picked by language and inserted into the SQL text as one of two
        ' fixed names. The CASE appends the batch to the name when one exists, so item "Soap" with
        ' batch B12 shows as "Soap # B12".
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " & ItemName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & ItemName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,NetDetails,CostPrice,OtherPrice,OfferItem,SerialNo,NotesItem,ProductItem,TaxDetails,TaxPerItem from AllInvoicesDetails where InvoiceCode =@InvoiceCode Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' SqlCommandBuilder generates insert, update and delete commands for Ad from this
        ' single-table select, so changes made to Tb can later be written back through Ad.
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing Tb first keeps rows of the previous document from remaining alongside the new
        ' ones.
        Tb.Clear()
        Ad.Fill(Tb)
        DGVINVOICE.DataSource = Tb
    End Sub
    ''' <summary>
    ''' Shared by the quantity and price boxes. Digits (48–57), the decimal point (46) and backspace
    ''' (8) pass through, and every other key is suppressed.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the typed text in this order: an exact ItemID, then a unit barcode (when
    ''' GetUnitBarcode returns 1), then a batch number, then the search dialog. A direct match fills
    ''' the unit and warehouse combos for the branch and refreshes the dependent fields. The handler
    ''' ends with SearchAutoItem in every case.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim GitemName As String = ""
                If currentLanguage = "ar-Sa" Then
                    GitemName = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    GitemName = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If GitemName = "" Then
                    If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        ' The result is not checked here. The unit handler runs even if no barcode
                        ' row is found.
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            Dim _SI As New FrmSearchItemsAll
                            _SI.GETITEMSNO("", CmbItemNo.Text)
                            _SI.ShowDialog()
                            ' Each row returned by the dialog is added as a line. The recursive
                            ' Leave call sees a real ItemID and resolves it directly. The row's
                            ' unit, warehouse, batch and quantity are then set before
                            ' BtnAddItem_Click adds the line.
                            If _SI.TbI.Tables("T").Rows.Count > 0 Then
                                Dim i As Integer
                                For i = 0 To _SI.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = _SI.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                                    CmbItemNo_Leave(sender, e)
                                    CmbUnitName.SelectedValue = _SI.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = _SI.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                                    CmbBatchNo.Text = _SI.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                                    TxtQty.Text = Val(_SI.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)
                                Next
                            Else
                                ' An empty ItemSearchNo means the dialog returned no choice, so
                                ' the entry is cleared and focus goes back to the item number.
                                If _SI.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Text = "" : CmbItemName.Text = "" : CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = _SI.ItemSearchNo : CmbItemName.Text = _SI.ItemSearchName : CmbItemNo.Focus() : CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = _SI.WareSearchNo : CmbBatchNo.SelectedValue = _SI.BacthSearchNo
                                End If
                            End If
                        End If
                    End If

                Else
                    CmbItemName.Text = GitemName
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' A WarehousePosID other than "0" fixes the warehouse and locks the combo.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False : CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' SelectionChangeCommitted is raised only by user selection, so after setting
                    ' the combos in code the handlers are called directly to refresh the pack
                    ' quantity and price.
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the branch's item index by unit barcode when Ty is "0" and by batch number
    ''' otherwise. On the first match it replaces CmbItemNo's text with the real ItemID and fills
    ''' the name, unit, warehouse and batch controls, then returns True. No match or any error
    ''' returns False.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using sqlcon As New SqlConnection(SqlConstring)
                sqlcon.Open()
                Dim sqlcmd As String = ""
                If Ty = "0" Then
                    sqlcmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    sqlcmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using Sqlcmd1 As New SqlCommand(sqlcmd, sqlcon)
                    Sqlcmd1.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    Sqlcmd1.Parameters.AddWithValue("@BranchID", If(BranchID, ""))
                    Using reader As SqlDataReader = Sqlcmd1.ExecuteReader
                        If reader.Read Then
                            CmbItemNo.Text = reader("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = reader("ItemName").ToString
                                FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = reader("ItemNameEng").ToString
                                FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            CmbUnitName.SelectedValue = reader("UnitID").ToString
                            If WarehousePosID <> "0" Then
                                CmbWarehoseName.Enabled = False : CmbWarehoseName.SelectedValue = WarehousePosID
                            End If
                            ' The batch list depends on the chosen warehouse, so it is filled
                            ' after the warehouse is set and before the stored batch is selected.
                            GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                            CmbBatchNo.SelectedValue = reader("BatchNo").ToString
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Function
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' Mirrors CmbItemNo_Leave but resolves by name. There is no barcode or batch fallback, and the
    ''' search dialog is seeded with the typed name instead of the number.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim GitemId As String = ""
                If currentLanguage = "ar-Sa" Then
                    GitemId = GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    GitemId = GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                If GitemId = "" Then
                    Dim _SI As New FrmSearchItemsAll
                    _SI.GETITEMSNO(CmbItemName.Text, "")
                    _SI.ShowDialog()
                    If _SI.TbI.Tables("T").Rows.Count > 0 Then
                        Dim i As Integer
                        For i = 0 To _SI.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = _SI.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = _SI.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = _SI.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = _SI.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(_SI.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If _SI.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Text = "" : CmbItemName.Text = "" : CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = _SI.ItemSearchNo : CmbItemName.Text = _SI.ItemSearchName : CmbItemNo.Focus() : CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = _SI.WareSearchNo : CmbBatchNo.SelectedValue = _SI.BacthSearchNo
                        End If
                    End If
                Else
                    CmbItemNo.Text = GitemId
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False : CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works only in view mode (Save disabled) for users with permission 22. It opens the item card
    ''' for the clicked line as a child of the same MDI parent.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) = True Then

                Dim _TM As New FrmItems()
                _TM.MdiParent = Me.MdiParent
                _TM.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                _TM.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets TxtQtyFill to the unit's Qty from UnitsItems for this item and branch (0 when none is
    ''' found). It then takes the price for the selected price level, rounded to four places, e.g.
    ''' 2.345678 becomes 2.3457.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        TxtQtyFill.Text = Val(GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtPrice.Text = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex)), 4)
    End Sub
    ''' <summary>
    ''' In edit mode, a click in the Delete column removes the line after confirmation, and a click
    ''' in any other column loads the line into the entry controls. The BrSer column opens the
    ''' serial dialog whether or not the form is in edit mode.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled = True Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    If MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
                        ' Removes the row from the bound table Tb only; nothing is written to the
                        ' database here. Clicking a header gives RowIndex -1, and the resulting
                        ' error is swallowed.
                        ' The grid is bound to Tb: the line goes from Tb (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        SUMTotal()
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                    End If
                Else
                    ' TxtIDDe keeps the clicked line's ID. The steps run in order: the item's
                    ' Leave fills the unit and warehouse lists, the unit handler sets a list
                    ' price, and the line's own saved price then replaces it.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                    TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                    SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString : NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                    TxtQty.Focus()
                End If
            End If
            ' After the dialog closes, whatever SerialNoR and NotesItemR hold is written back to
            ' the current line, then the entry controls are cleared.
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString : NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                Dim _SF As New PointOfSales.FrmInvoiceSerialNo
                ' The dialog's controls are Friend to PointOfSales, so they are reached by name.
                Dim SerialGrid As DataGridView = _SF.Controls.Find("DGVINVOICE", True)(0)
                Dim SerialNote As TextBox = _SF.Controls.Find("TxtNote", True)(0)
                Dim SerialSave As Button = _SF.Controls.Find("BtnSave", True)(0)
                ' The dialog's grid, note and save button are editable only while this form is in
                ' edit mode.
                If BtnSave.Enabled = True Then
                    SerialGrid.ReadOnly = False
                    SerialNote.ReadOnly = False
                    SerialSave.Enabled = True
                    SerialGrid.AllowUserToAddRows = True
                Else
                    SerialGrid.ReadOnly = True
                    SerialNote.ReadOnly = True
                    SerialSave.Enabled = False
                    SerialGrid.AllowUserToAddRows = False
                End If
                _SF.ShowDialog()
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR : DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError keeps DataGridView from showing its default error dialog for cell value
    ''' problems. Such errors are dropped.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

End Class
