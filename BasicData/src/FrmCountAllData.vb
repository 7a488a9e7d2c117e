' Builds a statistics grid that shows, for each record type, how many add, edit and delete actions
' were logged in AllTransUser and how many records are currently stored. FillGridSearch first
' loads the seed rows returned by the MainDataDefault query into the CountsData table of Tb. It
' then fetches all transaction counts in one grouped query and runs each StatItem's count SQL, and
' appends one row per StatItem. The grid D2 is bound to that table, and BTNPRINTED hands the same
' DataSet to a report. Tb is cleared and refilled on every refresh (on Shown, F7 or the details
' button). Cell painting draws a bar in the name column scaled by the record count, and RowsAdded
' renumbers the S column.
Option Compare Text

Imports System.Data.SqlClient
Imports Classes
Imports Reports


Public Class FrmCountAllData
    ''' <summary>
    ''' Supplies the localized row names through GetMsg and is called once after each successful
    ''' refresh through DBOperation.
    ''' </summary>
    Dim Clsmain As New ClsClasses

    ''' <summary>
    ''' Shared by the grid binding and the report, so printing always uses whatever the last refresh
    ''' loaded.
    ''' </summary>
    Dim Tb As DataSet = New DataSet

    ''' <summary>
    ''' Replaced with a new adapter on every refresh; it is only used to fill the seed rows.
    ''' </summary>
    Dim Ad As SqlDataAdapter

    ''' <summary>
    ''' Defines a single statistics row.
    ''' Add a new StatItem to the array when a new record type is introduced.
    ''' </summary>
    Private Class StatItem
        ''' <summary>
        ''' Doubles as the key of the record-count cache, so it must be unique: if two items share a
        ''' Code, LoadRecordCounts overwrites the first count and both rows show the later one.
        ''' </summary>
        Public Code As String           ' row key, shown in the Frm column
        Public MsgKey As String         ' Clsmain.GetMsg key
        ''' <summary>
        ''' Matched against AllTransUser.TypeForm, and counts are summed over every listed value, so
        ''' TR with {27, 28} adds both forms' actions into one row.
        ''' </summary>
        Public TypeForms As Integer()   ' all TypeForms to include in Add/Edit/Delete counts
        ''' <summary>
        ''' Run through ExecuteScalar, so only the first column of the first row is used; it must
        ''' yield a number that Val can parse.
        ''' </summary>
        Public CountSql As String       ' full SQL that returns a single count
    End Class

    ''' <summary>
    ''' Returns the full list of statistics rows.
    ''' To add a new record type: add a StatItem entry here.
    ''' </summary>
    Private Shared Function GetStatItems() As StatItem()
        ' Concatenated straight into the SQL text below. Most queries use "in (0, br)" so rows
        ' stored under branch 0 count for every branch, but the assets query matches the current
        ' branch only.
        Dim br As String = BranchID.ToString()
        ' Array order is the order of the appended grid rows, which follow the seed rows from
        ' MainDataDefault.
        Return {
          New StatItem With {.Code = "BR", .MsgKey = "BranchRecord", .TypeForms = {0},
                             .CountSql = "Select count(*) from BranchsAndWarehouse where BWType=0"},
          New StatItem With {.Code = "WR", .MsgKey = "WarehouseRecord", .TypeForms = {1},
                             .CountSql = "Select count(*) from BranchsAndWarehouse where BWType=1"},
          New StatItem With {.Code = "US", .MsgKey = "UserRecord", .TypeForms = {6},
                             .CountSql = "Select count(*) from UsersData"},
          New StatItem With {.Code = "SU", .MsgKey = "SalesmanRecord", .TypeForms = {11},
                             .CountSql = "Select count(*) from SalesManInfo where SalesManCode<>0 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "PR", .MsgKey = "SupplierRecord", .TypeForms = {10},
                             .CountSql = "Select count(*) from ProviderCustomers where FrmValueCust=1 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "CU", .MsgKey = "CustomerRecord", .TypeForms = {12},
                             .CountSql = "Select count(*) from ProviderCustomers where FrmValueCust=0 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "UN", .MsgKey = "UnitRecord", .TypeForms = {3},
                             .CountSql = "Select count(*) from MainData where MFrmValue=1"},
          New StatItem With {.Code = "ClS", .MsgKey = "ClassRecord", .TypeForms = {2},
                             .CountSql = "Select count(*) from MainData where MFrmValue=2"},
          New StatItem With {.Code = "GR", .MsgKey = "GroupsRecord", .TypeForms = {95},
                             .CountSql = "Select count(*) from MainData where MFrmValue=17"},
          New StatItem With {.Code = "CO", .MsgKey = "CompanyRecord", .TypeForms = {4},
                             .CountSql = "Select count(*) from MainData where MFrmValue=6"},
          New StatItem With {.Code = "BA", .MsgKey = "CashierRecord", .TypeForms = {8},
                             .CountSql = "Select count(*) from MainData where MFrmValue=0"},
          New StatItem With {.Code = "EM", .MsgKey = "EmployeeRecord", .TypeForms = {7},
                             .CountSql = "Select count(*) from EmployeesDetails"},
          New StatItem With {.Code = "COCE", .MsgKey = "CostCenterRecord", .TypeForms = {50},
                             .CountSql = "Select count(*) from MainData where MFrmValue=5"},
          New StatItem With {.Code = "IT", .MsgKey = "ItemsRecord", .TypeForms = {5},
                             .CountSql = "Select count(*) from Items"},
          New StatItem With {.Code = "AC", .MsgKey = "TreeAccRecord", .TypeForms = {9},
                             .CountSql = "Select count(*) from TreeAccount"},
          New StatItem With {.Code = "AS", .MsgKey = "AssetsRecord", .TypeForms = {86},
                             .CountSql = "Select count(*) from FxiedAssets where BranchID=" & br},
          New StatItem With {.Code = "PPUI", .MsgKey = "PurchasesOrderRecord", .TypeForms = {41},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=11 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "PUI", .MsgKey = "PurchasesInvoiceRecord", .TypeForms = {18},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=12 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "RPUI", .MsgKey = "PurchasesReturnInvoiceRecord", .TypeForms = {19},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=13 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "QSAI", .MsgKey = "QuotationInvoiceRecord", .TypeForms = {40},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=8 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "SAI", .MsgKey = "SalesInvoiceRecord", .TypeForms = {16},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=9 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "RSAI", .MsgKey = "ReturnSalesInvoiceRecord", .TypeForms = {17},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=10 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "RIC", .MsgKey = "ReceiptRecord", .TypeForms = {33},
                             .CountSql = "Select count(*) from AllVouchers where FrmValueVoucher=1 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "PAY", .MsgKey = "PaymentRecord", .TypeForms = {32},
                             .CountSql = "Select count(*) from AllVouchers where FrmValueVoucher=0 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "DIS", .MsgKey = "DiscountRecord", .TypeForms = {34},
                             .CountSql = "Select count(*) from AllVouchers where FrmValueVoucher=2 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "POR", .MsgKey = "PromissoryRecord", .TypeForms = {217},
                             .CountSql = "Select count(*) from AllVouchers where FrmValueVoucher=3 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "GID", .MsgKey = "GaidEntryRecord", .TypeForms = {35},
                             .CountSql = "Select count(*) from MoveGaid where BranchID in (0," & br & ")"},
          New StatItem With {.Code = "INS", .MsgKey = "InventoryStockRecord", .TypeForms = {15},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=7 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "TR", .MsgKey = "TransferReceiveRecord", .TypeForms = {27, 28},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue in (5,6) and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "OUT", .MsgKey = "IncomingOutComingRecord", .TypeForms = {31, 37},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue in (3,4) and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "EDI", .MsgKey = "EditStockRecord", .TypeForms = {30, 29},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue in (1,2) and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "COMS", .MsgKey = "ComplexStockRecord", .TypeForms = {97, 98},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue in (25,26) and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "PLNP", .MsgKey = "PlanProductionRecord", .TypeForms = {99},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=27 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "PRO", .MsgKey = "ProductionRecord", .TypeForms = {92},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=23 and BranchID in (0," & br & ")"},
          New StatItem With {.Code = "RPRO", .MsgKey = "ReceiveProductionRecord", .TypeForms = {93},
                             .CountSql = "Select count(*) from AllInvoices where FrmValue=24 and BranchID in (0," & br & ")"}
        }
    End Function

    ''' <summary>
    ''' The first load runs only after the form has been displayed.
    ''' </summary>
    Private Sub FrmCountAllData_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGridSearch()
    End Sub

    Private Sub FillGridSearch()
        Dim frm As FrmPleaseWait = Nothing
        Try

            frm = New FrmPleaseWait
            frm.Show()
            ' The queries below block the UI thread, so DoEvents lets the wait form paint before
            ' they start.
            Application.DoEvents()
            ' Option Compare Text makes this comparison case-insensitive, so "en-US" also selects
            ' the English name column.
            Dim MainDefaultNameCol As String = If(currentLanguage = "en-Us", "MDDNameEng", "MDDName")
            ' Empties every table in Tb so that a refresh replaces rows instead of appending
            ' duplicates. Fill then adds into the existing CountsData table.
            Tb.Clear()
            ' The zero and empty-string literals define the column schema that FillStatisticsRows
            ' writes into; the seed rows keep those zero counts.
            Ad = New SqlDataAdapter("Select " & MainDefaultNameCol & " as TypeName1,0 AS AddRow1,0 AS EditRow1,0 AS DeleteRow1,0 as CountRow1,'' as Frm from MainDataDefault where MDDFrmValue=100", SqlConstring)
            Ad.Fill(Tb, "CountsData")

            ' Load all transaction counts in ONE query: key = "TypeForm|NameButton" → count
            Dim transCounts = LoadTransCounts()
            Dim statItems = GetStatItems()
            ' Execute all record count SQL once per row, cache results
            Dim recordCounts = LoadRecordCounts(statItems)

            ' Must run after the Fill above, because it looks up the CountsData table that the
            ' Fill creates.
            FillStatisticsRows(statItems, transCounts, recordCounts)

            ' Bound only after all rows exist, so the RowsAdded numbering sees the complete list.
            D2.DataSource = Tb.Tables("CountsData")
            Clsmain.DBOperation()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on both success and failure, so the wait form never stays open.
            If frm IsNot Nothing Then frm.Close()
        End Try
    End Sub

    ''' <summary>Loads all transaction counts in ONE DB query, keyed by "TypeForm|NameButton".</summary>
    Private Function LoadTransCounts() As Dictionary(Of String, Integer)
        Dim result As New Dictionary(Of String, Integer)
        Using cn As New SqlConnection(SqlConstring)
            cn.Open()
            ' Grouping on the server returns one row per TypeForm and NameButton pair, so a single
            ' round trip covers every StatItem.
            Using cmd As New SqlCommand("Select TypeForm, NameButton, count(*) as Cnt from AllTransUser " &
                                        "where BranchID in (0,@BranchID) " &
                                        "group by TypeForm, NameButton", cn)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                Using dr As SqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        ' For example, TypeForm 27 with NameButton 1 becomes the key "27|1";
                        ' GetTransCount rebuilds keys in the same format.
                        Dim key As String = dr("TypeForm").ToString() & "|" & dr("NameButton").ToString()
                        ' Val turns a non-numeric value into 0, and indexer assignment overwrites
                        ' rather than throwing if two rows produce the same key string.
                        result(key) = CInt(Val(dr("Cnt").ToString()))
                    End While
                End Using
            End Using
        End Using
        Return result
    End Function

    ''' <summary>Executes each StatItem's CountSql once per run and caches the count by Code.</summary>
    Private Function LoadRecordCounts(ByVal statItems As StatItem()) As Dictionary(Of String, Integer)
        Dim cache As New Dictionary(Of String, Integer)
        ' One open connection is reused for every count command and closed after the loop.
        Using cn As New SqlConnection(SqlConstring)
            cn.Open()
            For Each item In statItems
                Using cmd As New SqlCommand(item.CountSql, cn)
                    cache(item.Code) = CInt(Val(cmd.ExecuteScalar().ToString()))
                End Using
            Next
        End Using
        Return cache
    End Function

    ''' <summary>Returns total transaction count for given type forms and button number.</summary>
    Private Function GetTransCount(ByVal typeForms As Integer(), ByVal buttonNo As Integer,
                                   ByVal transCounts As Dictionary(Of String, Integer)) As Integer
        ' Any TypeForm and button pair with no logged actions is simply absent from the dictionary
        ' and adds nothing. For example, TR {27, 28} with button 1 and counts 4 for "27|1" and
        ' none for "28|1" totals 4.
        Dim total As Integer = 0
        For Each tf In typeForms
            Dim key As String = tf.ToString() & "|" & buttonNo.ToString()
            If transCounts.ContainsKey(key) Then total += transCounts(key)
        Next
        Return total
    End Function

    ''' <summary>Fills the "CountsData" DataTable with statistics rows using pre-fetched data only — no DB calls inside loops.</summary>
    Private Sub FillStatisticsRows(ByVal statItems As StatItem(),
                                   ByVal transCounts As Dictionary(Of String, Integer),
                                   ByVal recordCounts As Dictionary(Of String, Integer))
        ' Appends after the seed rows already in the table; it does no database work of its own.
        Dim dt As DataTable = Tb.Tables("CountsData")
        For Each item In statItems
            Dim row As DataRow = dt.NewRow()
            row("TypeName1") = Clsmain.GetMsg(item.MsgKey)
            ' Button numbers 0, 1 and 2 map to the Add, Edit and Delete columns respectively.
            row("AddRow1") = GetTransCount(item.TypeForms, 0, transCounts)         ' from cached dict
            row("EditRow1") = GetTransCount(item.TypeForms, 1, transCounts)
            row("DeleteRow1") = GetTransCount(item.TypeForms, 2, transCounts)
            ' Falls back to 0 when the cache has no entry for this Code.
            row("CountRow1") = If(recordCounts.ContainsKey(item.Code), recordCounts(item.Code), 0)
            ' Keeps the row key so each grid row can be traced back to its StatItem.
            row("Frm") = item.Code
            dt.Rows.Add(row)
        Next
    End Sub
    ''' <summary>
    ''' F7 and F4 act only while their buttons are enabled, so disabling a button also disables its
    ''' shortcut. The base call always runs, so keys are still processed normally afterwards.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F7 AndAlso BtnDetails.Enabled Then
            FillGridSearch()
        ElseIf keyData = Keys.F4 AndAlso BtnPrint.Enabled Then
            BTNPRINTED()
        ElseIf keyData = Keys.Escape Then
            Me.Close()
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Chooses the English or default report file by language, passes the whole Tb with the
    ''' CountsData table name to ClsReport, and then opens FrmMainReport. Any failure is shown in a
    ''' message box.
    ''' </summary>
    Function BTNPRINTED()
        Try

            Dim Xrpt As String


            If currentLanguage = "en-Us" Then
                Xrpt = Application.StartupPath & "\RptCountsDataEng.rpt"
            Else
                Xrpt = Application.StartupPath & "\RptCountsData.rpt"
            End If


            Dim ObjRpt As New ClsReport

            Call ObjRpt.SetvaluesForReport("", Tb, Xrpt, "CountsData")

            Dim FrmObj As New FrmMainReport
            FrmObj.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub BtnDetails_Click(sender As Object, e As EventArgs) Handles BtnDetails.Click
        Call FillGridSearch()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Header cells have RowIndex -1, so D2.Rows(e.RowIndex) throws before e.Handled is set; the
    ''' empty Catch swallows it and the header paints normally.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles D2.CellPainting
        Try
            ' With no current row, no cell gets the custom bar.
            If D2 Is Nothing OrElse D2.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' CurrentRow is used only to find the column index of TypeName1; only cells in that
            ' column are custom-painted.
            If e.ColumnIndex = D2.CurrentRow.Cells("TypeName1").ColumnIndex Then
                Dim colorDegrade As Color = Color.Green
                ' Records above 100000 switch the bar colour from green to red.
                If Val(D2.Rows(e.RowIndex).Cells("CountRow1").Value) > 100000.0 Then
                    colorDegrade = Color.Red
                End If
                e.Handled = True
                ' The / operator yields a Double, so a count of 25000 passes 2.5 together with the
                ' fixed 10000.
                Bar.PintaDegradado(colorDegrade, e, CInt(D2.Rows(e.RowIndex).Cells("CountRow1").Value) / 10000, 10000, Color.Orange)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub D2_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles D2.RowsAdded
        Try

            Dim X As Integer = 1

            ' Renumbers every row from 1 on each RowsAdded event and skips the placeholder new
            ' row, so the S column stays sequential after each rebind.
            For Each Row As DataGridViewRow In D2.Rows
                If Not Row.IsNewRow Then
                    Row.Cells("S").Value = X
                    X += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
