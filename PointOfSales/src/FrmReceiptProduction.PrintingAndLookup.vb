' Covers the production-receipt form's printing, edit and delete locking, grid row numbering, the
' receivable-quantity check and item lookup. Leaving the item code or item name box resolves an
' item through Clsmain lookups, a unit barcode, a batch number or a search dialog, then refills
' the unit, warehouse and batch combos. CheckQty takes the quantity from the linked delivery
' document, subtracts what other receipts already took through GetDeliveryQty, and converts the
' rest to the entered unit. WareID carries a warehouse picked in the search dialog until a later
' fill applies and clears it, and a WarehousePosID other than "0" pins the warehouse. BTNPRINTED
' raises the copy number, shows the report, then saves the counter.
Imports System.Data.SqlClient
Imports Classes
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine
Imports Reports

Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////////////////////
    Private Sub MoveRow()
        ' Puts the current cell in the first column of the last grid row; the Count check keeps
        ' the index from being -1 on an empty grid, and any other error is ignored.
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim RowNo As Integer
                RowNo = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, RowNo)
            End If
        Catch ex As Exception

        End Try
    End Sub
    '//////////////////////////////////////////////////
    Public Sub PostDone()
        ' Both dates are year-first, zero-padded strings, so the string comparison below orders
        ' them the same way as dates; once the invoice date plus PostDayNo days is earlier than
        ' today, edit and delete are turned off.
        Dim DateNow As String = Format(Now, "yyyy/MM/dd")
        Dim DateDueInvoice As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CType(DTInvoice.Text, Date)), "yyy/MM/dd")

        If DateNow > DateDueInvoice Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
        ' Users lacking permission 342 also lose edit and delete when DocmentPost returns a
        ' nonzero value for this receipt; users holding it skip this check but still face the date
        ' rule above.
        If ClsPer.HasPermission(PermissionString, 342) = False Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, FromID.ReceiptProduction) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' The label sums up the lock state: delete still allowed shows the "LewSe" message on
        ' pink, edit only shows "MidSe" on khaki, and neither shows "HiSe" on green-yellow.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Renumbers the whole "S" column whenever rows are added and skips the new-row placeholder, so
    ''' numbers stay 1..n in display order; with three data rows the cells read 1, 2, 3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow = False Then
                    row.Cells("S").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    '/////////////////////////////////////////////////////////////
    Sub BTNFINDRECORD()
        ' The lookup form opens as a child of this form's MDI parent, and this form is hidden
        ' rather than closed, so its fields keep their values.
        Dim Frm As New FrmReportOfReciveProduction() With {
                .MdiParent = Me.MdiParent
            }
        Frm.Show()
        Me.Hide()
    End Sub
    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    '/////////////////
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    Public Function BTNPRINTED()
        ' Kept so the catch block can undo the copy-number increment if printing fails.
        Dim OldCopyNo As String = LblCopyNo.Text
        Try
            Dim SQL As String = ""
            Dim MainCod As New DSReport
            ' Val reads an empty label as 0, so the first print shows copy 1; the number goes up
            ' before the report is built so the report gets the new value.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False
            ' Parsing with the invariant culture throws on non-numeric text, and that lands in the
            ' catch block, which restores the label and re-enables the button.
            Dim InvoiceCode As Long = Long.Parse(TxtID.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
            ' Sorting by ID prints the lines in the order they were stored; the query names the
            ' view's invoice columns under the aliases the report expects.
            SQL = "Select InvNo as InvoiceID, RInvNo as ReturnInvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & InvoiceCode.ToString(Globalization.CultureInfo.InvariantCulture) & " and BranchID='" & BranchID & "' Order By ID"
            Dim ReportName1 As String = ""
            ' The report file depends on the language; for any other language string the path
            ' stays empty.
            If currentLanguage = "ar-Sa" Then
                ReportName1 = Application.StartupPath & "\ReceiveProduction.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName1 = Application.StartupPath & "\ReceiveProductionEng.rpt"
            End If
            Dim Report As New ClsReport
            'show the report()
            Report.SetvaluesForReport(SQL, MainCod, ReportName1, "ViewAllInvoice_InvoiceDetails")
            Dim Report1 As New FrmMainReport
            Report1.CopyNo = Val(LblCopyNo.Text)
            ' Permission 344 decides only the last argument passed to GetValueHi; both branches
            ' write the NetDetails total, rounded to two places, as words in the current language.
            If ClsPer.HasPermission(PermissionString, 344) = False Then
                ' solve problem of percision with round function
                If currentLanguage = "ar-Sa" Then
                    Report1.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), False)
                ElseIf currentLanguage = "en-Us" Then
                    Report1.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), False)
                End If
            Else
                If currentLanguage = "ar-Sa" Then
                    Report1.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), True)
                ElseIf currentLanguage = "en-Us" Then
                    Report1.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), True)
                End If
            End If
            Report1.Show()
            ' The copy counter is saved only after the report window has opened; if saving throws,
            ' the label goes back to its old number even though the report is already showing.
            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, FromID.ReceiptProduction)
            BtnPrint.Enabled = True
        Catch ex As Exception
            LblCopyNo.Text = OldCopyNo
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

        End Try
    End Function

    ''' <summary>
    ''' Returns True when the entered quantity was above what can still be received and has
    ''' been cut back to that amount, or when that amount could not be read.
    ''' </summary>
    Public Function CheckQty() As Boolean
        ' Errors while reading the quantity also return True, so callers treat that case like a
        ' quantity that was cut back.
        Try
            CheckQty = False
            Dim ReceiptProduction As String
            Dim DeliveryProductionQty As String = ""
            Dim QtyNow As String = "0"

            ' Remaining quantity is the delivery-production quantity from GetQuantityReturn minus
            ' what other receipts already took against the same delivery invoice, item, unit,
            ' warehouse and batch.
            ReceiptProduction = Clsmain.GetQuantityReturn(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, FromID.DelivaryProduction, CmbBatchNo.SelectedValue) - GetDeliveryQty()
            ' A fill factor of zero leaves QtyNow at "0", so any positive quantity entered is cut
            ' to zero.
            If Val(TxtQtyFill.Text) = "0" Then
            Else
                ' Converts the remaining quantity into the entered unit: with 24 remaining and a
                ' fill factor of 12, QtyNow is 2; entering 5 shows the message, sets the quantity
                ' to 2 and returns True.
                QtyNow = Math.Round(Val(Val(ReceiptProduction) / Val(TxtQtyFill.Text)), 2)
            End If
            If Val(TxtQty.Text) > Val(QtyNow) Then
                MessageBox.Show(Clsmain.GetMsg("ReceiveProductuionQty") & vbCrLf & Clsmain.GetMsg("AtualQtyNDel") & QtyNow, Clsmain.GetMsg("HeaderRepN"))
                TxtQty.Text = QtyNow
                CheckQty = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            CheckQty = True

        End Try
    End Function
    Public Function GetDeliveryQty()
        ' The subquery adds up receipt-production lines whose ReturnInvoiceID points at the
        ' delivery invoice with the same item, unit, warehouse, batch, year and branch; leaving
        ' out the current InvoiceCode keeps an edited receipt from counting its own lines, and
        ' isnull turns no match into 0.
        Dim SqlQuan As String = "isnull((Select Sum(Quantity) from  ViewAllInvoice_InvoiceDetails as ViewAllInvoice_InvoiceDetails1 where ViewAllInvoice_InvoiceDetails.ItemID=ViewAllInvoice_InvoiceDetails1.ItemID and ViewAllInvoice_InvoiceDetails.UnitID=ViewAllInvoice_InvoiceDetails1.UnitID and  ViewAllInvoice_InvoiceDetails.WarehouseID=ViewAllInvoice_InvoiceDetails1.WarehouseID and ViewAllInvoice_InvoiceDetails.BatchNo=ViewAllInvoice_InvoiceDetails1.BatchNo and ViewAllInvoice_InvoiceDetails.FinancialID=ViewAllInvoice_InvoiceDetails1.FinancialID and ViewAllInvoice_InvoiceDetails.BranchID=ViewAllInvoice_InvoiceDetails1.BranchID and ViewAllInvoice_InvoiceDetails.InvoiceID=ViewAllInvoice_InvoiceDetails1.ReturnInvoiceID and ViewAllInvoice_InvoiceDetails1.FrmValue=" & FromID.ReceiptProduction & "  and ViewAllInvoice_InvoiceDetails1.InvoiceCode<>@InvoiceCode),0)"
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = SqlConstring
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = cn
        Try
        cn.Open()
        ' The outer query picks the matching delivery-production lines, grouped by line ID; only
        ' the first row is read, and when there is none the untyped result is Nothing, which the
        ' subtraction in CheckQty treats as 0.
        cmd.CommandText = "Select " & SqlQuan & " as Quantity from ViewAllInvoice_InvoiceDetails where ItemID = @ItemID And UnitID=@UnitID And  WareHouseID = @WarehouseID and BatchNo=@BatchNo  And BranchID= @BranchID And FinancialID=@FinancialID And InvoiceID =@InvoiceID And FrmValue=" & FromID.DelivaryProduction & " GROUP BY ID, InvoiceCode,InvoiceID, ItemID, UnitID, FinancialID ,WarehouseID,BranchID,BatchNo"
        cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)
        cmd.Parameters.AddWithValue("@UnitID", CmbUnitName.SelectedValue)
        cmd.Parameters.AddWithValue("@WarehouseID", CmbWarehoseName.SelectedValue)
        ' A missing batch is sent as an empty string so the parameter always has a value.
        cmd.Parameters.AddWithValue("@BatchNo", If(CmbBatchNo.SelectedValue, ""))
        cmd.Parameters.AddWithValue("@BranchID", BranchID)
        cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
        cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
        Dim Red1 As SqlClient.SqlDataReader = cmd.ExecuteReader
        If Red1.Read Then
            GetDeliveryQty = Val(Red1(0))
        End If
        Red1.Close()
        Finally
            ' The connection is closed even when the query throws; the exception still passes up
            ' to CheckQty's handler.
            cn.Close()
        End Try
    End Function

    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtInvoiceSalesNo.KeyPress, TxtTimeProd.KeyPress
        ' Lets through Enter (13), NUL (0), Backspace (8) and digits, and swallows every other key
        ' in the three boxes this handler covers.
        If Not (Asc(e.KeyChar) = 13 OrElse Asc(e.KeyChar) = 0 OrElse Asc(e.KeyChar) = 8) AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    '///////////////////
    Function GetBarcodeUnitItems(Ty As String) As Boolean

        ' Ty "0" matches the typed text against unit barcodes and any other value matches it
        ' against batch numbers; the result is True only when a row is found, and errors leave it
        ' False.
        Try
            GetBarcodeUnitItems = False
            Dim cn As New SqlClient.SqlConnection
            cn.ConnectionString = SqlConstring
            Dim cmd As New SqlClient.SqlCommand
            Dim RsFindName As SqlClient.SqlDataReader
            cmd.Connection = cn
            cn.Open()

            If Ty = "0" Then
                cmd.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  UnitBarcode=@ItemCode and BranchID=@BranchID"
            Else
                cmd.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  BatchNo=@ItemCode and BranchID=@BranchID"
            End If
            cmd.Parameters.AddWithValue("@ItemCode", CmbItemNo.Text)
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            RsFindName = cmd.ExecuteReader
            If RsFindName.Read Then
                CmbItemNo.Text = RsFindName("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    CmbItemName.Text = RsFindName("ItemName").ToString
                    ' The combos are refilled for the found item before unit and warehouse are
                    ' set, so the values being assigned exist in their lists.
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    CmbItemName.Text = RsFindName("ItemNameEng").ToString
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                CmbUnitName.SelectedValue = RsFindName("UnitID").ToString
                ' A nonzero WarehousePosID pins the warehouse and disables the combo.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ' The batch list depends on the warehouse, so it is reloaded after the warehouse
                ' is set and before the matched batch is selected.
                Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                CmbBatchNo.SelectedValue = RsFindName("BatchNo").ToString
                GetBarcodeUnitItems = True
            End If
            RsFindName.Close()
            cn.Close()
        Catch ex As Exception

        End Try

    End Function
    Private Sub CmbItemNo_GotFocus(sender As Object, e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbItemNo_Leave(sender As Object, e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            ' Resolution order: item name by code, then unit barcode, then batch number, and last
            ' the search dialog.
            If CmbItemNo.Text.Trim <> "" Then
                Dim CodeOfItem As String = ""
                If currentLanguage = "ar-Sa" Then
                    CodeOfItem = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    CodeOfItem = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If CodeOfItem = "" Then
                    ' The result of GetBarcodeUnitItems is not checked on this path; the unit
                    ' change handler runs either way.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        Exit Sub
                    End If
                    If GetBarcodeUnitItems("1") Then
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        Exit Sub
                    End If
                    Dim Fill As New FrmSearchItemsAll
                    Fill.GETITEMSNO("", CmbItemNo.Text)
                    Fill.ShowDialog()
                    ' An empty selection means the dialog was closed without a choice, so focus
                    ' goes back to the code box.
                    If Fill.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = Fill.ItemSearchNo
                        CmbItemName.Text = Fill.ItemSearchName
                        CmbItemNo.Focus()
                        ' The warehouse picked in the dialog is held in WareID for the branch
                        ' below that fills the combos, where it is applied once and cleared.
                        WareID = Fill.WareSearchNo
                        CmbUnitName.Focus()
                        CmbBatchNo.SelectedValue = Fill.BacthSearchNo
                    End If
                Else
                    CmbItemName.Text = CodeOfItem
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' The pinned POS warehouse wins over a pending WareID, which is then left as
                    ' it is.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    Else
                        If WareID <> "" Then
                            CmbWarehoseName.SelectedValue = WareID
                            WareID = ""
                        End If
                    End If
                    ' Runs the unit and warehouse handlers directly so dependent values and the
                    ' batch list follow the newly loaded item.
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Reloads batches for the current item, branch and selected warehouse whenever the user
        ' commits a warehouse choice.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)

    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As System.EventArgs) Handles CmbItemName.GotFocus
        ' The keyboard follows the interface language for typing item names, while the code box
        ' always switches it to English.
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub CmbItemName_Leave(sender As Object, e As System.EventArgs) Handles CmbItemName.Leave
        Try
            ' Works like the code box's Leave handler but looks up the ID by name and has no
            ' barcode or batch step before the search dialog.
            If CmbItemName.Text.Trim <> "" Then
                Dim CodeOfItem As String = ""
                If currentLanguage = "ar-Sa" Then
                    CodeOfItem = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    CodeOfItem = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If CodeOfItem = "" Then
                    Dim Fill As New FrmSearchItemsAll
                    Fill.GETITEMSNO(CmbItemName.Text, "")
                    Fill.ShowDialog()
                    If Fill.ItemSearchNo.Trim = "" Then
                        CmbItemName.Focus()
                    Else
                        CmbItemNo.Text = Fill.ItemSearchNo
                        CmbItemName.Text = Fill.ItemSearchName
                        CmbItemNo.Focus()
                        WareID = Fill.WareSearchNo
                        CmbUnitName.Focus()
                        CmbBatchNo.SelectedValue = Fill.BacthSearchNo
                    End If
                Else
                    CmbItemNo.Text = CodeOfItem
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
                    Else
                        If WareID <> "" Then
                            CmbWarehoseName.SelectedValue = WareID
                            WareID = ""
                        End If
                    End If
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TxtInvoiceSalesNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceSalesNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            ' Enter moves on to the quantity only when a sales invoice number is present; On Error
            ' Resume Next hides any focus error.
            Case Keys.Enter
                If TxtInvoiceSalesNo.Text.Trim <> "" Then
                    TxtQty.Focus()
                Else
                    TxtInvoiceSalesNo.Focus()
                End If
        End Select
    End Sub

    Private Sub TxtInvoiceSalesNo_Leave(sender As Object, e As System.EventArgs) Handles TxtInvoiceSalesNo.Leave
        Try
            ' Linked delivery invoices are loaded only while Save is enabled and a number has been
            ' entered.
            If BtnSave.Enabled = True Then
                If TxtInvoiceSalesNo.Text <> "" Then
                    LoadDispayInvoicesReturn()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
