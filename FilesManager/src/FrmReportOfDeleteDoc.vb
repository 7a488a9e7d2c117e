' Lists the documents of one chosen kind for the current branch and financial period, and deletes
' every listed one together with its linked MoveGaid data. FillGridSearch picks one of three
' SELECT queries (ViewAllInvoice, ViewAllVouchers or MoveGaid) from the CmbDocType index and the
' date range, and binds the result to DGVINVOICE. The column aliases give all three result sets
' the same column names. DeleteInvocieDoc re-runs the search, then sends each grid row to
' DeleteRecordInvoice, DeleteRecordVochers or DeleteRecorGaid, chosen by the same index, and
' refreshes the grid afterwards. The DataSet and adapter are form fields shared by every refresh.
Imports System.Data.SqlClient
Imports Classes
Imports System.Data.OleDb
Public Class FrmReportOfDeleteDoc
    Dim Clsmain As New ClsClasses
    Dim ClsPoAcc As New ClsPostingAcc
    ''' <summary>
    ''' Holds the single grid table. It is cleared and refilled on every search rather than
    ''' recreated.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Rebuilt by each search for the selected document kind.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim adjuR As String = ""
    Private Sub FrmReportOfDeleteDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the start date is preset from a setting. DTTo keeps its designer value.
        DTFrom.Text = Clsmain.GetSetting("D")
        ' Index 0 makes the automatic first search in the Shown handler filter on FrmValue=9.
        CmbDocType.SelectedIndex = 0
    End Sub

    Private Sub FillGridSearch()
        ' DoEvents lets the wait form paint before the synchronous query blocks the UI thread.
        Dim Fr As New Classes.FrmPleaseWait
        Fr.Show()
        System.Windows.Forms.Application.DoEvents()
        Try
            Dim condationdate = "", Condationtpe = ""
            ' "/  /" is the text of an empty masked date box. The date filter is added only when
            ' both bounds are filled; otherwise rows from the whole period are listed.
            If Not DTFrom.Text.Trim = "/  /" And Not DTTo.Text.Trim = "/  /" Then
                condationdate = condationdate + " And DateGr BETWEEN @DateFrom AND @DateTo"
            End If
            ' Maps the combo index to a type filter; for example, index 10 adds FrmValue=2. Index
            ' 7 adds no type condition, so it lists every MoveGaid row in the branch, period and
            ' date range.
            If CmbDocType.SelectedIndex = 0 Then
                condationdate = condationdate + "  And FrmValue=9"
            ElseIf CmbDocType.SelectedIndex = 1 Then
                condationdate = condationdate + "  And FrmValue=10"
            ElseIf CmbDocType.SelectedIndex = 2 Then
                condationdate = condationdate + "  And FrmValue=12"
            ElseIf CmbDocType.SelectedIndex = 3 Then
                condationdate = condationdate + "  And FrmValue=13"
            ElseIf CmbDocType.SelectedIndex = 4 Then
                condationdate = condationdate + "  And FrmValueVoucher=0"
            ElseIf CmbDocType.SelectedIndex = 5 Then
                condationdate = condationdate + "  And FrmValueVoucher=1"
            ElseIf CmbDocType.SelectedIndex = 6 Then
                condationdate = condationdate + "  And FrmValueVoucher=2"
            ElseIf CmbDocType.SelectedIndex = 8 Then
                condationdate = condationdate + "  And FrmValue=7"
            ElseIf CmbDocType.SelectedIndex = 9 Then
                condationdate = condationdate + "  And FrmValue=1"
            ElseIf CmbDocType.SelectedIndex = 10 Then
                condationdate = condationdate + "  And FrmValue=2"
            ElseIf CmbDocType.SelectedIndex = 11 Then
                condationdate = condationdate + "  And FrmValue=4"
            ElseIf CmbDocType.SelectedIndex = 12 Then
                condationdate = condationdate + "  And FrmValue=3"
            ElseIf CmbDocType.SelectedIndex = 13 Then
                condationdate = condationdate + "  And FrmValue=5"
            ElseIf CmbDocType.SelectedIndex = 14 Then
                condationdate = condationdate + "  And FrmValue=6"
            End If
            ' These eleven indexes all read ViewAllInvoice. The delete loop tests exactly the same
            ' set, so the listing and the deletion stay in step.
            If CmbDocType.SelectedIndex = 0 Or CmbDocType.SelectedIndex = 1 Or CmbDocType.SelectedIndex = 2 Or CmbDocType.SelectedIndex = 3 Or CmbDocType.SelectedIndex = 8 _
                Or CmbDocType.SelectedIndex = 9 Or CmbDocType.SelectedIndex = 10 Or CmbDocType.SelectedIndex = 11 Or CmbDocType.SelectedIndex = 12 _
                Or CmbDocType.SelectedIndex = 13 Or CmbDocType.SelectedIndex = 14 Then
                Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(Order By InvoiceID) as Sr,InvoiceCode,InvoiceID,PCName,DateGr,NetInv,FrmValue from ViewAllInvoice where BranchID =@BranchID And FinancialID= @FinancialID " + condationdate + " Order By InvoiceID", SqlConstring)
            ElseIf CmbDocType.SelectedIndex = 4 Or CmbDocType.SelectedIndex = 5 Or CmbDocType.SelectedIndex = 6 Then
                ' The aliases fit voucher columns into the invoice column names. The CASE turns
                ' the voucher kind into a FrmValue; for example, index 5 filters
                ' FrmValueVoucher=1, so each row shows FrmValue 15, which later reaches
                ' DeleteRecordVochers as FrmID.
                Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(Order By VoucherCode) as Sr,VoucherID as InvoiceCode,VoucherCode as InvoiceID,AccName as PCName,DateGr,VoucherTotal as NetInv,CASE WHEN FrmValueVoucher = 0 THEN 14 WHEN FrmValueVoucher = 1 THEN 15 ELSE 17 END as FrmValue from ViewAllVouchers where BranchID =@BranchID And FinancialID= @FinancialID " + condationdate + " Order By VoucherCode", SqlConstring)
            ElseIf CmbDocType.SelectedIndex = 7 Then
                ' The constant columns keep the same shape as the other two queries. The
                ' InvoiceCode column carries MoveID here.
                Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(Order By MoveCode) as Sr,MoveID as InvoiceCode,MoveCode as InvoiceID,'' as PCName,DateGr,DebitGaid as NetInv,0 as FrmValue from MoveGaid where BranchID =@BranchID And FinancialID= @FinancialID " + condationdate + " Order By MoveCode", SqlConstring)
            End If
            cmd = New SqlCommandBuilder(Ad)
            ' The date parameters are always added, even when the date condition is absent. Their
            ' values are the masked text sent as VarChar, so the database converts the text to
            ' dates.
            Ad.SelectCommand.Parameters.Clear()
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.Add("@DateFrom", SqlDbType.VarChar).Value = DTFrom.Text
            Ad.SelectCommand.Parameters.Add("@DateTo", SqlDbType.VarChar).Value = DTTo.Text
            ' Clearing first stops Fill from appending to the previous result. Reusing the table
            ' name works because all three queries share one column set.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")

        Catch ex As Exception

        End Try
        ' Reached whether or not the query failed, because any exception is caught above. The wait
        ' form closes last.
        Clsmain.DBOperation()
        Fr.Close()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 and F8 act only when the matching button is enabled, so the keyboard follows the same
    ''' availability as the buttons.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            End If
        End If
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DeleteInvocieDoc()
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' Handling this event stops the DataGridView from showing its default error dialog for cell
    ''' data errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    ''' <summary>
    ''' Runs on Shown rather than Load, so the first search uses the defaults set in Load after the
    ''' form is visible.
    ''' </summary>
    Private Sub FrmReportOfDeleteDoc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteInvocieDoc()
    End Sub
    Sub DeleteInvocieDoc()
        Dim hh As String = ""
        ' The DialogResult is stored as the text of its number, and the comparison with vbYes
        ' converts it back.
        hh = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If hh = vbYes Then
            ' Refreshing first makes the loop delete exactly what the current filters return now,
            ' not rows left from an earlier search.
            FillGridSearch()
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If CmbDocType.SelectedIndex = 0 Or CmbDocType.SelectedIndex = 1 Or CmbDocType.SelectedIndex = 2 Or CmbDocType.SelectedIndex = 3 Or CmbDocType.SelectedIndex = 8 _
                          Or CmbDocType.SelectedIndex = 9 Or CmbDocType.SelectedIndex = 10 Or CmbDocType.SelectedIndex = 11 Or CmbDocType.SelectedIndex = 12 _
                          Or CmbDocType.SelectedIndex = 13 Or CmbDocType.SelectedIndex = 14 Then
                        ' InvoiceCode feeds the delete procedure key. InvoiceID is the document
                        ' number used to find the move, and FrmValue is its type.
                        DeleteRecordInvoice(row.Cells("InvoiceCode").Value.ToString(), row.Cells("InvoiceID").Value.ToString(), row.Cells("FrmValue").Value.ToString())
                    ElseIf CmbDocType.SelectedIndex = 4 Or CmbDocType.SelectedIndex = 5 Or CmbDocType.SelectedIndex = 6 Then
                        DeleteRecordVochers(row.Cells("InvoiceCode").Value.ToString(), row.Cells("InvoiceID").Value.ToString(), row.Cells("FrmValue").Value.ToString())
                    ElseIf CmbDocType.SelectedIndex = 7 Then
                        ' For moves, the InvoiceCode cell holds MoveID, so that one value is
                        ' enough.
                        DeleteRecorGaid(row.Cells("InvoiceCode").Value.ToString())
                    End If
                End If
            Next row
            ' Shows what remains. Rows whose deletion was rolled back still appear.
            FillGridSearch()
        End If
    End Sub

    ''' <summary>
    ''' Deletes one document and its move data in one transaction. Any failure rolls back both
    ''' without telling the user, and the loop goes on with the next row.
    ''' </summary>
    Public Function DeleteRecordInvoice(ByVal InID As String, ByVal InNo As String, ByVal FrmID As String)
        Dim XRes As Integer
        ' Deleting a record from the database...
        Dim DelSqlConnection As New SqlConnection
        DelSqlConnection.ConnectionString = SqlConstring
        DelSqlConnection.Open()
        Dim DelSqlCommand As New SqlCommand()
        DelSqlCommand.Connection = DelSqlConnection
        Dim DelSqlTransaction As SqlTransaction = DelSqlConnection.BeginTransaction()
        DelSqlCommand.Transaction = DelSqlTransaction
        DelSqlCommand.CommandType = CommandType.StoredProcedure
        Try
            DelSqlCommand.Parameters.Clear()
            DelSqlCommand.CommandText = "Delete_AllInvioces"
            DelSqlCommand.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            DelSqlCommand.Parameters(0).Value = CInt(InID)
            XRes = DelSqlCommand.ExecuteNonQuery()

            ' Finds the MoveID recorded for this document number, branch, period and type. An
            ' empty result means no move exists, so only the document is deleted.
            Dim ssxss As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", InNo, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", FrmID).ToString()
            If ssxss <> "" Then
                ' When GetCountGaid returns "0", the whole move is removed through
                ' Delete_MoveGaid. Any other result deletes only the rows that
                ' Delete_MoveGaidDetail matches by MoveID, DocNo and GT, and keeps the move.
                If Clsmain.GetCountGaid(ssxss, BranchID, FinancialID, InNo, FrmID) = "0" Then
                    DelSqlCommand.Parameters.Clear()
                    DelSqlCommand.CommandText = "Delete_MoveGaid"
                    DelSqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters(0).Value = CInt(ssxss)
                    XRes = DelSqlCommand.ExecuteNonQuery()
                Else
                    DelSqlCommand.Parameters.Clear()
                    DelSqlCommand.CommandText = "Delete_MoveGaidDetail"
                    DelSqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters.Add("@DocNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters.Add("@GT", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters(0).Value = CInt(ssxss)
                    ' InNo and FrmID are strings placed in Int parameters and converted on
                    ' execution. Non-numeric text throws, which rolls back the transaction.
                    DelSqlCommand.Parameters(1).Value = InNo
                    DelSqlCommand.Parameters(2).Value = FrmID
                    XRes = DelSqlCommand.ExecuteNonQuery()
                End If
            End If
            DelSqlTransaction.Commit()
            ' Runs after the commit, with the move ID, so it works on the data with the deleted
            ' rows already gone.
            ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(ssxss, BranchID)
        Catch ex As Exception
            DelSqlTransaction.Rollback()
        End Try
        DelSqlCommand.Dispose()
        DelSqlConnection.Close()
    End Function
    ''' <summary>
    ''' Unlike the invoice path, the move lookup and count run before the connection opens, so they
    ''' reflect the data as it stood before this voucher was deleted.
    ''' </summary>
    Public Function DeleteRecordVochers(ByVal InID As String, ByVal InNo As String, ByVal FrmID As String)
        Dim ssxss As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", InNo, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", FrmID).ToString()
        Dim CountGaid As String = Clsmain.GetCountGaid(ssxss, BranchID, FinancialID, InNo, FrmID)
        Dim XRes As Integer
        ' Deleting a record from the database...
        Dim DelSqlConnection As New SqlConnection
        DelSqlConnection.ConnectionString = SqlConstring
        DelSqlConnection.Open()
        Dim DelSqlCommand As New SqlCommand()
        DelSqlCommand.Connection = DelSqlConnection
        Dim DelSqlTransaction As SqlTransaction = DelSqlConnection.BeginTransaction()
        DelSqlCommand.Transaction = DelSqlTransaction
        DelSqlCommand.CommandType = CommandType.StoredProcedure
        Try
            DelSqlCommand.Parameters.Clear()
            DelSqlCommand.CommandText = "Delete_Vouchaers"
            DelSqlCommand.Parameters.Add("@VoucherID", SqlDbType.Int).Direction = ParameterDirection.Input
            DelSqlCommand.Parameters(0).Value = CInt(InID)
            XRes = DelSqlCommand.ExecuteNonQuery()
            If ssxss <> "" Then
                If CountGaid = "0" Then
                    DelSqlCommand.Parameters.Clear()
                    DelSqlCommand.CommandText = "Delete_MoveGaid"
                    DelSqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters(0).Value = CInt(ssxss)
                    XRes = DelSqlCommand.ExecuteNonQuery()
                Else
                    DelSqlCommand.Parameters.Clear()
                    DelSqlCommand.CommandText = "Delete_MoveGaidDetail"
                    DelSqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters.Add("@DocNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters.Add("@GT", SqlDbType.Int).Direction = ParameterDirection.Input
                    DelSqlCommand.Parameters(0).Value = CInt(ssxss)
                    DelSqlCommand.Parameters(1).Value = InNo
                    DelSqlCommand.Parameters(2).Value = FrmID
                    XRes = DelSqlCommand.ExecuteNonQuery()
                End If
            End If
            DelSqlTransaction.Commit()
            If ssxss <> "" Then
                If CountGaid <> "0" Then
                    ' Called only when the move still exists after the commit, that is, when only
                    ' its detail rows were deleted.
                    ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(ssxss, BranchID)
                End If
            End If
        Catch ex As Exception
            DelSqlTransaction.Rollback()
        End Try
        DelSqlCommand.Dispose()
        DelSqlConnection.Close()
    End Function
    ''' <summary>
    ''' Deletes one MoveGaid record by its ID, with no transaction. Errors are shown to the user,
    ''' and the calling loop then continues with the next row.
    ''' </summary>
    Public Function DeleteRecorGaid(ByVal InID As String)

        Dim XRes As Integer
        ' Deleting a record from the database...
        Dim DelSqlConnection As New SqlConnection
        DelSqlConnection.ConnectionString = SqlConstring
        If DelSqlConnection.State = ConnectionState.Closed Then DelSqlConnection.Open()
        Dim DelSqlCommand As New SqlCommand
        DelSqlCommand.Connection = DelSqlConnection
        DelSqlCommand.CommandType = CommandType.StoredProcedure


        Try
            DelSqlCommand.Parameters.Clear()
            DelSqlCommand.CommandText = "Delete_MoveGaid"
            DelSqlCommand.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The string InID is assigned to an Int parameter and converted when the command
            ' executes.
            DelSqlCommand.Parameters(0).Value = InID
            XRes = DelSqlCommand.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        DelSqlCommand.Dispose()
        DelSqlConnection.Close()
    End Function

End Class
