' Handles item lookup and keyboard navigation for a production order form, and saves the order's
' expense lines. Leaving the item number or item name field resolves the other field in the
' current language and fills the unit and warehouse combos. If that fails, it falls back to a
' barcode lookup or to the FrmSearchItemsAll dialog, and each row picked there is fed back through
' CmbItemNo_Leave and BtnAddItem_Click. The KeyUp handlers move focus along a fixed order of
' fields on Enter, and some open the search dialog on Ctrl. The shared DeleteROW field is set
' while an expense row is removed, and SearchAutoItem moves the main grid's selection only while
' it is empty.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports PointOfSales.Master
Imports BasicData

Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves the typed item number to a name, or treats it as a barcode or search text, then
    ''' loads the unit and warehouse combos and moves the main grid to any existing line for the
    ''' item. All errors are swallowed by the Catch.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave

        Try
            ' Empty text skips the lookup, but SearchAutoItem still runs below.
            If CmbItemNo.Text.Trim <> "" Then
                Dim StrItemName As String = ""
                ' Only the "ar-Sa" and "en-Us" culture strings are handled. For any other value
                ' StrItemName stays empty, so even a known item number goes down the barcode and
                ' search path.
                If currentLanguage = "ar-Sa" Then
                    StrItemName = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                Else
                    If currentLanguage = "en-Us" Then
                        StrItemName = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                    End If
                End If

                If StrItemName = "" Then
                    ' Both branches commit the unit afterwards. The first call's return value is
                    ' ignored, while the second commits the unit only when GetBarcodeUnitItems
                    ' returns True.
                    If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        Call CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            Call CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            ' Neither barcode route matched, so the search dialog opens with the
                            ' typed number as its starting filter.
                            Dim Frm As New FrmSearchItemsAll
                            Frm.GETITEMSNO("", CmbItemNo.Text)
                            Frm.ItemType = 5
                            Frm.ShowDialog()
                            ' Each row chosen in the dialog is replayed as if typed. The number is
                            ' set, this method runs again to refill the combos, then unit,
                            ' warehouse, batch and quantity are overwritten and the line is added.
                            ' The selections must come after the recursive call, because that call
                            ' refills the combos and would reset them.
                            If Frm.TbI.Tables("T").Rows.Count > 0 Then
                                For i = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                                    Me.CmbItemNo.Text = Frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                                    Call CmbItemNo_Leave(sender, e)
                                    Me.CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                                    Me.CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                                    Me.CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                                    ' Val reads the leading number, so "2.5" gives 2.5 and blank
                                    ' text gives 0.
                                    Me.TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                                    Call BtnAddItem_Click(sender, e)
                                Next
                            Else
                                ' Nothing was picked and no single item was returned, so focus
                                ' goes back to the number field.
                                If Frm.ItemSearchNo.Trim = "" Then
                                    Me.CmbItemNo.Focus()
                                Else
                                    Me.CmbItemNo.Text = Frm.ItemSearchNo
                                    Me.CmbItemName.Text = Frm.ItemSearchName
                                    Me.CmbItemNo.Focus()
                                    Me.CmbUnitName.Focus()
                                    Me.CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                                    Me.CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                                End If
                            End If
                        End If
                    End If
                Else
                    ' A name was found. The unit and warehouse combos are then filled for this
                    ' item and the current BranchID, using the column for the active language.
                    Me.CmbItemName.Text = StrItemName
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    Else
                        If currentLanguage = "en-Us" Then
                            FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                        End If
                    End If
                    ' A non-"0" WarehousePosID pins the warehouse combo to that value and stops
                    ' the user from changing it.
                    If WarehousePosID <> "0" Then
                        Me.CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' Both commit handlers run only after the combos are filled, so they see the
                    ' refreshed lists.
                    Call CmbUnitName_SelectionChangeCommitted(sender, e)
                    Call CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            ' Runs on every path, including empty text, so the grid follows the current item
            ' number.
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row index, as text, of the first DGVINVOICE row whose ItemID cell equals It, or
    ''' "" when no row matches. For example, a match in the third row returns "2".
    ''' </summary>
    Public Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.Cells("ItemID").Value = It Then
                    IsValis = r.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Selects column 1 of the main grid's line for the current item number. It does nothing while
    ''' DeleteROW holds a value, which happens during an expense row delete.
    ''' </summary>
    Public Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        ' If no row matches, IsValis returns "" and CInt throws. The Catch then
                        ' leaves the current cell as it was.
                        DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the interface language when the item name or note
    ''' field gains focus.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus, TxtNote.GotFocus
        If currentLanguage = "ar-Sa" Then
            SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CmbItemNo_Leave with name and number swapped. The name is resolved to an item
    ''' number and then the same combo filling and replay of search results follow.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim StrItemNo As String = ""
                If currentLanguage = "ar-Sa" Then
                    StrItemNo = GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                Else
                    If currentLanguage = "en-Us" Then
                        StrItemNo = GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                    End If
                End If

                ' No item has this name, so the search dialog opens with the name as filter. It
                ' has no barcode fallback, unlike the number field.
                If StrItemNo = "" Then
                    Dim Frm As New FrmSearchItemsAll
                    Frm.GETITEMSNO(Me.CmbItemName.Text, "")
                    Frm.ItemType = 5
                    Frm.ShowDialog()
                    If Frm.TbI.Tables("T").Rows.Count > 0 Then
                        ' Same replay as in CmbItemNo_Leave. CmbItemNo_Leave must run before the
                        ' unit, warehouse and batch are set, because it refills those combos.
                        For i = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                            Me.CmbItemNo.Text = Frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            Call CmbItemNo_Leave(sender, e)
                            Me.CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            Me.CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            Me.CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            Me.TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            Call BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If Frm.ItemSearchNo.Trim = "" Then
                            Me.CmbItemName.Focus()
                        Else
                            Me.CmbItemNo.Text = Frm.ItemSearchNo
                            Me.CmbItemName.Text = Frm.ItemSearchName
                            Me.CmbItemNo.Focus()
                            Me.CmbUnitName.Focus()
                            Me.CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                            Me.CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                        End If
                    End If
                Else
                    ' Writing the number back keeps both fields in step before the combos are
                    ' filled from it.
                    Me.CmbItemNo.Text = StrItemNo
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    Else
                        If currentLanguage = "en-Us" Then
                            FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                        End If
                    End If
                    If WarehousePosID <> "0" Then
                        Me.CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If

                    Call CmbUnitName_SelectionChangeCommitted(sender, e)
                    Call CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the date picker when it is enabled, otherwise straight to the invoice type.
    ''' On Error Resume Next makes a failed focus call pass silently.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    Me.CmbTypeInvoice.Focus()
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
    ''' On Enter, a batch combo with a single entry is hidden and the quantity field takes focus.
    ''' With more than one entry, the batch combo is shown and focused.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    Me.TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    Me.CmbBatchNo.Focus()
                End If
            ' Ctrl toggles the batch label and combo by hand. Focus moves only when they are
            ' shown.
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    Me.CmbBatchNo.Focus()
                End If
        End Select
    End Sub
    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Wired to CmbStats.KeyUp, not to a payments control. Enter moves on to the cost center.
    ''' </summary>
    Private Sub CmbPayments_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbStats.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCostCenter.Focus()
        End Select
    End Sub

    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on an empty name keeps focus here, so the user cannot skip the item.
                If CmbItemName.Text.Trim = "" Then Me.CmbItemName.Focus() : Exit Sub
                Me.CmbUnitName.Focus()
            ' Ctrl opens the search dialog with the typed name and handles its result like
            ' CmbItemName_Leave. An empty name does nothing.
            Case Keys.ControlKey
                If CmbItemName.Text.Trim = "" Then Exit Sub
                Dim Frm As New FrmSearchItemsAll
                Frm.GETITEMSNO(Me.CmbItemName.Text, "")
                Frm.ItemType = 5
                Frm.ShowDialog()
                If Frm.TbI.Tables("T").Rows.Count > 0 Then
                    For i = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                        Me.CmbItemNo.Text = Frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                        Call CmbItemNo_Leave(sender, e)
                        Me.CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                        Me.CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                        Me.CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                        Me.TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                        Call BtnAddItem_Click(sender, e)
                    Next
                Else
                    If Frm.ItemSearchNo.Trim = "" Then
                        Me.CmbItemName.Focus()
                    Else
                        Me.CmbItemNo.Text = Frm.ItemSearchNo
                        Me.CmbItemName.Text = Frm.ItemSearchName
                        Me.CmbUnitName.Focus()
                        Me.CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                        Me.CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                    End If
                End If
        End Select
    End Sub
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val gives 0 for blank or non-numeric text, so "abc", "0" and "-1" all keep focus
                ' here. Only a positive quantity moves focus to the add button.
                If Val(Me.TxtQty.Text) <= 0 Then
                    Me.TxtQty.Focus()
                    Exit Sub
                End If
                Me.BtnAddItem.Focus()
        End Select
    End Sub
    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Text that GetUnitBarcode reports as 1 moves on at once. Other text must be
                ' non-empty before focus moves on.
                If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    Me.CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then Me.CmbItemNo.Focus() : Exit Sub
                    Me.CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                ' Ctrl searches by item number and replays the dialog's rows through
                ' CmbItemNo_Leave and BtnAddItem_Click, as the leave handler does.
                If CmbItemNo.Text.Trim = "" Then Exit Sub
                Dim Frm As New FrmSearchItemsAll
                Frm.GETITEMSNO("", CmbItemNo.Text)
                Frm.ItemType = 5
                Frm.ShowDialog()
                If Frm.TbI.Tables("T").Rows.Count > 0 Then
                    For i = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                        Me.CmbItemNo.Text = Frm.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                        Call CmbItemNo_Leave(sender, e)
                        Me.CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                        Me.CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                        Me.CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                        Me.TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                        Call BtnAddItem_Click(sender, e)
                    Next
                Else
                    If Frm.ItemSearchNo.Trim = "" Then
                        Me.CmbItemNo.Focus()
                    Else
                        Me.CmbItemNo.Text = Frm.ItemSearchNo
                        Me.CmbItemName.Text = Frm.ItemSearchName
                        Me.CmbUnitName.Focus()
                        Me.CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                        Me.CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                    End If
                End If

        End Select
    End Sub
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' When the warehouse is locked by WarehousePosID, Enter skips the warehouse combo
                ' and goes to the quantity.
                If CmbWarehoseName.Enabled Then
                    Me.CmbWarehoseName.Focus()
                Else
                    Me.TxtQty.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Requires an invoice number before calling NEWRECORD1. Otherwise it shows a message and
    ''' returns.
    ''' </summary>
    Private Sub RepetInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRepetInvoice.Click
        If Me.TxtInvoiceNo.Text.Trim = "" Then
            MessageBox.Show(GetMsg("SelectRepInvoiceN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        NEWRECORD1()
    End Sub

    ''' <summary>
    ''' Opens the receive production report as a child of the same MDI parent, with the current
    ''' invoice number already in its start field.
    ''' </summary>
    Private Sub TSDeliveryReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSDeliveryReport.Click
        Dim Frm As New FrmReportOfReciveProduction
        Frm.MdiParent = Me.MdiParent
        Frm.TxtFromPNo.Text = TxtInvoiceNo.Text
        Frm.Show()
    End Sub

    Private Sub CmbStats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbStats.SelectedIndexChanged

        Try
            Dim Cv As New ColorConverter
            Dim Coo As String = ""
            ' The MNotes value of the MainData row for the selected status code is read as a color
            ' name. For example, "Red" or "#FF0000" converts to that color, while an empty value
            ' gives white.
            Coo = GetEnter4("MainData", "MNotes", "MDCode", CStr(CmbStats.SelectedValue))
            If Coo <> "" Then
                LblCo.BackColor = CType(Cv.ConvertFromString(Coo), Color)
            Else
                LblCo.BackColor = Color.White
            End If
        Catch ex As Exception
            ' Text that ColorConverter cannot parse throws, and the label falls back to white.
            LblCo.BackColor = Color.White
        End Try
    End Sub
    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub


#Region "Expenses Express"
    ''' <summary>
    ''' Deletes every ExpensesProduction row for the order in TxtID and the current BranchID. It
    ''' runs outside a transaction and swallows any error.
    ''' </summary>
    Public Sub DeleteExpress()
        Dim Insert1 As Integer
        Dim Conn As New SqlConnection
        Conn.ConnectionString = SqlConstring
        If Conn.State = ConnectionState.Closed Then Conn.Open()
        Dim Com As New SqlCommand
        Com.Connection = Conn
        Com.CommandType = CommandType.Text
        Try
            Com.CommandText = "Delete From ExpensesProduction where InvoiceCode=@InvoiceCode and BranchID=@BranchID"
            ' TxtID text is converted to an integer when the command runs. Non-numeric text
            ' throws, the error is swallowed, and nothing is deleted.
            Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = TxtID.Text
            Com.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
            Insert1 = Com.ExecuteNonQuery()
            If Insert1 > 0 Then
            End If
        Catch ex As Exception
        End Try
        ' The command and connection are closed on both the success and error paths, since the Try
        ' swallows errors.
        Com.Dispose()
        Conn.Close()
    End Sub
    ''' <summary>
    ''' Replaces the order's expense lines with the rows now in DGVINVOICEE. It deletes the old rows
    ''' and inserts the new ones in one transaction, so a failure leaves the stored lines unchanged.
    ''' </summary>
    Public Sub SaveRecordExpress()
        Dim Insert1 As Integer
        Dim Conn As New SqlConnection
        Conn.ConnectionString = SqlConstring
        If Conn.State = ConnectionState.Closed Then Conn.Open()
        Dim Com As New SqlCommand
        Dim Trans As SqlTransaction
        Com.Connection = Conn
        ' The delete and all inserts share this transaction, so an insert failure also undoes the
        ' delete.
        Trans = Conn.BeginTransaction
        Com.Transaction = Trans
        Com.CommandType = CommandType.Text

        Try
            ' Deleting first lets the same order be saved again without duplicate lines.
            Com.CommandText = "Delete From ExpensesProduction where InvoiceCode=@InvoiceCode and BranchID=@BranchID"
            Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = TxtID.Text
            Com.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
            Insert1 = Com.ExecuteNonQuery()
            ' The insert needs a different parameter list, so the delete's parameters are cleared.
            Com.Parameters.Clear()
            Com.CommandText = "Insert Into ExpensesProduction ([CostNo],[CostPerValue],[CostAmount],[CostNotes],[InvoiceCode],[BranchID]) Values (@CostNo,@CostPerValue,@CostAmount,@CostNotes,@InvoiceCode,@BranchID)"
            ' The parameters are added once and their values are replaced for each row. Indices 0
            ' to 5 below depend on this exact order.
            Com.Parameters.Add("@CostNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Com.Parameters.Add("@CostPerValue", SqlDbType.Float).Direction = ParameterDirection.Input
            Com.Parameters.Add("@CostAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            Com.Parameters.Add("@CostNotes", SqlDbType.NText).Direction = ParameterDirection.Input
            Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            For Each Row As DataGridViewRow In Me.DGVINVOICEE.Rows
                If Row.IsNewRow = True Then Continue For
                ' Val returns 0 for blank or non-numeric text, so such rows are skipped like zero
                ' amounts. A cell whose Value is Nothing is read as empty text.
                If Val(Convert.ToString(Row.Cells("Amount").Value)) <= 0 Then Continue For
                ' A blank CostNo cell makes ToString throw. The whole save is then rolled back,
                ' including the delete.
                Com.Parameters(0).Value = Row.Cells("CostNo").Value.ToString
                Com.Parameters(1).Value = Val(Convert.ToString(Row.Cells("CostPercent").Value))
                ' Amount is stored as its numeric value, so "12.5" is saved as 12.5.
                Com.Parameters(2).Value = Val(Convert.ToString(Row.Cells("Amount").Value))
                Com.Parameters(3).Value = Convert.ToString(Row.Cells("Notes").Value)
                Com.Parameters(4).Value = TxtID.Text
                Com.Parameters(5).Value = BranchID
                ' Insert1 keeps only the count of the last insert. The check after the commit has
                ' no effect either way.
                Insert1 = Com.ExecuteNonQuery()
            Next
            Trans.Commit()
            If Insert1 > 0 Then
            End If
        Catch ex As Exception
            ' On any error the delete and inserts are undone and the message is shown to the user.
            Trans.Rollback()
            MessageBox.Show(ex.Message)
        End Try
        Com.Dispose()
        Conn.Close()

    End Sub

    ''' <summary>
    ''' A click on the DelE column removes that expense line. DeleteROW holds the row index during
    ''' the delete, which stops SearchAutoItem from moving the main grid.
    ''' </summary>
    Private Sub DGVINVOICEE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICEE.CellClick
        Try
            If e.ColumnIndex = DGVINVOICEE.Columns("DelE").Index Then
                DeleteROW = e.RowIndex.ToString
                ' The grid is bound to TbE: the line goes from TbE (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICEE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                ' DeleteROW is cleared so later item lookups can move the main grid's selection
                ' again.
                DeleteROW = ""
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each time rows are added, the serial numbers and colors of the expense grid are rebuilt from
    ''' the top.
    ''' </summary>
    Private Sub DGVINVOICEE_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICEE.RowsAdded
        Try
            ' Numbering starts at 1 and counts only real rows, because the new-row placeholder is
            ' skipped.
            Dim m As Integer = 1
            For Each dr As DataGridViewRow In DGVINVOICEE.Rows
                If dr.IsNewRow = True Then Continue For
                ' A row whose CostName is the line of equals signs is painted white and ends the
                ' loop. Rows after it keep their old colors and serial numbers.
                If dr.Cells("CostName").Value = "================" Then
                    dr.DefaultCellStyle.BackColor = Color.White : Exit For
                End If
                ' CostStats equal to 1 marks the row pink. For example, with three rows where only
                ' the second has CostStats 1, SE becomes 1, 2, 3 and only row 2 is pink.
                If Val(dr.Cells("CostStats").Value) = 1 Then
                    dr.DefaultCellStyle.BackColor = Color.Pink
                Else
                    dr.DefaultCellStyle.BackColor = Color.White
                End If
                dr.Cells("SE").Value = m
                m += 1
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
