' Builds a per-item tracking report for one purchase order: quantity requested, quantity received
' through linked receipts and quantity invoiced, with remainders, a status per item and totals.
' The form does nothing until LoadDetails is called, which stores the order id and runs
' FillDetails. FillDetails gets three grouped quantity maps from LoadQtyMap, merges their item
' keys and binds a DataTable to the grid. Clicking a row's BtnDetails cell builds a context menu
' from LoadItemDocuments for the same three document kinds. Each menu entry carries a
' "kind|id|item" Tag that OpenCycleDocument uses to open the matching document form.
Imports System.Data.SqlClient

Public Class FrmReportOfPurchaseCycleTrackingDetails
    ''' <summary>
    ''' Helper instance used here for localized messages, item-name lookups, invoice references and
    ''' stored form widths.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses

    ''' <summary>
    ''' Stays 0 until LoadDetails runs, and LoadItemDocuments returns an empty table while it is 0
    ''' or less, so the drill-down menu stays empty on a form that was never loaded.
    ''' </summary>
    Private PurchaseOrderInvoiceId As Integer = 0

    Private Sub FrmReportOfPurchaseCycleTrackingDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BtnDetails.Text = Clsmain.GetMsg("Show")

    End Sub

    Public Sub LoadDetails(purchaseOrderId As Integer, providerName As String)
        ' Stored before FillDetails so the later drill-down queries use the same order as the
        ' quantities shown.
        PurchaseOrderInvoiceId = purchaseOrderId

        ' Appends to the caption rather than replacing it, so each call adds another segment; any
        ' currentLanguage other than "en-Us" gets the Arabic text.
        Me.Text &= If(currentLanguage = "en-Us",
                      " | Purchase Order No : " & purchaseOrderId & "  |  Provider : " & providerName,
                      " | رقم طلب الشراء : " & purchaseOrderId & "  |  المورد : " & providerName)

        FillDetails(purchaseOrderId)
    End Sub

    ''' <summary>
    ''' Turns the codes from BuildCycleStatus into localized text; any other code gives an empty
    ''' string.
    ''' </summary>
    Private Function CycleStatusText(code As Integer) As String
        Select Case code
            Case 1 : Return Clsmain.GetMsg("NotReceived")
            Case 2 : Return Clsmain.GetMsg("PartialReceipt")
            Case 3 : Return Clsmain.GetMsg("PartialInvoicing")
            Case 4 : Return Clsmain.GetMsg("CompleteSet")
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses the same codes as CycleStatusText; the white fallback is only reached for codes above
    ''' 4, because CellFormatting skips codes of 0 or less.
    ''' </summary>
    Private Function CycleStatusColor(code As Integer) As Color
        Select Case code
            Case 1 : Return Color.Gainsboro
            Case 2 : Return Color.Khaki
            Case 3 : Return Color.LightBlue
            Case 4 : Return Color.LightGreen
            Case Else : Return Color.White
        End Select
    End Function

    ''' <summary>
    ''' The checks run in order, so the first match wins. Received 0 gives 1 even if something was
    ''' invoiced. Requested 10 with received 4 gives 2 whatever was invoiced. Received 10 with
    ''' invoiced 6 gives 3. Received 12 against requested 10 with invoiced 12 gives 4.
    ''' </summary>
    Private Function BuildCycleStatus(received As Decimal, requested As Decimal, invoiced As Decimal) As Integer
        If received <= 0 Then Return 1
        If received < requested Then Return 2
        If invoiced < received Then Return 3
        Return 4
    End Function

    ''' <summary>
    ''' Sums quantities per ItemID, so repeated keys add up instead of failing on Add. If the query
    ''' throws, its message is shown and the map holds only the rows read before the failure.
    ''' </summary>
    Private Function LoadQtyMap(sql As String) As Dictionary(Of String, Decimal)
        Dim map As New Dictionary(Of String, Decimal)

        Try
            Using consql As New SqlConnection(SqlConstring)
                consql.Open()

                Using cmd As New SqlCommand(sql, consql)
                    Using rd As SqlDataReader = cmd.ExecuteReader

                        While rd.Read
                            Dim itemKey As String = rd("ItemID").ToString
                            ' Val reads the leading number using a period as the decimal point, so
                            ' "12.5" gives 12.5 and text that is not a number gives 0.
                            Dim qty As Decimal = Val(rd("Quantity").ToString)

                            If map.ContainsKey(itemKey) Then
                                map(itemKey) += qty
                            Else
                                map.Add(itemKey, qty)
                            End If
                        End While

                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' An empty or partial map makes FillDetails treat the missing items as quantity 0 for that
        ' source instead of stopping.
        Return map
    End Function

    Private Sub FillDetails(purchaseOrderId As Integer)
        Dim dt As New DataTable

        dt.Columns.Add("Sr", GetType(Integer))
        dt.Columns.Add("ItemID", GetType(String))
        dt.Columns.Add("ItemName", GetType(String))
        dt.Columns.Add("RequestedQuantity", GetType(Decimal))
        dt.Columns.Add("ReceivedQuantity", GetType(Decimal))
        dt.Columns.Add("RemainingToReceive", GetType(Decimal))
        dt.Columns.Add("InvoicedQuantity", GetType(Decimal))
        dt.Columns.Add("RemainingToInvoice", GetType(Decimal))
        dt.Columns.Add("StatusOrder", GetType(String))
        ' CellFormatting reads this hidden code by column name to colour the StatusOrder cell, so
        ' both names must match the grid.
        dt.Columns.Add("CycleStatusCode", GetType(Integer))

        '--- Purchase Order Items
        Dim pmap As Dictionary(Of String, Decimal) = LoadQtyMap(
        "Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=11 and h.BranchID=" & BranchID &
        " and h.FinancialID=" & FinancialID &
        " and h.InvoiceID=" & purchaseOrderId &
        " Group By d.ItemID")

        '--- Linked Receipts
        Dim imap As Dictionary(Of String, Decimal) = LoadQtyMap(
        "Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=3 and h.PayType=2 and h.BranchID=" & BranchID &
        " and h.FinancialID=" & FinancialID &
        " and h.OrderPurchase=" & purchaseOrderId &
        " Group By d.ItemID")

        '--- Purchase Invoices
        Dim smap As Dictionary(Of String, Decimal) = LoadQtyMap(
        "Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=12 and h.BranchID=" & BranchID &
        " and h.FinancialID=" & FinancialID &
        " and h.OrderPurchase=" & purchaseOrderId &
        " Group By d.ItemID")

        ' Takes the union of keys from all three maps, so an item found only on a receipt or
        ' invoice still gets a row, with requested 0.
        Dim allItemIds As New List(Of String)
        For Each key In pmap.Keys
            If Not allItemIds.Contains(key) Then allItemIds.Add(key)
        Next
        For Each key In imap.Keys
            If Not allItemIds.Contains(key) Then allItemIds.Add(key)
        Next
        For Each key In smap.Keys
            If Not allItemIds.Contains(key) Then allItemIds.Add(key)
        Next

        ' Sorts as strings, so key "10" comes before "9".
        allItemIds.Sort()

        Dim i As Integer = 0
        Dim sumRequested As Decimal = 0
        Dim sumReceived As Decimal = 0
        Dim sumInvoiced As Decimal = 0
        Dim sumRemainReceive As Decimal = 0
        Dim sumRemainInvoice As Decimal = 0

        For Each itemKey As String In allItemIds
            Dim pQty As Decimal = 0
            Dim iQty As Decimal = 0
            Dim sQty As Decimal = 0

            If pmap.ContainsKey(itemKey) Then pQty = pmap(itemKey)
            If imap.ContainsKey(itemKey) Then iQty = imap(itemKey)
            If smap.ContainsKey(itemKey) Then sQty = smap(itemKey)

            ' Clamped at zero: requested 5 with received 7 gives 0 rather than -2. The summed
            ' remainders can therefore exceed requested minus received.
            Dim remainToReceive As Decimal = Math.Max(0D, pQty - iQty)
            ' Measured against the requested quantity, not the received one.
            Dim remainToInvoice As Decimal = Math.Max(0D, pQty - sQty)

            Dim nameText As String = itemKey
            ' In English the English name is tried first and the Arabic name is the fallback; if
            ' both are empty the item key is shown.
            If currentLanguage = "en-Us" Then
                nameText = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", itemKey)
                If nameText = "" Then
                    nameText = Clsmain.GetEnter4("Items", "ItemName", "ItemID", itemKey)
                End If
            Else
                nameText = Clsmain.GetEnter4("Items", "ItemName", "ItemID", itemKey)
            End If
            If String.IsNullOrEmpty(nameText) Then nameText = itemKey

            ' Arguments go in the order received, requested, invoiced, matching the
            ' BuildCycleStatus parameters.
            Dim statusCode As Integer = BuildCycleStatus(iQty, pQty, sQty)

            ' The counter numbers the Sr column and also gives the item count shown in the totals.
            i += 1
            sumRequested += pQty
            sumReceived += iQty
            sumInvoiced += sQty
            sumRemainReceive += remainToReceive
            sumRemainInvoice += remainToInvoice

            dt.Rows.Add(i, itemKey, nameText, pQty, iQty, remainToReceive, sQty, remainToInvoice, CycleStatusText(statusCode), statusCode)
        Next

        Dim receivingPercent As Decimal = 0
        Dim invoicingPercent As Decimal = 0

        If sumRequested > 0 Then
            ' Rounded to a whole number, halves away from zero: 7 received of 8 requested is 87.5,
            ' shown as 88.
            receivingPercent = Math.Round((sumReceived / sumRequested) * 100D, 0, MidpointRounding.AwayFromZero)
        End If

        ' Invoicing is measured against what was received. When nothing was received it falls back
        ' to requested, so 3 invoiced of 10 requested gives 30. With both totals at 0 it stays 0.
        If sumReceived > 0 Then
            invoicingPercent = Math.Round((sumInvoiced / sumReceived) * 100D, 0, MidpointRounding.AwayFromZero)
        ElseIf sumRequested > 0 Then
            invoicingPercent = Math.Round((sumInvoiced / sumRequested) * 100D, 0, MidpointRounding.AwayFromZero)
        End If

        ' Every label, the item count included, uses two decimals: 3 items show as "3.00" and 88
        ' shows as "88.00 %".
        LblItemsValue.Text = Format(i, "0.00")
        LblRequestedValue.Text = Format(sumRequested, "0.00")
        LblReceivedValue.Text = Format(sumReceived, "0.00")
        LblInvoicedValue.Text = Format(sumInvoiced, "0.00")
        LblRemainReceiveValue.Text = Format(sumRemainReceive, "0.00")
        LblRemainInvoiceValue.Text = Format(sumRemainInvoice, "0.00")
        LblReceivingPercent.Text = Format(receivingPercent, "0.00") & " %"
        LblInvoicingPercent.Text = Format(invoicingPercent, "0.00") & " %"

        ' Binding a new table replaces any earlier rows.
        DGVINVOICE.DataSource = dt
    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' Header rows have index -1, and only the status text cell is coloured.
        If e.RowIndex < 0 Then Exit Sub
        If DGVINVOICE.Columns(e.ColumnIndex).Name <> "StatusOrder" Then Exit Sub

        ' A missing or non-numeric code becomes 0, which leaves the cell's default colour.
        Dim statusCode As Integer = CInt(Val(DGVINVOICE.Rows(e.RowIndex).Cells("CycleStatusCode").Value))
        If statusCode > 0 Then
            Dim rowColor As Color = CycleStatusColor(statusCode)
            e.CellStyle.BackColor = rowColor
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form wherever focus is, and returning True stops the key from reaching the
    ''' focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Close()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Handling the event with an empty body stops DataGridView from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError

    End Sub

    Private Function DocLabel(ar As String, en As String) As String
        If currentLanguage = "en-Us" Then Return en
        Return ar
    End Function

    ''' <summary>
    ''' Returns the distinct headers of one document kind that contain the given item for the loaded
    ''' order, in InvoiceID order, as an InvoiceID/InvoiceCode table.
    ''' </summary>
    Private Function LoadItemDocuments(frmValue As Integer, itemKey As String) As DataTable
        Dim dt As New DataTable

        dt.Columns.Add("InvoiceID", GetType(Integer))
        dt.Columns.Add("InvoiceCode", GetType(String))

        Try
            ' Returning inside Try still gives the caller the empty two-column table, which
            ' AddDocMenuItems skips.
            If PurchaseOrderInvoiceId <= 0 OrElse itemKey = "" Then Return dt

            Dim strSql As String =
                "Select Distinct h.InvoiceID,h.InvoiceCode" _
                & " from AllInvoices h inner join AllInvoicesDetails d on h.InvoiceCode=d.InvoiceCode" _
                & " where h.BranchID=" & BranchID _
                & " and h.FinancialID=" & FinancialID _
                & " and d.ItemID=@ItemID"

            ' These filters use the same conditions as the FillDetails queries, so the menu lists
            ' the documents behind the quantities in that row.
            If frmValue = 11 Then
                strSql &= " and h.FrmValue=11 and h.InvoiceID=" & PurchaseOrderInvoiceId
            ElseIf frmValue = 3 Then
                strSql &= " and h.FrmValue=3 and h.PayType=2 and h.OrderPurchase=" & PurchaseOrderInvoiceId
            ElseIf frmValue = 12 Then
                strSql &= " and h.FrmValue=12 and h.OrderPurchase=" & PurchaseOrderInvoiceId
            End If

            strSql &= " Order By h.InvoiceID"

            Using consql As New SqlConnection(SqlConstring)
                consql.Open()

                Using cmd As New SqlCommand(strSql, consql)
                    ' The item key goes in as a parameter, while the branch, year and order ids
                    ' are numbers joined into the SQL text.
                    cmd.Parameters.AddWithValue("@ItemID", itemKey)
                    Using rd As SqlDataReader = cmd.ExecuteReader

                        While rd.Read
                            ' Val turns an unreadable id into 0, and OpenCycleDocument ignores ids
                            ' of 0 or less.
                            dt.Rows.Add(CInt(Val(rd("InvoiceID").ToString)), rd("InvoiceCode").ToString)
                        End While

                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Adds one bold, kind-coloured entry per document. Its Tag "frmValue|invoiceId|itemKey" is
    ''' what CycleDocumentMenu_Click splits on "|".
    ''' </summary>
    Private Sub AddDocMenuItems(docs As DataTable, frmValue As Integer, itemKey As String, captionAr As String, captionEn As String)
        If docs Is Nothing OrElse docs.Rows.Count = 0 Then Exit Sub

        For Each row As DataRow In docs.Rows
            Dim invoiceId As Integer = Val(row("InvoiceID").ToString)

            Dim item As New ToolStripMenuItem(DocLabel(captionAr, captionEn) & " " & invoiceId.ToString)
            item.Tag = frmValue.ToString & "|" & invoiceId.ToString & "|" & itemKey

            If frmValue = 11 Then
                item.ForeColor = Color.Blue
            ElseIf frmValue = 3 Then
                item.ForeColor = Color.Green
            ElseIf frmValue = 12 Then
                item.ForeColor = Color.Red
            End If

            item.Font = New Font(item.Font, FontStyle.Bold)
            ' A new handler is attached to each new item, and ShowItemDocumentsMenu clears the old
            ' items before building the next menu.
            AddHandler item.Click, AddressOf CycleDocumentMenu_Click
            CmsDetails.Items.Add(item)
        Next
    End Sub

    Private Sub ShowItemDocumentsMenu(rowIndex As Integer, cellRect As Rectangle)
        Try
            If rowIndex < 0 Then Exit Sub
            Dim itemKey As String = DGVINVOICE.Rows(rowIndex).Cells("ItemID").Value.ToString

            ' The menu is cleared and its text direction reset on every click, so it only ever
            ' shows the current row's documents.
            CmsDetails.Items.Clear()
            If currentLanguage = "en-Us" Then
                CmsDetails.RightToLeft = RightToLeft.No
            Else
                CmsDetails.RightToLeft = RightToLeft.Yes
            End If

            Dim poDocs As DataTable = LoadItemDocuments(11, itemKey)
            Dim invDocs As DataTable = LoadItemDocuments(3, itemKey)
            Dim piDocs As DataTable = LoadItemDocuments(12, itemKey)

            AddDocMenuItems(poDocs, 11, itemKey, "طلب شراء", "Purchase Order")

            ' Separators only go between groups that have entries. With orders and invoices but no
            ' receipts, there is one separator after the orders; with no orders, only the second
            ' check can add one.
            If poDocs.Rows.Count > 0 AndAlso (invDocs.Rows.Count > 0 OrElse piDocs.Rows.Count > 0) Then
                CmsDetails.Items.Add(New ToolStripSeparator)
            End If

            AddDocMenuItems(invDocs, 3, itemKey, "أمر توريد", "In-Stock")

            If invDocs.Rows.Count > 0 AndAlso piDocs.Rows.Count > 0 Then
                CmsDetails.Items.Add(New ToolStripSeparator)
            End If

            AddDocMenuItems(piDocs, 12, itemKey, "فاتورة مشتريات", "Purchase Invoice")

            ' Nothing is shown when the item has no documents of any kind.
            If CmsDetails.Items.Count = 0 Then Exit Sub

            ' Cell coordinates are relative to the grid, so they are converted to screen
            ' coordinates to open the menu just under the clicked cell.
            Dim menuPos As Point = DGVINVOICE.PointToScreen(New Point(cellRect.Left, cellRect.Bottom))
            CmsDetails.Show(menuPos)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Only the BtnDetails column opens the document menu; clicks on other cells are
            ' ignored.
            If DGVINVOICE.Columns(e.ColumnIndex).Name <> "BtnDetails" Then Exit Sub

            ShowItemDocumentsMenu(e.RowIndex, DGVINVOICE.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVINVOICE.CellMouseMove
        Try
            ' A hand cursor shows that the BtnDetails cells can be clicked; every other cell,
            ' header or error resets to the default cursor.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso DGVINVOICE.Columns(e.ColumnIndex).Name = "BtnDetails" Then
                DGVINVOICE.Cursor = Cursors.Hand
            Else
                DGVINVOICE.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            DGVINVOICE.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DGVINVOICE_MouseLeave(sender As Object, e As EventArgs) Handles DGVINVOICE.MouseLeave
        ' Resets the cursor so the hand does not stay after the pointer leaves the grid.
        DGVINVOICE.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads back the Tag written by AddDocMenuItems. Tags with fewer than three parts, or any
    ''' parsing error, are silently ignored.
    ''' </summary>
    Private Sub CycleDocumentMenu_Click(sender As Object, e As EventArgs)
        Try
            Dim mnu As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If mnu Is Nothing OrElse mnu.Tag Is Nothing Then Exit Sub

            Dim parts() As String = mnu.Tag.ToString.Split("|"c)
            If parts.Length < 3 Then Exit Sub

            OpenCycleDocument(CInt(Val(parts(0))), CInt(Val(parts(1))), parts(2))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses this form's MDI parent, or failing that its owner's. Nothing lets the opened document
    ''' show as a separate top-level window.
    ''' </summary>
    Private Function GetMdiParentForm() As Form
        If MyBase.MdiParent IsNot Nothing Then Return MyBase.MdiParent
        If MyBase.Owner IsNot Nothing AndAlso MyBase.Owner.MdiParent IsNot Nothing Then Return MyBase.Owner.MdiParent
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns the invoice id into a reference through GetInvoiceRef, then passes the item key and
    ''' that reference to the chosen form's GetTypeAddj before showing it.
    ''' </summary>
    Private Sub OpenCycleDocument(frmValue As Integer, invoiceId As Integer, itemKey As String)
        Try
            If invoiceId <= 0 Then Exit Sub

            Dim invoiceRef As String = Clsmain.GetInvoiceRef(invoiceId.ToString)
            Dim parentForm As Form = GetMdiParentForm()

            If frmValue = 11 Then
                Dim frm As New FrmOrderPurchase
                frm.GetTypeAddj(itemKey, invoiceRef)
                frm.MdiParent = parentForm
                frm.Show()
            ElseIf frmValue = 3 Then
                Dim frm As New Inventory_Stocks.FrmSalemanOutStocks
                ' A stored width of "0" keeps the designer width; any other value is converted and
                ' applied before the form is shown.
                If Clsmain.GetSizeWForm("TrRe") <> "0" Then frm.Width = Clsmain.GetSizeWForm("TrRe")
                frm.GetTypeAddj(itemKey, invoiceRef)
                frm.MdiParent = parentForm
                frm.Show()
            ElseIf frmValue = 12 Then
                Dim frm As New FrmPurchaseInvoices
                If Clsmain.GetSizeWForm("Purch") <> "0" Then frm.Width = Clsmain.GetSizeWForm("Purch")
                frm.GetTypeAddj(itemKey, invoiceRef)
                frm.MdiParent = parentForm
                frm.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
