' Handles record locking, item lookup, quantity checks and printing for a return invoice form.
' PostDone turns edit and delete off once the post-day window has passed or the document is
' posted, then colours the security label to match. Item entry goes through the code and name
' boxes. Each first tries a direct lookup; a code can also match a unit barcode or a batch number,
' and the last resort is a search dialog. After a match the unit, warehouse and batch boxes are
' filled. BTNPRINTED counts printed copies and builds the report, and CheckQty caps a line at what
' the sales invoice still allows.
Imports Classes
Imports BasicData
Imports Inventory_Stocks
Imports System.Data.SqlClient
Partial Public Class FrmReturnInvoiceJobOrder
    Inherits Form

    ''' <summary>
    ''' Both checks can only switch the buttons off, never on, so call this after whatever enabled
    ''' them.
    ''' </summary>
    Public Sub PostDone()

        Dim NowDate, FromDate As String
        NowDate = Format(Now, "yyyy/MM/dd") 'current date
        ' The invoice date plus PostDayNo days marks the last day edits are allowed. Both sides
        ' are compared as year/month/day strings, whose text order follows date order. With
        ' PostDayNo = 5, an invoice from day 10 stays editable through day 15 and locks from day
        ' 16.
        FromDate = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CDate(DTInvoice.Text)), "yyy/MM/dd")
        If NowDate > FromDate Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If
        ' Users without permission 342 are also locked out when DocmentPost reports a nonzero
        ' state for this invoice under type code 31, the same code used when printed copies are
        ' recorded.
        If ClsPer.HasPermission(PermissionString, 342) = False Then
            If DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 31) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' The label follows the buttons: delete on gives low, edit on only gives medium, and both
        ' off gives high.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = GetMsg("LewSe") ' "Low Level Security"
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = GetMsg("MidSe") '"Medium Level Security"
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = GetMsg("HiSe") '"Hight Level Security"
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If

    End Sub

    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            ' Every non-new row is renumbered from 1 on each addition, so column S stays
            ' sequential after any insert; errors are ignored.
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = i
                    i = i + 1
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
    Public Sub BTNFINDRECORD()
        ' The report form opens as a sibling in the same MDI parent. This form is only hidden, not
        ' closed, so its entries survive until it is shown again.
        Dim FrmReportOfBookingReturnCustomerObj As New FrmReportOfBookingReturnCustomer
        FrmReportOfBookingReturnCustomerObj.MdiParent = Me.MdiParent
        FrmReportOfBookingReturnCustomerObj.Show()
        Me.Hide()
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()

    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click


        BTNPRINTED()
    End Sub
    Function IsValisPro() As String


        Try
            ' Returns "1" as soon as any real row has a ProductItem value other than "0"; an empty
            ' grid or an error returns the empty string.
            IsValisPro = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow AndAlso row.Cells("ProductItem").Value <> "0" Then
                    IsValisPro = "1"
                    Exit For
                End If
            Next


        Catch ex As Exception
        End Try

    End Function
    Public Function BTNPRINTED()
        ' Keeps the copy count so a failure before the print is recorded can put it back.
        Dim PrevCopyNo As String = LblCopyNo.Text
        Try

            Dim QueryStr As String = ""
            Dim DS As New Reports.DSReport
            ' The count goes up before the report is built so the form receives the number of this
            ' copy; an empty label counts as 0, giving copy 1.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            ' Print stays disabled while the report is built. A failure restores the count and
            ' turns it back on.
            BtnPrint.Enabled = False
            ' TxtID is forced to a number with Val and quotes in BranchID are doubled, so neither
            ' can break the SQL text.
            QueryStr = "Select InvNo as InvoiceID, RInvNo as ReturnInvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & Val(TxtID.Text) & " and BranchID='" & Replace(BranchID, "'", "''") & "' Order By ID"

            Dim repname As String = ""
            ' Only "ar-Sa" and "en-Us" pick a report file; any other language leaves repname
            ' empty.
            If currentLanguage = "ar-Sa" Then
                repname = Application.StartupPath & "\BookingInvoiceReturn.rpt"
            ElseIf currentLanguage = "en-Us" Then
                repname = Application.StartupPath & "\BookingInvoiceReturnEng.rpt"
            End If


            Dim Rpt As New Reports.ClsReport
            Rpt.SetvaluesForReport(QueryStr, DS, repname, "ViewAllInvoice_InvoiceDetails")

            Dim frm As New Reports.FrmMainReport
            frm.CopyNo = Val(LblCopyNo.Text)
            ' Combines BranchCodeNo and the invoice number into the detail key that identifies
            ' this printout on the report form.
            frm.FrmValueDetials = "ReturnJobOrderNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text
            If currentLanguage = "ar-Sa" Then
                ' Slot 14 of the report receives the net total passed through GetDis and then
                ' tafketArb or tafketEng, with the currency names.
                frm.GetValueHi(14, tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                frm.GetValueHi(14, tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr), True)
            End If

            frm.Show()

            ' The copy is stored only after the report form has opened. PrevCopyNo is then moved
            ' forward, so a later error no longer rolls the count back.
            UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "31")
            PrevCopyNo = LblCopyNo.Text
            BtnPrint.Enabled = True


            ' Without permission 788, print locks after a successful print, because the count is
            ' then at least 1. Users with it may print again.
            If ClsPer.HasPermission(PermissionString, 788) = False Then ''اذهالصلاحية
                If Val(LblCopyNo.Text) > 0 Then
                    BtnPrint.Enabled = False
                End If
            End If


        Catch ex As Exception
            ' Restores the count and always re-enables print, whatever the user's permissions.
            LblCopyNo.Text = PrevCopyNo
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the entered quantity was too large and has been cut back to the
    ''' limit, or when the limit could not be checked.
    ''' </summary>
    Public Function CheckQty() As Boolean
        Try
            CheckQty = False


            Dim QtyVa As String = ""
            Dim QtyClassVa As String = ""
            Dim QtyParentVal As String = "0"
            ' The returnable amount is what GetQuantityReturn allows for this item, warehouse and
            ' batch on the sales invoice (type 30), minus SumQty for the same item, warehouse and
            ' batch.
            QtyVa = GetQuantityReturn(CmbItemNo.Text, "", CmbWarehoseName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, 30, CmbBatchNo.SelectedValue) - Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
            ' If TxtQtyFill is zero or blank, QtyParentVal stays "0", so any positive entry is cut
            ' back to 0.
            If Val(TxtQtyFill.Text) = "0" Then
            Else
                ' Turns base units into the selected unit, rounded to two places. For example, 24
                ' returnable with a fill of 12 gives 2, so an entry of 3 is cut to 2 and the
                ' function returns True.
                QtyParentVal = Math.Round(Val(Val(QtyVa) / Val(TxtQtyFill.Text)), 2)
            End If
            If Val(TxtQty.Text) > Val(QtyParentVal) Then
                MessageBox.Show(GetMsg("QrtChekSales") & ControlChars.NewLine & GetMsg("AtualQtyN") & QtyParentVal, GetMsg("HeaderRepN"))
                TxtQty.Text = QtyParentVal
                CheckQty = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            CheckQty = True
        End Try

    End Function
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtInvoiceSalesNo.KeyPress
        ' Lets through only Enter (13), character 0, Backspace (8) and digits. The handler serves
        ' both the invoice number and the sales invoice number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ty "0" matches CmbItemNo text against unit barcodes; any other value matches it against
    ''' batch numbers. Returns True only when a row is found and applied.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False

            Using Connection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                Dim drItem As SqlDataReader
                cmd.Connection = Connection
                If Connection.State = ConnectionState.Closed Then Connection.Open()

                If Ty = "0" Then
                    cmd.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@ItemNo and BranchID=@BranchID"
                Else
                    cmd.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@ItemNo and BranchID=@BranchID"
                End If
                ' Parameters carry the typed text and branch, so quotes in a scanned code don't
                ' alter the query.
                cmd.Parameters.AddWithValue("@ItemNo", CmbItemNo.Text)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)

                drItem = cmd.ExecuteReader
                If drItem.Read Then
                    ' The scanned code is replaced by the real item ID before the unit and
                    ' warehouse lists are filled, because those fills filter on CmbItemNo.Text.
                    CmbItemNo.Text = drItem("ItemID").ToString
                    If currentLanguage = "ar-Sa" Then
                        CmbItemName.Text = drItem("ItemName").ToString
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbItemName.Text = drItem("ItemNameEng").ToString
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If


                    ' Tax per item is AmountVan times ProTax times BranchProTax. For example, 10 ×
                    ' 0.15 × 1 gives 1.5.
                    TxtTaxPerItem.Text = Val(drItem("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)
                    CmbUnitName.SelectedValue = drItem("UnitID").ToString
                    ' With no salesman, or one for whom GetSalesmanHisGoods returns 0, the
                    ' warehouse box is a normal list. It is locked to WarehousePosID when that is
                    ' not "0".
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        CmbWarehoseName.Enabled = True
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If

                    Else
                        ' Otherwise the box becomes plain text showing the salesman label, with
                        ' value 0.
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0

                    End If
                    ' Batches load after the warehouse is settled because GetBatchNo filters on
                    ' the selected warehouse. The batch from the matched row is then selected.
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = drItem("BatchNo").ToString
                    GetBarcodeUnitItems = True
                End If
                cmd.Dispose()
                drItem.Close()
            End Using
        Catch ex As Exception
        End Try

    End Function
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item codes and barcodes are typed in English, so the keyboard switches on entry.
            SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave

        Try

            If CmbItemNo.Text.Trim = "" Then Exit Sub

            Dim ItANo As String = ""

            If currentLanguage = "ar-Sa" Then
                ' GetEnter4 treats the text as an item ID and returns its name in the current
                ' language; an empty result means no item has that ID.
                ItANo = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItANo = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If


            If ItANo = "" Then
                ' A unit barcode match runs the unit handler whatever GetBarcodeUnitItems returns.
                ' A batch match runs it only on success.
                If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    GetBarcodeUnitItems("0")
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                Else


                    If GetBarcodeUnitItems("1") Then
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else

                        ' As a last resort, the search dialog opens with the typed code. An empty
                        ' ItemSearchNo means nothing was picked, and focus returns to the code
                        ' box.
                        Dim FrmSearchItemsAllObj As New FrmSearchItemsAll
                        FrmSearchItemsAllObj.GETITEMSNO("", CmbItemNo.Text)
                        FrmSearchItemsAllObj.ShowDialog()
                        If FrmSearchItemsAllObj.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = FrmSearchItemsAllObj.ItemSearchNo
                            CmbItemName.Text = FrmSearchItemsAllObj.ItemSearchName
                            CmbItemNo.Focus()
                            ' The dialog's warehouse and batch are applied directly, without
                            ' running the unit or warehouse handlers.
                            CmbWarehoseName.SelectedValue = FrmSearchItemsAllObj.WareSearchNo
                            CmbUnitName.Focus()
                            CmbBatchNo.SelectedValue = FrmSearchItemsAllObj.BacthSearchNo '' رقم الباتش
                        End If
                    End If
                End If

            Else
                ' Unlike GetBarcodeUnitItems, this path does not re-enable the warehouse box or
                ' reset its style when it fills the list.
                CmbItemName.Text = ItANo
                If currentLanguage = "ar-Sa" Then
                    FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                ElseIf currentLanguage = "en-Us" Then
                    FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                End If
                If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
                ' Runs the unit and then the warehouse handlers as if the user had picked them, so
                ' fields that depend on them refresh for the new item.
                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName_SelectionChangeCommitted(sender, e)

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus

        If currentLanguage = "ar-Sa" Then
            ' The keyboard follows the interface language because names are typed in it.
            SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            SetKeyboardLanguage("EN")
        End If
    End Sub
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave

        Try


            If CmbItemName.Text.Trim = "" Then Exit Sub


            Dim ItANo As String = ""

            If currentLanguage = "ar-Sa" Then
                ' This is the reverse of the code lookup: the name in the current language's
                ' column gives back the item ID, and empty means no exact match.
                ItANo = GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItANo = GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
            End If


            If ItANo = "" Then
                ' With no exact match, the search dialog opens with the typed name instead of a
                ' code; barcode and batch matching are not tried here.
                Dim FrmSearchItemsAllObj As New FrmSearchItemsAll
                FrmSearchItemsAllObj.GETITEMSNO(CmbItemName.Text, "")
                FrmSearchItemsAllObj.ShowDialog()
                If FrmSearchItemsAllObj.ItemSearchNo.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbItemNo.Text = FrmSearchItemsAllObj.ItemSearchNo
                    CmbItemName.Text = FrmSearchItemsAllObj.ItemSearchName
                    CmbItemNo.Focus()
                    CmbWarehoseName.SelectedValue = FrmSearchItemsAllObj.WareSearchNo
                    CmbUnitName.Focus()
                    CmbBatchNo.SelectedValue = FrmSearchItemsAllObj.BacthSearchNo '' رقم الباتش
                End If

            Else
                ' The ID must be in place before the unit and warehouse lists are filled, since
                ' both filter on CmbItemNo.Text.
                CmbItemNo.Text = ItANo
                If currentLanguage = "ar-Sa" Then
                    FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                ElseIf currentLanguage = "en-Us" Then
                    FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                End If
                If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName_SelectionChangeCommitted(sender, e)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CmbTypeInvoice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        Try
            ' Changes apply only while saving is possible, so a loaded record keeps its fund and
            ' payment as shown.
            If BtnSave.Enabled Then
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    ' For index 0, a set CashierPosID locks the fund box. The box is reset to that
                    ' cashier only when X is False or no fund is shown.
                    If CashierPosID <> "0" Then
                        If X = False Or CmbFund.Text = "" Then
                            CmbFund.SelectedValue = CashierPosID
                        End If

                        CmbFund.Enabled = False
                    Else
                        CmbFund.Enabled = True
                    End If
                Else
                    ' Any other invoice type zeroes the payment and disables the fund.
                    TxtPayment.Text = 0
                    CmbFund.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbNameSalesman_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.Leave
        Try
            ' Leaving with no salesman ("0") gives the warehouse box back as a list.
            If CmbNameSalesman.SelectedValue <> "0" Then
                ' A salesman for whom GetSalesmanHisGoods returns 0 is handled like no salesman.
                ' Otherwise the box shows the salesman label with value 0. The warehouse list is
                ' not refilled here.
                If GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If

                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0

                End If
            Else
                CmbWarehoseName.Enabled = True
                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbFund_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFund.SelectionChangeCommitted

    End Sub

End Class
