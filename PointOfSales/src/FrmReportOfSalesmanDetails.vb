' Loads one salesman's document movements for the chosen filters from the MovementSalesman stored
' procedure into the shared dataset table "ViewalesmanBalance", binds that table to the grid, and
' can print the same table through a report form. On each search, FillGridSearch fills the table
' and then calls SumTN, ADDTotalD and MoveRow in that order. SumTN writes a running balance into
' every row, and ADDTotalD appends a separator row and a closing row that reads that balance back.
' Grid events number the rows, colour the balances and open the source document when a row is
' double-clicked. The Shown event runs the first search before it loads and applies the user's
' permissions.
Imports Classes
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports Accounting
Public Class FrmReportOfSalesmanDetails
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Shared by the search, the balance and total steps, the grid binding and printing, so
    ''' printing outputs whatever the last search left, including the appended summary rows.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As System.Data.SqlClient.SqlDataAdapter
    Dim cmd As System.Data.SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' DTFrom gets the stored setting first, so FillComboBoxes can then overwrite both dates when a
    ''' salesman was preset before the form opened.
    ''' </summary>
    Private Sub FrmReportOfSalesmanDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        CmbTypeDocmnet.SelectedIndex = 0
        DUOrder.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Fills the salesman list for the current branch. When a caller has preset SalesmanID, that
    ''' salesman and the caller's date range are selected. A nonzero SalesmanPosID then overrides
    ''' any selection and locks the combo to that salesman.
    ''' </summary>
    Sub FillComboBoxes()

        Dim Sql As String
        Dim dsPhones As New DataSet
        Sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        clsmain.filldataset(CmbNameSalesman, dsPhones, Sql, "1")
        If SalesmanID = "" Then
            CmbNameSalesman.SelectedValue = 0
        Else
            CmbNameSalesman.SelectedValue = SalesmanID
            DTFrom.Text = FromDateSalesman
            DTTo.Text = TODateSalesman
        End If
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If

        ' Clearing the preset here means it applies to this opening only; the next opening falls
        ' back to the default selection.
        SalesmanID = ""
    End Sub

    ''' <summary>
    ''' Writes a cumulative balance into each row's Net in table order. Rows with FrmValue 10 count
    ''' payment minus sales, and all other rows count sales minus payment. Example: sales 100 gives
    ''' 100, then a FrmValue 10 row with sales 30 gives 70, then a payment of 50 gives 20. The
    ''' running sum itself stays unrounded; only the stored Net is rounded to 2 places. Any error
    ''' stops the loop and leaves the rows already written.
    ''' </summary>
    Function SumTN()
        Try

            SumTN = 0
            For i As Integer = 0 To Tb.Tables("ViewalesmanBalance").Rows.Count - 1
                If Val(Tb.Tables("ViewalesmanBalance").Rows(i)("FrmValue")) = 10 Then

                    SumTN = (-1 * Val(Tb.Tables("ViewalesmanBalance").Rows(i)("NetSales"))) + Val(Tb.Tables("ViewalesmanBalance").Rows(i)("NetPayment")) + Val(SumTN)
                Else
                    SumTN = Val(Tb.Tables("ViewalesmanBalance").Rows(i)("NetSales")) - Val(Tb.Tables("ViewalesmanBalance").Rows(i)("NetPayment")) + Val(SumTN)

                End If

                Tb.Tables("ViewalesmanBalance").Rows(i)("Net") = Math.Round(Val(SumTN), 2)


            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Permission codes 311 and 312 are checked against PermissionString. ProcessCmdKey also tests
    ''' these Enabled flags, so F7 and F4 follow the same rule as the buttons.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim clsPermissions As New ClsPermissions
        BtnShow.Enabled = clsPermissions.HasPermission(PermissionString, 311)    'شاشة كشف حركة مستندات مندوبي المبيعات
        BtnPrint.Enabled = clsPermissions.HasPermission(PermissionString, 312)   'شاشة كشف حركة مستندات مندوبي المبيعات طباعة
    End Sub
    ''' <summary>
    ''' Shows a wait form and calls DoEvents so the form paints before the blocking database call.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim frm = New FrmPleaseWait
        frm.Show()
        Application.DoEvents()
        Dim RepSql As New SqlClient.SqlConnection
        Try

            Dim adapter As SqlClient.SqlDataAdapter
            Dim SqlCmd As New SqlClient.SqlCommand
            RepSql.ConnectionString = SqlConstring
            RepSql.Open()

            SqlCmd = RepSql.CreateCommand
            SqlCmd.CommandType = System.Data.CommandType.StoredProcedure

            SqlCmd.CommandText = "MovementSalesman"

            ' Add Parameters to SPROC
            SqlCmd.Parameters.AddWithValue("@SalesmanID", CmbNameSalesman.SelectedValue)
            ' The date and number filters are sent as the controls' text; @Order and @TypeDoc
            ' below send list indexes, not the displayed text.
            SqlCmd.Parameters.AddWithValue("@FromDate", DTFrom.Text)

            SqlCmd.Parameters.AddWithValue("@ToDate", DTTo.Text)
            SqlCmd.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            SqlCmd.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            SqlCmd.Parameters.AddWithValue("@BranchID", BranchID)
            SqlCmd.Parameters.AddWithValue("@FileYear", FinancialID)
            SqlCmd.Parameters.AddWithValue("@Order", DUOrder.SelectedIndex)
            ' Val turns an empty balance box into 0.
            SqlCmd.Parameters.AddWithValue("@Amount", Val(TxtBalance.Text))
            SqlCmd.Parameters.AddWithValue("@TypeDoc", CmbTypeDocmnet.SelectedIndex)
            ' @Ln is 0 for Arabic and 1 for English; any other culture sends no @Ln at all.
            If currentLanguage = "ar-Sa" Then
                SqlCmd.Parameters.AddWithValue("@Ln", 0)
            ElseIf currentLanguage = "en-Us" Then
                SqlCmd.Parameters.AddWithValue("@Ln", 1)

            End If

            ' The adapter is built from the command text, but SelectCommand is then replaced by
            ' SqlCmd, so the stored-procedure type and the parameters are what actually run.
            adapter = New SqlClient.SqlDataAdapter(SqlCmd.CommandText, RepSql)
            adapter.SelectCommand = SqlCmd
            ' Clearing first drops the previous search's rows, including the separator and closing
            ' rows added by ADDTotalD.
            Tb.Clear()
            adapter.Fill(Tb, "ViewalesmanBalance")


            DGVINVOICE.DataSource = Tb.Tables("ViewalesmanBalance")
            RepSql.Close()
            ' SumTN must run before ADDTotalD, because the closing row copies the last running
            ' balance. MoveRow comes last, so the grid already holds the summary rows.
            SumTN()
            ADDTotalD()
            MoveRow()

        Catch ex As Exception
            ' On failure the message is shown, and the connection is still disposed and the wait
            ' form closed below.
            MessageBox.Show(ex.Message)
        End Try
        RepSql.Dispose()

        clsmain.DBOperation()
        frm.Close()


    End Sub
    ''' <summary>
    ''' Selects the DocNo cell of the last grid row, which scrolls the grid down to the closing row.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("DocNo", DGVINVOICE.Rows.Count - 1)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends a separator row, which also stops the serial numbering in RowsAdded, and then the
    ''' closing row. The separator's zeros leave the column sums unchanged.
    ''' </summary>
    Private Sub ADDTotalD()
        Try
            Dim DR As DataRow = Tb.Tables("ViewalesmanBalance").NewRow

            DR("TypeNameGaid") = "========"

            DR("Net") = 0
            DR("NetPayment") = 0
            DR("NetSales") = 0

            Tb.Tables("ViewalesmanBalance").Rows.Add(DR)

            DR = Tb.Tables("ViewalesmanBalance").NewRow
            DR("TypeNameGaid") = (Clsmain.GetMsg("RemainN"))
            Try
                ' With N data rows plus the separator shown as N+1 grid rows, the index is N-1,
                ' the last data row, whose Net holds the final running balance. If the index is
                ' out of range, for example when there are no data rows, Net becomes 0.
                DR("Net") = Tb.Tables("ViewalesmanBalance").Rows(DGVINVOICE.Rows.Count - 2)("Net")
            Catch ex As Exception
                DR("Net") = 0
            End Try

            ' These totals are summed over the whole table at this point, which is the data rows
            ' plus the zero separator.
            DR("NetPayment") = SumTotal("NetPayment")
            DR("NetSales") = SumTotal("NetSales")

            Tb.Tables("ViewalesmanBalance").Rows.Add(DR)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sums the named column across every table row with no filter. The result goes through
    ''' ToString and Val, so an all-null sum gives 0. Any failure, such as an unknown column, also
    ''' gives 0, and the result is rounded to 2 places.
    ''' </summary>
    Function SumTotal(ByVal T As String)
        ''''SUM Total
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewalesmanBalance").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch Ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotalDOpen()
        Try
            Dim DR As DataRow = Tb.Tables("ViewalesmanBalance").NewRow


            DR("TypeNameGaid") = (Clsmain.GetMsg("OpenBaN"))

            DR("NetSales") = GetStartBlance()
            DR("NetPayment") = 0
            DR("Net") = 0
            DR("FrmValue") = 9


            Tb.Tables("ViewalesmanBalance").Rows.Add(DR)
        Catch ex As Exception

        End Try
    End Sub
    Function GetStartBlance()

        Try
            GetStartBlance = "0"
            Dim con As New SqlClient.SqlConnection
            con.ConnectionString = SqlConstring
            Dim sic As New SqlClient.SqlCommand
            sic.Connection = con
            Dim RE As SqlClient.SqlDataReader
            con.Open()
            sic.CommandText = "SELECT    dbo.AccountBalance.StartDebit-dbo.AccountBalance.StartCredit,  dbo.AccountBalance.FinancialID" & _
            " FROM         dbo.AccountBalance INNER JOIN        dbo.SalesManInfo ON dbo.AccountBalance.AccID = dbo.SalesManInfo.AccID AND dbo.AccountBalance.BranchID = dbo.SalesManInfo.BranchID where  dbo.SalesManInfo.SalesManCode=@SalesManCode and  dbo.SalesManInfo.BranchID=@BranchID and dbo.AccountBalance.FinancialID=@FinancialID"
            sic.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            sic.Parameters.AddWithValue("@BranchID", BranchID)
            sic.Parameters.AddWithValue("@FinancialID", FinancialID)
            RE = sic.ExecuteReader
            If RE.Read Then
                GetStartBlance = Val(RE(0).ToString)

            End If
            RE.Close()
            con.Close()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Colours only the Net cell: pinkish when positive, yellow when negative, and no colour set
    ''' for zero. Errors from values that cannot be compared are ignored.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            If DGVINVOICE.Rows(e.RowIndex).Cells("Net").Value > 0 Then
                DGVINVOICE.Item(DGVINVOICE.Columns("Net").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(255, 192, 192)
            ElseIf DGVINVOICE.Rows(e.RowIndex).Cells("Net").Value < 0 Then
                DGVINVOICE.Item(DGVINVOICE.Columns("Net").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(255, 255, 128)

            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Renumbers Sr from 1 over all rows each time any rows are added. The loop stops at the
    ''' separator, so the summary rows get no serial.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        ''''''''''Sr
        Dim Sr = 1
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            If R.IsNewRow Then Continue For
            If R.Cells("TypeNameGaid").Value = "========" Then
                Exit For
            End If
            R.Cells("Sr").Value = Sr
            Sr += 1

        Next

    End Sub
    Private Sub ADDTotal()
        Try
            Dim DR As DataRow = Tb.Tables("ViewalesmanBalance").NewRow

            DR("TypeNameGaid") = (Clsmain.GetMsg("TotalN"))
            DR("Net") = SumTotal("NetSales") - SumTotal("NetPayment")
            DR("NetSales") = SumTotal("NetSales")
            DR("NetPayment") = SumTotal("NetPayment")


            Tb.Tables("ViewalesmanBalance").Rows.Add(DR)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 searches, F4 prints and Escape closes, with the first two only allowed while their
    ''' buttons are enabled. The function never sets a return value, so it returns False and the key
    ''' is not marked as handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function

    ''' <summary>
    ''' Opens the document behind the double-clicked row, chosen by FrmValue and loaded by
    ''' InvoiceID: 9 opens a sales invoice, 10 a sales return, 11 a receipt voucher and 13 a
    ''' discount voucher. The new form shares this form's MDI parent. Its width is taken from the
    ''' stored size unless that value is "0". Rows without a FrmValue, such as the summary rows, end
    ''' in the catch because their empty text cannot be converted.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If IsDBNull(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) Then Exit Sub
            If CDbl(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 9 Then
                Dim FrmPur As New FrmSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    FrmPur.Width = Clsmain.GetSizeWForm("Sales")
                End If
                FrmPur.GetTypeAddj("", DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)

                FrmPur.MdiParent = Me.MdiParent
                FrmPur.Show()

            ElseIf CDbl(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 10 Then
                Dim FrmPur As New FrmReturnSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    FrmPur.Width = Clsmain.GetSizeWForm("Sales")
                End If
                FrmPur.GetTypeAddj("", DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)

                FrmPur.MdiParent = Me.MdiParent
                FrmPur.Show()
            ElseIf CDbl(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 11 Then
                ' A receipt voucher opens in the single form only when GetCount9 returns exactly 1
                ' for that voucher code in this branch and financial year; any other count opens
                ' the composite form.
                If Clsmain.GetCount9("ViewAllVouchers_VouchersDetails", "VoucherCode", DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString, "FrmValueVoucher", "1", "BranchID", BranchID, "FinancialID", FinancialID) = 1 Then
                    Dim FrmPur As New Accounting.FrmReceiptVouchers
                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        FrmPur.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    FrmPur.GetTypeAddj(0, DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
                    FrmPur.MdiParent = Me.MdiParent
                    FrmPur.Show()
                Else
                    Dim FrmPur As New Accounting.FrmReceiptVouchersComposite
                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        FrmPur.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    FrmPur.GetTypeAddj(0, DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
                    FrmPur.MdiParent = Me.MdiParent
                    FrmPur.Show()
                End If
            ElseIf CDbl(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 13 Then
                Dim FrmPur As New Accounting.FrmDiscountVouchers
                If Clsmain.GetSizeWForm("Vou") <> "0" Then
                    FrmPur.Width = Clsmain.GetSizeWForm("Vou")
                End If
                FrmPur.GetTypeAddj(0, DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
                FrmPur.MdiParent = Me.MdiParent
                FrmPur.Show()


            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Attaching a handler, even an empty one, stops the grid from showing its default dialog for
    ''' data errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError

        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub


    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()


    End Sub
    ''' <summary>
    ''' Chooses the Arabic or English report file and subtitle from the current language, then hands
    ''' the shared table to the report class under its table name. The report title stays empty. For
    ''' any other language the file name stays empty.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim FrmName As String = ""
            Dim RptTitle As String = ""
            Dim Subtitle As String = ""


            If currentLanguage = "ar-Sa" Then
                FrmName = Application.StartupPath & "\SalesmanMovementDetails.rpt"
                Subtitle = " كشف حركة مستندات المندوبين : " & DTFrom.Text & " إلى تاريخ :" & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                FrmName = Application.StartupPath & "\SalesmanMovementDetailsEng.rpt"
                Subtitle = " Report Of Movement Document Salesman From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Clsrp As New Reports.ClsReport
            Clsrp.SetvaluesForReport(RptTitle, Tb, FrmName, "ViewalesmanBalance")
            Dim frm As New Reports.FrmMainReport
            ' Besides the subtitle, the report form receives the code 3 and the salesman name as
            ' shown in the combo.
            frm.GetValue(3, Subtitle, CmbNameSalesman.Text, "", "")
            frm.Show()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' The first search runs as soon as the form appears, before the permission string is reloaded
    ''' for this user and branch and applied to the buttons.
    ''' </summary>
    Private Sub FrmReportOfSalesInvoices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
        ModPointOfSales.PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", ModPointOfSales.UserLoginID, "BranchID", ModPointOfSales.BranchID)
        SetThisFormPermissions()
    End Sub
    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Any error in the search dialog or in the selection is skipped, and the current selection
        ' is kept.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData
                ' Pressing Ctrl opens the search dialog in mode "26". A returned NOR other than
                ' "0" becomes the selected salesman.
                FrmSearch.Frm = "26"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = FrmSearch.NOR

                End If
        End Select


    End Sub

    Private Sub CmbNameSalesman_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectedIndexChanged

    End Sub

    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Lets through digits plus Enter (13), code 0 and Backspace (8); every other key is
        ' blocked in both number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtFromNo_TextChanged_1(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    Private Sub TxtBalance_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBalance.KeyPress
        ' Allows digits, the period (46) and Backspace, so text such as "1.2.3" can be typed. Val
        ' in FillGridSearch reads such text only as far as it forms a number.
        If (Asc(e.KeyChar) >= Keys.D0 And Asc(e.KeyChar) <= Keys.D9) Then Exit Sub
        If (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = Keys.Back) Then Exit Sub
        e.Handled = True
    End Sub

    Private Sub TxtBalance_TextChanged(sender As Object, e As EventArgs) Handles TxtBalance.TextChanged

    End Sub
End Class
