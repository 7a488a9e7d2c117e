' Views and edits special offers, which are rows of AllInvoices with FrmValue 21 plus their detail
' lines, and switches the form between a browse mode and an edit mode. On Shown, the form loads
' the user's permission string, fills LisNo with the branch's offers, and opens either the
' document requested through GetTypeAddj or the last one. Every move along LisNo goes through
' GetInvoiceShow: LoadDispayInvoices reads the header and grid, RecordCount sets the navigation
' buttons, and ArchiveFiles may lock editing. TbD is the one table that holds the bound grid lines
' for whichever offer is loaded. BtnSave.Enabled doubles as the edit-mode flag for closing, grid
' clicks and shortcut keys.
Imports System.Data.SqlClient
Partial Public Class FrmSpecialOffers
    Inherits Form

    ''' <summary>
    ''' The close prompt appears only while BtnSave is enabled, that is, in edit mode; any answer
    ''' other than Yes cancels the close. In browse mode the form closes without asking.
    ''' </summary>
    Private Sub FrmSpecialOffers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled = True Then
                Select Case MessageBox.Show(GetMsg("CloseFormN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    Case DialogResult.Yes
                    Case Else
                        e.Cancel = True
                        Exit Sub
                End Select
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSpecialOffers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' PermissionString must be loaded before BTNENABLEDTRUE, because that routine ends in
        ' SetThisFormPermissions, which reads it.
        PermissionString = GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "21", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            ' Assigning the requested number to LisNo.Text is how the matching entry is selected.
            ' The test below checks that the text really took and that a SelectedValue came back,
            ' and otherwise falls back to the last record.
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(GetMsg("NotShowInvoie"), GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Both request values are cleared after the first load, so later navigation neither
        ' re-requests this document nor re-highlights ItemDocRNo in other offers.
        DocNoR = ""
        ItemDocRNo = ""
        Exit Sub

    End Sub
    ''' <summary>
    ''' The offer code is always taken from LisNo.SelectedValue, so callers move the list first and
    ''' then call this. An exception in any step skips the steps after it.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ArchiveFiles()
        ' When FYear is True, all five editing buttons are turned off. Navigation and printing
        ' stay available.
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This runs after BTNENABLEDTRUE has switched these buttons on, so a missing permission always
    ''' wins over browse mode.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmSpecialOffers_BtnNew)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmSpecialOffers_BtnEdit)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmSpecialOffers_BtnDelete)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmSpecialOffers_BtnPrint)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmSpecialOffers_BtnSearch)
    End Sub
    ''' <summary>
    ''' Only stores the two values. The Shown handler consumes them, so this has to be called before
    ''' the form is shown.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Only the first matching header row is read. When none matches, the header controls keep the
    ''' previous offer's values, while the grid is still reloaded for TxtID.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim NormalCol As String = ""
            Using SqlCon = New SqlConnection(SqlConstring)
                SqlCon.Open()
                Using SqlCom As SqlCommand = New SqlCommand("Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=21 and InvoiceCode=@InvoiceCode", SqlCon)
                    SqlCom.Parameters.AddWithValue("@BranchID", BranchID)
                    SqlCom.Parameters.AddWithValue("@FinancialID", FinancialID)
                    SqlCom.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    Using sdr As SqlDataReader = SqlCom.ExecuteReader
                        If sdr.Read() = True Then
                            TxtID.Text = sdr.Item("InvoiceCode").ToString
                            TxtInvoiceNo.Text = sdr.Item("InvoiceID").ToString
                            DTInvoice.Text = sdr.Item("DateGr").ToString
                            TxtTime.Text = sdr.Item("TimeIN").ToString
                            DTTo.Text = sdr.Item("DateEnd").ToString
                            TxtToTime.Text = sdr.Item("TimeDelivery").ToString
                            TxtNameSp.Text = sdr.Item("Note").ToString
                            ' A PayType that is not a valid index of CmbTypeInvoice leaves the
                            ' combo with no selection, and the grid and totals still reload.
                            Dim PayIdx As Integer = Val(sdr.Item("PayType").ToString)
                            ' Val gives a Double that is truncated into PayIdx. With two items, a
                            ' PayType of "2" fails the range test and clears the selection.
                            If PayIdx >= 0 AndAlso PayIdx < CmbTypeInvoice.Items.Count Then
                                CmbTypeInvoice.SelectedIndex = PayIdx
                            Else
                                CmbTypeInvoice.SelectedIndex = -1
                            End If
                            ' Val turns an empty or non-numeric field into 0.
                            TxtPriceIn.Text = Val(sdr.Item("PofitInvoice").ToString)
                            TxtQtyIn.Text = Val(sdr.Item("BonusPercent").ToString)
                            ' Unlike PayType, this index has no range check. An out-of-range value
                            ' throws into the Catch below, which shows the message and empties the
                            ' grid table.
                            CmbPrice.SelectedIndex = Val(sdr.Item("UpdatePrice").ToString)
                            UserOldNo = sdr.Item("UserID").ToString
                            ' Barcode printing is offered only when the offer type is index 0.
                            If CmbTypeInvoice.SelectedIndex = 0 Then
                                BtnPrintBarcodeOffer.Enabled = True
                            Else
                                BtnPrintBarcodeOffer.Enabled = False
                            End If
                            ' PostGaid puts the saving user's name into the form title.
                            PostGaid(sdr.Item("UserID").ToString)
                        End If
                    End Using
                End Using
            End Using
            ' These run after the connection is closed. SelectFirstRowByItemNo must come after
            ' FillGridAdju because it searches the rows just bound.
            FillGridAdju()
            FillData()
            SelectFirstRowByItemNo(ItemDocRNo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            TbD.Clear()
            FillData()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first grid row whose ItemID text equals itemNo exactly, then selects it and
    ''' scrolls to it. An empty itemNo does nothing.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(ByVal itemNo As String)
        Try

            If String.IsNullOrEmpty(itemNo) Then Return

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For
                If row.Cells("ItemID").Value IsNot Nothing AndAlso
               row.Cells("ItemID").Value.ToString() = itemNo Then

                    DGVINVOICE.ClearSelection()
                    row.Selected = True

                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index

                        Try
                            ' CurrentCell throws when the cell cannot become current, for example
                            ' when it lies in a hidden column. That failure is kept local, so the
                            ' row stays selected and scrolled either way.
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex As Exception
                        End Try
                    End If

                    Exit For

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads an offer's header from a given branch. Unlike LoadDispayInvoices, it leaves TxtID,
    ''' TxtInvoiceNo, UserOldNo and the barcode button untouched, and it fills the grid by code
    ''' alone.
    ''' </summary>
    Private Sub LoadDispayInvoicesBranch(ByVal IDR As String, ByVal BrIDR As String)
        Try
            Dim NormalCol As String = ""
            Using SqlCon = New SqlConnection(SqlConstring)
                SqlCon.Open()
                Using SqlCom As SqlCommand = New SqlCommand("Select * from AllInvoices where FinancialID=@FinancialID and FrmValue=21 and InvoiceCode=@InvoiceCode and BranchID=@BranchID", SqlCon)
                    SqlCom.Parameters.AddWithValue("@FinancialID", FinancialID)
                    SqlCom.Parameters.AddWithValue("@InvoiceCode", IDR)
                    SqlCom.Parameters.AddWithValue("@BranchID", BrIDR)
                    Using sdr As SqlDataReader = SqlCom.ExecuteReader
                        If sdr.Read() = True Then
                            DTInvoice.Text = sdr.Item("DateGr").ToString
                            TxtTime.Text = sdr.Item("TimeIN").ToString
                            DTTo.Text = sdr.Item("DateEnd").ToString
                            TxtToTime.Text = sdr.Item("TimeDelivery").ToString
                            TxtNameSp.Text = sdr.Item("Note").ToString
                            ' The string is converted implicitly to an index, so a non-numeric
                            ' PayType throws and the remaining steps are skipped silently.
                            CmbTypeInvoice.SelectedIndex = sdr.Item("PayType").ToString
                            TxtPriceIn.Text = Val(sdr.Item("PofitInvoice").ToString)
                            TxtQtyIn.Text = Val(sdr.Item("BonusPercent").ToString)
                            CmbPrice.SelectedIndex = Val(sdr.Item("UpdatePrice").ToString)
                        End If
                    End Using
                End Using
            End Using
            FillGridBranch(IDR)
            FillData()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reloads TbD with the detail lines of the offer in TxtID for this branch. The language picks
    ''' which name column feeds both ItemName and the offered item's ItemNameSp.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim NormalCol As String = ""
        If currentLanguage = "ar-Sa" Then
            NormalCol = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            NormalCol = "ItemNameEng"
        End If
        ' ItemIDA and ItemNameA come back as empty strings on every row. ItemNameSp is looked up
        ' per line from Items by ItemSpID.
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,'' as ItemIDA,'' as ItemNameA,ItemID,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxDetails,TaxPerItem,ItemSpID,UnitSpID,QuantitySpFull," & NormalCol & " as ItemName,(SELECT " & NormalCol & " FROM Items WHERE ItemID = dbo.ViewAllInvoice_InvoiceDetails.ItemSpID) AS ItemNameSp  from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=@BranchID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        ' The command builder lets the adapter derive insert, update and delete commands from this
        ' select, for writing TbD back later.
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing first keeps the previous offer's lines from remaining in TbD alongside the new
        ' ones.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    Private Sub FillGridBranch(ByVal ID As String)
        Dim NormalCol As String = ""
        If currentLanguage = "ar-Sa" Then
            NormalCol = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            NormalCol = "ItemNameEng"
        End If
        ' Reads AllInvoicesDetails directly and filters on the invoice code only. Both item names
        ' are looked up from Items.
        Ad = New SqlDataAdapter("Select ID,'' as ItemIDA,'' as ItemNameA,AllInvoicesDetails.*,(SELECT  " & NormalCol & " FROM Items WHERE ItemID = dbo.AllInvoicesDetails.ItemSpID) AS ItemNameSp,(SELECT  " & NormalCol & " FROM Items WHERE ItemID = dbo.AllInvoicesDetails.ItemID) AS ItemName from AllInvoicesDetails where InvoiceCode =@InvoiceCode", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", ID)
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' RecordCount disables First and Previous at index 0, and Next and Last at the final index.
    ''' That is what keeps these index steps inside the list.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' With an empty list, this sets index -1, and GetInvoiceShow then loads with no selection.
        ' RecordCount shows 0 of 0 and clears the controls.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Example: with 5 offers and index 0, the label is built from 1 and 5, First and Previous are
    ''' off, and Next and Last are on. With 0 offers, CLEARDATA also runs.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim intcurrent As Integer
            Dim enableprevious As Boolean = False
            Dim enablenext As Boolean = False
            'Get total Number of records
            Dim Reccnt As Integer = LisNo.Items.Count
            'Get current record position
            intcurrent = LisNo.SelectedIndex + 1
            'display current record position and total numbers of records
            RECORDSLABEL.Text = GetMsg("FromN") + intcurrent.ToString() + GetMsg("ToN") + Reccnt.ToString()
            If LisNo.SelectedIndex > 0 Then enableprevious = True
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then enablenext = True
            BtnFirst.Enabled = enableprevious
            BtnPrevious.Enabled = enableprevious
            BtnNext.Enabled = enablenext
            BtnLast.Enabled = enablenext
            If Reccnt = 0 Then
                CLEARDATA()
            End If
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Used by edit mode so the list cannot be moved while an offer is being changed.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    Private Sub TxtDiscountItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountItems.KeyPress
        ' Allows digits (48–57), '.', Backspace and '%' (37) in the discount box. Any other key is
        ' swallowed.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        ElseIf Asc(e.KeyChar) = 37 Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The same filter as the discount box but without '%', shared by the quantity and price boxes.
    ''' </summary>
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress, TxtQtyBouns.KeyPress, TxtPrice.KeyPress, TxtQtyIn.KeyPress, TxtPriceIn.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' TxtQtyFill gets the unit's Qty from UnitsItems for the chosen item, unit and branch,
        ' with empty results becoming 0.
        TxtQtyFill.Text = Val(GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        ' Type 0 prices the main item's unit, and any other type prices the offered item's unit.
        ' Either price is rounded to 4 decimals.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            TxtPrice.Text = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
        Else
            TxtPrice.Text = Math.Round(Val(PricsItems(CmbItemSpNo.Text, CmbUnitSpName.SelectedValue, BranchID, 0)), 4)
        End If
    End Sub
    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Grid clicks do nothing outside edit mode.
            If BtnSave.Enabled = False Then
                Exit Sub
            End If

            DeleteROW = ""
            ' DeleteROW keeps the clicked row index as text and is converted back when indexing
            ' Rows.
            DeleteROW = e.RowIndex.ToString
            If e.ColumnIndex = DGVINVOICE.Columns.Item("Delete").Index Then
                Select Case MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    Case DialogResult.Yes
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                    Case Else
                        Exit Sub
                End Select
            Else
                ' Any other column loads the current line into the editor, and TxtIDDe keeps the
                ' line's ID.
                TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                ' The Leave handler runs after the item number is set and before UnitID is
                ' assigned, so whatever it loads for that item is in place first.
                CmbItemNo_Leave(sender, e)
                CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                TxtQtyBouns.Text = DGVINVOICE.CurrentRow.Cells("QuantityBouns").Value.ToString
                TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                TxtDiscountItems.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
                CmbItemSpNo.Text = DGVINVOICE.CurrentRow.Cells("ItemspID").Value.ToString
                CmbItemSpNo_Leave(sender, e)
                CmbUnitSpName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitspID").Value.ToString
                ' The batch list for the offered item and warehouse is filled before its value is
                ' selected; the same ordering reason applies to CmbItemSpNo_Leave above.
                GetBatchNo(CmbItemSpNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNoSp)
                CmbBatchNoSp.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                TxtQty.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog for cell format or
    ''' binding errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch er As Exception
            Dim ssss As String = er.ToString
        End Try
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        'msg.Msg = 256 The user pressed a key
        'msg.Msg = 260 The user pressed a key and this key must be pressed with the ALT key to produce a symbol
        If msg.Msg <> 260 And msg.Msg <> 256 Then
            ' Only key-down messages reach the shortcut table below.
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        Select Case keyData
            'Shortkeys in all pages
            'F2-->New, F3-->Edit, F4-->Print, F5-->Record, F6-->Undo, F7-->Find , F8-->Delete
            Case Keys.F2
                If BtnNew.Enabled = True Then
                    NEWRECORD()
                End If
                ' The key is reported as handled even when its button is disabled, so a disabled
                ' shortcut does nothing.
                Return True
            Case Keys.F3
                If BtnEdit.Enabled = True Then
                    BTNEDITRECORD()
                End If
                Return True
            Case Keys.F4
                If BtnPrint.Enabled = True Then
                    BTNPRINTED()
                End If
                Return True
            Case Keys.F5
                If BtnSave.Enabled = True Then
                    BTNSAVEANDUPDATERECORD()
                End If
                Return True
            Case Keys.F6
                If BtnUndo.Enabled = True Then
                    BTNUNDORECORD()
                End If
                Return True
            Case Keys.F7
                If BtnFind.Enabled = True Then
                    BTNFINDRECORD()
                End If
                Return True
            Case Keys.F8
                If BtnDelete.Enabled = True Then
                    DELETERECORDmESSGE()
                End If
                Return True
            Case Keys.Escape
                ' In edit mode, BtnExit is off but BtnSave is on, so Escape still closes, and
                ' FormClosing then asks for confirmation.
                If BtnSave.Enabled = True Or BtnExit.Enabled = True Then
                    Me.Close()
                End If
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Browse mode: editing buttons on, save and undo off, grid filling the form, and all text and
    ''' combo boxes disabled. SetThisFormPermissions runs last so it can switch buttons back off.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnSearch.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnPrintBarcodeOffer.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Edit mode: save and undo on, navigation and other actions off, and the grid docked at the
    ''' bottom without headers.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnSearch.Enabled = True
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnPrintBarcodeOffer.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' This can only make TxtInvoiceNo read-only, never writable. NEWRECORD sets ReadOnly False
        ' just before calling this, so the permission check has the last word.
        If ClsPer.HasPermission(PermissionString, Pm.FrmPurchaseInvoices_TxtNo) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        ' DTInvoice is handled here on its own, because EnableTrueTextBox only toggles TextBox and
        ' ComboBox controls.
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, Pm.FrmPurchaseInvoices_TxtDocDate)
    End Sub

    ''' <summary>
    ''' Recurses into each child before testing its type, so boxes inside panels and group boxes are
    ''' reached at any depth.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each control As Control In root.Controls
            EnableFalseTextBox(control)
            If TypeOf control Is TextBox Then
                DirectCast(control, TextBox).Enabled = False
            End If
            If TypeOf control Is ComboBox Then
                DirectCast(control, ComboBox).Enabled = False
            End If
        Next control
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each control As Control In root.Controls
            EnableTrueTextBox(control)
            If TypeOf control Is TextBox Then
                DirectCast(control, TextBox).Enabled = True
            End If
            If TypeOf control Is ComboBox Then
                DirectCast(control, ComboBox).Enabled = True
            End If
        Next control
    End Sub
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            ' The title changes only when an invoice number is shown, and it keeps its old text
            ' otherwise.
            If TxtInvoiceNo.Text <> "" Then Text = GetMsg("SpecialOffers") + " | " + GetMsg("UserName") + " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' Starts a blank offer. Lines and fields are cleared, new code and number are fetched from
    ''' MaxRecord2 and MaxRecord8, and both periods start at the current date and time.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TbD.Clear()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 21, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            DTTo.Text = Format(Now, "yyyy/MM/dd")
            TxtToTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            ' BtnEnableFalse comes after ReadOnly is set to False, so its permission check can
            ' still make the number read-only.
            BtnEnableFalse()
            TxtInvoiceNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemSpNo.Text = ""
            CmbItemSpName.Text = ""
            TxtInvoiceNo.SelectAll()
            CmbTypeInvoice.SelectedIndex = 0
            ' If CmbBatchNo has no items, this throws, and the steps after it are skipped without
            ' a message.
            CmbBatchNo.SelectedIndex = 0
            GetTypeOffer()
            CmbPrice.SelectedIndex = 0
            PostGaid(UserLoginID)
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears only the form's direct children. Boxes nested in containers keep their text, unlike
    ''' the recursive enable and disable helpers.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If

        Next
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Saving needs both Validations to pass and at least one grid row; otherwise the user is
        ' told to enter items.
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Type 0 reads the user's DiscountCash and type 1 reads DiscountCredit. Any other index falls
    ''' through and the function returns Nothing.
    ''' </summary>
    Public Function GETPERCENTINVOICEUSER()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            Return DiscountUser(UserLoginID, "DiscountCash", 0)
        ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
            Return DiscountUser(UserLoginID, "DiscountCredit", 1)
        End If
    End Function

End Class
