' Applies promotional offers to the sales invoice grid and handles the keypad and touch controls
' of the point-of-sale form. GetOfferDiscount looks up an active offer for the item being entered
' and fills the entry boxes. GetOfferPrice walks the invoice rows, first undoing applied offers
' whose quantity is no longer met, then passing each unapplied offer row to IsValisIndexPriceZero
' or IsValisIndexPriceStand depending on whether its offer price PriceS is zero. These routines
' share state only through the grid cells St (applied flag), SGroNo (group tag), SNo (offer
' number), QuantityS and PriceS. The other handlers append keypad digits, read results left by
' entry dialogs in shared values such as TabNo and DataKeyBord, and keep the item tax and net
' boxes recomputed whenever price, quantity, discount or tax percent change.
Imports System.Data
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports BasicData
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports Accounting.ClsSubLedger
Imports Purchases.ClsPurchasesInvoices
Imports Inventory_Stocks
Imports Classes.ClsArabicNumbersToText
Imports System.Math
Imports ECRLIB
Imports Accounting
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports SpanapiWrapper
Imports Classes

Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TxtPrice and TxtDiscountItems from the first matching offer row. If no row matches, or
    ''' the query throws (the error is swallowed), both boxes keep their values.
    ''' </summary>
    Public Sub GetOfferDiscount(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try
            If OfferItems = "0" Then Exit Sub
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim Str As String = ""
            Dim strCodes As Short = 0
            Dim DtCheck As New DataTable
            ' Matches offer rows (FrmValue 21, PayType 0) of the current branch and financial year
            ' whose start and end date-time span the current minute. The BETWEEN compares text, so
            ' it only orders correctly if DateGr, TimeIN, DateEnd and TimeDelivery are stored in
            ' the same sortable "yyyy/MM/dd HH:mm" layout.
            Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            ' A Nothing item id is sent as an empty string, not as DBNull.
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)
            cmd = New SqlCommandBuilder(Ad)
            DtCheck.Clear()
            Ad.Fill(DtCheck)
            If DtCheck.Rows.Count > 0 Then
                Me.TxtPrice.Text = Val(DtCheck.Rows(0).Item("Price").ToString)
                ' The stored discount is per unit and is scaled by the quantity already in TxtQty,
                ' so TxtQty must be set before this call. Example: 1.5 per unit with quantity 4
                ' gives 6. Changing these boxes fires the tax and net recalculation below.
                Me.TxtDiscountItems.Text = Math.Round(Val(DtCheck.Rows(0).Item("DiscountDetails").ToString) * Val(Me.TxtQty.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With T "D" the first loop runs before offers are recomputed, so rows that dropped below
    ''' their threshold, for example after a quantity was lowered, lose their offer discount.
    ''' </summary>
    Public Sub GetOfferPrice(ByVal T As String)
        If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
        'تحديد الاصناف الذي كميته أقل من كمية العرض
        If T = "D" Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = "1" Then
                    If Val(row.Cells("Quantity").Value) < Val(row.Cells("QuantityS").Value) Then
                        ' Resetting St to 0 and clearing SGroNo puts the row back into the pool
                        ' that the second loop evaluates again.
                        row.Cells("St").Value = 0
                        row.Cells("SGroNo").Value = ""
                        'تصفير الخصم في الأصناف المسوى عليها خصم عرض
                        If Val(row.Cells("SNo").Value) <> 0 Then
                            row.Cells("DiscountDetails").Value = 0
                            ' The tax is rebuilt on the undiscounted total and multiplied by
                            ' ProTax and BranchProTax, so it becomes zero when either is 0.
                            ' Example: total 100 at 15% gives 15 when both are 1.
                            row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value)) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                        End If
                    End If
                End If
            Next
        End If
        'حساب سعر العرض اذا حقق الشرط
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' The offer routine is called once for each unapplied offer row, so one offer number
            ' can be processed several times. Each call skips rows whose St is already 1, so rows
            ' grouped by an earlier call are not touched again.
            If Val(row.Cells("SNo").Value) <> 0 Then
                If Val(row.Cells("St").Value) = 0 Then
                    ' A zero PriceS selects the free-item mode; otherwise a fixed bundle price is
                    ' applied.
                    If Val(row.Cells("PriceS").Value) = 0 Then
                        IsValisIndexPriceZero(row.Cells("SNo").Value)
                    Else
                        IsValisIndexPriceStand(row.Cells("SNo").Value)
                    End If
                End If
            End If
        Next
    End Sub
    '----------------------------------------------------------------------------------------------
    'سعر العرض اذا كان سعر البيع صفر
    Public Function IsValisIndexPriceZero(ByVal SNo As String) As String
        ' Scans the grid in row order and considers only unapplied rows of offer SNo. A row that
        ' meets QuantityS by itself is discounted alone. Smaller rows are pooled until their
        ' combined quantity reaches the threshold. Rows left over that never reach it keep St 0
        ' and get no discount.
        Try
            Dim ZQty As String = "0"
            Dim ZStr As String = ""
            Dim ZPrice As String = "0"
            Dim ZValRow As String = "0"
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' Meeting the threshold alone takes one unit's price off for each
                            ' completed multiple of QuantityS the row holds. Example: price 10,
                            ' quantity 6 and QuantityS 3 give a discount of 20.
                            row.Cells("DiscountDetails").Value = Math.Round(Val(row.Cells("Price").Value) * Int(Val(row.Cells("Quantity").Value) / Val(row.Cells("QuantityS").Value)), 4)
                            row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value)) * 0.01, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "ZF" & row.Index.ToString
                        Else
                            ' The running quantity and the "&"-joined list of row indexes build
                            ' the current group.
                            ZQty = Val(row.Cells("Quantity").Value) + Val(ZQty)
                            If ZStr = "" Then
                                ZStr = row.Cells("ItemID").RowIndex.ToString
                            Else
                                ZStr = ZStr & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            ' The threshold used is the QuantityS of the row that closes the
                            ' group.
                            If Val(ZQty) >= Val(row.Cells("QuantityS").Value) Then
                                Dim VStr() = ZStr.Split("&")
                                For iz As Integer = 0 To VStr.Length - 1
                                    If iz = 0 Then
                                        ZPrice = Val(DGVINVOICE.Rows.Item(VStr(0)).Cells("Price").Value)
                                    End If
                                    ' Picks the cheapest row of the group. Because of >=, a tie
                                    ' goes to the later row. Example: prices 8, 5, 5 pick the
                                    ' third row.
                                    If Val(ZPrice) >= Val(DGVINVOICE.Rows.Item(VStr(iz)).Cells("Price").Value) Then
                                        ZPrice = Val(DGVINVOICE.Rows.Item(VStr(iz)).Cells("Price").Value)
                                        ZValRow = VStr(iz)
                                    End If
                                    DGVINVOICE.Rows.Item(VStr(iz)).Cells("St").Value = 1
                                    ' Every row in the group is marked applied and tagged "PZ"
                                    ' plus the first row's index, so the first loop of
                                    ' GetOfferPrice can later release them.
                                    DGVINVOICE.Rows.Item(VStr(iz)).Cells("SGroNo").Value = "PZ" & VStr(0)
                                Next
                                Dim VQty As String = "0"
                                ' A cheapest row below its own threshold gets one unit free.
                                ' Otherwise quantity divided by QuantityS is used, which is not
                                ' rounded down as it is in the single-row case. Example: grouped
                                ' rows of quantity 1 and 2 with QuantityS 3 and cheapest price 5
                                ' give a discount of 5 on that row only.
                                If Val(DGVINVOICE.Rows.Item(ZValRow).Cells("Quantity").Value) < Val(DGVINVOICE.Rows.Item(ZValRow).Cells("QuantityS").Value) Then
                                    VQty = 1
                                Else
                                    VQty = Val(DGVINVOICE.Rows.Item(ZValRow).Cells("Quantity").Value) / Val(DGVINVOICE.Rows.Item(ZValRow).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value = Math.Round(Val(ZPrice * VQty), 4)
                                DGVINVOICE.Rows.Item(ZValRow).Cells("TaxDetails").Value = Math.Round(((Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TaxPerItem").Value)) * 0.01, 4)
                                DGVINVOICE.Rows.Item(ZValRow).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TaxDetails").Value), 4)
                                ' The accumulators are reset so the next rows of the same offer
                                ' start a new group.
                                ZQty = 0
                                ZPrice = 0
                                ZValRow = 0
                                ZStr = ""
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------------------------
    'سعر العرض اذا كان سعر البيع غير صفر
    Public Function IsValisIndexPriceStand(ByVal SNo As String) As String
        ' Scans unapplied rows of offer SNo in grid order. A row meeting QuantityS alone is priced
        ' so its net equals the prorated tax-inclusive offer price. Smaller rows are pooled, and
        ' the bundle discount is spread across them.
        Try
            Dim QqQty As Decimal = 0
            Dim ZStr As String = ""
            Dim QqTotal As Decimal = 0
            Dim ZValRow As String = "0"
            Dim PriceOffer As Decimal = 0

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' PriceS is the tax-inclusive price for QuantityS units, prorated to
                            ' this row's quantity. Example: PriceS 23, QuantityS 2 and quantity 4
                            ' give 46.
                            Dim QNew As Decimal = Math.Round(Val(row.Cells("PriceS").Value) / Val(row.Cells("QuantityS").Value) * Val(row.Cells("Quantity").Value), 4)
                            ' Extracts the tax contained in that amount. At 15%, 46 - 46/1.15 = 6.
                            Dim VNew As Decimal = Math.Round(QNew - QNew / ((Val(row.Cells("TaxPerItem").Value) * 0.01) + 1), 4)
                            ' The discount makes the net come out at exactly QNew. Example: total
                            ' 60 (4 units at 15 before tax) gives discount 60 - 46 + 6 = 20, tax 6
                            ' and net 46.
                            Dim TNew As Decimal = Val(row.Cells("TotalDetails").Value) - QNew + VNew
                            row.Cells("DiscountDetails").Value = Math.Round(TNew, 4)
                            row.Cells("TaxDetails").Value = Math.Round(VNew, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - TNew + VNew, 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "SF" & row.Index.ToString
                        Else
                            ' QqTotal sums pre-tax row totals, which are compared below with a
                            ' pre-tax offer price.
                            QqQty = QqQty + Val(row.Cells("Quantity").Value)
                            QqTotal = QqTotal + Val(row.Cells("TotalDetails").Value)
                            If ZStr = "" Then
                                ZStr = row.Cells("ItemID").RowIndex.ToString
                            Else
                                ZStr = ZStr & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            If QqQty >= Val(row.Cells("QuantityS").Value) Then
                                ' Converts the offer price to its pre-tax value using the closing
                                ' row's PriceS and TaxPerItem. Example: 23 at 15% gives 20.
                                PriceOffer = Math.Round(Val(row.Cells("PriceS").Value) / ((Val(row.Cells("TaxPerItem").Value) * 0.01) + 1), 4)
                                ' The bundle is applied only when it actually lowers the price, so
                                ' the discount cannot be negative.
                                If QqTotal >= PriceOffer Then
                                    Dim ValOfferStr() = ZStr.Split("&")
                                    Dim VTotal As Decimal = 0
                                    For Each VStr As Object In ValOfferStr
                                        If VStr <> "" Then
                                            VTotal = VTotal + Val(DGVINVOICE.Rows(VStr).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim VHead As Decimal = 0
                                    For iz As Integer = 0 To ValOfferStr.Length - 1
                                        ZValRow = ValOfferStr(iz)
                                        If ZValRow <> "" Then
                                            Dim VQnty1 As Decimal = Val(DGVINVOICE.Rows(ZValRow).Cells("TotalDetails").Value)
                                            Dim VQnty2 As Decimal = VQnty1 / VTotal
                                            ' The bundle discount (QqTotal - PriceOffer) is split
                                            ' in proportion to each row's total. The last entry
                                            ' takes the remainder so the shares add up exactly
                                            ' despite rounding. Example: totals 30 and 10 with
                                            ' PriceOffer 20 split a discount of 20 as 15 and 5;
                                            ' the first row's tax is then (30 - 15) x 15% = 2.25.
                                            Dim VMultDis As Decimal = Math.Round((QqTotal - PriceOffer) * VQnty2, 4)
                                            If iz = ValOfferStr.Length - 1 Then
                                                VMultDis = QqTotal - PriceOffer - VHead
                                            End If
                                            VHead = VHead + VMultDis
                                            Dim VMultDis4 As Decimal = Math.Round((VQnty1 - VMultDis) * (Val(DGVINVOICE.Rows(ZValRow).Cells("TaxPerItem").Value) * 0.01), 4)
                                            DGVINVOICE.Rows(ZValRow).Cells("DiscountDetails").Value = (VMultDis)
                                            DGVINVOICE.Rows(ZValRow).Cells("TaxDetails").Value = (VMultDis4)
                                            DGVINVOICE.Rows(ZValRow).Cells("NetDetails").Value = (VQnty1 - VMultDis) + VMultDis4
                                            DGVINVOICE.Rows(ZValRow).Cells("St").Value = 1
                                            DGVINVOICE.Rows(ZValRow).Cells("SGroNo").Value = "PS" & ValOfferStr(0)
                                        End If

                                    Next
                                    QqQty = 0
                                    QqTotal = 0
                                    ZStr = ""
                                Else
                                    ' When the group would not save anything, the closing row is
                                    ' taken back out by trimming its index off the end of the list
                                    ' and subtracting its quantity and total. The earlier rows
                                    ' stay pending for later rows to join. The trim leaves a
                                    ' trailing "&", which produces the empty entries skipped at
                                    ' the checks above.
                                    ZStr = ZStr.Substring(0, ZStr.Length - row.Cells("ItemID").RowIndex.ToString.Length)
                                    QqQty = QqQty - Val(row.Cells("Quantity").Value)
                                    QqTotal = QqTotal - Val(row.Cells("TotalDetails").Value)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Enter in the discount percentage box jumps to the save button.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub TxtDiscountAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountPer.KeyPress
        Try
            ' Only digits (48 to 57), the decimal point (46) and backspace (8) pass; every other
            ' character is discarded.
            Select Case Asc(e.KeyChar)
                Case 48 To 57
                Case 46, 8
                Case Else
                    e.Handled = True
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unchecks the other two options when RBDE is chosen, so only one of the three stays selected.
    ''' </summary>
    Private Sub RBDE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDE.CheckedChanged
        If RBDE.Checked = True Then
            RBON.Checked = False
            RBOFF.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The unit is selected and its change handler runs before the quantity is set and the item
    ''' added. The keypad quantity is used, or 1 when it is empty or zero.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        CmbUnitName.SelectedValue = DataGridView2.CurrentRow.Cells("UnitIDU").Value.ToString
        CmbUnitName_SelectionChangeCommitted(sender, e)
        If Val(TxtQtyNo.Text) = 0 Then
            TxtQty.Text = 1
        Else
            TxtQty.Text = Val(TxtQtyNo.Text)
        End If
        BtnAddItem()
    End Sub

    ''' <summary>
    ''' Renumbers SR from 1 on every addition and skips the new-row placeholder, so numbers stay
    ''' consecutive.
    ''' </summary>
    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        Try
            Dim ind As Integer = 1
            For Each dr As DataGridViewRow In DataGridView2.Rows
                If Not dr.IsNewRow Then
                    dr.Cells("SR").Value = ind
                    ind += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each digit button appends its own caption to the keypad quantity and returns focus to it.
    ''' </summary>
    Private Sub C8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C8.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C8.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C7.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C7.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C6.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C6.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C5.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C5.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C4.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C4.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C3.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C3.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub BtnBrowseCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseCustomer.Click
        ShowCustomer()
    End Sub

    ''' <summary>
    ''' Leaving the field recalculates the discount only while it is editable.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        If TxtDiscountPer.ReadOnly = False Then
            GetDiscountPer()
        End If
    End Sub

    Private Sub BtnIDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIDown.Click
        ' AutoScrollPosition reads back as a negative offset, so it is negated before moving down
        ' 570 pixels. Example: a reading of -1140 moves the panel to 1710.
        RWI = -PanelItem.AutoScrollPosition.Y + 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RWI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub

    Private Sub BtnIUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIUp.Click
        ' Same negation as scrolling down, moving up by 570 pixels.
        RUI = -PanelItem.AutoScrollPosition.Y - 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RUI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub


    Private Sub BtnAddItems_Click(sender As Object, e As EventArgs) Handles BtnAddItems.Click
        BtnAddItem()
    End Sub

    Private Sub BtnAddNotes_Click(sender As Object, e As EventArgs) Handles BtnAddNotes.Click
        ' The note typed on the touch keyboard goes to the selected line.
        If DGVINVOICE.CurrentRow Is Nothing Then Exit Sub
        Dim FGD As New FrmKeyBored
        ' The flag is set before ShowDialog so the keyboard form sees it when it opens. An empty
        ' result leaves the existing note in place.
        DataKeyBordEn = 1
        FGD.ShowDialog()
        If DataKeyBord <> "" Then DGVINVOICE.CurrentRow.Cells("NotesItem").Value = DataKeyBord
    End Sub

    Private Sub BtnBrowseSalesman_Click(sender As Object, e As EventArgs) Handles BtnBrowseSalesman.Click
        ' The salesman's code is typed on the keypad; only a salesman of this branch is taken.
        Dim F As New FrmNumbersAll
        F.ShowDialog()
        ' A non-numeric code becomes 0 through Val. SalesmanID changes only when the count query
        ' finds a matching salesman code in the current branch.
        If TabNo <> "0" AndAlso Val(Clsmain.MaxAccount("Select count(*) from SalesManInfo where BranchID=" & BranchID & " and SalesManCode=" & Val(TabNo))) > 0 Then SalesmanID = Val(TabNo)
    End Sub

    Private Sub BtnOpenCash_Click(sender As Object, e As EventArgs) Handles BtnOpenCash.Click
        OpenCashDrower()
    End Sub

    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' "D" is passed to DiscountDelete as its mode argument.
        DiscountDelete("D")
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        CouponDelete()
    End Sub

    Private Sub TxtDiscountPer_Click(sender As Object, e As EventArgs) Handles TxtDiscountPer.Click
        ' The percentage is typed on the keypad while the field is open.
        If TxtDiscountPer.ReadOnly = True Then Exit Sub
        Dim F As New FrmNumbersAll
        F.ShowDialog()
        ' A result of "0" leaves the percentage unchanged and skips the recalculation.
        If TabNo <> "0" Then
            TxtDiscountPer.Text = TabNo
            GetDiscountPer()
        End If
    End Sub

    Private Sub TxtPersonNo_Click(sender As Object, e As EventArgs) Handles TxtPersonNo.Click
        Dim F As New FrmNumbersAll
        F.ShowDialog()
        ' The person count changes only when the keypad returns something other than "0".
        If TabNo <> "0" Then TxtPersonNo.Text = TabNo
    End Sub

    Private Sub TxtTaxPerItem_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxPerItem.TextChanged, TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged
        ' Tax is charged on the line amount after the item discount. Example: price 10, quantity
        ' 3, discount 5 and 15% give 3.75.
        TxtTaxItem.Text = Math.Round((Val(TxtPrice.Text) * Val(TxtQty.Text) - Val(TxtDiscountItems.Text)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
        ' The net handler is called directly so the net is refreshed even when the tax text does
        ' not change, because TextChanged would not fire in that case.
        TxtTaxItem_TextChanged(sender, e)
    End Sub

    Private Sub TxtTaxItem_TextChanged(sender As Object, e As EventArgs) Handles TxtTaxItem.TextChanged
        ' With the example above the net is 30 - 5 + 3.75 = 28.75.
        TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) - Val(TxtDiscountItems.Text) + Val(TxtTaxItem.Text), 4)
    End Sub

End Class
