' Loads a stored-procedure breakdown of cash for one day, branch, financial year, user and
' salesman into a grid. The cashier enters counts there, and the form saves, deletes, prints or
' emails that inventory. LoadDisplayReportSales fills the shared DataSet TbIC and binds it.
' EnableSave then decides whether the grid is an open count, which stays editable, or a saved one,
' which is locked and gets two computed summary rows from ADDLine. Grid rows are positional: rows
' 0–8 are counted lines, row 9 is deducted, rows 11–12 are added, and rows 10 and 13 hold totals
' that ReconBalance recomputes after each count edit. SAVERECORD replaces the ChecksInventory rows
' for the same key inside a transaction, then flags the invoices in the date-time window and
' reloads.
Imports Classes
Imports Reports
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Public Class FrmReportOfInventoryCash
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Holds the table InventoryOfCash1. LoadDisplayReportSales fills and binds it, ADDLine appends
    ''' rows to it and BTNPRINTED uses it as the report source, so clearing it also clears the grid.
    ''' </summary>
    Dim TbIC As New DataSet
    Private WithEvents SmtpServer As New System.Net.Mail.SmtpClient
    Private Sub FrmReportOfInventoryCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The permission string must be read before FillComboBoxes, which checks permission 134
        ' against it.
        PermissionString = CStr(Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID))
        FillComboBoxes()
        LoadDisplayReportSales()
    End Sub
    Sub FillComboBoxes()
        Dim sql As String
        Dim dt As New DataSet
        sql = "SELECT UserID,UserName,UserName FROM ViewUsersBranch where BranchID= " & BranchID & ""
        Clsmain.filldataset(CmbUserName, dt, sql, "1")
        ' SelectedValue 0 means no filter for the print title and the invoice queries, which add a
        ' user or salesman condition only when the value is not 0.
        CmbUserName.SelectedValue = 0
        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, dt, sql, "1")
        CmbNameSalesman.SelectedValue = 0
        ' Without permission 134 the user choice is locked to the logged-in user, so that user can
        ' only count and save their own cash.
        If Not ClsPer.HasPermission(PermissionString, 134) Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
        ' A salesman bound to this point of sale (SalesmanPosID not "0") is locked in the same
        ' way.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub
    Private Sub SetThisFormPermissions()
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 868)
    End Sub

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        ' And binds tighter than Or, so this cancels edits of column 1 only on rows 10 and 13, the
        ' total rows that ReconBalance writes.
        If e.RowIndex = 10 And e.ColumnIndex = 1 Or e.RowIndex = 13 And e.ColumnIndex = 1 Then
            e.Cancel = True
        End If
        ' Column 3 is also locked on rows 9 through 13, which leaves it editable only on rows 0–8
        ' and any row after 13.
        If e.RowIndex >= 9 And e.ColumnIndex = 3 Then
            If e.RowIndex <= 13 And e.ColumnIndex = 3 Then
                e.Cancel = True
            End If
        End If

    End Sub
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Try
            If DataGridView1 Is Nothing OrElse DataGridView1.CurrentRow Is Nothing Then Exit Sub
            ' Only edits of the Number column recalculate. ReconBalance then writes AmountCa,
            ' which raises this event again, but the new call stops at this column check, so there
            ' is no recursion.
            If e.ColumnIndex = DataGridView1.Columns("Number").Index Then
                If Not e.RowIndex = 10 And Not e.RowIndex = 13 Then
                    ' A counted line amount is Number times GroupAmount, e.g. 3 × 50 = 150. It
                    ' reads CurrentRow, the row being edited, not e.RowIndex. Rows 10 and 13 are
                    ' skipped because their amounts are totals.
                    DataGridView1.CurrentRow.Cells("AmountCa").Value = Val(DataGridView1.CurrentRow.Cells("Number").Value) * Val(DataGridView1.CurrentRow.Cells("GroupAmount").Value)
                End If
                ReconBalance()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog when a typed value
    ''' cannot be converted.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try


        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub


    ''' <summary>
    ''' F7 reloads, F2 saves and F4 prints, each only when the matching button is enabled, so these
    ''' keys follow the same permission and read-only state as the buttons; Escape closes. The
    ''' function never passes keys to the base class and returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnDetails.Enabled = True Then
                LoadDisplayReportSales() : Exit Function
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.F2 Then
            If BtnSave.Enabled = True Then
                SAVERECORD() : Exit Function
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                Call BTNPRINTED() : Exit Function
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function
    Private Sub SAVERECORD()
        ' A saved count for the same date, branch, year, salesman and user blocks a new save. The
        ' message is shown and the stored figures are reloaded instead of being overwritten.
        If QueryScalar("Select Count(*) from ChecksInventory where DateDayin=@DateDayin and BranchID=" & BranchID & " and FileYearID=" & FinancialID & " and SalesManCode =@SalesManCode and UserID=@UserID", "@DateDayin", DTFrom.Text, "@SalesManCode", CmbNameSalesman.SelectedValue, "@UserID", CmbUserName.SelectedValue) > "0" Then
            MessageBox.Show(Clsmain.GetMsg("CloseCashier"), Clsmain.GetMsg("HeaderRepN"))
            LoadDisplayReportSales()
            Exit Sub
        End If
        Dim FilterR As String = ""
        Dim Dfrom As String = ""
        Dim Dto As String = ""
        Dim cn As New System.Data.SqlClient.SqlConnection
        cn.ConnectionString = SqlConstring
        If cn.State = ConnectionState.Closed Then cn.Open()
        Dim mycmd As New System.Data.SqlClient.SqlCommand
        mycmd.Connection = cn
        Dim mytransaction As SqlTransaction
        ' The delete and the inserts share one transaction, so either every grid row replaces the
        ' old set or nothing changes.
        mytransaction = cn.BeginTransaction
        mycmd.Transaction = mytransaction
        mycmd.CommandType = CommandType.Text

        Dim Result As Integer
        Try
            mycmd.Parameters.Clear()
            ' Removes any earlier rows with the same key before inserting, which makes the save a
            ' replace.
            mycmd.CommandText = "Delete from ChecksInventory where DateDayin=@DateDayin and BranchID=" & BranchID & " and FileYearID=" & FinancialID & " and SalesManCode =@SalesManCode and UserID=@UserID"
            mycmd.Parameters.AddWithValue("@DateDayin", DTFrom.Text)
            mycmd.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            mycmd.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
            Result = mycmd.ExecuteNonQuery
            mycmd.Parameters.Clear()
            mycmd.CommandText = "INSERT INTO [dbo].[ChecksInventory] " & _
                " ([Amount],[Details] ,[BranchID],[FileYearID],[DateDayin],[Number],[GroupName],[UserID],[SalesManCode],[CashierID]) " & _
                "  VALUES(@Amount,@Details,@BranchID,@FileYearID,@DateDayin,@Number,@GroupName,@UserID,@SalesManCode,@CashierID)"
            ' The parameters are declared once and only their values change per row, so this order
            ' must match the indexes used in the loop below.
            mycmd.Parameters.Add("@Amount", SqlDbType.Money).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@Details", SqlDbType.NText).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@FileYearID", SqlDbType.Int).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@DateDayin", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@Number", SqlDbType.Float).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@GroupName", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
            mycmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then Continue For
                ' Val of a Boolean True is -1, so this skips only rows whose index is above 13.
                If Val(row.Index <= 13) = 0 Then Continue For
                mycmd.Parameters(0).Value = Val(row.Cells("AmountCa").Value.ToString)
                mycmd.Parameters(1).Value = row.Cells("DetailsC").Value.ToString
                mycmd.Parameters(2).Value = BranchID
                mycmd.Parameters(3).Value = FinancialID
                mycmd.Parameters(4).Value = DTFrom.Text
                mycmd.Parameters(5).Value = Val(row.Cells("Number").Value.ToString)
                mycmd.Parameters(6).Value = Val(row.Cells("GroupAmount").Value.ToString)
                mycmd.Parameters(7).Value = CmbUserName.SelectedValue
                mycmd.Parameters(8).Value = CmbNameSalesman.SelectedValue
                ' CashierID is always written as 0.
                mycmd.Parameters(9).Value = 0
                Result = mycmd.ExecuteNonQuery
            Next row
            ' After the loop, Result holds the count from the last insert only, and it decides
            ' whether the follow-up steps run.
            mytransaction.Commit()
            If Result > 0 Then
                ' After the commit, invoices of types 9 and 10 in the chosen date-time window are
                ' flagged BookMark='False'. They are filtered by user and salesman only when those
                ' values are not 0.
                Dfrom = DTFrom.Text & " " & FromTime.Text
                Dto = DTTo.Text & " " & ToTime.Text
                If CmbUserName.SelectedValue <> 0 Then
                    FilterR = " and UserID=@UserID"
                End If
                If CmbNameSalesman.SelectedValue <> 0 Then
                    FilterR = FilterR & "  and SalesManCode =@SalesManCode"
                End If
                FilterR = FilterR & " And DateGr +' '+ TimeIN  BETWEEN @Dfrom AND @Dto"
                mycmd.Parameters.Clear()
                mycmd.CommandText = "Update  AllInvoices set BookMark='False' where  BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue in (9,10) " & FilterR & ""
                mycmd.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
                mycmd.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
                mycmd.Parameters.AddWithValue("@Dfrom", Dfrom)
                mycmd.Parameters.AddWithValue("@Dto", Dto)
                Result = mycmd.ExecuteNonQuery
                ' The chosen start and end times are stored through GetTimeSave under the keys F
                ' and T.
                Clsmain.GetTimeSave("F", FromTime.Text)
                Clsmain.GetTimeSave("T", ToTime.Text)

                ' Logs the action with code 26 and operation 0; DeleteRecord logs the same code
                ' with operation 2.
                Clsmain.SaveAllTransfer("إضافة جرد صندوق", 26, 0, DTFrom.Text, BranchID)
                LoadDisplayReportSales()
                Call SendEmails()
                MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            End If
        Catch ex As Exception
            ' Once Commit succeeds, the transaction's Connection becomes Nothing. An error in the
            ' post-commit steps therefore skips the rollback, and the saved rows stay.
            If mytransaction.Connection IsNot Nothing Then mytransaction.Rollback()
        End Try
        mycmd.Dispose()
        cn.Close()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    Private Sub BTNPRINTED()
        Try
            Dim dfrom As String = ""
            Dim dTo As String = ""
            dfrom = DTFrom.Text & " " & FromTime.Text
            dTo = DTTo.Text & " " & ToTime.Text
            Dim Filter As String = ""
            Dim ds As New DSReport
            Dim ReportPath As String = ""
            Dim Header As String = ""
            ' The report file and header follow the UI language. For any language other than ar-Sa
            ' or en-Us the path stays empty.
            If currentLanguage = "ar-Sa" Then
                ReportPath = Application.StartupPath & "\RptOfSalesInvoiceInventoryArb.rpt"
                Header = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbCrLf & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
            ElseIf currentLanguage = "en-Us" Then
                ReportPath = Application.StartupPath & "\RptOfSalesInvoiceInventoryEng.rpt"
                Header = Clsmain.GetEnter2("CompanyInformation", "CINameEng") & vbCrLf & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", BranchID)
            End If
            Dim Rptclass As New ClsReport
            ' The report is fed from TbIC as it stands, so it prints what the grid shows,
            ' including the two summary rows that ADDLine adds to a saved count.
            Rptclass.SetvaluesForReport(Filter, TbIC, ReportPath, "InventoryOfCash1")
            Dim FrmRpt As New FrmMainReport
            ' The title carries the date-time range, plus the user and salesman names when a
            ' specific one is chosen.
            Dim FT As String = Clsmain.GetMsg("InventoryStockCash") & vbCrLf & dfrom & " - " & dTo
            If CmbUserName.SelectedValue <> 0 Then FT = FT & vbCrLf & Clsmain.GetMsg("User") & " / " & CmbUserName.Text
            If CmbNameSalesman.SelectedValue <> 0 Then FT = FT & vbCrLf & Clsmain.GetMsg("Salesman") & " / " & CmbNameSalesman.Text
            FrmRpt.GetValue(11, Header, FT, "", "")
            FrmRpt.Show()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decides the grid mode. An "N" total of 0 means nothing has been counted or loaded, so entry
    ''' and saving are allowed. Any other total marks a saved count, which is locked and given the
    ''' two summary rows.
    ''' </summary>
    Public Sub EnableSave()
        If SUMTotalCash("N") = 0 Then
            BtnSave.Enabled = True
            DataGridView1.ReadOnly = False
        Else
            BtnSave.Enabled = False
            DataGridView1.ReadOnly = True
            ADDLine()
        End If
    End Sub
    ''' <summary>
    ''' Sums AmountCa by row position. Example: rows 0–8 total 900 and row 9 holds 100, so "T" gives
    ''' 800; with rows 11 and 12 at 30 and 20, "N" gives 850. Any other T returns 0, and an
    ''' exception returns the sum reached so far.
    ''' </summary>
    Public Function SUMTotalCash(ByVal T As String)
        Try
            SUMTotalCash = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                If T = "T" Then
                    If Val(row.Index) >= 0 And Val(row.Index) <= 8 Then
                        SUMTotalCash = Val(row.Cells("AmountCa").Value) + Val(SUMTotalCash)
                    ElseIf Val(row.Index = 9) <> 0 Then
                        SUMTotalCash = Val(SUMTotalCash) - Val(row.Cells("AmountCa").Value)
                    End If
                ElseIf T = "N" Then
                    If Val(row.Index) >= 0 And Val(row.Index) <= 8 Then
                        SUMTotalCash = Val(row.Cells("AmountCa").Value) + Val(SUMTotalCash)
                    ElseIf Val(row.Index = 9) <> 0 Then
                        SUMTotalCash = Val(SUMTotalCash) - Val(row.Cells("AmountCa").Value)
                    ElseIf Val(row.Index) >= 11 And Val(row.Index) <= 12 Then
                        SUMTotalCash = Val(row.Cells("AmountCa").Value) + Val(SUMTotalCash)
                    End If
                End If
            Next row
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Writes the "T" total into row 10 and the "N" total into row 13; row.Index.ToString is
    ''' compared with the numbers through VB conversion.
    ''' </summary>
    Public Function ReconBalance()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Index.ToString = 10 Then
                row.Cells("AmountCa").Value = SUMTotalCash("T")
            ElseIf row.Index.ToString = 13 Then
                row.Cells("AmountCa").Value = SUMTotalCash("N")
            End If
        Next row
    End Function
    ''' <summary>
    ''' Shows a wait form and calls DoEvents so it paints before the blocking database call. Errors
    ''' are swallowed, so the wait form is closed at the end even when loading fails.
    ''' </summary>
    Private Sub LoadDisplayReportSales()
        Dim FrmWaite As New FrmPleaseWait
        FrmWaite.Show()
        Application.DoEvents()
        Dim CN As New SqlConnection
        Try
            Dim DA As SqlDataAdapter
            Dim CMD As New SqlCommand
            CN.ConnectionString = SqlConstring
            CN.Open()
            CMD = CN.CreateCommand
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "InventoryOfCash"
            CMD.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            CMD.Parameters.AddWithValue("@BranchID", BranchID)
            CMD.Parameters.AddWithValue("@FileYearID", FinancialID)
            ' User and salesman are passed as selected, so a 0 reaches the procedure unchanged.
            CMD.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
            CMD.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            ' @Ln is 0 for Arabic and 1 for English; other languages send no @Ln.
            If currentLanguage = "ar-Sa" Then
                CMD.Parameters.AddWithValue("@Ln", 0)
            ElseIf currentLanguage = "en-Us" Then
                CMD.Parameters.AddWithValue("@Ln", 1)
            End If
            ' The adapter's SelectCommand is replaced by CMD so that the stored procedure and its
            ' parameters are used.
            DA = New SqlDataAdapter(CMD.CommandText, CN)
            DA.SelectCommand = CMD
            ' Clearing TbIC first stops the new load from being appended to the old one.
            ' InventoryOfCash1 is the table name that ADDLine and the report also use.
            TbIC.Clear()
            DA.Fill(TbIC, "InventoryOfCash1")
            DataGridView1.DataSource = TbIC
            DataGridView1.DataMember = "InventoryOfCash1"
            CN.Close()
            ' EnableSave runs after binding because it reads amounts from the grid rows.
            EnableSave()
        Catch ex As Exception

        End Try
        CN.Dispose()
        Clsmain.DBOperation()
        FrmWaite.Close()
    End Sub

    ''' <summary>
    ''' Appends two rows to a saved count. The first is total sales: type 9 cash sales
    ''' (NetInv+RoundAmount-PointAmount), minus type 10 cash with TypeReturn 0, plus type 30
    ''' AmountCash+AmountVBank, all within the date-time window and the user and salesman filters.
    ''' The second row is that figure minus the "N" counted total.
    ''' </summary>
    Private Sub ADDLine()
        Dim Dfrom As String = ""
        Dim Dto As String = ""
        Dim filter As String = ""
        Dfrom = DTFrom.Text & " " & FromTime.Text
        Dto = DTTo.Text & " " & ToTime.Text
        ' The filter starts with And so that it can be appended to each WHERE clause. Names in
        ' args that the filter does not use are still sent as parameters.
        filter = filter & " And DateGr +' '+ TimeIN  BETWEEN @Dfrom AND @Dto"
        If CmbUserName.SelectedValue <> 0 Then filter = filter & " and UserID=@UserID"
        If CmbNameSalesman.SelectedValue <> 0 Then filter = filter & " and SalesManCode=@SalesManCode"
        Dim args() As Object = {"@Dfrom", Dfrom, "@Dto", Dto, "@UserID", CmbUserName.SelectedValue, "@SalesManCode", CmbNameSalesman.SelectedValue}
        Dim newrow As DataRow = TbIC.Tables("InventoryOfCash1").NewRow()
        newrow("AmountCa") = Val(QueryScalar("select sum(NetInv+RoundAmount-PointAmount)  from ViewAllInvoice  where  BranchID=" & BranchID & " AND FinancialID =" & FinancialID & " and PayType=0 and FrmValue=9 " & filter & "", args)) - ((Val(QueryScalar("select sum(NetInv)  from AllInvoices  where BranchID=" & BranchID & " AND FinancialID =" & FinancialID & " and PayType=0 and TypeReturn=0 and FrmValue=10 " & filter & "", args)))) + (Val((QueryScalar("select sum(AmountCash+AmountVBank)  from ViewAllInvoice  where BranchID=" & BranchID & " AND FinancialID =" & FinancialID & "  and FrmValue=30 And PayType=0" & filter & "", args))))
        newrow("Number") = 0
        newrow("GroupAmount") = 0
        newrow("Detailsc") = Clsmain.GetMsg("TotalSalesSy") ' "اجمالى المبيعات"
        TbIC.Tables("InventoryOfCash1").Rows.Add(newrow)
        newrow = TbIC.Tables("InventoryOfCash1").NewRow()
        newrow("AmountCa") = (Val(QueryScalar("select sum(NetInv+RoundAmount-PointAmount)  from ViewAllInvoice  where  BranchID=" & BranchID & " AND FinancialID =" & FinancialID & " and PayType=0 and FrmValue=9 " & filter & "", args)) - ((Val(QueryScalar("select sum(NetInv)  from AllInvoices  where BranchID=" & BranchID & " AND FinancialID =" & FinancialID & " and PayType=0 and TypeReturn=0 and FrmValue=10 " & filter & "", args)))) + (Val((QueryScalar("select sum(AmountCash+AmountVBank)  from ViewAllInvoice  where BranchID=" & BranchID & " AND FinancialID =" & FinancialID & "  and FrmValue=30 And PayType=0" & filter & "", args))))) - SUMTotalCash("N")
        newrow("Number") = 0
        newrow("GroupAmount") = 0
        ' Example: sales of 1000, returns of 100 and type 30 amounts of 50 give 950. With 900
        ' counted the difference is 50 and is labelled BalMin; with 980 counted it is -30,
        ' labelled BalMax and stored as 30.
        If Val(newrow("AmountCa")) = 0 Then
            newrow("Detailsc") = Clsmain.GetMsg("BalOk") ' "تم تصفية العجز او الزيادة
        ElseIf Val(newrow("AmountCa")) > 0 Then
            newrow("Detailsc") = Clsmain.GetMsg("BalMin") 'العجز
        ElseIf Val(newrow("AmountCa")) < 0 Then
            newrow("Detailsc") = Clsmain.GetMsg("BalMax") 'الزيادة
            newrow("AmountCa") = newrow("AmountCa") * (-1)
        End If
        TbIC.Tables("InventoryOfCash1").Rows.Add(newrow)

    End Sub

    ''' <summary>
    ''' Runs a scalar query with parameter names and values given alternately; a Nothing value is
    ''' sent as DBNull, and a trailing name without a value is ignored. A null result, no result or
    ''' any exception returns "0", so callers can pass the string straight to Val.
    ''' </summary>
    Private Function QueryScalar(ByVal sql As String, ByVal ParamArray pairs() As Object) As String
        Try
            Using cn As New SqlConnection(SqlConstring)
                Using cmd As New SqlCommand(sql, cn)
                    For i As Integer = 0 To pairs.Length - 2 Step 2
                        cmd.Parameters.AddWithValue(CStr(pairs(i)), If(pairs(i + 1), DBNull.Value))
                    Next
                    cn.Open()
                    Dim value As Object = cmd.ExecuteScalar()
                    If value Is Nothing OrElse IsDBNull(value) Then Return "0"
                    Return value.ToString()
                End Using
            End Using
        Catch ex As Exception
            Return "0"
        End Try
    End Function


    ''' <summary>
    ''' The delete permission (868) is applied once the form is shown.
    ''' </summary>
    Private Sub FrmReportOfInventoryCash_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        SetThisFormPermissions()

    End Sub

    Private Sub BtnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDetails.Click

        LoadDisplayReportSales()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SAVERECORD()

    End Sub
    Private Sub DELETERECORDmESSGE()
        Dim delMSG As String
        ' The default button is No, so pressing Enter does not delete.
        delMSG = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If delMSG = vbYes Then
            DeleteRecord()
        End If
    End Sub
    Public Sub SendEmails()
        Try
            ' Returns without sending when the email settings have no ClientSecret value.
            If Clsmain.GetEnter2("EmailSettings", "ClientSecret") = "" Then Exit Sub
            Dim MyMessage As New System.Net.Mail.MailMessage
            Dim Title, AllBody As String
            Dim htmlView As System.Net.Mail.AlternateView
            MyMessage.Subject = "إجمالي حركة الصندوق"
            Title = ""
            Title += "<body> أسم الفرع/ " & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
            Title += "<body>" & "_______________________"
            Title += "<body> أسم المستخدم/ " & CmbUserName.Text
            Title += "<body>" & "_______________________"
            Title += "<body> من تاريخ  " & DTFrom.Text & " - " & FromTime.Text & " إلى تاريخ " & DTTo.Text & " - " & ToTime.Text
            Title += "<body>" & "_______________________" & "</body>"
            AllBody = Title + "<table border=1 bgcolor=oldlace   >" _
               + "<tr>" _
               + "<th align=Center> (  فئة العملة   ) </th> " _
               + "<th align=Center>  (  العدد  ) </th>" _
               + "<th align=Center > (  الاجمالي  ) </th>" _
               + "<th align=Center > (  التفاصيل ) </th>" _
               + "</tr>"


            ' Builds one table row per grid row, including the summary rows, with amounts rounded
            ' to two places.
            For Each row As DataGridViewRow In DataGridView1.Rows
                AllBody = AllBody & "<tr>" + "<td align=Center>" & Math.Round(Val(row.Cells("GroupAmount").Value.ToString), 2) & " SAR </td>" + "<td align=Center>" & row.Cells("Number").Value.ToString & "</td>" + "<td align=Center>" & Math.Round(Val(row.Cells("AmountCa").Value.ToString), 2) & "</td>" + "<td align=Center>" & row.Cells("DetailsC").Value.ToString & "</td>"

            Next row
            AllBody += "</table>"
            htmlView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(AllBody, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
            MyMessage.AlternateViews.Add(htmlView)
            ' Exceptions while building or sending are swallowed, so a failed email does not
            ' interrupt the save that called it.
            Clsmain.SendGoogleEmail(MyMessage, "")
            htmlView.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    ''' <summary>
    ''' Deletes by the same key as SAVERECORD, but without a transaction. Only when a row was
    ''' removed is the deletion logged and the grid reloaded. Beep sounds either way.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim result As Integer
        Dim cn As New System.Data.SqlClient.SqlConnection
        cn.ConnectionString = SqlConstring
        cn.Open()
        Dim cmd As New System.Data.SqlClient.SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "Delete from ChecksInventory where DateDayin=@DateDayin and BranchID=" & BranchID & " and FileYearID=" & FinancialID & " and SalesManCode =@SalesManCode  and UserID=@UserID"
            cmd.Parameters.AddWithValue("@DateDayin", DTFrom.Text)
            cmd.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            cmd.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
            result = cmd.ExecuteNonQuery
            If result > 0 Then
                Clsmain.SaveAllTransfer("حذف جرد صندوق", 26, 2, DTFrom.Text, BranchID)
                LoadDisplayReportSales()
            End If
            Beep()
        Catch ex As Exception

        End Try
        cmd.Dispose()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Pressing Ctrl opens the search form in mode 26; a NOR of "0" means nothing was picked, and
    ''' the current selection stays.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim SearchFrm = New BasicData.FrmSearchData
                SearchFrm.Frm = "26"
                SearchFrm.ShowDialog()
                If SearchFrm.NOR = "0" Then Exit Sub
                CmbNameSalesman.SelectedValue = SearchFrm.NOR
        End Select
    End Sub

    ''' <summary>
    ''' The same search for users, in mode 24.
    ''' </summary>
    Private Sub CmbUserName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim SearchFrm = New BasicData.FrmSearchData
                SearchFrm.Frm = "24"
                SearchFrm.ShowDialog()
                If SearchFrm.NOR = "0" Then Exit Sub
                CmbUserName.SelectedValue = SearchFrm.NOR
        End Select
    End Sub

    Private Sub CmbUserName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUserName.SelectedIndexChanged

    End Sub
End Class
