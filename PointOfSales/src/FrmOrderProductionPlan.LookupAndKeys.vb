' Handles the lookup and keyboard side of the order production plan form. It prints the plan
' report, turns what the user types into the item number or item name box into a concrete item
' with its unit, warehouse and batch lists, and moves focus between the entry fields when Enter is
' pressed. Item resolution tries, in order, a direct Items lookup, then a unit barcode or batch
' number match, then the search dialog. Dialog rows are fed back one at a time through
' CmbItemNo_Leave and BtnAddItem_Click. Every step reads the shared BranchID, currentLanguage and
' WarehousePosID, and lists must be filled before their SelectedValue is set.
Imports System.Data.SqlClient
Imports BasicData

Partial Public Class FrmOrderProductionPlan
    Inherits Form

    ''' <summary>
    ''' Builds the report query for the invoice code in TxtID, then opens the report form and
    ''' records the print through UpdateCopayInNo. The function sets no return value, so callers get
    ''' Nothing.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim sql As String = ""
            Dim sqlCommand As String = ""
            Dim ds As New Reports.DSReport
            ' QuantityAv is the stock on hand in whole full units, floored. NetDetails is that
            ' figure minus the ordered Quantity. For example, with 25 on hand, QuantityFull 12 and
            ' Quantity 3, floor(25/12)=2 and NetDetails is 2-3=-1. Only NetDetails wraps the
            ' subquery in isnull, so with no Quantity row it becomes -Quantity while QuantityAv
            ' stays null. The CmbStats text becomes the literal column TypeProduction, with quotes
            ' doubled so they cannot end the string.
            sql = "Select InvNo as InvoiceID,ItemID,ItemName,ItemNameEng,Unit,UnitEng,DueDate,DateEnd,N'" & CmbStats.Text.Replace("'", "''") & "' as TypeProduction,Quantity," & _
                "floor((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID  and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & ")/QuantityFull) as QuantityAv,floor(isnull((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & "),0)/QuantityFull)-Quantity as NetDetails,ProductItem from dbo.ViewAllInvoice_InvoiceDetails where " & _
                " FinancialID= " & FinancialID & " and BranchID=" & BranchID & " and InvoiceCode=" & Val(TxtID.Text) & " Order By ID"

            Dim ReportName As String = ""
            ' The Arabic and English layouts are separate .rpt files beside the executable, and
            ' any other language selects no file.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ProductionDetialOrderPlan.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ProductionDetialOrderPlanEng.rpt"
            End If
            Dim cls As New Reports.ClsReport
            ' The table name passed here matches the view the query reads from.
            cls.SetvaluesForReport(sql, ds, ReportName, "ViewAllInvoice_InvoiceDetails")
            Dim frm As New Reports.FrmMainReport
            ' TxtID.Text is handed to the report form alongside the query built from the same box.
            frm.GetValue(2, 0, TxtID.Text, "", "")
            frm.Show()
            ' This runs only if every earlier step succeeded. An exception anywhere above skips it
            ' and is reported by the Catch.
            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "27")
        Catch ex As Exception
            ' The error is only shown, so the caller continues as if printing had finished.
            MsgBox(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Suppressing Enter on these two controls stops the keypress from reaching the control. Moving
    ''' focus on Enter is done separately in their KeyUp handlers.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbStats.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Lets through only Enter (13), NUL (0), Backspace (8) and digits. For example, typing 'A'
        ' is marked Handled and never reaches the box.
        If Not Asc(e.KeyChar) = 13 AndAlso Not Asc(e.KeyChar) = 0 AndAlso Not Asc(e.KeyChar) = 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Looks up the text in CmbItemNo as a unit barcode when Ty is "0", and as a batch number
    ''' otherwise. On a match it fills the item, unit, warehouse and batch controls and returns
    ''' True. Any exception is swallowed, so a failure normally shows up as a False result.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Dim myConnection As SqlConnection = New SqlConnection
        Try
            ' Starting at False means a missing row or an early exception reports no match.
            GetBarcodeUnitItems = False
            myConnection.ConnectionString = SqlConstring
            Dim myCommand As New SqlCommand
            myCommand.Connection = myConnection
            myConnection.Open()
            If Ty = "0" Then
                myCommand.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems " & _
                    "WHERE  UnitBarcode=@ItemCode and BranchID=" & BranchID & ""
            Else
                myCommand.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems " & _
                    "WHERE  BatchNo=@ItemCode and BranchID=" & BranchID & ""

            End If
            ' The parameter captures the typed barcode or batch before CmbItemNo is overwritten
            ' with the ItemID below.
            myCommand.Parameters.AddWithValue("@ItemCode", Me.CmbItemNo.Text)
            Dim reader As SqlDataReader = myCommand.ExecuteReader
            If reader.Read = True Then
                ' Replacing the barcode with the ItemID lets the fill calls and GetBatchNo key on
                ' the item itself.
                Me.CmbItemNo.Text = reader("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    Me.CmbItemName.Text = reader("ItemName").ToString
                    ' The unit list must be loaded before its SelectedValue is set further down,
                    ' or the selection would find nothing to match.
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Me.CmbItemName.Text = reader("ItemNameEng").ToString
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                End If
                Me.CmbUnitName.SelectedValue = reader("UnitID").ToString
                ' A WarehousePosID other than "0" pins the form to that warehouse and locks the
                ' combo so the user cannot change it.
                If Not WarehousePosID = "0" Then
                    Me.CmbWarehoseName.Enabled = False
                    Me.CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ' Batches depend on item and warehouse, so they are loaded only after the
                ' warehouse is settled, and the matched batch is selected after that.
                Clsmain.GetBatchNo(Me.CmbItemNo.Text, BranchID, Me.CmbWarehoseName.SelectedValue, Me.CmbBatchNo)
                Me.CmbBatchNo.SelectedValue = reader("BatchNo").ToString
                GetBarcodeUnitItems = True
            End If
            reader.Close()
            myConnection.Close()
        Catch ex As Exception

        Finally
            ' Closing again in Finally covers the exception path; closing an already closed
            ' SqlConnection does nothing.
            myConnection.Close()
        End Try
    End Function
    
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers are typed with the English keyboard layout; a failure to switch is
            ' ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' The batch list belongs to the chosen warehouse, so committing a new warehouse reloads it
        ' for the current item.
        Clsmain.GetBatchNo(Me.CmbItemNo.Text, BranchID, Me.CmbWarehoseName.SelectedValue, Me.CmbBatchNo)
    End Sub

    ''' <summary>
    ''' Resolves the typed item number when focus leaves the box. A hit in Items fills the lists
    ''' directly. Otherwise it tries a unit barcode, then a batch number, then the search dialog.
    ''' SearchAutoItem runs at the end even when the box is blank.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim GetItems As String = ""
                If currentLanguage = "ar-Sa" Then
                    ' A non-empty result means the text is an existing ItemID, and the returned
                    ' value is used as the item name.
                    GetItems = Clsmain.GetEnter4("Items", "ItemName", "ItemID", Me.CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    GetItems = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", Me.CmbItemNo.Text)
                End If
                If GetItems = "" Then
                    If Clsmain.GetUnitBarcode(Me.CmbItemNo.Text) = 1 Then
                        ' In the unit barcode branch, the lookup result is not checked before the
                        ' unit handler runs.
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    ElseIf GetBarcodeUnitItems("1") Then
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        ' Opens the search dialog filtered by the typed number. Its table "T"
                        ' holds any rows the user picked to add at once.
                        Dim cls As New BasicData.FrmSearchItemsAll
                        cls.GETITEMSNO("", Me.CmbItemNo.Text)
                        cls.ItemType = 5
                        cls.ShowDialog()
                        If cls.TbI.Tables("T").Rows.Count > 0 Then
                            For i As Integer = 0 To cls.TbI.Tables("T").Rows.Count - 1
                                ' Each picked row goes through the normal entry path. Leave
                                ' refills the lists for the item, then unit, warehouse, batch and
                                ' quantity are set, and BtnAddItem_Click adds the line. When the
                                ' ID exists in Items, the nested Leave takes the direct branch
                                ' rather than reopening the dialog. With two picked rows, two
                                ' lines are added and the last row's values stay in the fields.
                                CmbItemNo.Text = cls.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                                CmbItemNo_Leave(sender, e)
                                CmbUnitName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                                CmbWarehoseName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                                CmbBatchNo.Text = cls.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                                TxtQty.Text = Val(cls.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                                BtnAddItem_Click(sender, e)
                            Next
                        Else
                            ' With no rows returned, a blank ItemSearchNo means nothing was
                            ' chosen, so focus returns to the box. Otherwise the single chosen
                            ' item is copied in.
                            If cls.ItemSearchNo.Trim = "" Then
                                CmbItemNo.Focus()
                            Else
                                CmbItemNo.Text = cls.ItemSearchNo
                                CmbItemName.Text = cls.ItemSearchName
                                CmbItemNo.Focus()
                                CmbUnitName.Focus()
                                CmbWarehoseName.SelectedValue = cls.WareSearchNo
                                CmbBatchNo.SelectedValue = cls.BacthSearchNo
                            End If
                        End If

                    End If
                Else
                    ' Direct hit: the name is shown and the unit and warehouse lists are loaded
                    ' for this item in the current language.
                    CmbItemName.Text = GetItems
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    If Not WarehousePosID = "0" Then
                        Me.CmbWarehoseName.Enabled = False
                        Me.CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' Running both commit handlers refreshes the data that depends on the unit and
                    ' on the warehouse, including the batch list.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The item name and note fields switch the keyboard to match the interface language.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus, TxtNote.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CmbItemNo_Leave, but starts from the name. GetEnter4 is asked with the columns
    ''' swapped, so a hit returns the ItemID. There is no barcode or batch step before the dialog.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim GetItems As String = ""
                If currentLanguage = "ar-Sa" Then
                    GetItems = Clsmain.GetEnter4("Items", "ItemID", "ItemName", Me.CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    GetItems = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", Me.CmbItemName.Text)
                End If
                If GetItems = "" Then
                    Dim cls As New BasicData.FrmSearchItemsAll
                    ' The dialog is filtered by name here instead of by number.
                    cls.GETITEMSNO(Me.CmbItemName.Text, "")
                    cls.ItemType = 5
                    cls.ShowDialog()
                    If cls.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To cls.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = cls.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = cls.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(cls.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If cls.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = cls.ItemSearchNo
                            CmbItemName.Text = cls.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = cls.WareSearchNo
                            CmbBatchNo.SelectedValue = cls.BacthSearchNo
                        End If
                    End If
                Else
                    ' The found ItemID goes into CmbItemNo so the fill calls below can key on it.
                    CmbItemNo.Text = GetItems
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    If Not WarehousePosID = "0" Then
                        Me.CmbWarehoseName.Enabled = False
                        Me.CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the invoice number box moves on to CmbStats. Its KeyDown handler has
                ' already suppressed the keypress.
                CmbStats.Focus()
        End Select
    End Sub

    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A single batch means there is nothing to choose, so the batch controls are
                ' hidden and input skips to the quantity. For example, with Items.Count = 1, focus
                ' goes straight to TxtQty.
                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            ' Ctrl toggles the batch controls, focusing the combo only when they become visible.
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub


    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the New button starts input at the invoice number.
                TxtInvoiceNo.Focus()
        End Select
    End Sub


    Private Sub CmbPayments_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbStats.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in CmbStats moves on to the start date picker.
                DTStart.Focus()
        End Select
    End Sub


    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A blank name keeps focus here; otherwise input continues at the unit.
                If Me.CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()

                End If
            ' Ctrl opens the search dialog with the typed name. Its results are applied the same
            ' way as in the Leave handlers.
            Case Keys.ControlKey
                If Me.CmbItemName.Text.Trim <> "" Then
                    Dim cls As New BasicData.FrmSearchItemsAll
                    cls.GETITEMSNO(Me.CmbItemName.Text, "")
                    cls.ItemType = 5
                    cls.ShowDialog()
                    If cls.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To cls.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = cls.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = cls.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(cls.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If cls.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = cls.ItemSearchNo
                            CmbItemName.Text = cls.ItemSearchName
                            ' Unlike the Leave handlers, focus goes straight to the unit without
                            ' passing through CmbItemNo first.
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = cls.WareSearchNo
                            CmbBatchNo.SelectedValue = cls.BacthSearchNo
                        End If
                    End If
                End If

        End Select
    End Sub

    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter after picking a batch moves on to the quantity.
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val reads a leading number, so "0", "" or "abc" give 0 and keep focus here.
                ' "2.5" moves on to the add button.
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    BtnAddItem.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' A recognised unit barcode skips the blank check and goes to the unit. The item
                ' itself is resolved by CmbItemNo_Leave when focus leaves.
                If Clsmain.GetUnitBarcode(Me.CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                    Exit Sub
                End If
                If Me.CmbItemNo.Text.Trim = "" Then
                    CmbItemNo.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                ' Ctrl opens the search dialog with the typed number; the results are handled as
                ' in the name version.
                If Me.CmbItemNo.Text.Trim <> "" Then
                    Dim cls As New BasicData.FrmSearchItemsAll
                    cls.GETITEMSNO("", Me.CmbItemNo.Text)
                    cls.ItemType = 5
                    cls.ShowDialog()
                    If cls.TbI.Tables("T").Rows.Count > 0 Then
                        For i As Integer = 0 To cls.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = cls.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = cls.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = cls.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(cls.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If cls.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = cls.ItemSearchNo
                            CmbItemName.Text = cls.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = cls.WareSearchNo
                            CmbBatchNo.SelectedValue = cls.BacthSearchNo
                        End If
                    End If
                End If
        End Select

    End Sub

    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A warehouse locked by WarehousePosID is skipped, so Enter goes straight to the
                ' quantity.
                If CmbWarehoseName.Enabled = True Then
                    CmbWarehoseName.Focus()
                Else
                    TxtQty.Focus()
                End If
        End Select
    End Sub


    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the note switches back to the first tab so entry can continue with the
                ' next item number.
                TabControl1.SelectedIndex = 0
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub DGVINVOICER_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICER.CellFormatting
        Try
            ' A negative NetDetailsR value paints the cell light red (255,128,128), and anything
            ' else paints it light green (128,255,128). For example, -1 is red and 0 is green. Any
            ' failure while reading the cell is swallowed so formatting carries on.
            If Val(DGVINVOICER.Rows(e.RowIndex).Cells("NetDetailsR").Value) < 0 Then
                DGVINVOICER.Item(DGVINVOICER.Columns("NetDetailsR").Index, DGVINVOICER.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(255, 128, 128)
            Else
                DGVINVOICER.Item(DGVINVOICER.Columns("NetDetailsR").Index, DGVINVOICER.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(128, 255, 128)
            End If
        Catch ex As Exception

        End Try
    End Sub

 
    ''' <summary>
    ''' Handling this event keeps the grid from showing its default data error dialog. The empty Try
    ''' does nothing else.
    ''' </summary>
    Private Sub DGVINVOICER_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICER.DataError
        Try
        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the SR column from 1 across every existing row on each add, so the numbering stays
    ''' continuous. It stops at the first row whose ItemName is the row of equals signs. For
    ''' example, rows A, B, separator, C give A=1 and B=2, while the separator and C are left as
    ''' they were.
    ''' </summary>
    Private Sub DGVINVOICER_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICER.RowsAdded
        Try
            Dim X As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICER.Rows
                ' The grid's placeholder new row is skipped so it never takes a number.
                If row.IsNewRow = False Then
                    If row.Cells("ItemName").Value = "================" Then
                        Exit For
                    End If
                    row.Cells("SR").Value = X
                    X += 1
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub


End Class
