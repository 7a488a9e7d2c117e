' Shows one order invoice read-only: header details and totals from OrderInvoices, and line items
' from OrderInvoicesDetails merged into display lines. A caller passes the invoice code through
' GetTypeAddj before the form appears. The Shown event then runs LoadOrder, which fills the labels
' and totals and finishes with FillGrid, which takes its rows from ReadItems. InvoiceCodeNo
' carries the code between these steps. SColumnFont is built once during cell formatting and
' disposed when the form closes.
Imports System.Data.SqlClient
Imports Classes.ClsClasses

Public Class FrmOrderInvoice
    ''' <summary>
    ''' كلاس الدوال العامة للنظام
    ''' </summary>
    Private Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' One display line; as a class it is a reference, so merging in ReadItems updates the entry
    ''' already held in the result list.
    ''' </summary>
    Private Class LineItemData
        Public ItemName As String
        Public Quantity As Double
        Public Unit As String
        Public NotesItem As String
        Public ItemNet As Double
    End Class

    ''' <summary>
    ''' Set by GetTypeAddj and read by the Shown handler; while empty, nothing is loaded.
    ''' </summary>
    Private InvoiceCodeNo As String = ""
    Private formTitle As String = ""
    ''' <summary>
    ''' One bold font shared by every "S" cell, created on first use and released in FormClosed.
    ''' </summary>
    Private SColumnFont As Font = Nothing
    ''' <summary>
    ''' DocNo wins; ItemDocNo is used only when DocNo is an empty string, e.g. ("A12", "") gives
    ''' "A12".
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        InvoiceCodeNo = DocNo
        If InvoiceCodeNo = "" Then InvoiceCodeNo = ItemDocNo
    End Function

    Private Sub FrmOrderInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub FrmOrderInvoice_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If SColumnFont IsNot Nothing Then
            SColumnFont.Dispose()
            SColumnFont = Nothing
        End If
    End Sub

    Private Sub FrmOrderInvoice_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If InvoiceCodeNo <> "" Then LoadOrder(InvoiceCodeNo)
    End Sub

    ''' <summary>
    ''' Only 1 maps to the credit caption; every other value maps to cash, including 0, which Val
    ''' returns for empty or non-numeric text.
    ''' </summary>
    Private Function GetPayTypeName(ByVal payType As Integer) As String
        Return If(payType = 1, Clsmain.GetMsg("Credit"), Clsmain.GetMsg("Cash"))
    End Function

    Private Sub LoadOrder(ByVal invoiceCode As String)
        Try
            InvoiceCodeNo = invoiceCode

            Dim invID As String = ""
            Dim customerName As String = ""
            Dim docDate As String = ""
            Dim docTime As String = ""
            Dim payType As String = ""
            Dim note As String = ""

            ' The header is filtered by code plus the current BranchID and FinancialID, and only
            ' the first matching row is read; with no match the labels keep their earlier text.
            Using CON As New SqlConnection(SqlConstring)
                If CON.State = ConnectionState.Closed Then CON.Open()

                Using Cmd As New SqlClient.SqlCommand("Select * from OrderInvoices where InvoiceCode=@InvoiceCode And BranchID=@BranchID And FinancialID=@FinancialID", CON)
                    Cmd.Parameters.AddWithValue("@InvoiceCode", invoiceCode)
                    Cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    Using Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()
                        If Dr.Read Then
                            invID = Dr("InvoiceID").ToString
                            customerName = Dr("CustomerName").ToString
                            docDate = Dr("DateGr").ToString
                            docTime = Dr("TimeIN").ToString
                            payType = GetPayTypeName(Val(Dr("PayType").ToString))
                            note = Dr("Note").ToString

                            ' Values are rounded to two places, e.g. "15.678" becomes 15.68; total
                            ' and net go through GetDis while discount and tax use plain ToString.
                            TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(Dr("TotalInv").ToString), 2))
                            TxtDiscountAmount.Text = Math.Round(Val(Dr("DiscountInv").ToString), 2).ToString
                            TxtTaxTotal.Text = Math.Round(Val(Dr("TaxAmount").ToString), 2).ToString
                            TxtNet.Text = Clsmain.GetDis(Math.Round(Val(Dr("NetInv").ToString), 2))

                            ' Four lines of localized captions: order number, date with time, pay
                            ' type, and customer.
                            LblHeaderInfo.Text = Clsmain.GetMsg("OrderNo") & " : " & invID & vbCrLf & Clsmain.GetMsg("OrderDate") & " : " & docDate & "  " & docTime & vbCrLf & Clsmain.GetMsg("OrderType") & " : " & payType & "    " & vbCrLf & Clsmain.GetMsg("CustomerName") & " : " & customerName

                            If note.Trim() <> "" Then
                                LblNote.Text = Clsmain.GetMsg("OrderNote") & " : " & note
                            Else
                                LblNote.Text = ""
                            End If
                        End If
                    End Using
                End Using
            End Using

            ' Runs after the header connection is closed and even when no header row matched,
            ' since details are filtered by invoice code alone.
            FillGrid(invoiceCode)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rows are numbered from 1 in merged order; a note goes on a second line under the item name,
    ''' and the row is raised to 44 so both lines show.
    ''' </summary>
    Private Sub FillGrid(ByVal invoiceCode As String)
        DGVINVOICE.Rows.Clear()

        Dim linesData As List(Of LineItemData) = ReadItems(invoiceCode)
        Dim i = 1
        For Each lineItem As LineItemData In linesData
            Dim itemNameDisplay As String = lineItem.ItemName
            If lineItem.NotesItem.Trim() <> "" Then
                itemNameDisplay &= vbCrLf & lineItem.NotesItem
            End If

            ' "0.##" drops trailing zeros (2.50 shows "2.5", 3 shows "3"), while "N2" always shows
            ' two decimals with group separators.
            Dim rowIndex = DGVINVOICE.Rows.Add(i.ToString(), itemNameDisplay, lineItem.Unit, lineItem.Quantity.ToString("0.##"), lineItem.ItemNet.ToString("N2"))

            If lineItem.NotesItem.Trim() <> "" Then
                DGVINVOICE.Rows(rowIndex).Height = 44
            End If

            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Detail rows with equal name, unit and note become one line with summed quantity and net;
    ''' e.g. qty 1 net 5 plus qty 2 net 10 gives qty 3 net 15, kept at the first row's position.
    ''' </summary>
    Private Function ReadItems(ByVal invoiceCode As String) As List(Of LineItemData)
        Dim result As New List(Of LineItemData)
        Dim itemNameCol As String = ""
        Dim unitNameCol As String = ""

        ' "ar-Sa" selects the Arabic item and unit names, "en-Us" the English ones.
        If currentLanguage = "ar-Sa" Then
            itemNameCol = "ISNULL(i.ItemName,'')"
            unitNameCol = "ISNULL(u.MName,'')"
        ElseIf currentLanguage = "en-Us" Then
            itemNameCol = "ISNULL(i.ItemNameEng,'')"
            unitNameCol = "ISNULL(u.MNameEng,'')"
        End If

        ' ISNULL turns missing names, units and notes into empty strings and missing numbers into
        ' 0, so later ToString, Val and Trim never meet DBNull; the left joins keep detail rows
        ' with no matching item or unit.
        Dim sel As String = "Select " & itemNameCol & " as ItemName, " & unitNameCol & " as UnitName, ISNULL(d.Quantity,0) as Quantity, ISNULL(CAST(d.NotesItem as nvarchar(255)),'') as NotesItem, ISNULL(d.NetDetails,0) as NetDetails from OrderInvoicesDetails d left join Items i on i.ItemID=d.ItemID left join MainData u on u.MDCode=d.UnitID where d.InvoiceCode=@InvoiceCode"

        Dim dt As New DataTable
        ' The adapter opens and closes its own connection around Fill.
        Using sda As New SqlDataAdapter(sel, SqlConstring)
            sda.SelectCommand.Parameters.AddWithValue("@InvoiceCode", invoiceCode)
            sda.Fill(dt)
        End Using

        For Each dr As DataRow In dt.Rows
            Dim newLine As New LineItemData
            newLine.ItemName = dr("ItemName").ToString
            newLine.Unit = dr("UnitName").ToString
            newLine.Quantity = Val(dr("Quantity"))
            newLine.NotesItem = dr("NotesItem").ToString
            newLine.ItemNet = Val(dr("NetDetails"))

            Dim existing As LineItemData = Nothing
            Dim found As Boolean = False
            For Each itr As LineItemData In result
                ' Exact match on all three fields, so the same item with a different note stays a
                ' separate line.
                If itr.ItemName = newLine.ItemName AndAlso itr.Unit = newLine.Unit AndAlso itr.NotesItem = newLine.NotesItem Then
                    existing = itr
                    found = True
                    Exit For
                End If
            Next

            If Not found Then
                result.Add(newLine)
            Else
                existing.Quantity += newLine.Quantity
                existing.ItemNet += newLine.ItemNet
            End If
        Next

        Return result
    End Function

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' Header cells (row index -1) are left alone.
        If e.RowIndex < 0 Then Exit Sub

        Dim colName As String = DGVINVOICE.Columns(e.ColumnIndex).Name
        ' Selection colours equal the normal ones, so selecting an "S" cell does not change how it
        ' looks.
        If colName = "S" Then
            e.CellStyle.BackColor = Color.FromArgb(47, 82, 117)
            e.CellStyle.ForeColor = Color.White
            e.CellStyle.SelectionBackColor = Color.FromArgb(47, 82, 117)
            e.CellStyle.SelectionForeColor = Color.White
            If SColumnFont Is Nothing Then SColumnFont = New Font("Tahoma", 9, FontStyle.Bold)
            e.CellStyle.Font = SColumnFont
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form whichever control has focus; returning True marks the key as handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
