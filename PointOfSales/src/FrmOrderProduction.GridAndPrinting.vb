Imports Reports
Imports System.Data.SqlClient
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks a finished-goods line before BtnAddItems adds or merges it. The checks run in a fixed
    ''' order and stop at the first failure, which shows its message and focuses the control at
    ''' fault. The item must exist and be active. It needs a name, a unit and a warehouse, must not
    ''' be stopped in that warehouse, and needs non-zero quantity and unit factor. Last comes the
    ''' item type check. It returns True only when every check passes.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If Clsmain.GetEnter4("Items", "ItemID", "ItemID", CmbItemNo.Text) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            ValidationsData = False
            Exit Function
        End If
        ' A status of "1" marks the item as inactive, the same rule ValidationsDataMr applies to
        ' material lines.
        If Clsmain.GetEnter4("Items", "StatsItems", "ItemID", CmbItemNo.Text) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' A result of "1" rejects the item for this particular warehouse, branch and batch, even
        ' when the item itself is active.
        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If

        ' Val turns blank or non-numeric text into 0, so those inputs fail here too.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' Only items whose TypeItems value is 4 can be added as finished goods. The material grid
        ' has no such check.
        If Clsmain.GetEnter4("Items", "TypeItems", "ItemID", CmbItemNo.Text) <> 4 Then
            MessageBox.Show(Clsmain.GetMsg("AddOnlyProduation"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Checks an expense line before BtnAddItemsAcc. Unlike the item checks it shows no message. It
    ''' only focuses the failing control and returns False.
    ''' </summary>
    Public Function ValidationsDataAcc() As Boolean
        ValidationsDataAcc = True
        ' "0" is the unselected sub account.
        If CmbSubAcc.SelectedValue = "0" Then
            CmbSubAcc.Focus()
            ValidationsDataAcc = False
            Exit Function
        End If
        If Val(TxtAmount.Text) = 0 Then
            TxtAmount.Focus()
            ValidationsDataAcc = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Returns True or False as a string, and Validations reads it back with CBool. Each material
    ''' row with an item number needs a stock record for its item, warehouse, branch and batch. A
    ''' count of "0" stops the loop with False.
    ''' </summary>
    Public Function ValtionItemFound() As String
        Try


            ValtionItemFound = True
            For Each row As DataGridViewRow In Me.DGVINVOICER.Rows
                If row.Cells("ItemIDR").Value.ToString <> "" Then

                    ' Quotes inside item and batch values are doubled by EscapeSqlLiteral before
                    ' they are placed in the query text.
                    If Clsmain.MaxAccount("Select  Count(*) from Quantity where ItemID=N'" & EscapeSqlLiteral(Convert.ToString(row.Cells("ItemIDR").Value)) & "' and WareHouseID=" & row.Cells("WarehouseIDR").Value & " and BranchID=" & BranchID & " and BatchNo='" & EscapeSqlLiteral(Convert.ToString(row.Cells("BatchNoR").Value)) & "'") = "0" Then
                        ValtionItemFound = False
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception while reading rows or querying also gives False, so Validations
            ' refuses to save.
            ValtionItemFound = False
        End Try
    End Function
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        BtnAddItems()
    End Sub
    ''' <summary>
    ''' Adds or updates a finished-goods line. A non-empty DeleteROW means a row was chosen for
    ''' editing, and EditInvoice overwrites that row. Otherwise IsValis looks for a row with the
    ''' same item, warehouse and batch. When none matches, a new row is added; when one does,
    ''' EditInvoice adds the entered quantity to it.
    ''' </summary>
    Sub BtnAddItems()
        Dim Mout As Integer = 0
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If
        Try

            If ValidationsData() = True Then
                If DeleteROW <> "" Then
                    ' DeleteROW stays set here, so the new-row branch below is skipped and only
                    ' the chosen row changes.
                    EditInvoice(DeleteROW)
                End If
                If DeleteROW = "" Then

                    If IsValis(Me.CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Then

                        ' A new finished-goods row starts with zero price, totals and cost.
                        ' OtherPrice starts equal to the quantity, which EditInvoice later grows
                        ' when the same line is entered again.
                        Dim row As DataRow = TbD.NewRow()
                        row("ItemID") = Me.CmbItemNo.Text
                        If Me.CmbBatchNo.SelectedValue = "" Then
                            row("CmbItemNameD") = Me.CmbItemName.Text
                        Else
                            row("CmbItemNameD") = (Me.CmbItemName.Text & " # ") & Me.CmbBatchNo.SelectedValue
                        End If

                        row("UnitID") = Me.CmbUnitName.SelectedValue
                        row("WarehouseID") = Val(Me.CmbWarehoseName.SelectedValue)
                        row("Quantity") = Val(Me.TxtQty.Text)
                        row("QuantityBouns") = 0
                        row("Price") = 0
                        row("DiscountDetails") = 0
                        row("TotalDetails") = 0
                        row("NetDetails") = 0
                        row("QuantityFull") = Val(Me.TxtQtyFill.Text)
                        row("CostPrice") = 0
                        row("OtherPrice") = Val(Me.TxtQty.Text)
                        row("OfferItem") = Me.CmbItemNo.Text
                        row("ProductItem") = 0
                        row("SerialNo") = ""
                        row("NotesItem") = ""
                        row("BatchNo") = Me.CmbBatchNo.SelectedValue
                        TbD.Rows.Add(row)

                        ' Rebinding the grid raises RowsAdded, which renumbers the S column.
                        DGVINVOICE.DataSource = TbD

                        ClearText()
                        CmbItemNo.Text = ""
                        CmbItemName.Text = ""

                        ' Selects the last row so the newly added line is visible.
                        MoveRow()
                    Else
                        ' IsValis returns the matched row index as a string, which is passed on as
                        ' the row number. DeleteROW is empty, so EditInvoice adds to the quantity
                        ' instead of replacing it.
                        EditInvoice(IsValis(Me.CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                    End If
                End If
                ' Copies the unit and warehouse IDs into the combo columns for every row,
                ' including rows just added or merged.
                FillData()
                ' Clearing DeleteROW ends the edit of a chosen row, so the next add starts with a
                ' fresh lookup.
                DeleteROW = ""
                CmbItemNo.Focus()

            End If
            ' Prices, totals and hidden batch controls are refreshed even when validation fails,
            ' because these calls sit outside the If.
            FillPriceMatrila()
            SUMTotal()
            LblBatchNo.Visible = False
            CmbBatchNo.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub
    ''' <summary>
    ''' Material lines are never appended here. EditInvoiceMr always rewrites the row at index
    ''' DeleteROW. After that, prices, quantities and combo columns are refreshed and DeleteROW is
    ''' cleared. Any error is swallowed without a message.
    ''' </summary>
    Sub BtnAddItemsMr()
        Dim Mout As Integer = 0


        If CmbItemNoMr.Text.Trim = "" Then
            CmbItemNoMr.Focus()
            Exit Sub
        End If
        Try

            If ValidationsDataMr() = True Then

                EditInvoiceMr(DeleteROW)
                FillPriceExpress()
                FillQuantity()
                FillData()
                DeleteROW = ""
                LblBatchNoR.Visible = False
                CmbBatchNoR.Visible = False
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds an expense line keyed by sub account, and each sub account may appear only once. The
    ''' stored name joins main and sub account, e.g. "Main | Sub". A repeated account shows
    ''' ExpressCostAcc and adds nothing.
    ''' </summary>
    Sub BtnAddItemsAcc()
        Dim Mout As Integer = 0

        Try

            If ValidationsDataAcc() = True Then
                If IsValisAcc(CmbSubAcc.SelectedValue) = "" Then
                    Dim row As DataRow = TbE.NewRow()
                    row("CostNo") = Me.CmbSubAcc.SelectedValue
                    row("CostName") = Me.CmbMainAcc.Text & " | " & CmbSubAcc.Text
                    row("CostPercent") = Val(TxtPer.Text)
                    row("Ty") = TxtCode.Text
                    row("Amount") = Val(TxtAmount.Text)
                    row("Notes") = Me.TxtDetails.Text

                    TbE.Rows.Add(row)

                    DGVINVOICEE.DataSource = TbE
                    ClearText()
                    CmbMainAcc.Focus()

                Else
                    MessageBox.Show(Clsmain.GetMsg("ExpressCostAcc"), Clsmain.GetMsg("HeaderRepN"))
                    CmbMainAcc.Focus()

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Any error while setting the current cell is swallowed, so a failed selection never
    ''' interrupts adding an item.
    ''' </summary>
    Private Sub MoveRow()

        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim LineItems As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, LineItems)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Renumbers the S column from 1 each time rows are added. The new-row placeholder is skipped,
    ''' so numbers stay continuous after rebinding.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim C As Integer = 1
            For Each DGVRow As DataGridViewRow In DGVINVOICE.Rows
                If Not DGVRow.IsNewRow Then
                    DGVRow.Cells("S").Value = C
                    C += 1

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' MdiParent is read before Close, so the report form opens in the same MDI container this form
    ''' belonged to.
    ''' </summary>
    Sub BTNFINDRECORD()
        Dim frm As New FrmReportOfOrderProduction
        frm.MdiParent = Me.MdiParent
        Me.Close()
        frm.Show()

    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Prints the production order. The print button stays disabled until printing finishes or
    ''' fails, and both paths re-enable it. The query takes only rows with ProductItem '0' for this
    ''' document and branch, in ID order.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim Str As String = ""

            Dim ds As New DSReport
            BtnPrint.Enabled = False
            ' Long.Parse throws on a blank or non-numeric TxtID. The Catch then shows the error
            ' and re-enables the button.
            Str = "Select N'" & EscapeSqlLiteral(CmbStats.Text) & "' as TypeProduction,InvNo as InvoiceID ,*  from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & Long.Parse(TxtID.Text).ToString() & " and BranchID='" & BranchID & "' and ProductItem='0' Order By ID"


            Dim aReportName As String = ""
            ' The report file follows the UI language. Any other language leaves the name blank.
            If currentLanguage = "ar-Sa" Then

                aReportName = Application.StartupPath & "\ProductionOrder.rpt"
            ElseIf currentLanguage = "en-Us" Then
                aReportName = Application.StartupPath & "\ProductionOrderEng.rpt"

            End If

            Dim rptR As New ClsReport
            rptR.SetvaluesForReport(Str, ds, aReportName, "ViewAllInvoice_InvoiceDetails")

            Dim Report3 As New FrmMainReport

            ' The copy counter is raised before the report opens, so the first print is copy 1.
            ' UpdateCopayInNo then stores the count under form type "23".
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            Report3.CopyNo = Val(LblCopyNo.Text)
            ' Both branches pass the same amount in words, built from net totals rounded to 2
            ' decimals. Whether permission 344 is held changes only the last argument of
            ' GetValueHi.
            If ClsPer.HasPermission(PermissionString, 344) = False Then
                If currentLanguage = "ar-Sa" Then
                    Report3.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), False)
                ElseIf currentLanguage = "en-Us" Then
                    Report3.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), False)

                End If
            Else
                If currentLanguage = "ar-Sa" Then
                    Report3.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), True)
                ElseIf currentLanguage = "en-Us" Then
                    Report3.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), True)
                End If

            End If
            Report3.Show()
            Clsmain.UpdateCopayInNo(Me.TxtInvoiceNo.Text, BranchID, "23")
            BtnPrint.Enabled = True
        Catch ex As Exception
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Prints the detailed production order. Rows are grouped by item, unit, warehouse, unit
    ''' factor, batch and header fields, with quantities and amounts summed. Errors are swallowed
    ''' without a message.
    ''' </summary>
    Function BTNPRINTEDWORK()
        Try
            Dim Pcaption As String = ""
            If currentLanguage = "ar-Sa" Then
                Pcaption = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                Pcaption = "PCNameEng"
            End If
            Dim Str As String = ""
            Dim pReport1 As String = ""
            Dim ds As New DSReport
            ' QuantityAv is the branch's stock for that item, warehouse and batch divided by the
            ' unit factor and rounded down, e.g. 25 base units at 12 per box gives 2. ProductItem
            ' is 0 for a group when any of its rows has '0'.
            Str = "Select Min(ID) as ID,InvNo as InvoiceID,DateGr,ItemID,ItemName,ItemNameEng,Unit,UnitEng,PayType,DueDate,DateEnd," & Pcaption & " as PCName,N'" & EscapeSqlLiteral(CmbStats.Text) & "' as TypeProduction,ProvInvNo,Sum(Quantity) as Quantity,Sum(Price) as Price,Sum(TotalDetails) as TotalDetails,Sum(DiscountDetails) as DiscountDetails,Sum(NetDetails) as NetDetails,floor((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID  and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=" & BranchID & " )/QuantityFull) as QuantityAv,Min(Case when ProductItem='0' then 0 else 1 end) as ProductItem,Max(NetInv) as NetInv from dbo.ViewAllInvoice_InvoiceDetails where  FinancialID= " & FinancialID & " and BranchID=" & BranchID & " and InvoiceCode=" & Long.Parse(TxtID.Text).ToString() & "  Group By ItemID,ItemName,ItemNameEng,Unit,UnitEng,InvoiceID,DateGr,ProvInvNo,WareHouseID,QuantityFull,PayType,DueDate,DateEnd," & Pcaption & ",BatchNo,InvNo  Order By ID"

            Dim aReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                aReportName = Application.StartupPath & "\ProductionDetialOrder.rpt"

            ElseIf currentLanguage = "en-Us" Then
                aReportName = Application.StartupPath & "\ProductionDetialOrderEng.rpt"

            End If

            Dim rptR As New ClsReport
            rptR.SetvaluesForReport(Str, ds, aReportName, "ViewAllInvoice_InvoiceDetails")


            Dim Report4 As New FrmMainReport
            ' As in BTNPRINTED, only the boolean argument of GetValueHi5 depends on permission
            ' 344.
            If ClsPer.HasPermission(PermissionString, 344) = False Then
                If currentLanguage = "ar-Sa" Then
                    Report4.GetValueHi5(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), TxtID.Text, "", False, "")
                ElseIf currentLanguage = "en-Us" Then
                    Report4.GetValueHi5(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), TxtID.Text, "", False, "")
                End If
            Else
                If currentLanguage = "ar-Sa" Then
                    Report4.GetValueHi5(2, Clsmain.tafketArb(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), TxtID.Text, "", True, "")
                ElseIf currentLanguage = "en-Us" Then
                    Report4.GetValueHi5(2, Clsmain.tafketEng(Math.Round(SUMTotalN("NetDetails"), 2), CurrName, PartCurr), TxtID.Text, "", True, "")
                End If

            End If
            Report4.Show()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s. Nothing becomes "".
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbStats.KeyDown
        ' Enter is swallowed in the number box and the status combo, so it produces no KeyPress.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Accepts only digits, the period, backspace and character code 37 ('%'). Every other key is
    ''' dropped by setting Handled.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtTimeProd.KeyPress, TxtBooking.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then Exit Sub
        If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then Exit Sub
        If Asc(e.KeyChar) = 37 Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Looks up the text in CmbItemNo as a unit barcode when Ty is "0", or as a batch number
    ''' otherwise. Only the first matching row is read. Returns True only on a match, after filling
    ''' item, name, unit, warehouse and batch. Errors give False and close the reader and
    ''' connection.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Dim cn1 As New SqlConnection
        Dim dr1 As SqlDataReader = Nothing
        Try


            GetBarcodeUnitItems = False
            cn1.ConnectionString = SqlConstring
            Dim cmdp1 As New SqlCommand
            cmdp1.Connection = cn1
            cn1.Open()

            ' The code is passed as a parameter instead of being joined into the command text.
            If Ty = "0" Then
                cmdp1.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
            Else
                cmdp1.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
            End If
            cmdp1.Parameters.AddWithValue("@Code", CmbItemNo.Text)
            cmdp1.Parameters.AddWithValue("@BranchID", BranchID)
            dr1 = cmdp1.ExecuteReader
            If dr1.Read = True Then

                ' CmbItemNo is overwritten with the real item ID, so the unit and warehouse lists
                ' below load for that item and not for the scanned code.
                CmbItemNo.Text = dr1.Item("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    CmbItemName.Text = dr1.Item("ItemName").ToString

                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    CmbItemName.Text = dr1.Item("ItemNameEng").ToString
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                CmbUnitName.SelectedValue = dr1.Item("UnitID").ToString
                ' A WarehousePosID other than "0" locks the warehouse to that value.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If

                ' Batches load only after the warehouse is settled, because the batch list depends
                ' on the selected warehouse.
                Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                CmbBatchNo.SelectedValue = dr1.Item("BatchNo").ToString
                GetBarcodeUnitItems = True
            End If

            dr1.Close()
            cn1.Close()


        Catch ex As Exception
            If dr1 IsNot Nothing Then dr1.Close()
            cn1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Both item-number boxes switch the keyboard to English on focus. A failure to switch is
    ''' ignored.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus, CmbItemNoMr.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
End Class
