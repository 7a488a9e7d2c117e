' Copies carry-over figures from an earlier database on the same SQL Server into the current one
' (reached through SqlConstring). On load, the form lists candidate source databases and fills the
' branch picker. Saving, by button or F5, checks the chosen database and the transfer kind in
' ComboBox1, asks for confirmation, then runs one routine: account balances plus a per-branch
' total, stock quantities, opening unit costs, or customer points. Each routine reads rows from
' the source database and issues parameterized UPDATEs against the current one, so target rows
' that do not already exist are never created. When CmbBranchName holds a non-zero value, both the
' read and the recount are limited to that branch through an @BranchNo parameter. The quantity and
' cost routines finish by calling EditQtyStock, which recomputes available stock from invoice
' lines.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmTransferBalance
    Dim Clsmain As New ClsClasses
    Dim AccNo As String = ""
    ''' <summary>
    ''' Holds TransferProfit's per-branch result. It is cleared before each fill so that rows from
    ''' an earlier run do not stay in the table.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Receives the FinancialYear rows that LoadFileData reads from the chosen source. It is
    ''' cleared at the start of every load.
    ''' </summary>
    Dim Tb1 As New DataSet
    Dim Ad1 As SqlDataAdapter
    Dim cmd1 As SqlCommandBuilder

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Enter becomes Tab so that Enter steps through the fields. F5 and Escape act only while their
    ''' button is enabled, matching what a click could do; otherwise the key goes to the base
    ''' handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
                Return True
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
                Return True
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Validation runs before anything is disabled. The Try/Finally then restores both buttons and
    ''' the cursor even when a routine throws, because only the Finally part exists here and
    ''' exceptions keep propagating.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Not Validations() Then Exit Sub
        BtnSave.Enabled = False
        BtnExit.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
        ' The source database is opened before any prompt appears, so a wrong or inaccessible name
        ' fails here, ahead of the confirmation.
        LoadFileData()
        Dim result As DialogResult = Nothing

        ' Index 0 is the placeholder that Validations rejects. TransferDataBalance reports its own
        ' errors and returns normally, so TransferProfit runs after it whether or not the balance
        ' transfer succeeded.
        If ComboBox1.SelectedIndex = 1 Then
            result = MessageBox.Show(Clsmain.GetMsg("RotetAccount"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                TransferDataBalance()
                TransferProfit()
            End If
        ElseIf ComboBox1.SelectedIndex = 2 Then
            result = MessageBox.Show(Clsmain.GetMsg("RotetQuntity"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                TransferDataQuntity()
            End If
        ElseIf ComboBox1.SelectedIndex = 3 Then
            result = MessageBox.Show(Clsmain.GetMsg("RotetPriceCost"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                TransferDataPrice()
            End If
        ElseIf ComboBox1.SelectedIndex = 4 Then
            result = MessageBox.Show(Clsmain.GetMsg("RotetCustomerPoint"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                TransferDataCustomersPoint()
            End If
        End If
        Finally
            BtnSave.Enabled = True
            BtnExit.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Both checks demand a real selection. The database check also rejects an empty display text.
    ''' On failure, the message is shown and focus moves to the control that needs input.
    ''' </summary>
    Private Function Validations() As Boolean
        If Me.ListBoxNameDataBase.SelectedIndex < 0 OrElse String.IsNullOrEmpty(Me.ListBoxNameDataBase.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectFile"), Clsmain.GetMsg("HeaderRepN"))
            Me.ListBoxNameDataBase.Focus()
            Return False
        End If
        If ComboBox1.SelectedIndex <= 0 Then
            MessageBox.Show(Clsmain.GetMsg("PleaseSelect") & " " & Label2.Text, Clsmain.GetMsg("HeaderRepN"))
            ComboBox1.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The source lives on the same server (DbPath) as the current data; only the database name
    ''' changes. Example: "Acc_5" with AppTyp 0 gives
    ''' "Server=&lt;DbPath&gt;;DataBase=Acc_5;Integrated Security=True;". Any other AppTyp uses the
    ''' SQL login stored in UserIdRemote and UserPasswordRemote.
    ''' </summary>
    Private Function GetSourceConnectionString(databaseName As String) As String
        If AppTyp = 0 Then
            Return "Server=" & DbPath & ";DataBase=" & databaseName & ";Integrated Security=True;"
        Else
            Return "Server=" & DbPath & ";DataBase=" & databaseName & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";"
        End If
    End Function

    ''' <summary>
    ''' The database list must be filled before anything else, because saving reads
    ''' ListBoxNameDataBase.Text. Branches are limited to BWType 0, and the global BranchID is
    ''' preselected.
    ''' </summary>
    Private Sub FrmTransferBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AccNo = Clsmain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", 27)
        BindDatabaseNames(False, Me.ListBoxNameDataBase)


        Dim StrSql As String = ""
        Dim T1 As New DataSet
        StrSql = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, T1, StrSql, "1")
        CmbBranchName.SelectedValue = BranchID

        ' Starting on the placeholder forces the user to pick a transfer kind explicitly before
        ' Validations lets a save through.
        ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' SqlDataAdapter.Fill opens the closed connection itself and closes it again, so no explicit
    ''' Open is needed.
    ''' </summary>
    Private Sub LoadFileData()
        Dim SelectedDataBase As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)
        Tb1.Clear()
        Using FileConnection As New SqlConnection(SelectedDataBase)
            Using Ad1 As New SqlDataAdapter("Select * from FinancialYear", FileConnection)
                Ad1.Fill(Tb1, "File")
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Items are added to cmbDataBase1, a late-bound Object that Load passes as
    ''' ListBoxNameDataBase. The clearing at the top, however, always targets ListBoxNameDataBase
    ''' directly.
    ''' </summary>
    Private Sub BindDatabaseNames(SqlAuth As Boolean, cmbDataBase1 As Object)
        Me.ListBoxNameDataBase.Items.Clear()
        Me.ListBoxNameDataBase.Items.Remove(Me.ListBoxNameDataBase.DisplayMember)

        Dim MasterConnectionString As String
        If AppTyp = 0 Then
            ' An empty DataBase= leaves the login on its default database, which is enough to
            ' query sys.databases.
            MasterConnectionString = "Server=" & DbPath & ";DataBase=;Integrated Security=True;"
        Else
            MasterConnectionString = "Server=" & DbPath & ";DataBase=;User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";"
        End If

        ' Doubling each single quote keeps a database name that contains ' from ending the N'...'
        ' literal in the query below.
        Dim currentDBEscaped As String = If(String.IsNullOrEmpty(DBName), "", DBName.Replace("'", "''"))
        Try
            Using conx As New SqlConnection(MasterConnectionString)
                ' database_id > 4 skips the built-in system databases, the current database is
                ' excluded by name, and HAS_DBACCESS keeps only the databases this login can open.
                Dim getDatabasesCom As String = "SELECT * FROM sys.databases d WHERE d.database_id > 4 and name<>N'" & currentDBEscaped & "' and HAS_DBACCESS(name) = 1 order by name"
                Using adapter As SqlDataAdapter = New SqlDataAdapter(getDatabasesCom, conx)
                    Dim Tb As New DataSet
                    Tb.Clear()
                    adapter.Fill(Tb, "T")
                    Dim DBNames() As String, FrmDBNames() As String, DBNameSt As String
                    Dim CurrentDBName = DBName
                    For I = 0 To Tb.Tables("T").Rows.Count - 1
                        Try

                            DBNameSt = Tb.Tables("T").Rows(I)("name").ToString()
                            DBNames = DBNameSt.Split("_")
                            FrmDBNames = CurrentDBName.Split("_")

                            ' Names are compared by the part before the first underscore, and a
                            ' candidate is listed only if its second part is numerically lower
                            ' than the current one's. Example with current "Acc_5": "Acc_3" is
                            ' listed, "Acc_7" is not, "Shop_2" has a different prefix, and "Acc"
                            ' has no second part. Val returns 0 for non-numeric text, so "Acc_x"
                            ' counts as 0 and is listed.
                            If FrmDBNames.Length > 0 AndAlso DBNames.Length > 0 AndAlso FrmDBNames(0) = DBNames(0) Then
                                If FrmDBNames.Length > 1 AndAlso DBNames.Length > 1 AndAlso Val(FrmDBNames(1)) > Val(DBNames(1)) Then
                                    cmbDataBase1.Items.Add(Tb.Tables("T").Rows(I).Item("name"))
                                End If
                            End If
                        Catch ex As Exception
                            ' تجاهل الصفوف التي قد تسبب خطأ
                        End Try
                    Next
                End Using
            End Using
        Catch ex As Exception
            ' GetMsg may return nothing for this key, so a built-in fallback text is used. The
            ' exception message is appended in either case.
            Dim lblmsg As String = Clsmain.GetMsg("ErrLoadDatabases")
            If String.IsNullOrEmpty(lblmsg) Then lblmsg = "تعذر تحميل قائمة قواعد البيانات."
            MessageBox.Show(lblmsg & vbCrLf & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' For each branch, the source sums StartCredit−StartDebit+BalanceCredit−BalanceDebit over
    ''' AccountBalance rows. Only accounts whose TreeAccount entry has MainFinalAccount&lt;&gt;2 and
    ''' LevelAccount=1 are included. The per-branch result is then passed to Clsmain.UpdateBalance
    ''' against the account found by the GetEnter4 lookup.
    ''' </summary>
    Private Sub TransferProfit()
        Dim AccNoTarget As String = Clsmain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", 27)
        ' A lookup result of "0" ends the method before the source is read.
        If AccNoTarget = "0" Then Exit Sub
        Dim StrSql1 As String = ""
        If CmbBranchName.SelectedValue IsNot Nothing AndAlso CmbBranchName.SelectedValue.ToString() <> "0" Then
            ' Here the filter names BWCode, because the outer table is BranchsAndWarehouse,
            ' whereas the other routines filter on BranchID.
            StrSql1 = " and BWCode =@BranchNo"  'PoBranchNo
        End If
        Dim SourceConnectionString As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)
        Tb.Clear()
        Using SourceConnection As New SqlConnection(SourceConnectionString)
            Using Ad As New SqlDataAdapter("Select BWCode,BWBrWaName,(Select Sum(isnull(StartCredit,0)-isnull(StartDebit,0)+isnull(BalanceCredit,0)-isnull(BalanceDebit,0)) as Bala FROM AccountBalance where BranchID=BranchsAndWarehouse.BWCode and AccID in (Select AccID from TreeAccount where MainFinalAccount<>2 and LevelAccount=1)) as Bala from BranchsAndWarehouse where BWCode <>0 and BWType=0 " & StrSql1 & " Order By BwCodeID", SourceConnection)
                ' The parameter is always added. When the filter text is absent, the query simply
                ' does not reference it. A null SelectedValue is sent as DBNull.
                Ad.SelectCommand.Parameters.AddWithValue("@BranchNo", If(CmbBranchName.SelectedValue, DBNull.Value))
                Ad.Fill(Tb, "BranchsAndWarehouse")
            End Using
        End Using
        For ii As Integer = 0 To Tb.Tables("BranchsAndWarehouse").Rows.Count - 1
            ' The sign decides which UpdateBalance slot receives the amount. Bala 1500 gives
            ' UpdateBalance(0, 1500, account, branch), while Bala −200 gives UpdateBalance(200, 0,
            ' account, branch), so the passed amount is never negative.
            If Val(Tb.Tables("BranchsAndWarehouse").Rows(ii).Item("Bala")) >= 0 Then
                Clsmain.UpdateBalance(0, Val(Tb.Tables("BranchsAndWarehouse").Rows(ii).Item("Bala")), AccNoTarget, Tb.Tables("BranchsAndWarehouse").Rows(ii).Item("BWCode"))
            Else
                Clsmain.UpdateBalance(-1 * Val(Tb.Tables("BranchsAndWarehouse").Rows(ii).Item("Bala")), 0, AccNoTarget, Tb.Tables("BranchsAndWarehouse").Rows(ii).Item("BWCode"))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each source account row with MainFinalAccount=2 carries its net debit-minus-credit figure
    ''' into the target's opening columns, matched by AccID and BranchID. For example, total debit
    ''' 700 and credit 1000 give −300, so the target gets StartDebit 0 and StartCredit 300. No
    ''' transaction wraps the loop, so rows updated before a failure stay updated.
    ''' </summary>
    Private Sub TransferDataBalance()
        Dim StrSql1 As String = ""
        If CmbBranchName.SelectedValue IsNot Nothing AndAlso CmbBranchName.SelectedValue.ToString() <> "0" Then
            StrSql1 = " and BranchID =@BranchNo"  'PoBranchNo
        End If
        Dim SourceConnectionString As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)

        Using conSource As New SqlConnection(SourceConnectionString)
            Using conTarget As New SqlConnection(SqlConstring)
                ' Both connections are opened outside the Try, so a connection failure propagates
                ' to BTNSAVEANDUPDATERECORD instead of producing the transfer error message.
                conSource.Open()
                conTarget.Open()

                ' قراءة البيانات من قاعدة المصدر
                Dim StrSql As String = "Select AccID,(StartDebit+BalanceDebit-StartCredit-BalanceCredit) AS Balance,BranchID from dbo.ViewChartOfAccount where AccID <>'0' And MainFinalAccount=2 " & StrSql1 & ""
                Dim T As New DataSet
                Using adapter As New SqlDataAdapter(StrSql, conSource)
                    adapter.SelectCommand.Parameters.AddWithValue("@BranchNo", If(CmbBranchName.SelectedValue, DBNull.Value))
                    T.Clear()
                    adapter.Fill(T, "Balance")
                End Using

                Try
                    ' Both commands are built once and reused for every row. Only the parameter
                    ' values change per row, and the sign of the balance picks the command.
                    Using cmdDebit As New SqlCommand("UPDATE AccountBalance SET StartDebit=@bal, StartCredit=0 WHERE AccID=@acc AND BranchID=@bid", conTarget)
                        cmdDebit.Parameters.Add("@bal", SqlDbType.Decimal)
                        cmdDebit.Parameters.Add("@acc", SqlDbType.NVarChar)
                        cmdDebit.Parameters.Add("@bid", SqlDbType.Int)

                        Using cmdCredit As New SqlCommand("UPDATE AccountBalance SET StartDebit=0, StartCredit=@bal WHERE AccID=@acc AND BranchID=@bid", conTarget)
                            cmdCredit.Parameters.Add("@bal", SqlDbType.Decimal)
                            cmdCredit.Parameters.Add("@acc", SqlDbType.NVarChar)
                            cmdCredit.Parameters.Add("@bid", SqlDbType.Int)

                            For Each row As DataRow In T.Tables("Balance").Rows
                                Dim balance As Decimal = Convert.ToDecimal(row("Balance"))
                                Dim accID As String = row("AccID").ToString()
                                ' A missing source BranchID is written as branch 0, so the row
                                ' only matches target rows stored under branch 0.
                                Dim branchId As Integer = CInt(If(row("BranchID") Is DBNull.Value, 0, row("BranchID")))

                                If balance >= 0 Then
                                    cmdDebit.Parameters("@bal").Value = balance
                                    cmdDebit.Parameters("@acc").Value = accID
                                    cmdDebit.Parameters("@bid").Value = branchId
                                    cmdDebit.ExecuteNonQuery()
                                Else
                                    cmdCredit.Parameters("@bal").Value = Math.Abs(balance)
                                    cmdCredit.Parameters("@acc").Value = accID
                                    cmdCredit.Parameters("@bid").Value = branchId
                                    cmdCredit.ExecuteNonQuery()
                                End If
                            Next
                        End Using
                    End Using
                    ' This message appears only after every row has been updated; any exception
                    ' skips it and shows the error instead.
                    MessageBox.Show(Clsmain.GetMsg("FinisedRotat"), Clsmain.GetMsg("HeaderRepN"))
                Catch ex As Exception
                    Dim msg As String = Clsmain.GetMsg("ErrTransfer")
                    If String.IsNullOrEmpty(msg) Then msg = "حدث خطأ أثناء الترحيل."
                    MessageBox.Show(msg & vbCrLf & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Source Quantity rows with QuantityAv&gt;0 set the target QuantityIn, matched by item,
    ''' warehouse, batch and branch. Target rows whose source quantity is zero or negative keep
    ''' their old QuantityIn. EditQtyStock then rebuilds QuantityAv from the new figures.
    ''' </summary>
    Private Sub TransferDataQuntity()
        Dim StrSql1 As String = ""
        If CmbBranchName.SelectedValue IsNot Nothing AndAlso CmbBranchName.SelectedValue.ToString() <> "0" Then
            StrSql1 = " And BranchID =@BranchNo"  'PoBranchNo
        End If
        Dim SourceConnectionString As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)

        Using conSource As New SqlConnection(SourceConnectionString)
            Using conTarget As New SqlConnection(SqlConstring)
                conSource.Open()
                conTarget.Open()

                ' قراءة البيانات من قاعدة المصدر
                Dim StrSql As String = "Select * from Quantity where ItemID<>''" & StrSql1 & " And QuantityAv>0"
                Dim T As New DataSet
                Using adapter As New SqlDataAdapter(StrSql, conSource)
                    adapter.SelectCommand.Parameters.AddWithValue("@BranchNo", If(CmbBranchName.SelectedValue, DBNull.Value))
                    T.Clear()
                    adapter.Fill(T, "Quantity")
                End Using

                Try
                    ' تجهيز استعلام التحديث
                    Using cmdUpdate As New SqlCommand("UPDATE Quantity SET QuantityIn=@qty WHERE ItemID=@item AND WareHouseID=@wh AND BatchNo=@batch AND BranchID=@bid", conTarget)
                        cmdUpdate.Parameters.Add("@qty", SqlDbType.Float)
                        cmdUpdate.Parameters.Add("@item", SqlDbType.NVarChar)
                        cmdUpdate.Parameters.Add("@wh", SqlDbType.Int)
                        cmdUpdate.Parameters.Add("@batch", SqlDbType.NVarChar)
                        cmdUpdate.Parameters.Add("@bid", SqlDbType.Int)

                        For Each row As DataRow In T.Tables("Quantity").Rows
                            cmdUpdate.Parameters("@qty").Value = row("QuantityAv")
                            cmdUpdate.Parameters("@item").Value = row("ItemID")
                            cmdUpdate.Parameters("@wh").Value = row("WareHouseID")
                            ' NULL batch numbers become an empty string, and NULL branches become
                            ' 0. Target rows stored with a NULL BatchNo therefore do not match,
                            ' since = never matches NULL.
                            cmdUpdate.Parameters("@batch").Value = If(row("BatchNo") Is DBNull.Value, "", row("BatchNo"))
                            cmdUpdate.Parameters("@bid").Value = If(row("BranchID") Is DBNull.Value, 0, row("BranchID"))
                            cmdUpdate.ExecuteNonQuery()
                        Next
                    End Using
                    ' The recount runs inside the Try. If it fails, the error message replaces the
                    ' completion message, even though the quantity updates above are already
                    ' written.
                    EditQtyStock()
                    MessageBox.Show(Clsmain.GetMsg("FinisedRotatQty"), Clsmain.GetMsg("HeaderRepN"))
                Catch ex As Exception
                    Dim msg As String = Clsmain.GetMsg("ErrTransfer")
                    If String.IsNullOrEmpty(msg) Then msg = "حدث خطأ أثناء الترحيل."
                    MessageBox.Show(msg & vbCrLf & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' The source's UnitPriceAverage becomes the target's UnitPriceCostOpen for each ItemID, UnitID
    ''' and BranchID match. Rows from every unit are copied, because the ID&lt;&gt;'' condition is
    ''' the only fixed filter.
    ''' </summary>
    Private Sub TransferDataPrice()
        Dim StrSql1 As String = ""
        If CmbBranchName.SelectedValue IsNot Nothing AndAlso CmbBranchName.SelectedValue.ToString() <> "0" Then
            StrSql1 = " and BranchID =@BranchNo"  'PoBranchNo
        End If
        Dim SourceConnectionString As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)

        Using conSource As New SqlConnection(SourceConnectionString)
            Using conTarget As New SqlConnection(SqlConstring)
                conSource.Open()
                conTarget.Open()

                ' قراءة البيانات من قاعدة المصدر
                Dim StrSql As String = "Select * from UnitsItems where ID<>''" & StrSql1 & ""
                Dim T As New DataSet
                Using adapter As New SqlDataAdapter(StrSql, conSource)
                    adapter.SelectCommand.Parameters.AddWithValue("@BranchNo", If(CmbBranchName.SelectedValue, DBNull.Value))
                    T.Clear()
                    adapter.Fill(T, "UnitsItems")
                End Using

                Try
                    ' تجهيز استعلام التحديث
                    Using cmdUpdate As New SqlCommand("UPDATE UnitsItems SET UnitPriceCostOpen=@price WHERE ItemID=@item AND UnitID=@unit AND BranchID=@bid", conTarget)
                        cmdUpdate.Parameters.Add("@price", SqlDbType.Decimal)
                        cmdUpdate.Parameters.Add("@item", SqlDbType.NVarChar)
                        cmdUpdate.Parameters.Add("@unit", SqlDbType.Int)
                        cmdUpdate.Parameters.Add("@bid", SqlDbType.Int)

                        For Each row As DataRow In T.Tables("UnitsItems").Rows
                            ' A NULL UnitPriceAverage is passed as DBNull, which writes NULL into
                            ' UnitPriceCostOpen.
                            cmdUpdate.Parameters("@price").Value = row("UnitPriceAverage")
                            cmdUpdate.Parameters("@item").Value = row("ItemID")
                            cmdUpdate.Parameters("@unit").Value = row("UnitID")
                            cmdUpdate.Parameters("@bid").Value = If(row("BranchID") Is DBNull.Value, 0, row("BranchID"))
                            cmdUpdate.ExecuteNonQuery()
                        Next
                    End Using
                    ' The same quantity recount as the quantity transfer follows; it works on
                    ' Quantity rows, not on prices.
                    EditQtyStock()
                    MessageBox.Show(Clsmain.GetMsg("FinisedRotatPriceCost"), Clsmain.GetMsg("HeaderRepN"))
                Catch ex As Exception
                    Dim msg As String = Clsmain.GetMsg("ErrTransfer")
                    If String.IsNullOrEmpty(msg) Then msg = "حدث خطأ أثناء الترحيل."
                    MessageBox.Show(msg & vbCrLf & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' ترحيل أرصدة نقاط العملاء من قاعدة البيانات المختارة إلى قاعدة البيانات الحالية
    ''' العمود PoOpenBalance = رصيد البداية + رصيد الحركة (من القاعدة المختارة)
    ''' العمود PoMoveBalance = 0 ثم يعاد حسابه في القاعدة الحالية
    ''' </summary>
Private Sub TransferDataCustomersPoint()
    ' Unlike the other routines, this one applies no branch filter; every card with a number is
    ' carried over.
    Dim SourceConnectionString As String = GetSourceConnectionString(Me.ListBoxNameDataBase.Text)

    Using conSource As New SqlConnection(SourceConnectionString)
        Using conTarget As New SqlConnection(SqlConstring)
            conSource.Open()
            conTarget.Open()

            Dim StrSql As String = "SELECT PoCustomerCardNo, PoOpenBalance, PoMoveBalance FROM CustomersPoints WHERE PoCustomerCardNo IS NOT NULL AND PoCustomerCardNo<>''"
            Dim T As New DataSet
            Using adapter As New SqlDataAdapter(StrSql, conSource)
                T.Clear()
                adapter.Fill(T, "CustomersPoints")
            End Using

            Try
                ' Rows are matched only by card number, so every target row sharing a card
                ' receives the same opening value.
                Using cmdUpdate As New SqlCommand("UPDATE CustomersPoints SET PoOpenBalance=@openBal, PoMoveBalance=0 WHERE PoCustomerCardNo=@card", conTarget)
                    cmdUpdate.Parameters.Add("@openBal", SqlDbType.Float)
                    cmdUpdate.Parameters.Add("@card", SqlDbType.NVarChar, 50)

                    For Each row As DataRow In T.Tables("CustomersPoints").Rows
                        Dim cardNo As String = If(row("PoCustomerCardNo") Is DBNull.Value, "", row("PoCustomerCardNo").ToString())
                        If String.IsNullOrEmpty(cardNo) Then Continue For

                        Dim openBal As Double = Convert.ToDouble(If(row("PoOpenBalance") Is DBNull.Value, 0, row("PoOpenBalance")))
                        Dim moveBal As Double = Convert.ToDouble(If(row("PoMoveBalance") Is DBNull.Value, 0, row("PoMoveBalance")))
                        ' Example: a source row with PoOpenBalance 120 and PoMoveBalance 35 gives
                        ' the target PoOpenBalance 155. PoMoveBalance is set to 0 here and then
                        ' recomputed from the current database's invoices.
                        Dim finalOpenBal As Double = openBal + moveBal

                        cmdUpdate.Parameters("@openBal").Value = finalOpenBal
                        cmdUpdate.Parameters("@card").Value = cardNo
                        cmdUpdate.ExecuteNonQuery()
                    Next
                End Using

                ' تحديث حقل PoMoveBalance في CustomersPoints لجميع العملاء النشطين
                MaintenanceCustomersPointBalance(conTarget)
                MessageBox.Show(Clsmain.GetMsg("FinisedRotatCustomerPoint"), Clsmain.GetMsg("HeaderRepN"))
            Catch ex As Exception
                Dim msg As String = Clsmain.GetMsg("ErrTransfer")
                If String.IsNullOrEmpty(msg) Then msg = "حدث خطأ أثناء الترحيل."
                MessageBox.Show(msg & vbCrLf & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End Using
    End Using
End Sub

''' <summary>
''' تحديث رصيد الفترة (PoMoveBalance) لكل عميل نشط
''' الرصيد = مجموع (PointDis) من View_CustomerGiftsPoint حيث Done='True'
'''            مضافاً إليه (CustPoint-PointAmount) لفواتير البيع (FrmValue=9)
'''            مطروحاً منه (CustPoint) لفواتير المرتجع (FrmValue=10)
''' </summary>
    Private Sub MaintenanceCustomersPointBalance(conn As SqlConnection)
    ' جلب قائمة العملاء النشطين مع أرقام بطاقاتهم
    Dim StrSql As String = "SELECT PoCustomerNo, PoCustomerCardNo FROM CustomersPoints WHERE PoCustomerCardNo IS NOT NULL AND PoCustomerCardNo<>''"
    ' Filling a DataTable finishes reading before the per-card commands run on the same open
    ' connection. A reader left open would block the later commands.
    Dim dtCards As New DataTable()
    Using da As New SqlDataAdapter(StrSql, conn)
        da.Fill(dtCards)
    End Using

    ' تحديث رصيد الفترة لكل عميل
    Using cmd As New SqlCommand("UPDATE CustomersPoints SET PoMoveBalance=@moveBal WHERE PoCustomerNo=@custNo", conn)
        cmd.Parameters.Add("@moveBal", SqlDbType.Float)
        cmd.Parameters.Add("@custNo", SqlDbType.Int)

        ' The balance is computed from the card number, but the update targets PoCustomerNo. Each
        ' customer therefore costs three scalar queries plus one UPDATE.
        For Each row As DataRow In dtCards.Rows
            Dim cardNo As String = row("PoCustomerCardNo").ToString()

            ' حساب رصيد الفترة
            Dim moveBalance As Double = GetCurrentBalanceForCard(conn, cardNo)

            cmd.Parameters("@moveBal").Value = moveBalance
            cmd.Parameters("@custNo").Value = row("PoCustomerNo")
            cmd.ExecuteNonQuery()
        Next
    End Using
End Sub

''' <summary>
''' حساب رصيد الفترة لكل بطاقة عميل
''' يمثل الصافي: مجموع نقاط الهدايا مضافاً إليه صافي نقاط فواتير البيع مطروحاً منه نقاط المرتجع
''' </summary>
Private Function GetCurrentBalanceForCard(conn As SqlConnection, cardNo As String) As Double
    ' An empty card returns 0 without querying, and that 0 is then written as the movement
    ' balance.
    If String.IsNullOrEmpty(cardNo) Then Return 0

    Dim currentBonusBalance As Double = 0.0
    Dim currentInvoiceBalance As Double = 0.0
    Dim currentInvoiceRetBalance As Double = 0.0

    ' Query 1: مجموع نقاط الهدايا/البونص المعتمدة
    Using cmd As New SqlCommand("SELECT ISNULL(SUM(PointDis),0) FROM View_CustomerGiftsPoint WHERE PoCustomerCardNo=@card AND Done='True'", conn)
        cmd.Parameters.AddWithValue("@card", cardNo)
        Dim obj = cmd.ExecuteScalar()
        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
            currentBonusBalance = Convert.ToDouble(obj)
        End If
    End Using

    ' Query 2: صافي نقاط فواتير البيع (FrmValue=9)
    Using cmd As New SqlCommand("SELECT ISNULL(SUM(CustPoint-PointAmount),0) FROM ViewAllInvoice WHERE FrmValue=9 AND CardNoCustomer=@card", conn)
        ' AddWithValue infers an NVARCHAR parameter from the .NET string.
        cmd.Parameters.AddWithValue("@card", cardNo)
        Dim obj = cmd.ExecuteScalar()
        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
            currentInvoiceBalance = Convert.ToDouble(obj)
        End If
    End Using

    ' Query 3: نقاط فواتير المرتجع (FrmValue=10) المرتبطة بفواتير بيع
    Using cmd As New SqlCommand("SELECT ISNULL(SUM(CustPoint),0) FROM ViewAllInvoice WHERE FrmValue=10 AND ReturnInvoiceID IN (SELECT InvoiceID FROM ViewAllInvoice v1 WHERE v1.BranchID=ViewAllInvoice.BranchID AND v1.CardNoCustomer=@card AND v1.FrmValue=9)", conn)
        ' Only FrmValue 10 rows are counted, and only those whose ReturnInvoiceID points to a
        ' FrmValue 9 invoice of the same branch carrying this card. The correlation uses the outer
        ' row's BranchID.
        cmd.Parameters.AddWithValue("@card", cardNo)
        Dim obj = cmd.ExecuteScalar()
        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
            ' Example: gift points 50, FrmValue 9 net 80 and FrmValue 10 returns 20 give a
            ' movement balance of 110.
            currentInvoiceRetBalance = Convert.ToDouble(obj)
        End If
    End Using

    ' الرصيد = البونص + فواتير البيع - مرتجع البيع
    Return currentBonusBalance + currentInvoiceBalance - currentInvoiceRetBalance
End Function
    ''' <summary>
    ''' Returns SQL text rather than a number. The fragment refers to the Quantity table
    ''' unqualified, so it only works embedded in a query over Quantity, as EditQtyStock does. "I"
    ''' builds the inflow sum and "O" the outflow sum; any other argument returns Nothing.
    ''' </summary>
    Public Function GetSum(ByVal NoR As String)
        If NoR = "I" Then
            ' Lines are matched on the Quantity row's item, non-zero warehouse and batch, within
            ' invoices of the same branch. FrmValue 25 counts here only for lines whose
            ' ProductItem is 0, while 26 and 28 count only for non-zero ProductItem, the reverse
            ' of the "O" side. For FrmValue 7, a line adds QuantityBouns−Quantity when that
            ' difference is not negative.
            GetSum = "(Select isnull(SUM((Quantity+QuantityBouns)*QuantityFull),0) from  AllInvoicesDetails where AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID  and  FrmValue in (1,3,6,10,12,24,25,26,28,30) and (FrmValue<>25 OR isnull(AllInvoicesDetails.ProductItem,0)='0')  and (FrmValue<>30 OR isnull(AllInvoicesDetails.OfferItem,0)<>'0') and (FrmValue<>26 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0') and (FrmValue<>28 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0')))+(Select isnull(SUM(QuantityBouns-Quantity),0) from  AllInvoicesDetails where (QuantityBouns-Quantity)>=0 and AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID  and  FrmValue =7))"
        End If
        If NoR = "O" Then
            ' Mirrors the "I" fragment with a different FrmValue set. For FrmValue 7, a line whose
            ' QuantityBouns−Quantity is negative adds Quantity−QuantityBouns here, so each such
            ' line lands on exactly one side. Quantity 4 with QuantityBouns 10 adds 6 to "I",
            ' while Quantity 10 with QuantityBouns 4 adds 6 to "O".
            GetSum = "(Select isnull(SUM((Quantity+QuantityBouns)*QuantityFull),0) from  AllInvoicesDetails where AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID and   FrmValue in (2,4,5,9,13,23,25,26,28,31) and (FrmValue<>25 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0') and (FrmValue<>31 OR isnull(AllInvoicesDetails.OfferItem,0)<>'0') and (FrmValue<>26 OR isnull(AllInvoicesDetails.ProductItem,0)='0') and (FrmValue<>28 OR isnull(AllInvoicesDetails.ProductItem,0)='0')  and (FrmValue<>23 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0')))+(Select isnull(SUM(Quantity-QuantityBouns),0) from  AllInvoicesDetails where (QuantityBouns-Quantity)<0 and AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID  and  FrmValue =7))"
        End If
    End Function
    ''' <summary>
    ''' Recomputes every Quantity row whose item's TypeItems is not 1 or 6, on its own connection to
    ''' the current database.
    ''' </summary>
    Public Sub EditQtyStock()
        ' Any error in this recount is passed on to the caller, which then reports it instead
        ' of its completion message.
        Try
            Dim BraNo As String = ""
            ' The filter applies to Quantity.BranchID and uses the same @BranchNo value that the
            ' transfer routines used.
            If CmbBranchName.SelectedValue IsNot Nothing AndAlso CmbBranchName.SelectedValue.ToString() <> "0" Then BraNo = " and BranchID =@BranchNo"
            Dim TbBa As New DataSet
            Using conDest As New SqlConnection(SqlConstring)
                ' Diff is the rounded QuantityIn plus the rounded inflow minus the rounded
                ' outflow, each rounded to three places and NULLs treated as 0. Example:
                ' QuantityIn 100, inflow 30, outflow 45 give Diff 85.
                Using Adp As New SqlDataAdapter("Select BranchID,WareHouseID,ItemID ,BatchNo,isnull(Round(QuantityAv,3),0) As QtyAv,isnull(Round(QuantityIn,3),0)+isnull(Round( " & GetSum("I") & ",3),0)-isnull(Round( " & GetSum("O") & ",3),0)  as Diff from Quantity Where ItemID in (Select ItemID from Items where TypeItems not in (1,6)) " & BraNo, conDest)
                    Adp.SelectCommand.Parameters.AddWithValue("@BranchNo", If(CmbBranchName.SelectedValue, DBNull.Value))
                    Adp.Fill(TbBa, "OP")
                End Using
            End Using
            For i As Integer = 0 To TbBa.Tables("OP").Rows.Count - 1
                ' Only rows whose stored QtyAv differs from Diff are passed on. In the example
                ' above, a QtyAv of 80 triggers UpdateBalanceQty with 85, while 85 would be
                ' skipped.
                If Val(TbBa.Tables("OP").Rows(i).Item("QtyAv").ToString()) <> Val(TbBa.Tables("OP").Rows(i).Item("Diff").ToString()) Then
                    Clsmain.UpdateBalanceQty(Val(TbBa.Tables("OP").Rows(i).Item("Diff").ToString()), TbBa.Tables("OP").Rows(i).Item("WareHouseID").ToString(), TbBa.Tables("OP").Rows(i).Item("ItemID").ToString(), TbBa.Tables("OP").Rows(i).Item("BatchNo").ToString(), TbBa.Tables("OP").Rows(i).Item("BranchID").ToString())
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
