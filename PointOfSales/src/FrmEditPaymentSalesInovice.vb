' Lists the branch's sales invoices for the current financial year (FrmValue 9, PayType 0) and
' lets the user re-enter the payment split of one of them. A search built from invoice number,
' date/time, user and salesman fills the shared dataset Tb, and a separator row and a totals row
' are then appended under the results. Double-clicking a real invoice row opens FrmPaymentInvoice.
' Once it closes, InsertPayment reads the shared ObIn values, replaces the invoice's payment row
' inside one transaction, posts the document and logs the change. The grid is then reloaded. The
' Shown handler runs a first search, and later searches go through BtnShow or F7, which also check
' the invoice-number input.
Imports System.Data.SqlClient

Public Class FrmEditPaymentSalesInovice


    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    ''' <summary>
    ''' Holds the single "ViewAllInvoice" table that FillGridSearch fills and ADDTotal and SumTotal
    ''' then read and extend, so the totals always reflect the most recent search.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim adjuR As String = ""

    ''' <summary>
    ''' Loads the user's permission string first, because the combo setup and the Shown handler both
    ''' test it. Permission 871 enables the upper invoice number, which switches the search from an
    ''' exact invoice number to a range.
    ''' </summary>
    Private Sub FrmEditPaymentSalesInovice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        TxtToNo.Enabled = ClsPer.HasPermission(PermissionString, 871)
        FillComboBoxes()
    End Sub
    ''' <summary>
    ''' Both combos start at value 0, which FillGridSearch treats as "no filter". Without permission
    ''' 134 the user combo is locked to the logged-in user. When a salesman is bound to this point
    ''' of sale (SalesmanPosID other than "0"), the salesman combo is locked to that salesman.
    ''' </summary>
    Sub FillComboBoxes()
        Dim Str As String
        Dim dt As New DataSet
        Str = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, dt, Str, "1")
        CmbUserName.SelectedValue = 0

        Str = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, dt, Str, "1")
        CmbNameSalesman.SelectedValue = 0
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub


    ''' <summary>
    ''' When only a single invoice number can be searched (TxtToNo disabled), an empty number is
    ''' refused before any query runs. With range search allowed, an empty field is accepted and
    ''' means no number filter.
    ''' </summary>
    Sub ShowFillGridSearch()
        If TxtToNo.Enabled = False Then

            If TxtFromNo.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("EnterInvoiceNo"), Clsmain.GetMsg("HeaderRepN"))
                TxtFromNo.Focus()
                Exit Sub
            End If
        End If
        FillGridSearch()
    End Sub



    Private Sub FillGridSearch()
        Dim frmPLZw As New Classes.FrmPleaseWait
        ' The wait form is shown and DoEvents lets it paint before the query blocks the UI thread;
        ' it is closed after the query whether or not the query fails.
        frmPLZw.Show()
        Application.DoEvents()
        Try
            Dim StrPrice As String = ""
            Dim StartDate As String = ""
            Dim EndDate As String = ""


            StartDate = DTFrom.Text + " " + FromTime.Text
            EndDate = DTTo.Text + " " + ToTime.Text

            If TxtToNo.Enabled = True Then

                If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                    StrPrice = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
                Else
                    If TxtFromNo.Text <> "" Then
                        StrPrice = " And InvoiceID  =@FromNo"
                    End If
                End If
            Else
                StrPrice = " And InvoiceID  =@FromNo"
            End If

            ' The date/time filter is skipped when either date box holds only its bare separators.
            ' Otherwise the date and time texts are joined and compared as strings against DateGr
            ' plus TimeIN.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                StrPrice = StrPrice & " And DateGr +' '+ TimeIN  BETWEEN '" & StartDate & "' AND '" & EndDate & "'"
            End If
            If CmbUserName.SelectedValue = 0 Then

            Else
                StrPrice = StrPrice & "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            If CmbNameSalesman.SelectedValue = 0 Then

            Else
                StrPrice = StrPrice & "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If

            ' AmountCash shows AmountCash+RoundAmount for invoices whose UpdatePrice is 3, which
            ' InsertPayment sets, and NetInv for all others. NetInv is shown rounded to two places
            ' plus RoundAmount, while NetInv1 keeps the raw value passed to the payment dialog and
            ' the posting. Rows are ordered by InvoiceID cast to int, so invoice 9 comes before
            ' invoice 10.
            Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(ORDER BY InvoiceID) as Sr ,N'" & Clsmain.GetMsg("Sales") & "' as MName,InvoiceCode,InvNo as InvoiceID,DateGr,Case When UpdatePrice=3 then isnull((AmountCash+RoundAmount),0) else NetInv End as AmountCash,isnull(RoundAmount,0) as RoundAmount,isnull(AmountVBank,0) as AmountVBank,isnull(ChangeAmount,0) as ChangeAmount,isnull(PointAmount,0) as PointAmount,isnull(BookingAmount,0) as BookingAmount,isnull(RemainInv,0)  as RemainInv, Round(NetInv,2)+RoundAmount as NetInv,ComissCard,FrmValue,BookingID,CashierID,NetInv as NetInv1,MobileCustomer,AddressCustomer,CardNoCustomer from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & ModPointOfSales.FinancialID & " And FrmValue =9 and PayType=0 " & StrPrice & "  Order By Cast(InvoiceID as int) ", SqlConstring)
            ' Both parameters are always added, even when StrPrice does not reference one or both
            ' of them.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first keeps a repeated search from stacking new rows, and a new totals row,
            ' under the previous results.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ADDTotal()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Clsmain.DBOperation()
        frmPLZw.Close()
    End Sub
    ''' <summary>
    ''' Appends two display rows: a separator row with zero amounts and a null InvoiceID, then a
    ''' totals row. Both rows have an empty InvoiceID, so the double-click handler ignores them. Any
    ''' failure is swallowed, which leaves the grid without totals.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim DRow As DataRow
            DRow = Tb.Tables("ViewAllInvoice").NewRow
            DRow.Item("InvoiceID") = DBNull.Value
            DRow.Item("DateGr") = "========"
            DRow.Item("MName") = "======"
            DRow.Item("AmountCash") = 0
            DRow.Item("AmountVBank") = 0
            DRow.Item("ChangeAmount") = 0
            DRow.Item("NetInv") = 0
            DRow.Item("RemainInv") = 0
            DRow.Item("PointAmount") = 0
            DRow.Item("ComissCard") = 0
            DRow.Item("BookingAmount") = 0
            DRow.Item("FrmValue") = 0
            DRow.Item("RoundAmount") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(DRow)

            DRow = Tb.Tables("ViewAllInvoice").NewRow
            DRow.Item("DateGr") = Clsmain.GetMsg("TotalN")

            ' SumTotal runs here, before the totals row is added, so each sum covers the invoices
            ' plus the zero separator row. For example, NetInv values 12.50 and 7.25 give 19.75.
            DRow.Item("NetInv") = SumTotal("NetInv")
            DRow.Item("AmountCash") = SumTotal("AmountCash")
            DRow.Item("AmountVBank") = SumTotal("AmountVBank")
            DRow.Item("ChangeAmount") = SumTotal("ChangeAmount")
            DRow.Item("PointAmount") = SumTotal("PointAmount")
            DRow.Item("RemainInv") = SumTotal("RemainInv")
            DRow.Item("RoundAmount") = SumTotal("RoundAmount")
            DRow.Item("BookingAmount") = SumTotal("BookingAmount")
            DRow.Item("ComissCard") = SumTotal("ComissCard")
            DRow.Item("FrmValue") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(DRow)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sums one column over every row currently in the table, with no row filter. When the table
    ''' has no rows, Compute gives DBNull, whose text Val turns into 0. Any exception, such as an
    ''' unknown column name, also returns 0. The result is rounded to two decimals.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 triggers a search only when BtnShow is enabled, so the shortcut obeys the same permission
    ''' as the button. Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                Call ShowFillGridSearch()
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    ''' <summary>
    ''' Looks through the MDI children for a form whose name matches, ignoring case. The first match
    ''' is shown and brought to front, and True is returned; with no match the result is False.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim tr As Boolean = False
        Dim F As Form
        For Each F In Me.MdiChildren
            If UCase(F.Name) = UCase(frm) Then
                tr = True
                F.Show()
                F.BringToFront()
                Exit For
            End If
        Next
        Return tr
    End Function

    ''' <summary>
    ''' The payment dialog receives the booking id, the raw net amount, the invoice code and the
    ''' cashier id of the clicked row. The grid is reloaded after a save so that AmountCash reflects
    ''' the new UpdatePrice. Errors are swallowed, so a failed click does nothing visible.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                Dim frm As New FrmPaymentInvoice
                frm.BookIDP = DGVINVOICE.CurrentRow.Cells("BookingID").Value.ToString
                frm.NetInvP = DGVINVOICE.CurrentRow.Cells("NetInv1").Value.ToString
                frm.InvoiceNoP = DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString
                frm.AccFIDP = DGVINVOICE.CurrentRow.Cells("CashierID").Value.ToString
                frm.ShowDialog()
                ' A shared Undo value of "1" after the dialog closes means the entry was
                ' abandoned. The flag is cleared so it does not cancel the next edit, and nothing
                ' is written.
                If Undo = "1" Then
                    Undo = ""
                    Exit Sub
                End If
                InsertPayment(DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString), Val(DGVINVOICE.CurrentRow.Cells("NetInv1").Value.ToString))
                FillGridSearch()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs three statements in one transaction: it deletes the invoice's existing payment rows,
    ''' sets UpdatePrice to 3 and inserts one new payment row. An invoice therefore ends up with
    ''' exactly the new split, or, on failure, with its old data. Posting and logging happen only
    ''' after the commit.
    ''' </summary>
    Private Sub InsertPayment(ByVal InvoiceCode As String, ByVal InvoiceID As String, ByVal NetIn As String)
        Try
            Dim iex As Integer
            Dim Con As New SqlConnection
            Con.ConnectionString = SqlConstring
            Con.Open()

            Dim Com As New SqlCommand
            Com.Connection = Con
            Dim Tran As SqlTransaction
            Tran = Con.BeginTransaction
            Com.Transaction = Tran
            Com.CommandType = CommandType.Text
            Try
                Com.Parameters.Clear()

                Com.CommandText = "Delete from dbo.AllInvoicesDetailsPayment Where BranchID=" & BranchID & " and InvoiceCode=@InvoiceCode"
                Com.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                iex = Com.ExecuteNonQuery

                Com.Parameters.Clear()
                Com.CommandText = "Update  AllInvoices set UpdatePrice=3 Where BranchID=" & BranchID & " and InvoiceCode=@InvoiceCode"
                Com.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                iex = Com.ExecuteNonQuery
                Com.Parameters.Clear()

                ' Parameters are added below and then filled by position, so the order of the Add
                ' calls must match both this column list and the index assignments. Inserting or
                ' moving a parameter shifts every later index.
                Com.CommandText = "Insert Into AllInvoicesDetailsPayment ([BranchID],[FinancialID],[InvoiceCode] ,[InvoiceID],[NameSales] ,[MobileSales] ,[MobileCustomer],[AccCashID],[AccCheckID] ,[PaymentInv],[RemainInv] ,[AmountCash] ,[AmountVBank],[FrmValue],[CheckNo],[CheckDate],[AddressSales],[AddressCustomer],[CardNoCustomer],[PaymentAmount],[RemainAmount],[ChangeAmount],[AccChangeID],[PointAmount],[ComissCard],[AmountCashNote],[AmountVBankNote],[ChangeAmountNote],[AmountPointNote],[RetunChangeID],[RoundAmount],[BankCardTypeID],[BookingAmount],[BookNoID],[NetInvFc],[Transfer],[CurrencyID],[ComissPerTax],[ComissTax]) values (@BranchID,@FinancialID,@InvoiceCode,@InvoiceID,@NameSales,@MobileSales,@MobileCustomer,@AccCashID,@AccCheckID,@PaymentInv,@RemainInv ,@AmountCash,@AmountVBank,@FrmValue,@CheckNo,@CheckDate,@AddressSales,@AddressCustomer,@CardNoCustomer,@PaymentAmount,@RemainAmount,@ChangeAmount,@AccChangeID,@PointAmount,@ComissCard,@AmountCashNote,@AmountVBankNote,@ChangeAmountNote,@AmountPointNote,@RetunChangeID,@RoundAmount,@BankCardTypeID,@BookingAmount,@BookNoID,@NetInvFc,@Transfer,@CurrencyID,@ComissPerTax,@ComissTax)"
                Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@NameSales", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                Com.Parameters.Add("@MobileSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AccCheckID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@PaymentInv", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@RemainInv", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AmountCash", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AmountVBank", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AddressSales", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                Com.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@PaymentAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@RemainAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@ChangeAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AccChangeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Com.Parameters.Add("@PointAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@ComissCard", SqlDbType.Float).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AmountCashNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AmountVBankNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                Com.Parameters.Add("@ChangeAmountNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                Com.Parameters.Add("@AmountPointNote", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                Com.Parameters.Add("@RetunChangeID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@RoundAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                Com.Parameters.Add("@BankCardTypeID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@BookingAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters.Add("@BookNoID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@NetInvFc", SqlDbType.Float).Direction = ParameterDirection.Input
                Com.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                Com.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@ComissPerTax", SqlDbType.Float).Direction = ParameterDirection.Input
                Com.Parameters.Add("@ComissTax", SqlDbType.Money).Direction = ParameterDirection.Input
                Com.Parameters(0).Value = BranchID
                Com.Parameters(1).Value = FinancialID
                Com.Parameters(2).Value = InvoiceCode
                Com.Parameters(3).Value = InvoiceID
                Com.Parameters(4).Value = ""
                Com.Parameters(5).Value = ""
                Com.Parameters(6).Value = ""
                ' The cash account (ObIn(2)) is stored only when the cash amount ObIn(0) is
                ' non-zero, and the bank account (ObIn(3)) only when the bank amount ObIn(1) is
                ' positive. In every other case the account is stored as 0.
                If ObIn(0) <> 0 Then
                    Com.Parameters(7).Value = ObIn(2)
                Else
                    Com.Parameters(7).Value = 0
                End If
                If ObIn(1) > 0 Then
                    Com.Parameters(8).Value = ObIn(3)
                Else
                    Com.Parameters(8).Value = 0
                End If
                ' The ObIn slots map out of order. Slot 4 feeds PaymentInv, 5 RemainInv, 0
                ' AmountCash, 1 AmountVBank, 8 PaymentAmount, 9 RemainAmount, 6 ChangeAmount, 7
                ' AccChangeID, 11 PointAmount and 10 ComissCard. Slots 12 to 18 are stored as-is,
                ' slots 19 and 20 go to BookingAmount and BookNoID, and slots 21 and 22 go to the
                ' commission tax fields.
                Com.Parameters(9).Value = Val(ObIn(4))
                Com.Parameters(10).Value = Val(ObIn(5))
                Com.Parameters(11).Value = Val(ObIn(0))
                Com.Parameters(12).Value = Val(ObIn(1))
                ' FrmValue is written as 1 on this payment row, unlike the FrmValue 9 used to
                ' select invoices in the search.
                Com.Parameters(13).Value = 1
                Com.Parameters(14).Value = ""
                Com.Parameters(15).Value = ""
                Com.Parameters(16).Value = ""
                Com.Parameters(17).Value = ""
                Com.Parameters(18).Value = ""
                Com.Parameters(19).Value = Val(ObIn(8))
                Com.Parameters(20).Value = Val(ObIn(9))
                Com.Parameters(21).Value = Val(ObIn(6))
                Com.Parameters(22).Value = Val(ObIn(7))
                Com.Parameters(23).Value = Val(ObIn(11))
                Com.Parameters(24).Value = Val(ObIn(10))
                Com.Parameters(25).Value = ObIn(12)
                Com.Parameters(26).Value = ObIn(13)
                Com.Parameters(27).Value = ObIn(14)
                Com.Parameters(28).Value = ObIn(15)
                Com.Parameters(29).Value = ObIn(16)
                Com.Parameters(30).Value = ObIn(17)
                Com.Parameters(31).Value = ObIn(18)
                Com.Parameters(32).Value = Val(ObIn(19))
                Com.Parameters(33).Value = Val(ObIn(20))
                Com.Parameters(34).Value = 0
                Com.Parameters(35).Value = 0

                Com.Parameters(36).Value = DBNull.Value
                Com.Parameters(37).Value = Val(ObIn(21))
                Com.Parameters(38).Value = Val(ObIn(22))

                ' iex now holds the row count of the insert alone, and posting and logging below
                ' run only when that count is positive.
                iex = Com.ExecuteNonQuery

                Tran.Commit()
                If iex > 0 Then
                    ' When document posting is enabled for type 9, the invoice is always
                    ' re-validated for posting. Otherwise it is re-validated only when a movement
                    ' entry already exists for this document number, branch, financial year and
                    ' type 9, so that existing entries follow the new payment split.
                    If Clsmain.GetPostDoc("9") Then
                        ClsPoAcc.ValdationPostDoc(9, InvoiceCode, Val(NetIn), ModPointOfSales.BranchID)
                    Else
                        If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", InvoiceID, "BranchID", BranchID, "FinancialID", ModPointOfSales.FinancialID, "GaneralType", 9).ToString <> "" Then
                            ClsPoAcc.ValdationPostDoc(9, InvoiceCode, Val(NetIn), ModPointOfSales.BranchID)
                        End If
                    End If
                    ' Writes a log record of the edit for this invoice and branch.
                    Clsmain.SaveAllTransfer("تعديل مدفوعات فاتورة مبيعات", 16, 1, InvoiceID, ModPointOfSales.BranchID)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                ' After Commit or an earlier Rollback the transaction's Connection is Nothing.
                ' This check therefore skips a rollback when the failure happened during posting
                ' or logging, after the data was already committed.
                If Tran.Connection IsNot Nothing Then
                    Tran.Rollback()
                End If
            End Try
            Com.Dispose()
            Con.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handling the event with an empty body keeps the grid from raising its default error dialog
    ''' for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            Dim msg As String = ex.ToString
        End Try
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ShowFillGridSearch()
    End Sub

    ''' <summary>
    ''' Shared by both invoice-number boxes. Only digits, Enter (13), NUL (0) and Backspace (8) get
    ''' through, so typing "a" is swallowed.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The first search runs as soon as the form appears and calls FillGridSearch directly,
    ''' skipping the empty-number check in ShowFillGridSearch. Permission 862 is then applied, and
    ''' it controls both BtnShow and the F7 shortcut.
    ''' </summary>
    Private Sub FrmEditPaymentSalesInovice_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        FillGridSearch()
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 862)
    End Sub


    ''' <summary>
    ''' Pressing Ctrl in the salesman combo opens the shared search dialog in mode "26". A returned
    ''' NOR other than "0" is taken as the chosen salesman code, and errors are ignored.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm3 As New BasicData.FrmSearchData
                frm3.Frm = "26"
                frm3.ShowDialog()
                If frm3.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = frm3.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same lookup for the user combo, using search mode "24". A result of "0" leaves the current
    ''' selection unchanged.
    ''' </summary>
    Private Sub CmbUserName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm3 As New BasicData.FrmSearchData
                frm3.Frm = "24"
                frm3.ShowDialog()
                If frm3.NOR <> "0" Then
                    CmbUserName.SelectedValue = frm3.NOR
                End If
        End Select
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
