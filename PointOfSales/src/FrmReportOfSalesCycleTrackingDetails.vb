' Builds a per-item report for one preparation order, comparing the quantity requested on the
' order with the quantities disbursed and invoiced against it, and shows totals and percentages.
' LoadDetails is the entry point: it stores the order id, extends the caption and calls
' FillDetails. FillDetails sums three sets of document lines into per-item maps and binds the
' result to the grid, whose CellFormatting handler then colours each status cell from the hidden
' status code. Clicking the BtnDetails column builds a context menu of the documents behind that
' item. Choosing an entry opens that document's form under the MDI parent found by
' GetMdiParentForm.
Imports System.Data.SqlClient
Public Class FrmReportOfSalesCycleTrackingDetails
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Set only by LoadDetails; while it stays 0, LoadItemDocuments returns an empty table, so the
    ''' details menu never appears.
    ''' </summary>
    Dim CurrentPreparationId As Integer = 0

    Private Sub FrmReportOfSalesCycleTrackingDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BtnDetails.Text = Clsmain.GetMsg("Show")
    End Sub

    ''' <summary>
    ''' Appends to Me.Text rather than replacing it, so a second call on the same form adds a second
    ''' suffix.
    ''' </summary>
    Public Sub LoadDetails(ByVal preparationInvoiceId As Integer, ByVal customerName As String)
        CurrentPreparationId = preparationInvoiceId

        ' The language test compares against the exact string "en-Us"; any other value gets the
        ' Arabic caption.
        Me.Text &= If(currentLanguage = "en-Us",
                      " | Preparation No : " & preparationInvoiceId.ToString() & "  |  Customer : " & customerName,
                      " | رقم أمر التحضير : " & preparationInvoiceId.ToString() & "  |  العميل : " & customerName)

        FillDetails(preparationInvoiceId)
    End Sub

    ''' <summary>
    ''' Turns a code from BuildCycleStatus into localized text through Clsmain.GetMsg; codes outside
    ''' 1 to 4 give an empty string.
    ''' </summary>
    Private Function CycleStatusText(ByVal code As Integer) As String
        Select Case code
            Case 1 : Return Clsmain.GetMsg("NotDisbursed")
            Case 2 : Return Clsmain.GetMsg("PartialDisbursement")
            Case 3 : Return Clsmain.GetMsg("PartialInvoicing")
            Case 4 : Return Clsmain.GetMsg("CompleteSet")
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses the same codes as CycleStatusText. White is the fallback, but CellFormatting only calls
    ''' this for codes above 0.
    ''' </summary>
    Private Function CycleStatusColor(ByVal code As Integer) As Color
        Select Case code
            Case 1 : Return Color.Gainsboro
            Case 2 : Return Color.Khaki
            Case 3 : Return Color.LightBlue
            Case 4 : Return Color.LightGreen
            Case Else : Return Color.White
        End Select
    End Function

    ''' <summary>
    ''' The checks run in order, so the first match wins. For example, requested 10, disbursed 6,
    ''' invoiced 0 gives 2. Requested 10, disbursed 10, invoiced 7 gives 3. Invoicing is measured
    ''' against the disbursed quantity, not the requested one, so an item that was over-disbursed
    ''' and fully invoiced still gives 4.
    ''' </summary>
    Private Function BuildCycleStatus(ByVal disbursed As Decimal, ByVal requested As Decimal, ByVal invoiced As Decimal) As Integer
        If disbursed <= 0 Then Return 1
        If disbursed < requested Then Return 2
        If invoiced < disbursed Then Return 3
        Return 4
    End Function

    ''' <summary>
    ''' Sums quantities per ItemID string, so repeated rows for one item add up. On any error, its
    ''' message is shown and whatever was read before it is returned, which may be an empty map.
    ''' </summary>
    Private Function LoadQtyMap(ByVal sql As String) As Dictionary(Of String, Decimal)
        Dim d As New Dictionary(Of String, Decimal)
        Try
            Using cn As New SqlClient.SqlConnection(SqlConstring)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand(sql, cn)
                    Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                        Do While dr.Read
                            Dim itemKey As String = dr("ItemID").ToString
                            ' Val reads only the leading numeric text, so a DBNull (which ToString
                            ' turns into an empty string) or non-numeric value counts as 0.
                            Dim qty As Decimal = Val(dr("Quantity").ToString)
                            If d.ContainsKey(itemKey) Then
                                d(itemKey) += qty
                            Else
                                d.Add(itemKey, qty)
                            End If
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return d
    End Function

    Private Sub FillDetails(ByVal preparationInvoiceId As Integer)
        ' The column names must match those the rest of the form reads by name: ItemID for the
        ' menu, and StatusOrder and CycleStatusCode for colouring.
        Dim dt As New DataTable
        dt.Columns.Add("Sr", GetType(Integer))
        dt.Columns.Add("ItemID", GetType(String))
        dt.Columns.Add("ItemName", GetType(String))
        dt.Columns.Add("RequestedQuantity", GetType(Decimal))
        dt.Columns.Add("DisbursedQuantity", GetType(Decimal))
        dt.Columns.Add("RemainingToDisburse", GetType(Decimal))
        dt.Columns.Add("InvoicedQuantity", GetType(Decimal))
        dt.Columns.Add("RemainingToInvoice", GetType(Decimal))
        dt.Columns.Add("StatusOrder", GetType(String))
        dt.Columns.Add("CycleStatusCode", GetType(Integer))

        ' All three queries share the branch and financial-year filters. The preparation lines are
        ' matched by the order's own InvoiceID, while the disbursement and invoice lines are
        ' matched by their PreparationID. The menu captions pair 38, 4 and 9 with preparation
        ' order, out-stock and sales invoice.
        Dim preparationMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=38 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.InvoiceID=" & preparationInvoiceId & " Group By d.ItemID")
        Dim disburseMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=4 and h.PayType=2 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.PreparationID=" & preparationInvoiceId & " Group By d.ItemID")
        Dim invoiceMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=9 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.PreparationID=" & preparationInvoiceId & " Group By d.ItemID")

        ' Taking the union of all three key sets means an item that was disbursed or invoiced but
        ' never requested still gets a row, with requested 0.
        Dim itemKeys As New List(Of String)
        For Each key As String In preparationMap.Keys
            If Not itemKeys.Contains(key) Then itemKeys.Add(key)
        Next
        For Each key As String In disburseMap.Keys
            If Not itemKeys.Contains(key) Then itemKeys.Add(key)
        Next
        For Each key As String In invoiceMap.Keys
            If Not itemKeys.Contains(key) Then itemKeys.Add(key)
        Next
        ' This uses the default string comparison, so numeric-looking IDs sort as text; for
        ' example, "10" comes before "9".
        itemKeys.Sort()

        Dim srCounter As Integer = 0
        Dim totalRequested As Decimal = 0, totalDisbursed As Decimal = 0, totalInvoiced As Decimal = 0
        Dim totalRemainingDisburse As Decimal = 0, totalRemainingInvoice As Decimal = 0

        For Each itemKey As String In itemKeys
            Dim requested As Decimal = 0, disbursed As Decimal = 0, invoiced As Decimal = 0
            If preparationMap.ContainsKey(itemKey) Then requested = preparationMap(itemKey)
            If disburseMap.ContainsKey(itemKey) Then disbursed = disburseMap(itemKey)
            If invoiceMap.ContainsKey(itemKey) Then invoiced = invoiceMap(itemKey)

            ' Clamped at 0, so an item with requested 10 and disbursed 12 shows 0 remaining rather
            ' than -2.
            Dim remainingDisburse As Decimal = Math.Max(0, requested - disbursed)
            ' The amount remaining to invoice is measured against requested, while the status code
            ' measures invoicing against disbursed.
            Dim remainingInvoice As Decimal = Math.Max(0, requested - invoiced)

            ' The item ID is the starting value and the final fallback. In English the English
            ' name is tried first, then the base name.
            Dim displayName As String = itemKey
            If currentLanguage = "en-Us" Then
                displayName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", itemKey)
                If displayName = "" Then displayName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", itemKey)
            Else
                displayName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", itemKey)
            End If
            If String.IsNullOrEmpty(displayName) Then displayName = itemKey

            ' Note the argument order: disbursed comes before requested.
            Dim statusCode As Integer = BuildCycleStatus(disbursed, requested, invoiced)

            srCounter += 1
            totalRequested += requested
            totalDisbursed += disbursed
            totalInvoiced += invoiced
            totalRemainingDisburse += remainingDisburse
            totalRemainingInvoice += remainingInvoice

            ' Values are added in the column order declared above; CycleStatusCode is stored so
            ' CellFormatting can recolour without recomputing.
            dt.Rows.Add(srCounter, itemKey, displayName, requested, disbursed, remainingDisburse, invoiced, remainingInvoice, CycleStatusText(statusCode), statusCode)
        Next

        ' Example: with totals of requested 40, disbursed 30 and invoiced 15, the disbursing rate
        ' is 75 and the invoicing rate is 50. Both are rounded to whole numbers with midpoints
        ' rounded away from zero.
        Dim disbursingPercent As Decimal = 0
        Dim invoicingPercent As Decimal = 0
        If totalRequested > 0 Then disbursingPercent = Math.Round((totalDisbursed / totalRequested) * 100, 0, MidpointRounding.AwayFromZero)
        ' The invoicing rate is relative to the disbursed total. When nothing was disbursed it
        ' falls back to the requested total, so requested 20 with invoiced 5 gives 25. With both
        ' totals at 0, both rates stay 0.
        If totalDisbursed > 0 Then
            invoicingPercent = Math.Round((totalInvoiced / totalDisbursed) * 100, 0, MidpointRounding.AwayFromZero)
        ElseIf totalRequested > 0 Then
            invoicingPercent = Math.Round((totalInvoiced / totalRequested) * 100, 0, MidpointRounding.AwayFromZero)
        End If

        LblItemsValue.Text = Format(srCounter, "0.00")
        LblRequestedValue.Text = Format(totalRequested, "0.00")
        LblDisbursedValue.Text = Format(totalDisbursed, "0.00")
        LblInvoicedValue.Text = Format(totalInvoiced, "0.00")
        LblRemainDisburseValue.Text = Format(totalRemainingDisburse, "0.00")
        LblRemainInvoiceValue.Text = Format(totalRemainingInvoice, "0.00")
        LblDisbursingPercent.Text = Format(disbursingPercent, "0.00") & " %"
        LblInvoicingPercent.Text = Format(invoicingPercent, "0.00") & " %"

        ' Binding happens after all rows exist, so the formatting handler sees complete rows.
        DGVINVOICE.DataSource = dt
    End Sub

    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' Header cells raise this event with row index -1.
        If e.RowIndex < 0 Then Exit Sub
        If DGVINVOICE.Columns(e.ColumnIndex).Name <> "StatusOrder" Then Exit Sub
        ' Reads the hidden code from the same row; an empty value parses to 0 and leaves the
        ' cell's default colour.
        Dim statusCode As Integer = CInt(Val(DGVINVOICE.Rows(e.RowIndex).Cells("CycleStatusCode").Value))
        If statusCode > 0 Then
            Dim statusColor As Color = CycleStatusColor(statusCode)
            e.CellStyle.BackColor = statusColor
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form even while focus is inside the grid, because command keys reach this
    ''' override first.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Handling this event with an empty body stops the grid from showing its default error dialog.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
    End Sub
    Private Function DocLabel(ByVal ar As String, ByVal en As String) As String
        If currentLanguage = "en-Us" Then Return en
        Return ar
    End Function

    ''' <summary>
    ''' Returns the distinct documents of one type that contain the given item and belong to the
    ''' current preparation order, ordered by InvoiceID. Any failure shows its message and returns
    ''' whatever rows were read before it.
    ''' </summary>
    Private Function LoadItemDocuments(ByVal frmValue As Integer, ByVal itemKey As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("InvoiceID", GetType(Integer))
        dt.Columns.Add("InvoiceCode", GetType(String))
        Try
            If CurrentPreparationId <= 0 OrElse itemKey = "" Then Return dt

            ' ItemID is bound through the @ItemID parameter; the branch, financial-year and order
            ' values are written into the text.
            Dim Sql As String = "Select Distinct h.InvoiceID,h.InvoiceCode from AllInvoices h inner join AllInvoicesDetails d on h.InvoiceCode=d.InvoiceCode where h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and d.ItemID=@ItemID"

            ' These filters mirror the three FillDetails queries, so the menu lists the same
            ' documents whose lines were summed in the grid. Any other frmValue adds no type
            ' filter.
            If frmValue = 38 Then
                Sql &= " and h.FrmValue=38 and h.InvoiceID=" & CurrentPreparationId
            ElseIf frmValue = 4 Then
                Sql &= " and h.FrmValue=4 and h.PayType=2 and h.PreparationID=" & CurrentPreparationId
            ElseIf frmValue = 9 Then
                Sql &= " and h.FrmValue=9 and h.PreparationID=" & CurrentPreparationId
            End If
            Sql &= " Order By h.InvoiceID"

            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Using cmd As New SqlCommand(Sql, cn)
                    cmd.Parameters.AddWithValue("@ItemID", itemKey)
                    Using dr As SqlDataReader = cmd.ExecuteReader
                        Do While dr.Read
                            dt.Rows.Add(CInt(Val(dr.Item("InvoiceID").ToString)), dr.Item("InvoiceCode").ToString)
                        Loop
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Adds one bold, colour-coded menu entry per document. Each entry's Tag holds
    ''' "frmValue|invoiceId|itemKey", which CycleDocumentMenu_Click splits to reopen the document.
    ''' </summary>
    Private Sub AddDocMenuItems(ByVal docs As DataTable, ByVal frmValue As Integer, ByVal itemKey As String, ByVal captionAr As String, ByVal captionEn As String)
        If docs Is Nothing OrElse docs.Rows.Count = 0 Then Exit Sub
        For Each dr As DataRow In docs.Rows
            Dim invoiceId As Integer = CInt(Val(dr("InvoiceID").ToString))
            Dim mnu As New ToolStripMenuItem(DocLabel(captionAr, captionEn) & " " & invoiceId.ToString)
            mnu.Tag = frmValue.ToString & "|" & invoiceId.ToString & "|" & itemKey
            If frmValue = 38 Then
                mnu.ForeColor = Color.Blue
            ElseIf frmValue = 4 Then
                mnu.ForeColor = Color.Green
            ElseIf frmValue = 9 Then
                mnu.ForeColor = Color.Red
            End If
            mnu.Font = New Font(mnu.Font, FontStyle.Bold)
            ' A new handler is attached to each new item; the old items are removed by Items.Clear
            ' on the next build.
            AddHandler mnu.Click, AddressOf CycleDocumentMenu_Click
            CmsDetails.Items.Add(mnu)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds CmsDetails from scratch for the clicked row and shows it under the cell. Errors are
    ''' swallowed, so a failure simply means no menu appears.
    ''' </summary>
    Private Sub ShowItemDocumentsMenu(ByVal rowIndex As Integer, cellRect As Rectangle)
        Try
            If rowIndex < 0 Then Exit Sub

            Dim itemKey As String = DGVINVOICE.Rows(rowIndex).Cells("ItemID").Value.ToString()
            ' Clearing first stops entries from a previously clicked row from building up.
            CmsDetails.Items.Clear()
            If currentLanguage = "en-Us" Then
                CmsDetails.RightToLeft = RightToLeft.No
            Else
                CmsDetails.RightToLeft = RightToLeft.Yes
            End If

            Dim docsPreparation As DataTable = LoadItemDocuments(38, itemKey)
            Dim docsDisburse As DataTable = LoadItemDocuments(4, itemKey)
            Dim docsSales As DataTable = LoadItemDocuments(9, itemKey)

            AddDocMenuItems(docsPreparation, 38, itemKey, "أمر تحضير", "Preparation Order")

            ' A separator goes only between groups that both have entries, so the menu never shows
            ' a separator at the top, at the bottom, or two in a row.
            If docsPreparation.Rows.Count > 0 AndAlso (docsDisburse.Rows.Count > 0 OrElse docsSales.Rows.Count > 0) Then
                CmsDetails.Items.Add(New ToolStripSeparator)
            End If
            AddDocMenuItems(docsDisburse, 4, itemKey, "أمر صرف", "Out-Stock")

            If docsDisburse.Rows.Count > 0 AndAlso docsSales.Rows.Count > 0 Then
                CmsDetails.Items.Add(New ToolStripSeparator)
            End If
            AddDocMenuItems(docsSales, 9, itemKey, "فاتورة بيع", "Sales Invoice")

            ' When no documents exist for the item, nothing is shown.
            If CmsDetails.Items.Count = 0 Then Exit Sub

            ' The cell rectangle is in grid client coordinates; it is converted to screen
            ' coordinates so the menu opens at the cell's bottom-left corner.
            Dim screenPoint As Point = DGVINVOICE.PointToScreen(New Point(cellRect.Left, cellRect.Bottom))
            CmsDetails.Show(screenPoint)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Only the BtnDetails column opens the menu; clicks on other cells are ignored.
            If DGVINVOICE.Columns(e.ColumnIndex).Name <> "BtnDetails" Then Exit Sub
            ShowItemDocumentsMenu(e.RowIndex, DGVINVOICE.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGVINVOICE.CellMouseMove
        Try
            ' The hand cursor appears only over data cells of the BtnDetails column, matching the
            ' cells that respond to clicks.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso DGVINVOICE.Columns(e.ColumnIndex).Name = "BtnDetails" Then
                DGVINVOICE.Cursor = Cursors.Hand
            Else
                DGVINVOICE.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            DGVINVOICE.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DGVINVOICE_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles DGVINVOICE.MouseLeave
        DGVINVOICE.Cursor = Cursors.Default
    End Sub

    Private Sub CycleDocumentMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim mnu As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If mnu Is Nothing OrElse mnu.Tag Is Nothing Then Exit Sub

            ' Expects the Tag written by AddDocMenuItems; a Tag with fewer than three parts is
            ' ignored.
            Dim parts() As String = mnu.Tag.ToString().Split(New Char() {"|"c})
            If parts.Length < 3 Then Exit Sub

            OpenCycleDocument(CInt(Val(parts(0))), CInt(Val(parts(1))), parts(2))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Prefers this form's own MDI parent, then its owner's. A Nothing result makes the opened
    ''' document form a top-level window.
    ''' </summary>
    Private Function GetMdiParentForm() As Form
        If MdiParent IsNot Nothing Then Return MdiParent
        If Owner IsNot Nothing AndAlso Owner.MdiParent IsNot Nothing Then Return Owner.MdiParent
        Return Nothing
    End Function

    ''' <summary>
    ''' The invoice ID is turned into an invoice code through Clsmain.GetInvoiceRef. Each branch
    ''' then creates a new form, widens it when the stored size setting is not "0", and passes the
    ''' item and code to GetTypeAddj before showing it. An unknown frmValue opens nothing.
    ''' </summary>
    Private Sub OpenCycleDocument(ByVal frmValue As Integer, ByVal invoiceId As Integer, ByVal itemKey As String)
        Try
            If invoiceId <= 0 Then Exit Sub
            Dim invoiceCode As String = Clsmain.GetInvoiceRef(invoiceId.ToString)
            Dim parentForm As Form = GetMdiParentForm()

            If frmValue = 38 Then
                Dim Preparation As New FrmPreparationOrder
                If Clsmain.GetSizeWForm("Quot") <> "0" Then
                    Preparation.Width = Clsmain.GetSizeWForm("Sales")
                End If
                Preparation.GetTypeAddj(itemKey, invoiceCode)
                Preparation.MdiParent = parentForm
                Preparation.Show()
            ElseIf frmValue = 4 Then
                Dim Out As New Inventory_Stocks.FrmSalemanIncomingStocks
                If Clsmain.GetSizeWForm("TrRe") <> "0" Then
                    Out.Width = Clsmain.GetSizeWForm("TrRe")
                End If
                Out.GetTypeAddj(itemKey, invoiceCode)
                Out.MdiParent = parentForm
                Out.Show()
            ElseIf frmValue = 9 Then
                Dim sales As New FrmSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    sales.Width = Clsmain.GetSizeWForm("Sales")
                End If
                sales.GetTypeAddj(itemKey, invoiceCode)
                sales.MdiParent = parentForm
                sales.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
