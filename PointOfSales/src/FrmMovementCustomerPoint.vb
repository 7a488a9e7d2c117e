' Builds a loyalty-points statement for one customer card in the shared DataSet Tb, in one table
' named "ItemMovementOnly". The first row is the opening balance from CustomersPoints. Then come
' confirmed gift rows, sales invoice rows (points earned and redeemed) and return invoice rows
' (points reversed), limited to the date range and, for invoices, the chosen branch.
' FillGridAccountFirst runs the loaders in a fixed order. The last loader binds the grid and
' appends a separator and summary rows, and SumTN then fills a running balance down to the
' separator. Double-clicking a row opens its source document, and printing hands the same DataSet
' to a report.
Imports System.Data.SqlClient
Public Class FrmMovementCustomerPoint
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the single table that every loader appends to, that the grid shows and that the report
    ''' prints; it is cleared at the start of each refresh.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Set by the caller before the form loads; Load copies it into the card combo so the automatic
    ''' refresh on Shown uses it.
    ''' </summary>
    Public CardNo As String = ""

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entry point for every refresh (Show button, F7 and the Shown event). It seeds the opening
    ''' row, runs the three loaders, then computes running balances and scrolls to the end.
    ''' </summary>
    Private Sub FillGridAccountFirst()
        '///Fill Grid First
        Dim ff As New Classes.FrmPleaseWait
        ' DoEvents lets the wait form paint before the blocking database calls start.
        ff.Show()
        System.Windows.Forms.Application.DoEvents()

        Try
            Dim wh As String = ""

            ' With no card number the refresh stops before Tb is touched, so the previous
            ' statement stays on screen; DBOperation is still called on this path as on the normal
            ' one.
            If CmbSubCardNo.Text.Trim = "" Then
                ff.Close()
                MessageBox.Show(Clsmain.GetMsg("SelectCards"), Clsmain.GetMsg("HeaderRepN"))
                CmbSubCardNo.Focus()
                Clsmain.DBOperation()
                Exit Sub
            End If

            If CmbBranchName.SelectedValue = "0" Then
            Else
                wh += " and  BranchID=" & CmbBranchName.SelectedValue & ""
            End If

            ' Sums opening balances over all CustomersPoints rows for the card; quotes are doubled
            ' because the card text is placed inside the SQL literal. Val turns a non-numeric
            ' result into 0.
            Dim OpeBalance1 As String = Val(Clsmain.MaxAccount("Select Sum (PoOpenBalance) from CustomersPoints where  PoCustomerCardNo='" & CmbSubCardNo.Text.Replace("'", "''") & "'"))
            ' Defines the table's column set with placeholder values, one row per CustomersPoints
            ' record for the card. Every loader below copies into these same column names, so a
            ' new column must be added here first.
            Ad = New SqlClient.SqlDataAdapter("SELECT  '' as InvoiceCode, PoCustomerCardNo as ItemID,'' as BranchName, PoCustomerName as ItemName, '' as InvoiceID, '' as DateGr,@TypeDes as TypeDes,0.00 as NetDetails, 0.00 as QtyIn, 0.00  as QtyOut,0.00 as QtyBalance,0 as FrmValue,0 as BraID FROM CustomersPoints where PoCustomerCardNo=@CardNo", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@TypeDes", Clsmain.GetMsg("PorBalPoint"))
            Ad.SelectCommand.Parameters.AddWithValue("@CardNo", CmbSubCardNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' Clear empties the rows of every table in the DataSet but keeps the schema, so a
            ' repeated refresh does not stack rows on the previous run.
            Tb.Clear()
            ' If the card has no CustomersPoints record, the table stays empty, Rows(0) below
            ' throws, and the Catch ends the refresh with only the wait form closed.
            Ad.Fill(Tb, "ItemMovementOnly")
            ' Splits the signed opening balance into the in or out column. Example: -15 gives
            ' QtyIn 0, QtyOut 15 and QtyBalance -15.
            If Val(OpeBalance1) >= 0 Then
                Tb.Tables("ItemMovementOnly").Rows(0)("QtyIn") = Val(OpeBalance1)
                Tb.Tables("ItemMovementOnly").Rows(0)("QtyOut") = 0
            ElseIf Val(OpeBalance1) < 0 Then
                Tb.Tables("ItemMovementOnly").Rows(0)("QtyIn") = 0
                Tb.Tables("ItemMovementOnly").Rows(0)("QtyOut") = -1 * Val(OpeBalance1)
            End If
            Tb.Tables("ItemMovementOnly").Rows(0)("NetDetails") = System.DBNull.Value
            ' This value seeds SumTN's running total, which starts from row 0's QtyBalance.
            Tb.Tables("ItemMovementOnly").Rows(0)("QtyBalance") = Val(OpeBalance1)

            ' Order matters: gifts, then sales, then returns. FillGridAccountRe binds the grid and
            ' appends the summary rows, so it must run last, and the running balance follows this
            ' row order, not date order.
            FillGridAccountGift()
            FillGridAccountIn()
            FillGridAccountRe()

            SumTN()
            MoveRow()

        Catch ex As Exception

        End Try

        Clsmain.DBOperation()
        '///End Grid First
        ff.Close()
    End Sub

    Private Sub MoveRow()
        Try
            If Not DGVINVOICE.Rows.Count = 0 Then
                ' Points the current cell at the last grid row so the grid scrolls to the summary
                ' rows at the bottom.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Sub SerialNo()
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            ' Sr takes the zero-based row index, so the opening row is numbered 0 and the first
            ' movement row is 1.
            r.Cells("Sr").Value = r.Index
        Next r
    End Sub

    ''' <summary>
    ''' Walks the table top to bottom, adding QtyIn minus QtyOut to the running total for each row
    ''' after row 0. It stops at the separator row, whose balance it blanks. Example: opening 100,
    ''' gift +20, sale in 5 out 30 gives balances 100, 120, 95. Returns the last running total.
    ''' </summary>
    Function SumTN()
        Dim Totallall As Object = 0
        For i = 0 To Tb.Tables("ItemMovementOnly").Rows.Count - 1
            ' The separator text must match the TypeDes written in ADDTotal exactly, or the loop
            ' would run into the summary rows and overwrite their balances.
            If Tb.Tables("ItemMovementOnly").Rows(i)("TypeDes") = "============" Then
                Tb.Tables("ItemMovementOnly").Rows(i)("QtyBalance") = System.DBNull.Value
                Exit For
            End If
            If i = 0 Then
                Totallall = Tb.Tables("ItemMovementOnly").Rows(i)("QtyBalance")
            Else
                Totallall = Val(Tb.Tables("ItemMovementOnly").Rows(i)("QtyIn")) - Val(Tb.Tables("ItemMovementOnly").Rows(i)("QtyOut")) + Val(Totallall)
                Tb.Tables("ItemMovementOnly").Rows(i)("QtyBalance") = Math.Round(Val(Totallall), 2)
            End If
        Next
        Return Totallall
    End Function

    ''' <summary>
    ''' Appends confirmed gift records (Done='True') for the card in the date range, with points in
    ''' QtyIn. FrmValue 8 identifies these rows to the double-click handler, and BraID is the
    ''' current BranchID. No branch filter is applied to gifts.
    ''' </summary>
    Private Sub FillGridAccountGift()
        Dim cn As New SqlClient.SqlConnection
        Try
            Dim MDDName As String = ""
            ' Picks the Arabic or English description column of the view according to the current
            ' UI language.
            If currentLanguage = "ar-Sa" Then
                MDDName = "MDDName"
            ElseIf currentLanguage = "en-Us" Then
                MDDName = "MDDNameEng"
            End If

            cn.ConnectionString = SqlConstring
            Dim cmd = New SqlClient.SqlCommand
            cmd.Connection = cn
            cn.Open()

            ' Sorts by InvoiceID as an integer, so "10" comes after "9".
            cmd.CommandText = "SELECT '------' as BranchName," & BranchID & " as BraID,ID as InvoiceCode,@CardNo As  ItemID,'' as ItemName,InvoiceID, DateGr," & MDDName & " as TypeDes,0 As NetDetails,PointDis as QtyIn, 0 as QtyOut,0.00 as QtyBalance,8 as FrmValue FROM View_CustomerGiftsPoint Where DateGr  BETWEEN @DateFrom AND @DateTo And PoCustomerCardNo=@CardNo And Done='True' Order By Cast(InvoiceID as int)"
            cmd.Parameters.AddWithValue("@CardNo", CmbSubCardNo.Text)
            ' Dates are passed as the picker text; Load formats DTFrom as yyyy/MM/dd.
            cmd.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            cmd.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Dim SQLREADER = cmd.ExecuteReader
            While (SQLREADER.Read())

                ' Copies each reader row into a new row of the shared table by column name,
                ' passing numbers through Val so empty or odd values become 0.
                Dim DRO As DataRow = Me.Tb.Tables("ItemMovementOnly").NewRow
                DRO("BraID") = SQLREADER("BraID").ToString
                DRO("InvoiceCode") = SQLREADER("InvoiceCode").ToString
                DRO("ItemID") = SQLREADER("ItemID").ToString
                DRO("ItemName") = SQLREADER("ItemName").ToString
                DRO("InvoiceID") = SQLREADER("InvoiceID").ToString
                DRO("DateGr") = SQLREADER("DateGr").ToString
                DRO("TypeDes") = SQLREADER("TypeDes").ToString
                DRO("QtyIn") = Val(SQLREADER("QtyIn").ToString)
                DRO("QtyOut") = Val(SQLREADER("QtyOut").ToString)
                DRO("NetDetails") = Val(SQLREADER("NetDetails").ToString)

                DRO("QtyBalance") = Val(SQLREADER("QtyBalance").ToString)
                DRO("BranchName") = SQLREADER("BranchName").ToString
                DRO("FrmValue") = SQLREADER("FrmValue").ToString
                Me.Tb.Tables("ItemMovementOnly").Rows.Add(DRO)
            End While

            cmd.Dispose()
            SQLREADER.Close()
            cn.Close()

        Catch ex As Exception
            ' On an error the connection is closed; rows already added before the failure stay in
            ' the table.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends sales invoices (FrmValue 9) of the current financial year for the card. Points
    ''' earned (CustPoint) go to QtyIn, points redeemed (PointAmount) go to QtyOut, and NetDetails
    ''' is net minus tax, rounded to 2 places.
    ''' </summary>
    Private Sub FillGridAccountIn()
        Dim cn As New SqlClient.SqlConnection
        Try
            Dim rs As String = 0
            Dim ff1 As String = ""

            ' rs selects the description language passed to dbo.DesInvoice: 0 for Arabic, 1 for
            ' English.
            If currentLanguage = "ar-Sa" Then
                rs = 0
            ElseIf currentLanguage = "en-Us" Then
                rs = 1
            End If
            ' Any combo value other than "0" adds a filter on that branch.
            If CmbBranchName.SelectedValue = "0" Then
            Else
                ff1 += " And  BranchID=" & CmbBranchName.SelectedValue & ""
            End If

            cn.ConnectionString = SqlConstring
            Dim cmd = New SqlClient.SqlCommand
            cmd.Connection = cn
            cn.Open()

            Dim MDDName As String = ""
            If currentLanguage = "ar-Sa" Then
                MDDName = "BWBrWaName"
            ElseIf currentLanguage = "en-Us" Then
                MDDName = "BWBrWaNameEng"
            End If

            ' BranchName comes from a correlated subquery on BranchsAndWarehouse, in the
            ' language-specific name column.
            cmd.CommandText = "SELECT (Select " & MDDName & "  from BranchsAndWarehouse where BWCode=BranchID) as BranchName,BranchID as BraID,InvoiceCode,@CardNo As  ItemID,'' as ItemName,InvNo as InvoiceID, DateGr,dbo.DesInvoice(FrmValue," & rs & ") as TypeDes,Round(NetInv-TaxAmount,2) As NetDetails,CustPoint as QtyIn,PointAmount as QtyOut,0.00 as QtyBalance,9 as FrmValue FROM ViewAllInvoice Where FrmValue=9 And FinancialID=" & FinancialID & " And DateGr  BETWEEN @DateFrom AND @DateTo " & ff1 & " And CardNoCustomer=@CardNo Order By Cast(InvoiceID as int)"
            cmd.Parameters.AddWithValue("@CardNo", CmbSubCardNo.Text)
            cmd.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            cmd.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Dim SQLREADER = cmd.ExecuteReader
            While (SQLREADER.Read())
                Dim DRO As DataRow = Me.Tb.Tables("ItemMovementOnly").NewRow
                DRO("BraID") = SQLREADER("BraID").ToString
                DRO("InvoiceCode") = SQLREADER("InvoiceCode").ToString
                DRO("ItemID") = SQLREADER("ItemID").ToString
                DRO("ItemName") = SQLREADER("ItemName").ToString
                DRO("InvoiceID") = SQLREADER("InvoiceID").ToString
                DRO("DateGr") = SQLREADER("DateGr").ToString
                DRO("TypeDes") = SQLREADER("TypeDes").ToString
                DRO("QtyIn") = Val(SQLREADER("QtyIn").ToString)
                DRO("QtyOut") = Val(SQLREADER("QtyOut").ToString)
                DRO("NetDetails") = Val(SQLREADER("NetDetails").ToString)

                DRO("QtyBalance") = Val(SQLREADER("QtyBalance").ToString)
                DRO("BranchName") = SQLREADER("BranchName").ToString
                DRO("FrmValue") = SQLREADER("FrmValue").ToString
                Me.Tb.Tables("ItemMovementOnly").Rows.Add(DRO)
            End While
            cmd.Dispose()
            SQLREADER.Close()
            cn.Close()

        Catch ex As Exception
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends return invoices (FrmValue 10) in the date range, with CustPoint in QtyOut as points
    ''' taken back. A return is kept only if its ReturnInvoiceID is a sales invoice of the same
    ''' branch for this card. That subquery is not limited by date or financial year.
    ''' </summary>
    Private Sub FillGridAccountRe()
        Dim cn As New SqlClient.SqlConnection
        Try
            Dim rs As String = 0
            Dim ff1 As String = ""

            If currentLanguage = "ar-Sa" Then
                rs = 0
            ElseIf currentLanguage = "en-Us" Then
                rs = 1
            End If
            If CmbBranchName.SelectedValue = "0" Then
            Else
                ff1 += " And  BranchID=" & CmbBranchName.SelectedValue & ""
            End If

            cn.ConnectionString = SqlConstring
            Dim cmd = New SqlClient.SqlCommand
            cmd.Connection = cn
            cn.Open()

            Dim MDDName As String = ""
            If currentLanguage = "ar-Sa" Then
                MDDName = "BWBrWaName"
            ElseIf currentLanguage = "en-Us" Then
                MDDName = "BWBrWaNameEng"
            End If

            cmd.CommandText = "SELECT (Select " & MDDName & "  from BranchsAndWarehouse where BWCode=BranchID) as BranchName,BranchID as BraID,InvoiceCode,@CardNo As  ItemID,'' as ItemName,InvNo as InvoiceID, DateGr,dbo.DesInvoice(FrmValue," & rs & ") as TypeDes,Round(NetInv-TaxAmount,2) As NetDetails,0 as QtyIn, CustPoint  as QtyOut,0.00 as QtyBalance,10 as FrmValue FROM ViewAllInvoice Where FrmValue =10 And FinancialID=" & FinancialID & " And DateGr  BETWEEN @DateFrom AND @DateTo" & ff1 & " And ReturnInvoiceID in (Select InvoiceID from ViewAllInvoice As ViewAllInvoice1 Where ViewAllInvoice1.BranchID=ViewAllInvoice.BranchID And ViewAllInvoice1.CardNoCustomer=@CardNo And ViewAllInvoice1.FrmValue=9)  Order By Cast(InvoiceID as int)"
            cmd.Parameters.AddWithValue("@CardNo", CmbSubCardNo.Text)
            cmd.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            cmd.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Dim SQLREADER = cmd.ExecuteReader
            While (SQLREADER.Read())
                Dim DRO As DataRow = Me.Tb.Tables("ItemMovementOnly").NewRow
                DRO("BraID") = SQLREADER("BraID").ToString
                DRO("InvoiceCode") = SQLREADER("InvoiceCode").ToString
                DRO("ItemID") = SQLREADER("ItemID").ToString
                DRO("ItemName") = SQLREADER("ItemName").ToString
                DRO("InvoiceID") = SQLREADER("InvoiceID").ToString
                DRO("DateGr") = SQLREADER("DateGr").ToString
                DRO("TypeDes") = SQLREADER("TypeDes").ToString
                DRO("QtyIn") = Val(SQLREADER("QtyIn").ToString)
                DRO("QtyOut") = Val(SQLREADER("QtyOut").ToString)
                DRO("NetDetails") = Val(SQLREADER("NetDetails").ToString)

                DRO("QtyBalance") = Val(SQLREADER("QtyBalance").ToString)
                DRO("BranchName") = SQLREADER("BranchName").ToString
                DRO("FrmValue") = SQLREADER("FrmValue").ToString
                Me.Tb.Tables("ItemMovementOnly").Rows.Add(DRO)
            End While
            cmd.Dispose()
            SQLREADER.Close()
            cn.Close()

            ' Binding happens only after all three loaders have run; Tb keeps the same table
            ' object across refreshes, so the grid stays on it.
            DGVINVOICE.DataSource = Me.Tb.Tables("ItemMovementOnly")

            ' Serial numbers are assigned before ADDTotal, so the separator and summary rows
            ' appended next get no Sr value.
            SerialNo()
            ' Totals are read back from the grid rows, which reflect the bound table at this
            ' point.
            ADDTotal()

        Catch ex As Exception
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sums one column over grid rows whose InvoiceID is not empty, skipping DBNull cells, so the
    ''' opening row and summary rows are left out. Example: QtyIn values 20, 5 and 0 give 25. The
    ''' result is rounded to 2 places.
    ''' </summary>
    Function SUMTotalQty(TN As String)
        Dim Total As Object = 0
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            If Not r.Cells("InvoiceID").Value = "" Then
                If IsDBNull(r.Cells(If(TN, "")).Value) = True Then
                Else
                    Total = Val(r.Cells(If(TN, "")).Value) + Val(Total)
                End If
            End If
        Next
        Total = Math.Round(Val(Total), 2)
        Return Total
    End Function

    ''' <summary>
    ''' Sums NetDetails only over rows where the TQ column is positive. A sale that both earned and
    ''' redeemed points is counted in both the in and out totals; for example, a net of 200 with in
    ''' 5 and out 30 adds 200 to each.
    ''' </summary>
    Function SUMTotalNet(TN As String, TQ As String)
        Dim Total As Object = 0
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            If Not r.Cells("InvoiceID").Value = "" Then
                If IsDBNull(r.Cells(If(TN, "")).Value) = True Then
                Else
                    If Val(r.Cells(If(TQ, "")).Value) > 0 Then
                        Total = Val(r.Cells(If(TN, "")).Value) + Val(Total)
                    End If
                End If
            End If
        Next
        Total = Math.Round(Val(Total), 2)
        Return Total
    End Function
    ''' <summary>
    ''' Appends a separator row, then four summary rows: opening balance, total points in, total
    ''' points out, and the closing balance. Totals are computed before any of these rows are added.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim TQIN As String = SUMTotalQty("QtyIn")
            Dim TQOUT As String = SUMTotalQty("QtyOut")
            Dim TNIN As String = SUMTotalNet("NetDetails", "QtyIn")
            Dim TNOUT As String = SUMTotalNet("NetDetails", "QtyOut")

            ' Fetches the opening balance again with the same query used for the first row.
            Dim OpeBalance As String = Val(Clsmain.MaxAccount("Select Sum (PoOpenBalance) from CustomersPoints where  PoCustomerCardNo='" & CmbSubCardNo.Text.Replace("'", "''") & "'"))
            Dim ROW As DataRow
            ROW = Tb.Tables("ItemMovementOnly").NewRow
            ROW("InvoiceID") = ""
            ROW("DateGr") = "======"
            ' SumTN stops at this exact TypeDes text.
            ROW("TypeDes") = "============"
            ROW("ItemName") = "=============="
            Tb.Tables("ItemMovementOnly").Rows.Add(ROW)

            ROW = Tb.Tables("ItemMovementOnly").NewRow
            ROW("InvoiceID") = ""
            ROW("TypeDes") = Clsmain.GetMsg("PorBalPoint")
            ' Uses > 0 here, whereas the first row uses >= 0; a zero balance gives QtyIn 0 and
            ' QtyOut 0 either way.
            If Val(OpeBalance) > 0 Then
                ROW("QtyIn") = OpeBalance
                ROW("QtyOut") = 0
            Else
                ROW("QtyIn") = 0
                ROW("QtyOut") = -1 * OpeBalance
            End If
            Tb.Tables("ItemMovementOnly").Rows.Add(ROW)

            ROW = Tb.Tables("ItemMovementOnly").NewRow
            ROW("InvoiceID") = ""
            ROW("TypeDes") = Clsmain.GetMsg("QtyInPerPoint")
            ROW("QtyIn") = TQIN
            ROW("QtyOut") = 0
            ROW("NetDetails") = TNIN
            Tb.Tables("ItemMovementOnly").Rows.Add(ROW)

            ROW = Tb.Tables("ItemMovementOnly").NewRow
            ROW("InvoiceID") = ""
            ROW("TypeDes") = Clsmain.GetMsg("QtyOutPerPoint")
            ROW("QtyIn") = 0
            ROW("QtyOut") = TQOUT
            ROW("NetDetails") = TNOUT
            Tb.Tables("ItemMovementOnly").Rows.Add(ROW)

            ROW = Tb.Tables("ItemMovementOnly").NewRow
            ROW("InvoiceID") = ""
            ROW("TypeDes") = Clsmain.GetMsg("BalanceNPoint")
            ' Example: opening 100, in 25, out 30 gives QtyIn 125, QtyOut 30 and QtyBalance 95.
            ROW("QtyIn") = Math.Round(Val(OpeBalance) + Val(TQIN), 2)
            ROW("QtyOut") = Math.Round(Val(TQOUT), 2)
            ROW("QtyBalance") = Math.Round(Val(OpeBalance) + Val(TQIN) - Val(TQOUT), 2)
            Tb.Tables("ItemMovementOnly").Rows.Add(ROW)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the source document only for rows whose BraID equals the current BranchID. The opening
    ''' and summary rows fail this test and do nothing. FrmValue then selects the form: 9 for sales,
    ''' 10 for returns, 8 for gifts. Each form is found by the invoice reference for the row's
    ''' InvoiceID and shown under the same MDI parent.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If Not DGVINVOICE.CurrentRow.Cells("BraID").Value.ToString = BranchID Then Exit Sub
            If DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 9 Then
                Dim FF As New FrmSalesInvoices
                ' A stored width of "0" means the sales form keeps its designed width.
                If Not Clsmain.GetSizeWForm("Sales") = "0" Then
                    FF.Width = Clsmain.GetSizeWForm("Sales")
                End If
                FF.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                FF.MdiParent = Me.MdiParent
                FF.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 10 Then
                Dim FF As New FrmReturnSalesInvoices
                If Not Clsmain.GetSizeWForm("Sales") = "0" Then
                    FF.Width = Clsmain.GetSizeWForm("Sales")
                End If
                FF.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                FF.MdiParent = Me.MdiParent
                FF.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 8 Then
                Dim FF As New FrmCustomerGiftsPoints
                FF.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                FF.MdiParent = Me.MdiParent
                FF.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmMovementCustomerPoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts the date range at the beginning of the current financial year; if the lookup
            ' fails, DTFrom keeps its default value.
            Dim FF1 As Date = Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)
            DTFrom.Text = Format(FF1, "yyyy/MM/dd")
        Catch ex As Exception
        End Try
        ' Branch combo is filled and set to the current branch before permissions may lock it, and
        ' CardNo is applied last.
        FillComboBoxes()
        SetThisFormPermissions()
        CmbSubCardNo.Text = CardNo
    End Sub
    ''' <summary>
    ''' Switches the keyboard layout to English while the card number field has focus.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbSubCardNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

    Sub FillComboBoxes()
        Dim dt As New DataSet
        Dim Str As String
        ' Only BranchsAndWarehouse rows with BWType=0 are listed, and the current BranchID is
        ' preselected.
        Str = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, dt, Str, "1")
        CmbBranchName.SelectedValue = CInt(BranchID)
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Does nothing when the grid has no rows. It picks the Arabic or English report file and title
    ''' by UI language, then passes the whole DataSet, including separator and summary rows, to the
    ''' report.
    ''' </summary>
    Function BTNPRINTED()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim rptV As String = ""
                Dim ReportName As String = ""
                If currentLanguage = "ar-Sa" Then
                    rptV = Application.StartupPath & "\MovementPointCustomer.rpt"
                    ReportName = " كشف حركة قطافي من تاريخ : " + DTFrom.Text + " إلى تاريخ : " + DTTo.Text + ""
                ElseIf currentLanguage = "en-Us" Then
                    rptV = Application.StartupPath & "\MovementPointCustomerEng.rpt"
                    ReportName = " Report Of Movement Qitaf From Date : " + DTFrom.Text + " To Date : " + DTTo.Text + ""
                End If
                Dim cr As New Reports.ClsReport
                cr.SetvaluesForReport("", Tb, rptV, "ItemMovementOnly")
                Dim FMRPT As New Reports.FrmMainReport
                Dim BranchN As String = ""
                BranchN = CmbBranchName.Text
                FMRPT.GetValue(3, ReportName, BranchN, "", "")

                FMRPT.Show()

            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' F7 refreshes and F4 prints, each only while its button is enabled, and Escape closes the
    ''' form. The function returns no value, so the result is False and keys still reach normal
    ''' handling.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridAccountFirst()
            Else
            End If
        End If

        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()

            Else
            End If
        End If

        If (keyData = Keys.Escape) Then
            Me.Close()
        End If
    End Function

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridAccountFirst()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    ''' <summary>
    ''' Pressing Ctrl in the branch combo opens the search dialog; a result other than "0" becomes
    ''' the selected branch. Errors are ignored via On Error Resume Next.
    ''' </summary>
    Private Sub CmbBranchName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBranchName.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Is = Keys.ControlKey
                Dim FF As New BasicData.FrmSearchData
                With FF
                    .Frm = 16
                    .ShowDialog()
                    If Not .NOR = "0" Then CmbBranchName.SelectedValue = .NOR
                End With
        End Select
    End Sub

    Private Sub SetThisFormPermissions()
        Dim ClsPermissions As New Classes.ClsPermissions
        ' Without permission 402 the branch combo is disabled and stays on the current branch
        ' chosen in FillComboBoxes.
        CmbBranchName.Enabled = ClsPermissions.HasPermission(PermissionString, 402)
    End Sub

    ''' <summary>
    ''' Runs a refresh once the form is first shown, using the card number copied from CardNo during
    ''' Load.
    ''' </summary>
    Private Sub FrmMovementCustomerPoint_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        FillGridAccountFirst()
    End Sub

End Class
